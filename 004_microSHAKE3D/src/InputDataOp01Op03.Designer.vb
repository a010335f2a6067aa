<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp01Op03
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp01Op03))
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.LabelIN = New System.Windows.Forms.Label()
        Me.TextIN = New System.Windows.Forms.TextBox()
        Me.LabelINT = New System.Windows.Forms.Label()
        Me.RadioINT0 = New System.Windows.Forms.RadioButton()
        Me.RadioINT1 = New System.Windows.Forms.RadioButton()
        Me.ButtonShowWaveData3 = New System.Windows.Forms.Button()
        Me.TextFMT3 = New System.Windows.Forms.TextBox()
        Me.LabelFMT3 = New System.Windows.Forms.Label()
        Me.TextNSKIP3 = New System.Windows.Forms.TextBox()
        Me.LabelNSKIP3 = New System.Windows.Forms.Label()
        Me.TextXMAX3 = New System.Windows.Forms.TextBox()
        Me.LabelXMAX3 = New System.Windows.Forms.Label()
        Me.TextXF3 = New System.Windows.Forms.TextBox()
        Me.LabelXF3 = New System.Windows.Forms.Label()
        Me.CheckINWFLG3 = New System.Windows.Forms.CheckBox()
        Me.ButtonRefFNAME3 = New System.Windows.Forms.Button()
        Me.LabelFNAME3 = New System.Windows.Forms.Label()
        Me.TextFNAME3 = New System.Windows.Forms.TextBox()
        Me.ButtonShowWaveData2 = New System.Windows.Forms.Button()
        Me.TextFMT2 = New System.Windows.Forms.TextBox()
        Me.LabelFMT2 = New System.Windows.Forms.Label()
        Me.TextNSKIP2 = New System.Windows.Forms.TextBox()
        Me.LabelNSKIP2 = New System.Windows.Forms.Label()
        Me.TextXMAX2 = New System.Windows.Forms.TextBox()
        Me.LabelXMAX2 = New System.Windows.Forms.Label()
        Me.TextXF2 = New System.Windows.Forms.TextBox()
        Me.LabelXF2 = New System.Windows.Forms.Label()
        Me.CheckINWFLG2 = New System.Windows.Forms.CheckBox()
        Me.ButtonRefFNAME2 = New System.Windows.Forms.Button()
        Me.LabelFNAME2 = New System.Windows.Forms.Label()
        Me.TextFNAME2 = New System.Windows.Forms.TextBox()
        Me.ButtonShowWaveData1 = New System.Windows.Forms.Button()
        Me.TextFMT1 = New System.Windows.Forms.TextBox()
        Me.LabelFMT1 = New System.Windows.Forms.Label()
        Me.TextNSKIP1 = New System.Windows.Forms.TextBox()
        Me.LabelNSKIP1 = New System.Windows.Forms.Label()
        Me.TextXMAX1 = New System.Windows.Forms.TextBox()
        Me.LabelXMAX1 = New System.Windows.Forms.Label()
        Me.TextXF1 = New System.Windows.Forms.TextBox()
        Me.LabelXF1 = New System.Windows.Forms.Label()
        Me.CheckINWFLG1 = New System.Windows.Forms.CheckBox()
        Me.ButtonRefFNAME1 = New System.Windows.Forms.Button()
        Me.LabelFNAME1 = New System.Windows.Forms.Label()
        Me.TextFNAME1 = New System.Windows.Forms.TextBox()
        Me.TextTITLE = New System.Windows.Forms.TextBox()
        Me.LabelTITLE = New System.Windows.Forms.Label()
        Me.TextFMAX = New System.Windows.Forms.TextBox()
        Me.LabelFMAX = New System.Windows.Forms.Label()
        Me.TextDT = New System.Windows.Forms.TextBox()
        Me.LabelDT = New System.Windows.Forms.Label()
        Me.LabelMA = New System.Windows.Forms.Label()
        Me.TextNV = New System.Windows.Forms.TextBox()
        Me.LabelNV = New System.Windows.Forms.Label()
        Me.OpenWaveFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LabelOp03 = New System.Windows.Forms.Label()
        Me.LabelOp01 = New System.Windows.Forms.Label()
        Me.ButtonShowWaveChart1 = New System.Windows.Forms.Button()
        Me.ButtonShowWaveChart2 = New System.Windows.Forms.Button()
        Me.ButtonShowWaveChart3 = New System.Windows.Forms.Button()
        Me.ComboMA = New System.Windows.Forms.ComboBox()
        Me.Label_filter = New System.Windows.Forms.Label()
        Me.Label_f1 = New System.Windows.Forms.Label()
        Me.Label_f2 = New System.Windows.Forms.Label()
        Me.Label_f3 = New System.Windows.Forms.Label()
        Me.Label_f4 = New System.Windows.Forms.Label()
        Me.TextBox_f1 = New System.Windows.Forms.TextBox()
        Me.TextBox_f2 = New System.Windows.Forms.TextBox()
        Me.TextBox_f3 = New System.Windows.Forms.TextBox()
        Me.TextBox_f4 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label_fil_com = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_fil_com2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'LabelIN
        '
        resources.ApplyResources(Me.LabelIN, "LabelIN")
        Me.LabelIN.Name = "LabelIN"
        '
        'TextIN
        '
        resources.ApplyResources(Me.TextIN, "TextIN")
        Me.TextIN.Name = "TextIN"
        '
        'LabelINT
        '
        resources.ApplyResources(Me.LabelINT, "LabelINT")
        Me.LabelINT.Name = "LabelINT"
        '
        'RadioINT0
        '
        resources.ApplyResources(Me.RadioINT0, "RadioINT0")
        Me.RadioINT0.Name = "RadioINT0"
        Me.RadioINT0.TabStop = True
        Me.RadioINT0.UseVisualStyleBackColor = True
        '
        'RadioINT1
        '
        resources.ApplyResources(Me.RadioINT1, "RadioINT1")
        Me.RadioINT1.Name = "RadioINT1"
        Me.RadioINT1.TabStop = True
        Me.RadioINT1.UseVisualStyleBackColor = True
        '
        'ButtonShowWaveData3
        '
        resources.ApplyResources(Me.ButtonShowWaveData3, "ButtonShowWaveData3")
        Me.ButtonShowWaveData3.Name = "ButtonShowWaveData3"
        Me.ButtonShowWaveData3.UseVisualStyleBackColor = True
        '
        'TextFMT3
        '
        resources.ApplyResources(Me.TextFMT3, "TextFMT3")
        Me.TextFMT3.Name = "TextFMT3"
        '
        'LabelFMT3
        '
        resources.ApplyResources(Me.LabelFMT3, "LabelFMT3")
        Me.LabelFMT3.Name = "LabelFMT3"
        '
        'TextNSKIP3
        '
        resources.ApplyResources(Me.TextNSKIP3, "TextNSKIP3")
        Me.TextNSKIP3.Name = "TextNSKIP3"
        '
        'LabelNSKIP3
        '
        resources.ApplyResources(Me.LabelNSKIP3, "LabelNSKIP3")
        Me.LabelNSKIP3.Name = "LabelNSKIP3"
        '
        'TextXMAX3
        '
        resources.ApplyResources(Me.TextXMAX3, "TextXMAX3")
        Me.TextXMAX3.Name = "TextXMAX3"
        '
        'LabelXMAX3
        '
        resources.ApplyResources(Me.LabelXMAX3, "LabelXMAX3")
        Me.LabelXMAX3.Name = "LabelXMAX3"
        '
        'TextXF3
        '
        resources.ApplyResources(Me.TextXF3, "TextXF3")
        Me.TextXF3.Name = "TextXF3"
        '
        'LabelXF3
        '
        resources.ApplyResources(Me.LabelXF3, "LabelXF3")
        Me.LabelXF3.Name = "LabelXF3"
        '
        'CheckINWFLG3
        '
        resources.ApplyResources(Me.CheckINWFLG3, "CheckINWFLG3")
        Me.CheckINWFLG3.Name = "CheckINWFLG3"
        Me.CheckINWFLG3.UseVisualStyleBackColor = True
        '
        'ButtonRefFNAME3
        '
        resources.ApplyResources(Me.ButtonRefFNAME3, "ButtonRefFNAME3")
        Me.ButtonRefFNAME3.Name = "ButtonRefFNAME3"
        Me.ButtonRefFNAME3.UseVisualStyleBackColor = True
        '
        'LabelFNAME3
        '
        resources.ApplyResources(Me.LabelFNAME3, "LabelFNAME3")
        Me.LabelFNAME3.Name = "LabelFNAME3"
        '
        'TextFNAME3
        '
        resources.ApplyResources(Me.TextFNAME3, "TextFNAME3")
        Me.TextFNAME3.Name = "TextFNAME3"
        '
        'ButtonShowWaveData2
        '
        resources.ApplyResources(Me.ButtonShowWaveData2, "ButtonShowWaveData2")
        Me.ButtonShowWaveData2.Name = "ButtonShowWaveData2"
        Me.ButtonShowWaveData2.UseVisualStyleBackColor = True
        '
        'TextFMT2
        '
        resources.ApplyResources(Me.TextFMT2, "TextFMT2")
        Me.TextFMT2.Name = "TextFMT2"
        '
        'LabelFMT2
        '
        resources.ApplyResources(Me.LabelFMT2, "LabelFMT2")
        Me.LabelFMT2.Name = "LabelFMT2"
        '
        'TextNSKIP2
        '
        resources.ApplyResources(Me.TextNSKIP2, "TextNSKIP2")
        Me.TextNSKIP2.Name = "TextNSKIP2"
        '
        'LabelNSKIP2
        '
        resources.ApplyResources(Me.LabelNSKIP2, "LabelNSKIP2")
        Me.LabelNSKIP2.Name = "LabelNSKIP2"
        '
        'TextXMAX2
        '
        resources.ApplyResources(Me.TextXMAX2, "TextXMAX2")
        Me.TextXMAX2.Name = "TextXMAX2"
        '
        'LabelXMAX2
        '
        resources.ApplyResources(Me.LabelXMAX2, "LabelXMAX2")
        Me.LabelXMAX2.Name = "LabelXMAX2"
        '
        'TextXF2
        '
        resources.ApplyResources(Me.TextXF2, "TextXF2")
        Me.TextXF2.Name = "TextXF2"
        '
        'LabelXF2
        '
        resources.ApplyResources(Me.LabelXF2, "LabelXF2")
        Me.LabelXF2.Name = "LabelXF2"
        '
        'CheckINWFLG2
        '
        resources.ApplyResources(Me.CheckINWFLG2, "CheckINWFLG2")
        Me.CheckINWFLG2.Name = "CheckINWFLG2"
        Me.CheckINWFLG2.UseVisualStyleBackColor = True
        '
        'ButtonRefFNAME2
        '
        resources.ApplyResources(Me.ButtonRefFNAME2, "ButtonRefFNAME2")
        Me.ButtonRefFNAME2.Name = "ButtonRefFNAME2"
        Me.ButtonRefFNAME2.UseVisualStyleBackColor = True
        '
        'LabelFNAME2
        '
        resources.ApplyResources(Me.LabelFNAME2, "LabelFNAME2")
        Me.LabelFNAME2.Name = "LabelFNAME2"
        '
        'TextFNAME2
        '
        resources.ApplyResources(Me.TextFNAME2, "TextFNAME2")
        Me.TextFNAME2.Name = "TextFNAME2"
        '
        'ButtonShowWaveData1
        '
        resources.ApplyResources(Me.ButtonShowWaveData1, "ButtonShowWaveData1")
        Me.ButtonShowWaveData1.Name = "ButtonShowWaveData1"
        Me.ButtonShowWaveData1.UseVisualStyleBackColor = True
        '
        'TextFMT1
        '
        resources.ApplyResources(Me.TextFMT1, "TextFMT1")
        Me.TextFMT1.Name = "TextFMT1"
        '
        'LabelFMT1
        '
        resources.ApplyResources(Me.LabelFMT1, "LabelFMT1")
        Me.LabelFMT1.Name = "LabelFMT1"
        '
        'TextNSKIP1
        '
        resources.ApplyResources(Me.TextNSKIP1, "TextNSKIP1")
        Me.TextNSKIP1.Name = "TextNSKIP1"
        '
        'LabelNSKIP1
        '
        resources.ApplyResources(Me.LabelNSKIP1, "LabelNSKIP1")
        Me.LabelNSKIP1.Name = "LabelNSKIP1"
        '
        'TextXMAX1
        '
        resources.ApplyResources(Me.TextXMAX1, "TextXMAX1")
        Me.TextXMAX1.Name = "TextXMAX1"
        '
        'LabelXMAX1
        '
        resources.ApplyResources(Me.LabelXMAX1, "LabelXMAX1")
        Me.LabelXMAX1.Name = "LabelXMAX1"
        '
        'TextXF1
        '
        resources.ApplyResources(Me.TextXF1, "TextXF1")
        Me.TextXF1.Name = "TextXF1"
        '
        'LabelXF1
        '
        resources.ApplyResources(Me.LabelXF1, "LabelXF1")
        Me.LabelXF1.Name = "LabelXF1"
        '
        'CheckINWFLG1
        '
        resources.ApplyResources(Me.CheckINWFLG1, "CheckINWFLG1")
        Me.CheckINWFLG1.Name = "CheckINWFLG1"
        Me.CheckINWFLG1.UseVisualStyleBackColor = True
        '
        'ButtonRefFNAME1
        '
        resources.ApplyResources(Me.ButtonRefFNAME1, "ButtonRefFNAME1")
        Me.ButtonRefFNAME1.Name = "ButtonRefFNAME1"
        Me.ButtonRefFNAME1.UseVisualStyleBackColor = True
        '
        'LabelFNAME1
        '
        resources.ApplyResources(Me.LabelFNAME1, "LabelFNAME1")
        Me.LabelFNAME1.Name = "LabelFNAME1"
        '
        'TextFNAME1
        '
        resources.ApplyResources(Me.TextFNAME1, "TextFNAME1")
        Me.TextFNAME1.Name = "TextFNAME1"
        '
        'TextTITLE
        '
        resources.ApplyResources(Me.TextTITLE, "TextTITLE")
        Me.TextTITLE.Name = "TextTITLE"
        '
        'LabelTITLE
        '
        resources.ApplyResources(Me.LabelTITLE, "LabelTITLE")
        Me.LabelTITLE.Name = "LabelTITLE"
        '
        'TextFMAX
        '
        resources.ApplyResources(Me.TextFMAX, "TextFMAX")
        Me.TextFMAX.Name = "TextFMAX"
        '
        'LabelFMAX
        '
        resources.ApplyResources(Me.LabelFMAX, "LabelFMAX")
        Me.LabelFMAX.Name = "LabelFMAX"
        '
        'TextDT
        '
        resources.ApplyResources(Me.TextDT, "TextDT")
        Me.TextDT.Name = "TextDT"
        '
        'LabelDT
        '
        resources.ApplyResources(Me.LabelDT, "LabelDT")
        Me.LabelDT.Name = "LabelDT"
        '
        'LabelMA
        '
        resources.ApplyResources(Me.LabelMA, "LabelMA")
        Me.LabelMA.Name = "LabelMA"
        '
        'TextNV
        '
        resources.ApplyResources(Me.TextNV, "TextNV")
        Me.TextNV.Name = "TextNV"
        '
        'LabelNV
        '
        resources.ApplyResources(Me.LabelNV, "LabelNV")
        Me.LabelNV.Name = "LabelNV"
        '
        'OpenWaveFileDialog
        '
        Me.OpenWaveFileDialog.FileName = "OpenFileDialog1"
        '
        'LabelOp03
        '
        resources.ApplyResources(Me.LabelOp03, "LabelOp03")
        Me.LabelOp03.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelOp03.Name = "LabelOp03"
        '
        'LabelOp01
        '
        resources.ApplyResources(Me.LabelOp01, "LabelOp01")
        Me.LabelOp01.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelOp01.Name = "LabelOp01"
        '
        'ButtonShowWaveChart1
        '
        resources.ApplyResources(Me.ButtonShowWaveChart1, "ButtonShowWaveChart1")
        Me.ButtonShowWaveChart1.Name = "ButtonShowWaveChart1"
        Me.ButtonShowWaveChart1.UseVisualStyleBackColor = True
        '
        'ButtonShowWaveChart2
        '
        resources.ApplyResources(Me.ButtonShowWaveChart2, "ButtonShowWaveChart2")
        Me.ButtonShowWaveChart2.Name = "ButtonShowWaveChart2"
        Me.ButtonShowWaveChart2.UseVisualStyleBackColor = True
        '
        'ButtonShowWaveChart3
        '
        resources.ApplyResources(Me.ButtonShowWaveChart3, "ButtonShowWaveChart3")
        Me.ButtonShowWaveChart3.Name = "ButtonShowWaveChart3"
        Me.ButtonShowWaveChart3.UseVisualStyleBackColor = True
        '
        'ComboMA
        '
        Me.ComboMA.FormattingEnabled = True
        resources.ApplyResources(Me.ComboMA, "ComboMA")
        Me.ComboMA.Name = "ComboMA"
        '
        'Label_filter
        '
        resources.ApplyResources(Me.Label_filter, "Label_filter")
        Me.Label_filter.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label_filter.Name = "Label_filter"
        '
        'Label_f1
        '
        resources.ApplyResources(Me.Label_f1, "Label_f1")
        Me.Label_f1.Name = "Label_f1"
        '
        'Label_f2
        '
        resources.ApplyResources(Me.Label_f2, "Label_f2")
        Me.Label_f2.Name = "Label_f2"
        '
        'Label_f3
        '
        resources.ApplyResources(Me.Label_f3, "Label_f3")
        Me.Label_f3.Name = "Label_f3"
        '
        'Label_f4
        '
        resources.ApplyResources(Me.Label_f4, "Label_f4")
        Me.Label_f4.Name = "Label_f4"
        '
        'TextBox_f1
        '
        resources.ApplyResources(Me.TextBox_f1, "TextBox_f1")
        Me.TextBox_f1.Name = "TextBox_f1"
        '
        'TextBox_f2
        '
        resources.ApplyResources(Me.TextBox_f2, "TextBox_f2")
        Me.TextBox_f2.Name = "TextBox_f2"
        '
        'TextBox_f3
        '
        resources.ApplyResources(Me.TextBox_f3, "TextBox_f3")
        Me.TextBox_f3.Name = "TextBox_f3"
        '
        'TextBox_f4
        '
        resources.ApplyResources(Me.TextBox_f4, "TextBox_f4")
        Me.TextBox_f4.Name = "TextBox_f4"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.filter
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label_fil_com
        '
        resources.ApplyResources(Me.Label_fil_com, "Label_fil_com")
        Me.Label_fil_com.Name = "Label_fil_com"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label_fil_com2
        '
        resources.ApplyResources(Me.Label_fil_com2, "Label_fil_com2")
        Me.Label_fil_com2.Name = "Label_fil_com2"
        '
        'InputDataOp01Op03
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_fil_com2)
        Me.Controls.Add(Me.Label_fil_com)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox_f4)
        Me.Controls.Add(Me.TextBox_f3)
        Me.Controls.Add(Me.TextBox_f2)
        Me.Controls.Add(Me.TextBox_f1)
        Me.Controls.Add(Me.Label_f4)
        Me.Controls.Add(Me.Label_f3)
        Me.Controls.Add(Me.Label_f2)
        Me.Controls.Add(Me.Label_f1)
        Me.Controls.Add(Me.Label_filter)
        Me.Controls.Add(Me.ComboMA)
        Me.Controls.Add(Me.ButtonShowWaveChart3)
        Me.Controls.Add(Me.ButtonShowWaveChart2)
        Me.Controls.Add(Me.ButtonShowWaveChart1)
        Me.Controls.Add(Me.ButtonShowWaveData3)
        Me.Controls.Add(Me.ButtonShowWaveData2)
        Me.Controls.Add(Me.TextFMT3)
        Me.Controls.Add(Me.ButtonShowWaveData1)
        Me.Controls.Add(Me.LabelFMT3)
        Me.Controls.Add(Me.TextFMT2)
        Me.Controls.Add(Me.TextNSKIP3)
        Me.Controls.Add(Me.LabelOp01)
        Me.Controls.Add(Me.LabelNSKIP3)
        Me.Controls.Add(Me.LabelFMT2)
        Me.Controls.Add(Me.TextXMAX3)
        Me.Controls.Add(Me.TextFMT1)
        Me.Controls.Add(Me.LabelXMAX3)
        Me.Controls.Add(Me.TextNSKIP2)
        Me.Controls.Add(Me.TextXF3)
        Me.Controls.Add(Me.LabelOp03)
        Me.Controls.Add(Me.LabelXF3)
        Me.Controls.Add(Me.LabelNSKIP2)
        Me.Controls.Add(Me.CheckINWFLG3)
        Me.Controls.Add(Me.ButtonRefFNAME3)
        Me.Controls.Add(Me.LabelFMT1)
        Me.Controls.Add(Me.LabelFNAME3)
        Me.Controls.Add(Me.TextXMAX2)
        Me.Controls.Add(Me.TextFNAME3)
        Me.Controls.Add(Me.LabelIN)
        Me.Controls.Add(Me.LabelXMAX2)
        Me.Controls.Add(Me.TextNSKIP1)
        Me.Controls.Add(Me.TextXF2)
        Me.Controls.Add(Me.TextTITLE)
        Me.Controls.Add(Me.LabelXF2)
        Me.Controls.Add(Me.LabelNSKIP1)
        Me.Controls.Add(Me.CheckINWFLG2)
        Me.Controls.Add(Me.ButtonRefFNAME2)
        Me.Controls.Add(Me.RadioINT1)
        Me.Controls.Add(Me.LabelFNAME2)
        Me.Controls.Add(Me.TextXMAX1)
        Me.Controls.Add(Me.TextFNAME2)
        Me.Controls.Add(Me.LabelTITLE)
        Me.Controls.Add(Me.LabelXMAX1)
        Me.Controls.Add(Me.TextFMAX)
        Me.Controls.Add(Me.TextXF1)
        Me.Controls.Add(Me.TextIN)
        Me.Controls.Add(Me.LabelXF1)
        Me.Controls.Add(Me.LabelFMAX)
        Me.Controls.Add(Me.CheckINWFLG1)
        Me.Controls.Add(Me.ButtonRefFNAME1)
        Me.Controls.Add(Me.LabelFNAME1)
        Me.Controls.Add(Me.TextDT)
        Me.Controls.Add(Me.TextFNAME1)
        Me.Controls.Add(Me.RadioINT0)
        Me.Controls.Add(Me.LabelDT)
        Me.Controls.Add(Me.LabelINT)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelMA)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextNV)
        Me.Controls.Add(Me.LabelNV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "InputDataOp01Op03"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents LabelIN As System.Windows.Forms.Label
    Friend WithEvents TextIN As System.Windows.Forms.TextBox
    Friend WithEvents LabelINT As System.Windows.Forms.Label
    Friend WithEvents RadioINT0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioINT1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelMA As System.Windows.Forms.Label
    Friend WithEvents TextNV As System.Windows.Forms.TextBox
    Friend WithEvents LabelNV As System.Windows.Forms.Label
    Friend WithEvents TextTITLE As System.Windows.Forms.TextBox
    Friend WithEvents LabelTITLE As System.Windows.Forms.Label
    Friend WithEvents TextFMAX As System.Windows.Forms.TextBox
    Friend WithEvents LabelFMAX As System.Windows.Forms.Label
    Friend WithEvents TextDT As System.Windows.Forms.TextBox
    Friend WithEvents LabelDT As System.Windows.Forms.Label
    Friend WithEvents LabelXF1 As System.Windows.Forms.Label
    Friend WithEvents CheckINWFLG1 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonRefFNAME1 As System.Windows.Forms.Button
    Friend WithEvents LabelFNAME1 As System.Windows.Forms.Label
    Friend WithEvents TextFNAME1 As System.Windows.Forms.TextBox
    Friend WithEvents TextXF1 As System.Windows.Forms.TextBox
    Friend WithEvents TextXMAX1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelXMAX1 As System.Windows.Forms.Label
    Friend WithEvents TextNSKIP1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelNSKIP1 As System.Windows.Forms.Label
    Friend WithEvents ButtonShowWaveData1 As System.Windows.Forms.Button
    Friend WithEvents TextFMT1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelFMT1 As System.Windows.Forms.Label
    Friend WithEvents ButtonShowWaveData3 As System.Windows.Forms.Button
    Friend WithEvents TextFMT3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelFMT3 As System.Windows.Forms.Label
    Friend WithEvents TextNSKIP3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelNSKIP3 As System.Windows.Forms.Label
    Friend WithEvents TextXMAX3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelXMAX3 As System.Windows.Forms.Label
    Friend WithEvents TextXF3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelXF3 As System.Windows.Forms.Label
    Friend WithEvents CheckINWFLG3 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonRefFNAME3 As System.Windows.Forms.Button
    Friend WithEvents LabelFNAME3 As System.Windows.Forms.Label
    Friend WithEvents TextFNAME3 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonShowWaveData2 As System.Windows.Forms.Button
    Friend WithEvents TextFMT2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelFMT2 As System.Windows.Forms.Label
    Friend WithEvents TextNSKIP2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelNSKIP2 As System.Windows.Forms.Label
    Friend WithEvents TextXMAX2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelXMAX2 As System.Windows.Forms.Label
    Friend WithEvents TextXF2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelXF2 As System.Windows.Forms.Label
    Friend WithEvents CheckINWFLG2 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonRefFNAME2 As System.Windows.Forms.Button
    Friend WithEvents LabelFNAME2 As System.Windows.Forms.Label
    Friend WithEvents TextFNAME2 As System.Windows.Forms.TextBox
    Friend WithEvents OpenWaveFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelOp03 As System.Windows.Forms.Label
    Friend WithEvents LabelOp01 As System.Windows.Forms.Label
    Friend WithEvents ButtonShowWaveChart1 As System.Windows.Forms.Button
    Friend WithEvents ButtonShowWaveChart2 As System.Windows.Forms.Button
    Friend WithEvents ButtonShowWaveChart3 As System.Windows.Forms.Button
    Friend WithEvents ComboMA As System.Windows.Forms.ComboBox
    Friend WithEvents Label_filter As System.Windows.Forms.Label
    Friend WithEvents Label_f1 As System.Windows.Forms.Label
    Friend WithEvents Label_f2 As System.Windows.Forms.Label
    Friend WithEvents Label_f3 As System.Windows.Forms.Label
    Friend WithEvents Label_f4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_f1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_f2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_f3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_f4 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_fil_com As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_fil_com2 As System.Windows.Forms.Label
End Class
