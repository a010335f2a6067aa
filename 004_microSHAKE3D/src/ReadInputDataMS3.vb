Option Compare Binary
Option Explicit On
Option Infer On
Option Strict Off

''' <summary>
''' Reads the card file into DefinitionInputData.inputData one line at a time, steered by the shared
''' optionNo, isOptionCard, cardNo and lineNo. It then limits the values and gathers every warning
''' for a single message box.
''' </summary>
Module ReadInputDataMS3

    ''' <summary>
    ''' Warning message of reading input data
    ''' </summary>
    ''' <remarks></remarks>
    Private wrnMsgGetData As String

    ' Warning message of GetDataFromMS3InputFile 
    ''' <summary>
    ''' Warning message of maximum values dimensioned by common variable
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataInitMAMAXmax As String
    ''' <summary>
    ''' Warning message of maximum values dimensioned by common variable
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataInitMAMAXmin As String
    ''' <summary>
    ''' Warning message of maximum values dimensioned by common variable
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataInitMAMAX2n As String
    ''' <summary>
    ''' Warning message of acceleration of gravity, G/SEC**2
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataInitGTT As String
    ''' <summary>
    ''' Warning message of calculation method of Rayleigh damping constant
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataInitKEYDAMPR As String
    ''' <summary>
    ''' Warning message of number of data items requested by option1
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01NVmax As String
    ''' <summary>
    ''' Warning message of number of data items requested by option1
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01NV As String
    ''' <summary>
    ''' Warning message of maximum number of intervals
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01MAmax As String
    ''' <summary>
    ''' Warning message of maximum number of intervals
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01MA As String
    ''' <summary>
    ''' Warning message of time interval of incident waves
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01DT As String
    ''' <summary>
    ''' Warning message of upper limit of frequency
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01FMAX As String
    ''' <summary>
    ''' Warning message of indicating 0 is defined by user
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01INWFLG0 As String
    ''' <summary>
    ''' Warning message of indicating 1 is defined by user
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01INWFLG1 As String
    ''' <summary>
    ''' Warning message of minimum value of the accelerations
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01XF As String
    ''' <summary>
    ''' Warning skip data line
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp01NSKIP As String
    ''' <summary>
    ''' Warning message of number of layers
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp02ML As String
    ''' <summary>
    ''' Warning message of identification number of G/G-normalized shear modulus
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp02JCARV0 As String
    ''' <summary>
    ''' Warning message of layer data soil
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp02 As String
    ''' <summary>
    ''' Warning message of layer number of input motion
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp03IN As String
    ''' <summary>
    ''' Warning message of input motion of E-W or N-S component
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp03INT As String
    ''' <summary>
    ''' Warning message of calculation method
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp04KS As String
    ''' <summary>
    ''' Warning message of maximum number of iterative calculations
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp04ITMAX As String
    ''' <summary>
    ''' Warning message of convergence condition
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp04ERR As String
    ''' <summary>
    ''' Warning message of ratio of effective strain
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp04PRMUL As String
    ''' <summary>
    ''' Warning messages from 2nd line of cards
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp05LL5A As String
    ''' <summary>
    ''' dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp05LT5A As String
    ''' <summary>
    ''' dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp05LP5A As String
    ''' <summary>
    ''' Warning message of number of G/G-normalized shear modulus reduction curves 
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp08NSOILT As String
    ''' <summary>
    ''' Warning message of ID code of G/G-normalized shear modulus reduction curves
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp08NV As String
    ''' <summary>
    ''' Warning message of interpolation
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp08INTERP As String
    ''' <summary>
    ''' Warning message of extrapolation
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp08MEXTR As String
    ''' <summary>
    ''' Warning message of shear strain data
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp08X1 As String
    ''' <summary>
    ''' Warning message of normalized shear modulus 
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp08Y1 As String
    ''' <summary>
    ''' Warning message of damping ratio
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp08Y2 As String
    ''' <summary>
    ''' Warning message of layer number of response wave
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09LL1 As String
    ''' <summary>
    ''' Warning message of layer number of response wave
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09LT1 As String
    ''' <summary>
    ''' Warning message of distance from bottom boundary of LL1-th layer
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09ND As String
    ''' <summary>
    ''' Warning message of not reserved area
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09KA As String
    ''' <summary>
    ''' Warning message of velocity response wave
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09KV As String
    ''' <summary>
    ''' Warning message of displacement response wave
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09KD As String
    ''' <summary>
    ''' Warning message of number of terms of response wave numerical calculation
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09Nmax As String
    ''' <summary>
    ''' Warning message of number of terms of response wave numerical calculation
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09N As String
    ''' <summary>
    ''' Warning message of starting time of printing response wave
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09T1 As String
    ''' <summary>
    ''' Warning message of ending time of printing response wave
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09TN As String
    ''' <summary>
    ''' Warning message of array of distance from the bottom of not reserved area
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp09ZLD As String
    ''' <summary>
    ''' Warning message of natural frequency and calculation mass data datas
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp15LIN As String
    ''' <summary>
    ''' Warning message of judging whether the calculation for the rotational vibration frequency is carried out or not
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp15LINT As String
    ''' <summary>
    ''' Warning message of the level (far from the surface) of the appearing bedrock
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp15LOUT As String
    ''' <summary>
    ''' Warning message of whether the rotational vibration frequency is carried out or not
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp15LOTP As String
    ''' <summary>
    ''' Warning message of whether the piecewise trilinear method for the above case is used or not
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp15KP As String
    ''' <summary>
    ''' Warning message of the damping factor of the soil foundation
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp15DFA As String
    ''' <summary>
    ''' Warning messages from 2nd line of cards
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp16LLL As String
    ''' <summary>
    ''' Warning messages from 2nd line of cards
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp16LLGS As String
    ''' <summary>
    ''' Warning messages from 2nd line of cards
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp17LL5D As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp17LT5D As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp17LP5D As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp18LL5V As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp18LT5V As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp18LP5V As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp19KIJUNL As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp19KIJUNT As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp19LL5R As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp19LT5R As String
    ''' <summary>
    ''' Warning message of dimension of MAXDAT, LL5, LT5, LP5
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp19LP5R As String
    ''' <summary>
    ''' Warning message of calculation continuation condition
    ''' </summary>
    ''' <remarks></remarks>
    Private errMsgGetDataOp20IFLGT7 As String

    ''' <summary>
    ''' Get and set input data from MS3 input file
    ''' </summary>
    ''' <param name="inFile">MS3Input file</param>
    ''' <param name="readOp">Array of Op No. which is read</param>
    ''' <returns>Return true if no error</returns>
    ''' <remarks></remarks>
    Friend Function ReadInputData(ByVal inFile As String, ByRef readOp() As Byte) As Boolean

        ' True if the data is found 
        Dim noError As Boolean = False

        ' Initialize variables
        DefinitionInputData.inputData.Initialize()

        ' Initialize No. of operation
        DefinitionInputData.optionNo = 0
        ' Starting in data mode with optionNo 0 makes the first non-comment line the
        ' initialization card.
        DefinitionInputData.isOptionCard = False

        ' Read MS3InputData, input it into array 
        Dim inputLines() As String = ModuleMS3D.ReadTextFileInStringArray(inFile)
        ' cardNo and lineNo start at 0. The initialization card does not use them, and every
        ' header resets both to 1.
        Dim lineNo, cardNo As Integer
        For Each line As String In inputLines
            ' Only lines whose first character is "*" are skipped as comments. A "*" further along
            ' does not mark a comment, and blank lines still reach the readers.
            If InStr(line, DefinitionInputData.CommentTag) <> 1 Then
                ' isOptionCard decides how a line is read. False sends it to the reader of the
                ' current option; True treats it as a possible "OPTnn" header. A line that is not
                ' a header, met in header mode, is dropped, but cardNo and lineNo are still reset
                ' to 1.
                Select Case DefinitionInputData.isOptionCard
                    Case False
                        noError = GetInputData(readOp, DefinitionInputData.inputData, line, cardNo, lineNo)
                        ' The first line a reader rejects ends the whole read with False, before
                        ' the limit checks and warnings run.
                        If Not noError Then Return noError
                    Case True
                        ' Get No. of Operation
                        DefinitionInputData.optionNo = GetOptionNo(line)
                        cardNo = 1
                        lineNo = 1
                End Select
            End If
        Next

        ' Set input data within permitted limits if any
        SetInputDataWithinLimits(DefinitionInputData.inputData)

        ' noError holds the result of the last data line read; a file with no data lines at all
        ' returns False.
        Return noError
    End Function

    ''' <summary>
    ''' Get and set No. of Operation from MS3Input file
    ''' </summary>
    ''' <param name="line">Read text line</param>
    ''' <returns>OpNO</returns>
    ''' <remarks></remarks>
    Friend Function GetOptionNo(ByVal line As String) As Byte

        ' Returning the current option leaves optionNo unchanged for lines that are not headers.
        GetOptionNo = DefinitionInputData.optionNo
        If Left(line, 3).ToUpper <> DefinitionInputData.OptTag Then Exit Function

        ' Get No. of Operation
        GetOptionNo = CByte(Mid(line, Len(DefinitionInputData.OptTag) + 1, DefinitionInputData.LenOptionNo))
        ' The lines after a header belong to that option.
        DefinitionInputData.isOptionCard = False

    End Function

#Region " Get input data "

#Region " Get input data general procedure "

    ''' <summary>
    ''' Get input data according to Op No.
    ''' </summary>
    ''' <param name="readOp">Array of Op No. which is read</param>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputData(ByRef readOp() As Byte, ByRef inData As DefinitionInputData.MS3InputData, _
                                  ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        GetInputData = False

        Select Case DefinitionInputData.optionNo

            ' For a Byte, Nothing is 0, so this case is the initialization card read before any
            ' header.
            Case Nothing
                ' Initialize operation card
                GetInputData = GetInputDataInit(inData, line)

            Case 1
                ' Output results data
                GetInputData = GetInputDataOp01(inData, line, cardNo, lineNo)
            Case 2
                ' Output layer data
                GetInputData = GetInputDataOp02(inData, line, cardNo, lineNo)
            Case 3
                ' Input output control
                GetInputData = GetInputDataOp03(inData, line)
            Case 4
                ' Default data
                GetInputData = GetInputDataOp04(inData, line)
            Case 5
                ' G/G-normalized shear modulus reduction curve and strain dependent damping ratio data
                GetInputData = GetInputDataOp05171819(inData.op05, inData.op02, line, cardNo, lineNo)
            Case 8
                ' Amplification ration card
                GetInputData = GetInputDataOp08(inData, line, cardNo, lineNo)
            Case 9
                ' Data of response wave
                GetInputData = GetInputDataOp09(inData, line, cardNo)
            Case 15
                ' Data of natural frequency card
                GetInputData = GetInputDataOp15(inData, line)
            ' Options 16 and 21 fill the same array, op16op21.
            Case 16, 21
                ' Maximum strain of each layers/Strain time history of each layers
                GetInputData = GetInputDataOp1621(inData.op16op21, inData.op02, line, cardNo, lineNo)
            Case 17
                ' G/G-normalized shear modulus reduction curve and strain dependent damping ratio data
                GetInputData = GetInputDataOp05171819(inData.op17, inData.op02, line, cardNo, lineNo, DefinitionInputData.optionNo)
            Case 18
                ' G/G-normalized shear modulus reduction curve and strain dependent damping ratio data
                GetInputData = GetInputDataOp05171819(inData.op18, inData.op02, line, cardNo, lineNo)
            Case 19
                ' G/G-normalized shear modulus reduction curve and strain dependent damping ratio data
                GetInputData = GetInputDataOp05171819(inData.op19, inData.op02, line, cardNo, lineNo, DefinitionInputData.optionNo)
            Case 20
                ' Control card for reaching bedrock
                GetInputData = GetInputDataOp20(inData, line)
            Case 30
                ' Engine scaling card
                GetInputData = GetInputDataOp30(inData, line, cardNo)
            ' An option number with no reader ignores its line and returns to header mode; the
            ' option is still added to readOp.
            Case Else
                ' Enter out of option card
                DefinitionInputData.isOptionCard = True
                GetInputData = True
        End Select

        ' Add No. of Operation
        If GetInputData Then ModuleMS3D.AddOptionNo(readOp, DefinitionInputData.optionNo)

    End Function

#End Region

    ''' <summary>
    ''' Get input data of Initialization card from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataInit(ByRef inData As DefinitionInputData.MS3InputData, ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataInit = False

        ' Format index
        Dim fmtNo As Integer = 1
        ' Layout: MAMAX in columns 1-5, GTT in 31-40 and KEYDAMPR in 41-45. Columns 6-30 are not
        ' read.
        Dim x As Integer

        ' The parsed values only validate the text; the trimmed text is what gets stored. Once
        ' MAMAX parses, the card counts as found, so a later field that fails keeps the earlier
        ' values and still returns True.
        Try
            ' Maximum values dimensioned by common variable
            x = Integer.Parse(Left(line, 5))
            inData.init.MAMAX = Left(line, 5).Trim

            ' If found
            GetInputDataInit = True
            ' Header mode is set right after MAMAX, so the card is closed even if GTT or KEYDAMPR
            ' fails to parse.
            DefinitionInputData.isOptionCard = True

            ' Acceleration of gravity, G/SEC**2
            fmtNo += 30
            ' Single.Parse throws on a blank field, so a blank GTT leaves GTT and KEYDAMPR at
            ' their initialized values.
            Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
            inData.init.GTT = Mid(line, fmtNo, 10).Trim

            ' Calculation method of Rayleigh damping constant
            fmtNo += 10
            ' Byte.Parse accepts only 0 to 255, so a negative KEYDAMPR is never stored from this
            ' card.
            Dim xx As Byte = Byte.Parse(Mid(line, fmtNo, 5))
            inData.init.KEYDAMPR = Mid(line, fmtNo, 5).Trim

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of output results data from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp01(ByRef inData As DefinitionInputData.MS3InputData, _
                                      ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' cardNo 1 is the header card; every later cardNo is an incident-wave entry.
        Select Case cardNo
            Case 1
                ' Get input data of card 1
                Return GetInputDataOp01Card1(inData, line, cardNo)

            Case Else
                ' Get input data of card 2
                Return GetInputDataOp01Card2(inData, line, cardNo, lineNo)
        End Select

    End Function

    ''' <summary>
    ''' Get input data of output results data from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp01Card1(ByRef inData As DefinitionInputData.MS3InputData, _
                                ByVal line As String, ByRef cardNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp01Card1 = False

        ' Format index
        Dim fmtNo As Integer = 1

        ' Layout: NV 1-5, MA 6-10, DT 11-20, FMAX 21-30, and TITLE from column 31 to the end. If
        ' any of the first four fails to parse, the card returns False and the read ends.
        Try
            ' Number of data items requested by option 1
            Dim x As Integer = Integer.Parse(Left(line, 5))
            inData.op01.NV = Left(line, 5).Trim

            ' Number of intervals of accelerations of incident waves
            fmtNo += 5
            Dim xx As Integer = Integer.Parse(Mid(line, fmtNo, 5))
            inData.op01.MA = Mid(line, fmtNo, 5).Trim

            ' Time interval of incident waves, sec
            fmtNo += 5
            Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
            inData.op01.DT = Mid(line, fmtNo, 10).Trim

            ' Upper limit of frequency
            fmtNo += 10
            xf = Single.Parse(Mid(line, fmtNo, 10))
            inData.op01.FMAX = Mid(line, fmtNo, 10).Trim

            ' If found
            GetInputDataOp01Card1 = True

            ' Update card no.
            cardNo += 1

            ' Title of the problem
            fmtNo += 10
            ' TITLE is read after the card counts as found, so the card is accepted even when no
            ' title is given.
            inData.op01.TITLE = Mid(line, fmtNo).Trim

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of output results data from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp01Card2(ByRef inData As DefinitionInputData.MS3InputData, _
                                ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp01Card2 = False

        With inData.op01
            ' Entry cardNo - 1 is filled, so cardNo 2 fills InWave(1) and index 0 stays unused.
            ' Each entry takes two lines, counted by lineNo.
            With .InWave(cardNo - 1)

                Dim fmtNo As Integer = 1

                Select Case lineNo
                    Case 1
                        Try

                            ' A blank first line is accepted as an entry with no flag and no file
                            ' name.
                            If line.Trim <> String.Empty Then

                                ' If FNAME has the value
                                Dim x As Byte = Byte.Parse(Left(line, 5))
                                .INWFLG = Left(line, 5).Trim
                                ' FNAME, from column 6 to the end, is read only when INWFLG is not
                                ' 0.
                                If CDbl(.INWFLG) <> 0.0 Then

                                    ' Update format position
                                    fmtNo += 5

                                    ' Name of file if the value of INWFLG is not 0
                                    .FNAME = Mid(line, fmtNo).Trim
                                End If
                            End If

                            ' If found
                            GetInputDataOp01Card2 = True

                            ' Update line no.
                            lineNo += 1

                        Catch ex As Exception

                        End Try

                    Case 2
                        Try

                            If line.Trim <> String.Empty Then

                                ' XF (columns 1-10) and XMAX (11-20) may be blank and are then
                                ' stored as empty text. NSKIP (21-25) must parse, and FMT runs
                                ' from column 26 to the end.
                                If Left(line, 10).Trim <> String.Empty Then
                                    ' If it is not ""
                                    ' Minimum value of the accelerations
                                    Dim xf As Single = Single.Parse(Left(line, 10))
                                End If

                                .XF = Left(line, 10).Trim

                                fmtNo += 10
                                If Mid(line, fmtNo, 10).Trim <> String.Empty Then
                                    ' Maximum value of the accelerations
                                    Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                                End If
                                .XMAX = Mid(line, fmtNo, 10).Trim

                                fmtNo += 10
                                ' Number of dummy data lines
                                Dim xx As Integer = Integer.Parse(Mid(line, fmtNo, 5))
                                .NSKIP = Mid(line, fmtNo, 5).Trim

                                ' FORMAT for incident wave data
                                fmtNo += 5
                                .FMT = Mid(line, fmtNo).Trim
                            End If

                            ' If found
                            GetInputDataOp01Card2 = True

                            ' lineNo goes back to 1, so the next entry starts with its flag line.
                            lineNo = 1

                            ' Entries 1 to InWave.Length - 1 are read; after the last one, the
                            ' next line is read as a header.
                            If cardNo < inData.op01.InWave.Length Then
                                ' Update no. of InWave card
                                cardNo += 1
                            Else
                                ' Enter out of option card
                                DefinitionInputData.isOptionCard = True
                            End If

                        Catch ex As Exception

                        End Try
                End Select

            End With
        End With

    End Function

    ''' <summary>
    ''' Get input data of output layer data from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp02(ByRef inData As DefinitionInputData.MS3InputData, _
                                      ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' Card 1 is read once, and every layer line arrives with cardNo 2. Any other cardNo
        ' returns False.
        Select Case cardNo
            Case 1
                ' Get input data of card 1
                Return GetInputDataOp02Card1(inData, line, cardNo)

            Case 2
                ' Get input data of card 2
                Return GetInputDataOp02Card2(inData, line, lineNo)
        End Select

    End Function

    ''' <summary>
    ''' Get input data of output layer data from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp02Card1(ByRef inData As DefinitionInputData.MS3InputData, _
                                           ByVal line As String, ByRef cardNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp02Card1 = False

        ' Format index
        Dim fmtNo As Integer = 1

        ' Layout: columns 1-5 are not read, ML is in 6-10, and IDNT starts at column 21. OBP and
        ' NFLG are counted back from the end of the line. For an 80-character line, IDNT takes
        ' columns 21-70, OBP 66-75 and NFLG 78-80, so trailing spaces move OBP and NFLG.
        Try

            ' Number of layers ML
            fmtNo += 5
            Dim xx As Integer = Integer.Parse(Mid(line, fmtNo, 5))
            inData.op02.ML = Mid(line, fmtNo, 5).Trim

            ' If ML < 0
            If CInt(inData.op02.ML) < 0 Then Exit Try

            inData.op02.RedimPreserve()
            GetInputDataOp02Card1 = True

            ' Update card no.
            cardNo += 1

            ' Title of the problem
            fmtNo += 10
            ' On a line shorter than 30 characters, the length given to Mid is negative and
            ' throws. The card already counts as found, so IDNT, OBP and NFLG keep their earlier
            ' values.
            inData.op02.IDNT = Mid(line, fmtNo, line.Length - 30).Trim

            ' Default is 1.0
            ' WSIZE[2~5 for format]
            fmtNo = line.Length - 15 + 1
            inData.op02.OBP = Mid(line, fmtNo, 10).Trim

            ' NFLG
            fmtNo += 12
            inData.op02.NFLG = Mid(line, fmtNo)

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of output layer data from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp02Card2(ByRef inData As DefinitionInputData.MS3InputData, _
                                ByVal line As String, ByRef lineNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp02Card2 = False

        With inData.op02
            ' Layers are filled in line order from 1, and K is that order, not a value on the
            ' card.
            With .Layer(lineNo)

                ' Format index
                Dim fmtNo As Integer = 1

                ' Layer No.
                .K = lineNo.ToString

                ' Layout: JCARV0 6-10, HL 11-20, W 21-30, GMOD 31-40, VS 41-50, POM 51-60, B
                ' 61-70, BO 71-78, KBO 79-80. Any field that is not blank must parse, or the read
                ' ends.
                Try
                    ' Identification number of G/G-normalized shear modulus 
                    ' reduction curve
                    fmtNo += 5
                    ' If it is not ""
                    If Mid(line, fmtNo, 5).Trim = Nothing Then
                        .JCARV0 = 0
                    Else
                        Dim x As Integer = Integer.Parse(Mid(line, fmtNo, 5))
                        .JCARV0 = Mid(line, fmtNo, 5).Trim
                    End If

                    ' Layer thickness
                    fmtNo += 5
                    If Mid(line, fmtNo, 10).Trim = Nothing Then
                        .HL = 0
                    Else
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .HL = Mid(line, fmtNo, 10).Trim
                    End If

                    ' Unit weight
                    fmtNo += 10

                    ' If it is not ""
                    If Mid(line, fmtNo, 10).Trim = Nothing Then
                        .W = ""
                    Else
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .W = Mid(line, fmtNo, 10).Trim
                    End If

                    ' Initial shear modulus
                    fmtNo += 10

                    ' If it is not ""
                    If Mid(line, fmtNo, 10).Trim = Nothing Then
                        .GMOD = ""
                    Else
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .GMOD = Mid(line, fmtNo, 10).Trim
                    End If

                    ' S wave velocity
                    fmtNo += 10

                    ' If it is not ""
                    If Mid(line, fmtNo, 10).Trim = Nothing Then
                        .VS = ""
                    Else
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .VS = Mid(line, fmtNo, 10).Trim
                    End If

                    ' Poisson's ratio
                    fmtNo += 10

                    ' If it is not ""
                    If Mid(line, fmtNo, 10).Trim = Nothing Then
                        .POM = ""
                    Else
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .POM = Mid(line, fmtNo, 10).Trim
                    End If

                    ' Damping factor of material. or  Modulus ratio.
                    ' At present, this factor has no effect.
                    fmtNo += 10

                    ' If it is not ""
                    If Mid(line, fmtNo, 10).Trim = Nothing Then
                        .B = ""
                    Else
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .B = Mid(line, fmtNo, 10).Trim
                    End If

                    ' End of B
                    fmtNo += 10

                    ' If the remaining fields are not given
                    If Len(line) < fmtNo Then
                        .BO = ""
                        .KBO = ""
                    Else

                        ' Maximum shear strain of material which layer has elastic characteristics
                        ' If it is not ""
                        If Mid(line, fmtNo, 8).Trim = Nothing Then
                            .BO = ""
                        Else
                            Dim xf As Single = Single.Parse(Mid(line, fmtNo, 8))
                            .BO = Mid(line, fmtNo, 8).Trim
                        End If

                        ' Lower limit of material which layer has elastic characteristics
                        ' If it is not ""
                        fmtNo += 8
                        If Mid(line, fmtNo, 2).Trim = Nothing Then
                            .KBO = ""
                        Else
                            ' KBO must fit a Byte, so a negative value ends the read.
                            Dim xx As Byte = Byte.Parse(Mid(line, fmtNo, 2))
                            .KBO = Mid(line, fmtNo, 2).Trim
                        End If
                    End If

                    ' If found
                    GetInputDataOp02Card2 = True
                    ' The line for layer ML closes the option.
                    If lineNo < CInt(inData.op02.ML) Then
                        ' Update line no.
                        lineNo += 1
                    Else
                        ' Enter out of option card
                        DefinitionInputData.isOptionCard = True
                    End If

                Catch ex As Exception

                End Try
            End With
        End With

    End Function

    ''' <summary>
    ''' Get input data of input output control from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp03(ByRef inData As DefinitionInputData.MS3InputData, ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp03 = False

        ' Format index
        Dim fmtNo As Integer = 1

        ' Layout: IN_ 1-5, INT_ 6-10. A negative IN_ leaves the result False and ends the read.
        Try
            ' Layer number of input motion
            Dim x As Integer = Integer.Parse(Left(line, 5))
            inData.op03.IN_ = Left(line, 5).Trim

            If CShort(inData.op03.IN_) < 0 Then Exit Try

            ' Input motion of E-W or N-S component
            fmtNo += 5
            ' INT_ must fit a Byte; values above 1 are accepted here and corrected later.
            Dim xx As Byte = Byte.Parse(Mid(line, fmtNo, 5))
            inData.op03.INT_ = Mid(line, fmtNo, 5).Trim

            ' If found
            GetInputDataOp03 = True
            DefinitionInputData.isOptionCard = True

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of default data from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp04(ByRef inData As DefinitionInputData.MS3InputData, ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp04 = False

        ' Format index
        Dim fmtNo As Integer = 1

        ' Layout: KS 1-5, ITMAX 6-10, ERR 11-20, PRMUL 21-30, then the optional KSIG 31-35, NOUT
        ' 36-40 and NFLG_IT 41-45. ITMAX must fit a Byte.
        Try

            ' Calculation method
            Dim x As Integer = Integer.Parse(Left(line, 5))
            inData.op04.KS = Left(line, 5).Trim

            ' Upper limit of maximum number of iterative calculations
            fmtNo += 5
            Dim xx As Byte = Byte.Parse(Mid(line, fmtNo, 5))
            inData.op04.ITMAX = Mid(line, fmtNo, 5).Trim

            ' Convergence condition
            fmtNo += 5
            Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
            inData.op04.ERR = Mid(line, fmtNo, 10).Trim

            ' Ratio of effective strain
            fmtNo += 10
            xf = Single.Parse(Mid(line, fmtNo, 10))
            inData.op04.PRMUL = Mid(line, fmtNo, 10).Trim

            ' Update format index
            fmtNo += 10

            ' Each optional field is read only when the line reaches its first column. A blank
            ' KSIG or NOUT becomes 0, while a blank NFLG_IT stays blank.
            If Len(line) >= fmtNo Then

                ' Print type of unit
                inData.op04.KSIG = Mid(line, fmtNo, 5).Trim
                If inData.op04.KSIG = String.Empty Then
                    inData.op04.KSIG = 0
                End If

                ' Update format index
                fmtNo += 5

                ' Number of Printing type of unit
                If Len(line) >= fmtNo Then
                    inData.op04.NOUT = Mid(line, fmtNo, 5).Trim
                    If inData.op04.NOUT = String.Empty Then
                        inData.op04.NOUT = 0
                    End If

                    fmtNo += 5
                    If Len(line) >= fmtNo Then
                        ' Flag of iteration convergence history
                        inData.op04.NFLG_IT = Mid(line, fmtNo, 5).Trim
                    End If

                End If
            End If

            ' If found
            GetInputDataOp04 = True
            DefinitionInputData.isOptionCard = True

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of G/G-normalized shear modulus reduction curve 
    ''' and strain dependent damping ratio data from MS3Input file
    ''' </summary>
    ''' <param name="op05171819">Array of inData.op05171819</param>
    ''' <param name="op02">Array of inData.op02</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <param name="opNo">Operation No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp05171819( _
                                        ByRef op05171819() As DefinitionInputData.Option05171819, _
                                        ByVal op02 As DefinitionInputData.Option02, _
                                        ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer, _
                                        Optional ByVal opNo As Byte = Byte.MaxValue) As Boolean

        ' Card 1 holds the count and flags; every later line goes to card 2 until the last LP5
        ' value.
        Select Case cardNo
            Case 1
                Return GetInputDataOp05171819Card1(op05171819, line, cardNo, opNo)

            Case Else
                Return GetInputDataOp05171819Card2(op05171819, op02, line, cardNo, lineNo, opNo)
        End Select

    End Function

    ''' <summary>
    ''' Get input data of G/G-normalized shear modulus reduction curve 
    ''' and strain dependent damping ratio data from MS3Input file
    ''' </summary>
    ''' <param name="op05171819">Array of inData.op05171819</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="opNo">Operation No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp05171819Card1( _
                ByRef op05171819() As DefinitionInputData.Option05171819, _
                ByVal line As String, ByRef cardNo As Integer, ByVal opNo As Byte) As Boolean

        ' True if the data is found 
        GetInputDataOp05171819Card1 = False

        ' The card is read into slot 0 only; the other slots are filled later by the split.
        With op05171819(0)

            .Initialize()

            Dim fmtNo As Integer = 1

            ' Layout: MAXDAT 1-5, KIJUNL 6-10, KIJUNT 11-15. A negative MAXDAT returns False and
            ' ends the read.
            Try
                ' Maximum data number of G/G-normalized shear modulus
                ' reduction curve and shear strain dependent damping.
                Dim x As Integer = Integer.Parse(Left(line, 5))
                .MAXDAT = Left(line, 5).Trim

                ' If MAXDAT is negative, this value is invalid
                If CInt(.MAXDAT) < 0 Then Return False

                'ReDim Preserve  
                .RedimPreserve()

                ' Return true
                GetInputDataOp05171819Card1 = True

                ' Update card no.
                cardNo += 1

                ' Flag for correction of reference strain
                fmtNo += 5
                Dim xx As Integer = Integer.Parse(Mid(line, fmtNo, 5))
                .KIJUNL = Mid(line, fmtNo, 5).Trim

                ' A negative KIJUNL returns False even though the card was counted as found, and
                ' the read ends.
                If CInt(.KIJUNL) < 0 Then Return False

                ' kijunT, default is 0
                fmtNo += 5
                ' KIJUNT must fit a Byte. A blank or invalid KIJUNT goes to the Catch, which also
                ' resets an already read KIJUNL to 0, while the card stays found.
                Dim xy As Byte = Byte.Parse(Mid(line, fmtNo, 5))
                ' Common use with option 19
                .KIJUNT = Mid(line, fmtNo, 5).Trim

            Catch ex As Exception

                ' The Catch resets both flags whichever field failed; if MAXDAT itself failed, the
                ' result stays False.
                .KIJUNL = 0
                .KIJUNT = 0

            End Try


        End With

    End Function

    ''' <summary>
    ''' Get input data of G/G-normalized shear modulus reduction curve 
    ''' and strain dependent damping ratio data from MS3Input file
    ''' </summary>
    ''' <param name="op05171819">Array of inData.op05171819</param>
    ''' <param name="op02">Array of inData.op02</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <param name="opNo">No. of operation</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp05171819Card2( _
                                ByRef op05171819() As DefinitionInputData.Option05171819, _
                                ByVal op02 As DefinitionInputData.Option02, _
                                ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer, ByVal opNo As Byte) As Boolean

        ' True if the data is found 
        GetInputDataOp05171819Card2 = False

        With op05171819(0)

            Dim y As Integer = CInt(.MAXDAT) \ 15
            If 0 < CInt(.MAXDAT) Mod 15 Then y += 1

            Dim CNT, I, fmtNo As Integer

            ' Initialize
            fmtNo = 1
            CNT = 0

            Try
                ' y is worked out again from MAXDAT on each line. With MAXDAT 0, y is 0 and no
                ' case matches, so the line is counted but not stored. Header mode is set only
                ' from the LP5 block.
                Select Case lineNo
                    Case Is <= y
                        ' Layer numbers (set of data of iteration)
                        Do Until CNT = 15
                            CNT += 1
                            fmtNo = 5 * (CNT - 1) + 1
                            I = (lineNo - 1) * 15 + CNT
                            ' If fmtNo is over the length of line
                            If Len(line) <= fmtNo Then
                                .MAXDAT = (I - 1).ToString
                                .RedimPreserve()
                                Exit Do
                            End If

                            ' LL5 must be an integer, so a blank field inside a line ends the
                            ' read. Blank LT5 and LP5 fields become "0" and are not parsed here.
                            Dim k As Integer = Integer.Parse(Mid(line, fmtNo, 5))

                            .LL5(I) = Mid(line, fmtNo, 5).Trim 'INT

                            ' The list stops at MAXDAT, even in the middle of a line.
                            If I = CInt(.MAXDAT) Then Exit Do
                        Loop
                    Case Is <= y * 2
                        ' Get strain dependent damping ratio
                        Do Until CNT = 15
                            CNT += 1
                            fmtNo = 5 * (CNT - 1) + 1
                            ' Positions restart at 1 in the LT5 block. Example with y = 2: lineNo
                            ' 4 and CNT 5 give 20.
                            I = (lineNo - y - 1) * 15 + CNT
                            ' If fmtNo is over the length of line
                            If Len(line) <= fmtNo Then
                                .MAXDAT = (I - 1).ToString
                                .RedimPreserve()
                                Exit Do
                            End If

                            .LT5(I) = Mid(line, fmtNo, 5).Trim

                            If .LT5(I) = String.Empty Then
                                .LT5(I) = Byte.MinValue.ToString
                            End If

                            If I = CInt(.MAXDAT) Then Exit Do
                        Loop
                    Case Is <= y * 3
                        Do Until CNT = 15
                            CNT += 1
                            fmtNo = 5 * (CNT - 1) + 1
                            I = (lineNo - y * 2 - 1) * 15 + CNT
                            ' If fmtNo is over the length of line
                            If Len(line) <= fmtNo Then
                                .MAXDAT = (I - 1).ToString
                                .RedimPreserve()
                                Exit Do
                            End If

                            .LP5(I) = Mid(line, fmtNo, 5).Trim

                            If .LP5(I) = String.Empty Then
                                .LP5(I) = Byte.MinValue.ToString
                            End If

                            ' The last LP5 value ends the option. The list is split into slots,
                            ' and the result of the split is returned instead of True.
                            If I = CInt(.MAXDAT) Then
                                ' Divide input data When Op 17,18,19
                                GetInputDataOp05171819Card2 = DivideInputDataOp05171819(op05171819, op02, opNo)
                                ' Enter out of option card
                                DefinitionInputData.isOptionCard = True
                                ' Exit Try skips the True result and the lineNo update below.
                                Exit Try
                            End If
                        Loop
                End Select

                ' Add line no.
                GetInputDataOp05171819Card2 = True
                lineNo += 1

            Catch ex As Exception

            End Try

        End With

    End Function

    ''' <summary>
    ''' Divide input data of G/G-normalized shear modulus reduction curve 
    ''' and strain dependent damping ratio data from MS3Input file for output printing
    ''' </summary>
    ''' <param name="op05171819">Array of inData.op05171819()</param>
    ''' <param name="op02">inData.op02</param>
    ''' <param name="opNo">No. of operation</param>
    ''' <returns>Completing (True) or not (False)</returns>
    ''' <remarks></remarks>
    Private Function DivideInputDataOp05171819( _
                            ByRef op05171819() As DefinitionInputData.Option05171819, _
                            ByVal op02 As DefinitionInputData.Option02, ByVal opNo As Byte) As Boolean

        ' On Error sends any runtime error to L1, so the function returns False and the read ends.
        DivideInputDataOp05171819 = False

        On Error GoTo L1
        ' Update MAXDAT of the divided data if MAXDAT isnt defined
        Dim L As Integer

        ' Slots 1 and up start empty. MAXDAT is set to ML only for the RedimPreserve call and then
        ' back to 0, so the slot counts no entries yet.
        For L = 1 To op05171819.Length - 1
            With op05171819(L)
                If CInt(.MAXDAT) = 0 Then
                    .MAXDAT = op02.ML
                    .RedimPreserve()
                    .MAXDAT = 0
                End If
            End With
        Next

        Dim ind2 As Byte
        Dim ind, I As Integer

        ' Loop in G/G-normalized shear modulus reduction curve and strain dependent damping ratio data
        For ind = 1 To CInt(op05171819(0).MAXDAT)

            ' Skip if out of range
            If CByte(op05171819(0).KIJUNT) < Byte.MinValue Or 1 < CByte(op05171819(0).KIJUNT) Then Continue For

            ' Skip if out of range
            If CInt(op05171819(0).LL5(ind)) < 0 _
                Or CInt(op02.ML) < CInt(op05171819(0).LL5(ind)) Then Continue For

            ' Skip if out of range
            If CByte(op05171819(0).LT5(ind)) < Byte.MinValue _
                Or 1 < CByte(op05171819(0).LT5(ind)) Then Continue For

            ' Entries are kept only when KIJUNT, LT5 and LP5 are 0 or 1 and LL5 is from 0 to ML;
            ' the rest are left out without a warning. A negative KIJUNT, LT5 or LP5 fails CByte
            ' and ends the split through On Error.
            If CByte(op05171819(0).LP5(ind)) < Byte.MinValue _
                Or 1 < CByte(op05171819(0).LP5(ind)) Then Continue For

            ' Get index of the divided data
            Select Case opNo
                ' Case 17 selects setIndex from LT5 and LP5. Every other opNo, including the
                ' default 255, selects setIndexOp19, which also takes KIJUNT.
                Case 17
                    ind2 = DefinitionInputData.setIndex( _
                        CInt(op05171819(0).LT5(ind)), CInt(op05171819(0).LP5(ind)))
                Case Else
                    ind2 = DefinitionInputData.setIndexOp19( _
                        CInt(op05171819(0).KIJUNT), CInt(op05171819(0).LT5(ind)), CInt(op05171819(0).LP5(ind)))
            End Select

            ' Search the layer in the divided data
            For I = 1 To CInt(op02.ML)
                ' A layer already in the slot keeps the count unchanged and only has its values
                ' replaced, so a repeated layer counts once and the later entry wins.
                If CInt(op05171819(ind2).LL5(I)) = CInt(op05171819(0).LL5(ind)) Then GoTo L0
            Next I

            ' The layer has no data
            ' Add number of data
            op05171819(ind2).MAXDAT += 1

' Entries are stored at the index of their layer number, not packed;
' SetInputDataWithinLimitsOp05171819 packs them later. KIJUNL and KIJUNT are copied to every slot
' that receives an entry.
L0:
            op05171819(ind2).KIJUNL = op05171819(0).KIJUNL
            op05171819(ind2).KIJUNT = op05171819(0).KIJUNT
            op05171819(ind2).LL5(CInt(op05171819(0).LL5(ind))) = op05171819(0).LL5(ind)
            op05171819(ind2).LT5(CInt(op05171819(0).LL5(ind))) = op05171819(0).LT5(ind)
            op05171819(ind2).LP5(CInt(op05171819(0).LL5(ind))) = op05171819(0).LP5(ind)

        Next

        ' Return true
        Return True

L1:
    End Function

    ''' <summary>
    ''' Get input data of amplification factor card from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp08(ByRef inData As DefinitionInputData.MS3InputData, _
                                      ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp08 = False

        ' Cards run 1, 2, 3, and card 3 moves back to 2 for each further curve.
        Select Case cardNo

            Case 1
                ' Get Op8 card 1
                GetInputDataOp08 = GetInputDataOp08Card1(inData, line)
                ' cardNo moves on even when card 1 fails, but the failure ends the read anyway.
                cardNo += 1
            Case 2
                ' Get Op8 card 2
                GetInputDataOp08 = GetInputDataOp08Card2(inData, line, cardNo, lineNo)
            Case 3
                ' Get Op8 card 3
                GetInputDataOp08 = GetInputDataOp08Card3(inData, line, cardNo, lineNo)

        End Select

    End Function

    ''' <summary>
    ''' Get input data of amplification factor card 1 from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp08Card1(ByRef inData As DefinitionInputData.MS3InputData, _
                                            ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp08Card1 = False

        ' Layout: NSOILT 1-5, DTITLE from column 26. A negative NSOILT leaves the result False and
        ' ends the read. curveNo is the shared counter that cards 2 and 3 use to pick the curve.
        With inData.op08
            Try
                Dim fmtNo As Integer = 1

                ' Number of G/G-normalized shear modulus reduction curves
                Dim x As Integer = Integer.Parse(Left(line, 5))
                .NSOILT = Left(line, 5).Trim

                ' Exit if out of range
                If CInt(.NSOILT) < 0 Then
                    Exit Try
                End If

                ' ReDim Preserve 
                .RedimPreserve()

                ' Return true
                GetInputDataOp08Card1 = True

                ' Update array index of curve
                DefinitionInputData.curveNo = 1

                ' Title of the problem
                fmtNo += 25
                .DTITLE = Mid(line, fmtNo).Trim

            Catch ex As Exception

            End Try
        End With

    End Function

    ''' <summary>
    ''' Get input data of amplification factor card 2 from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp08Card2(ByRef inData As DefinitionInputData.MS3InputData, _
                                            ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp08Card2 = False

        Try
            With inData.op08

                Dim y, CNT, I, fmtNo As Integer

                With .Curve(DefinitionInputData.curveNo)
                    y = CInt(.NV1) \ 8
                    If CInt(.NV1) Mod 8 > 0 Then y += 1

                    ' Initialize 
                    fmtNo = 1
                    CNT = 0

                    Select Case lineNo

                        Case 1
                            ' ID code of G/G-normalized shear modulus reduction curves
                            Dim x As Byte = Byte.Parse(Left(line, 5))
                            .NV1 = Left(line, 5).Trim

                            ' Initialize  
                            .Initialize()

                            'In most of cases, this format number equals to 15.
                            fmtNo += 10

                            ' Name of curve. 
                            .ID1 = Mid(line, fmtNo, 44).Trim

                            ' The next field starts after the 44-column name field plus 16
                            ' columns, corrected by the difference between Len and LenB of the
                            ' trimmed name. When both are n, fmtNo becomes 11 + n + (44 - n) + 16
                            ' = 71, so INTERP is read from columns 71-75 and MEXTR from column 76.
                            fmtNo += (Len(.ID1) + (44 - VBStrings.LenB(.ID1)) + 16)
                            ' A line that stops before INTERP gives INTERP and MEXTR 0.
                            If Len(line) < fmtNo Then
                                .INTERP = 0
                                .MEXTR = 0
                            Else
                                ' Interpolation
                                Dim xx As Byte = Byte.Parse(Mid(line, fmtNo, 5))
                                .INTERP = Mid(line, fmtNo, 5).Trim

                                fmtNo += 5
                                Select Case CInt(.INTERP)
                                    ' With INTERP 2, no MEXTR is read and it is left blank.
                                    Case 2
                                        ' External interpolation 
                                        ' Not specified 
                                        .MEXTR = ""
                                    Case Else
                                        ' External interpolation
                                        Dim xy As Byte = Byte.Parse(Mid(line, fmtNo))
                                        .MEXTR = Mid(line, fmtNo).Trim
                                End Select

                            End If


                        Case Is <= y + 1

                            Do Until CNT = 8
                                CNT += 1
                                ' Example: lineNo 3 with CNT 2 gives position 10.
                                I = (lineNo - 2) * 8 + CNT
                                fmtNo = 10 * (CNT - 1) + 1
                                ' Shear strain data
                                Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                                .X1(I) = Mid(line, fmtNo, 10).Trim
                                If I = CInt(.NV1) Then Exit Do
                            Loop


                        Case Is <= y * 2 + 1

                            Do Until CNT = 8
                                CNT += 1
                                ' Positions restart at 1 in the Y1 block. Example with y = 3:
                                ' lineNo 6 and CNT 4 give 12.
                                I = (lineNo - y - 2) * 8 + CNT
                                fmtNo = 10 * (CNT - 1) + 1
                                ' Normalized shear modulus data
                                Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                                .Y1(I) = Mid(line, fmtNo, 10).Trim
                                ' The last Y1 value moves on to card 3, whose lines are counted
                                ' from 1 again.
                                If I = CInt(.NV1) Then
                                    ' Return true
                                    GetInputDataOp08Card2 = True

                                    ' Update card number
                                    cardNo += 1
                                    lineNo = 1
                                    Exit Function
                                End If
                            Loop

                    End Select

                End With

                ' Return true and update line no.
                GetInputDataOp08Card2 = True
                lineNo += 1
            End With

        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Get input data of amplification factor card 3 from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp08Card3(ByRef inData As DefinitionInputData.MS3InputData, _
                                            ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp08Card3 = False

        Try
            With inData.op08

                Dim y, CNT, I, fmtNo As Integer

                With .Curve(DefinitionInputData.curveNo)
                    y = CInt(.NV1) \ 8
                    If CInt(.NV1) Mod 8 > 0 Then y += 1

                    ' Initialize 
                    fmtNo = 1
                    CNT = 0

                    ' Card 3 has the same layout as card 2. Its header line and its y strain lines
                    ' are only counted, because X2 is taken from X1. Only the damping lines after
                    ' them are read.
                    If lineNo <= y + 1 Then GoTo check

                    Do Until CNT = 8
                        CNT += 1
                        ' Example with y = 3: lineNo 5 and CNT 1 give position 1.
                        I = (lineNo - y - 2) * 8 + CNT    ' Set data # Not Set layer #
                        fmtNo = 10 * (CNT - 1) + 1
                        ' Damping ratio data
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .Y2(I) = Mid(line, fmtNo, 10).Trim
                        ' if I = .NV1 then exit loop CNT
                        If I = CInt(.NV1) Then
                            ' The second curve uses the same count, name and strain points as the
                            ' first.
                            .NV2 = .NV1
                            .ID2 = .ID1
                            .X2 = .X1    ' Equal to X1 set
                            GetInputDataOp08Card3 = True

                            ' Set line no. to 1
                            lineNo = 1

                            ' End of curve card
                            If DefinitionInputData.curveNo = CShort(CInt(inData.op08.NSOILT)) Then
                                ' Enter out of option card
                                DefinitionInputData.isOptionCard = True
                                Exit Function
                            Else
                                ' Update curve card no. if no.of Curve < NSOILT
                                DefinitionInputData.curveNo += 1
                                cardNo = 2
                                Exit Function
                            End If
                        End If
                    Loop

check:
                    ' Return true and update line no.
                    GetInputDataOp08Card3 = True
                    lineNo += 1

                End With

            End With

        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Get input data of response wave card from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp09(ByRef inData As DefinitionInputData.MS3InputData, _
                                      ByVal line As String, ByRef cardNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp09 = False

        ' Any runtime error leaves the result False, which ends the read.
        On Error GoTo L0
        Select Case cardNo
            Case 1
                ' Get card 1 of Option 9
                GetInputDataOp09 = GetInputDataOp09Card1(inData, line)
            Case 2
                ' Get card 2 of Option 9
                GetInputDataOp09 = GetInputDataOp09Card2(inData, line)
            ' Card 3 returns at once, so cardNo is not advanced after it; header mode is set
            ' inside.
            Case 3
                ' Get card 3 of Option 9
                Return GetInputDataOp09Card3(inData, line)
        End Select

        ' Update card no.
        cardNo += 1

L0:

    End Function

    ''' <summary>
    ''' Get input data of response wave card 1 from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp09Card1(ByRef inData As DefinitionInputData.MS3InputData, _
                                            ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp09Card1 = False

        ' Get index of card and update array index
        Dim ind As Integer = inData.op09.Length
        ' Each option-9 block appends one entry to op09.
        ReDim Preserve inData.op09(ind)

        Try
            With inData.op09(ind)
                Dim fmtNo As Integer = 1

                ' Get layer number
                Dim x As Integer = Integer.Parse(Left(line, 5))
                .LL1 = Left(line, 5).Trim

                ' Return true
                GetInputDataOp09Card1 = True

                ' Resize array and Exit this Function and Go to next operand
                If CInt(.LL1) < 0 Then
                    ReDim Preserve inData.op09(ind - 1)
                    ' Enter out of option card
                    DefinitionInputData.isOptionCard = True

                    Exit Try
                End If

                fmtNo += 5
                ' LT1 must fit a Byte; values above 1 are corrected later.
                Dim xx As Byte = Byte.Parse(Mid(line, fmtNo, 5))
                .LT1 = Mid(line, fmtNo, 5).Trim

            End With
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Get input data of response wave card 2 from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp09Card2(ByRef inData As DefinitionInputData.MS3InputData, _
                                           ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp09Card2 = False

        ' Layout: ND 1-5, columns 6-10 not read, KA 11-15, KV 16-20, KD 21-25, N 26-30, T1 31-40,
        ' TN 41-50. Blank fields become "0", and the others are stored without parsing.
        Try
            ' Get index of card
            Dim ind As Integer = inData.op09.Length - 1

            With inData.op09(ind)
                Dim fmtNo As Integer = 1

                ' get number of distance from bottom boundary of LL1-th layer
                .ND = Left(line, 5).Trim
                If .ND = String.Empty Then
                    .ND = Byte.MinValue.ToString
                End If

                ' A negative or non-numeric ND leaves the result False and ends the read.
                If CInt(.ND) < 0 Then
                    Exit Try
                End If

                ' ReDim for use of index
                .Initialize()

                ' get KA
                fmtNo += 10
                .KA = Mid(line, fmtNo, 5).Trim
                If .KA = String.Empty Then
                    .KA = Byte.MinValue.ToString
                End If

                ' Calculate velocity response wave
                ' KV=0 Not calculated, KV=1 Calculated
                fmtNo += 5
                .KV = Mid(line, fmtNo, 5).Trim
                If .KV = String.Empty Then
                    .KV = Byte.MinValue.ToString
                End If

                ' Calculate displacement response wave
                ' KD=0 Not calculated, KD=1 Calculated
                fmtNo += 5
                .KD = Mid(line, fmtNo, 5).Trim
                If .KD = String.Empty Then
                    .KD = Byte.MinValue.ToString
                End If

                ' Number of terms of response wave numerical calculation
                fmtNo += 5
                .N = Mid(line, fmtNo, 5).Trim
                If .N = String.Empty Then
                    .N = Byte.MinValue.ToString
                End If

                ' Starting time of printing response wave
                fmtNo += 5
                .T1 = Mid(line, fmtNo, 10).Trim
                If .T1 = String.Empty Then
                    .T1 = Byte.MinValue.ToString
                End If

                ' End time of printing response wave
                fmtNo += 10
                .TN = Mid(line, fmtNo, 10).Trim
                If .TN = String.Empty Then
                    .TN = Byte.MinValue.ToString
                End If

                GetInputDataOp09Card2 = True

            End With

        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Get input data of response wave card 3 from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp09Card3(ByRef inData As DefinitionInputData.MS3InputData, _
                ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp09Card3 = False

        Try
            With inData

                ' Get index of card
                Dim i As Integer = .op09.Length - 1

                With .op09(i)
                    Dim fmtNo As Integer = 1

                    Dim l As Integer
                    ' Up to ND distances are read, 10 columns each. An ND above 255 fails CByte
                    ' and ends the read. ND 0 reads nothing but still accepts the line.
                    For l = 1 To CByte(.ND)
                        fmtNo = 10 * (l - 1) + 1
                        Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                        .ZLD(l) = Mid(line, fmtNo, 10).Trim
                        ' At most 8 distances are kept, and ZLD is cut to indices 0-8, which
                        ' matches the later limit of ND to 8.
                        If l = 8 Then
                            ReDim Preserve .ZLD(8)
                            Exit For
                        End If
                    Next

                    GetInputDataOp09Card3 = True
                    ' Enter out of option card
                    DefinitionInputData.isOptionCard = True
                End With

            End With

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of Natural frequency card 
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp15(ByRef inData As DefinitionInputData.MS3InputData, ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp15 = False

        ' Get index of card and update array index
        Dim ind As Integer = inData.op15.Length
        ' Each option-15 line appends one entry, and an option-15 block holds a single line.
        ReDim Preserve inData.op15(ind)

        ' Layout: LIN 1-5, LINT 6-10, LOUT 11-15, LOTP 16-20, KP 21-25, DFA 26-35, IDAMP from
        ' column 36. LIN, LOUT and DFA must parse; blank LINT, LOTP and KP become "0".
        Try
            With inData.op15(ind)
                .Initialize()
                Dim fmtNo As Integer = 1

                ' Get layer number
                Dim x As Integer = Integer.Parse(Left(line, 5))
                .LIN = Left(line, 5).Trim

                ' Resize array and Exit this Function and Go to next operand
                If CInt(.LIN) < 0 Then
                    ' A negative LIN or LOUT removes the entry just added, ends the option and
                    ' returns True.
                    ReDim Preserve inData.op15(ind - 1)
                    GetInputDataOp15 = True
                    ' Enter out of option card
                    DefinitionInputData.isOptionCard = True
                    Exit Try
                End If

                fmtNo += 5

                ' Judging whether the calculation for the 
                ' rotational vibration frequency is carried out or not
                .LINT = Mid(line, fmtNo, 5).Trim
                If .LINT = String.Empty Then
                    .LINT = Byte.MinValue.ToString
                End If

                fmtNo += 5

                ' Layer number of the appearing bedrock
                Dim xy As Integer = Integer.Parse(Mid(line, fmtNo, 5))
                .LOUT = Mid(line, fmtNo, 5).Trim

                If CInt(.LOUT) < 0 Then
                    ReDim Preserve inData.op15(ind - 1)
                    GetInputDataOp15 = True
                    ' Enter out of option card
                    DefinitionInputData.isOptionCard = True
                    Exit Try
                End If

                fmtNo += 5

                ' Whether the rotational vibration frequency 
                ' is carried out or not
                .LOTP = Mid(line, fmtNo, 5).Trim
                If .LOTP = String.Empty Then
                    .LOTP = Byte.MinValue.ToString
                End If

                fmtNo += 5

                ' Whether the piecewise trilinear method for the 
                ' above case is used or not
                .KP = Mid(line, fmtNo, 5).Trim
                If .KP = String.Empty Then
                    .KP = Byte.MinValue.ToString
                End If

                fmtNo += 5

                ' Damping factor of soil foundation
                Dim xf As Single = Single.Parse(Mid(line, fmtNo, 10))
                .DFA = Mid(line, fmtNo, 10).Trim

                ' Return true
                GetInputDataOp15 = True
                ' Enter out of option card
                DefinitionInputData.isOptionCard = True

                fmtNo += 10

                ' IDAMP
                .IDAMP = Mid(line, fmtNo).Trim
                ' Sorting after each append puts the entries 1.. in the editor's order (LOTP, LOUT,
                ' LINT), so an entry's index is not its order in the file.
                Array.Sort(inData.op15, 1, ind, Comparer(Of DefinitionInputData.Option15).Create(Function(a, b) (CInt(a.LOTP), CInt(a.LOUT), CInt(a.LINT)).CompareTo((CInt(b.LOTP), CInt(b.LOUT), CInt(b.LINT)))))

            End With

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of Maximum strain of each layers/Strain time history of each layers 
    ''' </summary>
    ''' <param name="op1621">Array of Op 16 inData.op16</param>
    ''' <param name="op02">Array of Op 02 inData.op02</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp1621(ByRef op1621() As DefinitionInputData.Option1621, _
                                          ByVal op02 As DefinitionInputData.Option02, _
                                          ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp1621 = False

        Select Case cardNo
            Case 1
                ' Get input data of card 1
                GetInputDataOp1621 = GetInputDataOp1621Card1(op1621, op02, line, cardNo)

            Case Else
                ' Get input data of card 2
                GetInputDataOp1621 = GetInputDataOp1621Card2(op1621, op02, line, cardNo, lineNo)

        End Select
    End Function

    ''' <summary>
    ''' Get input data of Maximum strain of each layers/Strain time history of each layers 
    ''' </summary>
    ''' <param name="op1621">Array of Op 16 inData.op16</param>
    ''' <param name="op02">Array of Op 02 inData.op02</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp1621Card1(ByRef op1621() As DefinitionInputData.Option1621, _
                                            ByVal op02 As DefinitionInputData.Option02, _
                                            ByVal line As String, ByRef cardNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp1621Card1 = False

        Try
            ' Layout: MAXDAT 1-5, KEYMAX 6-10. A negative MAXDAT leaves the result False and ends
            ' the read.
            With op1621(0)
                Dim fmtNo As Integer = 1

                ' Maximum layer number in case of option 16.(set of data of iteration)
                Dim x As Integer = Integer.Parse(Left(line, 5))
                .MAXDAT = Left(line, 5).Trim

                ' Exit if out of range
                If CInt(.MAXDAT) < 0 Then Exit Try

                ' Initialize 
                .Initialize()

                fmtNo += 5
                ' A line that ends before column 6 gives KEYMAX 0.
                If Len(line) < fmtNo Then
                    .KEYMAX = Byte.MinValue
                Else
                    ' Print type of maximum strain or time history
                    If Mid(line, fmtNo, 5).Trim = Nothing Then
                        ' Set keymax to 0
                        .KEYMAX = 0
                    Else
                        Dim xx As Byte = Byte.Parse(Mid(line, fmtNo, 5))
                        .KEYMAX = Mid(line, fmtNo, 5).Trim
                    End If

                End If

                ' Return true
                GetInputDataOp1621Card1 = True

                ' Update card no.
                cardNo += 1

            End With
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Get input data of Maximum strain of each layers/Strain time history of each layers 
    ''' </summary>
    ''' <param name="op1621">Array of Op 16 inData.op16</param>
    ''' <param name="op02">Array of Op 02 inData.op02</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <param name="lineNo">Line No. as the record of ip_xxx.dat and ep_xxx.dat</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp1621Card2(ByRef op1621() As DefinitionInputData.Option1621, _
                                            ByVal op02 As DefinitionInputData.Option02, _
                                            ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

        ' True if the data is found 
        GetInputDataOp1621Card2 = False

        Try
            With op1621(0)
                Dim y, CNT, I, fmtNo As Integer

                y = CInt(.MAXDAT) \ 15
                If 0 < CInt(.MAXDAT) Mod 15 Then y += 1

                ' Initialize 
                fmtNo = 1
                CNT = 0

                Select Case lineNo

                    Case Is <= y
                        ' Layer number.
                        Do Until CNT = 15
                            CNT += 1
                            fmtNo = 5 * (CNT - 1) + 1
                            I = (lineNo - 1) * 15 + CNT
                            ' If fmtNo is over the length of line
                            If Len(line) <= fmtNo Then
                                .MAXDAT = (I - 1).ToString
                                .RedimPreserve()
                                Exit Do
                            End If

                            ' LLL must be an integer; blank LLGS fields become "0" without
                            ' parsing.
                            Dim x As Integer = Integer.Parse(Mid(line, fmtNo, 5))
                            .LLL(I) = Mid(line, fmtNo, 5).Trim
                            If I = CInt(.MAXDAT) Then Exit Do
                        Loop

                    Case Is <= y * 2

                        Do Until CNT = 15
                            CNT += 1
                            fmtNo = 5 * (CNT - 1) + 1
                            I = (lineNo - y - 1) * 15 + CNT
                            ' If fmtNo is over the length of line
                            If Len(line) <= fmtNo Then
                                .MAXDAT = (I - 1).ToString
                                .RedimPreserve()
                                Exit Do
                            End If
                            .LLGS(I) = Mid(line, fmtNo, 5).Trim
                            If .LLGS(I) = String.Empty Then
                                .LLGS(I) = Byte.MinValue.ToString
                            End If

                            ' The last LLGS value ends the option and returns the result of the
                            ' split.
                            If I = CInt(.MAXDAT) Then
                                ' Divide input data When Op 16, 21
                                GetInputDataOp1621Card2 = DivideInputDataOp1621(op1621, op02)
                                ' Enter out of option card
                                DefinitionInputData.isOptionCard = True
                                Exit Try
                            End If
                        Loop

                End Select

                ' Add line no.
                GetInputDataOp1621Card2 = True
                lineNo += 1

            End With

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Divide input data of maximum strain of each layers/strain time history of each layers 
    ''' from MS3Input file for output printing
    ''' </summary>
    ''' <param name="op1621">Array of inData.op1621()</param>
    ''' <param name="op02">inData.op02</param>
    ''' <returns>Completing (True) or not (False)</returns>
    ''' <remarks></remarks>
    Private Function DivideInputDataOp1621( _
                            ByRef op1621() As DefinitionInputData.Option1621, _
                            ByVal op02 As DefinitionInputData.Option02) As Boolean

        DivideInputDataOp1621 = False

        ' Any runtime error jumps to L1 and returns False.
        On Error GoTo L1
        ' Update MAXDAT of the divided data if MAXDAT isnt defined
        Dim Lp41 As Integer
        ' Slots 1 to 4 that hold no entries get defaults first. Odd slots go through SetDefault
        ' with ML and their value from op16LLGS. Even slots are sized with MAXDAT ML - 1 and then
        ' set back to 0 entries.
        For Lp41 = 1 To 4
            With op1621(Lp41)
                If CInt(.MAXDAT) <= 0 Then
                    If Lp41 Mod 2 = 1 Then
                        .SetDefault(op02.ML, DefinitionInputData.op16LLGS(Lp41))
                    Else
                        .MAXDAT = op02.ML - 1
                        .KEYMAX = 0
                        .RedimPreserve()

                        .MAXDAT = 0
                    End If
                End If
            End With
        Next Lp41

        ' With KEYMAX 1 only the defaults above are kept, and the listed layers are not
        ' distributed.
        If CInt(op1621(0).KEYMAX) = 1 Then Return True

        Dim Lp4, Lp3L5 As Integer

        For Lp4 = 1 To CInt(op1621(0).MAXDAT)

            ' Skip if out of range
            If CInt(op1621(0).LLL(Lp4)) < 0 Or CInt(op02.ML) < CInt(op1621(0).LLL(Lp4)) Then Continue For

            ' Skip if out of range
            If CInt(op1621(0).LLGS(Lp4)) < 0 Or 1 < CInt(op1621(0).LLGS(Lp4)) Then Continue For

            ' Calculate index of the divided data
            Lp3L5 = (CByte(op1621(0).LLGS(Lp4)) + 1) * 2
            ' The target slot is (LLGS + 1) * 2, so LLGS 0 goes to slot 2 and LLGS 1 to slot 4.
            Dim Lp42 As Integer
            For Lp42 = 1 To op02.ML - 1

                If op1621(Lp3L5).LLL(Lp42) = op1621(0).LLL(Lp4) Then GoTo L41
            Next Lp42

            ' OP16 and OP21
            op1621(Lp3L5).MAXDAT += 1
            op1621(Lp3L5).KEYMAX = 0    ' if OP16 and OP21 have different KEYMAX then KEYMAX should be changed
' Entries are stored at the index of their layer number; SetInputDataWithinLimitsOp1621 packs them
' later. A layer found in the search above keeps the count unchanged and has its LLGS overwritten.
L41:        op1621(Lp3L5).LLL(op1621(0).LLL(Lp4)) = op1621(0).LLL(Lp4)
            op1621(Lp3L5).LLGS(op1621(0).LLL(Lp4)) = op1621(0).LLGS(Lp4)

        Next Lp4

        Return True

L1:
    End Function

    ''' <summary>
    ''' Get input data of control card for reaching to bed rock of from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp20(ByRef inData As DefinitionInputData.MS3InputData, ByVal line As String) As Boolean

        ' True if the data is found 
        GetInputDataOp20 = False

        Try

            With inData.op20
                ' IFLGT7 is in columns 1-5 and is not parsed here; a blank field becomes "0".
                .IFLGT7 = Left(line, 5).Trim
                If .IFLGT7 = String.Empty Then
                    .IFLGT7 = Byte.MinValue.ToString
                End If
            End With


            ' Return true
            GetInputDataOp20 = True
            ' Enter out of option card
            DefinitionInputData.isOptionCard = True

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Get input data of engine scaling card from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp30(ByRef inData As DefinitionInputData.MS3InputData, _
                                      ByVal line As String, ByRef cardNo As Integer) As Boolean

        ' True if the data is found 
        Dim noError As Boolean = False

        ' Any cardNo other than 1 or 2 returns False.
        Select Case cardNo
            Case 1
                ' Get input data for the card 1
                Return GetInputDataOp30Card1(inData, line, cardNo)

            Case 2
                ' Get input data for the card 2
                Return GetInputDataOp30Card2(inData, line, cardNo)

        End Select

    End Function

    ''' <summary>
    ''' Get input data of engine scaling card from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp30Card1(ByRef inData As DefinitionInputData.MS3InputData, _
                                            ByVal line As String, ByRef cardNo As Integer) As Boolean

        ' Initialize format index and line no.
        Dim fmtNo As Integer = 1
        Dim lineNo As Integer = 0

        ' True if the data is found 
        GetInputDataOp30Card1 = False

        ' Layout: NSCL 1-5, F1 6-15 when NSCL is above 0, and F2 16-25 only when NSCL is 2. A
        ' blank NSCL counts as 0, and a non-numeric NSCL fails CDbl, ending the read.
        Try

            ' Engine scaling specification 1
            ' NSCL = 0; Engine scaling is not carried out.
            inData.op30.NSCL = Left(line, 5).Trim
            If inData.op30.NSCL = String.Empty Then inData.op30.NSCL = 0

            ' NSCL > 0; Engine scaling is carried out.
            If CDbl(inData.op30.NSCL) > 0 Then

                ' Update field
                fmtNo += 5

                ' F1 = AM, AMAX = 400Gal -> 4m/s^2
                inData.op30.F1 = Mid(line, fmtNo, 10).Trim

                ' NSCL = 2; 0 -> sec
                ' J = 1; 0.98 -> Tg^-1
                If CDbl(inData.op30.NSCL) = 2 Then

                    fmtNo += 10

                    ' F2 = DT, COS = 0.98 -> Tg^-1
                    inData.op30.F2 = Mid(line, fmtNo, 10).Trim

                End If
            End If

            ' Return true
            GetInputDataOp30Card1 = True
            ' Stay in option card
            DefinitionInputData.isOptionCard = False

            ' Update card no.
            cardNo += 1

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Get input data of engine scaling card from MS3Input file
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <param name="line">The contents of each line</param>
    ''' <param name="cardNo">Card No. designated by each Op No.</param>
    ''' <returns>The data is got</returns>
    ''' <remarks></remarks>
    Private Function GetInputDataOp30Card2(ByRef inData As DefinitionInputData.MS3InputData, _
                                          ByVal line As String, ByRef cardNo As Integer) As Boolean

        ' Initialize format index and line no.
        Dim fmtNo As Integer = 1
        Dim lineNo As Integer = 0

        ' True if the data is found 
        GetInputDataOp30Card2 = False

        ' Card 2 has the same layout with NSCH, F3 and F4, and closes the option.
        Try
            inData.op30.NSCH = Left(line, 5).Trim
            If inData.op30.NSCH = String.Empty Then inData.op30.NSCH = 0

            ' NSCH > 0; Engine scaling is carried out.
            If CDbl(inData.op30.NSCH) > 0 Then

                ' Update field
                fmtNo += 5

                ' F3 = V, WMAX = 1m/s
                inData.op30.F3 = Mid(line, fmtNo, 10).Trim

                ' NSCH = 2; 0 -> sec
                ' J = 2; 0.98 -> Tg^-1
                If CDbl(inData.op30.NSCH) = 2 Then

                    fmtNo += 10

                    ' F4 = DT, COS = 0.98 -> Tg^-1
                    inData.op30.F4 = Mid(line, fmtNo, 10).Trim

                End If

            End If

            ' Return true
            GetInputDataOp30Card2 = True
            ' Enter out of option card
            DefinitionInputData.isOptionCard = True

        Catch ex As Exception

        End Try

    End Function

#End Region

#Region " Set input data if the data is out of limits "

    ''' <summary>
    ''' Set input data if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Friend Sub SetInputDataWithinLimits(ByRef inData As DefinitionInputData.MS3InputData)

        ' Initialize warning message
        wrnMsgGetData = Nothing

        ' Initialize message text for warning of reading input data
        SetMsgTextWarningReadInputData(inData)

        ' Set input data for the initialization operation card if the data is out of limits
        SetInputDataWithinLimitsInit(inData)
        ' Set input data for output results data if the data is out of limits
        SetInputDataWithinLimitsOp01(inData)
        ' Set input data for output layer data if the data is out of limits
        SetInputDataWithinLimitsOp02(inData)
        ' Set input data for input output control if the data is out of limits
        SetInputDataWithinLimitsOp03(inData)
        ' Set input data for default data if the data is out of limits
        SetInputDataWithinLimitsOp04(inData)
        ' Set input data for G/G-normalized shear modulus reduction curve 
        ' and strain dependent damping ratio data if the data is out of limits
        SetInputDataWithinLimitsOp05171819(inData.op05)
        ' Set input data for amplification factor card if the data is out of limits
        SetInputDataWithinLimitsOp08(inData)
        ' Set input data for response wave card if the data is out of limits
        SetInputDataWithinLimitsOp09(inData)
        ' Set input data for natural frequency card 
        SetInputDataWithinLimitsOp15(inData)
        ' Set input data for Maximum strain of each layers/Strain time history of each layers
        SetInputDataWithinLimitsOp1621(inData.op16op21)
        ' Set input data for G/G-normalized shear modulus reduction curve 
        ' and strain dependent damping ratio data if the data is out of limits
        SetInputDataWithinLimitsOp05171819(inData.op17)
        ' Set input data for G/G-normalized shear modulus reduction curve 
        ' and strain dependent damping ratio data if the data is out of limits
        SetInputDataWithinLimitsOp05171819(inData.op18)
        ' Set input data for G/G-normalized shear modulus reduction curve 
        ' and strain dependent damping ratio data if the data is out of limits
        SetInputDataWithinLimitsOp05171819(inData.op19)
        ' Set input data for control card for reaching to bed rock if the data is out of limits
        SetInputDataWithinLimitsOp20(inData)

        ' Show warning message
        If wrnMsgGetData = Nothing Then Exit Sub

        ' Every warning from every check is shown together in one box, only when at least one was
        ' raised.
        ShowWarningMessageBox(wrnMsgGetData)
        ' The form is marked edited whenever a warning was raised, though some warnings, such as
        ' those for negative layer values, change no data.
        My.Forms.MS3DMain.isEdited = True

    End Sub

    ''' <summary>
    ''' Set input data for the initialization operation card if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsInit(ByRef inData As DefinitionInputData.MS3InputData)

        ' Check maxmimum values MAMAX
        Dim powerN As Double = Math.Log(CInt(inData.init.MAMAX), 2)
        If DefinitionInputData.MinMAMAX <= CInt(inData.init.MAMAX) And Math.Floor(powerN) - powerN <> 0 Then
            SetMsgWarningReadInputData(errMsgGetDataInitMAMAX2n)
            inData.init.MAMAX = DefinitionInputData.MaxMaNum.ToString
        End If

        ' Check minimum value of MAMAX
        If CInt(inData.init.MAMAX) < DefinitionInputData.MinMAMAX Or CInt(inData.init.MAMAX) < CInt(inData.op01.MA) Then
            ' Minimum value is 32
            SetMsgWarningReadInputData(errMsgGetDataInitMAMAXmin)
            ' MAMAX becomes the larger of 32 and MA, and MA has not yet been limited by the
            ' option-1 check. Example: MA 50 with MAMAX 32 gives 50, which is not a power of two
            ' because that test ran before.
            inData.init.MAMAX = Math.Max(DefinitionInputData.MinMAMAX, CInt(inData.op01.MA)).ToString
        End If

        ' Check maximum value of MAMAX
        If DefinitionInputData.MaxMaNum < CInt(inData.init.MAMAX) Then
            ' This check runs last, so MAMAX never ends above MaxMaNum, even when MA is larger.
            SetMsgWarningReadInputData(errMsgGetDataInitMAMAXmax)
            inData.init.MAMAX = DefinitionInputData.MaxMaNum.ToString
        End If

        ' Check acceleration of gravity, G/SEC**2
        If CSng(inData.init.GTT) < 0 Then
            SetMsgWarningReadInputData(errMsgGetDataInitGTT)
            ' Only a negative value is replaced; 0 is kept.
            inData.init.GTT = DefinitionInputData.DefGTT.ToString
        End If

        ' Check calculation method of Rayleigh damping constant
        If CInt(inData.init.KEYDAMPR) < 0 _
            Or 1 < CByte(inData.init.KEYDAMPR) Then
            ' 0 or 1
            SetMsgWarningReadInputData(errMsgGetDataInitKEYDAMPR)
            ' KEYDAMPR outside 0..1 becomes 0.
            inData.init.KEYDAMPR = Byte.MinValue.ToString
        End If

    End Sub

    ''' <summary>
    ''' Set input data for output results data if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp01(ByRef inData As DefinitionInputData.MS3InputData)

        '
        ' Check input parameter 
        '

        ' Check number of intervals of accelerations of incident waves
        ' Warning when MA > MaxMaNum, MA = MaxMaNum.
        If DefinitionInputData.MaxMaNum < CInt(inData.op01.MA) Then
            ' An MA above MaxMaNum is cut to MaxMaNum.
            SetMsgWarningReadInputData(errMsgGetDataOp01MAmax)
            inData.op01.MA = DefinitionInputData.MaxMaNum.ToString
        End If
        ' Check MA is not negative
        If CInt(inData.op01.MA) < 0 Then
            SetMsgWarningReadInputData(errMsgGetDataOp01MA)
            ' A negative MA is replaced by MaxMaNum, not by 0.
            inData.op01.MA = DefinitionInputData.MaxMaNum.ToString
        End If

        ' Check number of data items
        ' NV <= MA, NV <= MaxMaNum
        If DefinitionInputData.MaxMaNum < CInt(inData.op01.NV) _
            Or CInt(inData.op01.MA) < CInt(inData.op01.NV) Then
            SetMsgWarningReadInputData(errMsgGetDataOp01NVmax)
            ' NV is limited by both MaxMaNum and MA, which was already limited above. Example: MA
            ' 100 and NV 200 give NV 100.
            inData.op01.NV = Math.Min(DefinitionInputData.MaxMaNum, CInt(inData.op01.MA)).ToString
        End If
        ' NV must be >= 0
        If CInt(inData.op01.NV) < 0 Then
            SetMsgWarningReadInputData(errMsgGetDataOp01NV)
            ' This runs after the NV-against-MA check, so the replacement MaxMaNum is not compared
            ' with MA.
            inData.op01.NV = DefinitionInputData.MaxMaNum.ToString
        End If

        ' Check DT
        ' Error when DT < 0
        If CSng(inData.op01.DT) < 0 Then
            SetMsgWarningReadInputData(errMsgGetDataOp01DT)
            inData.op01.DT = ""
        End If
        ' Check upper limit of frequency
        ' If input FMAX < 0 or 1.E10 < FMAX then error
        If inData.op01.FMAX <> String.Empty Then
            ' FMAX must be from 0 to 1.0E+10; a blank FMAX is not checked.
            If CSng(inData.op01.FMAX) < 0 Or DefinitionInputData.MaxOp01FMAX < CSng(inData.op01.FMAX) Then
                SetMsgWarningReadInputData(errMsgGetDataOp01FMAX)
                inData.op01.FMAX = ""
            End If
        End If

        '
        ' Check input wave cards
        '

        Dim index As Integer
        For index = 1 To inData.op01.InWave.Length - 1
            With inData.op01.InWave(index)
                ' If INWFLG = 0 or 1 , ok
                If .INWFLG <> String.Empty Then
                    ' An INWFLG outside 0..1 is replaced by 1 when a file name was read and by 0
                    ' otherwise.
                    If CInt(.INWFLG) < 0 _
                        Or 1 < CInt(.INWFLG) Then
                        If .FNAME = Nothing Then
                            SetMsgWarningReadInputData(errMsgGetDataOp01INWFLG0)
                            ' Default is 0
                            .INWFLG = 0.ToString
                        Else
                            SetMsgWarningReadInputData(errMsgGetDataOp01INWFLG1)
                            ' Default is 1
                            .INWFLG = 1.ToString
                        End If
                    End If
                End If
                ' If NSKIP < 0 then error
                If .NSKIP <> String.Empty Then
                    ' A negative NSKIP is cleared, and a blank one is not checked.
                    If CInt(.NSKIP) < 0 Then
                        SetMsgWarningReadInputData(errMsgGetDataOp01NSKIP)
                        ' Use default skip number
                        .NSKIP = ""
                    End If
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Set input data for output layer data if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp02(ByRef inData As DefinitionInputData.MS3InputData)

        ' If ML is beyond the permitted value then use the maximum number of layers
        If DefinitionInputData.MaxLayerNum < CInt(inData.op02.ML) Then
            SetMsgWarningReadInputData(errMsgGetDataOp02ML)
            ' ML is less than or equal to Maximum number of layers
            inData.op02.ML = DefinitionInputData.MaxLayerNum.ToString
            ' Layer is cut to indices 0..ML, dropping the layers above the limit.
            ReDim Preserve inData.op02.Layer(CInt(inData.op02.ML))
        End If

        ' Check each layer
        Dim L As Integer
        For L = 1 To CInt(inData.op02.ML)
            With inData.op02.Layer(L)
                ' Check maximum value of nonlinear curves
                If .JCARV0 <> String.Empty Then
                    ' NSOILT here is still the value as read, because the option-8 limit runs
                    ' later. The sign of JCARV0 is ignored in the test, and a magnitude above
                    ' NSOILT resets it to 0.
                    If CInt(inData.op08.NSOILT) < Math.Abs(CInt(.JCARV0)) Then
                        SetMsgWarningReadInputData(errMsgGetDataOp02JCARV0)
                        .JCARV0 = Byte.MinValue.ToString
                    End If
                End If
                ' Check layer thickness
                ' Empty of required input varible is not checked
                If .HL <> String.Empty Then
                    ' Negative layer values only raise a warning and are kept as read. All of them
                    ' share one message, which is added once.
                    If CSng(.HL) < 0 Then SetMsgWarningReadInputData(errMsgGetDataOp02)
                End If
                ' Check unit weight
                If .W <> String.Empty Then
                    If CSng(.W) < 0 Then SetMsgWarningReadInputData(errMsgGetDataOp02)
                End If
                ' Check Initial shear modulus
                If .GMOD <> String.Empty Then
                    If CSng(.GMOD) < 0 Then SetMsgWarningReadInputData(errMsgGetDataOp02)
                End If
                ' Check S wave velocity
                If .VS <> String.Empty Then
                    If CSng(.VS) < 0 Then SetMsgWarningReadInputData(errMsgGetDataOp02)
                End If
                ' Check Poisson's ratio
                If .POM <> String.Empty Then
                    If CSng(.POM) < 0 Then SetMsgWarningReadInputData(errMsgGetDataOp02)
                End If
                ' Check damping factor of material. or Modulus ratio.
                If .B <> String.Empty Then
                    If CSng(.B) < 0 Then SetMsgWarningReadInputData(errMsgGetDataOp02)
                End If
                ' Check Maximum shear strain of material which layer has elastic characteristics
                If .BO <> String.Empty Then
                    If CSng(.BO) < 0 Then SetMsgWarningReadInputData(errMsgGetDataOp02)
                End If
            End With
        Next L

    End Sub

    ''' <summary>
    ''' Set input data for input output control if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp03(ByRef inData As DefinitionInputData.MS3InputData)

        ' Select layer of input motion
        ' Warning when IN > ML
        If CInt(inData.op02.ML) < CInt(inData.op03.IN_) Then
            ' ML has already been limited by the option-2 check. The message text was built with
            ' MaxLayerNum, and Replace puts the new IN_ in place of every occurrence of that
            ' number's text.
            inData.op03.IN_ = inData.op02.ML
            SetMsgWarningReadInputData(errMsgGetDataOp03IN.Replace(DefinitionInputData.MaxLayerNum.ToString, inData.op03.IN_))
        End If
        ' Check Select type of input motion 
        ' 0 or 1
        ' Warning when it is not 0 or 1
        If CInt(inData.op03.INT_) < 0 Or 1 < CInt(inData.op03.INT_) Then
            ' 1 is E-W and 0 is N-S
            SetMsgWarningReadInputData(errMsgGetDataOp03INT)
            ' An INT_ outside 0..1 becomes 1.
            inData.op03.INT_ = 1.ToString
        End If

    End Sub

    ''' <summary>
    ''' Set input data for default data if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp04(ByRef inData As DefinitionInputData.MS3InputData)

        ' Check calculation method
        ' 0 or 1
        ' Warning when it is not 0 or 1
        If CInt(inData.op04.KS) < 0 Or 1 < CInt(inData.op04.KS) Then
            SetMsgWarningReadInputData(errMsgGetDataOp04KS)
            ' A KS outside 0..1 becomes 0.
            inData.op04.KS = Byte.MinValue.ToString
        End If
        ' Check  Upper limit of maximum number of iterative calculations
        ' Warning when it is less than 0
        If CInt(inData.op04.ITMAX) < 0 Then
            SetMsgWarningReadInputData(errMsgGetDataOp04ITMAX)
            inData.op04.ITMAX = DefinitionInputData.DefITMAX.ToString
        End If
        ' Check  Convergence condition (Shear Modulus)
        ' Warning when it is less than 1.e-10
        If CSng(inData.op04.ERR) < DefinitionInputData.MinOp04ERR Then
            ' ERR and PRMUL below 1.0E-10, including 0, are replaced: ERR by 5.0 and PRMUL by
            ' 0.65. The message texts repeat these numbers.
            SetMsgWarningReadInputData(errMsgGetDataOp04ERR)
            inData.op04.ERR = DefinitionInputData.DefERR.ToString
        End If
        ' Check  Ratio of effective strain 
        ' Warning when it is less than 1.e-10
        If CSng(inData.op04.PRMUL) < DefinitionInputData.MinOp04PRMUL Then
            SetMsgWarningReadInputData(errMsgGetDataOp04PRMUL)
            inData.op04.PRMUL = DefinitionInputData.DefPRMUL.ToString
        End If

    End Sub

    ''' <summary>
    ''' Set input data for G/G-normalized shear modulus reduction curve 
    ''' and strain dependent damping ratio data if the data is out of limits
    ''' </summary>
    ''' <param name="op05171819">Array of inData.op05171819</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp05171819(ByRef op05171819 As DefinitionInputData.Option05171819())

        ' Runs once for each of op05, op17, op18 and op19. Slot 0 holds the undivided list and is
        ' cleared at the end.
        Dim index, L, tmpMAXDAT As Integer

        Dim temp_LL5(), temp_LT5(), temp_LP5() As String
        For L = 1 To op05171819.Length - 1
            With op05171819(L)
                If .MAXDAT = 0 Then
                    .Initialize()
                    Continue For
                End If

                ReDim temp_LL5(0), temp_LT5(0), temp_LP5(0)
                tmpMAXDAT = 0
                ' Packs the layer-indexed entries into consecutive positions from 1, skipping
                ' position 0 and layers above MaxLayerNum. Example: LL5 holding 3 at index 3 and 5
                ' at index 5 with MAXDAT 2 gives LL5(1) = 3 and LL5(2) = 5.
                For index = 1 To .LL5.Length - 1
                    ' If LL5 > MaxLayerNum, LL5 is missing and error.
                    If DefinitionInputData.MaxLayerNum < CInt(.LL5(index)) Then
                        ' A layer above MaxLayerNum is dropped with a warning and not counted.
                        SetMsgWarningReadInputData(errMsgGetDataOp05LL5A)
                    ElseIf CInt(.LL5(index)) <> 0 Then
                        tmpMAXDAT += 1
                        ReDim Preserve temp_LL5(tmpMAXDAT), temp_LT5(tmpMAXDAT), temp_LP5(tmpMAXDAT)
                        temp_LL5(tmpMAXDAT) = .LL5(index)
                        temp_LT5(tmpMAXDAT) = .LT5(index)
                        temp_LP5(tmpMAXDAT) = .LP5(index)
                        ' Packing stops after MAXDAT entries.
                        If tmpMAXDAT = CInt(.MAXDAT) Then Exit For
                    End If
                Next index

                .MAXDAT = tmpMAXDAT.ToString

                ' A KIJUNL of 0 is left as is; one above MaxLayerNum becomes the number of entries
                ' kept.
                If 0 <> CInt(.KIJUNL) Then
                    If DefinitionInputData.MaxLayerNum < CInt(.KIJUNL) Then
                        ' If KIJUNL > MaxLayerNum, KIJUNL is the number of data.
                        SetMsgWarningReadInputData(errMsgGetDataOp19KIJUNL)
                        .KIJUNL = tmpMAXDAT.ToString
                    End If
                End If

                ' The packed arrays, sized to the kept count, replace the layer-indexed ones.
                .LL5 = temp_LL5.Clone
                .LT5 = temp_LT5.Clone
                .LP5 = temp_LP5.Clone

            End With
        Next L

        ' After this, only the divided slots hold data.
        With op05171819(0)
            ' Remove undivided input data
            .MAXDAT = ""
            .Initialize()
        End With

    End Sub

    ''' <summary>
    ''' Set input data for amplification factor card if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp08(ByRef inData As DefinitionInputData.MS3InputData)

        Dim index, index1, index2, L As Integer

        ' Check  Number of G/G-normalized shear modulus reduction curves
        ' NSOILT <= 9999
        ' Warning when it is more than 9999
        If DefinitionInputData.MaxCurveNum < CInt(inData.op08.NSOILT) Then
            ' ReDim Preserve corresponding to the number of normalized shear modulus reduction curve
            SetMsgWarningReadInputData(errMsgGetDataOp08NSOILT)
            ' An NSOILT above 9999 is cut, and the curves beyond it are dropped.
            inData.op08.NSOILT = DefinitionInputData.MaxCurveNum.ToString
            ReDim Preserve inData.op08.Curve(CInt(inData.op08.NSOILT))
        End If

        For L = 1 To CInt(inData.op08.NSOILT)
            With inData.op08.Curve(L)

                ' Check number of data
                ' NV1 <= 40
                If DefinitionInputData.MaxCurveDataNum < CInt(.NV1) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp08NV)
                    .NV1 = DefinitionInputData.MaxCurveDataNum
                    .NV2 = .NV1
                    ReDim Preserve .X1(CInt(.NV1))
                    ReDim Preserve .X2(CInt(.NV1))
                    ReDim Preserve .Y1(CInt(.NV1))
                    ReDim Preserve .Y2(CInt(.NV1))
                End If

                ' Check  Interpolation
                ' INTERP : 0 or 2 (NO permmitted 1 because of setIndex initialize)
                ' INTERP = 0  Inner point is assumed by first degree equation.
                '              But, Outer point is assumed by exponential distribution function.
                '        = 1  Inner point and outer point are extrapolated (NOT USING)
                '        = 2  Inner point is assumed by first degree equation.
                '             But, in the exponential distribution function, variable x is measured
                '             form X2(NV2)
                ' Warning when it is not in the list of interpolation items
                For index = 0 To DefinitionInputData.op08_ip_item.Length - 1
                    ' INTERP must match one of the codes GetIP_EPNumber gives for op08_ip_item;
                    ' otherwise it becomes 0 and the warning names the curve number. A blank
                    ' INTERP is not checked. Using My.Forms.InputDataOp08 creates the default form
                    ' instance if none exists yet.
                    If .INTERP <> String.Empty Then
                        If My.Forms.InputDataOp08.GetIP_EPNumber(DefinitionInputData.op08_ip_item(index)) = CByte(.INTERP) Then
                            ' If Ip set is in the array
                            Exit For
                        End If

                        ' If index is the maximum value
                        If index = DefinitionInputData.op08_ip_item.Length - 1 Then
                            ' Not found and Error
                            .INTERP = Byte.MinValue.ToString
                            SetMsgWarningReadInputData(errMsgGetDataOp08INTERP & L.ToString)
                        End If
                    End If
                Next
                For index2 = 0 To DefinitionInputData.op08_ep_item.Length - 1
                    If .MEXTR <> String.Empty Then
                        ' MEXTR must match a code from op08_ep_item and be allowed for INTERP by
                        ' op08_ip_ep_corresp. INTERP has already been corrected above.
                        If My.Forms.InputDataOp08.GetIP_EPNumber(DefinitionInputData.op08_ep_item(index2)) = CByte(.MEXTR) _
                            AndAlso DefinitionInputData.op08_ip_ep_corresp(CByte(.INTERP), index2) Then
                            ' If Ep set is in the array
                            Exit For
                        End If

                        ' If index is the maximum value
                        If index2 = DefinitionInputData.op08_ep_item.Length - 1 Then
                            ' Not found and Error
                            Dim msg As String = errMsgGetDataOp08MEXTR
                            ' With INTERP 2, an unmatched MEXTR is cleared without a warning;
                            ' otherwise it becomes 0 with a warning.
                            Select Case CByte(.INTERP)
                                Case 2
                                    ' if INTERP = 2 the Mextr is not used
                                    .MEXTR = ""
                                    Exit For
                                Case Else
                                    .MEXTR = Byte.MinValue.ToString
                                    SetMsgWarningReadInputData(msg & L.ToString)
                            End Select
                        End If
                    End If
                Next

                ' Initialize index for data
                index1 = 0

                ' Checks points 1 to NV1, after NV1 has been limited to 40.
                Do Until index1 = CInt(.NV1)
                    index1 += 1
                    ' Check  Shear strain data
                    ' Error when X1 < 0
                    If CSng(.X1(index1)) < 0 Then
                        SetMsgWarningReadInputData(errMsgGetDataOp08X1)
                        ' A negative strain point is cleared in both X1 and X2, keeping the two
                        ' lists equal.
                        .X1(index1) = ""
                        .X2(index1) = .X1(index1)
                    End If
                    ' Check  Normalized shear modulus data
                    ' Error when Y1 < 0
                    If CSng(.Y1(index1)) < 0 Then
                        SetMsgWarningReadInputData(errMsgGetDataOp08Y1)
                        .Y1(index1) = ""
                    End If
                    ' Check  Damping ratio data
                    ' Error when Y2 < 0
                    If CSng(.Y2(index1)) < 0 Then
                        SetMsgWarningReadInputData(errMsgGetDataOp08Y2)
                        .Y2(index1) = ""
                    End If
                Loop

            End With
        Next L

    End Sub

    ''' <summary>
    ''' Set input data for response wave card if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp09(ByRef inData As DefinitionInputData.MS3InputData)

        '
        ' Set response wave data
        '

        Dim index, index1 As Integer

        For index = 1 To inData.op09.Length - 1
            With inData.op09(index)
                ' Layer number has <= Maximum number of layer
                ' Warning when LL1 > ML
                If CInt(inData.op02.ML) < CInt(.LL1) Then
                    ' An LL1 above ML becomes ML, and ML has already been limited.
                    SetMsgWarningReadInputData(errMsgGetDataOp09LL1)
                    .LL1 = inData.op02.ML
                End If
                ' Check calculate time history wave
                ' LT1 = 0 or 1
                ' Warning when LT1 < 0 or 1 < LT1
                If CInt(.LT1) < 0 Or 1 < CInt(.LT1) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09LT1)
                    ' An LT1 outside 0..1 becomes 1.
                    .LT1 = 1.ToString
                End If
                ' Check number of distance from bottom boundary of LL1-th layer
                ' ND <= 8
                ' Warning when it is more than 8
                If 8 < CInt(.ND) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09ND)
                    ' ND is limited to 8 because card 3 keeps at most 8 distances.
                    .ND = 8.ToString
                End If
                ' Check not reserve area
                ' Warning when KA is not 0 or 1
                If CInt(.KA) < 0 Or 1 < CInt(.KA) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09KA)
                    ' KA, KV and KD outside 0..1 become 0.
                    .KA = 0.ToString
                End If
                ' Check calculate Velocity and displacement response wave
                ' 0 or 1
                ' Warning when not 0 or 1
                ' Calculate velocity response wave
                If CInt(.KV) < 0 Or 1 < CInt(.KV) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09KV)
                    .KV = 0.ToString
                End If
                ' Calculate displacement response wave
                If CInt(.KD) < 0 Or 1 < CInt(.KD) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09KD)
                    .KD = 0.ToString
                End If
                ' Check  number of terms of response wave
                ' Warning when N > 400
                ' Error when N < 0
                If DefinitionInputData.MaxOp09N < CInt(.N) Then
                    ' An N above 400 becomes 400, and a negative N becomes 300.
                    SetMsgWarningReadInputData(errMsgGetDataOp09Nmax)
                    .N = DefinitionInputData.MaxOp09N
                End If
                If CInt(.N) < 0 Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09N)
                    .N = DefinitionInputData.DefN
                End If
                ' Starting time of printing response wave
                If CSng(.T1) < 0 Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09T1)
                    ' A negative T1 becomes 0.02 and a negative TN becomes 10.0.
                    .T1 = DefinitionInputData.DefT1.ToString
                End If
                ' Ending time of printing response wave
                If CSng(.TN) < 0 Then
                    SetMsgWarningReadInputData(errMsgGetDataOp09TN)
                    .TN = DefinitionInputData.DefTN.ToString
                End If
                ' Check Response distance from the bottom of not reserved area
                index1 = 0
                ' Runs over the limited ND.
                Do Until index1 = CInt(.ND)

                    ' Increase response distance counter of not reserved area
                    index1 += 1

                    ' Error when it is negative
                    If CSng(.ZLD(index1)) < 0 Then

                        SetMsgWarningReadInputData(errMsgGetDataOp09ZLD)
                        .ZLD(index1) = ""
                    End If
                Loop
            End With
        Next

    End Sub

    ''' <summary>
    ''' Set input data for natural frequency card if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp15(ByRef inData As DefinitionInputData.MS3InputData)

        '
        ' Set natural frequency and calculation mass data datas
        '

        Dim index As Integer
        ' Check  layer number
        ' LIN <= ML
        ' Warning when LIN > ML
        For index = 1 To inData.op15.Length - 1
            With inData.op15(index)
                ' A LIN above ML becomes ML.
                If CInt(inData.op02.ML) < CInt(.LIN) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp15LIN)
                    .LIN = inData.op02.ML
                End If
                ' Check judging whether the calculation for the 
                ' rotational vibration frequency is carried out or not
                ' Warning when out of range
                If CInt(.LINT) < 0 Or 1 < CInt(.LINT) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp15LINT)
                    ' LINT and LOTP outside 0..1 become 1, while KP becomes 0.
                    .LINT = 1.ToString
                End If

                ' Check the level (far from the surface) of the appearing bedrock
                ' Located beyond ML, the bedrock appearing level is changed to LIN
                If CInt(inData.op02.ML) < CInt(.LOUT) Then
                    ' An LOUT above ML takes LIN, which has already been limited.
                    SetMsgWarningReadInputData(errMsgGetDataOp15LOUT)
                    .LOUT = .LIN
                End If

                ' Check whether the rotational vibration frequency is carried out or not
                ' Warning when out of range
                If CInt(.LOTP) < 0 Or 1 < CInt(.LOTP) Then
                    SetMsgWarningReadInputData(errMsgGetDataOp15LOTP)
                    ' If LOTP <> 0 and <> 1 then LOTP = 1
                    .LOTP = 1.ToString
                End If

                ' Check whether the piecewise trilinear method for the above case is used or not
                ' Warning when out of range
                If CInt(.KP) < 0 Or 1 < CInt(.KP) Then
                    ' Default is 0: Not apply the piecewise trilinear method to the lumped mass
                    ' 1: Apply the piecewise trilinear method to the lumped mass.
                    SetMsgWarningReadInputData(errMsgGetDataOp15KP)
                    .KP = 0.ToString
                End If

                ' Check damping factor of soil foundation
                ' If DFA < 0 then error
                If CSng(.DFA) < 0 Then
                    SetMsgWarningReadInputData(errMsgGetDataOp15DFA)
                    ' A negative DFA is cleared.
                    .DFA = ""
                End If

            End With
        Next

    End Sub

    ''' <summary>
    ''' Set input data for Maximum strain of each layers/Strain time history of each layers if the data is out of limits
    ''' </summary>
    ''' <param name="op1621">Array of Op 16 and 21 inData.op16op21</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp1621(ByRef op1621() As DefinitionInputData.Option1621)

        ' Check layer numbers
        ' Warning when LLL > MaxLayerNum

        Dim index1, L, tmpMAXDAT As Integer
        Dim temp_LLL(), temp_LLGS() As String
        ' Same packing as for options 5, 17, 18 and 19: LLL and LLGS move to consecutive
        ' positions, and layers above MaxLayerNum are dropped with a warning. LLGS is not
        ' range-checked here.
        For L = 1 To op1621.Length - 1
            With op1621(L)
                If CInt(.MAXDAT) = 0 Then
                    .Initialize()
                    Continue For
                End If

                ReDim temp_LLL(0), temp_LLGS(0)
                tmpMAXDAT = 0
                For index1 = 1 To .LLL.Length - 1
                    ' If LLL > MaxLayerNUM then LLL is missing and error
                    If DefinitionInputData.MaxLayerNum < CInt(.LLL(index1)) Then
                        SetMsgWarningReadInputData(errMsgGetDataOp16LLL)
                    ElseIf CInt(.LLL(index1)) <> 0 Then
                        tmpMAXDAT += 1
                        ReDim Preserve temp_LLL(tmpMAXDAT), temp_LLGS(tmpMAXDAT)
                        temp_LLL(tmpMAXDAT) = .LLL(index1)
                        temp_LLGS(tmpMAXDAT) = .LLGS(index1)
                        If tmpMAXDAT = CInt(.MAXDAT) Then Exit For
                    End If
                Next index1

                ' Set MAXDAT value
                .MAXDAT = tmpMAXDAT.ToString
                .LLL = temp_LLL.Clone
                .LLGS = temp_LLGS.Clone

            End With
        Next L

        ' Remove undivided input data
        With op1621(0)
            ' Clears the undivided list in slot 0.
            .MAXDAT = ""
            .Initialize()
        End With

    End Sub

    ''' <summary>
    ''' Set input data for control card for reaching to bed rock if the data is out of limits
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Private Sub SetInputDataWithinLimitsOp20(ByRef inData As DefinitionInputData.MS3InputData)

        '
        ' Check  Calculation continuation condition
        '

        ' 0 or 1
        ' Warning when it is not 0 or 1
        If CInt(inData.op20.IFLGT7) < 0 Or 1 < CInt(inData.op20.IFLGT7) Then
            SetMsgWarningReadInputData(errMsgGetDataOp20IFLGT7)
            ' An IFLGT7 outside 0..1 becomes 0.
            inData.op20.IFLGT7 = Byte.MinValue.ToString
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Set warning message string for reading input data
    ''' </summary>
    ''' <param name="msg">Message for adding warning message</param>
    ''' <remarks></remarks>
    Private Sub SetMsgWarningReadInputData(ByVal msg As String)

        ' If the message already exists, then exit
        If InStr(wrnMsgGetData, msg) <> 0 Then Exit Sub

        ' The first message starts the text, and later ones are appended after a separator. A
        ' message already contained in the text is skipped, so each kind of warning appears once
        ' however many values trigger it.
        Select Case wrnMsgGetData
            ' At first time
            Case Nothing
                wrnMsgGetData = msg
            Case Else
                ' Add blank line between messages
                wrnMsgGetData &= RepeatChr(vbCrLf, 2) & msg
        End Select

    End Sub

    ''' <summary>
    ''' Set message text for warning of reading input data
    ''' </summary>
    ''' <param name="inData">Instance of input MS3Input data</param>
    ''' <remarks></remarks>
    Friend Sub SetMsgTextWarningReadInputData(ByVal inData As DefinitionInputData.MS3InputData)
        ' This is called before any check, so values taken from inData, such as MA, are the ones
        ' as read. The argument order of each String.Format call follows the placeholders of its
        ' resource string.
        Dim strOpInit As String = String.Format(My.Resources.strOpInit, vbCrLf)


        ' The numbers passed here must match the replacement values in
        ' SetInputDataWithinLimitsInit: 32, MaxMaNum and 9.8.
        errMsgGetDataInitMAMAX2n = String.Format(My.Resources.errMsgGetDataInitMAMAX2n, strOpInit, vbCrLf, DefinitionInputData.MaxMaNum)
        errMsgGetDataInitMAMAXmin = String.Format(My.Resources.errMsgGetDataInitMAMAXmin, strOpInit, DefinitionInputData.MinMAMAX, vbCrLf, Math.Max(DefinitionInputData.MinMAMAX, CInt(inData.op01.MA)))
        errMsgGetDataInitMAMAXmax = String.Format(My.Resources.errMsgGetDataInitMAMAXmax, strOpInit, DefinitionInputData.MaxMaNum, vbCrLf, DefinitionInputData.MaxMaNum)
        errMsgGetDataInitGTT = String.Format(My.Resources.errMsgGetDataInitGTT, strOpInit, vbCrLf, DefinitionInputData.DefGTT)
        errMsgGetDataInitKEYDAMPR = String.Format(My.Resources.errMsgGetDataInitKEYDAMPR, strOpInit)

        Dim msgOp As String
        Dim noOp As Byte

        ' Option No. 01
        noOp = 1
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp01NVmax = String.Format(My.Resources.errMsgGetDataOp01NVmax, msgOp, DefinitionInputData.MaxMaNum, vbCrLf, Math.Min(DefinitionInputData.MaxMaNum, CInt(inData.op01.MA)))
        errMsgGetDataOp01NV = String.Format(My.Resources.errMsgGetDataOp01NV, msgOp, vbCrLf, DefinitionInputData.MaxMaNum)
        errMsgGetDataOp01MAmax = String.Format(My.Resources.errMsgGetDataOp01MAmax, msgOp, DefinitionInputData.MaxMaNum, vbCrLf, DefinitionInputData.MaxMaNum)
        errMsgGetDataOp01MA = String.Format(My.Resources.errMsgGetDataOp01MA, msgOp, vbCrLf, DefinitionInputData.MaxMaNum)
        errMsgGetDataOp01DT = String.Format(My.Resources.errMsgGetDataOp01DT, msgOp, vbCrLf)
        errMsgGetDataOp01FMAX = String.Format(My.Resources.errMsgGetDataOp01FMAX, msgOp, vbCrLf)
        errMsgGetDataOp01INWFLG0 = String.Format(My.Resources.errMsgGetDataOp01INWFLG0, msgOp, vbCrLf)
        errMsgGetDataOp01INWFLG1 = String.Format(My.Resources.errMsgGetDataOp01INWFLG1, msgOp, vbCrLf)
        errMsgGetDataOp01NSKIP = String.Format(My.Resources.errMsgGetDataOp01NSKIP, msgOp, vbCrLf)

        ' Option No. 02
        noOp = 2
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp02ML = String.Format(My.Resources.errMsgGetDataOp02ML, msgOp, DefinitionInputData.MaxLayerNum, vbCrLf)
        errMsgGetDataOp02JCARV0 = String.Format(My.Resources.errMsgGetDataOp02JCARV0, msgOp, vbCrLf)
        errMsgGetDataOp02 = String.Format(My.Resources.errMsgGetDataOp02, msgOp)

        ' Option No. 03
        noOp = 3
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp03IN = String.Format(My.Resources.errMsgGetDataOp03IN, msgOp, DefinitionInputData.MaxLayerNum)
        errMsgGetDataOp03INT = String.Format(My.Resources.errMsgGetDataOp03INT, msgOp, vbCrLf)

        ' Option No. 04
        noOp = 4
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp04KS = String.Format(My.Resources.errMsgGetDataOp04KS, msgOp, vbCrLf)
        errMsgGetDataOp04ITMAX = String.Format(My.Resources.errMsgGetDataOp04ITMAX, msgOp, vbCrLf, DefinitionInputData.DefITMAX)
        ' 5.0 and 0.65 must match the defaults set in SetInputDataWithinLimitsOp04.
        errMsgGetDataOp04ERR = String.Format(My.Resources.errMsgGetDataOp04ERR, msgOp, DefinitionInputData.MinOp04ERR, vbCrLf, DefinitionInputData.DefERR)
        errMsgGetDataOp04PRMUL = String.Format(My.Resources.errMsgGetDataOp04PRMUL, msgOp, DefinitionInputData.MinOp04PRMUL, vbCrLf, DefinitionInputData.DefPRMUL)

        ' Option No. 05, 17, 18, 19
        Dim noOp05 As Byte = 5 : Dim noOp17 As Byte = 17 : Dim noOp18 As Byte = 18
        noOp = 19
        ' One header listing options 5, 17, 18 and 19 is used because the same check runs for all
        ' four arrays.
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp05.ToString, vbCrLf) _
                 & String.Format(My.Resources.msgOpNoFmt, noOp17.ToString, vbCrLf) _
                 & String.Format(My.Resources.msgOpNoFmt, noOp18.ToString, vbCrLf) _
                 & String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp05LL5A = String.Format(My.Resources.errMsgGetDataOp05LL5A, msgOp, vbCrLf)

        ' Option No. 08
        noOp = 8
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        ' 9999 and 40 must match the limits in SetInputDataWithinLimitsOp08.
        errMsgGetDataOp08NSOILT = String.Format(My.Resources.errMsgGetDataOp08NSOILT, msgOp, DefinitionInputData.MaxCurveNum)
        errMsgGetDataOp08NV = String.Format(My.Resources.errMsgGetDataOp08NV, msgOp, DefinitionInputData.MaxCurveDataNum)
        errMsgGetDataOp08INTERP = String.Format(My.Resources.errMsgGetDataOp08INTERP, msgOp, vbCrLf, My.Resources.op08_ip_0, String.Empty)
        errMsgGetDataOp08MEXTR = String.Format(My.Resources.errMsgGetDataOp08MEXTR, msgOp, vbCrLf, My.Resources.op08_ep_0, String.Empty)
        errMsgGetDataOp08X1 = String.Format(My.Resources.errMsgGetDataOp08X1, msgOp, vbCrLf)
        errMsgGetDataOp08Y1 = String.Format(My.Resources.errMsgGetDataOp08Y1, msgOp, vbCrLf)
        errMsgGetDataOp08Y2 = String.Format(My.Resources.errMsgGetDataOp08Y2, msgOp, vbCrLf)

        ' Option No. 09
        noOp = 9
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp09LL1 = String.Format(My.Resources.errMsgGetDataOp09LL1, msgOp, vbCrLf)
        errMsgGetDataOp09LT1 = String.Format(My.Resources.errMsgGetDataOp09LT1, msgOp, vbCrLf)
        ' 8, 400, 300, 0.02 and 10.0 must match the values in SetInputDataWithinLimitsOp09.
        errMsgGetDataOp09ND = String.Format(My.Resources.errMsgGetDataOp09ND, msgOp, 8, vbCrLf, 8)
        errMsgGetDataOp09KA = String.Format(My.Resources.errMsgGetDataOp09KA, msgOp, vbCrLf)
        errMsgGetDataOp09KV = String.Format(My.Resources.errMsgGetDataOp09KV, msgOp, vbCrLf)
        errMsgGetDataOp09KD = String.Format(My.Resources.errMsgGetDataOp09KD, msgOp, vbCrLf)
        errMsgGetDataOp09Nmax = String.Format(My.Resources.errMsgGetDataOp09Nmax, msgOp, DefinitionInputData.MaxOp09N)
        errMsgGetDataOp09N = String.Format(My.Resources.errMsgGetDataOp09N, msgOp, vbCrLf, DefinitionInputData.DefN)
        errMsgGetDataOp09T1 = String.Format(My.Resources.errMsgGetDataOp09T1, msgOp, vbCrLf, DefinitionInputData.DefT1)
        errMsgGetDataOp09TN = String.Format(My.Resources.errMsgGetDataOp09TN, msgOp, vbCrLf, DefinitionInputData.DefTN)
        errMsgGetDataOp09ZLD = String.Format(My.Resources.errMsgGetDataOp09ZLD, msgOp, vbCrLf)

        ' Option No. 15
        noOp = 15
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp15LIN = String.Format(My.Resources.errMsgGetDataOp15LIN, msgOp, vbCrLf)
        errMsgGetDataOp15LINT = String.Format(My.Resources.errMsgGetDataOp15LINT, msgOp, vbCrLf)
        errMsgGetDataOp15LOUT = String.Format(My.Resources.errMsgGetDataOp15LOUT, msgOp, vbCrLf)
        errMsgGetDataOp15LOTP = String.Format(My.Resources.errMsgGetDataOp15LOTP, msgOp, vbCrLf)
        errMsgGetDataOp15KP = String.Format(My.Resources.errMsgGetDataOp15KP, msgOp, vbCrLf)
        errMsgGetDataOp15DFA = String.Format(My.Resources.errMsgGetDataOp15DFA, msgOp, vbCrLf)

        ' Option No. 16, 21
        noOp = 16
        Dim noOp21 As Byte = 21
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf) _
                 & String.Format(My.Resources.msgOpNoFmt, noOp21.ToString, vbCrLf)

        errMsgGetDataOp16LLL = String.Format(My.Resources.errMsgGetDataOp16LLL, msgOp, vbCrLf)
        errMsgGetDataOp16LLGS = String.Format(My.Resources.errMsgGetDataOp16LLGS, msgOp, vbCrLf)

        ' Option No. 19
        noOp = 19
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        ' This message carries the option-19 header but is raised for all four arrays.
        errMsgGetDataOp19KIJUNL = String.Format(My.Resources.errMsgGetDataOp19KIJUNL, msgOp, vbCrLf)

        ' Option No. 20
        noOp = 20
        msgOp = String.Format(My.Resources.msgOpNoFmt, noOp.ToString, vbCrLf)

        errMsgGetDataOp20IFLGT7 = String.Format(My.Resources.errMsgGetDataOp20IFLGT7, msgOp, vbCrLf)

    End Sub

End Module
