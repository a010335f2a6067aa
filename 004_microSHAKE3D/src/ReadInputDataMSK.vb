' Reads a fixed-column text input file in the MSK card layout into the shared
' DefinitionInputData.inputDataMsk structure, then converts it into the string-based MS3 input
' structure. ReadMskInputData walks the lines and skips comment lines. The remaining lines
' alternate between option cards and data lines: an option card selects an option number and
' resets the card and line counters, and GetMskInputData sends each data line to the parser for
' the current option. Each parser reads 5- or 10-column fields, moves the ByRef cardNo and lineNo
' counters it shares with later calls, and sets DefinitionInputData.isOptionCard after its
' option's last line, so the next line is read as an option card. Once the whole file has parsed,
' ConvertDataMskToMs3 copies every option into the MS3 form and the MS3 limits are applied.
Option Strict Off
Option Explicit On

''' <summary>
''' The module keeps no fields of its own. All parse state lives in DefinitionInputData (optionNo,
''' isOptionCard, curveNo) and in the counters ReadMskInputData passes ByRef to each parser.
''' </summary>
Module ReadInputDataMSK

  ''' <summary>ReadInputDataプロシージャ(MSK)(ファイル)</summary>
  ''' <remarks></remarks>
  Friend Function ReadMskInputData(ByVal inFile As String, ByRef readOp() As Byte) As Boolean

    ' Returns True only when the file has at least one data line and every data line parsed;
    ' readOp goes to ModuleMS3D.AddOptionNo with the option number of each data line that parsed.
    ' A failed line makes the function leave at once with its default False, so the shared
    ' structures then hold only partly read MSK data and no MS3 conversion.
    Dim line As String

    ' cardNo and lineNo are the only record of where the reader stands inside a multi-line option.
    ' They stay 0 until the first option card, which does no harm because the init line does not
    ' use them.
    Dim cardNo As Integer
    Dim lineNo As Integer
    ' op19_1 is 0 for the first data line after an option-19 card, which makes the option-19
    ' parser treat that line as its LIN/LINT header, and 1 for every later line of that option.
    Dim op19_1 As Integer
    Dim isReadInputData As Boolean = False

    ' Resetting both structures and the option state keeps data from an earlier call out of this
    ' one. optionNo 0 with isOptionCard False makes the first non-comment line the init line.
    DefinitionInputData.inputDataMsk.Initialize()
    DefinitionInputData.inputData.Initialize()
    DefinitionInputData.optionNo = 0
    DefinitionInputData.isOptionCard = False

    Dim inputLines() As String = ModuleMS3D.ReadTextFileInStringArray(inFile)
    op19_1 = 0
    For Each line In inputLines
      ' InStr returning 1 means the line starts with the comment tag; a tag found further along
      ' the line does not make the line a comment.
      If InStr(line, DefinitionInputData.CommentTag) <> 1 Then
        Select Case DefinitionInputData.isOptionCard
          Case False
            isReadInputData = GetMskInputData(readOp, DefinitionInputData.inputDataMsk, line, cardNo, lineNo, op19_1)
            ' Leaving here skips the conversion and limit setting below and returns False.
            If Not isReadInputData Then Exit Function
            ' This is set only after the call, so the first data line of option 19 is the only one
            ' read with op19_1 = 0.
            If DefinitionInputData.optionNo = 19 Then op19_1 = 1
          Case True
            'カードの種類の読込
            'データがオプションカードである場合に行う
            DefinitionInputData.optionNo = ReadInputDataMS3.GetOptionNo(line)
            cardNo = 1
            lineNo = 1
            If DefinitionInputData.optionNo = 19 Then op19_1 = 0
        End Select
      End If
    Next   'line

    'MSKの入力データが読めているか
    ConvertDataMskToMs3(DefinitionInputData.inputDataMsk, DefinitionInputData.inputData)   'MSKの読込データをMS3に変換する
    ReadInputDataMS3.SetInputDataWithinLimits(DefinitionInputData.inputData)               'MS3の入力データの制限値等をセットする

    ' isReadInputData holds the result of the last data line; it is still False if the file had no
    ' data lines.
    Return isReadInputData
  End Function

  ''' <summary>プログラムの入力データを，mskInDataに読込
  '''          オブジェクト			オプションナンバー			データの代入
  '''          init					0                           mskInData.init
  '''          op01					1                           mskInData.op01
  '''          op02					2                           mskInData.op02
  '''          op03					3                           mskInData.op03
  '''          op04					4                           mskInData.op04
  '''          op05					5                           mskInData.op05
  '''          op08					8                           mskInData.op08
  '''          op09					9                           mskInData.op09
  '''          op15					15                          mskInData.op15
  '''          op16orop21				16							mskInData.op16op21
  ''' </summary>
  ''' <param name="readOp">読み込んだデータに対するオプションナンバーリスト</param>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <param name="lineNo">行数</param>
  ''' <param name="op19_1">オプション19(1)の時の判定</param>
  ''' <remarks></remarks>
  Private Function GetMskInputData(ByRef readOp() As Byte, _
                                   ByRef mskInData As MSKInputData, _
                                   ByVal line As String, _
                                   ByRef cardNo As Integer, _
                                   ByRef lineNo As Integer, _
                                   ByVal op19_1 As Integer) As Boolean

    ' Options 5, 17, 18 and 19 share one parser, each on its own array. Only 17 and 19 pass the
    ' option number, so 5 and 18 reach that parser with the default opNo of 255.
    Select Case DefinitionInputData.optionNo
      Case Is = 0
        GetMskInputData = GetMskInputDataInit(mskInData, line)
      Case Is = 1
        GetMskInputData = GetMskInputDataOp01(mskInData, line, cardNo, lineNo)
      Case Is = 2
        GetMskInputData = GetMskInputDataOp02(mskInData, line, cardNo, lineNo)
      Case Is = 3
        GetMskInputData = GetMskInputDataOp03(mskInData, line)
      Case Is = 4
        GetMskInputData = GetMskInputDataOp04(mskInData, line)
      Case Is = 5
        GetMskInputData = GetMskInputDataOp05171819(mskInData.op05, line, cardNo, lineNo)
      Case Is = 8
        GetMskInputData = GetMskInputDataOp08(mskInData, line, cardNo, lineNo)
      Case Is = 9
        GetMskInputData = GetMskInputDataOp09(mskInData, line, cardNo)
      Case Is = 15
        GetMskInputData = GetMskInputDataOp15(mskInData, line)
      Case Is = 16
        GetMskInputData = GetMskInputDataOp16(mskInData, line, lineNo)
      Case Is = 17
        GetMskInputData = GetMskInputDataOp05171819(mskInData.op17, line, cardNo, lineNo, DefinitionInputData.optionNo)
      Case Is = 18
        GetMskInputData = GetMskInputDataOp05171819(mskInData.op18, line, cardNo, lineNo)
      Case Is = 19
        GetMskInputData = GetMskInputDataOp05171819(mskInData.op19, line, cardNo, lineNo, _
                                                    DefinitionInputData.optionNo, op19_1)
      Case Else
        ' Any other option number takes exactly this one line, ignores its content and makes the
        ' next line an option card.
        DefinitionInputData.isOptionCard = True
        GetMskInputData = True
    End Select

    '最終入力データオプション数のセット
    If GetMskInputData Then ModuleMS3D.AddOptionNo(readOp, DefinitionInputData.optionNo)
  End Function

  ''' <summary>オプションナンバーInitのデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataInit(ByRef mskInData As MSKInputData, _
                                       ByVal line As String) As Boolean

    ' The init line holds MAMAX in columns 1-5 and IUNIT in columns 26-30. Success and the switch
    ' to option cards are set before IUNIT is read, so a blank or non-numeric IUNIT leaves that
    ' field unchanged but still counts the line as read. A bad MAMAX returns False and stops the
    ' whole read.
    GetMskInputDataInit = False
    ' Every line parser below uses this pattern: the first failed conversion jumps to the label at
    ' the end, and the function returns whatever result had been assigned by then.
    On Error GoTo GetMskInputDataInitError
    Dim p As Integer = 1                                         'データ開始位置(DATA_STARTING_POINT)

    mskInData.init.MAMAX = CInt(Left$(line, 5))
    GetMskInputDataInit = True
    DefinitionInputData.isOptionCard = True

    p = p + 25
    mskInData.init.IUNIT = CByte(CInt(Mid$(line, p, 5)))

GetMskInputDataInitError:

  End Function

  ''' <summary>オプションナンバーOp01のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <param name="lineNo">行数</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp01(ByRef mskInData As MSKInputData, ByVal line As String, ByRef cardNo As Integer, ByRef lineNo As Integer) As Boolean

    ' Option 1 has two lines. Card 1 advances cardNo, and card 2 ends the option; any cardNo other
    ' than 1 is treated as card 2.
    GetMskInputDataOp01 = False

    Select Case cardNo
      Case 1
        GetMskInputDataOp01 = GetMskInputDataOp01Card1(mskInData, line, cardNo)
      Case Else
        GetMskInputDataOp01 = GetMskInputDataOp01Card2(mskInData, line)
    End Select
  End Function

  ''' <summary>オプションナンバーOp01のカード1入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp01Card1(ByRef mskInData As MSKInputData, _
                                            ByVal line As String, _
                                            ByRef cardNo As Integer) As Boolean

    ' The columns are NV 1-5, MA 6-10, DT 11-20, TITLE 21-40, IPOO 41-45, NSKIP 46-50, FMT 51-70
    ' and N1CARD 71-75. Every field up to FMT is required. N1CARD is read after success and the
    ' cardNo step, so a missing N1CARD is left unchanged without failing the line.
    GetMskInputDataOp01Card1 = False
    On Error GoTo GetMskInputDataOp01Card1Error
    Dim p As Integer = 1                                         'データ開始位置(DATA_STARTING_POINT)

    mskInData.op01.NV = CInt(Left$(line, 5))
    p += 5
    mskInData.op01.MA = CInt(Mid$(line, p, 5))

    p += 5
    mskInData.op01.DT = CSng(Mid$(line, p, 10))
    p += 10
    mskInData.op01.TITLE = Trim(Mid$(line, p, 20))

    p += 20
    mskInData.op01.IPOO = CByte(Mid$(line, p, 5))
    p += 5
    mskInData.op01.NSKIP = CInt(Mid$(line, p, 5))
    p += 5
    mskInData.op01.FMT = Trim(Mid$(line, p, 20))

    GetMskInputDataOp01Card1 = True
    cardNo = cardNo + 1

    p += 20
    mskInData.op01.N1CARD = CInt(Mid$(line, p, 5))

GetMskInputDataOp01Card1Error:

  End Function

  ''' <summary>オプションナンバーOp01のカード2入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp01Card2(ByRef mskInData As MSKInputData, _
                                            ByVal line As String) As Boolean

    ' The columns are XF 1-10, XMAX 11-20 and FMAX 21-30, followed by FNAME as the trimmed rest of
    ' the line. Taking FNAME cannot fail, so only the three numbers can make this line fail.
    GetMskInputDataOp01Card2 = False
    On Error GoTo GetMskInputDataOp01Card2Error
    Dim p As Integer = 1                                         'データ開始位置(DATA_STARTING_POINT)

    mskInData.op01.XF = CSng(Left$(line, 10))
    p = p + 10
    mskInData.op01.XMAX = CSng(Mid$(line, p, 10))
    p = p + 10
    mskInData.op01.FMAX = CSng(Mid$(line, p, 10))
    p = p + 10
    mskInData.op01.FNAME = Trim$(Mid$(line, p))

    GetMskInputDataOp01Card2 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp01Card2Error:

  End Function

  ''' <summary>オプションナンバーOp02のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <param name="lineNo">行数</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp02(ByRef mskInData As MSKInputData, _
                                       ByVal line As String, _
                                       ByRef cardNo As Integer, _
                                       ByRef lineNo As Integer) As Boolean
    ' Card 1 is one line, and card 2 is one line per layer. No branch exists for other cardNo
    ' values, and they return False.
    GetMskInputDataOp02 = False

    Select Case cardNo
      Case 1
        GetMskInputDataOp02 = GetMskInputDataOp02Card1(mskInData, line, cardNo)
      Case 2
        GetMskInputDataOp02 = GetMskInputDataOp02Card2(mskInData, line, lineNo)
    End Select
  End Function

  ''' <summary>オプションナンバーOp02のカード1入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp02Card1(ByRef mskInData As MSKInputData, _
                                            ByVal line As String, _
                                            ByRef cardNo As Integer) As Boolean
    ' MSOIL 1-5 and ML 6-10 are required, and a negative ML returns False and stops the read. MWL
    ' 11-15 and IDNT (rest of line) come after success is set, so they cannot fail the line.
    ' lineNo is left at 1, so the next line is layer 1.
    GetMskInputDataOp02Card1 = False
    On Error GoTo GetMskInputDataOp02Card1Error
    Dim p As Integer = 1                                         'データ開始位置(DATA_STARTING_POINT)

    mskInData.op02.MSOIL = CShort(Left$(line, 5))
    p += 5
    mskInData.op02.ML = CShort(Mid$(line, p, 5))
    If mskInData.op02.ML < 0 Then
      Exit Function
    Else
      'ここで確保する必要はない
      mskInData.op02.RedimPreserve()
    End If

    GetMskInputDataOp02Card1 = True
    cardNo += 1

    p += 5
    mskInData.op02.MWL = CShort(Mid$(line, p, 5))
    p += 5
    mskInData.op02.IDNT = Trim$(Mid$(line, p))

GetMskInputDataOp02Card1Error:

  End Function

  ''' <summary>オプションナンバーOp02のカード2入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="lineNo">行数</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp02Card2(ByRef mskInData As MSKInputData, _
                                            ByVal line As String, _
                                            ByRef lineNo As Integer) As Boolean

    ' Reads layer lineNo from one line. Columns 1-5 are skipped and K is taken from lineNo. The
    ' fields are NLN 11-15, HL 16-25, GMOD 26-35, B 36-45, W 46-55, VS 56-65, FACTOR 66-75 and
    ' BFAC 76-80, then LName as the rest. LName is read after success is set, so it cannot fail
    ' the line.
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)
    Dim iv As Single                                              'USCS単位(DATA_UNIT_SYSTEM)
    GetMskInputDataOp02Card2 = False
    ' Only IUNIT 0 and 1 set iv. With IUNIT 1, a W of 18.0 in the file is stored as 18.0 *
    ' 0.10197162, about 1.8355.
    Select Case mskInData.init.IUNIT
      Case Is = 0
        iv = 1.0
      Case Is = 1
        iv = 0.10197162    '1/gc
    End Select
    On Error GoTo GetMskInputDataOp02Card2Error
    With mskInData.op02.LAYER(lineNo)
      p = 1
      .K = CShort(lineNo)
      p += 5
      ' JCARV0 is only two columns wide (6-7), and a blank field is taken as 0 rather than failing
      ' the conversion.
      If Trim$(Mid$(line, p, 2)) = vbNullString Then
        .JCARV0 = 0
      Else
        .JCARV0 = CShort(Mid$(line, p, 2))
      End If
      p += 5
      .NLN = CShort(Mid$(line, p, 5))
      p += 5
      .HL = CSng(Mid$(line, p, 10))
      p += 10
      .GMOD = CSng(Mid$(line, p, 10))
      p += 10
      .B = CSng(Mid$(line, p, 10))
      p += 10
      .W = CSng(Mid$(line, p, 10)) * iv
      p += 10
      .VS = CSng(Mid$(line, p, 10))
      p += 10
      .FACTOR = CSng(Mid$(line, p, 10))
      p += 10
      .BFAC = CSng(Mid$(line, p, 5))
      GetMskInputDataOp02Card2 = True
      ' Layers advance until lineNo reaches ML, and the line that reaches it ends the option. The
      ' test comes after the line is read, so an ML of 0 still takes one line as layer 1 before
      ' the option ends.
      If lineNo < mskInData.op02.ML Then
        lineNo += 1
      Else
        DefinitionInputData.isOptionCard = True
      End If
      p += 5
      .LName = Trim$(Mid$(line, p))
    End With

GetMskInputDataOp02Card2Error:

  End Function

  ''' <summary>オプションナンバーOp03のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp03(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    ' This is a single line: IN_ in columns 1-5 and INT_ in 6-10, both required. A negative IN_
    ' returns False and stops the read.
    GetMskInputDataOp03 = False
    On Error GoTo GetMskInputDataOp03Error
    Dim p As Integer = 1                                         'データ開始位置(DATA_STARTING_POINT)

    mskInData.op03.IN_ = CShort(Left$(line, 5))
    If mskInData.op03.IN_ < 0 Then
      Exit Function
    End If
    p += 5
    mskInData.op03.INT_ = CByte(Mid$(line, p, 5))

    GetMskInputDataOp03 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp03Error:

  End Function

  ''' <summary>オプションナンバーOp04のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp04(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    ' This is a single line with KS 1-5, ITMAX 6-10, ERR 11-20 and PRMUL 21-30, all required. KS
    ' and ITMAX end up in Byte, so a negative or over-255 value fails conversion and stops the
    ' read.
    GetMskInputDataOp04 = False
    On Error GoTo GetMskInputDataOp04Error
    Dim p As Integer = 1                                         'データ開始位置(DATA_STARTING_POINT)

    mskInData.op04.KS = CByte(CShort(Left$(line, 5)))
    p += 5
    mskInData.op04.ITMAX = CByte(Mid$(line, p, 5))
    p += 5
    mskInData.op04.ERR = CSng(Mid$(line, p, 10))
    p += 10
    mskInData.op04.PRMUL = CSng(Mid$(line, p, 10))

    GetMskInputDataOp04 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp04Error:

  End Function

  ''' <summary>オプションナンバーOp05,17,18,19のデータ読込</summary>
  ''' <param name="mskOp051718">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <param name="lineNo">行数</param>
  ''' <param name="opNo">オプションナンバー</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp05171819(ByRef mskOp051718() As MskOption05171819, _
                                             ByVal line As String, _
                                             ByRef cardNo As Integer, _
                                             ByRef lineNo As Integer, _
                                             Optional ByVal opNo As Byte = 255, _
                                             Optional ByVal op19_1 As Integer = 0 _
                                             ) As Boolean
    ' Element 0 of the array is a work buffer. Three cards of MskOp05LL5Rows lines each fill its
    ' LL5, LT5 and LP5 tables with 15 five-column values per line. After the last line of card 3
    ' the entries are divided into elements 1 and up. Every table line must carry all 15 values,
    ' because a blank field fails conversion and stops the read.
    Dim i As Integer                                              'カウンター
    Dim index As Integer                                          'カウンター
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp05171819 = False
    On Error GoTo GetMskInputDataOp05171819Error

    '---LIN,LINTはop19で使用するため，，一度のみデータを読み込む
    With mskOp051718(0)
      ' op19_1 = 0 clears LIN, so the first data line after an option-19 card is always read as
      ' the header. Later lines fall through to the table reading once the header has set LIN.
      If opNo = 19 Then
        If op19_1 = 0 Then .LIN = vbNullString
        Select Case .LIN
          Case vbNullString
            Return GetMskInputDataOp19Card1(mskOp051718(0), line)
        End Select
      End If
    End With

    ' Card 1, row 1 clears the buffer. For option 19 this happens on the line after the header,
    ' because the header call leaves cardNo and lineNo at 1.
    If cardNo = 1 And lineNo = 1 Then
      mskOp051718(0).Initialize()
    End If


    With mskOp051718(0)
      p = 1
      i = 0
      ' Card 1 fills LL5 through CShort, while cards 2 and 3 fill LT5 and LP5 through CByte, so
      ' only card 1 accepts negative values.
      Select Case cardNo
        Case 1
          Do Until i = 15
            i = i + 1
            ' Row lineNo fills indexes (lineNo - 1) * 15 + 1 through lineNo * 15. For lineNo 2,
            ' field i = 15 sits in columns 71-75 and goes to index 30.
            index = (lineNo - 1) * 15 + i
            p = 5 * (i - 1) + 1
            .LL5(index) = CShort(Mid$(line, p, 5))
          Loop
        Case 2
          Do Until i = 15
            i = i + 1
            index = (lineNo - 1) * 15 + i
            p = 5 * (i - 1) + 1
            .LT5(index) = CByte(Mid$(line, p, 5))
          Loop
        Case 3
          Do Until i = 15
            i = i + 1
            index = (lineNo - 1) * 15 + i
            p = 5 * (i - 1) + 1
            .LP5(index) = CByte(Mid$(line, p, 5))
          Loop
          ' The last row of card 3 divides the buffer, ends the option and returns the result of
          ' the division instead of True.
          If lineNo = DefinitionInputData.MskOp05LL5Rows Then
            'データの分割
            GetMskInputDataOp05171819 = DivideMskInputDataOp05171819(mskOp051718, opNo)
            DefinitionInputData.isOptionCard = True
            Exit Function
          End If
      End Select
    End With
    GetMskInputDataOp05171819 = True
    'LoopのBreak
    If lineNo = DefinitionInputData.MskOp05LL5Rows Then
      ' After the last row of card 1 or 2, the next line starts the following card at row 1;
      ' otherwise only the row advances. Each option therefore takes 3 * MskOp05LL5Rows table
      ' lines.
      cardNo += 1
      lineNo = 1
      Exit Function
    End If
    lineNo += 1

GetMskInputDataOp05171819Error:

  End Function

  ''' <summary>オプションナンバー19 1行目のデータ読込</summary>
  ''' <param name="mskOp19">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp19Card1(ByRef mskOp19 As MskOption05171819, _
                                            ByVal line As String) As Boolean
    ' Reads LIN from columns 1-5 and LINT from 6-10. A negative LIN returns False and stops the
    ' read.
    Dim p As Integer

    GetMskInputDataOp19Card1 = False
    On Error GoTo GetMskInputDataOp19Card1Error
    p = 1

    With mskOp19
      .LIN = CShort(Mid$(line, p, 5))
      If .LIN < 0 Then
        Exit Function
      End If
      p = p + 5
      .LINT = CByte(Mid$(line, p, 5))
      mskOp19.Initialize()
    End With

    Return True

GetMskInputDataOp19Card1Error:

  End Function

  ''' <summary>Op5,17,18,19の分割</summary>
  ''' <param name="mskOp05171819">入力データ</param>
  ''' <param name="opNo">オプションナンバー</param>
  ''' <remarks></remarks>
  Private Function DivideMskInputDataOp05171819(ByRef mskOp05171819() As MskOption05171819, _
                                               ByVal opNo As Byte) As Boolean
    ' Groups the buffer in element 0 into elements 1 and up. Each entry i with LL5(i) > 0 gets a
    ' target element from setIndexMsk when opNo is 17. Every other opNo, including the 255 default
    ' used by options 5 and 18, goes through setIndexMskOp19, which also takes LINT. A target is
    ' initialized on first use, when its MAXDAT is 0, and then collects entries in buffer order.
    Dim i As Integer
    Dim index As Integer

    DivideMskInputDataOp05171819 = False
    On Error GoTo DivideMskInputDataOp05171819Error
    With mskOp05171819(0)
      For i = 1 To DefinitionInputData.MskMaxLayerNum
        Dim indexDat As Byte
        If .LL5(i) > 0 Then
          Select Case opNo
            Case 17
              indexDat = DefinitionInputData.setIndexMsk(.LT5(i), .LP5(i))
            Case Else
              indexDat = DefinitionInputData.setIndexMskOp19(.LINT, .LT5(i), .LP5(i))
          End Select
          '----Maximum data number
          With mskOp05171819(indexDat)
            If .MAXDAT = 0 Then
              .Initialize()
            End If
          End With
          ' An LL5 value already present in the target is skipped, so among duplicates the first
          ' one in the buffer is kept.
          If System.Array.LastIndexOf(mskOp05171819(indexDat).LL5, mskOp05171819(0).LL5(i)) < 0 Then
            With mskOp05171819(indexDat)
              .MAXDAT += 1
              .LIN = mskOp05171819(0).LIN
              .LINT = mskOp05171819(0).LINT
              .LL5(.MAXDAT) = mskOp05171819(0).LL5(i)
              .LT5(.MAXDAT) = mskOp05171819(0).LT5(i)
              ' Only the last decimal digit of LP5 is kept. For example, an LP5 of 23 becomes
              ' Right$("23", 1) = "3" and is stored as 3.
              .LP5(.MAXDAT) = CByte(Right$(mskOp05171819(0).LP5(i).ToString, 1))
            End With
          End If
        End If
      Next   'i
    End With

    Return True

DivideMskInputDataOp05171819Error:

  End Function

  ''' <summary>オプションナンバーOp06のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp06(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    ' This is a single line with K2 in columns 1-5, and it ends the option.
    GetMskInputDataOp06 = False
    On Error GoTo GetMskInputDataOp06Error

    mskInData.op06.K2 = CByte(Left$(line, 5))
    If mskInData.op06.K2 < 0 Then mskInData.op06.Initialize()
    GetMskInputDataOp06 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp06Error:

  End Function

  ''' <summary>オプションナンバーOp07のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp07(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    ' The fields are LL1 1-5, LT2 6-10, XF 11-20 and DTNEW 21-30. A negative LL1 re-initializes
    ' op07, and the remaining fields are still read into it afterwards.
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp07 = False
    On Error GoTo GetMskInputDataOp07Error
    p = 1

    mskInData.op07.LL1 = CInt(Left$(line, 5))
    If mskInData.op07.LL1 < 0 Then
      mskInData.op07.Initialize()
    End If
    p = p + 5
    mskInData.op07.LT2 = CByte(Mid$(line, p, 5))
    p = p + 5
    mskInData.op07.XF = CSng(Mid$(line, p, 10))
    p = p + 10
    mskInData.op07.DTNEW = CSng(Mid$(line, p, 10))

    GetMskInputDataOp07 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp07Error:

  End Function

  ''' <summary>オプションナンバーOp08のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <param name="lineNo">行数</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp08(ByRef mskInData As MSKInputData, ByVal line As String, _
                                       ByRef cardNo As Integer, _
                                       ByRef lineNo As Integer) As Boolean
    ' Card 1 runs once, then card 2 and card 3 run for each of NSOILT curves, with
    ' DefinitionInputData.curveNo tracking the curve across calls. cardNo is advanced here after
    ' card 1, while cards 2 and 3 move cardNo themselves.
    GetMskInputDataOp08 = False

    Select Case cardNo
      Case 1
        GetMskInputDataOp08 = GetMskInputDataOp08Card1(mskInData, line)
        cardNo += 1
      Case 2
        GetMskInputDataOp08 = GetMskInputDataOp08Card2(mskInData, line, cardNo, lineNo)
      Case 3
        GetMskInputDataOp08 = GetMskInputDataOp08Card3(mskInData, line, cardNo, lineNo)
    End Select
  End Function

  ''' <summary>オプションナンバーOp08のカード1入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp08Card1(ByRef mskInData As MSKInputData, _
                                            ByVal line As String) As Boolean
    ' NSOILT 1-5 is required, and a negative value returns False. NPL 6-10, NN 11-15, SC 16-25 and
    ' DTITLE (rest) come after success is set, so a failure among them leaves later fields unset
    ' without failing the line.
    GetMskInputDataOp08Card1 = False
    On Error GoTo GetMskInputDataOp08Card1Error
    Dim p As Integer = 1                                         'データ開始位置(DATA_STARTING_POINT)

    mskInData.op08.NSOILT = CShort(Left$(line, 5))
    If mskInData.op08.NSOILT < 0 Then
      Exit Function
    Else
      'ここで確保する必要はない
      mskInData.op08.RedimPreserve()
    End If

    GetMskInputDataOp08Card1 = True

    ' The curve cards rely on curveNo starting at 1 here.
    DefinitionInputData.curveNo = 1
    p += 5
    mskInData.op08.NPL = CByte(Mid$(line, p, 5))
    p += 5
    mskInData.op08.NN = CInt(Mid$(line, p, 5))
    p += 5
    mskInData.op08.SC = CSng(Mid$(line, p, 10))
    p += 10
    mskInData.op08.DTITLE = Trim$(Mid$(line, p))

GetMskInputDataOp08Card1Error:

  End Function
  Private Function GetMskInputDataOp08Card2(ByRef mskInData As MSKInputData, _
                                            ByVal line As String, _
                                            ByRef cardNo As Integer, _
                                            ByRef lineNo As Integer) As Boolean
    GetMskInputDataOp08Card2 = False
    On Error GoTo GetMskInputDataOp08Card2Error
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)
    Dim i As Integer
    Dim NLINE1 As Integer
    Dim I2 As Integer

    With mskInData.op08.CURVE(DefinitionInputData.curveNo)

      ' NLINE1 is NV1 divided by 8, rounded up. On the header line it is computed from the NV1
      ' held before that line, but it is only used on later lines, after the header has set NV1.
      NLINE1 = .NV1 \ 8
      If .NV1 Mod 8 > 0 Then NLINE1 += 1
      p = 1
      i = 0
      Select Case lineNo
        Case 1
          .NV1 = CByte(Left$(line, 5))
          p += 5
          .FPL1 = CSng(Mid$(line, p, 5))
          p += 5
          .ID1 = Trim$(Mid$(line, p))
          .Initialize()
        Case Is <= NLINE1 + 1
          Do Until i = 8
            i += 1
            I2 = (lineNo - 2) * 8 + i
            p = 10 * (i - 1) + 1
            .X1(I2) = CSng(Mid$(line, p, 10))
            ' Stopping at index NV1 lets the last line hold fewer than eight values.
            If I2 = .NV1 Then Exit Do
          Loop
        Case Is <= NLINE1 * 2 + 1
          Do Until i = 8
            i += 1
            I2 = (lineNo - NLINE1 - 2) * 8 + i
            p = 10 * (i - 1) + 1
            .Y1(I2) = CSng(Mid$(line, p, 10))
            If I2 = .NV1 Then
              GetMskInputDataOp08Card2 = True
              cardNo += 1
              lineNo = 1
              Exit Function
            End If
          Loop
      End Select
    End With

    GetMskInputDataOp08Card2 = True
    lineNo += 1

GetMskInputDataOp08Card2Error:

  End Function

  Private Function GetMskInputDataOp08Card3(ByRef mskInData As MSKInputData, _
                                            ByVal line As String, _
                                            ByRef cardNo As Integer, _
                                            ByRef lineNo As Integer) As Boolean
    GetMskInputDataOp08Card3 = False
    On Error GoTo GetMskInputDataOp08Card3Error
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)
    Dim i As Integer
    Dim NLINE1 As Integer
    Dim I2 As Integer

    With mskInData.op08.CURVE(DefinitionInputData.curveNo)

      NLINE1 = .NV1 \ 8
      If .NV1 Mod 8 > 0 Then NLINE1 += 1
      p = 1
      i = 0
      If lineNo > NLINE1 + 1 Then
        Do Until i = 8
          i += 1
          I2 = (lineNo - NLINE1 - 2) * 8 + i
          p = 10 * (i - 1) + 1
          .Y2(I2) = CSng(Mid$(line, p, 10))
          If I2 = .NV1 Then
            .NV2 = .NV1
            .FPL2 = .FPL1
            .ID2 = .ID1
            .X2 = .X1
            GetMskInputDataOp08Card3 = True
            lineNo = 1
            If DefinitionInputData.curveNo = mskInData.op08.NSOILT Then
              DefinitionInputData.isOptionCard = True
              Exit Function
            Else
              DefinitionInputData.curveNo += 1
              cardNo = 2
              Exit Function
            End If
          End If
        Loop
      End If
    End With
    GetMskInputDataOp08Card3 = True
    lineNo += 1

GetMskInputDataOp08Card3Error:

  End Function

  ''' <summary>オプションナンバーOp09のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="cardNo">カード番号</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp09(ByRef mskInData As MSKInputData, ByVal line As String, _
                                       ByRef cardNo As Integer) As Boolean
    ' Option 9 is card 1, card 2, then one or more card 3 lines. cardNo advances after every line,
    ' so cardNo - 3 is the number of card 3 lines already read.
    GetMskInputDataOp09 = False
    On Error GoTo GetMskInputDataOp09Error

    Select Case cardNo
      Case 1
        GetMskInputDataOp09 = GetMskInputDataOp09Card1(mskInData, line)
      Case 2
        GetMskInputDataOp09 = GetMskInputDataOp09Card2(mskInData, line)
      Case Else
        ' Card 3 holds six depths a line; the line with the ND-th depth ends the option.
        GetMskInputDataOp09 = GetMskInputDataOp09Card3(mskInData, line, cardNo - 3)
    End Select

    cardNo += 1

GetMskInputDataOp09Error:

  End Function

  ''' <summary>オプションナンバーOp09のカード1入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp09Card1(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean
    ' Each option-9 block appends one element: ReDim Preserve to the old Length makes the array
    ' one slot longer. LL1 is read from columns 1-5 and LT1 from 6-10. Success is set before the
    ' LL1 test, so a negative LL1 is a valid end marker that drops the new element and ends the
    ' option.
    Dim index As Integer                                          '     x=配列番号
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp09Card1 = False
    On Error GoTo GetMskInputDataOp09Card1Error

    index = mskInData.op09.Length
    'md(Run-time error 9 in msk.rar)
    ReDim Preserve mskInData.op09(index)

    With mskInData.op09(index)
      p = 1

      .LL1 = CShort(Left$(line, 5))
      GetMskInputDataOp09Card1 = True
      If .LL1 < 0 Then
        ReDim Preserve mskInData.op09(index - 1)
        DefinitionInputData.isOptionCard = True
        Exit Function
      End If
      p = p + 5
      .LT1 = CByte(Mid$(line, p, 5))
    End With

GetMskInputDataOp09Card1Error:

  End Function

  ''' <summary>オプションナンバーOp09のカード2入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp09Card2(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean
    Dim index As Integer                                          '     x=配列番号
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp09Card2 = False
    On Error GoTo GetMskInputDataOp09Card2Error

    ' Fills the element card 1 appended. ND sits in 1-5; KP, KAV, KPL, KPER and N fill 5-column
    ' fields from column 6; T1 sits in 31-40 and TN in 41-50. All of them are required. ND passes
    ' through CShort then CByte, so a negative or over-255 ND fails conversion and returns False.
    index = mskInData.op09.Length - 1

    With mskInData.op09(index)
      p = 1

      .ND = CByte(CShort(Left$(line, 5)))
      If .ND < 0 Then
        Exit Function
      End If
      .Initialize()
      .RedimPreserve()
      p = p + 5
      .KP = CByte(Mid$(line, p, 5))
      p = p + 5
      .KAV = CByte(Mid$(line, p, 5))
      p = p + 5
      .KPL = CByte(Mid$(line, p, 5))
      p = p + 5
      .KPER = CByte(Mid$(line, p, 5))
      p = p + 5
      .N = CShort(Mid$(line, p, 5))
      p = p + 5
      .T1 = CSng(Mid$(line, p, 10))
      p = p + 10
      .TN = CSng(Mid$(line, p, 10))
    End With

    GetMskInputDataOp09Card2 = True

GetMskInputDataOp09Card2Error:

  End Function

  ''' <summary>オプションナンバーOp09のカード3入力データ入力</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="nCont">先行する継続行の数</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp09Card3(ByRef mskInData As MSKInputData, ByVal line As String, ByVal nCont As Integer) As Boolean
    ' For ND = 8, the first card-3 line (nCont 0) reads ZLD(1-6) from columns 1-60 and keeps the
    ' option open, since 8 > 6. The second line (nCont 1) reads ZLD(7-8) from columns 1-20 and
    ' ends the option, since 8 <= 12. With ND = 0 nothing is read, and the single line ends the
    ' option.
    Dim index As Integer                                          '     x=配列番号
    Dim i As Integer                                              'カウンター
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp09Card3 = False
    On Error GoTo GetMskInputDataOp09Card3Error

    index = mskInData.op09.Length - 1

    With mskInData.op09(index)
      p = 1

      '     .ZLD[I]を読み込み,x=Nless/Card(number)
      For i = 6 * nCont + 1 To .ND
        ' Each line restarts at column 1, so value i sits at column 10 * (i - 6 * nCont - 1) + 1.
        p = 10 * (i - 6 * nCont - 1) + 1
        .ZLD(i) = CSng(Mid$(line, p, 10))
        If i = 6 * nCont + 6 Then
          'for cards with more than 6
          Exit For
        End If
      Next

      '     .ZLD[I]を読み込み,x=Nless/Card(number) END
    End With

    GetMskInputDataOp09Card3 = True
    ' While values remain, isOptionCard stays False and the next line comes back here as the next
    ' card 3 line.
    DefinitionInputData.isOptionCard = (mskInData.op09(index).ND <= 6 * nCont + 6)

GetMskInputDataOp09Card3Error:

  End Function

  ''' <summary>オプションナンバーOp10のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp10(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    ' This is a single line with IFR in columns 1-5, and it ends the option.
    GetMskInputDataOp10 = False
    On Error GoTo GetMskInputDataOp10Error

    mskInData.op10.IFR = CByte(Left$(line, 5))
    If mskInData.op10.IFR < 0 Then mskInData.op10.Initialize()
    GetMskInputDataOp10 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp10Error:

  End Function

  ''' <summary>オプションナンバーOp11のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp11(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    ' This uses the same one-line layout as option 10, stored in op11.
    GetMskInputDataOp11 = False
    On Error GoTo GetMskInputDataOp11Error

    mskInData.op11.IFR = CByte(Left$(line, 5))
    If mskInData.op11.IFR < 0 Then mskInData.op11.Initialize()
    GetMskInputDataOp11 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp11Error:

  End Function

  ''' <summary>オプションナンバーOp12のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp12(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    ' The fields are KI 1-5, NSW 6-10 and N 11-15. An N above MskMaxPlotNum is reduced to
    ' MskMaxPlotNum.
    GetMskInputDataOp12 = False
    On Error GoTo GetMskInputDataOp12Error
    p = 1

    mskInData.op12.KI = CByte(Left$(line, 5))
    p = p + 5
    mskInData.op12.NSW = CInt(Mid$(line, p, 5))
    p = p + 5
    mskInData.op12.N = CInt(Mid$(line, p, 5))
    If DefinitionInputData.MskMaxPlotNum < mskInData.op12.N Then
      mskInData.op12.N = DefinitionInputData.MskMaxPlotNum  '2048を入れる
    End If

    GetMskInputDataOp12 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp12Error:

  End Function

  ''' <summary>オプションナンバーOp13のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp13(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    Dim index As Integer                                          '     x=配列番号
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp13 = False
    On Error GoTo GetMskInputDataOp13Error

    ' Appends one element per line. LL sits in 1-5, and a negative LL drops the new element. LT
    ' sits in 6-10, LP in 11-15, LNSW in 16-20, and LLL in 21-25, capped at MskMaxPlotNum. Both
    ' outcomes end the option, so one option-13 card carries one entry.
    index = mskInData.op13.Length

    'md(Run-time error 9 in msk.rar)
    ReDim Preserve mskInData.op13(index)

    With mskInData.op13(index)
      p = 1

      .LL = CShort(Left$(line, 5))
      If .LL < 0 Then
        ReDim Preserve mskInData.op13(index - 1)
        DefinitionInputData.isOptionCard = True
        Exit Function
      End If
      p = p + 5
      .LT = CByte(Mid$(line, p, 5))
      p = p + 5
      .LP = CByte(Mid$(line, p, 5))
      If .LP < 0 Then
        .LP = 0
      End If
      p = p + 5
      .LNSW = CInt(Mid$(line, p, 5))
      p = p + 5
      .LLL = CInt(Mid$(line, p, 5))
      If DefinitionInputData.MskMaxPlotNum < .LLL Then
        '2048を入れる
        .LLL = DefinitionInputData.MskMaxPlotNum
      End If
    End With

    GetMskInputDataOp13 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp13Error:

  End Function

  ''' <summary>オプションナンバーOp14のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp14(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp14 = False
    On Error GoTo GetMskInputDataOp14Error
    p = 1

    ' The fields are NSKIP 1-5 and NN 6-10, with NN capped at MskMaxPlotNum; this one line ends
    ' the option.
    mskInData.op14.NSKIP = CInt(Left$(line, 5))
    p = p + 5
    mskInData.op14.NN = CInt(Mid$(line, p, 5))
    If DefinitionInputData.MskMaxPlotNum < mskInData.op14.NN Then mskInData.op14.NN = DefinitionInputData.MskMaxPlotNum

    GetMskInputDataOp14 = True
    DefinitionInputData.isOptionCard = True

GetMskInputDataOp14Error:

  End Function

  ''' <summary>オプションナンバーOp15のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp15(ByRef mskInData As MSKInputData, ByVal line As String) As Boolean

    Dim index As Integer                                          '     x=配列番号
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp15 = False
    On Error GoTo GetMskInputDataOp15Error

    ' Appends one element per line. A negative LIN (1-5) or LOUT (11-15) drops the element and
    ' ends the option with True, before the sort. Otherwise LINT 6-10, LOTP 16-20, KP 21-25 and
    ' DFA 26-35 are required, and IDAMP is the rest of the line.
    index = mskInData.op15.Length
    ReDim Preserve mskInData.op15(index)

    With mskInData.op15(index)
      p = 1

      .LIN = CShort(Left$(line, 5))
      If .LIN < 0 Then
        ReDim Preserve mskInData.op15(index - 1)
        DefinitionInputData.isOptionCard = True
        Return True
      End If
      p = p + 5
      .LINT = CByte(Mid$(line, p, 5))
      p = p + 5
      .LOUT = CShort(Mid$(line, p, 5))
      If .LOUT < 0 Then
        ReDim Preserve mskInData.op15(index - 1)
        DefinitionInputData.isOptionCard = True
        Return True
      End If
      p = p + 5
      .LOTP = CByte(Mid$(line, p, 5))
      p = p + 5
      .KP = CByte(Mid$(line, p, 5))
      p = p + 5
      .DFA = CSng(Mid$(line, p, 10))

      ' The sort after this block covers elements 1 through index and runs after every appended
      ' line, so the array stays ordered as lines arrive. Tuples compare item by item: (LOTP,
      ' LOUT, LINT) = (1, 9, 9) sorts before (2, 1, 1), and (1, 3, 5) before (1, 4, 0).
      GetMskInputDataOp15 = True
      DefinitionInputData.isOptionCard = True
      p = p + 10
      .IDAMP = Trim$(Mid$(line, p))
    End With
    ' Entries 1.. are kept in the editor's order: LOTP, LOUT, LINT.
    System.Array.Sort(mskInData.op15, 1, index, Comparer(Of MskOption15).Create(Function(a, b) (a.LOTP, a.LOUT, a.LINT).CompareTo((b.LOTP, b.LOUT, b.LINT))))

GetMskInputDataOp15Error:

  End Function

  ''' <summary>オプションナンバーOp16(or21)のデータ読込</summary>
  ''' <param name="mskInData">入力データ</param>
  ''' <param name="line">1行のデータ</param>
  ''' <param name="lineNo">行数</param>
  ''' <remarks></remarks>
  Private Function GetMskInputDataOp16(ByRef mskInData As MSKInputData, ByVal line As String, ByRef lineNo As Integer) As Boolean

    ' Option 16 always takes exactly two lines: lineNo 1 moves to 2, and lineNo 2 ends the option,
    ' whatever either line holds. A blank line adds nothing, and a negative LLL appends an element
    ' and then drops it. Otherwise the element gets LLL 1-5, LLGS 6-10, LLPCH 11-15, LLPL 16-20,
    ' LNV 21-25, SK 26-35 and ID (rest). The result is True unless a conversion fails.
    Dim index As Integer                                          '     x=配列番号
    Dim p As Integer                                              'データ開始位置(DATA_STARTING_POINT)

    GetMskInputDataOp16 = False
    On Error GoTo GetMskInputDataOp16Error
    If Trim$(line) = vbNullString Then
    Else
      index = mskInData.op16.Length
      ReDim Preserve mskInData.op16(index)

      With mskInData.op16(index)
        p = 1

        .LLL = CShort(Left$(line, 5))
        If .LLL < 0 Then
          ReDim Preserve mskInData.op16(index - 1)
        Else
          p = p + 5
          .LLGS = CByte(Mid$(line, p, 5))
          p = p + 5
          .LLPCH = CByte(Mid$(line, p, 5))
          p = p + 5
          .LLPL = CByte(Mid$(line, p, 5))
          p = p + 5
          .LNV = CInt(Mid$(line, p, 5))
          p = p + 5
          .SK = CSng(Mid$(line, p, 10))
          GetMskInputDataOp16 = True
          p = p + 10
          .ID = Trim$(Mid$(line, p))
        End If
      End With
    End If

    Select Case lineNo
      Case 1
        lineNo += 1
      Case 2
        DefinitionInputData.isOptionCard = True
    End Select

    Return True

GetMskInputDataOp16Error:

  End Function

  ''' <summary>MSKのデータ入力形式を，MS3に変換する．</summary>
  ''' <param name="mskData"></param>
  ''' <param name="ms3Data"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3(ByVal mskData As MSKInputData, ByRef ms3Data As MS3InputData)
    ' Each option is converted in turn into the text fields of MS3InputData, and options 17, 18
    ' and 19 share the converter used for option 5.
    ConvertDataMskToMs3_Init(mskData.init, ms3Data.init)
    ConvertDataMskToMs3_Op01(mskData.op01, ms3Data.op01)
    ConvertDataMskToMs3_Op02(mskData.op02, ms3Data.op02)
    ConvertDataMskToMs3_Op03(mskData.op03, ms3Data.op03)
    ConvertDataMskToMs3_Op04(mskData.op04, ms3Data.op04)
    ConvertDataMskToMs3_Op05171819(mskData.op05, ms3Data.op05)
    ConvertDataMskToMs3_Op08(mskData.op08, ms3Data.op08)
    ConvertDataMskToMs3_Op09(mskData.op09, ms3Data.op09)
    ConvertDataMskToMs3_Op15(mskData.op15, ms3Data.op15)
    ' op02.ML is passed on so that SetDefault can fill the odd slots of op16op21.
    ConvertDataMskToMs3_Op16(mskData.op16, ms3Data.op16op21, mskData.op02.ML)
    ConvertDataMskToMs3_Op05171819(mskData.op17, ms3Data.op17)
    ConvertDataMskToMs3_Op05171819(mskData.op18, ms3Data.op18)
    ConvertDataMskToMs3_Op05171819(mskData.op19, ms3Data.op19)

    ' Initialize runs only after every converter has read from mskData.
    mskData.Initialize()
  End Sub
  ''' <summary>MSKのデータ入力形式(init)を，MS3に変換する．</summary>
  ''' <param name="mskInit"></param>
  ''' <param name="ms3Init"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Init(ByVal mskInit As MskInitial, ByRef ms3Init As InitializationCard)
    ms3Init.MAMAX = CStr(mskInit.MAMAX)
  End Sub

  ''' <summary>MSKのデータ入力形式(Op01)を，MS3に変換する．</summary>
  ''' <param name="mskOp01"></param>
  ''' <param name="ms3Op01"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op01(ByVal mskOp01 As MskOption01, ByRef ms3Op01 As Option01)
    ' Numbers become text through CStr. The wave-file fields go into InWave(1), whose flag is set
    ' to DefFlg1.
    ms3Op01.NV = CStr(mskOp01.NV)
    ms3Op01.MA = CStr(mskOp01.MA)
    ms3Op01.DT = CStr(mskOp01.DT)
    ms3Op01.FMAX = CStr(mskOp01.FMAX)
    ms3Op01.TITLE = mskOp01.TITLE
    With ms3Op01.InWave(1)
      .INWFLG = CStr(DefinitionInputData.DefFlg1)
      .FNAME = mskOp01.FNAME
      .XF = CStr(mskOp01.XF)
      .XMAX = CStr(mskOp01.XMAX)
      .NSKIP = CStr(mskOp01.NSKIP)
      .FMT = mskOp01.FMT
    End With
  End Sub

  ''' <summary>MSKのデータ入力形式(Op02)を，MS3に変換する．</summary>
  ''' <param name="mskOp02"></param>
  ''' <param name="ms3Op02"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op02(ByVal mskOp02 As MskOption02, ByRef ms3Op02 As Option02)
    Dim i As Integer
    ' The loop below reads ML back from this text through CInt, so it must be stored first.
    ms3Op02.ML = CStr(mskOp02.ML)
    ms3Op02.RedimPreserve()
    ms3Op02.IDNT = mskOp02.IDNT
    For i = 1 To CInt(ms3Op02.ML)
      With ms3Op02.Layer(i)
        .Initialize()
        .K = CStr(mskOp02.LAYER(i).K)
        .JCARV0 = CStr(mskOp02.LAYER(i).JCARV0)
        .HL = CStr(mskOp02.LAYER(i).HL)
        .W = CStr(mskOp02.LAYER(i).W)
        ' GMOD is always written as 0, whatever the file held.
        .GMOD = CStr(0)
        .VS = CStr(mskOp02.LAYER(i).VS)
        ' POM is derived from VS and the assumed ratio DefinitionInputData.AssumpPO.
        .POM = CStr(CalcVpFromVs(CSng(.VS), DefinitionInputData.AssumpPO))
        .B = CStr(mskOp02.LAYER(i).B)
      End With
    Next   'i
    ' A JCARV0 of -1 is turned into 0 only on the last layer.
    If CDbl(ms3Op02.Layer(CInt(ms3Op02.ML)).JCARV0) = -1 Then
      ms3Op02.Layer(CInt(ms3Op02.ML)).JCARV0 = CStr(0)
    End If
  End Sub
  ''' <summary>
  ''' Vp = Vs * sqrt(2(1 - po) / (1 - 2po)). With po = 0.45 the factor is sqrt(1.1 / 0.1) =
  ''' sqrt(11), about 3.317, so vs = 200 gives about 663.3.
  ''' </summary>
  Private Function CalcVpFromVs(ByVal vs As Single, ByVal po As Single) As Single

    CalcVpFromVs = vs * System.Math.Sqrt(2 * (1 - po) / (1 - 2 * po))

  End Function

  ''' <summary>MSKのデータ入力形式(Op03)を，MS3に変換する．</summary>
  ''' <param name="mskOp03"></param>
  ''' <param name="ms3Op03"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op03(ByVal mskOp03 As MskOption03, ByRef ms3Op03 As Option03)
    ms3Op03.IN_ = CStr(mskOp03.IN_)
    ms3Op03.INT_ = CStr(mskOp03.INT_)
  End Sub

  ''' <summary>MSKのデータ入力形式(Op04)を，MS3に変換する．</summary>
  ''' <param name="mskOp04"></param>
  ''' <param name="ms3Op04"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op04(ByVal mskOp04 As MskOption04, ByRef ms3Op04 As Option04)
    ms3Op04.KS = CStr(mskOp04.KS)
    ms3Op04.ITMAX = CStr(mskOp04.ITMAX)
    ms3Op04.ERR = CStr(mskOp04.ERR)
    ms3Op04.PRMUL = CStr(mskOp04.PRMUL)
  End Sub

  ''' <summary>MSKのデータ入力形式(Op05,17,18,19)を，MS3に変換する．</summary>
  ''' <param name="mskOp05171819"></param>
  ''' <param name="ms3Op05171819"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op05171819(ByVal mskOp05171819() As MskOption05171819, ByRef ms3Op05171819() As Option05171819)
    'i=マトリクスの行番号
    'j=マトリクスの列番号
    Dim i As Integer
    Dim j As Integer
    ' Element 0, the parse buffer, is not copied. Each element from 1 gives its first MAXDAT
    ' entries as text, and an empty LIN or LINT becomes "0" in KIJUNL or KIJUNT.
    For i = 1 To mskOp05171819.Length - 1
      mskOp05171819(i).RedimPreserve()
      With ms3Op05171819(i)
        .MAXDAT = CStr(mskOp05171819(i).MAXDAT)
        .KIJUNL = mskOp05171819(i).LIN
        .KIJUNT = mskOp05171819(i).LINT
        If .KIJUNL = "" Then .KIJUNL = "0"
        If .KIJUNT = "" Then .KIJUNT = "0"
        .RedimPreserve()
        For j = 1 To CInt(.MAXDAT)
          .LL5(j) = mskOp05171819(i).LL5(j).ToString
          .LT5(j) = mskOp05171819(i).LT5(j).ToString
          .LP5(j) = mskOp05171819(i).LP5(j).ToString
        Next
      End With
    Next
  End Sub

  ''' <summary>MSKのデータ入力形式(Op08)を，MS3に変換する．</summary>
  ''' <param name="mskOp08"></param>
  ''' <param name="ms3Op08"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op08(ByVal mskOp08 As MskOption08, ByRef ms3Op08 As Option08)
    ' Each curve's four arrays are copied for indexes 1 to NV1, which card 3 also stored as NV2;
    ' INTERP and MEXTR get DefFlg0.
    Dim i As Integer
    Dim j As Integer
    ms3Op08.NSOILT = CStr(mskOp08.NSOILT)
    ms3Op08.RedimPreserve()
    ms3Op08.DTITLE = mskOp08.DTITLE
    For i = 1 To CInt(ms3Op08.NSOILT)
      With ms3Op08.Curve(i)
        .NV1 = CStr(mskOp08.CURVE(i).NV1)
        .ID1 = mskOp08.CURVE(i).ID1
        .INTERP = CStr(DefinitionInputData.DefFlg0)
        .MEXTR = CStr(DefinitionInputData.DefFlg0)
        .NV2 = CStr(mskOp08.CURVE(i).NV2)
        .ID2 = mskOp08.CURVE(i).ID2
        .RedimPreserve()
        For j = 1 To CInt(.NV1)
          .X1(j) = CStr(mskOp08.CURVE(i).X1(j))
          .Y1(j) = CStr(mskOp08.CURVE(i).Y1(j))
          .X2(j) = CStr(mskOp08.CURVE(i).X2(j))
          .Y2(j) = CStr(mskOp08.CURVE(i).Y2(j))
        Next
      End With
    Next
  End Sub

  ''' <summary>MSKのデータ入力形式(Op09)を，MS3に変換する．</summary>
  ''' <param name="mskOp09"></param>
  ''' <param name="ms3Op09"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op09(ByVal mskOp09() As MskOption09, ByRef ms3Op09() As Option09)
    Dim MsKA As Byte(,) = New Byte(,) { _
    {0, 1, 1, 0, 0, 1, 1}, _
    {1, 0, 1, 0, 1, 0, 1}, _
    {0, 0, 0, 1, 1, 1, 1}}
    Dim i As Integer
    Dim j As Integer
    ' ms3Op09 is given the same length as the MSK array so indexes match one to one, and element 0
    ' is not filled.
    ReDim ms3Op09(mskOp09.Length - 1)
    For i = 1 To mskOp09.Length - 1
      With ms3Op09(i)
        .LL1 = CStr(mskOp09(i).LL1)
        .LT1 = CStr(mskOp09(i).LT1)
        .ND = CStr(mskOp09(i).ND)
        ' When KP is 1, KA, KV and KD come from rows 0, 1 and 2 of MsKA in the column given by
        ' KAV, so KAV must lie in 0 to 6. For any other KP, those three fields are not set here.
        If mskOp09(i).KP = 1 Then
          .KA = CStr(MsKA(0, mskOp09(i).KAV))
          .KV = CStr(MsKA(1, mskOp09(i).KAV))
          .KD = CStr(MsKA(2, mskOp09(i).KAV))
        End If
        .N = CStr(mskOp09(i).N)
        .T1 = CStr(mskOp09(i).T1)
        .TN = CStr(mskOp09(i).TN)
        mskOp09(i).RedimPreserve()
        .RedimPreserve()
        For j = 1 To CInt(.ND)
          .ZLD(j) = CStr(mskOp09(i).ZLD(j))
        Next
      End With
    Next
  End Sub

  ''' <summary>MSKのデータ入力形式(Op15)を，MS3に変換する．</summary>
  ''' <param name="mskOp15"></param>
  ''' <param name="ms3Op15"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op15(ByVal mskOp15() As MskOption15, ByRef ms3Op15() As Option15)
    Dim i As Integer
    Dim mskOp15Kp As Byte() = New Byte() {0, 0, 1, 1}
    ' ms3Op15 gets the MSK array's length so indexes match, and element 0 is not filled.
    ReDim ms3Op15(mskOp15.Length - 1)
    For i = 1 To mskOp15.Length - 1
      With ms3Op15(i)
        .LIN = CStr(mskOp15(i).LIN)
        .LINT = CStr(mskOp15(i).LINT)
        .LOUT = CStr(mskOp15(i).LOUT)
        .LOTP = CStr(mskOp15(i).LOTP)
        ' KP is used as an index into mskOp15Kp, so only KP values 0 to 3 can be converted.
        .KP = CStr(mskOp15Kp(mskOp15(i).KP))
        .DFA = CStr(mskOp15(i).DFA)
        .IDAMP = mskOp15(i).IDAMP
      End With
    Next   'i
  End Sub

  ''' <summary>MSKのデータ入力形式(Op16,21)を，MS3に変換する．</summary>
  ''' <param name="mskOp16"></param>
  ''' <param name="ms3Op16"></param>
  ''' <remarks></remarks>
  Friend Sub ConvertDataMskToMs3_Op16(ByVal mskOp16() As MskOption16, ByRef ms3Op16() As Option1621, ByVal ml As Integer)
    Dim i As Integer
    Dim index As Integer
    Dim j As Integer
    For i = 1 To mskOp16.Length - 1
      ' Each MSK entry goes to slot (LLGS + 1) * 2, so LLGS 0 goes to slot 2 and LLGS 1 goes to
      ' slot 4.
      index = (mskOp16(i).LLGS + 1) * 2
      With ms3Op16(index)
        ' MAXDAT is kept as text and incremented through CDbl, counting the entries each slot has
        ' received so far.
        .MAXDAT = CStr(CDbl(.MAXDAT) + 1)
        .KEYMAX = CStr(2)
        .RedimPreserve()
        .LLL(CInt(.MAXDAT)) = CStr(mskOp16(i).LLL)
        .LLGS(CInt(.MAXDAT)) = CStr(mskOp16(i).LLGS)
        ' Only LLL is sorted. This keeps each entry's fields together because every entry in a
        ' slot has the same LLGS. The comparer works on the numbers, so "9" sorts before "10", the
        ' reverse of plain string order.
        System.Array.Sort(.LLL, 1, CInt(.MAXDAT), Comparer(Of String).Create(Function(a, b) CInt(a).CompareTo(CInt(b))))
      End With
    Next   'i
    ' The odd slots get SetDefault with ml and j \ 2, which is 0 for slot 1 and 1 for slot 3.
    For j = 1 To 4
      If j Mod 2 = 1 Then
        ms3Op16(j).SetDefault(ml, CByte(j \ 2))
      End If
    Next   'j

  End Sub


End Module
