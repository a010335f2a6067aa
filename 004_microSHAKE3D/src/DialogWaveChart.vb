''' <summary>
''' Dialog that plots one series of sampled values as a line chart. The caller sets wvFile, DT and
''' wvData before the form loads. Load then finds the extremes and the largest magnitude, fills the
''' labels, shifts the picture box to fit the labels and attaches the paint handler. Painting scales
''' the series so the largest magnitude fills half the box height, and it draws only when wcType is
''' 0, the value Load sets. Copy and Print hand the wave panel to shared capture routines.
''' </summary>
Public Class DialogWaveChart

#Region "Common Variables"

    Friend NV As Integer                '観測点数
    Friend DT As Single              '観測のサンプリング時間
    Friend wvFile As String          '加速度データファイル名
    Private wcType As Byte '波形型 0:速度、1:変位
    Private wvMax As Single          '最大値
    Private wvMin As Single          '最小値
    Private wvAbsMax As Single              '最大値の絶対値
    Friend wvData() As Single       '加速度データ配列
    Private Const FmtExp3 As String = "0.000E+00"

#End Region

#Region "Form Events"

    Private Sub DialogWaveChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = String.Format(My.Resources.frmTextWaveChart, IO.Path.GetFileName(wvFile))
        Me.StartPosition = FormStartPosition.CenterScreen
        ' NV is the last index, not the count, so it is also the number of segments drawn.
        wcType = 0 '初期値
        'データ数    
        NV = UBound(wvData)
        ' 最大値と最小値を求める
        GetMaxMinSingleValue(wvData, wvMax, wvMin)
        ' 最大値と最小値の絶対値の最大値
        If Math.Abs(wvMax) > Math.Abs(wvMin) Then
            wvAbsMax = Math.Abs(wvMax)
        Else
            wvAbsMax = Math.Abs(wvMin)
        End If
        ' 最大値の表示
        Me.LabelMaxAbs.Text = "max abs = " & Format(wvAbsMax, FmtExp3) & " [L/sec2]"
        Me.LabelMax.Text = wvMax.ToString("0.####")
        Me.LabelMin.Text = wvMin.ToString("0.####")
        ' Total time spans the first to the last sample: with DT 0.01 and 1001 samples, NV is 1000
        ' and the label shows 10.0.
        Me.LabelTotalTime.Text = (DT * NV).ToString("0.0###")

        ' Right-aligns the max and zero labels with the min label.
        Me.LabelMax.Left = LabelMin.Right - Me.LabelMax.Width
        Me.Label0.Left = LabelMin.Right - Me.Label0.Width

        Dim L As Integer = WavePictureBox.Left
        ' The picture box moves to sit just right of Label0, and the form and panel grow by the
        ' same shift so the box keeps its width.
        WavePictureBox.Left = Label0.Right
        Dim dL As Integer = WavePictureBox.Left - L
        Me.Width += dL
        With PanelWave
            .Width += dL
            With LabelMaxAbs
                .Left += dL
                AddHandler WavePictureBox.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf WavePictureBox_Paint)
            End With
        End With
    End Sub

    Private Sub WavePictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles WavePictureBox.Paint

        ' 描画設定
        Dim p As New Pen(Color.Black)       ' 中心軸描画用
        Dim dp As New Pen(Color.Navy)       ' 波形描画用
        Dim g As Graphics = e.Graphics
        Dim x_left As Single = 1.0F
        Dim y_top As Single = 1.0F
        Dim Width As Single = sender.Width - 2 ' 中心軸は長めに書く
        Dim Height As Single = sender.Height - 2   ' 中心軸は長めに書く
        ' NV segments share the width less 24 pixels: a box 602 wide gives 576/1000 = 0.576 pixels
        ' per sample.
        Dim XScale As Single = (Width - 24) / (NV)
        ' The scale is negative because screen y grows downward; a sample equal to ±wvAbsMax lands
        ' at the top or bottom edge.
        Dim YScale As Single = -1 * (Height / 2) / wvAbsMax
        Dim f As Font    ' フォント
        Dim ls As Single        ' 余白
        Dim i As Integer        ' カウンタ ： ロングに変更（99.06.26）
        g.Clear(Color.White)
        Select Case wcType
            Case 0  ' 速度波形表示
                ' 中心軸を書く
                g.DrawLine(p, 0 + x_left, -Height / 2 + (y_top + Height / 2), _
                                     0 + x_left, Height / 2 + (y_top + Height / 2))
                g.DrawLine(p, 0 + x_left, 0 + (y_top + Height / 2), _
                                     Width + x_left, 0 + (y_top + Height / 2))
                ' 波形を描く
                For i = 1 To NV
                    ' Stops before reading past the array's end.
                    If wvData.Length - 1 < i Then Exit For
                    g.DrawLine(dp, (i - 1) * XScale + x_left, wvData(i - 1) * YScale + (y_top + Height / 2), _
                        i * XScale + x_left, wvData(i) * YScale + (y_top + Height / 2))
                Next
                '総時間の表示
                f = Me.LabelTotalTime.Font
                ' Places the total-time text near the right end, below the centre axis.
                ls = Width - Me.LabelUnitSec.Width
                g.DrawString(Me.LabelTotalTime.Text, f, Brushes.Black, ls - 5, Height / 2 + 15)
                g.DrawString(Me.LabelUnitSec.Text, f, Brushes.Black, ls + 5, Height / 2 + 30)
            Case 1  ' 変位波形表示
        End Select
        g = Nothing
        p.Dispose()
        dp.Dispose()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CaptureCopyPrintRoutines.CopyPanel(PanelWave)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        CaptureCopyPrintRoutines.PrintPanel(PanelWave, Me)
    End Sub
#End Region

End Class
