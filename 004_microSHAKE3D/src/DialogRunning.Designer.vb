<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogRunning
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogRunning))
        Me.LabelFileName = New System.Windows.Forms.Label()
        Me.TextFileName = New System.Windows.Forms.TextBox()
        Me.LabelRunning = New System.Windows.Forms.Label()
        Me.EffectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelFileName
        '
        resources.ApplyResources(Me.LabelFileName, "LabelFileName")
        Me.LabelFileName.Name = "LabelFileName"
        '
        'TextFileName
        '
        resources.ApplyResources(Me.TextFileName, "TextFileName")
        Me.TextFileName.Name = "TextFileName"
        Me.TextFileName.ReadOnly = True
        '
        'LabelRunning
        '
        resources.ApplyResources(Me.LabelRunning, "LabelRunning")
        Me.LabelRunning.Name = "LabelRunning"
        '
        'EffectTimer
        '
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'DialogRunning
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelRunning)
        Me.Controls.Add(Me.TextFileName)
        Me.Controls.Add(Me.LabelFileName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogRunning"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
    Friend WithEvents TextFileName As System.Windows.Forms.TextBox
    Friend WithEvents LabelRunning As System.Windows.Forms.Label
    Friend WithEvents EffectTimer As System.Windows.Forms.Timer
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
