' Edits the general wave settings, up to three input-wave rows and four filter frequencies, and
' writes them into DefinitionInputData.inputData when OK is pressed. Each wave row's controls are
' found by a name prefix plus a row number from 1 to 3, and Load attaches one shared handler per
' control kind, so every handler first recovers its row from the sender. Each edit recomputes
' whether that row's chart button and the OK button may be enabled, through CheckForShowWaveChart
' and CheckAllInput. ShowDataOp01Op03 loads stored values into the controls when the form opens.
' SetDataOp01Op03 copies them back only after ButtonOK_Click's filter checks pass. The chart
' button reads the wave through the native READWAVE routine before showing it.
Imports System.Runtime.InteropServices


Public Class InputDataOp01Op03

    ''' <summary>
    ''' Every argument is passed by reference. The two strings use VBByRefStr, so the native side
    ''' gets a writable ANSI buffer whose contents are copied back. wave receives the address of a
    ''' single Single, so callers pass the first element of the array to be filled. The caller
    ''' treats a return value of 0 as success.
    ''' </summary>
    <DllImport("readwave.dll", EntryPoint:="READWAVE", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function READWAVE(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef fname As String, _
                                    ByRef nv As Integer, _
                                    ByRef xf As Single, _
                                    ByRef xmax As Single, _
                                    ByRef nskip As Integer, _
                                    <MarshalAs(UnmanagedType.VBByRefStr)> ByRef fmt As String, _
                                    ByRef wave As Single) As Integer
    End Function

    ''' <summary>
    ''' Rows are disabled before the handlers are attached. Stored rows are then re-enabled as
    ''' ShowDataOp01Op03 checks their boxes, which fires CheckINWFLG_CheckedChanged.
    ''' </summary>
    Private Sub InputDataOp01Op03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = My.Resources.frmTextOp01Op03


        Dim i As Integer
        ' コンパイル後にインデックスを参照できるようにプログラムであらかじめ設定する。

        For i = 1 To 3
            ChangeEnabledByINWFLG(i, False)

            ' One handler serves all three rows. Each handler passes the sender and its name
            ' prefix to GetIndexFromControl to get back the row number.
            AddHandler CheckINWFLG(i).CheckedChanged, AddressOf CheckINWFLG_CheckedChanged
            AddHandler ButtonRefFNAME(i).Click, AddressOf ButtonRefFNAME_Click
            AddHandler ButtonShowWaveData(i).Click, AddressOf ButtonShowWaveData_Click
            AddHandler ButtonShowWaveChart(i).Click, AddressOf ButtonShowWaveChart_Click

            AddHandler TextXF(i).TextChanged, AddressOf TextXF_TextChanged
            AddHandler TextXMAX(i).TextChanged, AddressOf TextXMAX_TextChanged
            AddHandler TextNSKIP(i).TextChanged, AddressOf TextNSKIP_TextChanged
            AddHandler TextFMT(i).TextChanged, AddressOf TextFMT_TextChanged
        Next


        ' An empty stored IN_ marks a form that was never confirmed. OK stays disabled while
        ' TextIN is blank, and SetDataOp01Op03 stores its trimmed text, so a confirmed form always
        ' leaves IN_ non-empty.
        If (DefinitionInputData.inputData.op03.IN_ = String.Empty) Then
            ' 一度もOPTION01:OPTION03が設定されていない場合

            ' OPTION02:ML 書き込み
            If (CType(DefinitionInputData.inputData.op02.ML, Short) <> 0) Then  ' MLが0以外の時       
                ' IN is prefilled with ML only when ML converts to a nonzero Short.
                TextIN.Text = DefinitionInputData.inputData.op02.ML
            End If

            ' デフォルト監視地点番号
            RadioINT0.Checked = True

            ' Required fields start blank, so OK stays off until CheckAllInput passes.
            ButtonOK.Enabled = False

        Else
            ' 一度でもOPTION01:OPTION03が設定されている場合
            ShowDataOp01Op03(DefinitionInputData.inputData)
            ' Stored data already passed CheckAllInput when it was saved, so focus goes straight
            ' to OK.
            ButtonOK.Select()
        End If


    End Sub

    ' OPTION01　入力画面
    Private Sub TextIN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextIN.TextChanged

        ' IN is capped at ML. With ML "5", typing "7" resets the text to "5". That raises this
        ' handler again, and the second pass finds nothing to cap. Val of a blank or non-numeric
        ' text is 0, so such text is never capped.
        If Val(DefinitionInputData.inputData.op02.ML) < Val(TextIN.Text) Then
            TextIN.Text = DefinitionInputData.inputData.op02.ML
        End If


        ButtonOK.Enabled = CheckAllInput()
    End Sub

    Private Sub TextNV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextNV.TextChanged

        ComboMA.Items.Clear()

        Dim i As Integer

        ' MA choices are the powers of two from 2 up to MaxMaNum that are not below NV. With
        ' MaxMaNum 1024 and NV 300, the list is 512 and 1024.
        For i = 1 To Math.Log(DefinitionInputData.MaxMaNum, 2)

            If 2 ^ i >= Val(TextNV.Text) Then
                ComboMA.Items.Add((2 ^ i).ToString)
            End If

        Next
        Dim j As Integer
        ' Only checked rows get their chart button recomputed, because an unchecked row's chart
        ' button must stay disabled.
        For j = 1 To 3
            If CheckINWFLG(j).Checked Then


                ButtonShowWaveChart(j).Enabled = CheckForShowWaveChart(j)

            Else
                Continue For
            End If
        Next
        ButtonOK.Enabled = CheckAllInput()
    End Sub

    Private Sub ComboMA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboMA.TextChanged

        ButtonOK.Enabled = CheckAllInput()
    End Sub

    Private Sub TextDT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDT.TextChanged

        Dim i As Integer
        For i = 1 To 3
            If CheckINWFLG(i).Checked Then

                ButtonShowWaveChart(i).Enabled = CheckForShowWaveChart(i)

            Else
                Continue For

            End If

        Next

        ButtonOK.Enabled = CheckAllInput()
    End Sub

    Private Sub TextFMAX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFMAX.TextChanged

        ButtonOK.Enabled = CheckAllInput()
    End Sub

    ' OPTION03　入力画面
    Private Sub CheckINWFLG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Checking or unchecking a row enables or disables all of that row's controls together.
        Dim index As Integer = GetIndexFromControl(sender, "CheckINWFLG")
        Dim isChecked As Boolean = CheckINWFLG(index).Checked

        ChangeEnabledByINWFLG(index, isChecked)

    End Sub

    Private Sub ButtonRefFNAME_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim result As Boolean = True

        Dim index As Integer = GetIndexFromControl(sender, "ButtonRefFNAME")

        ' The text box's Text property is passed ByRef, so when OpenWaveFile assigns the chosen
        ' path, Visual Basic copies it back into the text box. The return value needs no further
        ' handling.
        Select Case OpenWaveFile(TextFNAME(index).Text)
            Case False
            Case result
                ' do nothing
        End Select

    End Sub

    Private Sub ButtonShowWaveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer = GetIndexFromControl(sender, "ButtonShowWaveData")
        Dim fileName As String = TextFNAME(index).Text.Trim()

        ' The file is checked relative to the current input data file before the text dialog
        ' opens.
        If Not CheckWaveFile(fileName, DefinitionInputData.inputDataFile) Then
            ShowErrorMessageBox(My.Resources.errMsgOp01FNAME)
            Exit Sub
        End If

        With DialogWaveText
            ' The dialog gets the resolved path, while the row keeps the name as typed.
            .waveFile = WavePath(fileName)
            .waveNo = index
            .ShowDialog(Me)
        End With

    End Sub

    Private Sub ButtonShowWaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer = GetIndexFromControl(sender, "ButtonShowWaveChart")

        ' The chart is refused when NSKIP or FMT is blank.
        If TextNSKIP(index).Text.Trim() = Nothing Or TextFMT(index).Text.Trim() = Nothing Then
            ShowErrorMessageBox(My.Resources.errMsgOp01WaveChart)
            Exit Sub
        End If

        ' グラフ用表示
        Dim waveFile As String = TextFNAME(index).Text.Trim()

        If Not CheckWaveFile(waveFile, DefinitionInputData.inputDataFile) Then
            ShowErrorMessageBox(My.Resources.errMsgOp01FNAME)
            Exit Sub
        End If


        Dim wvFile As String = WavePath(waveFile)        ' ファイル名
        ' The array runs from index 0 to nv. READWAVE writes from wvdata(1) on, so nv values fill
        ' indices 1 to nv exactly, and index 0 stays 0.
        Dim nv As Integer = TextNV.Text       ' 波形データの個数

        Dim xf As Single = 0   ' 始時刻
        ' A blank XF or XMAX is passed to READWAVE as 0.
        If TextXF(index).Text.Trim() <> Nothing Then
            xf = CType(TextXF(index).Text, Single)
        End If

        Dim xmax As Single = 0 ' 終時刻
        If TextXMAX(index).Text.Trim() <> Nothing Then
            xmax = CType(TextXMAX(index).Text, Single)
        End If

        Dim nskip As Integer = TextNSKIP(index).Text ' 読み込む波形数
        Dim fmt As String = TextFMT(index).Text.Trim()     ' 波形データを読み込むときのフォーマット

        ' 配列
        Dim wvdata(nv) As Single
        ' 戻り値
        Dim cd As Integer = READWAVE(wvFile, nv, xf, xmax, nskip, fmt, wvdata(1))

        ' Any nonzero code from READWAVE ends the action with an error message, and no chart is
        ' shown.
        If cd <> 0 Then
            ' ファイルが見つからなかった場合はエラーメッセージ表示して終了
            ShowErrorMessageBox(My.Resources.errMsgWaveChart)
            Exit Sub
        End If


        ' チャート表示
        With DialogWaveChart
            ' The chart receives the whole array, including the unused index 0, the sampling step
            ' from DT and the file name as typed.
            .wvData = wvdata
            .DT = CType(TextDT.Text, Single)
            .wvFile = waveFile
            .ShowDialog(Me)
        End With

    End Sub

    Private Sub TextXF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer = GetIndexFromControl(sender, "TextXF")
        Dim Value As String = TextXF(index).Text.Trim()

        ' XF and XMAX exclude each other. A nonzero XF such as "1.5" disables XMAX. Clearing XF,
        ' or setting it to 0, re-enables XMAX.
        If Value = Nothing OrElse Val(Value) = 0 Then
            TextXMAX(index).Enabled = True
        Else
            TextXMAX(index).Enabled = False
        End If


        ButtonShowWaveChart(index).Enabled = CheckForShowWaveChart(index)

        ButtonOK.Enabled = CheckAllInput()
    End Sub

    Private Sub TextXMAX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer = GetIndexFromControl(sender, "TextXMAX")
        Dim Value As String = TextXMAX(index).Text.Trim()

        If Value = Nothing OrElse Val(Value) = 0 Then
            TextXF(index).Enabled = True
        Else
            ' A nonzero XMAX disables XF only when XF holds no nonzero value, so an XF typed
            ' earlier stays editable.
            If (TextXF(index).Text.Trim() Is Nothing) Or Val(TextXF(index).Text) = 0 Then
                TextXF(index).Enabled = False
            End If
        End If


        ButtonShowWaveChart(index).Enabled = CheckForShowWaveChart(index)

        ButtonOK.Enabled = CheckAllInput()
    End Sub

    Private Sub TextNSKIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer = GetIndexFromControl(sender, "TextNSKIP")

        ButtonShowWaveChart(index).Enabled = CheckForShowWaveChart(index)

        ButtonOK.Enabled = CheckAllInput()
    End Sub

    Private Sub TextFMT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer = GetIndexFromControl(sender, "TextFMT")

        ButtonShowWaveChart(index).Enabled = CheckForShowWaveChart(index)

        ButtonOK.Enabled = CheckAllInput()
    End Sub

    ' OK ボタン
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        'Check Filter
        Dim val_check As Integer = 0
        ' Each filter starts at its own sentinel for "not entered". The sentinels rise from f1 to
        ' f4, so a blank box never breaks the ordering checks below.
        Dim fl_f1 As Single = 9999
        Dim fl_f2 As Single = 99999
        Dim fl_f3 As Single = 999999
        Dim fl_f4 As Single = 9999999

        ' And does not short-circuit, so TryParse runs even on a blank box. It overwrites the
        ' sentinel with 0, and val_check is set only for non-blank text that fails to parse.
        If Not (TextBox_f1.Text = String.Empty) And Single.TryParse(TextBox_f1.Text, fl_f1) = False Then
            val_check = 1
        End If

        If Not (TextBox_f2.Text = String.Empty) And Single.TryParse(TextBox_f2.Text, fl_f2) = False Then
            val_check = 1
        End If

        If Not (TextBox_f3.Text = String.Empty) And Single.TryParse(TextBox_f3.Text, fl_f3) = False Then
            val_check = 1
        End If

        If Not (TextBox_f4.Text = String.Empty) And Single.TryParse(TextBox_f4.Text, fl_f4) = False Then
            val_check = 1
        End If

        ' These lines restore the sentinels that TryParse replaced with 0 for blank boxes.
        If TextBox_f1.Text = String.Empty Then
            fl_f1 = 9999
        End If
        If TextBox_f2.Text = String.Empty Then
            fl_f2 = 99999
        End If
        If TextBox_f3.Text = String.Empty Then
            fl_f3 = 999999
        End If
        If TextBox_f4.Text = String.Empty Then
            fl_f4 = 9999999
        End If

        ' A nonzero val_check means some non-blank filter text is not a number. No data is saved.
        If val_check Then
            MessageBox.Show(My.Resources.errMsgFilter2)
            Exit Sub
        End If

        ' Each entered value must not exceed any later one. With f1 = 5, f2 blank (99999) and f3 =
        ' 2, the test 5 > 2 rejects the input. A value equal to its own sentinel is treated as not
        ' entered.
        If fl_f1 <> 9999 Then
            If fl_f1 > fl_f2 Or fl_f1 > fl_f3 Or fl_f1 > fl_f4 Then
                MessageBox.Show(My.Resources.errMsgFilter)
                Exit Sub
            End If
        End If

        If fl_f2 <> 99999 Then
            If fl_f2 > fl_f3 Or fl_f2 > fl_f4 Then
                MessageBox.Show(My.Resources.errMsgFilter)
                Exit Sub
            End If
        End If

        If fl_f3 <> 999999 Then
            If fl_f3 > fl_f4 Then
                MessageBox.Show(My.Resources.errMsgFilter)
                Exit Sub
            End If
        End If

        ' The data is written first. Options 01, 03 and 30 are then recorded as set, and the main
        ' window is marked as edited before this form closes.
        SetDataOp01Op03(DefinitionInputData.inputData)
        AddOptionNo(DefinitionInputData.setOption, opNo01)
        AddOptionNo(DefinitionInputData.setOption, opNo03)
        AddOptionNo(DefinitionInputData.setOption, opNo30)
        MS3DMain.isEdited = True
        MS3DMain.SetFormMSMainText(MS3DMain.isEdited)

        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Function RadioINT(ByVal index As Integer) As RadioButton
        ' Controls are looked up in Me.Controls by name at run time, so the designer names must be
        ' the prefix followed by the row or choice number.
        Return CType(Me.Controls("RadioINT" & index.ToString), RadioButton)
    End Function

    Private Function CheckINWFLG(ByVal index As Integer) As CheckBox
        Return CType(Me.Controls("CheckINWFLG" & index.ToString), CheckBox)
    End Function

    Private Function TextFNAME(ByVal index As Integer) As TextBox
        Return CType(Me.Controls("TextFNAME" & index.ToString), TextBox)
    End Function

    Private Function TextXF(ByVal index As Integer) As TextBox
        Return CType(Me.Controls("TextXF" & index.ToString), TextBox)
    End Function

    Private Function TextXMAX(ByVal index As Integer) As TextBox
        Return CType(Me.Controls("TextXMAX" & index.ToString), TextBox)
    End Function

    Friend Function TextNSKIP(ByVal index As Integer) As TextBox
        Return CType(Me.Controls("TextNSKIP" & index.ToString), TextBox)
    End Function

    Friend Function TextFMT(ByVal index As Integer) As TextBox
        Return CType(Me.Controls("TextFMT" & index.ToString), TextBox)
    End Function

    Private Function ButtonRefFNAME(ByVal index As Integer) As Button
        Return CType(Me.Controls("ButtonRefFNAME" & index.ToString), Button)
    End Function

    Private Function ButtonShowWaveData(ByVal index As Integer) As Button
        Return CType(Me.Controls("ButtonShowWaveData" & index.ToString), Button)
    End Function

    Private Function ButtonShowWaveChart(ByVal index As Integer) As Button
        Return CType(Me.Controls("ButtonShowWaveChart" & index.ToString), Button)
    End Function

    ''' <summary>
    ''' A relative name is taken against the input file's folder, as CheckWaveFile does (on
    ''' Windows the file dialog had made that folder the current one).
    ''' </summary>
    Private Function WavePath(ByVal waveFile As String) As String
        ' A rooted name, or the absence of an input data file, returns the name unchanged.
        ' Otherwise, "w1.txt" with input file "dir\run.inp" becomes "dir\w1.txt".
        If DefinitionInputData.inputDataFile = Nothing OrElse IO.Path.IsPathRooted(waveFile) Then Return waveFile
        Return IO.Path.Combine(IO.Path.GetDirectoryName(DefinitionInputData.inputDataFile), waveFile)
    End Function

    Private Function CheckForShowWaveChart(ByVal index As Integer) As Boolean
        ' A chart needs a time range, so XF and XMAX both evaluating to 0 blocks it. Blank text
        ' counts as 0 through Val.
        If Val(TextXF(index).Text) = 0 AndAlso Val(TextXMAX(index).Text) = 0 Then
            Return False
        End If
        ' A chart also needs the shared NV and DT and the row's NSKIP and FMT to be non-blank.
        If TextNV.Text.Trim() = Nothing OrElse TextDT.Text.Trim = Nothing OrElse TextNSKIP(index).Text.Trim() = Nothing OrElse TextFMT(index).Text.Trim() = Nothing Then
            Return False
        End If

        Return True

    End Function

    Private Function CheckAllInput() As Boolean
        ' The five general fields must all be non-blank.
        If (TextIN.Text.Trim() = Nothing) Then
            Return False
        End If
        If (TextNV.Text.Trim() = Nothing) Then
            Return False
        End If
        If ComboMA.Text.Trim() = Nothing Then
            Return False
        End If
        If (TextDT.Text.Trim() = Nothing) Then
            Return False
        End If
        If (TextFMAX.Text.Trim() = Nothing) Then
            Return False
        End If

        Dim j As Integer = 0
        Dim i As Integer
        ' Each checked row needs FNAME, NSKIP, FMT, and at least one of XF or XMAX. Unchecked rows
        ' are ignored, and j counts the checked ones.
        For i = 1 To 3
            If CheckINWFLG(i).Checked = True Then
                j = j + 1
                If (TextFNAME(i).Text.Trim() = Nothing) Then
                    Return False
                End If
                If (TextXF(i).Text.Trim() = Nothing And TextXMAX(i).Text.Trim() = Nothing) Then
                    Return False
                End If
                If (TextNSKIP(i).Text.Trim() = Nothing) Then
                    Return False
                End If
                If (TextFMT(i).Text.Trim() = Nothing) Then
                    Return False
                End If
            Else
                Continue For
            End If

        Next
        ' At least one wave row must be checked.
        If (j = 0) Then
            Return False
        End If

        Return True
    End Function

    Private Sub ChangeEnabledByINWFLG(ByVal index As Integer, _
                                    ByVal isChecked As Boolean)
        TextFNAME(index).Enabled = isChecked
        ButtonRefFNAME(index).Enabled = isChecked

        ButtonShowWaveData(index).Enabled = isChecked

        ' The chart button needs the row checked and its chart inputs complete. The other row
        ' controls follow the check box alone.
        ButtonShowWaveChart(index).Enabled = isChecked AndAlso CheckForShowWaveChart(index)


        TextXF(index).Enabled = isChecked
        TextXMAX(index).Enabled = isChecked
        TextNSKIP(index).Enabled = isChecked
        TextFMT(index).Enabled = isChecked

    End Sub

    ''' <summary>
    ''' Returns True only when the dialog closes with OK and CheckPathLen accepts the chosen path.
    ''' In that case the path is also written back through wavefile. Cancel or a rejected path
    ''' returns False and leaves wavefile unchanged.
    ''' </summary>
    Private Function OpenWaveFile(ByRef wavefile As String) As Boolean
        OpenWaveFile = False
        With OpenWaveFileDialog
            ' The dialog opens on the row's current name when there is one.
            If (wavefile <> Nothing) Then
                .FileName = wavefile
            Else
                .FileName = Nothing
            End If
            'ダイアログボックスのタイトル
            .Title = String.Format(My.Resources.strWaveFileTitle, My.Application.Info.Title)
            'ファイルフィルタ
            .Filter = My.Resources.strWaveFileFilter
            'はじめに選択されるファイルフィルタ
            .FilterIndex = 1

            'ファイルが存在しないときに警告メッセージを表示するか
            .CheckFileExists = True

            'ダイアログボックスを表示
            Select Case .ShowDialog()
                Case DialogResult.OK
                    'OK（”開く(O)”）ボタンがクリックされたとき

                    'ファイル名が選択されているときはパスを返す
                    If CheckPathLen(.FileName) Then
                        wavefile = .FileName
                        OpenWaveFile = True
                    End If
                Case DialogResult.Cancel
                    'Cancel（”キャンセル”）ボタンがクリックされたとき
            End Select

        End With

    End Function

    ''' <summary>
    ''' Setting each control here fires its change handler, so the caps, the MA list and the button
    ''' states are all recomputed as the values arrive.
    ''' </summary>
    Private Sub ShowDataOp01Op03(ByVal inData As DefinitionInputData.MS3InputData)

        ' OPTION01　表示処理
        TextIN.Text = inData.op03.IN_
        ' INT_ holds "0" or "1" as SetDataOp01Op03 writes it, which selects RadioINT0 or
        ' RadioINT1.
        RadioINT(CType(inData.op03.INT_, Integer)).Checked = True
        TextTITLE.Text = inData.op01.TITLE


        ' NV is assigned before MA, so NV's handler has already rebuilt the MA choices when the
        ' stored MA is shown.
        TextNV.Text = inData.op01.NV
        ComboMA.Text = inData.op01.MA
        TextDT.Text = inData.op01.DT
        TextFMAX.Text = inData.op01.FMAX

        ' OPTION03　表示処理
        Dim i As Integer

        ' Rows run from index 1, matching the control numbers. Element 0 of InWave is not used
        ' here.
        For i = 1 To inData.op01.InWave.Length - 1
            With inData.op01.InWave(i)
                ' A row with no stored flag keeps the unchecked, disabled state it got in Load.
                If .INWFLG = String.Empty Then
                    ' INWFLGが未設定の場合

                    Continue For
                End If
                ' INWFLGが設定されている場合

                If CType(.INWFLG, Byte) = 0 Then
                    CheckINWFLG(i).Checked = False
                Else
                    ' The row is checked before its fields are filled. Each filled field's handler
                    ' then recomputes the chart button against enabled controls.
                    CheckINWFLG(i).Checked = True
                    TextFNAME(i).Text = .FNAME
                    TextXF(i).Text = .XF
                    TextXMAX(i).Text = .XMAX
                    TextNSKIP(i).Text = .NSKIP
                    TextFMT(i).Text = .FMT
                End If
            End With
        Next

        'OPTION30

        TextBox_f1.Text = inData.op30.F1
        TextBox_f2.Text = inData.op30.F2
        TextBox_f3.Text = inData.op30.F3
        TextBox_f4.Text = inData.op30.F4

    End Sub

    ''' <summary>
    ''' inData is ByRef, so the caller's inputData is updated in place.
    ''' </summary>
    Private Sub SetDataOp01Op03(ByRef inData As DefinitionInputData.MS3InputData)
        ' OPTION01　設定処理
        inData.op03.IN_ = TextIN.Text.Trim()
        Dim j As Integer
        ' Only radio buttons 0 and 1 are examined. The checked one's index becomes INT_ as text.
        For j = 0 To 1
            If RadioINT(j).Checked = True Then
                inData.op03.INT_ = j.ToString
            End If
        Next

        ' Initialize is called before any op01 field is assigned. The MA choice is also copied
        ' into init.MAMAX.
        inData.op01.Initialize()
        inData.op01.TITLE = TextTITLE.Text.Trim()
        inData.op01.NV = TextNV.Text.Trim()
        inData.op01.MA = ComboMA.Text.Trim()
        inData.init.MAMAX = inData.op01.MA
        inData.op01.DT = TextDT.Text.Trim()
        inData.op01.FMAX = TextFMAX.Text.Trim()

        ' OPTION03　設定処理
        Dim i As Integer

        ' Every row is written, including unchecked ones, whose flag becomes "0" while their text
        ' fields are still stored.
        For i = 1 To inData.op01.InWave.Length - 1
            With inData.op01.InWave(i)
                If CheckINWFLG(i).Checked Then
                    .INWFLG = CByte(1).ToString()
                Else
                    .INWFLG = CByte(0).ToString()
                End If

                .FNAME = TextFNAME(i).Text.Trim()
                .XF = TextXF(i).Text.Trim()
                .XMAX = TextXMAX(i).Text.Trim()
                .NSKIP = TextNSKIP(i).Text.Trim()
                .FMT = TextFMT(i).Text.Trim()

            End With
        Next

        'OPTION30
        ' f1 の設定

        If TextBox_f1.Text = String.Empty And TextBox_f2.Text = String.Empty Then
            inData.op30.NSCL = 0
            inData.op30.F1 = String.Empty : inData.op30.F2 = String.Empty
        ElseIf TextBox_f1.Text = String.Empty And TextBox_f2.Text = String.Empty Then
            inData.op30.NSCL = 0
            inData.op30.F1 = String.Empty
            inData.op30.F2 = String.Empty
        ElseIf TextBox_f1.Text <> String.Empty And TextBox_f2.Text = String.Empty Then
            inData.op30.NSCL = 1
            inData.op30.F1 = TextBox_f1.Text.Trim
            inData.op30.F2 = String.Empty
        Else
            inData.op30.NSCL = 2
            inData.op30.F1 = TextBox_f1.Text.Trim
            inData.op30.F2 = TextBox_f2.Text.Trim
        End If


        ' f3 の設定
        If TextBox_f3.Text = String.Empty And TextBox_f4.Text = String.Empty Then
            inData.op30.NSCH = 0
            inData.op30.F3 = String.Empty : inData.op30.F4 = String.Empty
        ElseIf TextBox_f3.Text = String.Empty And TextBox_f4.Text = String.Empty Then
            inData.op30.NSCH = 0
            inData.op30.F3 = String.Empty
            inData.op30.F4 = String.Empty
        ElseIf TextBox_f3.Text <> String.Empty And TextBox_f4.Text = String.Empty Then
            inData.op30.NSCH = 1
            inData.op30.F3 = TextBox_f3.Text.Trim
            inData.op30.F4 = String.Empty
        Else
            inData.op30.NSCH = 2
            inData.op30.F3 = TextBox_f3.Text.Trim
            inData.op30.F4 = TextBox_f4.Text.Trim
        End If
    End Sub

    Private Sub TextBox_f1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBox_f1.Text = "" Then
            TextBox_f1.Text = String.Empty
        End If

    End Sub
    Private Sub TextBox_f2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBox_f2.Text = "" Then
            TextBox_f2.Text = String.Empty
        End If

    End Sub
    Private Sub TextBox_f3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBox_f2.Text = "" Then
            TextBox_f3.Text = String.Empty
        End If

    End Sub
    Private Sub TextBox_f4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBox_f4.Text = "" Then
            TextBox_f4.Text = String.Empty
        End If

    End Sub

End Class
