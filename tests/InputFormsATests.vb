Imports System.IO
Imports System.Reflection
Imports microSHAKE_3D
Imports microSHAKE_3D.DefinitionInputData
Imports Xunit

' Edit windows of the main program (004): layers (option 02), curves (08), input wave and output
' (01, 03, 30) with the wave's text, the wave chart (read through READWAVE) and the curve chart.
' Each window is opened as its menu does, behind the licence check, on data made here.
Public Class InputFormsATests
    Implements IDisposable

    Private Shared ReadOnly Forms As microSHAKE_3D.My.MyProject.MyForms = microSHAKE_3D.My.MyProject.Forms
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "forms1_" & Guid.NewGuid().ToString("N"))

    ' What the main window's Load does after a licence that passed, then File > New data with one
    ' layer and one curve.
    Public Sub New()
        Directory.CreateDirectory(dir)
        ModuleMS3D.LimitToFunction(CheckHasp.CheckHasp.CheckHaspError.NoError)
        op08_ip_item = redim_op08_ip()
        op08_ep_item = redim_op08_ep()
        Forms.MS3DMain.selLang = "en-US"
        inputData.Initialize()
        inputDataFile = Nothing
        setOption = New Byte(0) {}
        With inputData.op02
            .ML = "1"
            .RedimPreserve()
            .Layer(1).K = "1" : .Layer(1).HL = "2.0" : .Layer(1).W = "18.0" : .Layer(1).GMOD = "0"
            .Layer(1).VS = "150.0" : .Layer(1).POM = "450.0" : .Layer(1).B = "0.02" : .Layer(1).JCARV0 = "1" : .Layer(1).KBO = "0"
        End With
        With inputData.op08
            .NSOILT = "1"
            .RedimPreserve()
            .Curve(1).NV1 = "1"
            .Curve(1).Initialize()
            .Curve(1).ID1 = "CLAY" : .Curve(1).ID2 = "CLAY" : .Curve(1).NV2 = "1" : .Curve(1).INTERP = "0" : .Curve(1).MEXTR = "0"
            .Curve(1).X1(1) = "0.0001" : .Curve(1).Y1(1) = "1.0" : .Curve(1).Y2(1) = "2.0" : .Curve(1).X2(1) = "0.0001"
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Directory.Delete(dir, True)
    End Sub

    ' The menu's OpenSubForm shows the window as a child of the main window, which stays hidden
    ' here (the licence stand-in refuses at its Load); the window is shown on its own instead,
    ' through the same Load.
    Private Shared Sub ShowAsMenu(frm As Form)
        frm.Show()
        Application.DoEvents()
    End Sub

    ' A wave file of one header line and 5 values in (3F10.4); its peak is -5.0.
    Private Function MakeWaveFile() As String
        Dim wave As String = Path.Combine(dir, "wave.txt")
        File.WriteAllText(wave, "test wave" & vbLf &
                          "    1.0000   -5.0000    2.0000" & vbLf &
                          "    0.5000    2.5000" & vbLf)
        Return wave
    End Function

    Private Function SaveAndRead() As String
        Dim ms3 As String = Path.Combine(dir, "saved.ms3")
        Assert.True(WriteInputDataMS3.WriteInputData(ms3, inputData), "save stopped at option " & optionNo)
        Return File.ReadAllText(ms3, System.Text.Encoding.GetEncoding("Shift-JIS"))
    End Function

    ' Option 01/03 window filled with one wave read from row 1 of the wave file.
    Private Function OpenWaveWindow(wave As String) As InputDataOp01Op03
        Dim frm As InputDataOp01Op03 = Forms.InputDataOp01Op03
        ShowAsMenu(frm)
        frm.TextIN.Text = "1"
        frm.TextNV.Text = "5"
        frm.ComboMA.Text = "8"
        frm.TextDT.Text = "0.01"
        frm.TextFMAX.Text = "25.0"
        frm.CheckINWFLG1.Checked = True
        frm.TextFNAME1.Text = wave
        frm.TextNSKIP1.Text = "1"
        frm.TextFMT1.Text = "(3F10.4)"
        frm.TextXF1.Text = "1.0"
        Return frm
    End Function

    <Fact>
    Public Sub Layers_OKStoresTheLayersAndSetsDefaultsOfTheLayerOptions()
        Dim frm As InputDataOp02 = Forms.InputDataOp02
        ShowAsMenu(frm)
        Assert.Equal("150.0", frm.DataLayer.Item("ColVS", 0).Value)
        frm.TextLayerName.Text = "SITE-A"
        With frm.DataLayer
            .Item("ColHL", 1).Value = "3.0"
            .Item("ColW", 1).Value = "19.0"
            .Item("ColVS", 1).Value = "250.0"
            .Item("ColVP", 1).Value = "750.0"
            .Item("ColB", 1).Value = "0.02"
            .Item("ColJCARV0", 1).Value = "1"
            .Item("ColFixedK", 1).Value = True
        End With
        frm.ButtonOK.PerformClick()

        Assert.True(frm.IsDisposed)
        Assert.Equal("2", inputData.op02.ML)
        Assert.Equal("SITE-A", inputData.op02.IDNT)
        Assert.Equal("250.0", inputData.op02.Layer(2).VS)
        Assert.Equal("750.0", inputData.op02.Layer(2).POM)
        Assert.Equal("-1", inputData.op02.Layer(2).JCARV0)
        Assert.Contains(CByte(2), setOption)
        ' The layer count changed: option 15 got one default entry per layer.
        Assert.Equal(3, inputData.op15.Length)
        Assert.Contains("SITE-A", SaveAndRead())
    End Sub

    <Fact>
    Public Sub Layers_DataStoredInVelocityModeReopensInVelocityMode()
        ' A file saved in velocity mode holds a blank GMOD.
        inputData.op02.Layer(1).GMOD = ""
        Dim frm As InputDataOp02 = Forms.InputDataOp02
        ShowAsMenu(frm)
        Assert.True(frm.RadioPOM1.Checked)
        Assert.True(frm.DataLayer.Columns("ColGMOD").ReadOnly)
    End Sub

    <Fact>
    Public Sub Curves_OKStoresThePointsEditedInTheGrid()
        Dim frm As InputDataOp08 = Forms.InputDataOp08
        ShowAsMenu(frm)
        frm.ListCurve.Items(0).Selected = True
        Assert.Equal("1.0", frm.DataCurve.Item(1, 0).Value)
        frm.TextDTITLE.Text = "CURVES"
        frm.DataCurve.Item(0, 1).Value = "0.01"
        frm.DataCurve.Item(1, 1).Value = "0.6"
        frm.DataCurve.Item(2, 1).Value = "10.0"
        frm.ButtonOK.PerformClick()

        Assert.True(frm.IsDisposed)
        Assert.Equal("CURVES", inputData.op08.DTITLE)
        Assert.Equal("2", inputData.op08.Curve(1).NV1)
        Assert.Equal("0.6", inputData.op08.Curve(1).Y1(2))
        Assert.Contains(CByte(8), setOption)
        Assert.Contains("CURVES", SaveAndRead())
    End Sub

    <Fact>
    Public Sub InputWave_OKStoresOptions01And03And30()
        Dim wave As String = MakeWaveFile()
        Dim frm As InputDataOp01Op03 = OpenWaveWindow(wave)
        frm.TextBox_f3.Text = "20.0"
        frm.TextBox_f4.Text = "25.0"
        Assert.True(frm.ButtonOK.Enabled)
        frm.ButtonOK.PerformClick()

        Assert.True(frm.IsDisposed)
        Assert.Equal("5", inputData.op01.NV)
        Assert.Equal("8", inputData.init.MAMAX)
        Assert.Equal("1", inputData.op01.InWave(1).INWFLG)
        Assert.Equal("(3F10.4)", inputData.op01.InWave(1).FMT)
        Assert.Equal("2", inputData.op30.NSCH)
        Assert.Equal({CByte(1), CByte(3), CByte(30)}, setOption.Skip(1).ToArray())
        Assert.Contains(wave, SaveAndRead())
    End Sub

    <Fact>
    Public Sub InputWave_ClearedCornersAreDropped_AndTheChartWantsEveryEntry()
        inputData.op03.IN_ = "1" : inputData.op03.INT_ = "0"
        With inputData.op30
            .NSCL = "2" : .F1 = "0.1" : .F2 = "0.2" : .NSCH = "2" : .F3 = "20.0" : .F4 = "25.0"
        End With
        Dim frm As InputDataOp01Op03 = OpenWaveWindow(MakeWaveFile())
        ' A row checked again while NV or NSKIP is blank can't start the chart.
        For Each box As TextBox In {frm.TextNV, frm.TextNSKIP1}
            Dim text As String = box.Text
            box.Text = ""
            frm.CheckINWFLG1.Checked = False : frm.CheckINWFLG1.Checked = True
            frm.ButtonShowWaveChart1.PerformClick()
            box.Text = text
        Next
        frm.ComboMA.Text = "8"
        For Each box As TextBox In {frm.TextBox_f1, frm.TextBox_f2, frm.TextBox_f3, frm.TextBox_f4} : box.Text = "" : Next
        frm.ButtonOK.PerformClick()

        Assert.True(frm.IsDisposed)
        With inputData.op30
            Assert.Equal({"0", "", "", "0", "", ""}, {.NSCL, .F1, .F2, .NSCH, .F3, .F4})
        End With
    End Sub

    <Fact>
    Public Sub WaveText_ALowercaseExponentIsFound()
        Dim wave As String = Path.Combine(dir, "wave_e.txt")
        File.WriteAllText(wave, "  1.000e+01  2.000e+01" & vbLf)
        Dim frm As InputDataOp01Op03 = OpenWaveWindow(wave)
        Dim dlg As DialogWaveText = Forms.DialogWaveText
        AddHandler dlg.Shown, Sub()
                                  dlg.ListWaveText.SelectedIndex = 0
                                  dlg.ButtonSetFMT.PerformClick()
                              End Sub
        frm.ButtonShowWaveData1.PerformClick()
        dlg.Dispose()

        Assert.Equal("(2F11.3)", frm.TextFMT1.Text)
    End Sub

    <Fact>
    Public Sub WaveText_SelectedLineSetsFormatAndLinesToSkip()
        Dim frm As InputDataOp01Op03 = OpenWaveWindow(MakeWaveFile())
        frm.TextFMT1.Text = ""
        frm.TextNSKIP1.Text = ""
        Dim dlg As DialogWaveText = Forms.DialogWaveText
        AddHandler dlg.Shown, Sub()
                                  dlg.ListWaveText.SelectedIndex = 1
                                  dlg.ButtonSetFMT.PerformClick()
                              End Sub
        frm.ButtonShowWaveData1.PerformClick()
        dlg.Dispose()

        Assert.Equal("(3F10.4)", frm.TextFMT1.Text)
        Assert.Equal("1", frm.TextNSKIP1.Text)
    End Sub

    <Fact>
    Public Sub WaveChart_ReadsTheWaveBesideTheInputFileThroughREADWAVEScaledToXMAX()
        Dim frm As InputDataOp01Op03 = OpenWaveWindow(MakeWaveFile())
        ' Named relative to the input file, as files read or converted hold it.
        inputDataFile = Path.Combine(dir, "site.ms3")
        frm.TextFNAME1.Text = "wave.txt"
        frm.TextXF1.Text = ""
        frm.TextXMAX1.Text = "10.0"
        Dim dlg As DialogWaveChart = Forms.DialogWaveChart
        Dim shown As String() = Nothing
        AddHandler dlg.Shown, Sub()
                                  shown = {dlg.LabelMax.Text, dlg.LabelMin.Text, dlg.LabelMaxAbs.Text, dlg.LabelTotalTime.Text}
                                  dlg.Close()
                              End Sub
        ModalBoxes.During(AddressOf frm.ButtonShowWaveChart1.PerformClick)
        dlg.Dispose()

        ' Peak -5.0 scaled to 10: 1, -5, 2, 0.5, 2.5 become 2, -10, 4, 1, 5.
        Assert.Equal({"5", "-10", "max abs = 1.000E+01 [L/sec2]", "0.05"}, shown)
    End Sub

    <Fact>
    Public Sub CurveChart_ScalesTheDampingAxisToItsPeak()
        With inputData.op08.Curve(1)
            .NV1 = "2"
            .RedimPreserve()
            .X1(2) = "0.01" : .Y1(2) = "0.6" : .Y2(2) = "16.0"
        End With
        Dim dlg As DialogCurveChart = Forms.DialogCurveChart
        dlg.curveData = inputData.op08.Curve(1)
        dlg.Show()
        dlg.CurvePictureBox.Refresh()

        Assert.Equal("16.0", dlg.y2_max.Text)
        Assert.Equal("8.0", dlg.y2_mid.Text)
        dlg.Close()
    End Sub

    <Fact>
    Public Sub CurveChart_ACapturedChartPanelHoldsTheChartsPixels()
        Dim dlg As DialogCurveChart = Forms.DialogCurveChart
        dlg.curveData = inputData.op08.Curve(1)
        ShowAsMenu(dlg)
        dlg.CopyToolStripMenuItem.PerformClick()
        ' The image the clipboard hands over when another program asks for it.
        Dim img As Bitmap = GetType(CaptureCopyPrintRoutines).GetField("copyImage", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        dlg.Close()

        ' The chart, a picture box in the panel: its frame's bottom line and white inside.
        Dim box As Rectangle = dlg.CurvePictureBox.Bounds
        Assert.Equal(Color.Black.ToArgb(), img.GetPixel(box.Left + 1, box.Bottom - 2).ToArgb())
        Assert.Equal(Color.White.ToArgb(), img.GetPixel(box.Left + 10, box.Top + 10).ToArgb())
    End Sub

    <Fact>
    Public Sub READWAVE_ReadsTheFortranLayoutAndScales_NonzeroOnMissingFileOrShortData()
        Dim wave As String = MakeWaveFile()
        Dim nv As Integer = 5, nskip As Integer = 1, xf As Single = 2.0F, xmax As Single = 0.0F
        Dim fmt As String = "(3F10.4)"
        Dim values(nv) As Single
        Assert.Equal(0, InputDataOp01Op03.READWAVE(wave, nv, xf, xmax, nskip, fmt, values(1)))
        Assert.Equal({0.0F, 2.0F, -10.0F, 4.0F, 1.0F, 5.0F}, values)

        Dim missing As String = Path.Combine(dir, "none.txt")
        Assert.NotEqual(0, InputDataOp01Op03.READWAVE(missing, nv, xf, xmax, nskip, fmt, values(1)))
        Dim tooMany As Integer = 7
        Dim longer(tooMany) As Single
        Assert.NotEqual(0, InputDataOp01Op03.READWAVE(wave, tooMany, xf, xmax, nskip, fmt, longer(1)))
    End Sub

    <Fact>
    Public Sub WrongEntries_AreRefusedOrCorrected()
        ' Option 03: the input layer can't be below the last layer; OK stays off while a checked
        ' wave has no format.
        Dim frm As InputDataOp01Op03 = OpenWaveWindow(MakeWaveFile())
        frm.TextIN.Text = "7"
        Assert.Equal("1", frm.TextIN.Text)
        frm.TextFMT1.Text = ""
        Assert.False(frm.ButtonOK.Enabled)
        ' Option 30: corners not in rising order, or not numbers, are refused with a message
        ' (closed here) and nothing is stored.
        frm.TextFMT1.Text = "(3F10.4)"
        For Each corners In {({"5.0", "1.0"}), ({"x", ""})}
            frm.TextBox_f1.Text = corners(0)
            frm.TextBox_f2.Text = corners(1)
            ModalBoxes.During(AddressOf frm.ButtonOK.PerformClick)
            Assert.False(frm.IsDisposed)
            Assert.Equal(String.Empty, inputData.op01.NV)
            Assert.Equal(1, setOption.Length)
        Next
        frm.Close()

        ' Option 08: an interpolation that allows no extrapolation offers none.
        Dim frm8 As InputDataOp08 = Forms.InputDataOp08
        ShowAsMenu(frm8)
        frm8.ListCurve.Items(0).Selected = True
        frm8.ComboINTERP.SelectedIndex = 2
        Assert.Equal(0, frm8.ComboMEXTR.Items.Count)
        frm8.Close()
    End Sub

End Class
