<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogWaveText
    Inherits System.Windows.Forms.Form

    'Перезаписывает метод Dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogWaveText))
        Me.LabelNSKIP = New System.Windows.Forms.Label()
        Me.ListWaveText = New System.Windows.Forms.ListBox()
        Me.ButtonSetFMT = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelNSKIP
        '
        resources.ApplyResources(Me.LabelNSKIP, "LabelNSKIP")
        Me.LabelNSKIP.Name = "LabelNSKIP"
        '
        'ListWaveText
        '
        resources.ApplyResources(Me.ListWaveText, "ListWaveText")
        Me.ListWaveText.FormattingEnabled = True
        Me.ListWaveText.Name = "ListWaveText"
        '
        'ButtonSetFMT
        '
        resources.ApplyResources(Me.ButtonSetFMT, "ButtonSetFMT")
        Me.ButtonSetFMT.Name = "ButtonSetFMT"
        Me.ButtonSetFMT.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'DialogWaveText
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSetFMT)
        Me.Controls.Add(Me.ListWaveText)
        Me.Controls.Add(Me.LabelNSKIP)
        Me.Name = "DialogWaveText"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelNSKIP As System.Windows.Forms.Label
    Friend WithEvents ListWaveText As System.Windows.Forms.ListBox
    Friend WithEvents ButtonSetFMT As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
