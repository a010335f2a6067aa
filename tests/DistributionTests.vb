Imports System.Reflection
Imports Xunit
Imports SHAKE_Distribution
Imports SHAKE_Distribution.ModuleSetDrawData
Imports microSHAKE_3D
Imports R = microSHAKE_3D.My.Resources.Resources

' Results > Distribution: 004 writes the .shd file (Mdl_Shkgrp_filout) and the viewer
' (002_SHAKEDistribution, shk-dst.exe) reads it, draws it and keeps its settings.
Public Class DistributionTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID gives each test instance its own .shd path in the temp folder; xUnit makes one
    ''' instance per test and calls Dispose after it.
    ''' </summary>
    Private ReadOnly shd As String = IO.Path.Combine(IO.Path.GetTempPath(), "dst_" & Guid.NewGuid().ToString("N") & ".shd")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' File.Delete does nothing when the file is absent, so tests that never write the .shd end
        ' here too.
        IO.File.Delete(shd)
    End Sub

    ' A maximum of section nc1 (wave type sign), rslt row r, step j: each one different.
    Private Shared Function V(nc1 As Integer, sign As Integer, r As Integer, j As Integer) As Single
        ' Example: V(205, -1, 9, 1) = 205 + 0.9 + 0.01 + 0.5 = 206.41. The assertions compare
        ' against V itself, so the rounding to Single is the same on both sides.
        Return CSng(nc1 + r / 10 + j / 100 + If(sign < 0, 0.5, 0))
    End Function

    ' Two layers on the base (ML 3, layers 2 m and 3 m thick), the first with VS, the second with
    ' GMOD only, and the maxima of solver version 2 for E+F and 2E, layer by layer.
    Private Shared Sub SmallResults(ByRef inData As MS3InputData, ByRef oData As MS3Output)
        ' Initialize comes before the fields are filled; ML "3" counts the base, and Layer is
        ' sized 0 to 3 with the cards at indices 1 to 3.
        inData.Initialize()
        inData.init.GTT = "9.8"
        inData.op02.ML = "3"
        ReDim inData.op02.Layer(3)
        inData.op02.Layer(1) = New Option02LayerCard With {.HL = "2.0", .W = "18.0", .VS = "150.0", .B = "0.02"}
        ' VS "0.0" makes the initial Vs come from GMOD and W: √(80000·9.8/19.6) = √40000 = 200.
        inData.op02.Layer(2) = New Option02LayerCard With {.HL = "3.0", .W = "19.6", .GMOD = "80000", .VS = "0.0", .B = "0.03"}
        ' HL "0.0" marks the base, which adds no depth node.
        inData.op02.Layer(3) = New Option02LayerCard With {.HL = "0.0", .W = "20.0", .VS = "400.0", .B = "0.01"}
        oData.Initialize()
        oData.solv_ver = 2
        oData.mat.ml = 3
        oData.mat.Initialize()
        For i As Integer = 1 To 3
            ' Final Vs is 105, 205, 305 and final damping 0.05, 0.06, 0.07 for layers 1 to 3; the
            ' reader's assertions check these.
            oData.mat.layer(i).vs = 100 * i + 5
            oData.mat.layer(i).bl = CSng((4 + i) / 100)
        Next
        ' Five result codes, each with a positive and a negative record, give ten maxr records.
        ' The reader places the negative ones under the second wave type.
        For Each nc1 As Integer In {201, 202, 204, 205, 213}
            For Each sign As Integer In {1, -1}
                Dim mr As New U07Maxr With {.nc1 = nc1, .n = 3}
                mr.Initialize()
                ' Rows 1 to 12 and steps 1 to 3 are used, and index 0 of each stays unused.
                ReDim mr.rslt(12, 3)
                For j As Integer = 1 To 3
                    ' i1 holds the sign times the step, so every record of one sign has i1 values
                    ' all of that sign.
                    mr.i1(j) = sign * j
                    For r As Integer = 1 To 12
                        mr.rslt(r, j) = V(nc1, sign, r, j)
                    Next
                Next
                ' Grows maxr by one and puts mr in the new last slot. This needs maxr to be an
                ' array after oData.Initialize.
                ReDim Preserve oData.maxr(oData.maxr.Length)
                oData.maxr(oData.maxr.Length - 1) = mr
            Next
        Next
    End Sub

    ' Writes the .shd as Results > Distribution does.
    Private Sub WriteShd()
        Dim inData As MS3InputData, oData As MS3Output, ierr As Integer
        ' The structures are filled ByRef, then handed to the writer as the menu passes them.
        SmallResults(inData, oData)
        Mdl_Shkgrp_filout.Shkgrp_filout(shd, inData, oData, ierr)
        Assert.Equal(0, ierr)
    End Sub

    ' The settings the viewer sets up after reading a file (FormDistribution's Load and Open).
    Private Shared Sub InitSettings()
        ' redim_graph_setting sizes gset's arrays before the init calls fill them. The unit
        ' strings and depth scale take gdata's values, so gdata must hold data first.
        redim_graph_setting(gset)
        init_drawing_number(gset.idwf)
        init_scaling_flag(gset.isclflg, gset.sclval)
        init_data_value_show(gset.idtshw)
        set_unit_string(gdata.sunt, gset.unit)
        init_depth_scale(gdata.dpth, gset.idptscl, gset.dptpos)
    End Sub

    ' Three layers over the base: four nodes from 0 down to -9 m.
    Private Shared Sub SetSmallData()
        ' Four depth nodes bound three layers, so strs, strn, vs and damp hold three rows. vs and
        ' damp hold two values per layer.
        gdata = New Graph_Data With {.ndpth = 4, .stspos = 1,
            .dpth = {0, -2, -5, -9}, .acc = {300, 250, 200, 150}, .vel = {30, 25, 20, 15}, .rdsp = {5, 3, 1, 0},
            .strs = {10, 20, 30}, .strn = {0.01, 0.02, 0.03},
            .vs = New Single(,) {{150, 120}, {200, 170}, {250, 230}}, .damp = New Single(,) {{0.02, 0.06}, {0.02, 0.05}, {0.03, 0.04}},
            .sunt = {"m", "cm/s^2", "cm/s", "cm", "kN/m^2", "%", "m/s", "%"}}
        InitSettings()
    End Sub

    ' Draws gdata with gset as FormDistribution does; returns Shake_graph's irtn.
    Private Shared Function Draw(pb As PictureBox) As Integer
        Dim iok As Integer
        ' The shared image flag is reset so each draw starts from the same module state.
        Mdl_Shake_draw.imgflg = 0
        ModalBoxes.During(Sub() Mdl_Shake_draw.Shake_graph(pb, gdata.ndpth, gdata.dpth, gset.nlygrp, gset.laygrp, gset.idwf,
                                                    gdata.acc, gdata.vel, gdata.rdsp, gdata.strs, gdata.strn, gdata.vs, gdata.damp,
                                                    gset.isclflg, gset.sclval, gset.unit, gset.idtshw, gset.idptscl, gset.dptpos, gdata.stspos, iok))
        ' Callers treat 0 as a drawn chart.
        Return iok
    End Function

#Region "Writer and reader"

    <Fact>
    Public Sub Shd_ReadsBackDepthsUnitsPropertiesAndTheMaximaPerWaveTypeAndDirection()
        WriteShd()
        Dim cd As Mdl_shkdat_get.CASE_DATA, sd(,) As Mdl_shkdat_get.SHAKE_DATA, err As Integer
        ' The reader fills cd and sd, and also fills the module-level gdata, which the depth and
        ' unit asserts read.
        Mdl_shkdat_get.shake_data_get(shd, cd, sd, err)
        Assert.Equal(0, err)
        Assert.Equal({"E+F", "2E"}, cd.ltype.Select(Function(x) x.Trim()))
        Assert.Equal({R.strXdir, R.strYdir, R.strZdir}, cd.wd.Select(Function(x) x.Trim()))
        Assert.Equal({0.0F, -2.0F, -5.0F}, gdata.dpth)
        Assert.Equal(R.strUnitAcc, gdata.sunt(1).Trim())
        Assert.Equal(R.strUnitPercent, gdata.sunt(7).Trim())
        ' Initial Vs from VS, or from GMOD and W when VS is 0; final Vs and damping from MAT.
        Assert.Equal({150.0F, 200.0F, 105.0F, 205.0F}, {cd.vs(0, 0), cd.vs(1, 0), cd.vs(0, 1), cd.vs(1, 1)})
        ' Initial damping comes from B (0.02, 0.03) and final damping from MAT's bl (0.05, 0.06).
        Assert.Equal({0.02F, 0.03F, 0.05F, 0.06F}, {cd.damp(0, 0), cd.damp(1, 0), cd.damp(0, 1), cd.damp(1, 1)})
        ' Wave type outer, direction inner; X, Y, Z take rslt rows 1, 3, 5 (stress τZX, τYZ, σZ:
        ' 9, 7, 5; strain γZX, γYZ, εZ: 5, 3, 1); node k is the top of layer k + 1.
        Assert.Equal({V(201, 1, 1, 1), V(201, 1, 1, 2), V(201, 1, 1, 3)}, sd(0, 0).acc)
        ' 2E (negative records), Y direction (row 3), node 1 (step 2).
        Assert.Equal(V(202, -1, 3, 2), sd(1, 1).vel(1))
        Assert.Equal(V(204, 1, 5, 3), sd(0, 2).rdsp(2))
        Assert.Equal({V(205, -1, 9, 1), V(205, -1, 9, 2)}, sd(1, 0).strs)
        Assert.Equal({V(213, 1, 1, 1), V(213, 1, 1, 2)}, sd(0, 2).strn)
        Assert.Equal(1S, sd(1, 2).stspos)
    End Sub

    <Fact>
    Public Sub Shd_NotWrittenWhenTheResultsLackTheMaterialSection()
        Dim inData As MS3InputData, oData As MS3Output, ierr As Integer
        SmallResults(inData, oData)
        ' An empty U07Mat stands for results without the material section.
        oData.mat = New U07Mat()
        ModalBoxes.During(Sub() Mdl_Shkgrp_filout.Shkgrp_filout(shd, inData, oData, ierr))
        ' The writer reports the failure through ierr and leaves no file behind.
        Assert.NotEqual(0, ierr)
        Assert.False(IO.File.Exists(shd))
    End Sub

#End Region

#Region "Results > Distribution"

    <Fact>
    Public Sub ResultsDistribution_WritesTheShdOfTheSolversResultsNextToTheInput()
        ' Behind the licence check, as the program runs after one that passed.
        ModuleMS3D.LimitToFunction(CheckHasp.CheckHasp.CheckHaspError.NoError)
        ' Dropping the extension turns the unique .shd name into a unique folder name for the
        ' solver run.
        Dim dir As String = IO.Path.ChangeExtension(shd, Nothing)
        IO.Directory.CreateDirectory(dir)
        Try
            ' Two soil layers (2 m, 3 m) on the base, a 64-step wave at the base as E+F.
            IO.File.WriteAllLines(IO.Path.Combine(dir, "wave.txt"),
                Enumerable.Range(0, 8).Select(Function(l) String.Concat(Enumerable.Range(8 * l, 8).Select(Function(k) (50 * Math.Sin(k / 3.0)).ToString("0.000").PadLeft(10)))))
            Dim ms3 As String = IO.Path.Combine(dir, "site.ms3")
            IO.File.WriteAllLines(ms3, {
                " 1024                                9.8    0",
                "OPT 1", "   64   64      0.02      20.0SINE", "    1wave.txt", "       1.0       0.0    0(8F10.3)", "    0", "", "    0", "",
                "OPT 2", "         3     SITE",
                "    1    0       2.0      17.0       0.0     120.0      0.45      0.03    0.03 1",
                "    2    0       3.0      18.0       0.0     240.0      0.45      0.02    0.02 1",
                "    3    0       0.0      21.0       0.0     500.0      0.45      0.01    0.01 1",
                "OPT 3", "    3    1", "OPT 4", "    1    1       5.0      0.65"})
            ' ReadInputData fills this array as it reads the options.
            DefinitionInputData.setOption = New Byte(0) {}
            Assert.True(ReadInputDataMS3.ReadInputData(ms3, DefinitionInputData.setOption))
            ' The solver stand-in built into the root bin/ beside the programs.
            Dim solver As String = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(DistributionTests).Assembly.CodeBase).LocalPath), "..", "..", "..", "..", "bin", "ms3slv.exe"))
            ' RunProgram returns the process exit code, and 0 means the solver finished.
            ' ReadOutput then loads its binary result file into DefinitionOutput.outData.
            Assert.Equal(0, RunSolver.RunProgram(solver, ms3, True, ProcessWindowStyle.Hidden))
            Assert.True(ReadBinaryOutput.ReadOutput(IO.Path.ChangeExtension(ms3, DefinitionOutput.U07Ext)))

            ' The menu's path: the .shd next to the input, then the viewer reads it.
            Dim ierr As Integer
            ' Uses the same shared input and output data the readers filled, as the menu does.
            Mdl_Shkgrp_filout.Shkgrp_filout(IO.Path.ChangeExtension(ms3, ".shd"), DefinitionInputData.inputData, DefinitionOutput.outData, ierr)
            Assert.Equal(0, ierr)
            Dim cd As Mdl_shkdat_get.CASE_DATA, sd(,) As Mdl_shkdat_get.SHAKE_DATA, err As Integer
            Mdl_shkdat_get.shake_data_get(IO.Path.ChangeExtension(ms3, ".shd"), cd, sd, err)
            Assert.Equal(0, err)
            Assert.Equal({0.0F, -2.0F, -5.0F}, cd.dpth)
            Assert.Equal(2, cd.nltype)
            ' The first E+F acceleration record (code 101, positive steps) has, in row 1 step 1,
            ' the X maximum at the top node.
            Dim accEF As U07Maxr = DefinitionOutput.outData.maxr.First(Function(m) m.nc1 = 101 AndAlso m.i1(1) > 0)
            Assert.Equal(accEF.rslt(1, 1), sd(0, 0).acc(0))
            ' Second layer (index 1), final column (index 1), compared with the solver's layer 2
            ' final Vs.
            Assert.Equal(DefinitionOutput.outData.mat.layer(2).vs, cd.vs(1, 1))
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

#End Region

#Region "Viewer"

    ' Opens the file in the viewer as its Load and File > Open do (the path and the data it reads
    ' are the form's own fields).
    Private Sub OpenInViewer(f As FormDistribution)
        Mdl_Shake_draw.imgflg = 0
        f.Show()
        ' The form keeps its path and data in private fields, so reflection sets them as Load and
        ' Open would.
        Dim field = Function(name As String) GetType(FormDistribution).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
        field("binaryPath").SetValue(f, shd)
        Dim args() As Object = {shd, Nothing, Nothing}
        ' MethodInfo.Invoke writes ByRef outputs back into args, which is where case_dt and
        ' shake_dt are read from next.
        Assert.True(CBool(GetType(FormDistribution).GetMethod("Get_ShakeData", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)))
        field("case_dt").SetValue(f, args(1))
        field("shake_dt").SetValue(f, args(2))
        ' The settings come last, after the data they depend on is in place.
        InitSettings()
    End Sub

    <Fact>
    Public Sub Viewer_PickingDirectionAndWaveTypeDrawsThatRecord()
        WriteShd()
        Using f As New FormDistribution()
            OpenInViewer(f)
            ' Saving text is off until a direction and wave type are picked.
            Assert.False(f.ButtonSaveText.Enabled)
            ModalBoxes.During(Sub()
                           f.ComboDirection.SelectedIndex = 1
                           f.ComboLayerType.SelectedIndex = 1
                       End Sub)
            ' Y direction on 2E: acceleration at node 1 is row 3, step 2 of the negative 201
            ' record. Stress in the first layer is row 7 (τYZ) of 205.
            Assert.Equal(V(201, -1, 3, 2), gdata.acc(1))
            Assert.Equal(V(205, -1, 7, 1), gdata.strs(0))
            Assert.True(f.ButtonSaveText.Enabled)
            Dim bmp As Bitmap = DirectCast(f.PictureChart.Image, Bitmap)
            ' Scans every pixel for pure blue, which shows the chart was drawn into the picture
            ' box.
            Assert.Contains(Enumerable.Range(0, bmp.Width).SelectMany(Function(x) Enumerable.Range(0, bmp.Height).Select(Function(y) bmp.GetPixel(x, y).ToArgb())), Function(c) c = Color.Blue.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Viewer_OpensWithAllPanelsInOrderAutoScaledOverTheWholeDepth()
        WriteShd()
        Using f As New FormDistribution()
            OpenInViewer(f)
        End Using
        ' Open shows all seven panels in order, each auto-scaled with values shown. The depth
        ' range runs from the top node 0 to the deepest node −5.
        Assert.Equal({1, 2, 3, 4, 5, 6, 7}, gset.idwf)
        Assert.All(gset.isclflg, Sub(x) Assert.Equal(1, x))
        Assert.All(gset.idtshw, Sub(x) Assert.Equal(1, x))
        Assert.Equal(0, gset.idptscl)
        Assert.Equal({0.0F, -5.0F}, gset.dptpos)
        Assert.Equal(R.strUnitAcc, gset.unit(1))
    End Sub

#End Region

#Region "Slips mended"

    <Fact>
    Public Sub Settings_AcceptADepthRangeFromTopDownToBottom()
        SetSmallData()
        Using d As New DialogSetting()
            d.Show()
            d.RadioManual0.Checked = True
            d.TextMin0.Text = "0"
            d.TextMax0.Text = "-5"
            ' Validation runs only when focus leaves a box, so OnValidated is invoked directly
            ' through reflection.
            ModalBoxes.During(Sub() GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.TextMax0, {EventArgs.Empty}))
            ' A bottom below the top is accepted and the text kept.
            Assert.Equal("-5", d.TextMax0.Text)
            d.OK_Button.PerformClick()
        End Using
        Assert.Equal({0.0F, -5.0F}, gset.dptpos)
        Assert.Equal(0, Draw(New PictureBox With {.Size = New Size(900, 460)}))
    End Sub

    <Fact>
    Public Sub Settings_ARejectedDepthBottomIsNotKept()
        SetSmallData()
        Using d As New DialogSetting()
            d.Show()
            d.RadioManual0.Checked = True
            d.TextMin0.Text = "-2"
            d.TextMax0.Text = "0"
            ModalBoxes.During(Sub() GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.TextMax0, {EventArgs.Empty}))
            ' A bottom of 0 above the top of −2 is rejected and the box cleared.
            Assert.Equal("", d.TextMax0.Text)
            d.OK_Button.PerformClick()
        End Using
        ' The top −2 is kept, and the bottom falls back to the deepest node −9.
        Assert.Equal({-2.0F, -9.0F}, gset.dptpos)
    End Sub

    <Fact>
    Public Sub Drawing_ReorderedPanelsKeepTheirManualScale()
        SetSmallData()
        ' Swaps the first two panels and gives the first a manual scale, flag 2, with 500 in its
        ' second scale value. The draw must still succeed.
        gset.idwf(0) = 2 : gset.idwf(1) = 1
        gset.isclflg(0) = 2 : gset.sclval(0, 1) = 500
        Assert.Equal(0, Draw(New PictureBox With {.Size = New Size(900, 460)}))
    End Sub

    <Fact>
    Public Sub Drawing_DepthLabelsKeepTheirLeadingDigits()
        ' Elevations from 15 m down to 2 m: the top label 15.0 is a digit wider than the base's 2.0.
        SetSmallData()
        ' InitSettings runs again because the depth scale is derived from dpth.
        gdata.dpth = {15, 10, 5, 2} : InitSettings()
        Dim pb As New PictureBox With {.Size = New Size(900, 460)}
        Assert.Equal(0, Draw(pb))
        Dim bmp As Bitmap = DirectCast(pb.Image, Bitmap)
        ' The ground line (gray) and the frame bottom (black) just right of the frame's left side.
        Dim yTop As Integer = Enumerable.Range(0, 460).First(Function(y) bmp.GetPixel(92, y).ToArgb() = Color.Gray.ToArgb())
        Dim yBase As Integer = Enumerable.Range(0, 460).Last(Function(y) bmp.GetPixel(92, y).ToArgb() = Color.Black.ToArgb())
        ' The width of the ink of the depth label beside a line, left of the frame.
        Dim ink = Function(y0 As Integer) Enumerable.Range(40, 50).Where(Function(x) Enumerable.Range(y0 - 3, 7).Any(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.5)).ToArray()
        Dim top() As Integer = ink(yTop), bas() As Integer = ink(yBase)
        ' The two-digit top label must be more than 4 pixels wider than the base's label.
        Assert.True(top.Last() - top.First() > bas.Last() - bas.First() + 4)
    End Sub

    <Fact>
    Public Sub Printing_KeepsTheImageOnScreen()
        Using f As New FormDistribution()
            f.PictureChart.Image = New Bitmap(200, 100)
            Using page As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(page)
                Dim e As New Printing.PrintPageEventArgs(g, New Rectangle(10, 10, 380, 280), New Rectangle(0, 0, 400, 300), Nothing)
                ' The print handler is called directly with a page bitmap and margins of 10.
                GetType(FormDistribution).GetMethod("pd_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, e})
            End Using
            ' The on-screen image keeps its 200-pixel width after printing.
            Assert.Equal(200, f.PictureChart.Image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub Viewer_FileOpenOfAFileTheReaderRefusesLeavesTheViewerAsItWas()
        IO.File.WriteAllText(shd, "not a distribution file")
        ' Resets the shared data and settings to their state before any file is opened.
        gdata = New Graph_Data : gset = New Graph_Setting : Mdl_Shake_draw.imgflg = 0   ' as before the first file
        ' A Windows Forms timer ticks through the message loop, which the modal open dialog keeps
        ' pumping, so Tick can fill the dialog in while MenuOpen waits.
        Using f As New FormDistribution(), tmr As New Timer With {.Interval = 100}
            f.Show()
            ' Types the file into the open dialog's name box and presses Open.
            AddHandler tmr.Tick, Sub()
                                     For Each dlg As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                         ' The drop-down combo of the open dialog is its file-name
                                         ' box.
                                         dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = shd
                                         dlg.AcceptButton.PerformClick()
                                     Next
                                 End Sub
            tmr.Start()
            f.MenuOpen.PerformClick()
            ' A refused file fills no direction list and keeps Save disabled. The shared settings
            ' stay unset, as the asserts after the form closes show.
            Assert.Empty(f.ComboDirection.Items)
            Assert.False(f.ButtonSaveText.Enabled)
        End Using
        Assert.Null(gset.idwf)
        Assert.Null(gdata.sunt)
    End Sub

    <Fact>
    Public Sub Settings_CancelLeavesTheSettingsAsTheyWere()
        SetSmallData()
        Using d As New DialogSetting()
            d.Show()
            ' An entry of 0 is typed and then Cancel pressed.
            d.TextDrawNo1.Text = "0"
            d.Cancel_Button.PerformClick()
        End Using
        ' The panel order is unchanged because Cancel stores nothing.
        Assert.Equal({1, 2, 3, 4, 5, 6, 7}, gset.idwf)
    End Sub

    <Fact>
    Public Sub SaveValues_WritesTheDampingInPercentAsTheChartShowsIt()
        SetSmallData()
        Dim csv As String = IO.Path.ChangeExtension(shd, ".csv")
        Using f As New FormDistribution()
            ' write_text_data is private and is called through reflection with the path and gdata.
            GetType(FormDistribution).GetMethod("write_text_data", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {csv, gdata})
        End Using
        Dim rows() As String = IO.File.ReadAllLines(csv)
        IO.File.Delete(csv)
        ' The two damping columns, from the tenth on, carry "%" units in the header row.
        Assert.Equal({"%", "%"}, rows(1).Split(","c).Skip(9))
        ' Damping is multiplied by 100: 0.02 and 0.06 give "2,6" for layer 1, and the same holds
        ' for each layer.
        Assert.Equal({"2,6", "2,5", "3,4"}, rows.Skip(2).Take(3).Select(Function(r) String.Join(",", r.Split(","c).Skip(9))))
    End Sub

#End Region

End Class
