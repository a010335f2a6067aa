''' <summary>
''' Holds the shared definitions for reading and writing the two input-data formats, .ms3 and .msk:
''' field widths, tags and number formats for 80-column card lines, option numbers, defaults and
''' limits, and module-level state for the current input file and its data. Each input section is a
''' Structure whose Initialize sets defaults and sizes its arrays. Its RedimPreserve resizes those
''' arrays to the section's count field, so the caller changes the count first and then calls it.
''' The .ms3 structures hold their values as Strings and read counts back with CInt, while the .msk
''' structures use numeric types. MS3InputData and MSKInputData gather the sections, and their
''' Initialize must run before any section array is indexed, since the arrays are Nothing until
''' then.
''' </summary>
Module DefinitionInputData
    ' 入力データ
    Friend Const MS3Ext As String = ".ms3"
    Friend Const MSKExt As String = ".msk"
    ''' <summary>
    ''' Character widths of fixed-column fields; each name ends in its width, for example LenF10 is
    ''' 10 characters wide.
    ''' </summary>
    Friend Const LenI5 As Byte = 5
    Friend Const LenI1 As Byte = 1
    Friend Const LenI2 As Byte = 2
    Friend Const LenF10 As Byte = 10
    Friend Const LenF8 As Byte = 8
    Friend Const LenF5 As Byte = 5
    Friend Const LenA3 As Byte = 3
    Friend Const LenA4 As Byte = 4
    Friend Const LenA6 As Byte = 6
    Friend Const LenOptionNo As Byte = 2    ' オプション番号の長さ
    Friend Const Len1Line As Byte = 80      ' 1行の長さ
    Friend Const TitleRows As Byte = 6      ' タイトルスペースの行数
    Friend Const OpCardRows As Byte = 3     ' オプションカード部
    Friend Const Op01Card2Rows As Byte = 2  ' Option01の2番目以降のカード
    Friend Const Op09Rows As Byte = 3       ' Option09
    ''' <summary>
    ''' Eight fields of LenF10 take 8 × 10 = 80 characters, which is exactly Len1Line.
    ''' </summary>
    Friend Const DataNumInLine8 As Integer = 8      ' 1行にあるデータ数(シンプルな形式のオプション用)
    Friend Const DataNumInLine15 As Integer = 15    ' 1行にあるデータ数(複雑な形式のオプション用)
    ' msk用
    Friend MskOp05LL5Rows As Integer = 8        ' (backup用)レイヤーNo.のある行数
    Friend Const CommentTag As String = "*"
    Friend Const SepTag As String = "-"
    Friend Const TitleTag As String = "Input Data"
    ''' <summary>
    ''' This is evaluated once, when the module is first used, from the application's assembly
    ''' title.
    ''' </summary>
    Friend TitleName As String = My.Application.Info.Title & " for Windows"
    ''' <summary>
    ''' This is a .NET custom date format with HH as a 24-hour clock; when passed to
    ''' DateTime.ToString, "/" and ":" become the current culture's separators.
    ''' </summary>
    Friend TitleDateTime As String = "yyyy/MM/dd HH:mm:ss"
    ''' <summary>
    ''' The tags carry a space on each side, so they match only when surrounded by spaces.
    ''' </summary>
    Friend Const StartTag As String = " START "
    Friend Const OptionTag As String = " OPTION "
    Friend Const OptTag As String = "OPT"
    Friend Const EndTag As String = " END "
    ' 書式
    Friend Const FmtExp As String = "0.0###E+00"
    ''' <summary>
    ''' Trailing zeros are dropped and at most four decimals kept; for example, 2.5 gives "2.5", 3
    ''' gives "3" and 0.123456 gives "0.1235".
    ''' </summary>
    Friend Const FmtF As String = "0.####"
    Friend Const Fmt4Dec As String = "0.0000"   ' 小数点第4位まで
    Friend Const Fmt1Dec As String = "0.0"   ' 小数点第1位まで
    ' 選択可能なオプション
    Friend Const opNoInit As Byte = 0
    Friend Const opNo01 As Byte = 1
    Friend Const opNo02 As Byte = 2
    Friend Const opNo03 As Byte = 3
    Friend Const opNo04 As Byte = 4
    Friend Const opNo05 As Byte = 5
    Friend Const opNo08 As Byte = 8
    Friend Const opNo09 As Byte = 9
    Friend Const opNo15 As Byte = 15
    Friend Const opNo16 As Byte = 16
    Friend Const opNo17 As Byte = 17
    Friend Const opNo18 As Byte = 18
    Friend Const opNo19 As Byte = 19
    Friend Const opNo20 As Byte = 20
    Friend Const opNo21 As Byte = 21
    Friend Const opNo30 As Byte = 30
    ' msk用
    Friend Const opNo06 As Byte = 6
    Friend Const opNo07 As Byte = 7
    Friend Const opNo10 As Byte = 10
    Friend Const opNo11 As Byte = 11
    Friend Const opNo12 As Byte = 12
    Friend Const opNo13 As Byte = 13
    Friend Const opNo14 As Byte = 14
    '
    Friend Const MaxOpNo As Byte = 21       ' オプション枝番を含めた最大オプション番号(Option19-1)
    ''' <summary>
    ''' If RepeatChr returns its first argument repeated the given number of times, this ruler is 5
    ''' + 7 × 10 + 5 = 80 characters, matching Len1Line. The digit k sits at column 10k, and "*"
    ''' marks columns 1, 5, 15, 25 and so on.
    ''' </summary>
    Friend ColLine As String = CommentTag & RepeatChr(SepTag, 3) & CommentTag & _
        RepeatChr(SepTag, 4) & "1" & RepeatChr(SepTag, 4) & CommentTag & _
        RepeatChr(SepTag, 4) & "2" & RepeatChr(SepTag, 4) & CommentTag & _
        RepeatChr(SepTag, 4) & "3" & RepeatChr(SepTag, 4) & CommentTag & _
        RepeatChr(SepTag, 4) & "4" & RepeatChr(SepTag, 4) & CommentTag & _
        RepeatChr(SepTag, 4) & "5" & RepeatChr(SepTag, 4) & CommentTag & _
        RepeatChr(SepTag, 4) & "6" & RepeatChr(SepTag, 4) & CommentTag & _
        RepeatChr(SepTag, 4) & "7" & RepeatChr(SepTag, 4) & CommentTag & _
        RepeatChr(SepTag, 4) & "8"
    ''' <summary>
    ''' Under the same reading of RepeatChr, this is "*" followed by 20 dashes, 21 characters in
    ''' all.
    ''' </summary>
    Friend OpNoLineL As String = CommentTag & RepeatChr(SepTag, 20)
    ''' <summary>
    ''' This has no initializer, so it stays Nothing until assigned elsewhere.
    ''' </summary>
    Friend OpNoLineR As String
    ' デフォルト値
    Friend Const DefGTT As Single = 9.8F
    Friend Const DefITMAX As Byte = 1
    Friend Const DefERR As Single = 5.0F
    Friend Const DefPRMUL As Single = 0.65F
    Friend Const DefN As Short = 300
    Friend Const DefT1 As Single = 0.02F
    Friend Const DefTN As Single = 10.0F
    Friend Const DefZLD As Single = 0.05F
    Friend Const DefKP As Byte = 1
    Friend Const DefDFA As Single = 0.0F
    Friend Const DefFlg0 As Byte = 0
    Friend Const DefFlg1 As Byte = 1
    Friend Const DefFlg2 As Byte = 2
    Friend Const AssumpPO As Single = 0.4375F
    Friend Const Gal As Byte = 100
    Friend Const G As Double = 9.80665
    ' 上限値・下限値
    Friend MaxLayerNum As Short
    Friend Const MaxCurveNum As Short = 9999
    Friend Const MaxCurveDataNum As Byte = 40
    Friend MaxMaNum As Integer
    Friend Const MinMAMAX As Integer = 32
    Friend Const MaxOp01FMAX As Single = 1.0E+10F
    Friend Const MinOp04ERR As Single = 1.0E-10F
    Friend Const MinOp04PRMUL As Single = 1.0E-10F
    Friend Const MaxOp09N As Short = 400
    ' msk用
    Friend Const MskMaxLayerNum As Integer = 120
    Friend Const MskMaxCurveNum As Integer = 10
    Friend Const MskMaxOp09ND As Byte = 6
    Friend Const MskMaxOp09N As Byte = 100
    Friend Const MskMaxPlotNum As Integer = 2048
    ' 対応ファイル情報
    Friend inputDataFile As String
    ''' <summary>
    ''' These are structure values, so their section arrays stay Nothing until Initialize is called
    ''' on them.
    ''' </summary>
    Friend inputData As MS3InputData
    Friend inputDataMsk As MSKInputData
    ' 選択されたオプション情報
    Friend setOption() As Byte ' 選択されたオプション番号を格納
    Friend isOptionCard As Boolean
    Friend optionNo As Byte
    Friend curveNo As Short
    ' sameTypeのフラグを格納
    '	Op03：0/sameTypeでない　1/BaseのsameType
    '	Op09：0/sameTypeでない　1/Base
    Friend setIndex As Byte(,) = {{opNo01, 1}, {opNo02, 2}}
    ''' <summary>
    ''' This is a 2 × 2 × 2 table with values 1 to 4; its first block repeats setIndex.
    ''' </summary>
    Friend setIndexOp19 As Byte(,,) = {{{1, 1}, {2, 2}}, _
                                       {{3, 3}, {4, 4}}}
    ' msk用
    Friend setIndexMsk As Byte(,) = {{1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1}, _
                                     {2, 2, 0, 0, 0, 0, 0, 0, 0, 0, 2, 2}}
    ''' <summary>
    ''' Each row of setIndexMsk and of this 2 × 2 × 12 table holds one value in columns 0, 1, 10 and
    ''' 11 and zero in the columns between. Here that value runs from 1 to 4 across the four rows.
    ''' </summary>
    Friend setIndexMskOp19 As Byte(,,) = {{{1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1}, {2, 2, 0, 0, 0, 0, 0, 0, 0, 0, 2, 2}}, _
                                          {{3, 3, 0, 0, 0, 0, 0, 0, 0, 0, 3, 3}, {4, 4, 0, 0, 0, 0, 0, 0, 0, 0, 4, 4}}}
    ' バックアップ用
    Friend Const MaxIndexNoOp05 As Integer = 2
    ''' <summary>
    ''' 4 is also the upper bound of op16LLGS and of MS3InputData.op16op21.
    ''' </summary>
    Friend Const MaxIndexNoOp16 As Integer = 4
    ''' <summary>
    ''' There are five entries, at indices 0 to 4: the first three are 0 and the last two are 1.
    ''' </summary>
    Friend op16LLGS() As Byte = {0, 0, 0, 1, 1}     ' op16の自由地盤タイプの記録，0:構造物に固定，1:自由
    ' 座標軸名称
    Friend op08_ip_item As String()
    Friend op08_ep_item As String()
    ''' <summary>
    ''' This is a 3 × 3 table in which rows 0 and 1 are all True and row 2 is all False.
    ''' </summary>
    Friend op08_ip_ep_corresp As Boolean(,) = {{True, True, True}, {True, True, True}, {False, False, False}}
    Friend SaveDateTime As DateTime   ' 前回保存時刻
    ' 初期値
    Friend Sp1 As String = Space(1)

    ' 座標軸名称の取得
    Friend Function redim_op08_ip() As String()
        ' Each call builds a new three-element array from the resource strings, so the labels
        ' follow the resource culture in effect at the time of the call.
        Return {My.Resources.op08_ip_0, My.Resources.op08_ip_1, My.Resources.op08_ip_2}
    End Function

    Friend Function redim_op08_ep() As String()
        Return {My.Resources.op08_ep_0, My.Resources.op08_ep_1, My.Resources.op08_ep_2}
    End Function

    ' microSHAKE3D用データ定義
    ' 入力データ構造(基本形はms3をコピーしている。ところどころmskも参照)
    ' INITIALIZATION CARD
    Structure InitializationCard
        ' mskになしファイル間の対応関係
        ' GTT:MAX16GTT
        ' msk：MAMAXは基本的に計算領域データ(SKならmax(ML,MSOIL))なので該当なし
        Dim MAMAX As String
        Dim GTT As String
        Dim KEYDAMPR As String
        ''' <summary>
        ''' Assigning the Integer 0 to a String field stores "0" through implicit conversion. The
        ''' ToString of a Single uses the current culture, so the decimal separator in GTT follows
        ''' that culture.
        ''' </summary>
        Sub Initialize()
            MAMAX = 0
            GTT = DefGTT.ToString
            KEYDAMPR = DefFlg0.ToString
        End Sub
    End Structure
    ' OPTION-01 PROPERTIES OF INPUT GROUND MOTION
    Structure Option01
        Dim NV As String ' mskのNV(SK用)に該当するが，ms3ファイルの読み込み方法で変化
        ' mskになしファイル間の対応関係
        ' NDATA:MA
        ' NPL:DT
        ' MF10E:FMAX：ms3の方が値が大きい
        Dim MA As String
        Dim DT As String
        Dim FMAX As String
        Dim TITLE As String
        Dim InWave() As Option01InWaveCard
        ''' <summary>
        ''' ReDim InWave(3) creates indices 0 to 3, but only 1 to 3 are initialized, so the fields
        ''' of InWave(0) stay Nothing.
        ''' </summary>
        Sub Initialize()
            NV = String.Empty
            MA = 0
            DT = String.Empty
            FMAX = String.Empty
            TITLE = String.Empty
            ReDim InWave(3)
            For i As Integer = 1 To 3
                InWave(i).Initialize()
            Next
        End Sub
    End Structure
    Structure Option01InWaveCard
        ' mskになしファイル間の対応関係
        ' JXTI:INWFLG
        ' TFILE:FNAME
        ' FPL:XF
        ' FMXL:XMAX
        ' NSTEP:NSKIP
        ' format:FMT
        Dim INWFLG As String
        Dim FNAME As String
        Dim XF As String
        Dim XMAX As String
        Dim NSKIP As String
        Dim FMT As String
        Sub Initialize()
            INWFLG = String.Empty
            FNAME = String.Empty
            XF = String.Empty
            XMAX = String.Empty
            NSKIP = String.Empty
            FMT = String.Empty
        End Sub
    End Structure
    ' OPTION-02 PROPERTIES OF ENGINEERING QUANTITIES
    Structure Option02
        Dim ML As String
        ' mskになしファイル間の対応関係
        ' NID:IDNT
        ' WLOSS:OBP
        Dim IDNT As String
        Dim OBP As String
        Dim NFLG As String
        Dim Layer() As Option02LayerCard
        ''' <summary>
        ''' ML becomes "0", so Layer holds only index 0, and its fields stay Nothing.
        ''' </summary>
        Sub Initialize()
            ML = 0
            IDNT = String.Empty
            OBP = String.Empty
            NFLG = String.Empty
            ReDim Layer(CInt(ML))
        End Sub
        ''' <summary>
        ''' This appends one layer: the caller raises ML by one first, and only the new last card is
        ''' initialized. For example, with ML "2", Layer grows to indices 0 to 2, keeps the first
        ''' two entries and clears Layer(2). Raising ML by more than one leaves the skipped cards
        ''' uninitialized.
        ''' </summary>
        Sub RedimPreserve()
            ReDim Preserve Layer(CInt(ML))
            Layer(CInt(ML)).Initialize()
        End Sub
    End Structure
    Structure Option02LayerCard
        ' mskになしファイル間の対応関係
        ' CG:B
        ' JCARV0:W：mskではフラグを含む
        Dim K As String
        Dim JCARV0 As String
        Dim HL As String
        Dim W As String
        Dim GMOD As String
        Dim VS As String
        Dim POM As String
        '-----------------
        Dim B As String
        Dim BO As String
        Dim KBO As String
        Dim LName As String ' SKには該当なし
        Sub Initialize()
            K = String.Empty
            JCARV0 = String.Empty
            HL = String.Empty
            W = String.Empty
            GMOD = String.Empty
            VS = String.Empty
            POM = String.Empty
            B = String.Empty
            BO = String.Empty
            KBO = String.Empty
            LName = String.Empty
        End Sub
    End Structure
    ' OPTION-03 PROPERTIES OF INPUT DATA
    Structure Option03
        Dim IN_ As String
        Dim INT_ As String
        Sub Initialize()
            IN_ = String.Empty
            INT_ = String.Empty
        End Sub
    End Structure
    ' OPTION-04 PROPERTIES OF ITERATION
    Structure Option04
        Dim KS As String
        Dim ITMAX As String
        Dim ERR As String
        Dim PRMUL As String
        Dim KSIG As String
        Dim NOUT As String
        Dim NFLG_IT As String   ' sk用(デフォルト：0)
        ''' <summary>
        ''' Every field gets its default text, so KS is "1", ITMAX is "1", ERR is "5" and PRMUL is
        ''' "0.65", written with the current culture's separator.
        ''' </summary>
        Sub Initialize()
            KS = DefFlg1.ToString
            ITMAX = DefITMAX.ToString
            ERR = DefERR.ToString
            PRMUL = DefPRMUL.ToString
            KSIG = DefFlg0.ToString
            NOUT = DefFlg0.ToString
            NFLG_IT = DefFlg0.ToString
        End Sub
    End Structure
    ' OPTION-05, OPTION-17,18,19 PROPERTIES
    Structure Option05171819
        ' mskになしファイル間の対応関係
        ' ML:MAXDAT
        Dim MAXDAT As String
        Dim KIJUNL As String
        Dim KIJUNT As String
        Dim LL5() As String
        Dim LT5() As String
        Dim LP5() As String
        ''' <summary>
        ''' MAXDAT and KIJUNL become "0", so each array holds only index 0.
        ''' </summary>
        Sub Initialize()
            MAXDAT = 0
            KIJUNL = 0
            KIJUNT = DefFlg1.ToString
            ReDim LL5(CInt(MAXDAT))
            ReDim LT5(CInt(MAXDAT))
            ReDim LP5(CInt(MAXDAT))
        End Sub
        ''' <summary>
        ''' Existing entries up to MAXDAT are kept and new slots are Nothing. Lowering MAXDAT drops
        ''' the entries above it.
        ''' </summary>
        Sub RedimPreserve()
            ReDim Preserve LL5(CInt(MAXDAT))
            ReDim Preserve LT5(CInt(MAXDAT))
            ReDim Preserve LP5(CInt(MAXDAT))
        End Sub
        ''' <summary>
        ''' This fills one entry per layer from index 1. For example, with ml = 3, MAXDAT and KIJUNL
        ''' become "3", LL5(1..3) are "1", "2" and "3", every LT5 is "1" and every LP5 is "0"; index
        ''' 0 is left untouched.
        ''' </summary>
        Sub SetDefault(ByVal ml As Integer)
            MAXDAT = ml.ToString
            RedimPreserve()
            KIJUNL = MAXDAT
            For i As Integer = 1 To CInt(MAXDAT)
                LL5(i) = i.ToString
                LT5(i) = DefFlg1.ToString
                LP5(i) = DefFlg0.ToString
            Next
        End Sub
    End Structure
    ' OPTION-08  PROPERTIES OF A SOIL-CURVE
    Structure Option08
        Dim NSOILT As String ' mskではMSOILTと表記 計算モジュールでは一致
        '-----------------
        Dim DTITLE As String
        Dim Curve() As Option08CurveCard
        ''' <summary>
        ''' NSOILT becomes "0", so Curve holds only index 0.
        ''' </summary>
        Sub Initialize()
            NSOILT = 0
            ReDim Curve(CInt(NSOILT))
        End Sub
        ''' <summary>
        ''' Curve cards added by this resize have Nothing arrays until their own Initialize is
        ''' called.
        ''' </summary>
        Sub RedimPreserve()
            ReDim Preserve Curve(CInt(NSOILT))
        End Sub
    End Structure
    Structure Option08CurveCard
        ' mskになしファイル間の対応関係
        ' MF1:NV1
        ' Xp1:X1
        Dim NV1 As String
        Dim ID1 As String
        Dim INTERP As String
        Dim MEXTR As String
        Dim X1() As String
        Dim Y1() As String
        Dim NV2 As String
        Dim ID2 As String
        Dim X2() As String
        Dim Y2() As String
        ''' <summary>
        ''' NV1 must already hold integer text, because all four arrays take their length NV1 + 1
        ''' from it.
        ''' </summary>
        Sub Initialize()
            ReDim X1(CInt(NV1)), Y1(CInt(NV1))
            ReDim X2(CInt(NV1)), Y2(CInt(NV1))
        End Sub
        Sub RedimPreserve()
            ReDim Preserve X1(CInt(NV1)), Y1(CInt(NV1))
            ReDim Preserve X2(CInt(NV1)), Y2(CInt(NV1))
        End Sub
    End Structure
    ' OPTION-09  PROPERTIES OF A SOIL-LAYER
    Structure Option09
        Dim LL1 As String
        Dim LT1 As String
        ' mskになしファイル間の対応関係
        ' P:PFM
        ' MROCK:KPER
        ' MOND:KKP
        Dim ND As String
        Dim KA As String
        Dim KV As String
        Dim KD As String
        Dim N As String
        Dim T1 As String
        Dim TN As String
        Dim ZLD() As String
        ''' <summary>
        ''' ND must already hold integer text, because ZLD is sized from it.
        ''' </summary>
        Sub Initialize()
            ReDim ZLD(CInt(ND))
        End Sub
        Sub RedimPreserve()
            ReDim Preserve ZLD(CInt(ND))
        End Sub
        ''' <summary>
        ''' ND is set to "1" before the resize, so ZLD spans indices 0 and 1, and only ZLD(1)
        ''' receives DefZLD. LL1 = 1 is stored as "1".
        ''' </summary>
        Sub SetDefault()
            LL1 = 1
            LT1 = DefFlg1.ToString
            ND = 1
            KA = DefFlg1.ToString
            KV = DefFlg1.ToString
            KD = DefFlg1.ToString
            N = DefN.ToString
            T1 = DefT1.ToString
            TN = DefTN.ToString
            RedimPreserve()
            ZLD(CInt(ND)) = DefZLD.ToString
        End Sub
    End Structure
    ' OPTION-15 PROPERTIES OF LAYERS THAT YOU WANT/DO NOT WANT TO OUTPUT
    ' ( NOT INCLUDING RECEIVING TRANSFER FUNCTIONS )
    Structure Option15
        ' mskになしファイル間の対応関係
        ' L1:LIN
        ' LSET:LINT
        Dim LIN As String
        Dim LINT As String
        Dim LOUT As String
        Dim LOTP As String
        Dim KP As String
        Dim DFA As String
        Dim IDAMP As String
        ''' <summary>
        ''' Only KP and DFA are set here; LIN, LINT, LOUT, LOTP and IDAMP stay Nothing until
        ''' SetDefault or a read fills them.
        ''' </summary>
        Sub Initialize()
            KP = DefFlg1.ToString
            DFA = DefDFA.ToString
        End Sub
        ''' <summary>
        ''' For example, SetDefault(10, 3) gives LIN "10" and LOUT "3", with LINT "0", LOTP "1", KP
        ''' "1" and DFA "0".
        ''' </summary>
        Sub SetDefault(ByVal ml As Integer, ByVal layno As Integer)
            LIN = ml.ToString
            LINT = DefFlg0.ToString
            LOUT = layno.ToString
            LOTP = DefFlg1.ToString
            KP = DefFlg1.ToString
            DFA = DefDFA.ToString
        End Sub
    End Structure
    ' OPTION-16,17,18,19,20,21 PROPERTIES OF OUTPUTS
    Structure Option1621
        Dim MAXDAT As String
        ' mskになしファイル間の対応関係
        ' LLL5:KEYMAX
        Dim KEYMAX As String
        Dim LLL() As String ' SKには該当なし
        Dim LLGS() As String
        ''' <summary>
        ''' In Visual Basic, a Nothing string compares equal to "", so a fresh card gets MAXDAT "0"
        ''' and single-slot arrays. A MAXDAT already set keeps its value and sizes the arrays.
        ''' </summary>
        Sub Initialize()
            ' mskでは長さを指定可
            KEYMAX = 0
            If (MAXDAT = "") Then MAXDAT = 0
            ReDim LLL(CInt(MAXDAT))
            ReDim LLGS(CInt(MAXDAT))
        End Sub
        Sub RedimPreserve()
            ReDim Preserve LLL(CInt(MAXDAT))
            ReDim Preserve LLGS(CInt(MAXDAT))
        End Sub
        ''' <summary>
        ''' MAXDAT is one less than ml. For example, ml = 5 gives MAXDAT "4", LLL(1..4) = "1" to "4"
        ''' and every LLGS equal to type; with ml = 1 the loop does not run.
        ''' </summary>
        Sub SetDefault(ByVal ml As Integer, ByVal type As Byte)
            MAXDAT = (ml - 1).ToString
            KEYMAX = DefFlg1.ToString
            RedimPreserve()
            For i As Integer = 1 To CInt(MAXDAT)
                LLL(i) = i.ToString
                LLGS(i) = type.ToString
            Next
        End Sub
    End Structure
    Structure Option20
        ' mskになしファイル間の対応関係
        ' DX3D:IFLGT7：mskは0/1だが,ms3には1～7が定義されている
        Dim IFLGT7 As String
        ''' <summary>
        ''' The Integer 1 is stored as the text "1".
        ''' </summary>
        Sub Initialize()
            IFLGT7 = 1
        End Sub
    End Structure
    Structure Option30
        Dim NSCL As String
        Dim F1 As String
        Dim F2 As String
        Dim NSCH As String
        Dim F3 As String
        Dim F4 As String
        Sub Initialize()
            NSCL = 0
            NSCH = 0
            F1 = String.Empty
            F2 = String.Empty
            F3 = String.Empty
            F4 = String.Empty
        End Sub
    End Structure
    ' ファイル構造
    Structure MS3InputData
        Dim init As InitializationCard
        Dim op01 As Option01
        Dim op02 As Option02
        Dim op03 As Option03
        Dim op04 As Option04
        Dim op05() As Option05171819
        Dim op08 As Option08
        Dim op09() As Option09
        Dim op15() As Option15
        Dim op16op21() As Option1621
        Dim op17() As Option05171819
        Dim op18() As Option05171819
        Dim op19() As Option05171819
        Dim op20 As Option20
        Dim op30 As Option30
        ''' <summary>
        ''' After this call, op09 and op15 have one slot, op17 has three, and op05, op16op21, op18
        ''' and op19 have five. op05, op09, op15, op16op21, op17 and op18 are initialized only at
        ''' index 0, while op19 is initialized at indices 1 to 4. Elements left uninitialized have
        ''' Nothing arrays.
        ''' </summary>
        Sub Initialize()
            init.Initialize()
            op01.Initialize()
            op02.Initialize()
            op03.Initialize()
            op04.Initialize()
            op08.Initialize()
            op20.Initialize()
            op30.Initialize()
            ' 複数あるオプション
            ReDim op09(0) : ReDim op15(0)
            ReDim op16op21(4) : ReDim op17(2)
            ReDim op05(4) : ReDim op18(4) : ReDim op19(4)
            op05(0).Initialize() : op09(0).Initialize() : op15(0).Initialize()
            op16op21(0).Initialize() : op17(0).Initialize() : op18(0).Initialize()
            For i As Integer = 1 To UBound(op19)
                op19(i).Initialize()
            Next
        End Sub
    End Structure
    ' msk
    ' INPUT SEISMIC MOTION DATA INPUT
    Structure MskOption01
        ' マニュアルの記述には存在しないが計算プログラムで使用している
        Dim NV As Integer
        '-----------------
        Dim MA As Integer
        Dim DT As Single
        Dim TITLE As String
        Dim IPOO As Byte
        Dim NSKIP As Integer
        Dim FMT As String
        Dim N1CARD As Integer
        Dim XF As Single
        Dim XMAX As Single
        Dim FMAX As Single
        Dim FNAME As String
        ''' <summary>
        ''' Unlike the ms3 cards, the string fields here are reset to Nothing rather than
        ''' String.Empty.
        ''' </summary>
        Sub Initialize()
            NV = 0
            MA = 0
            DT = 0
            TITLE = Nothing
            IPOO = 0
            NSKIP = 0
            FMT = Nothing
            N1CARD = 0
            XF = 0
            XMAX = 0
            FMAX = 0
            FNAME = Nothing
        End Sub
    End Structure
    ' INPUT GROUND DATA INPUT
    Structure MskOption02
        Dim MSOIL As Short
        Dim ML As Short
        Dim MWL As Short
        Dim IDNT As String
        Dim LAYER() As MskOption02LayerCard
        ''' <summary>
        ''' LAYER(0) gives a single slot; ML is a Short, so no conversion is needed when sizing.
        ''' </summary>
        Sub Initialize()
            MSOIL = 0
            ML = 0
            MWL = 0
            IDNT = Nothing
            ReDim LAYER(ML)
        End Sub
        ''' <summary>
        ''' The caller sets ML first; new entries keep the default values of their numeric fields
        ''' and Nothing for LName.
        ''' </summary>
        Sub RedimPreserve()
            ReDim Preserve LAYER(ML)
        End Sub
    End Structure
    ' COMMENT CARD
    ' OPTION NO. INPUT
    ' INPUT DATA CARD
    Structure MskOption03
        Dim IN_ As Short
        Dim INT_ As Byte
        Sub Initialize()
            IN_ = 0
            INT_ = 0
        End Sub
    End Structure
    ' ITERATION CARD
    Structure MskOption04
        Dim KS As Byte
        Dim ITMAX As Byte
        Dim ERR As Single
        Dim PRMUL As Single
        ''' <summary>
        ''' KS starts at 0 here, whereas Option04 in the ms3 data starts KS at DefFlg1.
        ''' </summary>
        Sub Initialize()
            KS = 0
            ITMAX = DefITMAX
            ERR = DefERR
            PRMUL = DefPRMUL
        End Sub
    End Structure
    ' OUTPUT LAYER CARD
    ' Op05,17,18,19用
    Structure MskOption05171819
        Dim MAXDAT As Short
        Dim LIN As String
        Dim LINT As String
        Dim LL5() As Short
        Dim LT5() As Byte
        Dim LP5() As Byte
        ''' <summary>
        ''' Each array gets MskMaxLayerNum + 1 = 121 slots, whatever MAXDAT is.
        ''' </summary>
        Sub Initialize()
            MAXDAT = 0
            ReDim LL5(MskMaxLayerNum)
            ReDim LT5(MskMaxLayerNum)
            ReDim LP5(MskMaxLayerNum)
        End Sub
        ''' <summary>
        ''' Entries above MAXDAT are dropped, so this trims the 121-slot arrays down to the count
        ''' actually read.
        ''' </summary>
        Sub RedimPreserve()
            ReDim Preserve LL5(MAXDAT)
            ReDim Preserve LT5(MAXDAT)
            ReDim Preserve LP5(MAXDAT)
        End Sub
    End Structure
    '	OUTPUT LAYER CARD
    '	OPTION NO. INPUT(output layer)		LIMITATION (GRAPHIS)
    '	INPUT DATA CARD(output layer)		LIMITATION (PRINT)
    '	SOIL-CURVE INPUT DATA / M-G-h DATA INPUT(Option 6-7)
    '	SOIL-CURVE CARD(Option 6)  M-G-h DATA CARD(Option 7)
    Structure MskOption08
        Dim NSOILT As Short
        Dim NPL As Byte     ' プログラムで未定義(追加)
        Dim NN As Integer
        Dim SC As Single
        Dim DTITLE As String
        Dim CURVE() As MskOption08CurveCard
        ''' <summary>
        ''' NSOILT is 0, so CURVE holds only index 0.
        ''' </summary>
        Sub Initialize()
            NSOILT = 0
            ReDim CURVE(NSOILT)
        End Sub
        Sub RedimPreserve()
            ReDim Preserve CURVE(NSOILT)
        End Sub
    End Structure
    Structure MskOption08CurveCard
        Dim NV1 As Byte
        Dim FPL1 As Single
        Dim ID1 As String
        Dim X1() As Single
        Dim Y1() As Single
        Dim NV2 As Byte
        Dim FPL2 As Single
        Dim ID2 As String
        Dim X2() As Single
        Dim Y2() As Single
        ''' <summary>
        ''' NV1 is a Byte, so each array has at most 256 slots; all four arrays take their size from
        ''' NV1.
        ''' </summary>
        Sub Initialize()
            ReDim X1(NV1), Y1(NV1)
            ReDim X2(NV1), Y2(NV1)
        End Sub
        Sub RedimPreserve()
            ReDim Preserve X1(NV1), Y1(NV1)
            ReDim Preserve X2(NV1), Y2(NV1)
        End Sub
    End Structure
    ' INPUT SEISMIC MOTION ( INPUT BOUNDRY POSITION ) CARD
    Structure MskOption09
        ' NOなど 対応関係
        ' 属性名   ML     MOND    PL
        ' LL1     LL1     LL1     LL1
        ' LT1             LT1     LT1
        ' ND      ND      ND      ND
        ' KA      KA      KA      KA
        ' KV      KAV     KAV     KAV
        ' KD      KPL     KPL     KPL
        ' N       N       N       N
        ' T1      T1      T1      T1
        ' TN      TN      TN      TN
        ' ZLD     ZLD     ZLD     ZPL
        Dim LL1 As Short
        Dim LT1 As Byte
        Dim ND As Byte
        Dim KP As Byte
        Dim KAV As Byte
        Dim KPL As Byte
        Dim KPER As Byte
        Dim N As Short
        Dim T1 As Single
        Dim TN As Single
        Dim ZLD() As Single
        ''' <summary>
        ''' ZLD gets MskMaxOp09ND + 1 = 7 slots, whatever ND is; RedimPreserve then trims it to ND.
        ''' </summary>
        Sub Initialize()
            ReDim ZLD(MskMaxOp09ND)
        End Sub
        Sub RedimPreserve()
            ReDim Preserve ZLD(ND)
        End Sub
    End Structure
    ' Option-10    OUTPUT ENGINEERING QUANTITIES VS. DEPTH     CARD
    Structure MskOption10
        Dim IFR As Integer
        Sub Initialize()
            IFR = 0
        End Sub
    End Structure
    ' Option-11    OUTPUT MAXIMUM VALUES FOR EACH LAYER        CARD
    Structure MskOption11
        Dim IFR As Integer
        Sub Initialize()
            IFR = 0
        End Sub
    End Structure
    ' OUTPUT DEPTH VS.ENGINEERING QUANTITIES GRAPHIC OUTPUT OPTION
    Structure MskOption12
        Dim KI As Byte
        Dim NSW As Integer
        Dim N As Integer
        Sub Initialize()
            KI = 0 : NSW = 0 : N = 0
        End Sub
    End Structure
    ' LAYER SPECIFIED GRAPHIC OUTPUT
    Structure MskOption13
        Dim LL As Short
        Dim LT As Byte
        Dim LP As Byte
        Dim LNSW As Integer
        Dim LLL As Integer
        Sub Initialize()
            LL = 0 : LT = 0 : LP = 0
            LNSW = 0 : LLL = 0
        End Sub
    End Structure
    ' OUTPUT OPTION, TIME HISTORY GRAPHIC
    Structure MskOption14
        Dim NSKIP As Integer
        Dim NN As Integer
        Sub Initialize()
            NSKIP = 0
            NN = 0
        End Sub
    End Structure
    ' OUTPUT TIME INPUT
    ' TIME HISTORY OUTPUT INPUT DATA CARD
    ' OUTPUT RESPONSE SPECTRUM
    ' GRAPHIC OUTPUT OPTION  FOR RESPONSE SPECTRUM
    Structure MSKInputData
        Dim init As MskInitial
        Dim op01 As MskOption01
        Dim op02 As MskOption02
        Dim op03 As MskOption03
        Dim op04 As MskOption04
        Dim op05() As MskOption05171819
        Dim op06 As MskOption06
        Dim op07 As MskOption07
        Dim op08 As MskOption08
        Dim op09() As MskOption09
        Dim op10 As MskOption10
        Dim op11 As MskOption11
        Dim op12 As MskOption12
        Dim op13() As MskOption13
        Dim op14 As MskOption14
        Dim op15() As MskOption15
        Dim op16() As MskOption16                'Option21までまとめてOption16として定義
        Dim op17() As MskOption05171819
        Dim op18() As MskOption05171819
        Dim op19() As MskOption05171819
        ''' <summary>
        ''' This initializes the single-valued sections, gives op09, op13, op15 and op16 one slot
        ''' each, gives op17 three, and gives op05, op18 and op19 five. The elements of these arrays
        ''' are not initialized here, so, for example, op05(i).LL5 stays Nothing until
        ''' op05(i).Initialize is called.
        ''' </summary>
        Sub Initialize()
            init.Initialize()
            op01.Initialize()
            op02.Initialize()
            op03.Initialize()
            op04.Initialize()
            op06.Initialize()
            op07.Initialize()
            op08.Initialize()
            ReDim op09(0)
            op10.Initialize()
            op11.Initialize()
            op12.Initialize()
            ReDim op13(0)
            op14.Initialize()
            ReDim op15(0)
            ReDim op16(0)
            ReDim op17(2)
            ReDim op05(4) : ReDim op18(4) : ReDim op19(4)
        End Sub
    End Structure
    ' INITIALIZATION CARD
    Structure MskInitial
        Dim MAMAX As Integer
        ' 入力装置番号
        Dim IUNIT As Byte
        Sub Initialize()
            MAMAX = 0
            IUNIT = 0
        End Sub
    End Structure
    ' 以下，msk独自のもの
    Structure MskOption02LayerCard
        ''' <summary>
        ''' This structure has no Initialize, so a new card holds 0 in its numeric fields and
        ''' Nothing in LName.
        ''' </summary>
        Dim K As Short
        Dim JCARV0 As Short
        Dim NLN As Short
        Dim HL As Single
        Dim GMOD As Single
        Dim B As Single
        Dim W As Single
        Dim VS As Single
        Dim FACTOR As Single
        Dim BFAC As Single
        Dim VP As Single
        Dim LName As String
    End Structure
    Structure MskOption06
        Dim K2 As Byte
        Sub Initialize()
            K2 = 0
        End Sub
    End Structure
    ' OPTION  -  07    INTERPOLATION INPUT
    Structure MskOption07
        Dim LL1 As Integer
        Dim LT2 As Byte
        Dim XF As Single
        Dim DTNEW As Single
        Sub Initialize()
            LL1 = 0 : LT2 = 0 : XF = 0 : DTNEW = 0
        End Sub
    End Structure
    Structure MskOption15
        ''' <summary>
        ''' This structure has no Initialize, so its numeric fields start at 0 and IDAMP at Nothing.
        ''' </summary>
        Dim LIN As Short
        Dim LINT As Byte
        Dim LOUT As Short
        Dim LOTP As Byte
        Dim KP As Byte
        Dim DFA As Single
        Dim IDAMP As String
    End Structure
    Structure MskOption16
        ''' <summary>
        ''' This structure has no Initialize, so its numeric fields start at 0 and ID at Nothing.
        ''' </summary>
        Dim LLL As Short
        Dim LLGS As Byte
        ' mskに該当する定数はプログラム中に存在しない
        Dim LLPCH As Byte
        Dim LLPL As Byte
        Dim LNV As Integer
        Dim SK As Single
        Dim ID As String
    End Structure
End Module
