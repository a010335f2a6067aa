''' <summary>
''' Defines the in-memory form of .U07 output and the label tables that name its parts. outData, an
''' MS3Output, holds one MAT record and arrays of MAXR, WAVE, SPEC and AMPL records, and its
''' Initialize resets it before records are filled in. Each redim_ function builds a new two-column
''' string table: column 0 holds an id code and column 1 holds display text from My.Resources. These
''' tables are meant for the Friend array field of the same name. GetItemFromID turns an id into its
''' text by scanning such a table, so each id and its label sit in one row. The _2 functions repeat
''' the ids and row order of their counterparts but take their text from other resource entries.
''' </summary>
Module DefinitionOutput
    ''' <summary>
    ''' The leading dot is part of the constant, so appending it directly to a base name such as
    ''' "case1" gives "case1.U07".
    ''' </summary>
    Friend Const U07Ext As String = ".U07"
    ''' <summary>
    ''' Path of the current output file. It has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Friend outputFile As String
    ''' <summary>
    ''' Extension for the error file, with the dot included in the same way as U07Ext.
    ''' </summary>
    Friend Const errExt As String = ".err"
    ''' <summary>
    ''' Shared output model. MS3Output is a structure, so calling Initialize on this field resets
    ''' the field itself. Calling it on a copy taken into a local variable would leave this field
    ''' unchanged.
    ''' </summary>
    Friend outData As MS3Output

    ''' <summary>
    ''' Record name tags. "MAT " ends in a space so that all five tags are four characters long, and
    ''' a comparison against the three-letter text "MAT" does not match it.
    ''' </summary>
    Friend Const U07NameMAT As String = "MAT "
    Friend Const U07NameMAXR As String = "MAXR"
    Friend Const U07NameWAVE As String = "WAVE"
    Friend Const U07NameSPEC As String = "SPEC"
    Friend Const U07NameAMPL As String = "AMPL"

    ''' <summary>
    ''' Length constants of 4 and 8. The record tags above are exactly bLen4 characters long.
    ''' </summary>
    Friend Const bLen4 As Integer = 4
    Friend Const bLen8 As Integer = 8

    ''' <summary>
    ''' Fixed text constants. Unlike the tables below, their values do not come from resources.
    ''' </summary>
    Friend Const _2E As String = "2E"

    Friend Const EF As String = "E+F"


    ''' <summary>
    ''' Label tables, each filled from the redim_ function of the same name. They are declared
    ''' without a size, so each is Nothing until assigned, and GetItemFromID needs a filled table.
    ''' </summary>
    Friend u07Name(,) As String

    ''' <summary>
    ''' WAVE label tables, one per layout. Wave1 has ids 1-4, 41 and 51, Wave2 adds 42, and Wave22
    ''' adds 5 and 6 and gives ids 1-3 other text. The caller decides which of them applies.
    ''' </summary>
    Friend u07Nc1Wave1(,) As String
    Friend u07Nc1Wave2(,) As String
    Friend u07Nc1Wave22(,) As String
    Friend u07Nc1Spec(,) As String
    Friend u07Nc1Ampl(,) As String
    Friend u07Nc2WaveSpecAmpl(,) As String
    Friend u07Nc2WaveStrs(,) As String
    Friend u07Nc2WaveStrn(,) As String
    Friend u07Nc3Ampl(,) As String
    Friend u07Nc5Nc6(,) As String

    ''' <summary>
    ''' MAXR label tables use three-digit ids: 1xx in Maxr1 and 2xx in Maxr2, Maxr22 and Maxr23. The
    ''' NcMaxr tables use small odd ids instead.
    ''' </summary>
    Friend u07Nc1Maxr1(,) As String
    Friend u07Nc1Maxr2(,) As String
    Friend u07Nc1Maxr22(,) As String
    Friend u07Nc1Maxr23(,) As String
    Friend u07NcMaxr1(,) As String
    Friend u07NcMaxr2(,) As String

    Friend u07NcMaxrStrs(,) As String
    Friend u07NcMaxrStrn(,) As String
    Friend u07NcMat(,) As String

    ''' <summary>
    ''' Unit tables are keyed by an axis letter followed by an item id, for example "y41" for wave
    ''' id 41 or "x205" for MAXR id 205. The unit for an item is found by putting the letter before
    ''' the id and then calling GetItemFromID.
    ''' </summary>
    Friend unitWave(,) As String
    Friend unitSpec(,) As String
    Friend unitAmpl(,) As String
    Friend unitMaxr(,) As String
    Friend unitMat(,) As String

    ''' <summary>
    ''' Second set of tables with the same ids as the first set but different resource text. For the
    ''' same id, the matching rows in both sets sit at the same index.
    ''' </summary>
    Friend u07Name_2(,) As String

    Friend u07Nc1Wave1_2(,) As String
    Friend u07Nc1Wave2_2(,) As String
    Friend u07Nc1Wave22_2(,) As String
    Friend u07Nc1Spec_2(,) As String
    Friend u07Nc1Ampl_2(,) As String
    Friend u07Nc2WaveSpecAmpl_2(,) As String
    Friend u07Nc2WaveStrs_2(,) As String
    Friend u07Nc2WaveStrn_2(,) As String
    Friend u07Nc3Ampl_2(,) As String
    Friend u07Nc5Nc6_2(,) As String

    Friend u07Nc1Maxr1_2(,) As String
    Friend u07Nc1Maxr2_2(,) As String
    Friend u07Nc1Maxr22_2(,) As String
    Friend u07Nc1Maxr23_2(,) As String
    Friend u07NcMaxr1_2(,) As String
    Friend u07NcMaxr2_2(,) As String

    Friend u07NcMaxrStrs_2(,) As String
    Friend u07NcMaxrStrn_2(,) As String
    Friend u07NcMat_2(,) As String

    ''' <summary>
    ''' Per-layer values of a MAT record, made of two Integer fields and eleven Single fields.
    ''' Because it is a structure, assigning one layer to another copies all thirteen fields.
    ''' </summary>
    Friend Structure U07MatLayer
        Dim i_ As Integer
        Dim jcarv As Integer
        Dim h As Single
        Dim wl As Single
        Dim gl As Single
        Dim bl As Single
        Dim po As Single
        Dim emx As Single
        Dim stra As Single
        Dim vs As Single
        Dim vp As Single
        Dim ger As Single
        Dim ber As Single
    End Structure

    ''' <summary>
    ''' MAT record: header counts, ident and title strings, and one U07MatLayer per layer. ml
    ''' decides the size of layer, so ml must be set before Initialize is called.
    ''' </summary>
    Friend Structure U07Mat
        Dim lrec As Integer
        Dim msoil As Integer
        Dim ml As Integer
        Dim mwl As Integer
        Dim layer() As U07MatLayer
        Dim ident As String
        Dim title As String
        ''' <summary>
        ''' ReDim layer(ml) creates ml+1 slots, indexed 0 to ml, so ml = 10 gives 11 layers and ml =
        ''' 0 still gives one. The statement has no Preserve, so any layers already held are
        ''' discarded.
        ''' </summary>
        Friend Sub Initialize()
            ReDim layer(ml)
        End Sub
    End Structure

    ''' <summary>
    ''' One MAXR record with n+1 entries after Initialize. Each entry has two Integer tags, at the
    ''' same index in i1 and i2, and seven Single results held in column j of rslt.
    ''' </summary>
    Friend Structure U07Maxr
        Dim nc1 As Integer
        Dim nc2 As Integer
        Dim lrec As Integer
        Dim i1() As Integer
        Dim i2() As Integer
        Dim n As Integer
        Dim rslt(,) As Single
        ''' <summary>
        ''' All three arrays are sized from n, so n must be set first. i1 and i2 get slots 0 to n,
        ''' and rslt gets rows 0 to 6 by columns 0 to n; for example, n = 4 gives rslt(0..6, 0..4).
        ''' Any earlier contents are discarded.
        ''' </summary>
        Friend Sub Initialize()
            ReDim i1(n)
            ReDim i2(n)
            ReDim rslt(6, n)
        End Sub
    End Structure

    ''' <summary>
    ''' Shared layout for WAVE, SPEC and AMPL records: six nc codes, header values, and up to three
    ''' Single series x, y and z. The structure has no Initialize, so x, y and z stay Nothing until
    ''' they are assigned, and nothing here links their length to nsize.
    ''' </summary>
    Friend Structure U07WaveSpecAmpl
        Dim nc1 As Integer
        Dim nc2 As Integer
        Dim nc3 As Integer
        Dim nc4 As Integer
        Dim nc5 As Integer
        Dim nc6 As Integer
        Dim dump As Double
        Dim lrec As Integer
        Dim nsize As Integer
        Dim dt As Double
        Dim ymax1 As Single
        Dim ymax2 As Single
        Dim ymin1 As Single
        Dim ymin2 As Single
        Dim x() As Single
        Dim y() As Single
        Dim z() As Single
    End Structure

    ''' <summary>
    ''' Root of the output model. mat is a single record, while maxr, wave, spec and ampl are arrays
    ''' holding one record per element.
    ''' </summary>
    Friend Structure MS3Output
        Dim solv_ver As Integer
        Dim mat As U07Mat
        Dim maxr() As U07Maxr
        Dim wave() As U07WaveSpecAmpl
        Dim spec() As U07WaveSpecAmpl
        Dim ampl() As U07WaveSpecAmpl
        ''' <summary>
        ''' Sets solv_ver to 1 and resizes each record array to a single default element at index 0,
        ''' dropping earlier records. mat is not touched. Because ReDim (0) creates one slot, an
        ''' array with no records loaded and an array with one record have the same length.
        ''' </summary>
        Friend Sub Initialize()
            solv_ver = 1
            ReDim maxr(0)
            ReDim wave(0)
            ReDim spec(0)
            ReDim ampl(0)
        End Sub
    End Structure

    ''' <summary>
    ''' Top-level kind labels keyed "1" to "5". Like every redim_ function, it builds a new array on
    ''' each call and reads the resource text at that moment. Calling it again is therefore how a
    ''' table picks up different resource text.
    ''' </summary>
    Friend Function redim_u07Name() As String(,)
        Dim tmpArray(4, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strTimeHst
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strSpec
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strAmpl
        tmpArray(3, 0) = "4" : tmpArray(3, 1) = My.Resources.strMaxr
        tmpArray(4, 0) = "5" : tmpArray(4, 1) = My.Resources.strMat
        Return tmpArray
    End Function

    ''' <summary>
    ''' Rows are not sorted by id, since 41 follows 4. GetItemFromID scans every row, so the order
    ''' matters only where rows are read by index.
    ''' </summary>
    Friend Function redim_u07Nc1Wave1() As String(,)
        Dim tmpArray(5, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strAcc
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strVel
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strDsp
        tmpArray(3, 0) = "4" : tmpArray(3, 1) = My.Resources.strRdsp
        tmpArray(4, 0) = "41" : tmpArray(4, 1) = My.Resources.strStrs
        tmpArray(5, 0) = "51" : tmpArray(5, 1) = My.Resources.strStrn
        Return tmpArray
    End Function

    ''' <summary>
    ''' Same as Wave1 but with id 42 inserted before 51. Id 51 therefore sits at row 5 in Wave1 and
    ''' row 6 here, so row indexes cannot be swapped between the two tables.
    ''' </summary>
    Friend Function redim_u07Nc1Wave2() As String(,)
        Dim tmpArray(6, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strAcc
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strVel
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strDsp
        tmpArray(3, 0) = "4" : tmpArray(3, 1) = My.Resources.strRdsp
        tmpArray(4, 0) = "41" : tmpArray(4, 1) = My.Resources.strStrs
        tmpArray(5, 0) = "42" : tmpArray(5, 1) = My.Resources.strCstrs
        tmpArray(6, 0) = "51" : tmpArray(6, 1) = My.Resources.strStrn
        Return tmpArray
    End Function

    ''' <summary>
    ''' Here ids 1-3 map to the strAacc, strAvel and strAdsp texts, ids 5 and 6 take strAcc and
    ''' strVel, and id 4 takes strDsp. GetItemFromID on "4" therefore returns strDsp from this table
    ''' but strRdsp from Wave1.
    ''' </summary>
    Friend Function redim_u07Nc1Wave22() As String(,)
        Dim tmpArray(8, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strAacc
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strAvel
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strAdsp
        tmpArray(3, 0) = "5" : tmpArray(3, 1) = My.Resources.strAcc
        tmpArray(4, 0) = "6" : tmpArray(4, 1) = My.Resources.strVel
        tmpArray(5, 0) = "4" : tmpArray(5, 1) = My.Resources.strDsp
        tmpArray(6, 0) = "41" : tmpArray(6, 1) = My.Resources.strStrs
        tmpArray(7, 0) = "42" : tmpArray(7, 1) = My.Resources.strCstrs
        tmpArray(8, 0) = "51" : tmpArray(8, 1) = My.Resources.strStrn
        Return tmpArray
    End Function

    ''' <summary>
    ''' SPEC ids start at 11, not 1. Their units are under the keys y11 to y13 in unitSpec.
    ''' </summary>
    Friend Function redim_u07Nc1Spec() As String(,)
        Dim tmpArray(2, 1) As String
        tmpArray(0, 0) = "11" : tmpArray(0, 1) = My.Resources.strAcc
        tmpArray(1, 0) = "12" : tmpArray(1, 1) = My.Resources.strVel
        tmpArray(2, 0) = "13" : tmpArray(2, 1) = My.Resources.strDsp
        Return tmpArray
    End Function

    ''' <summary>
    ''' Single row, so the upper bound of dimension 1 is 0 and the lookup loop runs once.
    ''' </summary>
    Friend Function redim_u07Nc1Ampl() As String(,)
        Dim tmpArray(0, 1) As String
        tmpArray(0, 0) = "31" : tmpArray(0, 1) = My.Resources.strAmpl
        Return tmpArray
    End Function

    ''' <summary>
    ''' Direction labels keyed "1" to "3".
    ''' </summary>
    Friend Function redim_u07Nc2WaveSpecAmpl() As String(,)
        Dim tmpArray(2, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strXdirCmp
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strYdirCmp
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strZdirCmp
        Return tmpArray
    End Function

    ''' <summary>
    ''' Stress component labels. There is no row for id "4", so GetItemFromID returns Nothing for
    ''' it.
    ''' </summary>
    Friend Function redim_u07Nc2WaveStrs() As String(,)
        Dim tmpArray(4, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strSigmaX
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strSigmaY
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strSigmaZ

        tmpArray(3, 0) = "5" : tmpArray(3, 1) = My.Resources.strTauYZ
        tmpArray(4, 0) = "6" : tmpArray(4, 1) = My.Resources.strTauZX
        Return tmpArray
    End Function

    ''' <summary>
    ''' Strain labels start at id 3, so ids 1, 2 and 4 return Nothing.
    ''' </summary>
    Friend Function redim_u07Nc2WaveStrn() As String(,)
        Dim tmpArray(2, 1) As String

        tmpArray(0, 0) = "3" : tmpArray(0, 1) = My.Resources.strEpsilonZ
        tmpArray(1, 0) = "5" : tmpArray(1, 1) = My.Resources.strGammaYZ
        tmpArray(2, 0) = "6" : tmpArray(2, 1) = My.Resources.strGammaZX
        Return tmpArray
    End Function

    ''' <summary>
    ''' Per-direction AMPL labels. They use the same ids as the Nc2 direction table but read
    ''' different resource entries.
    ''' </summary>
    Friend Function redim_u07Nc3Ampl() As String(,)
        Dim tmpArray(2, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strAmplXdir
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strAmplYdir
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strAmplZdir
        Return tmpArray
    End Function

    ''' <summary>
    ''' Two rows keyed "1" and "-1". The minus sign is part of the id string, so a lookup must pass
    ''' "-1" exactly.
    ''' </summary>
    Friend Function redim_u07Nc5Nc6() As String(,)
        Dim tmpArray(1, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strEF
        tmpArray(1, 0) = "-1" : tmpArray(1, 1) = My.Resources.str2E
        Return tmpArray
    End Function

    ''' <summary>
    ''' MAXR ids 101-105 and 113. Each has a unit row keyed "x" plus the id in unitMaxr; for
    ''' example, "113" is looked up as "x113" and gives the percent unit.
    ''' </summary>
    Friend Function redim_u07Nc1Maxr1() As String(,)
        Dim tmpArray(5, 1) As String
        tmpArray(0, 0) = "101" : tmpArray(0, 1) = My.Resources.strAcc
        tmpArray(1, 0) = "102" : tmpArray(1, 1) = My.Resources.strVel
        tmpArray(2, 0) = "103" : tmpArray(2, 1) = My.Resources.strDsp
        tmpArray(3, 0) = "104" : tmpArray(3, 1) = My.Resources.strRdsp
        tmpArray(4, 0) = "105" : tmpArray(4, 1) = My.Resources.strStrs
        tmpArray(5, 0) = "113" : tmpArray(5, 1) = My.Resources.strStrn
        Return tmpArray
    End Function
    ''' <summary>
    ''' Id 201 is labelled strAcc here, while Maxr22 and Maxr23 give 201 the strAacc text. The same
    ''' id therefore yields different text depending on which table the caller picks.
    ''' </summary>
    Friend Function redim_u07Nc1Maxr2() As String(,)
        Dim tmpArray(6, 1) As String
        tmpArray(0, 0) = "201" : tmpArray(0, 1) = My.Resources.strAcc
        tmpArray(1, 0) = "202" : tmpArray(1, 1) = My.Resources.strVel
        tmpArray(2, 0) = "203" : tmpArray(2, 1) = My.Resources.strDsp
        tmpArray(3, 0) = "204" : tmpArray(3, 1) = My.Resources.strRdsp
        tmpArray(4, 0) = "205" : tmpArray(4, 1) = My.Resources.strStrs
        tmpArray(5, 0) = "206" : tmpArray(5, 1) = My.Resources.strCstrs
        tmpArray(6, 0) = "213" : tmpArray(6, 1) = My.Resources.strStrn
        Return tmpArray
    End Function

    ''' <summary>
    ''' Adds ids 214 and 215 for the strAcc and strVel texts. Rows follow the order listed, not id
    ''' order: 214 and 215 come before 204.
    ''' </summary>
    Friend Function redim_u07Nc1Maxr22() As String(,)
        Dim tmpArray(8, 1) As String
        tmpArray(0, 0) = "201" : tmpArray(0, 1) = My.Resources.strAacc
        tmpArray(1, 0) = "202" : tmpArray(1, 1) = My.Resources.strAvel
        tmpArray(2, 0) = "203" : tmpArray(2, 1) = My.Resources.strAdsp
        tmpArray(3, 0) = "214" : tmpArray(3, 1) = My.Resources.strAcc
        tmpArray(4, 0) = "215" : tmpArray(4, 1) = My.Resources.strVel
        tmpArray(5, 0) = "204" : tmpArray(5, 1) = My.Resources.strDsp
        tmpArray(6, 0) = "205" : tmpArray(6, 1) = My.Resources.strStrs
        tmpArray(7, 0) = "206" : tmpArray(7, 1) = My.Resources.strCstrs
        tmpArray(8, 0) = "213" : tmpArray(8, 1) = My.Resources.strStrn
        Return tmpArray
    End Function
    ''' <summary>
    ''' Largest MAXR table, with thirteen rows for an upper bound of 12. Ids 207/208 and 209/210 add
    ''' the T and B texts next to 205 and 206. Every id here has a matching "x" row in unitMaxr.
    ''' </summary>
    Friend Function redim_u07Nc1Maxr23() As String(,)
        Dim tmpArray(12, 1) As String
        tmpArray(0, 0) = "201" : tmpArray(0, 1) = My.Resources.strAacc
        tmpArray(1, 0) = "202" : tmpArray(1, 1) = My.Resources.strAvel
        tmpArray(2, 0) = "203" : tmpArray(2, 1) = My.Resources.strAdsp
        tmpArray(3, 0) = "214" : tmpArray(3, 1) = My.Resources.strAcc
        tmpArray(4, 0) = "215" : tmpArray(4, 1) = My.Resources.strVel
        tmpArray(5, 0) = "204" : tmpArray(5, 1) = My.Resources.strDsp
        tmpArray(6, 0) = "205" : tmpArray(6, 1) = My.Resources.strStrs
        tmpArray(7, 0) = "207" : tmpArray(7, 1) = My.Resources.strStrsT
        tmpArray(8, 0) = "208" : tmpArray(8, 1) = My.Resources.strStrsB
        tmpArray(9, 0) = "206" : tmpArray(9, 1) = My.Resources.strCstrs
        tmpArray(10, 0) = "209" : tmpArray(10, 1) = My.Resources.strCstrsT
        tmpArray(11, 0) = "210" : tmpArray(11, 1) = My.Resources.strCstrsB
        tmpArray(12, 0) = "213" : tmpArray(12, 1) = My.Resources.strStrn
        Return tmpArray
    End Function

    ''' <summary>
    ''' ITEMS is the upper bound, not the count, so ITEMS = 2 gives rows 0 to 2. Ids go up in steps
    ''' of two (1, 3, 5), so an even id such as "2" finds no row.
    ''' </summary>
    Friend Function redim_u07NcMaxr1() As String(,)
        Const ITEMS As Integer = 2
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strXdirCmp
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strYdirCmp
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strZdirCmp
        Return tmpArray
    End Function

    ''' <summary>
    ''' Adds id 7 with the str3Ddir text; ITEMS = 3 gives four rows.
    ''' </summary>
    Friend Function redim_u07NcMaxr2() As String(,)
        Const ITEMS As Integer = 3
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strXdirCmp
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strYdirCmp
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strZdirCmp
        tmpArray(3, 0) = "7" : tmpArray(3, 1) = My.Resources.str3Ddir
        Return tmpArray
    End Function

    ''' <summary>
    ''' Six stress rows with ids 1 to 11 in steps of two. ITEMS = 5 is the last row index.
    ''' </summary>
    Friend Function redim_u07NcMaxrStrs() As String(,)
        Const ITEMS As Integer = 5
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strSigmaXCmp
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strSigmaYCmp
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strSigmaZCmp
        tmpArray(3, 0) = "7" : tmpArray(3, 1) = My.Resources.strTauYZCmp
        tmpArray(4, 0) = "9" : tmpArray(4, 1) = My.Resources.strTauZXCmp
        tmpArray(5, 0) = "11" : tmpArray(5, 1) = My.Resources.strTauMaxCmp
        Return tmpArray
    End Function

    ''' <summary>
    ''' Four strain rows with ids 1, 3, 5 and 7.
    ''' </summary>
    Friend Function redim_u07NcMaxrStrn() As String(,)
        Const ITEMS As Integer = 3
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strEpsilonZCmp
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strGammaYZCmp
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strGammaZXCmp
        tmpArray(3, 0) = "7" : tmpArray(3, 1) = My.Resources.strGammaMaxCmp
        Return tmpArray
    End Function
    ''' <summary>
    ''' MAT item ids 5, 6, 7, 10 and 11; ids 8 and 9 have no row. Each id pairs with "x" plus the id
    ''' in unitMat.
    ''' </summary>
    Friend Function redim_u07NcMat() As String(,)
        Const ITEMS As Integer = 4
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "5" : tmpArray(0, 1) = My.Resources.strFinalShearModulus
        tmpArray(1, 0) = "6" : tmpArray(1, 1) = My.Resources.strFinalDampingConstant
        tmpArray(2, 0) = "7" : tmpArray(2, 1) = My.Resources.strFinalPoissonRatio
        tmpArray(3, 0) = "10" : tmpArray(3, 1) = My.Resources.strFinalVs
        tmpArray(4, 0) = "11" : tmpArray(4, 1) = My.Resources.strFinalVp
        Return tmpArray
    End Function

    ''' <summary>
    ''' Axis labels for WAVE data. "x" gives time with its unit, and "y" plus a wave id gives only
    ''' the unit in parentheses. The ten rows cover ids 1-6, 41, 42 and 51, which is every id in the
    ''' three Wave tables. For example, id "5" is looked up as "y5" and yields the acceleration
    ''' unit.
    ''' </summary>
    Friend Function redim_unitWave() As String(,)
        Const ITEMS As Integer = 9
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "x" : tmpArray(0, 1) = My.Resources.strTime & "(" & My.Resources.strUnitTime & ")"
        tmpArray(1, 0) = "y1" : tmpArray(1, 1) = "(" & My.Resources.strUnitAcc & ")"
        tmpArray(2, 0) = "y2" : tmpArray(2, 1) = "(" & My.Resources.strUnitVel & ")"
        tmpArray(3, 0) = "y3" : tmpArray(3, 1) = "(" & My.Resources.strUnitDsp & ")"
        tmpArray(4, 0) = "y4" : tmpArray(4, 1) = "(" & My.Resources.strUnitDsp & ")"
        tmpArray(5, 0) = "y5" : tmpArray(5, 1) = "(" & My.Resources.strUnitAcc & ")"
        tmpArray(6, 0) = "y6" : tmpArray(6, 1) = "(" & My.Resources.strUnitVel & ")"
        tmpArray(7, 0) = "y41" : tmpArray(7, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(8, 0) = "y42" : tmpArray(8, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(9, 0) = "y51" : tmpArray(9, 1) = "(" & My.Resources.strUnitPercent & ")"
        Return tmpArray
    End Function

    ''' <summary>
    ''' Period axis plus the units for SPEC ids 11 to 13; ITEMS = 3 gives four rows.
    ''' </summary>
    Friend Function redim_unitSpec() As String(,)
        Const ITEMS As Integer = 3
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "x" : tmpArray(0, 1) = My.Resources.strPeriod & "(" & My.Resources.strUnitPeriod & ")"
        tmpArray(1, 0) = "y11" : tmpArray(1, 1) = "(" & My.Resources.strUnitAcc & ")"
        tmpArray(2, 0) = "y12" : tmpArray(2, 1) = "(" & My.Resources.strUnitVel & ")"
        tmpArray(3, 0) = "y13" : tmpArray(3, 1) = "(" & My.Resources.strUnitDsp & ")"
        Return tmpArray
    End Function
    ''' <summary>
    ''' AMPL axes are fixed: "x" is frequency, "y" is the amplitude factor with no unit, and "z" is
    ''' phase in degrees. The keys carry no id, unlike the wave and spec unit tables.
    ''' </summary>
    Friend Function redim_unitAmpl() As String(,)
        Const ITEMS As Integer = 2
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "x" : tmpArray(0, 1) = My.Resources.strFreq & "(" & My.Resources.strUnitFreq & ")"
        tmpArray(1, 0) = "y" : tmpArray(1, 1) = My.Resources.strAmplFac
        tmpArray(2, 0) = "z" : tmpArray(2, 1) = My.Resources.strPhase & "(" & My.Resources.strUnitDeg & ")"
        Return tmpArray
    End Function

    ''' <summary>
    ''' Twenty-one rows. Nineteen "x" keys cover one MAXR id each across the Maxr1 and Maxr2x
    ''' tables, "y" is depth and "z" is time of occurrence. For example, id "214" is looked up as
    ''' "x214" and yields "(" &amp; strUnitAcc &amp; ")".
    ''' </summary>
    Friend Function redim_unitMaxr() As String(,)
        Const ITEMS As Integer = 20
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "x101" : tmpArray(0, 1) = "(" & My.Resources.strUnitAcc & ")"
        tmpArray(1, 0) = "x102" : tmpArray(1, 1) = "(" & My.Resources.strUnitVel & ")"
        tmpArray(2, 0) = "x103" : tmpArray(2, 1) = "(" & My.Resources.strUnitDsp & ")"
        tmpArray(3, 0) = "x104" : tmpArray(3, 1) = "(" & My.Resources.strUnitDsp & ")"
        tmpArray(4, 0) = "x105" : tmpArray(4, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(5, 0) = "x113" : tmpArray(5, 1) = "(" & My.Resources.strUnitPercent & ")"
        tmpArray(6, 0) = "x201" : tmpArray(6, 1) = "(" & My.Resources.strUnitAcc & ")"
        tmpArray(7, 0) = "x202" : tmpArray(7, 1) = "(" & My.Resources.strUnitVel & ")"
        tmpArray(8, 0) = "x203" : tmpArray(8, 1) = "(" & My.Resources.strUnitDsp & ")"
        tmpArray(9, 0) = "x204" : tmpArray(9, 1) = "(" & My.Resources.strUnitDsp & ")"
        tmpArray(10, 0) = "x205" : tmpArray(10, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(11, 0) = "x206" : tmpArray(11, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(12, 0) = "x207" : tmpArray(12, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(13, 0) = "x208" : tmpArray(13, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(14, 0) = "x209" : tmpArray(14, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(15, 0) = "x210" : tmpArray(15, 1) = "(" & My.Resources.strUnitStrs & ")"
        tmpArray(16, 0) = "x213" : tmpArray(16, 1) = "(" & My.Resources.strUnitPercent & ")"
        tmpArray(17, 0) = "x214" : tmpArray(17, 1) = "(" & My.Resources.strUnitAcc & ")"
        tmpArray(18, 0) = "x215" : tmpArray(18, 1) = "(" & My.Resources.strUnitVel & ")"

        tmpArray(19, 0) = "y" : tmpArray(19, 1) = My.Resources.strDepth & "(" & My.Resources.strUnitLen & ")"
        tmpArray(20, 0) = "z" : tmpArray(20, 1) = My.Resources.strTimeOcc & "(" & My.Resources.strUnitTime & ")"

        Return tmpArray
    End Function

    ''' <summary>
    ''' MAT axes. Each "x" key returns the item's full label rather than a unit in parentheses, and
    ''' "y" is depth with the length unit. ITEMS = 5 gives six rows.
    ''' </summary>
    Friend Function redim_unitMat() As String(,)
        Const ITEMS As Integer = 5
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "x5" : tmpArray(0, 1) = My.Resources.strFinalShearModulus
        tmpArray(1, 0) = "x6" : tmpArray(1, 1) = My.Resources.strFinalDampingConstant
        tmpArray(2, 0) = "x7" : tmpArray(2, 1) = My.Resources.strFinalPoissonRatio
        tmpArray(3, 0) = "x10" : tmpArray(3, 1) = My.Resources.strFinalVs
        tmpArray(4, 0) = "x11" : tmpArray(4, 1) = My.Resources.strFinalVp
        tmpArray(5, 0) = "y" : tmpArray(5, 1) = My.Resources.strDepth & "(" & My.Resources.strUnitLen & ")"
        Return tmpArray
    End Function
    ''' <summary>
    ''' The second set starts here. Each table has the same ids, row order and bounds as its
    ''' first-set counterpart, with text from other resource entries.
    ''' </summary>
    Friend Function redim_u07Name_2() As String(,)
        Dim tmpArray(4, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strTimeHst2
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strSpec2
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strAmpl2
        tmpArray(3, 0) = "4" : tmpArray(3, 1) = My.Resources.strMaxr2
        tmpArray(4, 0) = "5" : tmpArray(4, 1) = My.Resources.strMat2
        Return tmpArray
    End Function

    Friend Function redim_u07Nc1Wave1_2() As String(,)
        Dim tmpArray(5, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strAcc2
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strVel2
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strDsp2
        tmpArray(3, 0) = "4" : tmpArray(3, 1) = My.Resources.strRdsp2
        tmpArray(4, 0) = "41" : tmpArray(4, 1) = My.Resources.strStrs2
        tmpArray(5, 0) = "51" : tmpArray(5, 1) = My.Resources.strStrn2
        Return tmpArray
    End Function

    Friend Function redim_u07Nc1Wave2_2() As String(,)
        Dim tmpArray(6, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strAcc2
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strVel2
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strDsp2
        tmpArray(3, 0) = "4" : tmpArray(3, 1) = My.Resources.strRdsp2
        tmpArray(4, 0) = "41" : tmpArray(4, 1) = My.Resources.strStrs2
        tmpArray(5, 0) = "42" : tmpArray(5, 1) = My.Resources.strCstrs2
        tmpArray(6, 0) = "51" : tmpArray(6, 1) = My.Resources.strStrn2
        Return tmpArray
    End Function

    Friend Function redim_u07Nc1Wave22_2() As String(,)
        Dim tmpArray(8, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strAacc2
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strAvel2
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strAdsp2
        tmpArray(3, 0) = "5" : tmpArray(3, 1) = My.Resources.strAcc2
        tmpArray(4, 0) = "6" : tmpArray(4, 1) = My.Resources.strVel2
        tmpArray(5, 0) = "4" : tmpArray(5, 1) = My.Resources.strDsp2
        tmpArray(6, 0) = "41" : tmpArray(6, 1) = My.Resources.strStrs2
        tmpArray(7, 0) = "42" : tmpArray(7, 1) = My.Resources.strCstrs2
        tmpArray(8, 0) = "51" : tmpArray(8, 1) = My.Resources.strStrn2
        Return tmpArray
    End Function

    Friend Function redim_u07Nc1Spec_2() As String(,)
        Dim tmpArray(2, 1) As String
        tmpArray(0, 0) = "11" : tmpArray(0, 1) = My.Resources.strAcc2
        tmpArray(1, 0) = "12" : tmpArray(1, 1) = My.Resources.strVel2
        tmpArray(2, 0) = "13" : tmpArray(2, 1) = My.Resources.strDsp2
        Return tmpArray
    End Function

    Friend Function redim_u07Nc1Ampl_2() As String(,)
        Dim tmpArray(0, 1) As String
        tmpArray(0, 0) = "31" : tmpArray(0, 1) = My.Resources.strAmpl2
        Return tmpArray
    End Function

    ''' <summary>
    ''' Uses the short strX, strY and strZ texts where the first set uses strXdirCmp and similar.
    ''' </summary>
    Friend Function redim_u07Nc2WaveSpecAmpl_2() As String(,)
        Dim tmpArray(2, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strX
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strY
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strZ
        Return tmpArray
    End Function

    ''' <summary>
    ''' Same ids and the same resource entries as redim_u07Nc2WaveStrs, so both sets show identical
    ''' text for these rows.
    ''' </summary>
    Friend Function redim_u07Nc2WaveStrs_2() As String(,)
        Dim tmpArray(4, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strSigmaX
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strSigmaY
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strSigmaZ

        tmpArray(3, 0) = "5" : tmpArray(3, 1) = My.Resources.strTauYZ
        tmpArray(4, 0) = "6" : tmpArray(4, 1) = My.Resources.strTauZX
        Return tmpArray
    End Function

    Friend Function redim_u07Nc2WaveStrn_2() As String(,)
        Dim tmpArray(2, 1) As String

        tmpArray(0, 0) = "3" : tmpArray(0, 1) = My.Resources.strEpsilonZ
        tmpArray(1, 0) = "5" : tmpArray(1, 1) = My.Resources.strGammaYZ
        tmpArray(2, 0) = "6" : tmpArray(2, 1) = My.Resources.strGammaZX
        Return tmpArray
    End Function

    Friend Function redim_u07Nc3Ampl_2() As String(,)
        Dim tmpArray(2, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strX
        tmpArray(1, 0) = "2" : tmpArray(1, 1) = My.Resources.strY
        tmpArray(2, 0) = "3" : tmpArray(2, 1) = My.Resources.strZ
        Return tmpArray
    End Function

    ''' <summary>
    ''' Same ids and the same resource entries as redim_u07Nc5Nc6, so "-1" is still a full id string
    ''' here.
    ''' </summary>
    Friend Function redim_u07Nc5Nc6_2() As String(,)
        Dim tmpArray(1, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strEF
        tmpArray(1, 0) = "-1" : tmpArray(1, 1) = My.Resources.str2E
        Return tmpArray
    End Function

    Friend Function redim_u07Nc1Maxr1_2() As String(,)
        Dim tmpArray(5, 1) As String
        tmpArray(0, 0) = "101" : tmpArray(0, 1) = My.Resources.strAcc2
        tmpArray(1, 0) = "102" : tmpArray(1, 1) = My.Resources.strVel2
        tmpArray(2, 0) = "103" : tmpArray(2, 1) = My.Resources.strDsp2
        tmpArray(3, 0) = "104" : tmpArray(3, 1) = My.Resources.strRdsp2
        tmpArray(4, 0) = "105" : tmpArray(4, 1) = My.Resources.strStrs2
        tmpArray(5, 0) = "113" : tmpArray(5, 1) = My.Resources.strStrn2
        Return tmpArray
    End Function
    Friend Function redim_u07Nc1Maxr2_2() As String(,)
        Dim tmpArray(6, 1) As String
        tmpArray(0, 0) = "201" : tmpArray(0, 1) = My.Resources.strAcc2
        tmpArray(1, 0) = "202" : tmpArray(1, 1) = My.Resources.strVel2
        tmpArray(2, 0) = "203" : tmpArray(2, 1) = My.Resources.strDsp2
        tmpArray(3, 0) = "204" : tmpArray(3, 1) = My.Resources.strRdsp2
        tmpArray(4, 0) = "205" : tmpArray(4, 1) = My.Resources.strStrs2
        tmpArray(5, 0) = "206" : tmpArray(5, 1) = My.Resources.strCstrs2
        tmpArray(6, 0) = "213" : tmpArray(6, 1) = My.Resources.strStrn2
        Return tmpArray
    End Function

    Friend Function redim_u07Nc1Maxr22_2() As String(,)
        Dim tmpArray(8, 1) As String
        tmpArray(0, 0) = "201" : tmpArray(0, 1) = My.Resources.strAacc2
        tmpArray(1, 0) = "202" : tmpArray(1, 1) = My.Resources.strAvel2
        tmpArray(2, 0) = "203" : tmpArray(2, 1) = My.Resources.strAdsp2
        tmpArray(3, 0) = "214" : tmpArray(3, 1) = My.Resources.strAcc2
        tmpArray(4, 0) = "215" : tmpArray(4, 1) = My.Resources.strVel2
        tmpArray(5, 0) = "204" : tmpArray(5, 1) = My.Resources.strDsp2
        tmpArray(6, 0) = "205" : tmpArray(6, 1) = My.Resources.strStrs2
        tmpArray(7, 0) = "206" : tmpArray(7, 1) = My.Resources.strCstrs2
        tmpArray(8, 0) = "213" : tmpArray(8, 1) = My.Resources.strStrn2
        Return tmpArray
    End Function
    ''' <summary>
    ''' Rows 205, 207 and 208 all read strStrs2, and rows 206, 209 and 210 all read strCstrs2. In
    ''' this table these ids can be told apart by id but not by text.
    ''' </summary>
    Friend Function redim_u07Nc1Maxr23_2() As String(,)
        Dim tmpArray(12, 1) As String
        tmpArray(0, 0) = "201" : tmpArray(0, 1) = My.Resources.strAacc2
        tmpArray(1, 0) = "202" : tmpArray(1, 1) = My.Resources.strAvel2
        tmpArray(2, 0) = "203" : tmpArray(2, 1) = My.Resources.strAdsp2
        tmpArray(3, 0) = "214" : tmpArray(3, 1) = My.Resources.strAcc2
        tmpArray(4, 0) = "215" : tmpArray(4, 1) = My.Resources.strVel2
        tmpArray(5, 0) = "204" : tmpArray(5, 1) = My.Resources.strDsp2
        tmpArray(6, 0) = "205" : tmpArray(6, 1) = My.Resources.strStrs2
        tmpArray(7, 0) = "207" : tmpArray(7, 1) = My.Resources.strStrs2
        tmpArray(8, 0) = "208" : tmpArray(8, 1) = My.Resources.strStrs2
        tmpArray(9, 0) = "206" : tmpArray(9, 1) = My.Resources.strCstrs2
        tmpArray(10, 0) = "209" : tmpArray(10, 1) = My.Resources.strCstrs2
        tmpArray(11, 0) = "210" : tmpArray(11, 1) = My.Resources.strCstrs2
        tmpArray(12, 0) = "213" : tmpArray(12, 1) = My.Resources.strStrn2
        Return tmpArray
    End Function

    Friend Function redim_u07NcMaxr1_2() As String(,)
        Const ITEMS As Integer = 2
        Dim tmpArray(ITEMS, 1) As String
        ' The ids are the same odd values as redim_u07NcMaxr1, with the short direction texts.
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strX
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strY
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strZ
        Return tmpArray
    End Function

    Friend Function redim_u07NcMaxr2_2() As String(,)
        Const ITEMS As Integer = 3
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strX
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strY
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strZ
        ' Id 7 reads str3D here, where the first set reads str3Ddir.
        tmpArray(3, 0) = "7" : tmpArray(3, 1) = My.Resources.str3D
        Return tmpArray
    End Function

    Friend Function redim_u07NcMaxrStrs_2() As String(,)
        Const ITEMS As Integer = 5
        Dim tmpArray(ITEMS, 1) As String
        ' Same ids as redim_u07NcMaxrStrs, but with the plain symbol texts used by the WAVE stress
        ' table instead of the Cmp texts.
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strSigmaX
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strSigmaY
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strSigmaZ
        tmpArray(3, 0) = "7" : tmpArray(3, 1) = My.Resources.strTauYZ
        tmpArray(4, 0) = "9" : tmpArray(4, 1) = My.Resources.strTauZX
        tmpArray(5, 0) = "11" : tmpArray(5, 1) = My.Resources.strTauMax
        Return tmpArray
    End Function

    Friend Function redim_u07NcMaxrStrn_2() As String(,)
        Const ITEMS As Integer = 3
        Dim tmpArray(ITEMS, 1) As String
        ' Same ids as redim_u07NcMaxrStrn, with the plain strain texts instead of the Cmp texts.
        tmpArray(0, 0) = "1" : tmpArray(0, 1) = My.Resources.strEpsilonZ
        tmpArray(1, 0) = "3" : tmpArray(1, 1) = My.Resources.strGammaYZ
        tmpArray(2, 0) = "5" : tmpArray(2, 1) = My.Resources.strGammaZX
        tmpArray(3, 0) = "7" : tmpArray(3, 1) = My.Resources.strGammaMax
        Return tmpArray
    End Function
    Friend Function redim_u07NcMat_2() As String(,)
        Const ITEMS As Integer = 4
        Dim tmpArray(ITEMS, 1) As String
        tmpArray(0, 0) = "5" : tmpArray(0, 1) = My.Resources.strFinalShearModulus2
        tmpArray(1, 0) = "6" : tmpArray(1, 1) = My.Resources.strFinalDampingConstant2
        tmpArray(2, 0) = "7" : tmpArray(2, 1) = My.Resources.strFinalPoissonRatio2
        tmpArray(3, 0) = "10" : tmpArray(3, 1) = My.Resources.strFinalVs2
        tmpArray(4, 0) = "11" : tmpArray(4, 1) = My.Resources.strFinalVp2
        Return tmpArray
    End Function

    ''' <summary>
    ''' Returns column 1 of the first row whose column 0 equals id, or Nothing when no row matches.
    ''' The scan is linear up to the bound UBound gives for dimension 1, and the largest table has
    ''' 21 rows. Ids are compared as whole strings, so "01" or " 1" does not match "1". Example:
    ''' with unitSpec and id "y12", the loop skips rows 0 and 1, matches row 2, and returns "("
    ''' &amp; strUnitVel &amp; ")".
    ''' </summary>
    Friend Function GetItemFromID(ByVal array(,) As String, ByVal id As String) As String
        ' A missing id leaves Result as Nothing. A VB string comparison treats Nothing as equal to
        ' "", but calling a method on the result would still meet Nothing.
        Dim Result As String = Nothing
        For i As Integer = 0 To UBound(array, 1)
            If array(i, 0) = id Then
                Result = array(i, 1)
                ' Exit For keeps the first match. No table here repeats an id, so this choice only
                ' matters if a duplicate id is added.
                Exit For
            End If
        Next
        Return Result
    End Function

End Module
