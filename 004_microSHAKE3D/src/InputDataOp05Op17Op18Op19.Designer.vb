<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp05Op17Op18Op19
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp05Op17Op18Op19))
        Me.DataOp05 = New System.Windows.Forms.DataGridView()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonDefault = New System.Windows.Forms.Button()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.LabelKIJUNL = New System.Windows.Forms.Label()
        Me.TextKIJUNL = New System.Windows.Forms.TextBox()
        Me.RadioKIJUNT0 = New System.Windows.Forms.RadioButton()
        Me.RadioKIJUNT1 = New System.Windows.Forms.RadioButton()
        Me.LabelKIJUNL2 = New System.Windows.Forms.Label()
        CType(Me.DataOp05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataOp05
        '
        Me.DataOp05.AllowUserToAddRows = False
        Me.DataOp05.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataOp05, "DataOp05")
        Me.DataOp05.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataOp05.Name = "DataOp05"
        Me.DataOp05.RowTemplate.Height = 21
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
        'ButtonDefault
        '
        resources.ApplyResources(Me.ButtonDefault, "ButtonDefault")
        Me.ButtonDefault.Name = "ButtonDefault"
        Me.ButtonDefault.UseVisualStyleBackColor = True
        '
        'ButtonClear
        '
        resources.ApplyResources(Me.ButtonClear, "ButtonClear")
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'LabelKIJUNL
        '
        resources.ApplyResources(Me.LabelKIJUNL, "LabelKIJUNL")
        Me.LabelKIJUNL.Name = "LabelKIJUNL"
        '
        'TextKIJUNL
        '
        resources.ApplyResources(Me.TextKIJUNL, "TextKIJUNL")
        Me.TextKIJUNL.Name = "TextKIJUNL"
        '
        'RadioKIJUNT0
        '
        resources.ApplyResources(Me.RadioKIJUNT0, "RadioKIJUNT0")
        Me.RadioKIJUNT0.Name = "RadioKIJUNT0"
        Me.RadioKIJUNT0.TabStop = True
        Me.RadioKIJUNT0.UseVisualStyleBackColor = True
        '
        'RadioKIJUNT1
        '
        resources.ApplyResources(Me.RadioKIJUNT1, "RadioKIJUNT1")
        Me.RadioKIJUNT1.Name = "RadioKIJUNT1"
        Me.RadioKIJUNT1.TabStop = True
        Me.RadioKIJUNT1.UseVisualStyleBackColor = True
        '
        'LabelKIJUNL2
        '
        resources.ApplyResources(Me.LabelKIJUNL2, "LabelKIJUNL2")
        Me.LabelKIJUNL2.Name = "LabelKIJUNL2"
        '
        'InputDataOp05Op17Op18Op19
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelKIJUNL2)
        Me.Controls.Add(Me.RadioKIJUNT1)
        Me.Controls.Add(Me.RadioKIJUNT0)
        Me.Controls.Add(Me.TextKIJUNL)
        Me.Controls.Add(Me.LabelKIJUNL)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ButtonDefault)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataOp05)
        Me.Name = "InputDataOp05Op17Op18Op19"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.DataOp05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataOp05 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonDefault As System.Windows.Forms.Button
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents LabelKIJUNL As System.Windows.Forms.Label
    Friend WithEvents TextKIJUNL As System.Windows.Forms.TextBox
    Friend WithEvents RadioKIJUNT0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioKIJUNT1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelKIJUNL2 As System.Windows.Forms.Label
End Class
