Imports System.IO
Imports System.Text
Imports sf_prpgrp
Imports Xunit

' The property curve viewer (001_sfprpgrp): reading a .ms3 through smpre, choosing a set and its
' points, the τ/G0-γ loops, interpolation through sf_prp_intpl, axes, image and CSV output, the
' version dialog, and a helper that fails.
Public Class SfprpgrpTests

    ' The viewer starts its helpers from the entry assembly's folder, and the test host has none.
    ' The tests run in a domain of their own whose entry assembly is the stand-in smpre copied
    ' beside the tests (run once there), leaving the test host's as it is.
    Private Shared ReadOnly helpers As AppDomain = HelperDomain()

    Private Shared Function HelperDomain() As AppDomain
        Dim setup As New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ShadowCopyFiles = "false"}
        Dim d As AppDomain = AppDomain.CreateDomain("sfprpgrp", Nothing, setup)
        d.ExecuteAssembly(Path.Combine(setup.ApplicationBase, "smpre.exe"), {"0"})
        Return d
    End Function

    ''' <summary>Runs body in the helpers' domain; a failure there comes back as its text.</summary>
    Private Shared Sub InHelpers(ByVal body As CrossAppDomainDelegate)
        helpers.SetData("body", body)
        helpers.DoCallBack(AddressOf RunBody)
        Dim err As Object = helpers.GetData("error")
        If err IsNot Nothing Then Throw New Xunit.Sdk.XunitException(CStr(err))
    End Sub

    Private Shared Sub RunBody()
        Dim d As AppDomain = AppDomain.CurrentDomain
        d.SetData("error", Nothing)
        Try
            CType(d.GetData("body"), CrossAppDomainDelegate)()
        Catch ex As Exception
            d.SetData("error", ex.ToString())
        End Try
    End Sub

    Private Shared ReadOnly Property Frm As sf_prpgrp_frm
        Get
            Return sf_prpgrp.My.MyProject.Forms.sf_prpgrp_frm
        End Get
    End Property

    ''' <summary>One option 08 curve in the column layout of WriteInputDataMS3.</summary>
    Private Shared Function Curve(ByVal id As String, ByVal ip As Integer, ByVal ep As Integer, ByVal x() As Double, ByVal g() As Double, ByVal h() As Double) As String
        Dim row As Func(Of Double(), String) = Function(v) String.Concat(v.Select(Function(d) d.ToString(Globalization.CultureInfo.InvariantCulture).PadLeft(10))) & vbCrLf
        Dim pad As String = Space(44 - Encoding.GetEncoding(932).GetByteCount(id))
        Return x.Length.ToString.PadLeft(5) & Space(5) & id & pad & Space(16) & ip.ToString.PadLeft(5) & ep.ToString.PadLeft(5) & vbCrLf &
            row(x) & row(g) & x.Length.ToString.PadLeft(5) & Space(5) & id & vbCrLf & row(x) & row(h)
    End Function

    ''' <summary>Reads a .ms3 with two curves (SAND and 粘土) into the module, as the read button does.</summary>
    Private Shared Function ReadMs3(Optional ByVal opt8 As Boolean = True, Optional ByVal name As String = "in.ms3") As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sfprpgrp_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim f As String = Path.Combine(dir, name)
        Dim s As String = "*---- test" & vbCrLf & "    5" & Space(25) & "     9.800    0" & vbCrLf
        If opt8 Then
            s &= "OPT 8" & vbCrLf & "    2" & Space(25) & "curves" & vbCrLf &
                Curve("SAND", 0, 2, {0.001, 0.01, 0.1}, {0.9, 0.6, 0.3}, {2, 6, 12}) &
                Curve("粘土", 1, 3, {0.001}, {0.8}, {3})
        End If
        File.WriteAllText(f, s, Encoding.GetEncoding(932))
        Frm.inpdt_txtbox.Text = f
        Dim irtn As Integer = -1
        grp_data_set(irtn)
        Assert.Equal(0, irtn)
        Return dir
    End Function

    ''' <summary>Chooses set ityp with only its first npnt points checked, and interpolates it.</summary>
    Private Shared Sub ChooseSet(ByVal ityp As Integer, ByVal npnt As Integer)
        Dim irtn As Integer
        ipl_no = ityp
        treeview_set(Frm.prp_TreeView, irtn)
        For i As Integer = npnt To Frm.prp_TreeView.Nodes.Count - 1
            Frm.prp_TreeView.Nodes(i).Checked = False
        Next
        treeview_check(Frm.prp_TreeView, irtn)
        iplflg = 0
        intpl_data_set(irtn)
        Assert.Equal(0, irtn)
    End Sub

    Private Shared Function CountColor(ByVal img As Bitmap, ByVal c As Color, ByVal x0 As Integer) As Integer
        Dim n As Integer = 0
        For x As Integer = x0 To img.Width - 1
            For y As Integer = 0 To img.Height - 1
                If img.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub ReadInput_ListsTheSetsWithTheirPointsAndLoops()
        InHelpers(Sub()
            Dim dir As String = ReadMs3()
            Assert.Equal(2, prp_inp.matyp)
            Assert.Equal({"  1:SAND", "  2:粘土"}, Frm.cmbbox_data.Items.Cast(Of String)())
            Assert.Equal({3, 1}, nopch)
            Assert.Equal({1, 3}, {kprint(1), kprexp(1)})
            Assert.Equal(0.01, strn(1, 0), 12)
            Assert.Equal(6.0, dinp(1, 0), 12)
            ' Loop start (θ = 0) under G(1-2β²+2iβ√(1-β²)): γ = 0.01 %, τ/G0 = 0.6·γ·(1 - 2·0.06²).
            Assert.Equal(0.0001, gam(0, 1, 0), 12)
            Assert.Equal(0.6 * 0.0001 * (1 - 2 * 0.06 ^ 2), tau(0, 1, 0), 12)
            Assert.Empty(Directory.GetFiles(dir, "*.grp"))
        End Sub)
    End Sub

    <Fact>
    Public Sub ChooseSet_ListsItsPointsAndTakesOnlyTheCheckedOnes()
        InHelpers(Sub()
            ReadMs3()
            ChooseSet(0, 3)
            Frm.prp_TreeView.Nodes(1).Checked = False
            treeview_check(Frm.prp_TreeView, 0)
            Assert.Equal({"  1:  0.0010", "  2:  0.0100", "  3:  0.1000"}, Frm.prp_TreeView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Assert.Equal(2, igrpnum)
            Assert.Equal({1, 3}, {ig_dtno(0), ig_dtno(1)})
            Assert.Equal(0.001, g_gam(0, 1), 12)
        End Sub)
    End Sub

    <Fact>
    Public Sub Interpolation_FollowsTheSetsMethodsAndExtrapolatesPastTheLastPoint()
        InHelpers(Sub()
            Dim dir As String = ReadMs3()
            ChooseSet(0, 3)
            ' 3 points × 20: G/G0 linear in log γ between them, then τ constant up to ten times the last strain.
            Assert.Equal(60, nintpl)
            Assert.Equal(Math.Sqrt(0.001 * 0.01), gsitpl(10), 12)
            Assert.Equal(0.75, ggitpl(10), 12)
            Assert.Equal(4.0, gditpl(10), 12)
            Assert.Equal(1.0, gsitpl(59), 12)
            Assert.Equal(0.3 * 0.1 / 100, gtitpl(59), 12)
            Assert.All(igstat, Sub(s) Assert.Equal(0, s))
            Assert.Empty(Directory.GetFiles(dir, "*.ipl"))
        End Sub)
    End Sub

    <Fact>
    Public Sub TauGammaGraph_DrawsTheLoopOfEachCheckedPoint()
        InHelpers(Sub()
            ReadMs3()
            ChooseSet(0, 1)
            imgflg = 0
            prp_graph(0)
            Dim img As Bitmap = CType(Frm.prp_pctbox.Image, Bitmap)
            ' The first loop is blue; the right half of the picture holds half of it, clear of the legend.
            Assert.InRange(CountColor(img, Color.Blue, img.Width \ 2), 20, Integer.MaxValue)
        End Sub)
    End Sub

    <Fact>
    Public Sub AxisSettings_AManualRangeAboveTheLoopsLeavesThemOutOfTheGraph()
        InHelpers(Sub()
            ReadMs3()
            ChooseSet(0, 1)
            Dim dlg As New dlg_axis()
            Try
                igrpaxs = 1
                dlg.rdobtn1_manual.PerformClick()
                Assert.Equal(2, itgvert_axsflg)
                tgvert_max = 2.0
                tgvert_min = 1.0
                prp_graph(0)
                Assert.Equal(0, CountColor(CType(Frm.prp_pctbox.Image, Bitmap), Color.Blue, Frm.prp_pctbox.Image.Width \ 2))
            Finally
                dlg.Dispose()
                itgvert_axsflg = 1
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub ImageOutput_AfterAPartialRepaintTheGraphStillFillsTheWholeImage()
        InHelpers(Sub()
            ReadMs3()
            ChooseSet(0, 3)
            imgipl = 0
            Using g As Graphics = Frm.CreateGraphics()
                ipl_graph(New PaintEventArgs(g, New Rectangle(0, 0, 120, 60)), 0)
            End Using
            Dim img As Bitmap = CType(Frm.ipl_pctbox.Image, Bitmap)
            Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
            img.Save(path, Imaging.ImageFormat.Png)
            ' The frame's right edge lies at 0.88 of the width, wherever the repaint began.
            Using saved As New Bitmap(path)
                Dim y As Integer = CInt(saved.Height * 0.45)
                Assert.Contains(Enumerable.Range(CInt(saved.Width * 0.88) - 2, 5), Function(x) saved.GetPixel(x, y).ToArgb() = Color.Black.ToArgb())
            End Using
            File.Delete(path)
        End Sub)
    End Sub

    <Fact>
    Public Sub CsvOutput_WritesTheChosenSetWithFewerPointsChecked()
        InHelpers(Sub()
            Dim dir As String = ReadMs3()
            ChooseSet(1, 1)
            prp_csvfilput(Path.Combine(dir, "prp.csv"), 0)
            skltn_csvfilput(Path.Combine(dir, "skl.csv"), 0)
            intpl_csvfilput(Path.Combine(dir, "ipl"), 0)
            Dim rd As Func(Of String, String()) = Function(f) File.ReadAllLines(Path.Combine(dir, f), Encoding.GetEncoding(932))
            Dim prp() As String = rd("prp.csv"), skl() As String = rd("skl.csv"), ipl() As String = rd("ipl.csv")
            Assert.Equal("2,0:G*=G(1-2β^2+2iβ*SQRT(1-β^2))", prp(1))
            Assert.Equal("2,粘土", prp(4).TrimEnd())
            Assert.Equal("1,1.0000E-03,8.0000E-01,3.0000E+00", prp(6))
            Assert.Equal("1,1.0000E-05,7.9856E-06", prp(9))
            Assert.Equal("2,粘土", skl(4).TrimEnd())
            Assert.Equal("20,1：τ-γ線形補間,3：双曲線補間", skl(6))
            Assert.Equal("1,1.0000E-05,8.0000E-06", skl(9))
            Assert.Equal("2,粘土", ipl(4).TrimEnd())
            Assert.Equal("1,1.0000E-03,8.0000E-01,3.0000E+00", ipl(9))
        End Sub)
    End Sub

    <Fact>
    Public Sub ReadAndInterpolation_TakeAPathWithSpaces()
        InHelpers(Sub()
            Using boxes As New ModalBoxes()
                ReadMs3(, "in  put.ms3")
                Assert.Empty(boxes.Texts)
                ChooseSet(0, 3)
                Assert.Empty(boxes.Texts)
                Assert.Equal(0.75, ggitpl(10), 12)
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub VersionDialog_ShowsProductVersionAndCopyright()
        Using dlg As New Dlg_Version()
            dlg.Show()
            Assert.Equal("バージョン 1.0.0", dlg.Lbl_Version.Text)
            Assert.False(String.IsNullOrEmpty(dlg.Lbl_Product.Text))
            Assert.Contains("Copyright", dlg.Lbl_Copyright.Text)
            dlg.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReadInput_AHelperThatFailsClearsThePointsAndDisablesOutput()
        InHelpers(Sub()
            ReadMs3()
            ChooseSet(0, 3)
            Frm.画像出力ToolStripMenuItem.Enabled = True
            ' smpre exits nonzero on a file without option 08; its message box is closed.
            ModalBoxes.During(Sub() ReadMs3(False))
            Assert.Empty(Frm.prp_TreeView.Nodes)
            Assert.Equal(0, igrpnum)
            Assert.False(Frm.画像出力ToolStripMenuItem.Enabled)
        End Sub)
    End Sub

End Class

