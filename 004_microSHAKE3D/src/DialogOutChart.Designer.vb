<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogOutChart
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
        Me.LabelOutputting = New System.Windows.Forms.Label
        Me.LabelNotice = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelOutputting
        '
        Me.LabelOutputting.AutoSize = True
        Me.LabelOutputting.Location = New System.Drawing.Point(84, 18)
        Me.LabelOutputting.Name = "LabelOutputting"
        Me.LabelOutputting.Size = New System.Drawing.Size(85, 12)
        Me.LabelOutputting.TabIndex = 0
        Me.LabelOutputting.Text = "LabelOutputting"
        '
        'LabelNotice
        '
        Me.LabelNotice.Location = New System.Drawing.Point(47, 48)
        Me.LabelNotice.Name = "LabelNotice"
        Me.LabelNotice.Size = New System.Drawing.Size(200, 12)
        Me.LabelNotice.TabIndex = 1
        Me.LabelNotice.Text = "LabelNotice"
        Me.LabelNotice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DialogOutChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 79)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelNotice)
        Me.Controls.Add(Me.LabelOutputting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "DialogOutChart"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DialogOutChart"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelOutputting As System.Windows.Forms.Label
    Friend WithEvents LabelNotice As System.Windows.Forms.Label
End Class
