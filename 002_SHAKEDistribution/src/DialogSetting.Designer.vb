<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSetting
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageDrawNo = New System.Windows.Forms.TabPage
        Me.TextDrawNo7 = New System.Windows.Forms.TextBox
        Me.TextDrawNo6 = New System.Windows.Forms.TextBox
        Me.TextDrawNo5 = New System.Windows.Forms.TextBox
        Me.TextDrawNo4 = New System.Windows.Forms.TextBox
        Me.TextDrawNo3 = New System.Windows.Forms.TextBox
        Me.TextDrawNo2 = New System.Windows.Forms.TextBox
        Me.TextDrawNo1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.TabPageScale = New System.Windows.Forms.TabPage
        Me.TextMax0 = New System.Windows.Forms.TextBox
        Me.TextMin0 = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.RadioManual0 = New System.Windows.Forms.RadioButton
        Me.RadioAuto0 = New System.Windows.Forms.RadioButton
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextMax7 = New System.Windows.Forms.TextBox
        Me.TextMin7 = New System.Windows.Forms.TextBox
        Me.TextMax6 = New System.Windows.Forms.TextBox
        Me.TextMin6 = New System.Windows.Forms.TextBox
        Me.TextMax5 = New System.Windows.Forms.TextBox
        Me.TextMin5 = New System.Windows.Forms.TextBox
        Me.TextMax4 = New System.Windows.Forms.TextBox
        Me.TextMin4 = New System.Windows.Forms.TextBox
        Me.TextMax3 = New System.Windows.Forms.TextBox
        Me.TextMin3 = New System.Windows.Forms.TextBox
        Me.TextMax2 = New System.Windows.Forms.TextBox
        Me.TextMin2 = New System.Windows.Forms.TextBox
        Me.TextMax1 = New System.Windows.Forms.TextBox
        Me.TextMin1 = New System.Windows.Forms.TextBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.RadioManual7 = New System.Windows.Forms.RadioButton
        Me.RadioAuto7 = New System.Windows.Forms.RadioButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.RadioManual6 = New System.Windows.Forms.RadioButton
        Me.RadioAuto6 = New System.Windows.Forms.RadioButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.RadioManual5 = New System.Windows.Forms.RadioButton
        Me.RadioAuto5 = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.RadioManual4 = New System.Windows.Forms.RadioButton
        Me.RadioAuto4 = New System.Windows.Forms.RadioButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.RadioManual3 = New System.Windows.Forms.RadioButton
        Me.RadioAuto3 = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RadioManual2 = New System.Windows.Forms.RadioButton
        Me.RadioAuto2 = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioManual1 = New System.Windows.Forms.RadioButton
        Me.RadioAuto1 = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabPageValue = New System.Windows.Forms.TabPage
        Me.CheckDispVal7 = New System.Windows.Forms.CheckBox
        Me.CheckDispVal6 = New System.Windows.Forms.CheckBox
        Me.CheckDispVal5 = New System.Windows.Forms.CheckBox
        Me.CheckDispVal4 = New System.Windows.Forms.CheckBox
        Me.CheckDispVal3 = New System.Windows.Forms.CheckBox
        Me.CheckDispVal2 = New System.Windows.Forms.CheckBox
        Me.CheckDispVal1 = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabPageUnit = New System.Windows.Forms.TabPage
        Me.TextUnit0 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextUnit7 = New System.Windows.Forms.TextBox
        Me.TextUnit6 = New System.Windows.Forms.TextBox
        Me.TextUnit5 = New System.Windows.Forms.TextBox
        Me.TextUnit4 = New System.Windows.Forms.TextBox
        Me.TextUnit3 = New System.Windows.Forms.TextBox
        Me.TextUnit2 = New System.Windows.Forms.TextBox
        Me.TextUnit1 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageDrawNo.SuspendLayout()
        Me.TabPageScale.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPageValue.SuspendLayout()
        Me.TabPageUnit.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonApply, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(210, 367)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'ButtonApply
        '
        Me.ButtonApply.Location = New System.Drawing.Point(149, 3)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(67, 21)
        Me.ButtonApply.TabIndex = 2
        Me.ButtonApply.Text = "Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageDrawNo)
        Me.TabControl1.Controls.Add(Me.TabPageScale)
        Me.TabControl1.Controls.Add(Me.TabPageValue)
        Me.TabControl1.Controls.Add(Me.TabPageUnit)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(417, 349)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageDrawNo
        '
        Me.TabPageDrawNo.Controls.Add(Me.TextDrawNo7)
        Me.TabPageDrawNo.Controls.Add(Me.TextDrawNo6)
        Me.TabPageDrawNo.Controls.Add(Me.TextDrawNo5)
        Me.TabPageDrawNo.Controls.Add(Me.TextDrawNo4)
        Me.TabPageDrawNo.Controls.Add(Me.TextDrawNo3)
        Me.TabPageDrawNo.Controls.Add(Me.TextDrawNo2)
        Me.TabPageDrawNo.Controls.Add(Me.TextDrawNo1)
        Me.TabPageDrawNo.Controls.Add(Me.Label7)
        Me.TabPageDrawNo.Controls.Add(Me.Label6)
        Me.TabPageDrawNo.Controls.Add(Me.Label5)
        Me.TabPageDrawNo.Controls.Add(Me.Label4)
        Me.TabPageDrawNo.Controls.Add(Me.Label3)
        Me.TabPageDrawNo.Controls.Add(Me.Label2)
        Me.TabPageDrawNo.Controls.Add(Me.Label1)
        Me.TabPageDrawNo.Controls.Add(Me.Label0)
        Me.TabPageDrawNo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDrawNo.Name = "TabPageDrawNo"
        Me.TabPageDrawNo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDrawNo.Size = New System.Drawing.Size(409, 323)
        Me.TabPageDrawNo.TabIndex = 0
        Me.TabPageDrawNo.Text = "Order"
        Me.TabPageDrawNo.UseVisualStyleBackColor = True
        '
        'TextDrawNo7
        '
        Me.TextDrawNo7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextDrawNo7.Location = New System.Drawing.Point(100, 183)
        Me.TextDrawNo7.MaxLength = 1
        Me.TextDrawNo7.Name = "TextDrawNo7"
        Me.TextDrawNo7.Size = New System.Drawing.Size(50, 19)
        Me.TextDrawNo7.TabIndex = 14
        Me.TextDrawNo7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDrawNo6
        '
        Me.TextDrawNo6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextDrawNo6.Location = New System.Drawing.Point(100, 158)
        Me.TextDrawNo6.MaxLength = 1
        Me.TextDrawNo6.Name = "TextDrawNo6"
        Me.TextDrawNo6.Size = New System.Drawing.Size(50, 19)
        Me.TextDrawNo6.TabIndex = 13
        Me.TextDrawNo6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDrawNo5
        '
        Me.TextDrawNo5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextDrawNo5.Location = New System.Drawing.Point(100, 133)
        Me.TextDrawNo5.MaxLength = 1
        Me.TextDrawNo5.Name = "TextDrawNo5"
        Me.TextDrawNo5.Size = New System.Drawing.Size(50, 19)
        Me.TextDrawNo5.TabIndex = 12
        Me.TextDrawNo5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDrawNo4
        '
        Me.TextDrawNo4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextDrawNo4.Location = New System.Drawing.Point(100, 108)
        Me.TextDrawNo4.MaxLength = 1
        Me.TextDrawNo4.Name = "TextDrawNo4"
        Me.TextDrawNo4.Size = New System.Drawing.Size(50, 19)
        Me.TextDrawNo4.TabIndex = 11
        Me.TextDrawNo4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDrawNo3
        '
        Me.TextDrawNo3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextDrawNo3.Location = New System.Drawing.Point(100, 83)
        Me.TextDrawNo3.MaxLength = 1
        Me.TextDrawNo3.Name = "TextDrawNo3"
        Me.TextDrawNo3.Size = New System.Drawing.Size(50, 19)
        Me.TextDrawNo3.TabIndex = 10
        Me.TextDrawNo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDrawNo2
        '
        Me.TextDrawNo2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextDrawNo2.Location = New System.Drawing.Point(100, 58)
        Me.TextDrawNo2.MaxLength = 1
        Me.TextDrawNo2.Name = "TextDrawNo2"
        Me.TextDrawNo2.Size = New System.Drawing.Size(50, 19)
        Me.TextDrawNo2.TabIndex = 9
        Me.TextDrawNo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDrawNo1
        '
        Me.TextDrawNo1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextDrawNo1.Location = New System.Drawing.Point(100, 33)
        Me.TextDrawNo1.MaxLength = 1
        Me.TextDrawNo1.Name = "TextDrawNo1"
        Me.TextDrawNo1.Size = New System.Drawing.Size(50, 19)
        Me.TextDrawNo1.TabIndex = 8
        Me.TextDrawNo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Damping :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Vs :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Strain :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Stress :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Displacement :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Velocity :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Acceleration :"
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.Location = New System.Drawing.Point(102, 12)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(253, 12)
        Me.Label0.TabIndex = 0
        Me.Label0.Text = "* Input the order of each figure. (0: Undisplayed)"
        '
        'TabPageScale
        '
        Me.TabPageScale.Controls.Add(Me.TextMax0)
        Me.TabPageScale.Controls.Add(Me.TextMin0)
        Me.TabPageScale.Controls.Add(Me.Panel8)
        Me.TabPageScale.Controls.Add(Me.Label35)
        Me.TabPageScale.Controls.Add(Me.Label36)
        Me.TabPageScale.Controls.Add(Me.Label34)
        Me.TabPageScale.Controls.Add(Me.TextMax7)
        Me.TabPageScale.Controls.Add(Me.TextMin7)
        Me.TabPageScale.Controls.Add(Me.TextMax6)
        Me.TabPageScale.Controls.Add(Me.TextMin6)
        Me.TabPageScale.Controls.Add(Me.TextMax5)
        Me.TabPageScale.Controls.Add(Me.TextMin5)
        Me.TabPageScale.Controls.Add(Me.TextMax4)
        Me.TabPageScale.Controls.Add(Me.TextMin4)
        Me.TabPageScale.Controls.Add(Me.TextMax3)
        Me.TabPageScale.Controls.Add(Me.TextMin3)
        Me.TabPageScale.Controls.Add(Me.TextMax2)
        Me.TabPageScale.Controls.Add(Me.TextMin2)
        Me.TabPageScale.Controls.Add(Me.TextMax1)
        Me.TabPageScale.Controls.Add(Me.TextMin1)
        Me.TabPageScale.Controls.Add(Me.Panel7)
        Me.TabPageScale.Controls.Add(Me.Panel6)
        Me.TabPageScale.Controls.Add(Me.Panel5)
        Me.TabPageScale.Controls.Add(Me.Panel4)
        Me.TabPageScale.Controls.Add(Me.Panel3)
        Me.TabPageScale.Controls.Add(Me.Panel2)
        Me.TabPageScale.Controls.Add(Me.Panel1)
        Me.TabPageScale.Controls.Add(Me.Label16)
        Me.TabPageScale.Controls.Add(Me.Label15)
        Me.TabPageScale.Controls.Add(Me.Label14)
        Me.TabPageScale.Controls.Add(Me.Label13)
        Me.TabPageScale.Controls.Add(Me.Label12)
        Me.TabPageScale.Controls.Add(Me.Label11)
        Me.TabPageScale.Controls.Add(Me.Label10)
        Me.TabPageScale.Controls.Add(Me.Label9)
        Me.TabPageScale.Controls.Add(Me.Label8)
        Me.TabPageScale.Location = New System.Drawing.Point(4, 22)
        Me.TabPageScale.Name = "TabPageScale"
        Me.TabPageScale.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageScale.Size = New System.Drawing.Size(409, 323)
        Me.TabPageScale.TabIndex = 1
        Me.TabPageScale.Text = "Range"
        Me.TabPageScale.UseVisualStyleBackColor = True
        '
        'TextMax0
        '
        Me.TextMax0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax0.Location = New System.Drawing.Point(315, 247)
        Me.TextMax0.Name = "TextMax0"
        Me.TextMax0.Size = New System.Drawing.Size(75, 19)
        Me.TextMax0.TabIndex = 36
        Me.TextMax0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin0
        '
        Me.TextMin0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin0.Location = New System.Drawing.Point(234, 247)
        Me.TextMin0.Name = "TextMin0"
        Me.TextMin0.Size = New System.Drawing.Size(75, 19)
        Me.TextMin0.TabIndex = 35
        Me.TextMin0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.RadioManual0)
        Me.Panel8.Controls.Add(Me.RadioAuto0)
        Me.Panel8.Location = New System.Drawing.Point(100, 245)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(118, 22)
        Me.Panel8.TabIndex = 34
        '
        'RadioManual0
        '
        Me.RadioManual0.AutoSize = True
        Me.RadioManual0.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual0.Name = "RadioManual0"
        Me.RadioManual0.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual0.TabIndex = 6
        Me.RadioManual0.TabStop = True
        Me.RadioManual0.Text = "Manual"
        Me.RadioManual0.UseVisualStyleBackColor = True
        '
        'RadioAuto0
        '
        Me.RadioAuto0.AutoSize = True
        Me.RadioAuto0.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto0.Name = "RadioAuto0"
        Me.RadioAuto0.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto0.TabIndex = 5
        Me.RadioAuto0.TabStop = True
        Me.RadioAuto0.Text = "Auto"
        Me.RadioAuto0.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(332, 232)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(42, 12)
        Me.Label35.TabIndex = 33
        Me.Label35.Text = "Bottom"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(260, 232)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(24, 12)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "Top"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(12, 250)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "Depth :"
        '
        'TextMax7
        '
        Me.TextMax7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax7.Location = New System.Drawing.Point(315, 183)
        Me.TextMax7.Name = "TextMax7"
        Me.TextMax7.Size = New System.Drawing.Size(75, 19)
        Me.TextMax7.TabIndex = 29
        Me.TextMax7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin7
        '
        Me.TextMin7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin7.Location = New System.Drawing.Point(234, 183)
        Me.TextMin7.Name = "TextMin7"
        Me.TextMin7.Size = New System.Drawing.Size(75, 19)
        Me.TextMin7.TabIndex = 28
        Me.TextMin7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMax6
        '
        Me.TextMax6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax6.Location = New System.Drawing.Point(315, 158)
        Me.TextMax6.Name = "TextMax6"
        Me.TextMax6.Size = New System.Drawing.Size(75, 19)
        Me.TextMax6.TabIndex = 27
        Me.TextMax6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin6
        '
        Me.TextMin6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin6.Location = New System.Drawing.Point(234, 158)
        Me.TextMin6.Name = "TextMin6"
        Me.TextMin6.Size = New System.Drawing.Size(75, 19)
        Me.TextMin6.TabIndex = 26
        Me.TextMin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMax5
        '
        Me.TextMax5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax5.Location = New System.Drawing.Point(315, 133)
        Me.TextMax5.Name = "TextMax5"
        Me.TextMax5.Size = New System.Drawing.Size(75, 19)
        Me.TextMax5.TabIndex = 25
        Me.TextMax5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin5
        '
        Me.TextMin5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin5.Location = New System.Drawing.Point(234, 133)
        Me.TextMin5.Name = "TextMin5"
        Me.TextMin5.Size = New System.Drawing.Size(75, 19)
        Me.TextMin5.TabIndex = 24
        Me.TextMin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMax4
        '
        Me.TextMax4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax4.Location = New System.Drawing.Point(315, 108)
        Me.TextMax4.Name = "TextMax4"
        Me.TextMax4.Size = New System.Drawing.Size(75, 19)
        Me.TextMax4.TabIndex = 23
        Me.TextMax4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin4
        '
        Me.TextMin4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin4.Location = New System.Drawing.Point(234, 108)
        Me.TextMin4.Name = "TextMin4"
        Me.TextMin4.Size = New System.Drawing.Size(75, 19)
        Me.TextMin4.TabIndex = 22
        Me.TextMin4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMax3
        '
        Me.TextMax3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax3.Location = New System.Drawing.Point(315, 83)
        Me.TextMax3.Name = "TextMax3"
        Me.TextMax3.Size = New System.Drawing.Size(75, 19)
        Me.TextMax3.TabIndex = 21
        Me.TextMax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin3
        '
        Me.TextMin3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin3.Location = New System.Drawing.Point(234, 83)
        Me.TextMin3.Name = "TextMin3"
        Me.TextMin3.Size = New System.Drawing.Size(75, 19)
        Me.TextMin3.TabIndex = 20
        Me.TextMin3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMax2
        '
        Me.TextMax2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax2.Location = New System.Drawing.Point(315, 58)
        Me.TextMax2.Name = "TextMax2"
        Me.TextMax2.Size = New System.Drawing.Size(75, 19)
        Me.TextMax2.TabIndex = 19
        Me.TextMax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin2
        '
        Me.TextMin2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin2.Location = New System.Drawing.Point(234, 58)
        Me.TextMin2.Name = "TextMin2"
        Me.TextMin2.Size = New System.Drawing.Size(75, 19)
        Me.TextMin2.TabIndex = 18
        Me.TextMin2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMax1
        '
        Me.TextMax1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMax1.Location = New System.Drawing.Point(315, 33)
        Me.TextMax1.Name = "TextMax1"
        Me.TextMax1.Size = New System.Drawing.Size(75, 19)
        Me.TextMax1.TabIndex = 17
        Me.TextMax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMin1
        '
        Me.TextMin1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextMin1.Location = New System.Drawing.Point(234, 33)
        Me.TextMin1.Name = "TextMin1"
        Me.TextMin1.Size = New System.Drawing.Size(75, 19)
        Me.TextMin1.TabIndex = 16
        Me.TextMin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.RadioManual7)
        Me.Panel7.Controls.Add(Me.RadioAuto7)
        Me.Panel7.Location = New System.Drawing.Point(100, 181)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(118, 22)
        Me.Panel7.TabIndex = 15
        '
        'RadioManual7
        '
        Me.RadioManual7.AutoSize = True
        Me.RadioManual7.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual7.Name = "RadioManual7"
        Me.RadioManual7.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual7.TabIndex = 6
        Me.RadioManual7.TabStop = True
        Me.RadioManual7.Text = "Manual"
        Me.RadioManual7.UseVisualStyleBackColor = True
        '
        'RadioAuto7
        '
        Me.RadioAuto7.AutoSize = True
        Me.RadioAuto7.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto7.Name = "RadioAuto7"
        Me.RadioAuto7.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto7.TabIndex = 5
        Me.RadioAuto7.TabStop = True
        Me.RadioAuto7.Text = "Auto"
        Me.RadioAuto7.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RadioManual6)
        Me.Panel6.Controls.Add(Me.RadioAuto6)
        Me.Panel6.Location = New System.Drawing.Point(100, 156)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(118, 22)
        Me.Panel6.TabIndex = 12
        '
        'RadioManual6
        '
        Me.RadioManual6.AutoSize = True
        Me.RadioManual6.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual6.Name = "RadioManual6"
        Me.RadioManual6.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual6.TabIndex = 6
        Me.RadioManual6.TabStop = True
        Me.RadioManual6.Text = "Manual"
        Me.RadioManual6.UseVisualStyleBackColor = True
        '
        'RadioAuto6
        '
        Me.RadioAuto6.AutoSize = True
        Me.RadioAuto6.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto6.Name = "RadioAuto6"
        Me.RadioAuto6.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto6.TabIndex = 5
        Me.RadioAuto6.TabStop = True
        Me.RadioAuto6.Text = "Auto"
        Me.RadioAuto6.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.RadioManual5)
        Me.Panel5.Controls.Add(Me.RadioAuto5)
        Me.Panel5.Location = New System.Drawing.Point(100, 131)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(118, 22)
        Me.Panel5.TabIndex = 12
        '
        'RadioManual5
        '
        Me.RadioManual5.AutoSize = True
        Me.RadioManual5.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual5.Name = "RadioManual5"
        Me.RadioManual5.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual5.TabIndex = 6
        Me.RadioManual5.TabStop = True
        Me.RadioManual5.Text = "Manual"
        Me.RadioManual5.UseVisualStyleBackColor = True
        '
        'RadioAuto5
        '
        Me.RadioAuto5.AutoSize = True
        Me.RadioAuto5.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto5.Name = "RadioAuto5"
        Me.RadioAuto5.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto5.TabIndex = 5
        Me.RadioAuto5.TabStop = True
        Me.RadioAuto5.Text = "Auto"
        Me.RadioAuto5.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.RadioManual4)
        Me.Panel4.Controls.Add(Me.RadioAuto4)
        Me.Panel4.Location = New System.Drawing.Point(100, 106)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(118, 22)
        Me.Panel4.TabIndex = 14
        '
        'RadioManual4
        '
        Me.RadioManual4.AutoSize = True
        Me.RadioManual4.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual4.Name = "RadioManual4"
        Me.RadioManual4.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual4.TabIndex = 6
        Me.RadioManual4.TabStop = True
        Me.RadioManual4.Text = "Manual"
        Me.RadioManual4.UseVisualStyleBackColor = True
        '
        'RadioAuto4
        '
        Me.RadioAuto4.AutoSize = True
        Me.RadioAuto4.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto4.Name = "RadioAuto4"
        Me.RadioAuto4.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto4.TabIndex = 5
        Me.RadioAuto4.TabStop = True
        Me.RadioAuto4.Text = "Auto"
        Me.RadioAuto4.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RadioManual3)
        Me.Panel3.Controls.Add(Me.RadioAuto3)
        Me.Panel3.Location = New System.Drawing.Point(100, 81)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(118, 22)
        Me.Panel3.TabIndex = 13
        '
        'RadioManual3
        '
        Me.RadioManual3.AutoSize = True
        Me.RadioManual3.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual3.Name = "RadioManual3"
        Me.RadioManual3.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual3.TabIndex = 6
        Me.RadioManual3.TabStop = True
        Me.RadioManual3.Text = "Manual"
        Me.RadioManual3.UseVisualStyleBackColor = True
        '
        'RadioAuto3
        '
        Me.RadioAuto3.AutoSize = True
        Me.RadioAuto3.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto3.Name = "RadioAuto3"
        Me.RadioAuto3.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto3.TabIndex = 5
        Me.RadioAuto3.TabStop = True
        Me.RadioAuto3.Text = "Auto"
        Me.RadioAuto3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioManual2)
        Me.Panel2.Controls.Add(Me.RadioAuto2)
        Me.Panel2.Location = New System.Drawing.Point(100, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(118, 22)
        Me.Panel2.TabIndex = 12
        '
        'RadioManual2
        '
        Me.RadioManual2.AutoSize = True
        Me.RadioManual2.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual2.Name = "RadioManual2"
        Me.RadioManual2.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual2.TabIndex = 6
        Me.RadioManual2.TabStop = True
        Me.RadioManual2.Text = "Manual"
        Me.RadioManual2.UseVisualStyleBackColor = True
        '
        'RadioAuto2
        '
        Me.RadioAuto2.AutoSize = True
        Me.RadioAuto2.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto2.Name = "RadioAuto2"
        Me.RadioAuto2.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto2.TabIndex = 5
        Me.RadioAuto2.TabStop = True
        Me.RadioAuto2.Text = "Auto"
        Me.RadioAuto2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioManual1)
        Me.Panel1.Controls.Add(Me.RadioAuto1)
        Me.Panel1.Location = New System.Drawing.Point(100, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(118, 22)
        Me.Panel1.TabIndex = 11
        '
        'RadioManual1
        '
        Me.RadioManual1.AutoSize = True
        Me.RadioManual1.Location = New System.Drawing.Point(56, 3)
        Me.RadioManual1.Name = "RadioManual1"
        Me.RadioManual1.Size = New System.Drawing.Size(59, 16)
        Me.RadioManual1.TabIndex = 6
        Me.RadioManual1.TabStop = True
        Me.RadioManual1.Text = "Manual"
        Me.RadioManual1.UseVisualStyleBackColor = True
        '
        'RadioAuto1
        '
        Me.RadioAuto1.AutoSize = True
        Me.RadioAuto1.Location = New System.Drawing.Point(3, 3)
        Me.RadioAuto1.Name = "RadioAuto1"
        Me.RadioAuto1.Size = New System.Drawing.Size(47, 16)
        Me.RadioAuto1.TabIndex = 5
        Me.RadioAuto1.TabStop = True
        Me.RadioAuto1.Text = "Auto"
        Me.RadioAuto1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 186)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 12)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Damping :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 161)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Vs :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Strain :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 12)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Stress :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Displacement :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Velocity :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Acceleration :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(326, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Maximum"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(246, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Minimum"
        '
        'TabPageValue
        '
        Me.TabPageValue.Controls.Add(Me.CheckDispVal7)
        Me.TabPageValue.Controls.Add(Me.CheckDispVal6)
        Me.TabPageValue.Controls.Add(Me.CheckDispVal5)
        Me.TabPageValue.Controls.Add(Me.CheckDispVal4)
        Me.TabPageValue.Controls.Add(Me.CheckDispVal3)
        Me.TabPageValue.Controls.Add(Me.CheckDispVal2)
        Me.TabPageValue.Controls.Add(Me.CheckDispVal1)
        Me.TabPageValue.Controls.Add(Me.Label24)
        Me.TabPageValue.Controls.Add(Me.Label23)
        Me.TabPageValue.Controls.Add(Me.Label22)
        Me.TabPageValue.Controls.Add(Me.Label21)
        Me.TabPageValue.Controls.Add(Me.Label20)
        Me.TabPageValue.Controls.Add(Me.Label19)
        Me.TabPageValue.Controls.Add(Me.Label18)
        Me.TabPageValue.Controls.Add(Me.Label17)
        Me.TabPageValue.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValue.Name = "TabPageValue"
        Me.TabPageValue.Size = New System.Drawing.Size(409, 323)
        Me.TabPageValue.TabIndex = 2
        Me.TabPageValue.Text = "Display value"
        Me.TabPageValue.UseVisualStyleBackColor = True
        '
        'CheckDispVal7
        '
        Me.CheckDispVal7.AutoSize = True
        Me.CheckDispVal7.Location = New System.Drawing.Point(111, 186)
        Me.CheckDispVal7.Name = "CheckDispVal7"
        Me.CheckDispVal7.Size = New System.Drawing.Size(15, 14)
        Me.CheckDispVal7.TabIndex = 21
        Me.CheckDispVal7.UseVisualStyleBackColor = True
        '
        'CheckDispVal6
        '
        Me.CheckDispVal6.AutoSize = True
        Me.CheckDispVal6.Location = New System.Drawing.Point(111, 161)
        Me.CheckDispVal6.Name = "CheckDispVal6"
        Me.CheckDispVal6.Size = New System.Drawing.Size(15, 14)
        Me.CheckDispVal6.TabIndex = 20
        Me.CheckDispVal6.UseVisualStyleBackColor = True
        '
        'CheckDispVal5
        '
        Me.CheckDispVal5.AutoSize = True
        Me.CheckDispVal5.Location = New System.Drawing.Point(111, 136)
        Me.CheckDispVal5.Name = "CheckDispVal5"
        Me.CheckDispVal5.Size = New System.Drawing.Size(15, 14)
        Me.CheckDispVal5.TabIndex = 19
        Me.CheckDispVal5.UseVisualStyleBackColor = True
        '
        'CheckDispVal4
        '
        Me.CheckDispVal4.AutoSize = True
        Me.CheckDispVal4.Location = New System.Drawing.Point(111, 111)
        Me.CheckDispVal4.Name = "CheckDispVal4"
        Me.CheckDispVal4.Size = New System.Drawing.Size(15, 14)
        Me.CheckDispVal4.TabIndex = 18
        Me.CheckDispVal4.UseVisualStyleBackColor = True
        '
        'CheckDispVal3
        '
        Me.CheckDispVal3.AutoSize = True
        Me.CheckDispVal3.Location = New System.Drawing.Point(111, 86)
        Me.CheckDispVal3.Name = "CheckDispVal3"
        Me.CheckDispVal3.Size = New System.Drawing.Size(15, 14)
        Me.CheckDispVal3.TabIndex = 17
        Me.CheckDispVal3.UseVisualStyleBackColor = True
        '
        'CheckDispVal2
        '
        Me.CheckDispVal2.AutoSize = True
        Me.CheckDispVal2.Location = New System.Drawing.Point(111, 61)
        Me.CheckDispVal2.Name = "CheckDispVal2"
        Me.CheckDispVal2.Size = New System.Drawing.Size(15, 14)
        Me.CheckDispVal2.TabIndex = 16
        Me.CheckDispVal2.UseVisualStyleBackColor = True
        '
        'CheckDispVal1
        '
        Me.CheckDispVal1.AutoSize = True
        Me.CheckDispVal1.Location = New System.Drawing.Point(111, 35)
        Me.CheckDispVal1.Name = "CheckDispVal1"
        Me.CheckDispVal1.Size = New System.Drawing.Size(15, 14)
        Me.CheckDispVal1.TabIndex = 15
        Me.CheckDispVal1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 186)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 12)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Damping :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 161)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(25, 12)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "Vs :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 12)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Strain :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 111)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 12)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "Stress :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 86)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 12)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "Displacement :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 61)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Velocity :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 12)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Acceleration :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(102, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(291, 12)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "* Check into the item which displays a numerical value."
        '
        'TabPageUnit
        '
        Me.TabPageUnit.Controls.Add(Me.TextUnit0)
        Me.TabPageUnit.Controls.Add(Me.Label33)
        Me.TabPageUnit.Controls.Add(Me.TextUnit7)
        Me.TabPageUnit.Controls.Add(Me.TextUnit6)
        Me.TabPageUnit.Controls.Add(Me.TextUnit5)
        Me.TabPageUnit.Controls.Add(Me.TextUnit4)
        Me.TabPageUnit.Controls.Add(Me.TextUnit3)
        Me.TabPageUnit.Controls.Add(Me.TextUnit2)
        Me.TabPageUnit.Controls.Add(Me.TextUnit1)
        Me.TabPageUnit.Controls.Add(Me.Label25)
        Me.TabPageUnit.Controls.Add(Me.Label26)
        Me.TabPageUnit.Controls.Add(Me.Label27)
        Me.TabPageUnit.Controls.Add(Me.Label28)
        Me.TabPageUnit.Controls.Add(Me.Label29)
        Me.TabPageUnit.Controls.Add(Me.Label30)
        Me.TabPageUnit.Controls.Add(Me.Label31)
        Me.TabPageUnit.Controls.Add(Me.Label32)
        Me.TabPageUnit.Location = New System.Drawing.Point(4, 22)
        Me.TabPageUnit.Name = "TabPageUnit"
        Me.TabPageUnit.Size = New System.Drawing.Size(409, 323)
        Me.TabPageUnit.TabIndex = 3
        Me.TabPageUnit.Text = "Unit"
        Me.TabPageUnit.UseVisualStyleBackColor = True
        '
        'TextUnit0
        '
        Me.TextUnit0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextUnit0.Location = New System.Drawing.Point(100, 33)
        Me.TextUnit0.MaxLength = 20
        Me.TextUnit0.Name = "TextUnit0"
        Me.TextUnit0.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit0.TabIndex = 31
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(12, 36)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(51, 12)
        Me.Label33.TabIndex = 30
        Me.Label33.Text = "Altitude :"
        '
        'TextUnit7
        '
        Me.TextUnit7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextUnit7.Location = New System.Drawing.Point(100, 208)
        Me.TextUnit7.MaxLength = 20
        Me.TextUnit7.Name = "TextUnit7"
        Me.TextUnit7.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit7.TabIndex = 29
        '
        'TextUnit6
        '
        Me.TextUnit6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextUnit6.Location = New System.Drawing.Point(100, 183)
        Me.TextUnit6.MaxLength = 20
        Me.TextUnit6.Name = "TextUnit6"
        Me.TextUnit6.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit6.TabIndex = 28
        '
        'TextUnit5
        '
        Me.TextUnit5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextUnit5.Location = New System.Drawing.Point(100, 158)
        Me.TextUnit5.MaxLength = 20
        Me.TextUnit5.Name = "TextUnit5"
        Me.TextUnit5.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit5.TabIndex = 27
        '
        'TextUnit4
        '
        Me.TextUnit4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextUnit4.Location = New System.Drawing.Point(100, 133)
        Me.TextUnit4.MaxLength = 20
        Me.TextUnit4.Name = "TextUnit4"
        Me.TextUnit4.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit4.TabIndex = 26
        '
        'TextUnit3
        '
        Me.TextUnit3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextUnit3.Location = New System.Drawing.Point(100, 108)
        Me.TextUnit3.MaxLength = 20
        Me.TextUnit3.Name = "TextUnit3"
        Me.TextUnit3.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit3.TabIndex = 25
        '
        'TextUnit2
        '
        Me.TextUnit2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextUnit2.Location = New System.Drawing.Point(100, 83)
        Me.TextUnit2.MaxLength = 20
        Me.TextUnit2.Name = "TextUnit2"
        Me.TextUnit2.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit2.TabIndex = 24
        '
        'TextUnit1
        '
        Me.TextUnit1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextUnit1.Location = New System.Drawing.Point(100, 58)
        Me.TextUnit1.MaxLength = 20
        Me.TextUnit1.Name = "TextUnit1"
        Me.TextUnit1.Size = New System.Drawing.Size(70, 19)
        Me.TextUnit1.TabIndex = 23
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 211)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 12)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Damping :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 186)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 12)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Vs :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 161)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 12)
        Me.Label27.TabIndex = 20
        Me.Label27.Text = "Strain :"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 136)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 12)
        Me.Label28.TabIndex = 19
        Me.Label28.Text = "Stress :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(12, 111)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 12)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "Displacement :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 86)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 17
        Me.Label30.Text = "Velocity :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(12, 61)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(75, 12)
        Me.Label31.TabIndex = 16
        Me.Label31.Text = "Acceleration :"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(102, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(91, 12)
        Me.Label32.TabIndex = 15
        Me.Label32.Text = "* Input each unit"
        '
        'DialogSetting
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(441, 405)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageDrawNo.ResumeLayout(False)
        Me.TabPageDrawNo.PerformLayout()
        Me.TabPageScale.ResumeLayout(False)
        Me.TabPageScale.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPageValue.ResumeLayout(False)
        Me.TabPageValue.PerformLayout()
        Me.TabPageUnit.ResumeLayout(False)
        Me.TabPageUnit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageDrawNo As System.Windows.Forms.TabPage
    Friend WithEvents TabPageScale As System.Windows.Forms.TabPage
    Friend WithEvents TabPageValue As System.Windows.Forms.TabPage
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents TextDrawNo7 As System.Windows.Forms.TextBox
    Friend WithEvents TextDrawNo6 As System.Windows.Forms.TextBox
    Friend WithEvents TextDrawNo5 As System.Windows.Forms.TextBox
    Friend WithEvents TextDrawNo4 As System.Windows.Forms.TextBox
    Friend WithEvents TextDrawNo3 As System.Windows.Forms.TextBox
    Friend WithEvents TextDrawNo2 As System.Windows.Forms.TextBox
    Friend WithEvents TextDrawNo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto7 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto6 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto5 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto3 As System.Windows.Forms.RadioButton
    Friend WithEvents TextMax7 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin7 As System.Windows.Forms.TextBox
    Friend WithEvents TextMax6 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin6 As System.Windows.Forms.TextBox
    Friend WithEvents TextMax5 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin5 As System.Windows.Forms.TextBox
    Friend WithEvents TextMax4 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin4 As System.Windows.Forms.TextBox
    Friend WithEvents TextMax3 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin3 As System.Windows.Forms.TextBox
    Friend WithEvents TextMax2 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin2 As System.Windows.Forms.TextBox
    Friend WithEvents TextMax1 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin1 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CheckDispVal7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispVal6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispVal5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispVal4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispVal3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispVal2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispVal1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageUnit As System.Windows.Forms.TabPage
    Friend WithEvents TextUnit7 As System.Windows.Forms.TextBox
    Friend WithEvents TextUnit6 As System.Windows.Forms.TextBox
    Friend WithEvents TextUnit5 As System.Windows.Forms.TextBox
    Friend WithEvents TextUnit4 As System.Windows.Forms.TextBox
    Friend WithEvents TextUnit3 As System.Windows.Forms.TextBox
    Friend WithEvents TextUnit2 As System.Windows.Forms.TextBox
    Friend WithEvents TextUnit1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextUnit0 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextMax0 As System.Windows.Forms.TextBox
    Friend WithEvents TextMin0 As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents RadioManual0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAuto0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label

End Class
