' Displays depth profiles of acceleration, velocity, displacement, stress, strain, Vs and damping
' read from a binary .shd file, which is chosen on the command line or through the Open menu.
' Reading a file fills two combo boxes with the file's direction names and layer-type names. Once
' both have a selection, the matching shake_dt entry is copied into the shared gdata/gset drawing
' state and drawn into PictureChart by Mdl_Shake_draw.Shake_graph. The shared imgflg flag controls
' redraws: handlers raise it from 1 to 2 before drawing, Paint draws only when it is above 1, and
' clearing the picture resets it to 0. The chart can then be saved as an image, printed, or
' exported with its values as CSV.
Option Strict On

Imports SHAKE_Distribution.ModuleSetDrawData

Public Class FormDistribution

    Private binaryPath As String
    ''' <summary>
    ''' Holds the parameters of the loaded file's cases, including the direction names (wd) and
    ''' layer-type names (ltype) that fill the combo boxes.
    ''' </summary>
    Private case_dt As Mdl_shkdat_get.CASE_DATA
    ''' <summary>
    ''' Holds one result set per pair, indexed as (layer-type index, direction index) to match the
    ''' two combo boxes' SelectedIndex values.
    ''' </summary>
    Private shake_dt(,) As Mdl_shkdat_get.SHAKE_DATA


    Private Sub FormDistribution_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iok As Integer

        ButtonPlot.Visible = False
        Me.Set_cmd_Enabled(False)

        ' Command$ returns the whole argument string, so a file opens at startup only when its
        ' path is the sole argument. With an empty or nonexistent path the form stays empty, with
        ' its commands disabled.
        binaryPath = Command$()
        If binaryPath = "" Then
            Exit Sub
        Else
            If System.IO.File.Exists(binaryPath) = False Then
                Exit Sub
            End If

            ' Raises the flag from 1 to 2 so that the following Paint events keep redrawing the
            ' chart.
            If Mdl_Shake_draw.imgflg = 1 Then
                Mdl_Shake_draw.imgflg = 2
            End If
            Mdl_Shake_draw.Shake_graph(PictureChart, gdata.ndpth, gdata.dpth, gset.nlygrp, gset.laygrp, gset.idwf, _
                               gdata.acc, gdata.vel, gdata.rdsp, gdata.strs, gdata.strn, gdata.vs, gdata.damp, _
                               gset.isclflg, gset.sclval, gdata.sunt, gset.idtshw, gset.idptscl, gset.dptpos, gdata.stspos, iok)

            ' If reading fails, the graph settings are not reinitialised and the combo boxes keep
            ' their previous contents.
            If Get_ShakeData(binaryPath, case_dt, shake_dt) = False Then Exit Sub

            'グラフィック用パラメータの設定
            redim_graph_setting(gset)

            ' Runs the same initialisation sequence that MenuOpen_Click uses after a successful
            ' read.
            init_drawing_number(gset.idwf)                 '描画フラグの初期化
            init_scaling_flag(gset.isclflg, gset.sclval)   '倍率表示フラグの初期化
            init_data_value_show(gset.idtshw)              '最大値表示フラグの初期化
            set_unit_string(gdata.sunt, gset.unit)         '単位(日本語付加)の設定
            '深度スケール用文字列の設定
            init_depth_scale(gdata.dpth, gset.idptscl, gset.dptpos)

        End If

    End Sub

    Private Sub MenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MenuOpen.Click

        Dim ofd As New OpenFileDialog()
        With ofd
            .Filter = "Distribution data (binary file) (*.shd)|*.shd|All binary files (*.*)|*.*"
            .DefaultExt = ".shd"
            .Multiselect = False

            If .ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            ' Get_ShakeData reads from this field, so it must be set before that call.
            binaryPath = .FileName

            'PictureBoxのクリア
            With Me.PictureChart
                ' Replaces the old chart with a blank bitmap of the box's size and resets imgflg
                ' to 0, so Paint does not redraw stale data before a new selection is made.
                If Not .Image Is Nothing Then
                    .Image.Dispose()                    '古いオブジェクトを破棄
                    .Image = New Bitmap(.Width, .Height) '新しいBitmapオブジェクトの作成
                    imgflg = 0
                End If
            End With

            'バイナリ データを取得する
            If Get_ShakeData(binaryPath, case_dt, shake_dt) = False Then Exit Sub

            'グラフィック用パラメータの設定
            redim_graph_setting(gset)

            init_drawing_number(gset.idwf)                 '描画フラグの初期化
            init_scaling_flag(gset.isclflg, gset.sclval)   '倍率表示フラグの初期化
            init_data_value_show(gset.idtshw)              '最大値表示フラグの初期化
            set_unit_string(gdata.sunt, gset.unit)         '単位(日本語付加)の設定
            '深度スケール用文字列の設定
            init_depth_scale(gdata.dpth, gset.idptscl, gset.dptpos)
        End With
    End Sub

    ''' <summary>
    ''' 分布図のバイナリ データの取得。画面上の初期化。
    ''' </summary>
    ''' <param name="filename">バイナリ ファイル名</param>
    ''' <param name="case_dt">分布図用計算ケースのパラメーターを格納する構造体</param>
    ''' <param name="shake_dt">出力波形データを格納する構造体</param>
    Private Function Get_ShakeData(ByVal filename As String, _
                                   ByRef case_dt As Mdl_shkdat_get.CASE_DATA, _
                                   ByRef shake_dt As Mdl_shkdat_get.SHAKE_DATA(,)) As Boolean

        'バイナリ データを取得する
        Dim errResNo As Integer
        ' Reads from the binaryPath field, not from the filename argument. Both callers assign
        ' that field just before calling. errResNo is 0 on success.
        Mdl_shkdat_get.shake_data_get(binaryPath, case_dt, shake_dt, errResNo)

        'コンボボックス「波」の設定
        Select Case errResNo
            ' Trims padding from the names in place in case_dt, then lists them in the combo
            ' boxes. Combo item order must match the shake_dt indices.
            Case 0
                '前後の空白の除去
                Dim i As Integer
                For i = 0 To case_dt.wd.Count - 1
                    case_dt.wd(i) = Trim(case_dt.wd(i))
                Next

                '前後の空白の除去
                Dim j As Integer
                For j = 0 To case_dt.ltype.Count - 1
                    case_dt.ltype(j) = Trim(case_dt.ltype(j))
                Next

                ' Clearing the items leaves both combo boxes without a selection. Nothing is drawn
                ' until the user picks a direction and a layer type again.
                With Me.ComboDirection
                    .Text = Nothing
                    .Items.Clear()
                    .Items.AddRange(case_dt.wd)
                End With

                With Me.ComboLayerType
                    .Text = Nothing
                    .Items.Clear()
                    .Items.AddRange(case_dt.ltype)
                End With

                Return True

            Case Else
                Return False

        End Select

    End Function

    Private Sub MenuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MenuClose.Click, ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub MenuSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MenuSaveImage.Click, ButtonSaveImage.Click

        Dim sfd As New SaveFileDialog()

        ' The order of this array must match the order of the filter entries below, because the
        ' chosen entry selects the format by position.
        Dim queryTypes As System.Drawing.Imaging.ImageFormat() = New System.Drawing.Imaging.ImageFormat() { _
            System.Drawing.Imaging.ImageFormat.Bmp, _
            System.Drawing.Imaging.ImageFormat.Emf, _
            System.Drawing.Imaging.ImageFormat.Exif, _
            System.Drawing.Imaging.ImageFormat.Gif, _
            System.Drawing.Imaging.ImageFormat.Jpeg, _
            System.Drawing.Imaging.ImageFormat.Png, _
            System.Drawing.Imaging.ImageFormat.Tiff, _
            System.Drawing.Imaging.ImageFormat.Wmf}


        With sfd
            .Filter = _
            "Windows bitmap|*.bmp|" & _
            "Enhanced Metafile|*.emf|" & _
            "Exif|*.exif|" & _
            "GIF|*.gif|" & _
            "JPEG|*.jpg|" & _
            "W3C PNG|*.png|" & _
            "TIFF|*.tif|" & _
            "Windows Metafile|*.wmf"

            If .ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            Try
                ' FilterIndex counts from 1. For example, choosing "W3C PNG", the sixth entry,
                ' gives queryTypes(5) = Png. The format comes from this index, not from the
                ' extension typed in the file name.
                Me.PictureChart.Image.Save(.FileName, queryTypes(.FilterIndex - 1))

                MessageBox.Show("The picture was saved.", .Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), .Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try
        End With


    End Sub

    Private Sub MenuPrintImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MenuPrintImage.Click, ButtonPrintImage.Click

        Dim pd As New Printing.PrintDocument() 'ドキュメントイベントのセット 
        pd.DefaultPageSettings.Landscape = True
        ' The page content is produced in pd_PrintPage when Print runs.
        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim pdiag As New PrintDialog()
        With pdiag
            .Document = pd
            .UseEXDialog = True

            If .ShowDialog() = DialogResult.OK Then
                pd.Print()
            End If

        End With

    End Sub

    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim str1 As String = me.Text
        Dim str2 As String = _
            ComboDirection.Text & vbNewLine & ComboLayerType.Text

        ' Prints the window title in 12-point type, then the chosen direction and layer type on
        ' two lines in 10-point type, then the chart below them.
        Dim font1 As New Font("MS UI Gothic",12)
        Dim font2 As New Font("MS UI Gothic",10)
        Dim X, Y As Integer
        X = e.MarginBounds.X
        Y = e.MarginBounds.Y

        e.Graphics.DrawString(str1, font1, Brushes.Black, X, Y)
        Y += font1.Height


        e.Graphics.DrawString(str2, font2, Brushes.Black, X, Y)

        Dim img As Image = PictureChart.Image
        ' Scales the chart to the full margin width and keeps its aspect ratio. For example, a
        ' 500x300 image with a 1000-unit margin width gives swRate 2, and the chart is drawn
        ' 1000x600.
        Dim swRate As Single = e.MarginBounds.Width / CSng(img.Width)

        ' Skips two 10-point lines because str2 holds two lines of text.
        Y += font2.Height*2

        e.Graphics.DrawImage(img, X, Y, e.MarginBounds.Width, img.Height * swRate)
        e.HasMorePages = False
        font1.Dispose() : font2.Dispose()

    End Sub

    Private Sub MenuSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MenuSetting.Click

        Dim iok As Integer

        ' On OK, redraws with the settings the dialog left in gset. On Cancel, the chart is left
        ' unchanged.
        If My.Forms.DialogSetting.ShowDialog() = DialogResult.OK Then
            If imgflg = 1 Then
                imgflg = 2
            End If
            Mdl_Shake_draw.Shake_graph(Me.PictureChart, gdata.ndpth, gdata.dpth, gset.nlygrp, gset.laygrp, gset.idwf, _
                               gdata.acc, gdata.vel, gdata.rdsp, gdata.strs, gdata.strn, gdata.vs, gdata.damp, _
                               gset.isclflg, gset.sclval, gset.unit, gset.idtshw, gset.idptscl, gset.dptpos, gdata.stspos, iok)
        End If

    End Sub

    Private Sub MenuSaveText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MenuSaveText.Click, ButtonSaveText.Click

        Dim sfd As New SaveFileDialog()
        With sfd
            .Filter = "Text File (*.csv)|*.csv"
            .OverwritePrompt = True

            If .ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            Dim filepath As String = .FileName
            Try
                write_text_data(filepath, gdata)

                MessageBox.Show("The file was saved.", .Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Failed to save the file.", .Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try
        End With
    End Sub

    Private Function write_text_data(ByVal filename As String, ByVal gd As ModuleSetDrawData.Graph_Data) As Boolean

        Try
            Dim lines(0) As String
            ' The header has 11 columns. Vs and damping each take two of them, one initial and one
            ' final.
            lines(0) = "Layer No, Depth, Acceleration, Velocity, Relative Displacement, Stress, Strain, Vs (Initial), Vs (Final), Dampling (Initial), Damping (Final)"

            'それぞれの項目の単位付
            Dim uni_lines As String = Nothing
            ' Builds the units row. Entries 0 to 5 appear once each, and entries 6 and 7 appear
            ' twice, matching the paired Vs and damping columns. The leading comma leaves the
            ' Layer No column empty, so 8 + 2 = 10 units fill columns 2 to 11.
            For uni_i = 0 To 7
                uni_lines &= "," & Trim(gd.sunt(uni_i))
                If uni_i >= 6 Then
                    uni_lines &= "," & Trim(gd.sunt(uni_i))
                End If
            Next uni_i

            ' Grows the array by one element each time. lines.Length is the new upper bound, so
            ' the last slot receives the new row.
            ReDim Preserve lines(lines.Length)
            lines(lines.Length - 1) = uni_lines

            'データ テーブル
            For i = 0 To gd.ndpth - 1
                Dim line As String

                'layer data
                line = i.ToString & "," & gd.dpth(i).ToString & "," & _
                    gd.acc(i).ToString & "," & gd.vel(i).ToString & "," & _
                    gd.rdsp(i).ToString

                'layer.layer data
                If i < gd.ndpth - 1 Then
                    ' Stress, strain, Vs and damping are written for indices 0 to ndpth-2 only, so
                    ' the last depth row has just five values. Damping is converted to Decimal
                    ' before it is multiplied by 100, and then back to Single. For example, 0.05
                    ' is written as 5.
                    line &= "," & gd.strs(i).ToString & "," & gd.strn(i).ToString & _
                        "," & gd.vs(i, 0).ToString & "," & gd.vs(i, 1).ToString & _
                        "," & CSng(CDec(gd.damp(i, 0)) * 100).ToString & "," & CSng(CDec(gd.damp(i, 1)) * 100).ToString
                End If

                ReDim Preserve lines(lines.Length)
                lines(lines.Length - 1) = line

            Next i

            ' Errors in building or writing the file are shown here, and the function returns
            ' False.
            System.IO.File.WriteAllLines(filename, lines, System.Text.Encoding.UTF8)

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.ToString(), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        End Try

    End Function

    'TableLayoutPanel部品内にあるコマンド ボタンの Enabled プロパティの設定
    Private Sub Set_cmd_Enabled(ByVal bln As Boolean)
        ' Switches the four command buttons and the Image and Data menus together. ButtonPlot is
        ' hidden at load, but its Enabled state still follows the others.
        ButtonPlot.Enabled = bln
        ButtonSaveImage.Enabled = bln
        ButtonPrintImage.Enabled = bln
        ButtonSaveText.Enabled = bln

        'メニューの表示・非表示
        Me.MenuImage.Enabled = bln
        Me.MenuData.Enabled = bln
    End Sub

    Private Sub SelectPaintItem(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ComboDirection.SelectedIndexChanged, ComboLayerType.SelectedIndexChanged
        Dim iok As Integer

        ' Any change in either combo box first blanks the chart and resets imgflg to 0, in the
        ' same way as MenuOpen_Click.
        With Me.PictureChart
            If Not .Image Is Nothing Then
                .Image.Dispose()                    '古いオブジェクトを破棄
                .Image = New Bitmap(.Width, .Height) '新しいBitmapオブジェクトの作成
                imgflg = 0
            End If
        End With

        ' The buttons and menus are enabled only when both a direction and a layer type are
        ' chosen from the lists; typed text leaves SelectedIndex at -1.
        If Me.ComboDirection.SelectedIndex >= 0 AndAlso _
            Me.ComboLayerType.SelectedIndex >= 0 Then

            ' With both selections made, copies the shake_dt entry for (layer type, direction)
            ' into gdata and gset and draws it at once.
            Set_cmd_Enabled(True)

            'データの設定
            Call set_graph_data(shake_dt(Me.ComboLayerType.SelectedIndex, Me.ComboDirection.SelectedIndex), _
                                gdata, gset)

            If imgflg = 1 Then
                imgflg = 2
            End If

            Mdl_Shake_draw.Shake_graph(Me.PictureChart, gdata.ndpth, gdata.dpth, gset.nlygrp, gset.laygrp, gset.idwf, _
                               gdata.acc, gdata.vel, gdata.rdsp, gdata.strs, gdata.strn, gdata.vs, gdata.damp, _
                               gset.isclflg, gset.sclval, gset.unit, gset.idtshw, gset.idptscl, gset.dptpos, gdata.stspos, iok)
        Else
            Set_cmd_Enabled(False)
        End If
    End Sub

    Private Sub PictureChart_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles PictureChart.Paint

        Dim iok As Integer
        ' Redraws only when imgflg is above 1. Otherwise iok keeps its default of 0, but the inner
        ' check below still stops the commands from being enabled.
        If imgflg > 1 Then
            'グラフィックの描画()
            Mdl_Shake_draw.Shake_graph(Me.PictureChart, gdata.ndpth, gdata.dpth, gset.nlygrp, gset.laygrp, gset.idwf, _
                               gdata.acc, gdata.vel, gdata.rdsp, gdata.strs, gdata.strn, gdata.vs, gdata.damp, _
                               gset.isclflg, gset.sclval, gset.unit, gset.idtshw, gset.idptscl, gset.dptpos, gdata.stspos, iok)
        End If

        ' Commands are enabled after a Paint only when Shake_graph ran and reported iok = 0.
        If iok = 0 Then
            'コマンド ボタンの Enabled プロパティの設定
            If imgflg > 1 Then
                Set_cmd_Enabled(True)
            End If

        End If

    End Sub

    Private Sub PictureChart_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles PictureChart.Resize

        ' Raises the flag so that the Paint event caused by Invalidate redraws the chart at the
        ' new size.
        If imgflg = 1 Then
            imgflg = 2
        End If
        PictureChart.Invalidate()

    End Sub

End Class
