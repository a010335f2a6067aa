' Exports selected analysis results into a new Excel workbook through COM automation, one
' worksheet with one XY line chart per selected item, while this dialog shows an animated progress
' label. On load, a one-second form timer animates the label and a one-shot thread-pool timer runs
' the export. The export opens Excel hidden, records its version and passes each comma-separated
' item to a dispatcher. The dispatcher picks a builder for waveforms, spectra, amplification
' functions, maximum-response profiles or ground constants. Each builder writes header labels and
' data rows, charts the data block, styles it through a matching Setting routine, then renames the
' sheet from its header cells. The version is read before any sheet is built because the waveform
' builder uses it to cap rows, and the export ends by showing Excel, stopping the animation and
' closing the dialog with OK.
Imports System.Runtime.InteropServices

Public Class DialogOutChart
    ''' <summary>
    ''' Comma-separated descriptors, one per chart, e.g. "4,2,3" is kind 4, result index 2, item 3.
    ''' It must be set by the caller before the form loads, since the export iterates it.
    ''' </summary>
    Friend selectedItems As String()
    ''' <summary>
    ''' Drives the progress-label animation on the UI thread; the export stops it once every
    ''' descriptor has been processed.
    ''' </summary>
    Private ftmr As Timer = New Timer
    ''' <summary>
    ''' Two-letter language code. "ja" writes only primary labels, while any other value also builds
    ''' secondary labels in columns 11 to 13 for the sheet name.
    ''' </summary>
    Private lang As String
    ''' <summary>
    ''' Number of "..." groups appended since the label was last reset; it runs from 0 to 10.
    ''' </summary>
    Private cnt As Integer = 0
    Private Const strX As String = "x"
    Private Const strY As String = "y"
    Private Const strZ As String = "z"
    ''' <summary>
    ''' Fixed labels written beside the waveform extremes in row 2 and before the spectrum damping
    ''' value in row 1.
    ''' </summary>
    Private Const chartWaveMax As String = "max.="
    Private Const chartWaveMin As String = "min.="
    Private Const chartSpecH As String = "h="
    ''' <summary>
    ''' Format string with one placeholder that receives a layer number; loaded when the form loads.
    ''' </summary>
    Private chartLay As String
    Private chartLayNo As String
    Private chartBaseLay As String
    ''' <summary>
    ''' Excel version as a decimal, e.g. 12 or 14; set by the export before any sheet is built.
    ''' </summary>
    Private OfficeVer As Decimal
    ''' <summary>
    ''' Point cap for waveform charts in Excel below version 14; longer waveforms are charted only
    ''' up to this cap.
    ''' </summary>
    Private maxSize2dGraph As Integer = 32000

    ''' <summary>
    ''' Chart heights and widths in points, passed as size to AddChart; the mx pair serves both
    ''' depth-profile builders.
    ''' </summary>
    Private Const cvChH As Integer = 210
    Private Const cvChW As Integer = 310
    Private Const wvChH As Integer = 150
    Private Const wvChW As Integer = 400
    Private Const spChH As Integer = 210
    Private Const spChW As Integer = 300
    Private Const amChH As Integer = 210
    Private Const amChW As Integer = 300
    Private Const mxChH As Integer = 260
    Private Const mxChW As Integer = 180

    Private Sub DialogOutChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the first two characters are kept, and later code compares them with "ja".
        lang = MS3DMain.selLang.Substring(0, 2)
        chartLay = My.Resources.strLay
        chartLayNo = My.Resources.strLayNo
        chartBaseLay = My.Resources.strBaseLay
        Me.Text = String.Format(My.Resources.frmTextOutputtingChart, My.Application.Info.Title)
        Me.LabelOutputting.Text = My.Resources.txtOutputtingChart
        Me.LabelNotice.Text = My.Resources.txtOutputNotice
        ' The form timer ticks on the UI thread once a second, so the label keeps changing while
        ' the export runs elsewhere.
        AddHandler ftmr.Tick, AddressOf Timer_Tick
        ftmr.Interval = 1000
        ftmr.Start()
        ' Due time 0 and an infinite period make the thread-pool timer call OutputChart_Tick once,
        ' at once, off the UI thread, so the slow COM calls do not block the dialog.
        Dim TimerTarget As New Threading.TimerCallback(AddressOf OutputChart_Tick)
        Dim Timer As New Threading.Timer(TimerTarget, Nothing, 0, Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Appends "..." on each tick. When cnt reaches 10 the label is reset to the plain text and
    ''' counting restarts, so the dots grow for ten ticks and then start over.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me.LabelOutputting
            Select Case cnt
                Case 10
                    .Text = My.Resources.txtOutputtingChart
                    cnt = 0
                Case Else
                    .Text &= "..."
                    cnt += 1
            End Select
        End With

        ' Repaints right away so the new label text shows without waiting for the message loop.
        Refresh()
    End Sub

    ''' <summary>
    ''' Runs once on a thread-pool thread. Excel stays hidden until every item has been processed;
    ''' it is then made visible and left open with the workbook for the user.
    ''' </summary>
    Private Sub OutputChart_Tick(ByVal state As Object)
        Dim osh As Microsoft.Office.Interop.Excel.Application = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        ' Read before any sheet is built, since MakeGraphWave uses it to choose the row cap.
        OfficeVer = CDec(osh.Version.ToString)
        osh.Visible = False
        ' Every builder adds its own worksheet to this one workbook.
        Dim obk As Microsoft.Office.Interop.Excel.Workbook = CType(osh.Workbooks.Add, Microsoft.Office.Interop.Excel.Workbook)    'ブック追加

        ' Each descriptor becomes one new worksheet, split on commas before dispatch.
        For Each item As String In selectedItems
            Try
                ' An item that throws is skipped and the loop moves on, so one failing descriptor
                ' does not stop the rest. Its sheet may already exist, partly filled.
                MakeExcelGraph(obk, DefinitionOutput.outData, DefinitionInputData.inputData.op02, item.Split(","c))
            Catch ex As Exception
            End Try
        Next

        '後片付け
        If Marshal.IsComObject(obk) Then Marshal.ReleaseComObject(obk)

        ' Excel is shown before its reference is released, which leaves the instance running and
        ' visible with the finished workbook.
        osh.Visible = True
        If Marshal.IsComObject(osh) Then Marshal.ReleaseComObject(osh)       'エクセル開放
        ' Ends the label animation now that all sheets exist.
        ftmr.Stop()
        ' Setting DialogResult closes the modal dialog and returns OK to its caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub MakeExcelGraph(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal out As DefinitionOutput.MS3Output, ByVal op02 As DefinitionInputData.Option02, ByVal itemArray As String())
        ' itemArray(0) is the chart kind, and its text is compared with the integer cases, e.g.
        ' "2" picks the spectrum. Kinds 1 to 4 index their result array with itemArray(1), kind 4
        ' also passes itemArray(2) as the result column, and kind 5 uses itemArray(1) as the
        ' property code. Any other kind writes nothing.
        Select Case itemArray(0)
            Case 1  'Waveform
                MakeGraphWave(xlBook, out.wave(CInt(itemArray(1))), itemArray(0))   '波形出力
            Case 2  'Response Spectrum
                MakeGraphSpec(xlBook, out.spec(CInt(itemArray(1))), itemArray(0))   '応答スペクトル出力
            Case 3  'Amplification Function
                MakeGraphAmpl(xlBook, out.ampl(CInt(itemArray(1))), itemArray(0))   '増幅関数出力
            Case 4  'Max. Response-Profile
                MakeGraphMaxr(xlBook, out.maxr(CInt(itemArray(1))), op02, itemArray(0), itemArray(2)) 'Smax, εmax, τmax,γmax(RO),γmax出力
            Case 5  'profile  
                MakeGraphMat(xlBook, out.mat, itemArray(0), itemArray(1))   '地盤定数出力
        End Select
    End Sub

    ''' <summary>
    ''' Adds an embedded chart at the given left, top, width and height in points, makes it an XY
    ''' scatter with lines and no markers, and binds it to chartRange with series taken by columns.
    ''' Callers pass a two-column range whose first row is the unit header.
    ''' </summary>
    Private Function AddChart(ByVal xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal chartRange As String, ByVal left As Double, ByVal top As Double, ByVal width As Double, ByVal height As Double) As Microsoft.Office.Interop.Excel.Chart
        Dim oChart As Microsoft.Office.Interop.Excel.Chart
        Dim oCO As Microsoft.Office.Interop.Excel.ChartObject
        Dim oChtObjs As Microsoft.Office.Interop.Excel.ChartObjects = CType(xlSheet.ChartObjects, Microsoft.Office.Interop.Excel.ChartObjects)
        'Create a new ChartObject
        oCO = oChtObjs.Add(left, top, width, height)
        oChart = oCO.Chart
        'Setup some graph properties
        oChart.ChartType = Microsoft.Office.Interop.Excel.XlChartType.xlXYScatterLinesNoMarkers
        oChart.SetSourceData(xlSheet.Range(chartRange), Microsoft.Office.Interop.Excel.XlRowCol.xlColumns)
        Return oChart
    End Function

    ''' <summary>
    ''' Builds one waveform sheet. Row 1 holds the labels later joined into the sheet name, row 2
    ''' holds the axis units and the max/min values, and rows 3 onward hold time-value pairs.
    ''' </summary>
    Private Sub MakeGraphWave(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal wave As DefinitionOutput.U07WaveSpecAmpl, ByVal nameNo As String)
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlBook.Worksheets.Add, Microsoft.Office.Interop.Excel.Worksheet)
        Dim xlChart As Microsoft.Office.Interop.Excel.Chart
        Dim chartRange As String
        Dim xpt As Integer
        ' Columns 1 to 4 of row 1 are the parts later joined into the Japanese sheet name.
        xlSheet.Cells(1, 1) = GetItemFromID(DefinitionOutput.u07Name, nameNo)
        xlSheet.Cells(1, 2) = GetItemFromID(DefinitionOutput.u07Nc1Wave22, wave.nc1.ToString)
        ' nc1 chooses the table that labels column 3: 1 to 6 use the shared WaveSpecAmpl table, 41
        ' and 42 the Strs table, and 51 the Strn table. Other values leave column 3 empty.
        Select Case wave.nc1
            Case 1 To 6
                xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07Nc2WaveSpecAmpl, wave.nc2.ToString)
            Case 41, 42
                xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07Nc2WaveStrs, wave.nc2.ToString)
            Case 51
                xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07Nc2WaveStrn, wave.nc2.ToString)
        End Select
        ' For languages other than "ja", the same labels from the _2 tables go to columns 11 to
        ' 13. They only feed the sheet name and are cleared afterwards.
        Select Case lang
            Case "ja"
            Case Else
                xlSheet.Cells(1, 11) = GetItemFromID(DefinitionOutput.u07Name_2, nameNo)
                xlSheet.Cells(1, 12) = GetItemFromID(DefinitionOutput.u07Nc1Wave22_2, wave.nc1.ToString)
                Select Case wave.nc1
                    Case 1 To 6
                        xlSheet.Cells(1, 13) = GetItemFromID(DefinitionOutput.u07Nc2WaveSpecAmpl_2, wave.nc2.ToString)
                    Case 41, 42
                        xlSheet.Cells(1, 13) = GetItemFromID(DefinitionOutput.u07Nc2WaveStrs_2, wave.nc2.ToString)
                    Case 51
                        xlSheet.Cells(1, 13) = GetItemFromID(DefinitionOutput.u07Nc2WaveStrn_2, wave.nc2.ToString)
                End Select
        End Select
        ' The sign of nc5 chooses the layer label. A positive value gives the layer number, with
        ' "(E+F)" when nc1 is below 41 and bare otherwise. A negative value gives its absolute
        ' value with "(2E)", e.g. nc5 = -3 formats chartLay with "3" and adds "(2E)". Zero leaves
        ' column 4 empty.
        Select Case Math.Sign(wave.nc5)
            Case Is > 0   '(ADD)
                If wave.nc1 < 41 Then
                    xlSheet.Cells(1, 4) = String.Format(chartLay, wave.nc5.ToString) & "(E+F)"
                Else
                    xlSheet.Cells(1, 4) = String.Format(chartLay, wave.nc5.ToString)
                End If
            Case Is < 0    '(ABS)
                xlSheet.Cells(1, 4) = String.Format(chartLay, Math.Abs(wave.nc5).ToString) & "(2E)"
        End Select
        ' Only nc1 values 4, 5 and 6 carry a second layer in nc6, written after the base-layer
        ' label in columns 5 and 6. Both signs format the absolute value here.
        If wave.nc1 = 4 OrElse wave.nc1 = 5 OrElse wave.nc1 = 6 Then
            xlSheet.Cells(1, 5) = chartBaseLay
            Select Case Math.Sign(wave.nc6)
                Case Is > 0   '(ADD)
                    xlSheet.Cells(1, 6) = String.Format(chartLay, Math.Abs(wave.nc6).ToString) & "(E+F)"
                Case Is < 0    '(ABS)
                    xlSheet.Cells(1, 6) = String.Format(chartLay, Math.Abs(wave.nc6).ToString) & "(2E)"
            End Select
        End If

        ' Row 2 doubles as the chart's header row, so these cells become the axis titles passed to
        ' SettingWaveChart.
        xlSheet.Cells(2, 1) = GetItemFromID(DefinitionOutput.unitWave, "x")
        ' The Y title is the column-2 label text joined with the unit looked up by "y" plus nc1,
        ' e.g. key "y51".
        xlSheet.Cells(2, 2) = xlSheet.Cells(1, 2).Text & GetItemFromID(DefinitionOutput.unitWave, "y" & wave.nc1.ToString)
        xlSheet.Cells(2, 4) = chartWaveMax
        xlSheet.Cells(2, 6) = chartWaveMin
        ' For nc1 = 51 the extremes are scaled by 100, matching the scaling SetWaveData applies to
        ' the data rows.
        Select Case wave.nc1
            Case 51 '応答加速度比 = ・・・・ ×100 (%)
                xlSheet.Cells(2, 5) = (wave.ymax1 * 100).ToString
                xlSheet.Cells(2, 7) = (wave.ymin1 * 100).ToString
            Case Else
                xlSheet.Cells(2, 5) = wave.ymax1.ToString
                xlSheet.Cells(2, 7) = wave.ymin1.ToString
        End Select
        '出力グラフサイズの切り替え
        xpt = wave.nsize
        ' Below version 14 a longer waveform is cut for the chart: versions below 12 keep 32000
        ' points and 12 to 13 keep 31998. With nsize = 40000 on version 12, xpt = 31998, so the
        ' chart covers rows 2 to 32000 and points 31999 to 40000 are written later, outside the
        ' charted range.
        If OfficeVer < 14 Then
            If maxSize2dGraph < wave.nsize Then
                If OfficeVer < 12 Then
                    xpt = maxSize2dGraph
                Else
                    xpt = maxSize2dGraph - 2
                End If
            End If
        End If
        ' Points 1 to xpt are written before the chart is created, so the range already holds data
        ' when it is bound.
        SetWaveData(xlSheet, wave, 1, xpt)

        ' Row 2 is included as the header row, and the last row is xpt + 2 because point i lives
        ' on row i + 2.
        chartRange = xlSheet.Name & "!$A$2" & ":$B$" & (xpt + 2).ToString
        xlChart = AddChart(xlSheet, chartRange, 150, 100, wvChW, wvChH)
        SettingWaveChart(xlChart, xlSheet.Cells(2, 1).Text, xlSheet.Cells(2, 2).Text)

        'シート名 (xlSheet.Name関連がおかしいので全てを変更する)
        'シート名の変更によりSeriesCollection(1)の名前に反映される仕様らしい。（VB.NET2008のMicrosoft.Office.Interop.Excel.dllでコンパイル）
        Select Case lang
            Case "ja"
                ' The sheet name joins the four label cells with "_"; an empty cell still leaves
                ' its separator.
                xlSheet.Name = xlSheet.Cells(1, 1).Text & "_" & xlSheet.Cells(1, 2).Text & "_" & xlSheet.Cells(1, 3).Text & "_" & xlSheet.Cells(1, 4).Text
            Case Else
                xlSheet.Name = xlSheet.Cells(1, 11).Text & "_" & xlSheet.Cells(1, 12).Text & "_" & xlSheet.Cells(1, 13).Text & "_" & xlSheet.Cells(1, 4).Text
                ' The secondary labels are cleared once used, so only the primary labels stay
                ' visible on the sheet.
                xlSheet.Cells(1, 11).Clear()
                xlSheet.Cells(1, 12).Clear()
                xlSheet.Cells(1, 13).Clear()
        End Select
        ' The second-layer label joins the name only for the kinds that wrote it.
        If wave.nc1 = 4 OrElse wave.nc1 = 5 OrElse wave.nc1 = 6 Then xlSheet.Name &= "_" & xlSheet.Cells(1, 6).Text
        ' Set after the final rename so the series label matches the sheet's final name.
        xlChart.SeriesCollection(1).Name = xlSheet.Name

        If OfficeVer < 14 Then
            If maxSize2dGraph < wave.nsize Then
                ' Writes the remaining points from xpt + 1 to nsize after charting, so the sheet
                ' holds the full waveform even though the chart stops at the cap.
                SetWaveData(xlSheet, wave, xpt + 1, wave.nsize)
            End If
        End If

        ' Releases this method's reference to the worksheet COM object.
        If Marshal.IsComObject(xlSheet) Then Marshal.ReleaseComObject(xlSheet)
    End Sub

    ''' <summary>
    ''' Writes points startIndex to endIndex. Column 1 gets time as wave.dt times the index, and
    ''' column 2 gets the value, times 100 for nc1 = 51. For example, dt = 0.01 at index 5 puts 0.05
    ''' and y(5) on row 7.
    ''' </summary>
    Private Sub SetWaveData(ByRef xlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal wave As DefinitionOutput.U07WaveSpecAmpl, ByVal startIndex As Integer, ByVal endIndex As Integer)
        For xPt As Integer = startIndex To endIndex
            xlSheet.Cells(xPt + 2, 1) = (wave.dt * xPt).ToString
            Select Case wave.nc1
                Case 51 '応答加速度比 = ・・・・ ×100 (%)
                    xlSheet.Cells(xPt + 2, 2) = (wave.y(xPt) * 100).ToString
                Case Else
                    xlSheet.Cells(xPt + 2, 2) = wave.y(xPt).ToString
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Gives waveform charts their common look: 8-point fonts with auto-scaling off, no chart
    ''' border, legend or title, a thin line for series 1, and major gridlines on both axes.
    ''' </summary>
    Private Sub SettingWaveChart(ByVal xlChart As Microsoft.Office.Interop.Excel.Chart, ByVal xName As String, ByVal yName As String)
        '用紙サイズ
        xlChart.PageSetup.ChartSize = Microsoft.Office.Interop.Excel.XlObjectSize.xlScreenSize
        'フォント
        xlChart.ChartArea.AutoScaleFont = False
        xlChart.ChartArea.Font.Size = 8
        '枠線を消す
        xlChart.ChartArea.Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlLineStyleNone
        '背景色をなしに設定
        xlChart.PlotArea.Interior.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexNone
        '背景の外枠を黒に設定
        xlChart.PlotArea.Border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        'グラフ凡例表示
        xlChart.HasLegend = False
        'グラフタイトル表示
        xlChart.HasTitle = False
        '系列の線（全ての系列に濃い灰色の実線を設定）
        xlChart.SeriesCollection(1).Border.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
        xlChart.SeriesCollection(1).Border.ColorIndex = 11
        xlChart.SeriesCollection(1).MarkerStyle = Microsoft.Office.Interop.Excel.XlMarkerStyle.xlMarkerStyleNone
        '軸の目盛の設定
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True    'X軸
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkInside
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True       '主(左)Y軸　:xlSecondary(右Y軸)
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkNone
        ' Making the X axis cross at the value-axis minimum keeps it at the bottom of the plot, so
        ' negative values do not draw across it.
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).CrossesAt = xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinimumScale
        '軸の目盛表示書式：標準のまま
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = ""   'xlMainY
        'X軸・Y軸タイトル設定
        '実行時エラー対策（タイトル設定は直接代入だとエラー再現）
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
        ' AxisTitle exists only once HasTitle is True on the line above, so these two statements
        ' must stay in this order for both axes.
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = xName 'X軸タイトル
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = yName 'Y軸タイトル
    End Sub

    ''' <summary>
    ''' Builds a response-spectrum sheet. Row 1 holds the labels, with the damping value after "h="
    ''' in columns 5 and 6. Row 2 holds the units, and rows 3 to nsize + 2 hold pairs from spec.x
    ''' and spec.y.
    ''' </summary>
    Private Sub MakeGraphSpec(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal spec As DefinitionOutput.U07WaveSpecAmpl, ByVal nameNo As String)
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlBook.Worksheets.Add, Microsoft.Office.Interop.Excel.Worksheet)
        Dim xlchart As Microsoft.Office.Interop.Excel.Chart        'グラフ
        Dim chartRange As String

        '文字列セット
        xlSheet.Cells(1, 1) = GetItemFromID(DefinitionOutput.u07Name, nameNo)
        xlSheet.Cells(1, 2) = GetItemFromID(DefinitionOutput.u07Nc1Spec, spec.nc1.ToString)
        xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07Nc2WaveSpecAmpl, spec.nc2.ToString)
        Select Case lang
            Case "ja"
            Case Else
                xlSheet.Cells(1, 11) = GetItemFromID(DefinitionOutput.u07Name_2, nameNo)
                xlSheet.Cells(1, 12) = GetItemFromID(DefinitionOutput.u07Nc1Spec_2, spec.nc1.ToString)
                xlSheet.Cells(1, 13) = GetItemFromID(DefinitionOutput.u07Nc2WaveSpecAmpl_2, spec.nc2.ToString)
        End Select
        ' Same sign rule as for waveforms, except that a positive nc5 always gets "(E+F)" because
        ' no nc1 test is made.
        Select Case Math.Sign(spec.nc5)
            Case Is > 0   '(ADD)
                xlSheet.Cells(1, 4) = String.Format(chartLay, spec.nc5.ToString) & "(E+F)"
            Case Is < 0    '(ABS)
                xlSheet.Cells(1, 4) = String.Format(chartLay, Math.Abs(spec.nc5).ToString) & "(2E)"
        End Select
        xlSheet.Cells(1, 5) = chartSpecH
        xlSheet.Cells(1, 6) = spec.dump.ToString
        xlSheet.Cells(2, 1) = GetItemFromID(DefinitionOutput.unitSpec, "x")
        xlSheet.Cells(2, 2) = xlSheet.Cells(1, 2).Text & GetItemFromID(DefinitionOutput.unitSpec, "y" & spec.nc1.ToString)

        'データ行を書く
        For dt As Integer = 1 To spec.nsize
            ' Data starts at index 1, so spec.x(1) lands on row 3; the chart call below reads that
            ' row back.
            xlSheet.Cells(dt + 2, 1) = spec.x(dt).ToString
            xlSheet.Cells(dt + 2, 2) = spec.y(dt).ToString
        Next

        chartRange = xlSheet.Name & "!$A$2" & ":$B$" & (spec.nsize + 2).ToString
        xlchart = AddChart(xlSheet, chartRange, 150, 100, spChW, spChH)
        ' The first and last X values are read back from the displayed cell text on rows 3 and
        ' nsize + 2 and parsed by Val, which expects a period as decimal separator. The last one
        ' becomes the log-axis maximum.
        SettingSpecChart(xlchart, xlSheet.Cells(2, 1).Text, xlSheet.Cells(2, 2).Text,
            CSng(Val(xlSheet.Cells(3, 1).Text)), CSng(Val(xlSheet.Cells(spec.nsize + 2, 1).Text)))

        'シート名
        Select Case lang
            Case "ja"
                ' The spectrum name adds "h" and the damping text as a fifth part.
                xlSheet.Name = xlSheet.Cells(1, 1).Text & "_" & xlSheet.Cells(1, 2).Text & "_" & xlSheet.Cells(1, 3).Text & "_" & xlSheet.Cells(1, 4).Text & "_" & "h" & xlSheet.Cells(1, 6).Text
            Case Else
                xlSheet.Name = xlSheet.Cells(1, 11).Text & "_" & xlSheet.Cells(1, 12).Text & "_" & xlSheet.Cells(1, 13).Text & "_" & xlSheet.Cells(1, 4).Text & "_" & "h" & xlSheet.Cells(1, 6).Text
                xlSheet.Cells(1, 11).Clear()
                xlSheet.Cells(1, 12).Clear()
                xlSheet.Cells(1, 13).Clear()
        End Select
        xlchart.SeriesCollection(1).Name = xlSheet.Name
        If Marshal.IsComObject(xlSheet) Then Marshal.ReleaseComObject(xlSheet)
    End Sub

    ''' <summary>
    ''' Same styling as the waveform chart, except the X axis is logarithmic with its maximum fixed
    ''' at xmax and has dotted minor gridlines.
    ''' </summary>
    Private Sub SettingSpecChart(ByVal xlChart As Microsoft.Office.Interop.Excel.Chart, ByVal xName As String, ByVal yName As String, ByVal xmin As Single, ByVal xmax As Single)
        '用紙サイズ
        xlChart.PageSetup.ChartSize = Microsoft.Office.Interop.Excel.XlObjectSize.xlScreenSize
        'フォント
        xlChart.ChartArea.AutoScaleFont = False
        xlChart.ChartArea.Font.Size = 8
        '枠線を消す
        xlChart.ChartArea.Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlLineStyleNone
        '背景色をなしに設定
        xlChart.PlotArea.Interior.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexNone
        '背景の外枠を黒に設定
        xlChart.PlotArea.Border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        'グラフ凡例表示　なし
        xlChart.HasLegend = False
        'グラフタイトル表示　なし
        xlChart.HasTitle = False
        '系列の線（全ての系列に濃い灰色の実線を設定）
        xlChart.SeriesCollection(1).Border.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
        xlChart.SeriesCollection(1).Border.ColorIndex = 11
        xlChart.SeriesCollection(1).MarkerStyle = Microsoft.Office.Interop.Excel.XlMarkerStyle.xlMarkerStyleNone

        '軸の目盛の設定
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).ScaleType = Microsoft.Office.Interop.Excel.XlScaleType.xlScaleLogarithmic    'X軸
        ' Only the maximum is fixed. Excel picks the log minimum automatically, and the crossing
        ' point on the next line follows it.
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MaximumScale = xmax
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).CrossesAt = xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinimumScale

        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkInside

        ' Minor gridlines add intermediate lines between the major ones on the log axis, while
        ' their tick marks stay hidden.
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMinorGridlines = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkNone
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinorGridlines.Border.ColorIndex = 16
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinorGridlines.Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDot
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True       '主(左)Y軸　:xlSecondary(右Y軸)
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkNone
        '軸の目盛表示形式
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = ""       '標準（"#,##0_ "）　"\#,##0;\-#,##0;\-#;\-@;1"
        'X軸・Y軸タイトル設定

        '実行時エラー対策（タイトル設定は直接代入だとエラー再現）
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = xName 'X軸タイトル
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = yName 'Y軸タイトル
    End Sub

    ''' <summary>
    ''' Builds an amplification-function sheet with ampl.dt times (index - 1) in column 1, y in
    ''' column 2 and z in column 3. Only columns A and B are charted, so z appears on the sheet but
    ''' not in the chart.
    ''' </summary>
    Private Sub MakeGraphAmpl(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal ampl As DefinitionOutput.U07WaveSpecAmpl, ByVal nameNo As String)
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlBook.Worksheets.Add, Microsoft.Office.Interop.Excel.Worksheet)
        Dim xlchart As Microsoft.Office.Interop.Excel.Chart        'グラフ
        Dim chartRange As String

        '文字列セット
        xlSheet.Cells(1, 1) = GetItemFromID(DefinitionOutput.u07Name, nameNo)
        ' Column 2 holds the nc2 label and column 3 the nc3 label. The secondary path fills only
        ' columns 11 and 12.
        xlSheet.Cells(1, 2) = GetItemFromID(DefinitionOutput.u07Nc2WaveSpecAmpl, CStr(ampl.nc2))
        xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07Nc3Ampl, CStr(ampl.nc3))
        Select Case lang
            Case "ja"
            Case Else
                xlSheet.Cells(1, 11) = GetItemFromID(DefinitionOutput.u07Name_2, nameNo)
                xlSheet.Cells(1, 12) = GetItemFromID(DefinitionOutput.u07Nc2WaveSpecAmpl_2, CStr(ampl.nc2))
        End Select
        Select Case Math.Sign(ampl.nc5)
            Case Is > 0   '(ADD)
                xlSheet.Cells(1, 4) = String.Format(chartLay, ampl.nc5.ToString) & "(E+F)"
            Case Is < 0    '(ABS)
                xlSheet.Cells(1, 4) = String.Format(chartLay, Math.Abs(ampl.nc5).ToString) & "(2E)"
        End Select
        xlSheet.Cells(1, 5) = chartBaseLay
        ' A positive nc6 is used as is, a negative one as its absolute value with "(2E)", and zero
        ' leaves column 6 empty.
        Select Case Math.Sign(ampl.nc6)
            Case Is > 0   '(ADD)
                xlSheet.Cells(1, 6) = String.Format(chartLay, ampl.nc6.ToString) & "(E+F)"
            Case Is < 0    '(ABS)
                xlSheet.Cells(1, 6) = String.Format(chartLay, Math.Abs(ampl.nc6).ToString) & "(2E)"
        End Select
        xlSheet.Cells(2, 1) = GetItemFromID(DefinitionOutput.unitAmpl, "x")
        xlSheet.Cells(2, 2) = GetItemFromID(DefinitionOutput.unitAmpl, "y")
        xlSheet.Cells(2, 3) = GetItemFromID(DefinitionOutput.unitAmpl, "z")

        'データ行を書く
        For dt As Integer = 1 To ampl.nsize
            If dt = 0 Then
                xlSheet.Cells(dt + 2, 1) = 0
            Else
                ' The row for index k holds ampl.dt times (k - 1), so with a step of 0.1, index 1
                ' gives 0 and index 3 gives 0.2.
                xlSheet.Cells(dt + 2, 1) = (ampl.dt * (dt - 1)).ToString  '時間t(s)：追加
            End If
            xlSheet.Cells(dt + 2, 2) = ampl.y(dt).ToString       'y(x)
            xlSheet.Cells(dt + 2, 3) = ampl.z(dt).ToString       'z(x)
        Next

        ' The range stops at column B, which keeps the z column out of the chart.
        chartRange = xlSheet.Name & "!$A$2" & ":$B$" & (ampl.nsize + 2).ToString
        xlchart = AddChart(xlSheet, chartRange, 200, 100, amChW, amChH)
        SettingAmplChart(xlchart, xlSheet.Cells(2, 1).Text, xlSheet.Cells(2, 2).Text)

        'シート名
        Select Case lang
            Case "ja"
                ' The name joins the name, nc2 label, layer and base-layer labels; the nc3 label
                ' in column 3 is not part of it.
                xlSheet.Name = xlSheet.Cells(1, 1).Text & "_" & xlSheet.Cells(1, 2).Text & "_" & xlSheet.Cells(1, 4).Text & "_" & xlSheet.Cells(1, 6).Text
            Case Else
                xlSheet.Name = xlSheet.Cells(1, 11).Text & "_" & xlSheet.Cells(1, 12).Text & "_" & xlSheet.Cells(1, 4).Text & "_" & xlSheet.Cells(1, 6).Text
                xlSheet.Cells(1, 11).Clear()
                xlSheet.Cells(1, 12).Clear()
        End Select
        xlchart.SeriesCollection(1).Name = xlSheet.Name
        If Marshal.IsComObject(xlSheet) Then Marshal.ReleaseComObject(xlSheet)
    End Sub

    Private Sub SettingAmplChart(ByVal xlChart As Microsoft.Office.Interop.Excel.Chart, ByVal xName As String, ByVal yName As String)
        '用紙サイズ
        xlChart.PageSetup.ChartSize = Microsoft.Office.Interop.Excel.XlObjectSize.xlScreenSize
        'フォント
        xlChart.ChartArea.AutoScaleFont = False
        xlChart.ChartArea.Font.Size = 8
        '枠線を消す
        xlChart.ChartArea.Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlLineStyleNone
        '背景色をなしに設定
        xlChart.PlotArea.Interior.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexNone
        '背景の外枠を黒に設定
        xlChart.PlotArea.Border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        'グラフ凡例表示　なし
        xlChart.HasLegend = False
        'グラフタイトル表示　なし
        xlChart.HasTitle = False
        '系列の線（全ての系列に濃い灰色の実線を設定）
        xlChart.SeriesCollection(1).Border.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
        xlChart.SeriesCollection(1).Border.ColorIndex = 11
        xlChart.SeriesCollection(1).MarkerStyle = Microsoft.Office.Interop.Excel.XlMarkerStyle.xlMarkerStyleNone
        '軸の目盛の設定
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True    'X軸
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkInside
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True       '主(左)Y軸　:xlSecondary(右Y軸)
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkNone
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).CrossesAt = xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinimumScale
        '軸の目盛表示書式：標準のまま
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = ""   'xlMainY
        'X軸・Y軸タイトル設定
        '実行時エラー対策（タイトル設定は直接代入だとエラー再現）
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = xName 'X軸タイトル
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = yName 'Y軸タイトル
    End Sub

    ''' <summary>
    ''' Builds a depth profile of maximum responses. Column 1 holds the absolute layer number,
    ''' column 2 the result for itemNo, column 3 the negative depth and column 4 the next result
    ''' column, and column 2 is plotted against column 3.
    ''' </summary>
    Private Sub MakeGraphMaxr(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal maxr As DefinitionOutput.U07Maxr, ByVal op02 As DefinitionInputData.Option02, ByVal nameNo As String, ByVal itemNo As String)
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlBook.Worksheets.Add, Microsoft.Office.Interop.Excel.Worksheet)
        Dim xlchart As Microsoft.Office.Interop.Excel.Chart        'グラフ
        Dim chartRange As String

        '文字列セット
        xlSheet.Cells(1, 1) = GetItemFromID(DefinitionOutput.u07Name, nameNo)
        ' nc1 below 200 and nc1 of 200 or more take their names from separate tables.
        Select Case maxr.nc1
            Case Is < 200
                xlSheet.Cells(1, 2) = GetItemFromID(DefinitionOutput.u07Nc1Maxr1, CStr(maxr.nc1))
            Case Else
                xlSheet.Cells(1, 2) = GetItemFromID(DefinitionOutput.u07Nc1Maxr23, CStr(maxr.nc1))
        End Select
        ' nc1 decides which table labels itemNo; codes outside the three groups leave column 3
        ' empty.
        Select Case maxr.nc1
            Case 101 To 104, 201 To 204, 214, 215
                xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07NcMaxr2, itemNo)
            Case 105, 106, 205 To 210
                xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07NcMaxrStrs, itemNo)
            Case 113, 213
                xlSheet.Cells(1, 3) = GetItemFromID(DefinitionOutput.u07NcMaxrStrn, itemNo)
        End Select
        Select Case lang
            Case "ja"
            Case Else
                xlSheet.Cells(1, 11) = GetItemFromID(DefinitionOutput.u07Name_2, nameNo)
                Select Case maxr.nc1
                    Case Is < 200
                        xlSheet.Cells(1, 12) = GetItemFromID(DefinitionOutput.u07Nc1Maxr1_2, CStr(maxr.nc1))
                    Case Else
                        xlSheet.Cells(1, 12) = GetItemFromID(DefinitionOutput.u07Nc1Maxr23_2, CStr(maxr.nc1))
                End Select
                Select Case maxr.nc1
                    Case 101 To 104, 201 To 204, 214, 215
                        xlSheet.Cells(1, 13) = GetItemFromID(DefinitionOutput.u07NcMaxr2_2, itemNo)
                    Case 105, 106, 205 To 210
                        xlSheet.Cells(1, 13) = GetItemFromID(DefinitionOutput.u07NcMaxrStrs_2, itemNo)
                    Case 113, 213
                        xlSheet.Cells(1, 13) = GetItemFromID(DefinitionOutput.u07NcMaxrStrn_2, itemNo)
                End Select
        End Select
        Select Case maxr.nc1
            Case 101 To 104, 201 To 204, 214, 215
                ' For these codes only the sign of the first entry i1(1) matters, giving "E+F" or
                ' "2E" without a layer number.
                Select Case Math.Sign(maxr.i1(1))
                    Case Is > 0   '(ADD)
                        xlSheet.Cells(1, 4) = "E+F"
                    Case Is < 0    '(ABS)
                        xlSheet.Cells(1, 4) = "2E"
                End Select
        End Select
        Select Case maxr.nc1
            ' Codes 104, 204, 214 and 215 also carry a base layer in i2(1), formatted with the
            ' same sign rule as nc6 elsewhere.
            Case 104, 204, 214, 215
                xlSheet.Cells(1, 5) = My.Resources.strBaseLay
                Select Case Math.Sign(maxr.i2(1))
                    Case Is > 0   '(ADD)
                        xlSheet.Cells(1, 6) = String.Format(chartLay, maxr.i2(1).ToString) & "(E+F)"
                    Case Is < 0    '(ABS)
                        xlSheet.Cells(1, 6) = String.Format(chartLay, Math.Abs(maxr.i2(1)).ToString) & "(2E)"
                End Select
        End Select

        xlSheet.Cells(2, 1) = chartLayNo
        xlSheet.Cells(2, 2) = xlSheet.Cells(1, 2).Text & GetItemFromID(DefinitionOutput.unitMaxr, "x" & CStr(maxr.nc1))
        xlSheet.Cells(2, 3) = GetItemFromID(DefinitionOutput.unitMaxr, "y")
        xlSheet.Cells(2, 4) = GetItemFromID(DefinitionOutput.unitMaxr, "z")

        'データ行を書く
        For dt As Integer = 1 To maxr.n
            ' i1 may be negative. Its absolute value is the layer number, used both here and in
            ' the depth sum.
            xlSheet.Cells(dt + 2, 1) = Math.Abs(maxr.i1(dt))  '層位(nc2)
            ' rslt is indexed by result column and then row. The plotted value takes column
            ' itemNo, and sheet column 4 takes itemNo + 1.
            xlSheet.Cells(dt + 2, 2) = maxr.rslt(CInt(itemNo), dt).ToString   'y(x)：追加

            'depth≒∑hl-hl(i1-1)/2　　（但しdepthは表層面を正とする）
            'Depth = -Σh(i1-1) - h(i1)/2 (地表面を0とすると地中がマイナス値)
            Dim dp As Single = 0
            ' Depth starts as the sum of HL for every layer above this one, which is the layer's
            ' top.
            For i5 As Integer = 1 To Math.Abs(maxr.i1(dt)) - 1
                dp += CDbl(op02.Layer(i5).HL)
            Next

            ' nc1 chooses the offset inside the layer: half its HL for 105, 106, 113, 205, 206 and
            ' 213, its full HL for 208 and 210, and none for the rest. With HL of 2, 3 and 4 and
            ' layer 3, the top is 5, half gives 6, and full gives 9.
            Select Case maxr.nc1
                Case 105, 106, 113, 205, 206, 213
                    dp += CDbl(op02.Layer(Math.Abs(maxr.i1(dt))).HL) / 2
                Case 208, 210
                    dp += CDbl(op02.Layer(Math.Abs(maxr.i1(dt))).HL)
                Case 207
                Case 209
                Case Else
            End Select
            ' Unary minus applies to the formatted string, which VB converts back to a number. The
            ' cell therefore holds, for example, -6 rounded to four decimals rather than text, and
            ' depth below the surface is negative.
            xlSheet.Cells(dt + 2, 3) = -dp.ToString("0.0000")
            xlSheet.Cells(dt + 2, 4) = maxr.rslt(CInt(itemNo) + 1, dt).ToString("0.0000")
        Next

        ' Columns B to C plot the result against depth, with row 2 as the header.
        chartRange = xlSheet.Name & "!$B$2" & ":$C$" & (maxr.n + 2).ToString
        xlchart = AddChart(xlSheet, chartRange, 250, 50, mxChW, mxChH)
        SettingMaxChart(xlchart, xlSheet.Cells(2, 2).Text, xlSheet.Cells(2, 3).Text)

        'シート名
        Select Case lang
            Case "ja"
                xlSheet.Name = xlSheet.Cells(1, 1).Text & "_" & xlSheet.Cells(1, 2).Text & "_" & xlSheet.Cells(1, 3).Text
            Case Else
                xlSheet.Name = xlSheet.Cells(1, 11).Text & "_" & xlSheet.Cells(1, 12).Text & "_" & xlSheet.Cells(1, 13).Text
                xlSheet.Cells(1, 11).Clear()
                xlSheet.Cells(1, 12).Clear()
                xlSheet.Cells(1, 13).Clear()
        End Select
        ' The name suffixes mirror the header: the sign label for the first group and the
        ' base-layer label for the second.
        Select Case maxr.nc1
            Case 101 To 104, 201 To 204, 214, 215
                xlSheet.Name &= "_" & xlSheet.Cells(1, 4).Text
        End Select
        Select Case maxr.nc1
            Case 104, 204, 214, 215
                xlSheet.Name &= "_" & xlSheet.Cells(1, 6).Text
        End Select
        xlchart.SeriesCollection(1).Name = xlSheet.Name
        If Marshal.IsComObject(xlSheet) Then Marshal.ReleaseComObject(xlSheet)
    End Sub

    ''' <summary>
    ''' Builds a ground-constant profile. For each layer it writes the layer id, the property chosen
    ''' by itemNo and the negative mid-depth, covering layers 1 to ml - 1.
    ''' </summary>
    Private Sub MakeGraphMat(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal mat As DefinitionOutput.U07Mat, ByVal nameNo As String, ByVal itemNo As String)
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlBook.Worksheets.Add, Microsoft.Office.Interop.Excel.Worksheet)
        Dim xlchart As Microsoft.Office.Interop.Excel.Chart        'グラフ
        Dim chartRange As String

        '文字列セット
        xlSheet.Cells(1, 1) = GetItemFromID(DefinitionOutput.u07Name, nameNo)
        xlSheet.Cells(1, 2) = GetItemFromID(DefinitionOutput.u07NcMat, itemNo)
        xlSheet.Cells(2, 1) = chartLayNo
        xlSheet.Cells(2, 2) = GetItemFromID(DefinitionOutput.unitMat, "x" & itemNo)
        xlSheet.Cells(2, 3) = GetItemFromID(DefinitionOutput.unitMat, "y")
        Select Case lang
            Case "ja"
            Case Else
                xlSheet.Cells(1, 11) = GetItemFromID(DefinitionOutput.u07Name_2, nameNo)
                xlSheet.Cells(1, 12) = GetItemFromID(DefinitionOutput.u07NcMat_2, itemNo)
        End Select

        'データ行(層位ベース)
        Dim sbhsum As Single
        For dt As Integer = 1 To mat.ml - 1
            xlSheet.Cells(2 + dt, 1) = mat.layer(dt).i_    '層位(dt：1から開始)
            ' itemNo selects the property: 5 is gl, 6 is bl, 7 is po, 10 is vs and 11 is vp. Any
            ' other code leaves column 2 empty while the depth is still written.
            Select Case itemNo
                Case 5  'γ：相対値／Gm/G0 = γ / (1 + (γ/γr)^Δr)
                    xlSheet.Cells(2 + dt, 2) = mat.layer(dt).gl.ToString   'y(x)：追加
                Case 6  'h：相対値／hm/hmax = 1 - Gm/G0
                    xlSheet.Cells(2 + dt, 2) = mat.layer(dt).bl.ToString   'y(x)：追加
                Case 7  'Poisson ratio 'ν/t20
                    xlSheet.Cells(2 + dt, 2) = mat.layer(dt).po.ToString   'y(x)：追加
                Case 10 'Shear Wave Velocity
                    xlSheet.Cells(2 + dt, 2) = mat.layer(dt).vs.ToString   'y(x)：追加
                Case 11 'Comp. Wave Velocity
                    xlSheet.Cells(2 + dt, 2) = mat.layer(dt).vp.ToString   'y(x)：追加
            End Select

            '-Σh(i3-1) - h(i3)/2 (地表面を0とすると地中がマイナス値)
            sbhsum = 0
            ' Mid-depth is the sum of H for the layers above plus half this layer's H. For
            ' example, H of 1.5 and 2.0 gives 1.5 + 1.0 = 2.5 for layer 2.
            For i As Integer = 1 To dt - 1
                sbhsum += mat.layer(i).H
            Next
            sbhsum += mat.layer(dt).H / 2

            ' Passing the Single through its string form before CDbl keeps its short decimal text,
            ' such as 2.5, instead of the extra binary digits a direct widening to Double would
            ' show. The result is then negated.
            xlSheet.Cells(2 + dt, 3) = (-CDbl(sbhsum.ToString()))    'depth(更に文字列にしてから数値化)
        Next

        ' The last row is (ml - 1) + 2, which matches the final layer written.
        chartRange = xlSheet.Name & "!$B$2" & ":$C$" & (mat.ml - 1 + 2).ToString
        xlchart = AddChart(xlSheet, chartRange, 250, 50, mxChW, mxChH)
        SettingMaxChart(xlchart, xlSheet.Cells(2, 2).Text, xlSheet.Cells(2, 3).Text)

        'シート名
        Select Case lang
            Case "ja"
                xlSheet.Name = xlSheet.Cells(1, 1).Text & "_" & xlSheet.Cells(1, 2).Text
            Case Else
                xlSheet.Name = xlSheet.Cells(1, 11).Text & "_" & xlSheet.Cells(1, 12).Text
                xlSheet.Cells(1, 11).Clear()
                xlSheet.Cells(1, 12).Clear()
        End Select
        xlchart.SeriesCollection(1).Name = xlSheet.Name
        If Marshal.IsComObject(xlSheet) Then Marshal.ReleaseComObject(xlSheet)
    End Sub

    ''' <summary>
    ''' Shared by both depth-profile builders. The value axis is capped at 0 so depth runs downward
    ''' from the surface, and the category axis starts at 0.
    ''' </summary>
    Private Sub SettingMaxChart(ByVal xlChart As Microsoft.Office.Interop.Excel.Chart, ByVal xName As String, ByVal yName As String)
        '用紙サイズ
        xlChart.PageSetup.ChartSize = Microsoft.Office.Interop.Excel.XlObjectSize.xlScreenSize
        'フォント
        xlChart.ChartArea.AutoScaleFont = False
        xlChart.ChartArea.Font.Size = 8
        '枠線を消す
        xlChart.ChartArea.Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlLineStyleNone
        '背景色をなしに設定
        xlChart.PlotArea.Interior.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexNone
        '背景の外枠を黒に設定
        xlChart.PlotArea.Border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        'グラフ凡例表示　なし
        xlChart.HasLegend = False
        'グラフタイトル表示　なし
        xlChart.HasTitle = False
        '系列の線（全ての系列に濃い灰色の実線を設定）
        xlChart.SeriesCollection(xlChart.SeriesCollection.Count).Border.Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
        ' The weight above and this colour go to the last series by count, while the marker
        ' setting below goes to series 1.
        xlChart.SeriesCollection(xlChart.SeriesCollection.Count).Border.ColorIndex = 11
        xlChart.SeriesCollection(1).MarkerStyle = Microsoft.Office.Interop.Excel.XlMarkerStyle.xlMarkerStyleNone
        'X軸・Y軸タイトル設定
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True    'X軸
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = xName   'X軸タイトル
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True       '主(左)Y軸　:xlSecondary(右Y軸)
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = yName   'Y軸タイトル
        '軸の目盛の設定
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkInside
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = ""
        ' A category minimum of 0 pins the value axis to the left edge, so results below 0 fall
        ' outside the visible range.
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinimumScale = 0
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasMajorGridlines = True
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MajorTickMark = Microsoft.Office.Interop.Excel.XlTickMark.xlTickMarkNone
        ' A maximum of 0 puts the surface at the top, since every depth written is zero or
        ' negative.
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MaximumScale = 0
        ' Crossing at the value minimum places the category axis along the deepest point, at the
        ' bottom of the plot.
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).CrossesAt = xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).MinimumScale
        '軸の目盛表示書式：標準のまま
        xlChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).TickLabels.NumberFormat = ""   'xlMainY
    End Sub

End Class
