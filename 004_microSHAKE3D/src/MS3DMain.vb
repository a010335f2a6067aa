' Main MDI window of the application. On load it checks the license key, and it then carries one
' in-memory input data set through new, open or .msk conversion, editing in child forms, saving to
' .ms3, running the solver and viewing its .U07 output. State is held in the isNewData, isMS3Data,
' isInputFileOpened and isEdited flags, together with the shared inputDataFile path and
' ReadBinaryOutput.isOutputRead; each menu handler updates them so that menu enablement and the
' window title follow the data. Every path that would discard data goes through CloseInputData,
' which first offers to save edits via CloseSubForm and then resets the form with
' InitializeFormMSMain. Saving picks a path with SaveMSFile when none is known, then writes with
' WriteMSFile.
Option Explicit On

Imports CheckHasp.CheckHasp
Imports System.IO
Imports System.Threading

Public Class MS3DMain
    Private myAppName As String
    ''' <summary>
    ''' License checker held for the form's lifetime: MSMain_Load checks the key with it and
    ''' MS3DMain_FormClosed logs out through it.
    ''' </summary>
    Dim chk As New CheckHasp.CheckHasp        ' 2024/06/12 ’Ç‰Á

    ''' <summary>
    ''' Passed unchanged to chk.CheckHasp at load, together with msize and the product code.
    ''' </summary>
    Const ProgNo As Integer = 10              ' 2021/10/08 ’Ç‰Á
    Const msize As Integer = 8                ' 4 P4¢—p@@@2023/08/10@@@

    ''' <summary>
    ''' Format appended to read and write error messages and filled with optionNo, e.g. optionNo 5
    ''' gives "(OPTION 5)".
    ''' </summary>
    Const strOpNo As String = "(OPTION {0})"
    ''' <summary>
    ''' True for data started with New Data that has not been written yet; SetFormMSMainText then
    ''' shows the new-data caption instead of a file name, SaveMSFile offers an empty name, and
    ''' WriteMSFile clears it on success.
    ''' </summary>
    Friend isNewData As Boolean
    ''' <summary>
    ''' Selects the file type OpenMSFile offers: True for .ms3 files, False for .msk files during
    ''' conversion.
    ''' </summary>
    Friend isMS3Data As Boolean
    ''' <summary>
    ''' Result of the last read; after a failed open Save and Save As stay disabled, and MenuRun and
    ''' CheckReadU07 stop when an open they start fails.
    ''' </summary>
    Friend isInputFileOpened As Boolean
    ''' <summary>
    ''' Gates the save prompts on close and language change, forces a save before a run, and blocks
    ''' reading results until the data is written.
    ''' </summary>
    Friend isEdited As Boolean
    ''' <summary>
    ''' Culture at start-up, kept so the English menu can return to it; selLang holds the culture
    ''' now in force.
    ''' </summary>
    Friend orgLang As String
    Friend selLang As String

#Region " Initialize and close from/forms/minimize "
    Private Sub MS3DMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            Dim iret As Integer
            ' A failing logout is swallowed, so closing shows no error.
            iret = chk.HaspLogout()         ' 2024/10/11 ’Ç‰Á HASP/Sentinel logout
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub MS3DMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Unedited data closes without a prompt.
        If Not isEdited Then Exit Sub
        ' Yes saves through the dialog, No closes and drops the edits, and Cancel keeps the window
        ' open.
        Select Case ShowQuestionMessageBox(My.Resources.msgSaveData, MessageBoxButtons.YesNoCancel)
            Case vbYes
                ' If the save dialog is cancelled, the path is rejected or the write fails, closing is
                ' cancelled so the edits stay.
                If SaveMSFile() Then
                    e.Cancel = Not WriteMSFile()
                Else
                    e.Cancel = True
                End If
            Case vbNo
                Exit Sub
            Case vbCancel
                e.Cancel = True
        End Select
    End Sub

    Private Sub MSMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The key is checked before anything else; the four accepted statuses go on to
        ' ModuleMS3D.LimitToFunction with the status, and any other status reports its numeric
        ' code and closes the window.
        Dim isHasp As CheckHasp.CheckHasp.CheckHaspError = chk.CheckHasp(ProgNo, msize, jkkBatchCode.Product.ToString())
        Select Case isHasp
            Case CheckHaspError.NoError,
                 CheckHaspError.LicenseTerminated,
                 CheckHaspError.LicenseReleased,
                 CheckHaspError.FunctionDisabled
                ModuleMS3D.LimitToFunction(isHasp)
            Case Else
                ShowErrorMessageBox("Key not found. " & "(" & isHasp.GetHashCode & ")")
                Me.Close()
        End Select

        ' Resets flags, menus and title, then both input data stores, and builds the op08 item
        ' tables that SetText rebuilds after each language change.
        InitializeFormMSMain()
        inputData.Initialize()
        inputDataMsk.Initialize()
        DefinitionInputData.op08_ip_item = DefinitionInputData.redim_op08_ip()
        DefinitionInputData.op08_ep_item = DefinitionInputData.redim_op08_ep()
        orgLang = Thread.CurrentThread.CurrentUICulture.Name
        selLang = orgLang
        ' Only the language part of the culture name decides which menu is ticked, so "ja-JP"
        ' ticks Japanese while "en-GB" or "de-DE" tick English.
        Dim LangName As String = orgLang.Substring(0, 2)
        If LangName = "ja" Then
            MenuEnglish.Checked = False
            MenuJapanese.Checked = True
        Else
            MenuEnglish.Checked = True
            MenuJapanese.Checked = False
        End If
        ' isTrial is also appended to the title in InitializeFormMSMain; when it is set, the trial
        ' notice is shown once at start.
        If isTrial Is Nothing = False Then
            ShowInfoMessageBox(My.Resources.msgLoadTrialAPP)
        End If
    End Sub

   
#End Region

#Region " Open., Save., File Operations "
    Private Sub MenuNewData_Click(sender As Object, e As EventArgs) Handles MenuNewData.Click
        ' Only loaded data needs closing; CloseInputData returns False when the user cancels the
        ' save prompt, which aborts New Data.
        If MenuClose.Enabled Then
            If CloseInputData() = False Then
                Exit Sub
            End If
        End If
        ' New data has no file yet, so only Save As is enabled and Save stays off until the first
        ' write.
        isNewData = True
        isMS3Data = True
        isInputFileOpened = False
        isEdited = False
        ReadBinaryOutput.isOutputRead = False
        inputDataFile = Nothing
        SetFormMSMainText()
        MenuSave.Enabled = False
        MenuNewSave.Enabled = True
        MenuEdit.Enabled = True
        MenuClose.Enabled = True
        MenuOp17.Visible = False
        DefinitionInputData.inputData.Initialize()
        ' Options are reset to a one-element array before editing starts, as the open and convert
        ' paths do before reading.
        DefinitionInputData.setOption = New Byte(0) {}
        OpenSubForm(My.Forms.InputDataOp02)
    End Sub

    Private Sub MenuOpen_Click(sender As Object, e As EventArgs) Handles MenuOpen.Click
        Const IsSuccess As Boolean = True
        ' Closing clears inputDataFile and the flags via InitializeFormMSMain, so a cancelled file
        ' dialog leaves an empty window with isInputFileOpened False.
        If CloseInputData() = False Then
            Exit Sub
        End If
        isNewData = False
        isMS3Data = True
        MenuOp17.Visible = False
        If OpenMSFile() Then
            DefinitionInputData.setOption = New Byte(0) {}
            ' The reader fills setOption and inputData; on failure the message names the option
            ' held in optionNo.
            isInputFileOpened = ReadInputDataMS3.ReadInputData(inputDataFile, DefinitionInputData.setOption)
            Select Case isInputFileOpened
                Case False
                    ShowErrorMessageBox(My.Resources.errMsgGetData & String.Format(strOpNo, optionNo.ToString))
                Case IsSuccess
                    ShowInfoMessageBox(My.Resources.msgGetData)
                    MenuEdit.Enabled = True
                    MenuClose.Enabled = True
                    ' MenuOp17 is shown only when the file holds op17 entries.
                    If inputData.op17.Length > 0 Then MenuOp17.Visible = True 'op17‚ª‚ ‚é‚©‚ç•\¦
                    SetFormMSMainText(isEdited)
                    ReadBinaryOutput.isOutputRead = False
            End Select
        End If
        ' Save and Save As are enabled only after a successful read.
        MenuSave.Enabled = isInputFileOpened
        MenuNewSave.Enabled = isInputFileOpened
    End Sub

    Private Sub MenuDataConvert_Click(sender As Object, e As EventArgs) Handles MenuDataConvert.Click
        Const IsSuccess As Boolean = True
        If CloseInputData() = False Then
            Exit Sub
        End If
        ' False makes OpenMSFile list .msk files; it is set back to True once the conversion
        ' succeeds.
        isMS3Data = False
        MenuOp17.Visible = False
        If OpenMSFile() Then
            DefinitionInputData.setOption = New Byte(0) {}
            isInputFileOpened = ReadInputDataMSK.ReadMskInputData(inputDataFile, DefinitionInputData.setOption)
            Select Case isInputFileOpened
                Case False
                    ShowErrorMessageBox(My.Resources.errMsgGetData & String.Format(strOpNo, optionNo.ToString))
                Case IsSuccess
                    ' The message is built from resource texts and AssumpPO; the non-English
                    ' branch drops the last four characters of the edit menu caption, the English
                    ' branch its first character, and each inserts a different options caption.
                    If Not MenuEnglish.Checked Then
                        Dim mskStr As String = My.Resources.msgGetData & vbCrLf & String.Format(My.Resources.msgGetDataMsk, CStr(AssumpPO),
                                                               My.Resources.MenuEdit_Text.Substring(0, My.Resources.MenuEdit_Text.Length - 4),
                                                               My.Resources.frmTextOp05to19.Trim())
                        ShowInfoMessageBox(mskStr)
                    Else
                        Dim mskStr As String = My.Resources.msgGetData & vbCrLf & String.Format(My.Resources.msgGetDataMsk, CStr(AssumpPO),
                                                               My.Resources.MenuEdit_Text.Substring(1),
                                                               My.Resources.MenuOp_Text.Trim())
                        ShowInfoMessageBox(mskStr)
                    End If
                    isMS3Data = True
                    ' Converted data has not been written as .ms3 yet, so it is marked edited and
                    ' the title shows the edit mark.
                    isEdited = True
                    MenuEdit.Enabled = True
                    MenuClose.Enabled = True
                    If inputData.op17.Length > 0 Then MenuOp17.Visible = True 'op17‚ª‚ ‚é‚©‚ç•\¦
                    SetFormMSMainText(isEdited)
                    ' The path moves to the .ms3 name beside the source, e.g. C:\data\a.msk
                    ' becomes C:\data\a.ms3, which Save then writes.
                    inputDataFile = Path.ChangeExtension(inputDataFile, ".ms3")
                    ReadBinaryOutput.isOutputRead = False

                    OpenSubForm(My.Forms.InputDataOp02)
            End Select
        End If
        MenuSave.Enabled = isInputFileOpened
        MenuNewSave.Enabled = isInputFileOpened
    End Sub

    Private Sub MenuSave_Click(sender As Object, e As EventArgs) Handles MenuSave.Click
        ' With no path yet, Save behaves as Save As.
        If inputDataFile = Nothing Then
            MenuNewSave.PerformClick()
        Else
            ' A failed write keeps the edit mark; after a successful one the output is marked
            ' unread, so the next result view checks and reads it again.
            If WriteMSFile() = False Then Exit Sub
            isEdited = False
            ReadBinaryOutput.isOutputRead = False
            SetFormMSMainText(isEdited)
        End If
    End Sub

    Private Sub MenuNewSave_Click(sender As Object, e As EventArgs) Handles MenuNewSave.Click
        Const IsSuccess As Boolean = True
        ' A cancelled dialog or a failed write leaves the flags and menus unchanged.
        If SaveMSFile() Then
            Select Case WriteMSFile()
                Case IsSuccess
                    isEdited = False
                    ReadBinaryOutput.isOutputRead = False
                    MenuSave.Enabled = True
                    SetFormMSMainText(isEdited)
                Case False
            End Select
        End If
    End Sub

    Private Sub MenuClose_Click(sender As Object, e As EventArgs) Handles MenuClose.Click
        ' The result is not needed, because a cancelled close simply leaves the data loaded.
        CloseInputData()
    End Sub

    Private Sub MenuMSEnd_Click(sender As Object, e As EventArgs) Handles MenuMSEnd.Click
        Me.Close()
    End Sub

#End Region

#Region " Edit data "
    Private Sub MenuOp02_Click(sender As Object, e As EventArgs) Handles MenuOp02.Click
        OpenSubForm(My.Forms.InputDataOp02)
    End Sub

    Private Sub MenuOp08_Click(sender As Object, e As EventArgs) Handles MenuOp08.Click
        OpenSubForm(My.Forms.InputDataOp08)
    End Sub

    Private Sub MenuOp01_Op03_Click(sender As Object, e As EventArgs) Handles MenuOp01Op03.Click
        OpenSubForm(My.Forms.InputDataOp01Op03)
    End Sub

    Private Sub MenuInit_Op04_Click(sender As Object, e As EventArgs) Handles MenuInitOp04.Click
        OpenSubForm(My.Forms.InputDataInitOp04)
    End Sub

    Private Sub MenuOp05_Click(sender As Object, e As EventArgs) Handles MenuOp05.Click
        ' Options 05, 09, 15, 16, 17, 18 and 19 open only when inputData.op02.ML is not 0, and
        ' each shows the same errMsgSetOp05 message otherwise.
        If inputData.op02.ML = 0 Then
            ShowErrorMessageBox(My.Resources.errMsgSetOp05)
            Exit Sub
        End If
        ' One form class serves options 05, 17, 18 and 19, told apart by opNo; a fresh instance is
        ' created on each click, so it is not yet a child and OpenSubForm shows a new window.
        Dim form As New InputDataOp05Op17Op18Op19()
        form.opNo = opNo05
        OpenSubForm(form, opNo05)
    End Sub

    Private Sub MenuOp09_Click(sender As Object, e As EventArgs) Handles MenuOp09.Click
        If inputData.op02.ML = 0 Then
            ShowErrorMessageBox(My.Resources.errMsgSetOp05)
            Exit Sub
        End If
        OpenSubForm(My.Forms.InputDataOp09)
    End Sub

    Private Sub MenuOp15_Click(sender As Object, e As EventArgs) Handles MenuOp15.Click
        If inputData.op02.ML = 0 Then
            ShowErrorMessageBox(My.Resources.errMsgSetOp05)
            Exit Sub
        End If
        OpenSubForm(My.Forms.InputDataOp15)
    End Sub

    Private Sub MenuOp16_Click(sender As Object, e As EventArgs) Handles MenuOp16.Click
        If inputData.op02.ML = 0 Then
            ShowErrorMessageBox(My.Resources.errMsgSetOp05)
            Exit Sub
        End If
        OpenSubForm(My.Forms.InputDataOp16Op21)
    End Sub

    Private Sub MenuOp17_Click(sender As Object, e As EventArgs) Handles MenuOp17.Click
        If inputData.op02.ML = 0 Then
            ShowErrorMessageBox(My.Resources.errMsgSetOp05)
            Exit Sub
        End If
        Dim form As New InputDataOp05Op17Op18Op19()
        form.opNo = opNo17
        OpenSubForm(form, opNo17)
    End Sub

    Private Sub MenuOp18_Click(sender As Object, e As EventArgs) Handles MenuOp18.Click
        If inputData.op02.ML = 0 Then
            ShowErrorMessageBox(My.Resources.errMsgSetOp05)
            Exit Sub
        End If
        Dim form As New InputDataOp05Op17Op18Op19()
        form.opNo = opNo18
        OpenSubForm(form, opNo18)
    End Sub

    Private Sub MenuOp19_Click(sender As Object, e As EventArgs) Handles MenuOp19.Click
        If inputData.op02.ML = 0 Then
            ShowErrorMessageBox(My.Resources.errMsgSetOp05)
            Exit Sub
        End If
        Dim form As New InputDataOp05Op17Op18Op19()
        form.opNo = opNo19
        OpenSubForm(form, opNo19)
    End Sub

    Private Sub MenuOp20_Click(sender As Object, e As EventArgs) Handles MenuOp20.Click
        OpenSubForm(My.Forms.InputDataOp20)
    End Sub

#End Region

#Region " Run solver "
    Private Sub MenuRun_Click(sender As Object, e As EventArgs) Handles MenuRun.Click

        ' Without a file the run starts with the Open dialog and stops if nothing is read; with a
        ' file the user confirms the run on that path.
        If inputDataFile = Nothing Then
            isMS3Data = True
            MenuOpen_Click(sender, e)
            If isInputFileOpened = False Then Exit Sub
        Else
            Select Case ShowQuestionMessageBox(String.Format(My.Resources.msgConfirmRun, vbCr, inputDataFile), MessageBoxButtons.YesNo)
                Case vbYes
                Case vbNo
                    Exit Sub
            End Select
        End If

        ' Edited data must be saved before the run. Cancelling the save dialog or a failed write
        ' cancels the run.
        If isEdited Then
            ShowInfoMessageBox(My.Resources.msgSaveData)
            If SaveMSFile() Then
                Const IsSuccess As Boolean = True
                Select Case WriteMSFile()
                    Case IsSuccess
                        isEdited = False
                        SetFormMSMainText(isEdited)
                    Case False
                        Exit Sub
                End Select
            Else
                Exit Sub
            End If
        End If

        ' The options are checked against op02 before anything is launched.
        If CheckNecessaryOption(setOption, inputData.op02) = False Then
            ShowWarningMessageBox(My.Resources.wrnMsgOption)
            Exit Sub
        End If
        ' Index 0 of InWave is skipped; later entries whose INWFLG gives 0 through Val,
        ' non-numeric text included, are ignored, and each other FNAME must pass CheckWaveFile
        ' against the input path, the run stopping at the first failure.
        For i As Integer = 1 To inputData.op01.InWave.Length - 1
            If Val(inputData.op01.InWave(i).INWFLG) = 0 Then Continue For
            If CheckWaveFile(inputData.op01.InWave(i).FNAME, inputDataFile) = False Then
                ShowErrorMessageBox(My.Resources.errMsgOp01FNAME)
                Exit Sub
            End If
        Next
        ' The data is saved by this point, so closing the children loses no edits.
        For Each frm As Form In Me.MdiChildren
            frm.Close()
        Next

        ' 255 is set before the modal dialog so a run that leaves solvRtn untouched ends in the
        ' error branch.
        solvRtn = 255
        DialogRunning.ShowDialog()
        If DialogRunning.DialogResult <> Windows.Forms.DialogResult.None Then
            DialogRunning.Close()
        End If

        ' 0 reports success and 100 a cancelled run, -10 shows nothing, and any other value shows
        ' the error message and then the error dialog.
        Select Case solvRtn
            Case 0
                ShowInfoMessageBox(String.Format(My.Resources.msgRun, vbCr, inputDataFile))
            Case 100
                ShowInfoMessageBox(String.Format(My.Resources.msgCancelRun, vbCr, inputDataFile))
            Case -10
            Case Else
                ShowErrorMessageBox(String.Format(My.Resources.errMsgRun, vbCr, inputDataFile))
                DialogRunError.ShowDialog()
        End Select
        ' Output in memory is marked unread so the next result view reads the new .U07.
        ReadBinaryOutput.isOutputRead = False
    End Sub
#End Region

#Region " Output results "
    Private Sub MenuList_Click(sender As Object, e As EventArgs) Handles MenuList.Click
        ' The table view passes isList True, so CheckReadU07 also requires op04.KS to be 1.
        ReadBinaryOutput.isOutputRead = CheckReadU07(inputDataFile, True)
        If ReadBinaryOutput.isOutputRead = False Then Exit Sub

        ' OutputList is the default instance, the same form OpenSubForm shows next, so these
        ' values are in place before it appears.
        With OutputList
            .gtt = inputData.init.GTT
            .op02 = inputData.op02
            .op03 = inputData.op03
            .mat = outData.mat
        End With
        OpenSubForm(My.Forms.OutputList)
    End Sub

    Private Sub MenuExcel_Click(sender As Object, e As EventArgs) Handles MenuExcel.Click
        ReadBinaryOutput.isOutputRead = CheckReadU07(inputDataFile)
        If ReadBinaryOutput.isOutputRead = False Then Exit Sub
        OpenSubForm(My.Forms.OutputContents)
    End Sub

    Private Sub MenuDistribution_Click(sender As Object, e As EventArgs) Handles MenuDistribution.Click
        ReadBinaryOutput.isOutputRead = CheckReadU07(inputDataFile)
        If ReadBinaryOutput.isOutputRead = False Then Exit Sub
        Dim ierr As Integer
        ' The .shd file is written beside the input, e.g. C:\data\a.ms3 gives C:\data\a.shd, and
        ' is then handed to shk-dst.exe in the application folder.
        Dim shdOutFile As String = Path.ChangeExtension(inputDataFile, ".shd")
        Mdl_Shkgrp_filout.Shkgrp_filout(shdOutFile, inputData, outData, ierr)

        ' A nonzero ierr from the writer stops before the external program starts.
        If ierr <> 0 Then
            ShowErrorMessageBox(My.Resources.errMsgShdOut)
            Exit Sub
        Else
            Dim myDistrExe As String
            myDistrExe = Path.Combine(My.Application.Info.DirectoryPath, "shk-dst.exe")
            RunProgram(myDistrExe, shdOutFile, False, ProcessWindowStyle.Normal)
        End If
    End Sub

    ''' <summary>
    ''' Returns True at once when output is already in memory; otherwise it obtains an input path,
    ''' refuses edited data, and reads the .U07 next to the input only if it exists and is not older
    ''' than the input.
    ''' </summary>
    Private Function CheckReadU07(ByVal inputFile As String, Optional ByVal isList As Boolean = False) As Boolean
        If ReadBinaryOutput.isOutputRead Then Return True
        ' With no file the Open handler runs, and a failed read returns False.
        If inputFile = Nothing Then
            isMS3Data = True
            MenuOpen_Click(Me, EventArgs.Empty)
            If isInputFileOpened Then
                inputFile = inputDataFile
            Else
                Return False
            End If
        Else
            Select Case ShowQuestionMessageBox(String.Format(My.Resources.msgConfirmList, vbCr, inputFile), MessageBoxButtons.YesNo)
                Case vbYes
                Case vbNo
                    Return False
            End Select
        End If
        ' Edited data must be saved first, since existing output would not match it.
        If isEdited Then
            ShowErrorMessageBox(My.Resources.errMsgNotSaved)
            Return False
        End If

        ' outputFile is shared and replaced here, e.g. C:\data\a.ms3 gives C:\data\a.U07.
        outputFile = Path.ChangeExtension(inputFile, ".U07")
        If File.Exists(outputFile) = False Then
            ShowErrorMessageBox(My.Resources.errMsgNotFoundU07)
            Return False
        End If
        ' Output written before the input's last save is rejected: input saved at 10:05 with
        ' output at 10:00 fails, output at 10:07 passes.
        If File.GetLastWriteTime(outputFile) < File.GetLastWriteTime(inputFile) Then
            ShowErrorMessageBox(My.Resources.errMsgOldU07)
            Return False
        End If
        If isList Then
            If inputData.op04.KS <> 1 Then
                ShowErrorMessageBox(My.Resources.errMsgNoMatData)
                Return False
            End If
        End If

        ' Callers store this result in ReadBinaryOutput.isOutputRead.
        If ReadOutput(outputFile) = False Then Return False
        Return True
    End Function

#End Region

#Region " Language select "
    Private Sub MenuEnglish_Click(sender As Object, e As EventArgs) Handles MenuEnglish.Click
        MenuEnglish.Checked = True
        MenuJapanese.Checked = False
        ' English returns to the start-up culture unless that was Japanese, e.g. start-up "ja-JP"
        ' gives "en-US" while start-up "en-GB" stays "en-GB".
        If orgLang.Substring(0, 2) = "ja" Then
            selLang = "en-US"
        Else
            selLang = orgLang
        End If
        ' Changing the UI culture does not relabel existing controls, so SetText reloads each menu
        ' caption from the resources.
        My.Application.ChangeUICulture(selLang)
        SetText()
    End Sub

    Private Sub MenuJapanese_Click(sender As Object, e As EventArgs) Handles MenuJapanese.Click
        MenuEnglish.Checked = False
        MenuJapanese.Checked = True
        selLang = "ja-JP"
        My.Application.ChangeUICulture(selLang)
        SetText()
    End Sub

    Private Sub SetText()
        MenuFile.Text = My.Resources.MenuFile_Text
        MenuNewData.Text = My.Resources.MenuNewData_Text
        MenuOpen.Text = My.Resources.MenuOpen_Text
        MenuDataConvert.Text = My.Resources.MenuDataConvert_Text
        MenuSave.Text = My.Resources.MenuSave_Text
        MenuNewSave.Text = My.Resources.MenuNewSave_Text
        MenuClose.Text = My.Resources.MenuClose_Text
        MenuMSEnd.Text = My.Resources.MenuMSEnd_Text
        MenuEdit.Text = My.Resources.MenuEdit_Text
        MenuOp02.Text = My.Resources.MenuOp02_Text
        MenuOp08.Text = My.Resources.MenuOp08_Text
        MenuOp01Op03.Text = My.Resources.MenuOp01Op03_Text
        MenuInitOp04.Text = My.Resources.MenuInitOp04_Text
        MenuOp.Text = My.Resources.MenuOp_Text
        MenuOp05.Text = My.Resources.MenuOp05_Text
        MenuOp17.Text = My.Resources.MenuOp17_Text
        MenuOp18.Text = My.Resources.MenuOp18_Text
        MenuOp19.Text = My.Resources.MenuOp19_Text
        MenuOp16.Text = My.Resources.MenuOp16_Text
        MenuOp09.Text = My.Resources.MenuOp09_Text
        MenuOp15.Text = My.Resources.MenuOp15_Text
        MenuOp20.Text = My.Resources.MenuOp20_Text
        MenuAnalyze.Text = My.Resources.MenuAnalyze_Text
        MenuRun.Text = My.Resources.MenuRun_Text
        MenuResult.Text = My.Resources.MenuResult_Text
        MenuList.Text = My.Resources.MenuList_Text
        MenuExcel.Text = My.Resources.MenuExcel_Text
        MenuDistribution.Text = My.Resources.MenuDistribution_Text
        MenuLanguage.Text = My.Resources.MenuLanguage_Text
        MenuJapanese.Text = My.Resources.MenuJapanese_Text
        MenuEnglish.Text = My.Resources.MenuEnglish_Text
        MenuHelp.Text = My.Resources.MenuHelp_Text
        MenuAboutUnit.Text = My.Resources.MenuAboutUnit_Text
        MenuAboutMS.Text = My.Resources.MenuAboutMS_Text
        ' The op08 item tables are rebuilt under the new culture, as at load.
        DefinitionInputData.op08_ip_item = DefinitionInputData.redim_op08_ip()
        DefinitionInputData.op08_ep_item = DefinitionInputData.redim_op08_ep()
        ' Open child windows are closed after the usual save prompt, so windows opened again are
        ' built under the new culture; if the prompt is cancelled they stay open.
        CloseSubForm()
    End Sub
#End Region

#Region " Help menu "
    Private Sub MenuAboutUnit_Click(sender As Object, e As EventArgs) Handles MenuAboutUnit.Click
        ' Shown modeless, unlike the About dialog below.
        AboutMSUnit.Show()
    End Sub

    Private Sub MenuAboutMS_Click(sender As Object, e As EventArgs) Handles MenuAboutMS.Click
        AboutMS.ShowDialog()
    End Sub
#End Region

#Region " Edit data grid view "
    Private Sub DGVEditMenu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DGVEditMenu.KeyPress
        ' Records the grid the context menu was opened on; the item handlers below act on this
        ' stored grid.
        EditDataGridView.dgvc = CType(DGVEditMenu.SourceControl, DataGridView)
    End Sub

    Private Sub DGVEditMenu_MouseClick(sender As Object, e As MouseEventArgs) Handles DGVEditMenu.MouseClick
        EditDataGridView.dgvc = CType(DGVEditMenu.SourceControl, DataGridView)
    End Sub

    Friend Sub MenuItemCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCut.Click
        EditDataGridView.menuCut(EditDataGridView.dgvc)
    End Sub

    Friend Sub MenuItemCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCopy.Click
        EditDataGridView.menuCopy(EditDataGridView.dgvc)
    End Sub

    Friend Sub MenuItemPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPaste.Click
        EditDataGridView.menuPaste(EditDataGridView.dgvc)
    End Sub

    Friend Sub MenuItemDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDel.Click
        EditDataGridView.menuDel(EditDataGridView.dgvc)
    End Sub

    Friend Sub MenuItemSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSelAll.Click
        EditDataGridView.menuSelAll(EditDataGridView.dgvc)
    End Sub
#End Region

#Region " Initialize other superior methods "
    ''' <summary>
    ''' Resets the flags, path, menus and title to the no-data state; isNewData and isMS3Data are
    ''' left as they were.
    ''' </summary>
    Private Sub InitializeFormMSMain()
        isInputFileOpened = False
        isEdited = False
        inputDataFile = Nothing
        MenuSave.Enabled = False
        MenuNewSave.Enabled = False
        MenuEdit.Enabled = False
        MenuClose.Enabled = False
        ' A Nothing isTrial concatenates as empty text, leaving the plain title.
        myAppName = My.Application.Info.Title & isTrial
        SetFormMSMainText()
    End Sub

    ''' <summary>
    ''' The title is the file name, " *" when bln is True, then the application name; e.g.
    ''' C:\data\a.ms3 with bln True gives "a.ms3 * - " followed by myAppName, and with no file the
    ''' application name stands alone.
    ''' </summary>
    Friend Sub SetFormMSMainText(Optional ByVal bln As Boolean = False)
        Dim fileNameStr As String = Path.GetFileName(inputDataFile)
        If isNewData Then fileNameStr = My.Resources.strNewData
        Dim editedMarkStr As String = Nothing
        If bln Then editedMarkStr = " *"
        Select Case fileNameStr
            Case Nothing
                Me.Text = myAppName
            Case Else
                Me.Text = fileNameStr & editedMarkStr & " - " & myAppName
        End Select
    End Sub

    Friend Sub OpenSubForm(ByVal subForm As Form, Optional ByVal opNo As Byte = 255)
        ' A form that is already a child is only focused, so each default-instance form has at
        ' most one window.
        If subForm.IsMdiChild Then
            subForm.Focus()
            Exit Sub
        End If
        subForm.MdiParent = Me
        Me.ActivateMdiChild(subForm)
        subForm.Show()
    End Sub

    ''' <summary>
    ''' Cancel returns False with every child window left open. No closes them and discards the
    ''' edits. Any other answer saves first and returns False if the save dialog is cancelled or
    ''' the write fails.
    ''' </summary>
    Private Function CloseSubForm() As Boolean
        If isEdited Then
            Select Case ShowQuestionMessageBox(My.Resources.msgSaveData, MessageBoxButtons.YesNoCancel)
                Case vbNo
                Case vbCancel
                    Return False
                Case Else
                    If Not (SaveMSFile() AndAlso WriteMSFile()) Then Return False
            End Select
        End If
        For Each frm As Form In Me.MdiChildren
            frm.Close()
        Next
        Return True
    End Function

    Private Function OpenMSFile() As Boolean
        Dim appTitleName As String = My.Application.Info.Title
        ' False switches the filter to .msk and cuts the title to the text before its first "/".
        Dim msFilterExt As String = "*.ms3"
        If isMS3Data = False Then
            appTitleName = Mid(appTitleName, 1, InStr(appTitleName, "/") - 1)
            msFilterExt = Replace(msFilterExt, ".ms3", ".msk")
        End If

        With OpenMSFileDialog
            If inputDataFile <> Nothing Then
                .FileName = Path.GetFileName(inputDataFile)
            Else
                .FileName = Nothing
            End If
            .Title = String.Format(My.Resources.strOpenMSFileTitle, appTitleName)
            .Filter = String.Format(My.Resources.strMSFileFilter, appTitleName, msFilterExt)
            .FilterIndex = 1
            .CheckFileExists = True
            Select Case .ShowDialog()
                Case DialogResult.OK
                    ' A path failing CheckPathLen, or any result other than OK and Cancel, falls
                    ' out of the Select and the function returns False by default.
                    If CheckPathLen(.FileName) Then
                        inputDataFile = .FileName
                        Return True
                    End If
                Case DialogResult.Cancel
                    Return False
            End Select
        End With
    End Function

    Private Function SaveMSFile() As Boolean
        With SaveMSFileDialog
            ' New data starts with an empty name, otherwise the current file name is offered; the
            ' filter is always .ms3, also after a .msk conversion.
            If isNewData Then
                .FileName = Nothing
            Else
                .FileName = Path.GetFileName(inputDataFile)
            End If
            Dim appTitleName As String = My.Application.Info.Title
            Dim msFilterExt As String = "*.ms3"
            .Title = String.Format(My.Resources.strSaveMSFileTitle, appTitleName)
            .Filter = String.Format(My.Resources.strMSFileFilter, appTitleName, msFilterExt)
            .FilterIndex = 1
            Select Case .ShowDialog()
                Case DialogResult.OK
                    ' Only an accepted path replaces inputDataFile; a rejected one falls through
                    ' to the default False.
                    If CheckPathLen(.FileName) Then
                        inputDataFile = .FileName
                        Return True
                    End If
                Case DialogResult.Cancel
                    Return False
                Case Else
                    Return False
            End Select
        End With
    End Function

    Private Function WriteMSFile() As Boolean
        Const IsSuccess As Boolean = True
        Dim result As Boolean
        ' A write that throws, e.g. into a folder that is gone, fails as a False result does.
        Try
            result = WriteInputDataMS3.WriteInputData(inputDataFile, inputData)
        Catch ex As Exception
        End Try
        ' Success also clears isNewData and isEdited, so callers only refresh the title.
        Select Case result
            Case False
                ShowErrorMessageBox(My.Resources.errMsgWriteData & String.Format(strOpNo, optionNo))
                Return False
            Case IsSuccess
                ShowInfoMessageBox(My.Resources.msgWriteData)
                isNewData = False
                isEdited = False
                Return True
        End Select
    End Function

    Private Function CloseInputData() As Boolean
        ' The children are closed with the save prompt before resetting, so a cancelled prompt
        ' keeps the data and returns False.
        If CloseSubForm() = False Then Return False
        InitializeFormMSMain()
        Return True
    End Function

#End Region


End Class
