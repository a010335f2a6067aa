Imports System.IO
Imports System.Reflection
Imports Xunit
Imports microSHAKE_3D
Imports CheckHasp.CheckHasp

' The main program (004_microSHAKE3D): the licence check and its limits, and opening, converting
' and saving input data through the readers and the writer. The readers work on the module globals
' (DefinitionInputData), so these tests run one after another in one collection.
<Collection("microSHAKE3D input data")>
Public Class MainCoreTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "ms3core_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' Tests start behind the licence check, as the program does after a licence that passed.
        ModuleMS3D.LimitToFunction(CheckHaspError.NoError)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    ' A small .ms3: initialisation card, options 20, 1, 2 (three layers), 3, 4 and two option 15
    ' cards out of the editor's order.
    Private Shared ReadOnly Ms3Lines As String() = {
        "*--- site A: three layers on bedrock",
        " 2048                                9.8    0",
        "OPT20",
        "    0",
        "OPT 1",
        "  100 2048      0.01      25.0TEST WAVE",
        "    1wave.txt",
        "       1.0       0.0    0(8F10.3)",
        "    0", "",
        "    0", "",
        "OPT 2",
        "         3     SITE A                                                   1.0  100",
        "    1    0       2.0      18.0       0.0     150.0     450.0      0.02    0.02 1",
        "    2    0       3.0      19.0       0.0     250.0     750.0      0.02    0.02 1",
        "    3    0       0.0      20.0       0.0     400.0    1200.0      0.01    0.01 1",
        "OPT 3",
        "    3    0",
        "OPT 4",
        "    1    8      0.05      0.65    0    0    0",
        "OPT15",
        "    3    0    2    1    1       0.0",
        "OPT15",
        "    3    0    1    0    1       0.0",
        "*--- END"}

    ' A small .msk: initialisation card, options 1, 2 (two layers), 3, 4 and two option 15 cards
    ' out of the editor's order.
    Private Shared ReadOnly MskLines As String() = {
        "*--- site B",
        " 2048                        0",
        "OPT 1",
        "  100 2048      0.01TEST WAVE               0    0(8F10.3)                0",
        "       1.0       0.0      25.0wave.txt",
        "OPT 2",
        "    0    2    0SITE B",
        "    1 0       0       2.0       0.0      0.02      18.0     150.0       1.0  1.0SAND",
        "    2 0       0       0.0       0.0      0.01      20.0     400.0       1.0  1.0ROCK",
        "OPT 3",
        "    2    0",
        "OPT 4",
        "    1    8      0.05      0.65",
        "OPT15",
        "    2    0    2    1    1       0.0",
        "OPT15",
        "    2    0    1    0    1       0.0"}

    Private Function MakeFile(name As String, lines As String()) As String
        Dim file As String = Path.Combine(dir, name)
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    Private Shared Function ReadMs3(file As String) As Boolean
        DefinitionInputData.setOption = New Byte(0) {}
        Return ReadInputDataMS3.ReadInputData(file, DefinitionInputData.setOption)
    End Function

    ' The saved file, without its second line (the save time).
    Private Shared Function SavedLines(file As String) As String()
        Return ModuleMS3D.ReadTextFileInStringArray(file).Where(Function(l, i) i <> 1).ToArray()
    End Function

    <Fact>
    Public Sub LicenceStandIn_RefusesWithKeyNotFound()
        Dim chk As New CheckHasp.CheckHasp
        Assert.Equal(CheckHaspError.KeyNotFound, chk.CheckHasp(10, 8, jkkBatchCode.Product.ToString()))
        Assert.NotEqual(0, chk.HaspLogout())
    End Sub

    <Fact>
    Public Sub LimitToFunction_FullLimitsOnlyForNoError_TrialOtherwise()
        ModuleMS3D.LimitToFunction(CheckHaspError.NoError)
        Assert.Null(ModuleMS3D.isTrial)
        Assert.Equal(CShort(DefinitionInputData.MskMaxLayerNum), DefinitionInputData.MaxLayerNum)
        Assert.Equal(32768, DefinitionInputData.MaxMaNum)
        For Each result In {CheckHaspError.LicenseTerminated, CheckHaspError.LicenseReleased, CheckHaspError.FunctionDisabled}
            ModuleMS3D.LimitToFunction(result)
            Assert.NotNull(ModuleMS3D.isTrial)
            Assert.Equal(Global.microSHAKE_3D.My.Resources.Resources.strTrial, ModuleMS3D.isTrial)
            Assert.InRange(DefinitionInputData.MaxLayerNum, 1S, CShort(DefinitionInputData.MskMaxLayerNum - 1))
            Assert.InRange(DefinitionInputData.MaxMaNum, DefinitionInputData.MinMAMAX, 32767)
        Next
    End Sub

    <Fact>
    Public Sub OpenSaveReopen_GivesTheSameFileButForItsDate()
        Dim ms3 As String = MakeFile("site.ms3", Ms3Lines)
        Assert.True(ReadMs3(ms3))
        ' The options read are registered, so Run finds those it needs.
        Assert.True(RunSolver.CheckNecessaryOption(DefinitionInputData.setOption, DefinitionInputData.inputData.op02))
        ' The option 15 cards are put in the editor's order (LOTP, then LOUT).
        Assert.Equal("1", DefinitionInputData.inputData.op15(1).LOUT)
        Assert.Equal("2", DefinitionInputData.inputData.op15(2).LOUT)

        Dim saved1 As String = Path.Combine(dir, "saved1.ms3")
        Assert.True(WriteInputDataMS3.WriteInputData(saved1, DefinitionInputData.inputData))
        Assert.True(ReadMs3(saved1))
        With DefinitionInputData.inputData
            Assert.Equal("SITE A", .op02.IDNT)
            Assert.Equal("1.0", .op02.OBP)
            Assert.Equal("400.0", .op02.Layer(3).VS)
            Assert.Equal("wave.txt", .op01.InWave(1).FNAME)
        End With
        Dim saved2 As String = Path.Combine(dir, "saved2.ms3")
        Assert.True(WriteInputDataMS3.WriteInputData(saved2, DefinitionInputData.inputData))
        Assert.Equal(SavedLines(saved1), SavedLines(saved2))
    End Sub

    ' File > Close on edited data, then Cancel at the save prompt: the data stay open.
    <Fact>
    Public Sub Close_CancelAtTheSavePrompt_KeepsTheDataOpen()
        Dim ms3 As String = MakeFile("site.ms3", Ms3Lines)
        Using main As New MS3DMain(), boxes As New ModalBoxes()
            DefinitionInputData.inputDataFile = ms3
            main.isEdited = True
            main.MenuClose.Enabled = True
            main.MenuClose.PerformClick()
            Assert.Equal({Global.microSHAKE_3D.My.Resources.Resources.msgSaveData}, boxes.Texts)
            Assert.Equal(ms3, DefinitionInputData.inputDataFile)
            Assert.True(main.isEdited AndAlso main.MenuClose.Enabled)
        End Using
    End Sub

    ' File > New on new data that hold edits asks to save them first: Cancel keeps them and their window.
    <Fact>
    Public Sub NewData_OnEditedNewData_AsksFirst_CancelKeepsThem()
        Using main As New MS3DMain(), boxes As New ModalBoxes()
            main.MenuNewData.PerformClick()
            main.isEdited = True
            main.MenuNewData.PerformClick()
            Assert.Equal({Global.microSHAKE_3D.My.Resources.Resources.msgSaveData}, boxes.Texts)
            Assert.True(main.isEdited)
            Assert.Single(main.MdiChildren)
        End Using
    End Sub

    ' A write that fails (its folder is gone by then) keeps the edits at File > Save, at Yes to the
    ' save prompts of File > Close and of closing the window, and stops Analysis > Run before it starts.
    <Fact>
    Public Sub SaveWriteFails_EditsStayAndRunStops()
        Assert.True(ReadMs3(MakeFile("site.ms3", Ms3Lines)))
        Dim gone As String = Path.Combine(dir, "gone")
        Dim texts As New List(Of String)
        Dim closed As Boolean
        Using main As New MS3DMain(), tmr As New Timer With {.Interval = 100}
            ' Yes or OK in the message boxes; the save dialog saves into gone, removed right after.
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                         Dim box As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                         If box Is Nothing Then
                                             Directory.CreateDirectory(gone)
                                             f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path.Combine(gone, "site.ms3")
                                             f.AcceptButton.PerformClick()
                                             Directory.Delete(gone)
                                         Else
                                             texts.Add(CStr(box.GetValue(f)))
                                             f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Yes" OrElse b.Text = "OK").PerformClick()
                                         End If
                                     Next
                                 End Sub
            tmr.Start()
            AddHandler main.FormClosed, Sub() closed = True
            DefinitionInputData.inputDataFile = Path.Combine(gone, "site.ms3")
            main.isEdited = True
            main.MenuSave.PerformClick()
            main.MenuClose.PerformClick()
            main.MenuRun.PerformClick()
            Dim h As IntPtr = main.Handle   ' as shown, without the licence check of Load
            main.Close()
            Assert.False(closed)
            Assert.True(main.isEdited)
            Assert.Equal(Path.Combine(gone, "site.ms3"), DefinitionInputData.inputDataFile)
            ' Save; Close; Run (confirmation, save first); closing the window: each ends in the write error.
            Assert.Equal(8, texts.Count)
            Assert.Equal({0, 2, 5, 7}, Enumerable.Range(0, 8).Where(Function(i) texts(i).StartsWith(Global.microSHAKE_3D.My.Resources.Resources.errMsgWriteData)))
        End Using
    End Sub

    <Fact>
    Public Sub Save_WithoutNFLG_KeepsOBPOnReopen()
        Assert.True(ReadMs3(MakeFile("site.ms3", Ms3Lines)))
        ' Data whose option 2 was never edited hold no NFLG (as Initialize leaves it).
        DefinitionInputData.inputData.op02.NFLG = String.Empty
        Dim saved As String = Path.Combine(dir, "saved.ms3")
        Assert.True(WriteInputDataMS3.WriteInputData(saved, DefinitionInputData.inputData))
        Assert.True(ReadMs3(saved))
        Assert.Equal("1.0", DefinitionInputData.inputData.op02.OBP)
    End Sub

    <Fact>
    Public Sub ConvertMsk_ThenSaveAsMs3_ReadsBack()
        Dim msk As String = MakeFile("site.msk", MskLines)
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.True(ReadInputDataMSK.ReadMskInputData(msk, DefinitionInputData.setOption))
        Assert.Equal({"1", "2"}, {DefinitionInputData.inputData.op15(1).LOUT, DefinitionInputData.inputData.op15(2).LOUT})
        Dim ms3 As String = Path.Combine(dir, "site.ms3")
        Assert.True(WriteInputDataMS3.WriteInputData(ms3, DefinitionInputData.inputData))

        Assert.True(ReadMs3(ms3))
        With DefinitionInputData.inputData
            Assert.Equal("SITE B", .op02.IDNT)
            Assert.Equal("2", .op02.ML)
            Assert.Equal("150", .op02.Layer(1).VS)
            Assert.Equal("400", .op02.Layer(2).VS)
            Assert.Equal("1200", .op02.Layer(2).POM)
            Assert.Equal("wave.txt", .op01.InWave(1).FNAME)
        End With
    End Sub

    ' A required field left blank ends the read with False; optionNo names the option for the
    ' message "errMsgGetData (OPTION n)" the main window shows.
    <Theory>
    <InlineData(1, "", 0)>
    <InlineData(5, "      2048      0.01      25.0TEST WAVE", 1)>
    <InlineData(18, "         0", 3)>
    Public Sub ReadMs3_BlankRequiredField_ReturnsFalseWithItsOption(lineIndex As Integer, blanked As String, opNo As Integer)
        Dim lines As String() = CType(Ms3Lines.Clone(), String())
        lines(lineIndex) = blanked
        Assert.False(ReadMs3(MakeFile("bad.ms3", lines)))
        Assert.Equal(opNo, CInt(DefinitionInputData.optionNo))
    End Sub

    <Fact>
    Public Sub ReadMsk_BlankLayerCount_ReturnsFalseWithOption2()
        Dim lines As String() = CType(MskLines.Clone(), String())
        lines(6) = "    0         0SITE B"
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.False(ReadInputDataMSK.ReadMskInputData(MakeFile("bad.msk", lines), DefinitionInputData.setOption))
        Assert.Equal(2, CInt(DefinitionInputData.optionNo))
    End Sub

    ' Option 16 with a blank KEYMAX field, option 17 whose card has a reference type in columns
    ' 11-15, as option 19 has, and option 15 ended by a negative LIN.
    <Fact>
    Public Sub ReadMs3_Op16BlankKeymaxOp17AndOp15Terminator()
        Dim ms3 As String = MakeFile("site.ms3", {
            " 2048                                9.8    0",
            "OPT 1",
            "  100 2048      0.01      25.0TEST WAVE",
            "    1wave.txt",
            "       1.0       0.0    0(8F10.3)",
            "    0", "", "    0", "",
            "OPT 2",
            "         3     SITE A                                                   1.0  100",
            "    1    0       2.0      18.0       0.0     150.0     450.0      0.02    0.02 1",
            "    2    0       3.0      19.0       0.0     250.0     750.0      0.02    0.02 1",
            "    3    0       0.0      20.0       0.0     400.0    1200.0      0.01    0.01 1",
            "OPT 3", "    3    0",
            "OPT 4", "    1    8      0.05      0.65    0    0    0",
            "OPT16",
            "    2     ",
            "    1    2",
            "    0    0",
            "OPT17",
            "    2    0    1",
            "    1    2",
            "    0    1",
            "    1    1",
            "OPT15",
            "   -1"})
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.True(ReadInputDataMS3.ReadInputData(ms3, DefinitionInputData.setOption))
        With DefinitionInputData.inputData
            Assert.Equal({"1", "2"}, .op16op21(2).LLL.Skip(1))
            Assert.Equal({"1"}, .op17(1).LL5.Skip(1))
            Assert.Equal({"2"}, .op17(2).LL5.Skip(1))
        End With
    End Sub

    ' Option 9 with eight depths, six on a card, and option 15 ended by a negative LIN.
    <Fact>
    Public Sub ReadMsk_Op09EightDepthsAndOp15Terminator()
        Dim msk As String = MakeFile("site.msk", {
            " 2048                        0",
            "OPT 1",
            "  100 2048      0.01TEST WAVE               0    0(8F10.3)                0",
            "       1.0       0.0      25.0wave.txt",
            "OPT 2",
            "    0    2    0SITE B",
            "    1 0       0       2.0       0.0      0.02      18.0     150.0       1.0  1.0SAND",
            "    2 0       0       0.0       0.0      0.01      20.0     400.0       1.0  1.0ROCK",
            "OPT 9",
            "    1    0",
            "    8    1    0    0    0  100       0.0      10.0",
            "       1.0       2.0       3.0       4.0       5.0       6.0",
            "       7.0       8.0",
            "OPT15",
            "    2    0    1    0    1       0.0",
            "OPT15",
            "   -1"})
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.True(ReadInputDataMSK.ReadMskInputData(msk, DefinitionInputData.setOption))
        With DefinitionInputData.inputData
            Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8"}, .op09(1).ZLD.Skip(1))
            Assert.Equal(1, .op15.Length - 1)
        End With
    End Sub

End Class
