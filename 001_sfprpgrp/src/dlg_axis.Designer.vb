<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_axis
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
        Me.txt_max1 = New System.Windows.Forms.TextBox()
        Me.lbl_axs1 = New System.Windows.Forms.Label()
        Me.lbl_axs2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_min1 = New System.Windows.Forms.TextBox()
        Me.txt_min2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_max2 = New System.Windows.Forms.TextBox()
        Me.rdobtn1_auto = New System.Windows.Forms.RadioButton()
        Me.rdobtn1_manual = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdobtn2_auto = New System.Windows.Forms.RadioButton()
        Me.rdobtn2_manual = New System.Windows.Forms.RadioButton()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_max1
        '
        Me.txt_max1.Location = New System.Drawing.Point(152, 68)
        Me.txt_max1.Name = "txt_max1"
        Me.txt_max1.Size = New System.Drawing.Size(78, 19)
        Me.txt_max1.TabIndex = 3
        Me.txt_max1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_axs1
        '
        Me.lbl_axs1.AutoSize = True
        Me.lbl_axs1.Location = New System.Drawing.Point(28, 29)
        Me.lbl_axs1.Name = "lbl_axs1"
        Me.lbl_axs1.Size = New System.Drawing.Size(29, 12)
        Me.lbl_axs1.TabIndex = 20
        Me.lbl_axs1.Text = "縦軸"
        '
        'lbl_axs2
        '
        Me.lbl_axs2.AutoSize = True
        Me.lbl_axs2.Location = New System.Drawing.Point(28, 149)
        Me.lbl_axs2.Name = "lbl_axs2"
        Me.lbl_axs2.Size = New System.Drawing.Size(29, 12)
        Me.lbl_axs2.TabIndex = 21
        Me.lbl_axs2.Text = "縦軸"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(117, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "最大"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(117, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "最少"
        '
        'txt_min1
        '
        Me.txt_min1.Location = New System.Drawing.Point(152, 96)
        Me.txt_min1.Name = "txt_min1"
        Me.txt_min1.Size = New System.Drawing.Size(78, 19)
        Me.txt_min1.TabIndex = 4
        Me.txt_min1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_min2
        '
        Me.txt_min2.Location = New System.Drawing.Point(152, 215)
        Me.txt_min2.Name = "txt_min2"
        Me.txt_min2.Size = New System.Drawing.Size(78, 19)
        Me.txt_min2.TabIndex = 8
        Me.txt_min2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(117, 218)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "最少"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(117, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "最大"
        '
        'txt_max2
        '
        Me.txt_max2.Location = New System.Drawing.Point(152, 187)
        Me.txt_max2.Name = "txt_max2"
        Me.txt_max2.Size = New System.Drawing.Size(78, 19)
        Me.txt_max2.TabIndex = 7
        Me.txt_max2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdobtn1_auto
        '
        Me.rdobtn1_auto.AutoSize = True
        Me.rdobtn1_auto.Checked = True
        Me.rdobtn1_auto.Location = New System.Drawing.Point(6, 15)
        Me.rdobtn1_auto.Name = "rdobtn1_auto"
        Me.rdobtn1_auto.Size = New System.Drawing.Size(47, 16)
        Me.rdobtn1_auto.TabIndex = 1
        Me.rdobtn1_auto.TabStop = True
        Me.rdobtn1_auto.Text = "自動"
        Me.rdobtn1_auto.UseVisualStyleBackColor = True
        '
        'rdobtn1_manual
        '
        Me.rdobtn1_manual.AutoSize = True
        Me.rdobtn1_manual.Location = New System.Drawing.Point(70, 15)
        Me.rdobtn1_manual.Name = "rdobtn1_manual"
        Me.rdobtn1_manual.Size = New System.Drawing.Size(47, 16)
        Me.rdobtn1_manual.TabIndex = 2
        Me.rdobtn1_manual.TabStop = True
        Me.rdobtn1_manual.Text = "手動"
        Me.rdobtn1_manual.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GroupBox1.Controls.Add(Me.rdobtn1_auto)
        Me.GroupBox1.Controls.Add(Me.rdobtn1_manual)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(113, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(120, 38)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GroupBox2.Controls.Add(Me.rdobtn2_auto)
        Me.GroupBox2.Controls.Add(Me.rdobtn2_manual)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Location = New System.Drawing.Point(113, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 38)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        '
        'rdobtn2_auto
        '
        Me.rdobtn2_auto.AutoSize = True
        Me.rdobtn2_auto.Checked = True
        Me.rdobtn2_auto.Location = New System.Drawing.Point(6, 15)
        Me.rdobtn2_auto.Name = "rdobtn2_auto"
        Me.rdobtn2_auto.Size = New System.Drawing.Size(47, 16)
        Me.rdobtn2_auto.TabIndex = 5
        Me.rdobtn2_auto.TabStop = True
        Me.rdobtn2_auto.Text = "自動"
        Me.rdobtn2_auto.UseVisualStyleBackColor = True
        '
        'rdobtn2_manual
        '
        Me.rdobtn2_manual.AutoSize = True
        Me.rdobtn2_manual.Location = New System.Drawing.Point(70, 15)
        Me.rdobtn2_manual.Name = "rdobtn2_manual"
        Me.rdobtn2_manual.Size = New System.Drawing.Size(47, 16)
        Me.rdobtn2_manual.TabIndex = 6
        Me.rdobtn2_manual.TabStop = True
        Me.rdobtn2_manual.Text = "手動"
        Me.rdobtn2_manual.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(110, 267)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 20)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(183, 267)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 20)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "キャンセル"
        '
        'dlg_axis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(262, 299)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_min2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_max2)
        Me.Controls.Add(Me.txt_min1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_axs2)
        Me.Controls.Add(Me.lbl_axs1)
        Me.Controls.Add(Me.txt_max1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_axis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "軸設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_max1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_axs1 As System.Windows.Forms.Label
    Friend WithEvents lbl_axs2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_min1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_min2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_max2 As System.Windows.Forms.TextBox
    Friend WithEvents rdobtn1_auto As System.Windows.Forms.RadioButton
    Friend WithEvents rdobtn1_manual As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdobtn2_auto As System.Windows.Forms.RadioButton
    Friend WithEvents rdobtn2_manual As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
