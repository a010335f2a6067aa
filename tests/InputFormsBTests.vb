Imports System.IO
Imports Xunit
Imports microSHAKE_3D
Imports CheckHasp.CheckHasp

' The main program's option windows (004_microSHAKE3D): analysis control (initialisation and
' option 4), the output-layer options 5/17/18/19, and options 9, 15, 16/21 and 20. Each opens on
' data read from a small .ms3, is edited, and OK stores into inputData and setOption; Save writes it.
' The windows work on the module globals, so these tests share the collection of the other 004 tests.
<Collection("microSHAKE3D input data")>
Public Class InputFormsBTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "ms3formsB_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly main As MS3DMain = Global.microSHAKE_3D.My.MyProject.Forms.MS3DMain

    ' Three layers; options 20, 1, 2, 3, 4 and two option 15 cards (layers 2 and 1).
    Private Shared ReadOnly Ms3Lines As String() = {
        "*--- site C: three layers",
        " 2048                                9.8    0",
        "OPT20", "    0",
        "OPT 1",
        "  100 2048      0.01      25.0TEST WAVE",
        "    1wave.txt",
        "       1.0       0.0    0(8F10.3)",
        "    0", "", "    0", "",
        "OPT 2",
        "         3     SITE C                                                   1.0  100",
        "    1    0       2.0      18.0       0.0     150.0     450.0      0.02    0.02 1",
        "    2    0       3.0      19.0       0.0     250.0     750.0      0.02    0.02 1",
        "    3    0       0.0      20.0       0.0     400.0    1200.0      0.01    0.01 1",
        "OPT 3", "    3    0",
        "OPT 4", "    1    8      0.05      0.65    0    0    0",
        "OPT15", "    3    0    2    1    1       0.0",
        "OPT15", "    3    0    1    0    1       0.0",
        "*--- END"}

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' Tests start behind the licence check, as the program does after a licence that passed.
        ModuleMS3D.LimitToFunction(CheckHaspError.NoError)
        Dim ms3 As String = Path.Combine(dir, "site.ms3")
        File.WriteAllLines(ms3, Ms3Lines)
        DefinitionInputData.setOption = New Byte(0) {}
        Assert.True(ReadInputDataMS3.ReadInputData(ms3, DefinitionInputData.setOption))
        ' Only the window's OK is to register its option.
        DefinitionInputData.setOption = New Byte(0) {}
        main.selLang = "en-US"
        main.isEdited = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f IsNot main Then f.Close()
        Next
        Directory.Delete(dir, True)
    End Sub

    ' Shows the window the menu opens (the main window itself can't be shown: it stops at the licence
    ' check, so the window is shown on its own).
    Private Shared Function Open(Of T As Form)(form As T) As T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Saves as File > Save does and returns the data lines of the cards of one option, e.g. "OPT 4".
    Private Function SavedCards(opt As String) As List(Of String)
        Dim saved As String = Path.Combine(dir, "saved.ms3")
        Assert.True(WriteInputDataMS3.WriteInputData(saved, DefinitionInputData.inputData))
        Dim cards As New List(Of String)
        Dim inCard As Boolean = False
        For Each line As String In File.ReadAllLines(saved)
            If line.StartsWith("OPT") Then
                inCard = (line = opt)
            ElseIf inCard AndAlso Not line.StartsWith("*") Then
                cards.Add(line)
            End If
        Next
        Return cards
    End Function

    Private Shared Sub AssertOptionSet(opNo As Byte)
        Assert.Contains(opNo, DefinitionInputData.setOption.Skip(1))
        Assert.True(Global.microSHAKE_3D.My.MyProject.Forms.MS3DMain.isEdited)
    End Sub

    <Fact>
    Public Sub InitOp04_OK_StoresIterationsAndSwitch_AndSaveWritesThem()
        Dim form = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataInitOp04)
        Assert.Equal("8", form.TextITMAX.Text)
        Assert.True(form.RadioKS1.Checked)
        form.TextITMAX.Text = "12"
        form.RadioKS0.Checked = True
        form.ButtonOK.PerformClick()

        Assert.Equal("12", DefinitionInputData.inputData.op04.ITMAX)
        Assert.Equal("0", DefinitionInputData.inputData.op04.KS)
        AssertOptionSet(4)
        Assert.Equal({"    0   12      0.05      0.65    0    0    0"}, SavedCards("OPT 4"))
    End Sub

    <Fact>
    Public Sub Op05_OK_StoresTheChosenLayer_AndSaveWritesIt()
        Dim form As New InputDataOp05Op17Op18Op19()
        form.opNo = 5
        Open(form)
        ' Layer 2, E+F column: "1" (middle of layer) picked in the cell's list; every other cell
        ' stays "-".
        Dim g As DataGridView = form.DataOp05
        g.CurrentCell = g(1, 1)
        g.BeginEdit(True)
        CType(g.EditingControl, ComboBox).SelectedItem = Global.microSHAKE_3D.My.Resources.Resources.op05_LP5A_1
        Assert.True(g.EndEdit())
        Assert.Equal(Global.microSHAKE_3D.My.Resources.Resources.op05_LP5A_1, g(1, 1).FormattedValue)
        form.ButtonOK.PerformClick()

        With DefinitionInputData.inputData.op05(2)
            Assert.Equal("1", .MAXDAT)
            Assert.Equal({"2", "1", "1"}, {CStr(.LL5(1)), CStr(.LT5(1)), CStr(.LP5(1))})
        End With
        AssertOptionSet(5)
        Assert.Equal({"    1    0    0", "    2", "    1", "    1"}, SavedCards("OPT 5"))
    End Sub

    <Fact>
    Public Sub Op19_OK_StoresReferenceLayerAndType_AndSaveWritesThem()
        Dim form As New InputDataOp05Op17Op18Op19()
        form.opNo = 19
        Open(form)
        form.TextKIJUNL.Text = "3"
        form.RadioKIJUNT1.Checked = True
        form.DataOp05(0, 0).Value = Global.microSHAKE_3D.My.Resources.Resources.op05_LP5A_0
        form.ButtonOK.PerformClick()

        ' Reference type 1, 2E column, top of layer: entry 3.
        With DefinitionInputData.inputData.op19(3)
            Assert.Equal({"1", "3", "1"}, {.MAXDAT, .KIJUNL, .KIJUNT})
            Assert.Equal("1", CStr(.LL5(1)))
        End With
        AssertOptionSet(19)
        Assert.Equal({"    1    3    1", "    1", "    0", "    0"}, SavedCards("OPT19"))
    End Sub

    <Fact>
    Public Sub Op09_OK_StoresTheTickedLayer_AndSaveWritesIt()
        Dim form = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataOp09)
        Dim g As DataGridView = form.DataOp09
        g("ColLT1_1", 1).Value = True
        g("ColKA", 1).Value = True
        g("ColN", 1).Value = "200"
        g("ColT1", 1).Value = "0.02"
        g("ColTN", 1).Value = "5"
        g("ColZLD1", 1).Value = "0.5"
        g("ColZLD2", 1).Value = "1.5"
        form.ButtonOK.PerformClick()

        With DefinitionInputData.inputData.op09(1)
            Assert.Equal({"2", "1", "2", "1", "0", "200"}, {.LL1, .LT1, .ND, .KA, .KV, .N})
            Assert.Equal("1.5", .ZLD(2))
        End With
        AssertOptionSet(9)
        Assert.Equal({"    2    1", "    2         1    0    0  200      0.02         5", "       0.5       1.5"},
                     SavedCards("OPT 9"))
    End Sub

    <Fact>
    Public Sub Op09_FlagsReadFromTheFile_ShowTicked()
        ' Layer 3, base: acceleration and displacement on, velocity off.
        Dim ms3 As String = Path.Combine(dir, "op09.ms3")
        File.WriteAllLines(ms3, Ms3Lines.Take(Ms3Lines.Length - 1).Concat(
            {"OPT 9", "    3    0", "    1         1    0    1  100      0.01        10", "       0.5", "*--- END"}))
        Assert.True(ReadInputDataMS3.ReadInputData(ms3, DefinitionInputData.setOption))
        Dim g As DataGridView = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataOp09).DataOp09
        Assert.Equal({True, False, True}, {g("ColKA", 2).Value, g("ColKV", 2).Value, g("ColKD", 2).Value})
    End Sub

    <Fact>
    Public Sub Op15_OK_StoresTheDamping_AndSaveWritesIt()
        Dim form = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataOp15)
        Dim g As DataGridView = form.DataOp15
        ' Rows: layer 1 2E, layer 1 E+F, layer 2 2E, layer 2 E+F, ...; the cards read are shown.
        Assert.Equal("3", CStr(g("ColLIN", 3).Value))
        Assert.Equal("3", CStr(g("ColLIN", 0).Value))
        g("ColDFA", 3).Value = "0.05"
        form.ButtonOK.PerformClick()

        With DefinitionInputData.inputData.op15(2)
            Assert.Equal({"2", "1", "0.05"}, {.LOUT, .LOTP, .DFA})
        End With
        AssertOptionSet(15)
        Assert.Equal({"    3    0    1    0    1       0.0", "    3    0    2    1    1      0.05"}, SavedCards("OPT15"))
    End Sub

    <Fact>
    Public Sub Op16_OK_StoresTheTickedLayers_AndSaveWritesThem()
        Dim form = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataOp16Op21)
        form.ButtonDefault.PerformClick()
        ' Fixed: layer 1 unticked; free field: both layers ticked by Default.
        form.DataOp16(0, 0).Value = False
        form.ButtonOK.PerformClick()

        With DefinitionInputData.inputData.op16op21(2)
            Assert.Equal("1", CStr(.MAXDAT))
            Assert.Equal({"2", "0"}, {.LLL(1), .LLGS(1)})
        End With
        Assert.Equal("2", CStr(DefinitionInputData.inputData.op16op21(4).MAXDAT))
        AssertOptionSet(16)
        ' KSIG 0: the cards are option 16; all layers (KEYMAX 1), then the ticked ones.
        Assert.Equal({"    2    1", "    1    2", "    0    0", "    1    0", "    2", "    0",
                      "    2    1", "    1    2", "    1    1", "    2    0", "    1    2", "    1    1"},
                     SavedCards("OPT16"))
    End Sub

    <Fact>
    Public Sub Op20_OK_StoresContinuationToBedrock_AndSaveWritesIt()
        Dim form = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataOp20)
        Assert.True(form.RadioIFLGT70.Checked)
        form.RadioIFLGT71.Checked = True
        form.ButtonOK.PerformClick()

        Assert.Equal("1", DefinitionInputData.inputData.op20.IFLGT7)
        AssertOptionSet(20)
        Assert.Equal({"    1"}, SavedCards("OPT20"))
    End Sub

    ' The options that need layers are refused while option 2 has none: the menu shows
    ' errMsgSetOp05 and opens no window. The message box is closed as soon as it shows.
    <Theory>
    <InlineData("MenuOp05")>
    <InlineData("MenuOp09")>
    <InlineData("MenuOp15")>
    <InlineData("MenuOp16")>
    <InlineData("MenuOp17")>
    <InlineData("MenuOp18")>
    <InlineData("MenuOp19")>
    Public Sub Menu_WithoutLayers_RefusesWithErrMsgSetOp05(menuName As String)
        DefinitionInputData.inputData.op02.ML = 0
        Using boxes As New ModalBoxes()
            CType(main.GetType().GetProperty(menuName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), ToolStripMenuItem).PerformClick()
            Assert.Equal({Global.microSHAKE_3D.My.Resources.Resources.errMsgSetOp05}, boxes.Texts)
        End Using
        Assert.Empty(main.MdiChildren)
    End Sub

    ' Blank entries in the analysis control window are stored as the defaults, not left blank.
    <Fact>
    Public Sub InitOp04_BlankEntries_AreStoredAsDefaults()
        Dim form = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataInitOp04)
        form.TextGTT.Text = ""
        form.TextITMAX.Text = " "
        form.TextERR.Text = ""
        form.TextPRMUL.Text = ""
        form.ButtonOK.PerformClick()
        With DefinitionInputData.inputData
            Assert.Equal(CSng(9.8).ToString, .init.GTT)
            Assert.Equal({"1", CSng(5.0).ToString, CSng(0.65).ToString}, {.op04.ITMAX, .op04.ERR, .op04.PRMUL})
        End With
    End Sub

    ' Rows the option 9 and 15 windows can't use are dropped: option 9 without any of acceleration,
    ' velocity or displacement ticked, option 15 without either rotation ticked.
    <Fact>
    Public Sub Op09AndOp15_RowsWithoutAnOutputOrRotation_AreNotStored()
        Dim form9 = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataOp09)
        form9.DataOp09("ColLT1_0", 0).Value = True
        form9.DataOp09("ColN", 0).Value = "100"
        form9.ButtonOK.PerformClick()
        Assert.Single(DefinitionInputData.inputData.op09)

        Dim form15 = Open(Global.microSHAKE_3D.My.MyProject.Forms.InputDataOp15)
        form15.DataOp15("ColLINT0", 0).Value = False
        form15.ButtonOK.PerformClick()
        With DefinitionInputData.inputData
            Assert.Equal(2, .op15.Length)
            Assert.Equal({"2", "1"}, {.op15(1).LOUT, .op15(1).LOTP})
        End With
    End Sub

End Class
