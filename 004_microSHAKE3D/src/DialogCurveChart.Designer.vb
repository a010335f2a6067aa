Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogCurveChart
	Inherits System.Windows.Forms.Form

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogCurveChart))
		Me.PrintDialog = New System.Windows.Forms.PrintDialog()
		Me.PanelCurve = New System.Windows.Forms.Panel()
		Me.PanelLegend = New System.Windows.Forms.Panel()
		Me.LabelReg2 = New System.Windows.Forms.Label()
		Me.LabelReg1 = New System.Windows.Forms.Label()
		Me.Line2 = New System.Windows.Forms.Label()
		Me.Line1 = New System.Windows.Forms.Label()
		Me.LabelY2unit = New System.Windows.Forms.Label()
		Me.xId_6 = New System.Windows.Forms.Label()
		Me.x10_6 = New System.Windows.Forms.Label()
		Me.xId_5 = New System.Windows.Forms.Label()
		Me.x10_5 = New System.Windows.Forms.Label()
		Me.x1 = New System.Windows.Forms.Label()
		Me.xId_4 = New System.Windows.Forms.Label()
		Me.x10_4 = New System.Windows.Forms.Label()
		Me.xId_3 = New System.Windows.Forms.Label()
		Me.x10_3 = New System.Windows.Forms.Label()
		Me.xId_2 = New System.Windows.Forms.Label()
		Me.x10_2 = New System.Windows.Forms.Label()
		Me.xId_1 = New System.Windows.Forms.Label()
		Me.x10_1 = New System.Windows.Forms.Label()
		Me.LabelX = New System.Windows.Forms.Label()
		Me.y2_00 = New System.Windows.Forms.Label()
		Me.y2_mid = New System.Windows.Forms.Label()
		Me.y2_max = New System.Windows.Forms.Label()
		Me.LabelY2 = New System.Windows.Forms.Label()
		Me.y1_05 = New System.Windows.Forms.Label()
		Me.y1_00 = New System.Windows.Forms.Label()
		Me.y1_10 = New System.Windows.Forms.Label()
		Me.LabelY1 = New System.Windows.Forms.Label()
		Me.CurvePictureBox = New System.Windows.Forms.PictureBox()
		Me.MenuStrip = New System.Windows.Forms.MenuStrip()
		Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PanelCurve.SuspendLayout()
		Me.PanelLegend.SuspendLayout()
		CType(Me.CurvePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MenuStrip.SuspendLayout()
		Me.SuspendLayout()
		'
		'PrintDialog
		'
		Me.PrintDialog.UseEXDialog = True
		'
		'PanelCurve
		'
		Me.PanelCurve.BackColor = System.Drawing.Color.White
		Me.PanelCurve.Controls.Add(Me.PanelLegend)
		Me.PanelCurve.Controls.Add(Me.LabelY2unit)
		Me.PanelCurve.Controls.Add(Me.xId_6)
		Me.PanelCurve.Controls.Add(Me.x10_6)
		Me.PanelCurve.Controls.Add(Me.xId_5)
		Me.PanelCurve.Controls.Add(Me.x10_5)
		Me.PanelCurve.Controls.Add(Me.x1)
		Me.PanelCurve.Controls.Add(Me.xId_4)
		Me.PanelCurve.Controls.Add(Me.x10_4)
		Me.PanelCurve.Controls.Add(Me.xId_3)
		Me.PanelCurve.Controls.Add(Me.x10_3)
		Me.PanelCurve.Controls.Add(Me.xId_2)
		Me.PanelCurve.Controls.Add(Me.x10_2)
		Me.PanelCurve.Controls.Add(Me.xId_1)
		Me.PanelCurve.Controls.Add(Me.x10_1)
		Me.PanelCurve.Controls.Add(Me.LabelX)
		Me.PanelCurve.Controls.Add(Me.y2_00)
		Me.PanelCurve.Controls.Add(Me.y2_mid)
		Me.PanelCurve.Controls.Add(Me.y2_max)
		Me.PanelCurve.Controls.Add(Me.LabelY2)
		Me.PanelCurve.Controls.Add(Me.y1_05)
		Me.PanelCurve.Controls.Add(Me.y1_00)
		Me.PanelCurve.Controls.Add(Me.y1_10)
		Me.PanelCurve.Controls.Add(Me.LabelY1)
		Me.PanelCurve.Controls.Add(Me.CurvePictureBox)
		resources.ApplyResources(Me.PanelCurve, "PanelCurve")
		Me.PanelCurve.Name = "PanelCurve"
		'
		'PanelLegend
		'
		Me.PanelLegend.BackColor = System.Drawing.SystemColors.Window
		Me.PanelLegend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PanelLegend.Controls.Add(Me.LabelReg2)
		Me.PanelLegend.Controls.Add(Me.LabelReg1)
		Me.PanelLegend.Controls.Add(Me.Line2)
		Me.PanelLegend.Controls.Add(Me.Line1)
		Me.PanelLegend.Cursor = System.Windows.Forms.Cursors.Default
		Me.PanelLegend.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.PanelLegend, "PanelLegend")
		Me.PanelLegend.Name = "PanelLegend"
		Me.PanelLegend.TabStop = True
		'
		'LabelReg2
		'
		Me.LabelReg2.BackColor = System.Drawing.Color.Transparent
		Me.LabelReg2.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.LabelReg2, "LabelReg2")
		Me.LabelReg2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelReg2.Name = "LabelReg2"
		'
		'LabelReg1
		'
		Me.LabelReg1.BackColor = System.Drawing.Color.Transparent
		Me.LabelReg1.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.LabelReg1, "LabelReg1")
		Me.LabelReg1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelReg1.Name = "LabelReg1"
		'
		'Line2
		'
		Me.Line2.BackColor = System.Drawing.Color.Red
		resources.ApplyResources(Me.Line2, "Line2")
		Me.Line2.Name = "Line2"
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.Color.Blue
		resources.ApplyResources(Me.Line1, "Line1")
		Me.Line1.Name = "Line1"
		'
		'LabelY2unit
		'
		resources.ApplyResources(Me.LabelY2unit, "LabelY2unit")
		Me.LabelY2unit.BackColor = System.Drawing.Color.Transparent
		Me.LabelY2unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelY2unit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelY2unit.Name = "LabelY2unit"
		'
		'xId_6
		'
		resources.ApplyResources(Me.xId_6, "xId_6")
		Me.xId_6.BackColor = System.Drawing.Color.Transparent
		Me.xId_6.Cursor = System.Windows.Forms.Cursors.Default
		Me.xId_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.xId_6.Name = "xId_6"
		'
		'x10_6
		'
		resources.ApplyResources(Me.x10_6, "x10_6")
		Me.x10_6.BackColor = System.Drawing.Color.Transparent
		Me.x10_6.Cursor = System.Windows.Forms.Cursors.Default
		Me.x10_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.x10_6.Name = "x10_6"
		'
		'xId_5
		'
		resources.ApplyResources(Me.xId_5, "xId_5")
		Me.xId_5.BackColor = System.Drawing.Color.Transparent
		Me.xId_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.xId_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.xId_5.Name = "xId_5"
		'
		'x10_5
		'
		resources.ApplyResources(Me.x10_5, "x10_5")
		Me.x10_5.BackColor = System.Drawing.Color.Transparent
		Me.x10_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.x10_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.x10_5.Name = "x10_5"
		'
		'x1
		'
		resources.ApplyResources(Me.x1, "x1")
		Me.x1.BackColor = System.Drawing.Color.Transparent
		Me.x1.Cursor = System.Windows.Forms.Cursors.Default
		Me.x1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.x1.Name = "x1"
		'
		'xId_4
		'
		resources.ApplyResources(Me.xId_4, "xId_4")
		Me.xId_4.BackColor = System.Drawing.Color.Transparent
		Me.xId_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.xId_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.xId_4.Name = "xId_4"
		'
		'x10_4
		'
		resources.ApplyResources(Me.x10_4, "x10_4")
		Me.x10_4.BackColor = System.Drawing.Color.Transparent
		Me.x10_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.x10_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.x10_4.Name = "x10_4"
		'
		'xId_3
		'
		resources.ApplyResources(Me.xId_3, "xId_3")
		Me.xId_3.BackColor = System.Drawing.Color.Transparent
		Me.xId_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.xId_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.xId_3.Name = "xId_3"
		'
		'x10_3
		'
		resources.ApplyResources(Me.x10_3, "x10_3")
		Me.x10_3.BackColor = System.Drawing.Color.Transparent
		Me.x10_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.x10_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.x10_3.Name = "x10_3"
		'
		'xId_2
		'
		resources.ApplyResources(Me.xId_2, "xId_2")
		Me.xId_2.BackColor = System.Drawing.Color.Transparent
		Me.xId_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.xId_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.xId_2.Name = "xId_2"
		'
		'x10_2
		'
		resources.ApplyResources(Me.x10_2, "x10_2")
		Me.x10_2.BackColor = System.Drawing.Color.Transparent
		Me.x10_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.x10_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.x10_2.Name = "x10_2"
		'
		'xId_1
		'
		resources.ApplyResources(Me.xId_1, "xId_1")
		Me.xId_1.BackColor = System.Drawing.Color.Transparent
		Me.xId_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.xId_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.xId_1.Name = "xId_1"
		'
		'x10_1
		'
		resources.ApplyResources(Me.x10_1, "x10_1")
		Me.x10_1.BackColor = System.Drawing.Color.Transparent
		Me.x10_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.x10_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.x10_1.Name = "x10_1"
		'
		'LabelX
		'
		resources.ApplyResources(Me.LabelX, "LabelX")
		Me.LabelX.BackColor = System.Drawing.Color.Transparent
		Me.LabelX.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelX.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelX.Name = "LabelX"
		'
		'y2_00
		'
		resources.ApplyResources(Me.y2_00, "y2_00")
		Me.y2_00.BackColor = System.Drawing.Color.Transparent
		Me.y2_00.Cursor = System.Windows.Forms.Cursors.Default
		Me.y2_00.ForeColor = System.Drawing.SystemColors.ControlText
		Me.y2_00.Name = "y2_00"
		'
		'y2_mid
		'
		resources.ApplyResources(Me.y2_mid, "y2_mid")
		Me.y2_mid.BackColor = System.Drawing.Color.Transparent
		Me.y2_mid.Cursor = System.Windows.Forms.Cursors.Default
		Me.y2_mid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.y2_mid.Name = "y2_mid"
		'
		'y2_max
		'
		resources.ApplyResources(Me.y2_max, "y2_max")
		Me.y2_max.BackColor = System.Drawing.Color.Transparent
		Me.y2_max.Cursor = System.Windows.Forms.Cursors.Default
		Me.y2_max.ForeColor = System.Drawing.SystemColors.ControlText
		Me.y2_max.Name = "y2_max"
		'
		'LabelY2
		'
		Me.LabelY2.BackColor = System.Drawing.Color.Transparent
		Me.LabelY2.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.LabelY2, "LabelY2")
		Me.LabelY2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelY2.Name = "LabelY2"
		'
		'y1_05
		'
		resources.ApplyResources(Me.y1_05, "y1_05")
		Me.y1_05.BackColor = System.Drawing.Color.Transparent
		Me.y1_05.Cursor = System.Windows.Forms.Cursors.Default
		Me.y1_05.ForeColor = System.Drawing.SystemColors.ControlText
		Me.y1_05.Name = "y1_05"
		'
		'y1_00
		'
		resources.ApplyResources(Me.y1_00, "y1_00")
		Me.y1_00.BackColor = System.Drawing.Color.Transparent
		Me.y1_00.Cursor = System.Windows.Forms.Cursors.Default
		Me.y1_00.ForeColor = System.Drawing.SystemColors.ControlText
		Me.y1_00.Name = "y1_00"
		'
		'y1_10
		'
		resources.ApplyResources(Me.y1_10, "y1_10")
		Me.y1_10.BackColor = System.Drawing.Color.Transparent
		Me.y1_10.Cursor = System.Windows.Forms.Cursors.Default
		Me.y1_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.y1_10.Name = "y1_10"
		'
		'LabelY1
		'
		Me.LabelY1.BackColor = System.Drawing.Color.Transparent
		Me.LabelY1.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.LabelY1, "LabelY1")
		Me.LabelY1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelY1.Name = "LabelY1"
		'
		'CurvePictureBox
		'
		resources.ApplyResources(Me.CurvePictureBox, "CurvePictureBox")
		Me.CurvePictureBox.Name = "CurvePictureBox"
		Me.CurvePictureBox.TabStop = False
		'
		'MenuStrip
		'
		Me.MenuStrip.BackColor = System.Drawing.SystemColors.MenuBar
		Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PrintToolStripMenuItem})
		resources.ApplyResources(Me.MenuStrip, "MenuStrip")
		Me.MenuStrip.Name = "MenuStrip"
		'
		'CopyToolStripMenuItem
		'
		resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
		Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
		'
		'PrintToolStripMenuItem
		'
		resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
		Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
		'
		'DialogCurveChart
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Controls.Add(Me.PanelCurve)
		Me.Controls.Add(Me.MenuStrip)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MainMenuStrip = Me.MenuStrip
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "DialogCurveChart"
		Me.ShowInTaskbar = False
		Me.PanelCurve.ResumeLayout(False)
		Me.PanelCurve.PerformLayout()
		Me.PanelLegend.ResumeLayout(False)
		CType(Me.CurvePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MenuStrip.ResumeLayout(False)
		Me.MenuStrip.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PanelCurve As System.Windows.Forms.Panel
    Public WithEvents LabelY2unit As System.Windows.Forms.Label
    Public WithEvents xId_6 As System.Windows.Forms.Label
    Public WithEvents x10_6 As System.Windows.Forms.Label
    Public WithEvents xId_5 As System.Windows.Forms.Label
    Public WithEvents x10_5 As System.Windows.Forms.Label
    Public WithEvents x1 As System.Windows.Forms.Label
    Public WithEvents xId_4 As System.Windows.Forms.Label
    Public WithEvents x10_4 As System.Windows.Forms.Label
    Public WithEvents xId_3 As System.Windows.Forms.Label
    Public WithEvents x10_3 As System.Windows.Forms.Label
    Public WithEvents xId_2 As System.Windows.Forms.Label
    Public WithEvents x10_2 As System.Windows.Forms.Label
    Public WithEvents xId_1 As System.Windows.Forms.Label
    Public WithEvents x10_1 As System.Windows.Forms.Label
    Public WithEvents LabelX As System.Windows.Forms.Label
    Public WithEvents PanelLegend As System.Windows.Forms.Panel
    Public WithEvents LabelReg2 As System.Windows.Forms.Label
    Public WithEvents LabelReg1 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents y2_00 As System.Windows.Forms.Label
    Public WithEvents y2_mid As System.Windows.Forms.Label
    Public WithEvents y2_max As System.Windows.Forms.Label
    Public WithEvents LabelY2 As System.Windows.Forms.Label
    Public WithEvents y1_05 As System.Windows.Forms.Label
    Public WithEvents y1_00 As System.Windows.Forms.Label
    Public WithEvents y1_10 As System.Windows.Forms.Label
    Public WithEvents LabelY1 As System.Windows.Forms.Label
    Friend WithEvents CurvePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
