<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogWaveChart
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogWaveChart))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelWave = New System.Windows.Forms.Panel
        Me.LabelTotalTime = New System.Windows.Forms.Label
        Me.LabelUnitSec = New System.Windows.Forms.Label
        Me.LabelMaxAbs = New System.Windows.Forms.Label
        Me.WavePictureBox = New System.Windows.Forms.PictureBox
        Me.LabelUnitGal = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.LabelMax = New System.Windows.Forms.Label
        Me.LabelMin = New System.Windows.Forms.Label
        Me.MenuStrip.SuspendLayout()
        Me.PanelWave.SuspendLayout()
        CType(Me.WavePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.MenuBar
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PrintToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(459, 24)
        Me.MenuStrip.TabIndex = 10
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(28, 20)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(28, 20)
        '
        'PanelWave
        '
        Me.PanelWave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelWave.BackColor = System.Drawing.SystemColors.Window
        Me.PanelWave.Controls.Add(Me.LabelTotalTime)
        Me.PanelWave.Controls.Add(Me.LabelUnitSec)
        Me.PanelWave.Controls.Add(Me.LabelMaxAbs)
        Me.PanelWave.Controls.Add(Me.WavePictureBox)
        Me.PanelWave.Controls.Add(Me.LabelUnitGal)
        Me.PanelWave.Controls.Add(Me.Label0)
        Me.PanelWave.Controls.Add(Me.LabelMax)
        Me.PanelWave.Controls.Add(Me.LabelMin)
        Me.PanelWave.Location = New System.Drawing.Point(0, 27)
        Me.PanelWave.Name = "PanelWave"
        Me.PanelWave.Size = New System.Drawing.Size(459, 241)
        Me.PanelWave.TabIndex = 11
        '
        'LabelTotalTime
        '
        Me.LabelTotalTime.AutoSize = True
        Me.LabelTotalTime.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTotalTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTotalTime.Location = New System.Drawing.Point(410, 135)
        Me.LabelTotalTime.Name = "LabelTotalTime"
        Me.LabelTotalTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTotalTime.Size = New System.Drawing.Size(30, 12)
        Me.LabelTotalTime.TabIndex = 15
        Me.LabelTotalTime.Text = "Time"
        Me.LabelTotalTime.Visible = False
        '
        'LabelUnitSec
        '
        Me.LabelUnitSec.AutoSize = True
        Me.LabelUnitSec.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnitSec.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUnitSec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnitSec.Location = New System.Drawing.Point(423, 150)
        Me.LabelUnitSec.Name = "LabelUnitSec"
        Me.LabelUnitSec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUnitSec.Size = New System.Drawing.Size(31, 12)
        Me.LabelUnitSec.TabIndex = 14
        Me.LabelUnitSec.Text = "[sec]"
        Me.LabelUnitSec.Visible = False
        '
        'LabelMaxAbs
        '
        Me.LabelMaxAbs.AutoSize = True
        Me.LabelMaxAbs.Location = New System.Drawing.Point(49, 8)
        Me.LabelMaxAbs.Name = "LabelMaxAbs"
        Me.LabelMaxAbs.Size = New System.Drawing.Size(46, 12)
        Me.LabelMaxAbs.TabIndex = 18
        Me.LabelMaxAbs.Text = "MaxAbs"
        '
        'WavePictureBox
        '
        Me.WavePictureBox.Location = New System.Drawing.Point(38, 20)
        Me.WavePictureBox.Name = "WavePictureBox"
        Me.WavePictureBox.Size = New System.Drawing.Size(405, 200)
        Me.WavePictureBox.TabIndex = 17
        Me.WavePictureBox.TabStop = False
        '
        'LabelUnitGal
        '
        Me.LabelUnitGal.AutoSize = True
        Me.LabelUnitGal.BackColor = System.Drawing.Color.Transparent
        Me.LabelUnitGal.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUnitGal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelUnitGal.Location = New System.Drawing.Point(10, 128)
        Me.LabelUnitGal.Name = "LabelUnitGal"
        Me.LabelUnitGal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUnitGal.Size = New System.Drawing.Size(28, 12)
        Me.LabelUnitGal.TabIndex = 13
        Me.LabelUnitGal.Text = "[gal]"
        Me.LabelUnitGal.Visible = False
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label0.Location = New System.Drawing.Point(16, 115)
        Me.Label0.Name = "Label0"
        Me.Label0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label0.Size = New System.Drawing.Size(19, 12)
        Me.Label0.TabIndex = 12
        Me.Label0.Text = "0.0"
        '
        'LabelMax
        '
        Me.LabelMax.AutoSize = True
        Me.LabelMax.BackColor = System.Drawing.Color.Transparent
        Me.LabelMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMax.Location = New System.Drawing.Point(42, 20)
        Me.LabelMax.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelMax.Name = "LabelMax"
        Me.LabelMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMax.Size = New System.Drawing.Size(26, 12)
        Me.LabelMax.TabIndex = 11
        Me.LabelMax.Text = "Max"
        Me.LabelMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelMin
        '
        Me.LabelMin.AutoSize = True
        Me.LabelMin.BackColor = System.Drawing.Color.Transparent
        Me.LabelMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMin.Location = New System.Drawing.Point(42, 208)
        Me.LabelMin.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelMin.Name = "LabelMin"
        Me.LabelMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMin.Size = New System.Drawing.Size(23, 12)
        Me.LabelMin.TabIndex = 10
        Me.LabelMin.Text = "Min"
        Me.LabelMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DialogWaveChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 268)
        Me.Controls.Add(Me.PanelWave)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogWaveChart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DialogWaveChart"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.PanelWave.ResumeLayout(False)
        Me.PanelWave.PerformLayout()
        CType(Me.WavePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelWave As System.Windows.Forms.Panel
    Public WithEvents LabelTotalTime As System.Windows.Forms.Label
    Public WithEvents LabelUnitSec As System.Windows.Forms.Label
    Friend WithEvents WavePictureBox As System.Windows.Forms.PictureBox
    Public WithEvents LabelUnitGal As System.Windows.Forms.Label
    Public WithEvents Label0 As System.Windows.Forms.Label
    Public WithEvents LabelMax As System.Windows.Forms.Label
    Public WithEvents LabelMin As System.Windows.Forms.Label
    Friend WithEvents LabelMaxAbs As System.Windows.Forms.Label
End Class
