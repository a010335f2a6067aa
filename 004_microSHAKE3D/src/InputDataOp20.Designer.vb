<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp20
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp20))
        Me.LabelIFLGT7 = New System.Windows.Forms.Label()
        Me.RadioIFLGT71 = New System.Windows.Forms.RadioButton()
        Me.RadioIFLGT70 = New System.Windows.Forms.RadioButton()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.PanelIFLGT7 = New System.Windows.Forms.Panel()
        Me.LabelIFLGT7_2 = New System.Windows.Forms.Label()
        Me.LabelIFLGT7_1 = New System.Windows.Forms.Label()
        Me.PanelIFLGT7.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelIFLGT7
        '
        resources.ApplyResources(Me.LabelIFLGT7, "LabelIFLGT7")
        Me.LabelIFLGT7.Name = "LabelIFLGT7"
        '
        'RadioIFLGT71
        '
        resources.ApplyResources(Me.RadioIFLGT71, "RadioIFLGT71")
        Me.RadioIFLGT71.Name = "RadioIFLGT71"
        Me.RadioIFLGT71.TabStop = True
        Me.RadioIFLGT71.UseVisualStyleBackColor = True
        '
        'RadioIFLGT70
        '
        resources.ApplyResources(Me.RadioIFLGT70, "RadioIFLGT70")
        Me.RadioIFLGT70.Name = "RadioIFLGT70"
        Me.RadioIFLGT70.TabStop = True
        Me.RadioIFLGT70.UseVisualStyleBackColor = True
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
        'PanelIFLGT7
        '
        Me.PanelIFLGT7.Controls.Add(Me.LabelIFLGT7_2)
        Me.PanelIFLGT7.Controls.Add(Me.LabelIFLGT7_1)
        resources.ApplyResources(Me.PanelIFLGT7, "PanelIFLGT7")
        Me.PanelIFLGT7.Name = "PanelIFLGT7"
        '
        'LabelIFLGT7_2
        '
        resources.ApplyResources(Me.LabelIFLGT7_2, "LabelIFLGT7_2")
        Me.LabelIFLGT7_2.Name = "LabelIFLGT7_2"
        '
        'LabelIFLGT7_1
        '
        resources.ApplyResources(Me.LabelIFLGT7_1, "LabelIFLGT7_1")
        Me.LabelIFLGT7_1.Name = "LabelIFLGT7_1"
        '
        'InputDataOp20
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelIFLGT7)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.RadioIFLGT71)
        Me.Controls.Add(Me.RadioIFLGT70)
        Me.Controls.Add(Me.LabelIFLGT7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "InputDataOp20"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.PanelIFLGT7.ResumeLayout(False)
        Me.PanelIFLGT7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelIFLGT7 As System.Windows.Forms.Label
    Friend WithEvents RadioIFLGT71 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioIFLGT70 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents PanelIFLGT7 As System.Windows.Forms.Panel
    Friend WithEvents LabelIFLGT7_2 As System.Windows.Forms.Label
    Friend WithEvents LabelIFLGT7_1 As System.Windows.Forms.Label
End Class
