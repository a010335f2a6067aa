<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutMSUnit
    Inherits System.Windows.Forms.Form

    'Form は閉じ目を上書きしてコンポーネントの一覧をクリーンアップします。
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListUnit = New System.Windows.Forms.ListView()
        Me.ColumnQuantity = New System.Windows.Forms.ColumnHeader()
        Me.ColumnUnit = New System.Windows.Forms.ColumnHeader()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListUnit
        '
        Me.ListUnit.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnQuantity, Me.ColumnUnit})
        Me.ListUnit.FullRowSelect = True
        Me.ListUnit.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListUnit.Location = New System.Drawing.Point(12, 12)
        Me.ListUnit.MultiSelect = False
        Me.ListUnit.Name = "ListUnit"
        Me.ListUnit.Size = New System.Drawing.Size(336, 300)
        Me.ListUnit.TabIndex = 0
        Me.ListUnit.View = System.Windows.Forms.View.Details
        '
        'ColumnQuantity
        '
        Me.ColumnQuantity.Width = 200
        '
        'ColumnUnit
        '
        Me.ColumnUnit.Width = 110
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(273, 324)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'AboutMSUnit
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(360, 359)
        Me.Controls.Add(Me.ListUnit)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutMSUnit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListUnit As System.Windows.Forms.ListView
    Friend WithEvents ColumnQuantity As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnUnit As System.Windows.Forms.ColumnHeader
    Friend WithEvents OKButton As System.Windows.Forms.Button

End Class
