Imports System.Reflection
Imports Xunit
Imports SHAKE_Distribution
Imports SHAKE_Distribution.ModuleSetDrawData

' The distribution viewer (002_SHAKEDistribution, shk-dst.exe): its settings and drawing.
Public Class DistributionTests

    ' The settings the viewer sets up after reading a file (FormDistribution's Load and Open).
    Private Shared Sub InitSettings()
        redim_graph_setting(gset)
        init_drawing_number(gset.idwf)
        init_scaling_flag(gset.isclflg, gset.sclval)
        init_data_value_show(gset.idtshw)
        set_unit_string(gdata.sunt, gset.unit)
        init_depth_scale(gdata.dpth, gset.idptscl, gset.dptpos)
    End Sub

    ' Three layers over the base: four nodes from 0 down to -9 m.
    Private Shared Sub SetSmallData()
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
        Mdl_Shake_draw.imgflg = 0
        CloseBoxes(Sub() Mdl_Shake_draw.Shake_graph(pb, gdata.ndpth, gdata.dpth, gset.nlygrp, gset.laygrp, gset.idwf,
                                                    gdata.acc, gdata.vel, gdata.rdsp, gdata.strs, gdata.strn, gdata.vs, gdata.damp,
                                                    gset.isclflg, gset.sclval, gset.unit, gset.idtshw, gset.idptscl, gset.dptpos, gdata.stspos, iok))
        Return iok
    End Function

    ' Closes any modal box the code opens, so that a test fails rather than waits on it.
    Private Shared Sub CloseBoxes(act As Action)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
    End Sub

#Region "Slips mended"

    <Fact>
    Public Sub Settings_AcceptADepthRangeFromTopDownToBottom()
        SetSmallData()
        Using d As New DialogSetting()
            d.Show()
            d.RadioManual0.Checked = True
            d.TextMin0.Text = "0"
            d.TextMax0.Text = "-5"
            CloseBoxes(Sub() GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.TextMax0, {EventArgs.Empty}))
            Assert.Equal("-5", d.TextMax0.Text)
            d.OK_Button.PerformClick()
        End Using
        Assert.Equal({0.0F, -5.0F}, gset.dptpos)
        Assert.Equal(0, Draw(New PictureBox With {.Size = New Size(900, 460)}))
    End Sub

    <Fact>
    Public Sub Drawing_ReorderedPanelsKeepTheirManualScale()
        SetSmallData()
        gset.idwf(0) = 2 : gset.idwf(1) = 1
        gset.isclflg(0) = 2 : gset.sclval(0, 1) = 500
        Assert.Equal(0, Draw(New PictureBox With {.Size = New Size(900, 460)}))
    End Sub

    <Fact>
    Public Sub Printing_KeepsTheImageOnScreen()
        Using f As New FormDistribution()
            f.PictureChart.Image = New Bitmap(200, 100)
            Using page As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(page)
                Dim e As New Printing.PrintPageEventArgs(g, New Rectangle(10, 10, 380, 280), New Rectangle(0, 0, 400, 300), Nothing)
                GetType(FormDistribution).GetMethod("pd_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, e})
            End Using
            Assert.Equal(200, f.PictureChart.Image.Width)
        End Using
    End Sub

#End Region

End Class
