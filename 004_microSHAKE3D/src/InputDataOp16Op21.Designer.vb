<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp16Op21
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp16Op21))
        Me.DataOp16 = New System.Windows.Forms.DataGridView()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.ButtonDefault = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.PanelKEYMAX = New System.Windows.Forms.Panel()
        Me.LabelKEYMAX3 = New System.Windows.Forms.Label()
        Me.LabelKEYMAX2 = New System.Windows.Forms.Label()
        Me.LabelKEYMAX1 = New System.Windows.Forms.Label()
        CType(Me.DataOp16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelKEYMAX.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataOp16
        '
        Me.DataOp16.AllowUserToAddRows = False
        Me.DataOp16.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataOp16, "DataOp16")
        Me.DataOp16.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataOp16.Name = "DataOp16"
        Me.DataOp16.RowTemplate.Height = 21
        '
        'ButtonClear
        '
        resources.ApplyResources(Me.ButtonClear, "ButtonClear")
        Me.ButtonClear.ImageKey = My.Resources.frmTextOp01Op03
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ButtonDefault
        '
        resources.ApplyResources(Me.ButtonDefault, "ButtonDefault")
        Me.ButtonDefault.ImageKey = My.Resources.frmTextOp01Op03
        Me.ButtonDefault.Name = "ButtonDefault"
        Me.ButtonDefault.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.ImageKey = My.Resources.frmTextOp01Op03
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.ImageKey = My.Resources.frmTextOp01Op03
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'PanelKEYMAX
        '
        resources.ApplyResources(Me.PanelKEYMAX, "PanelKEYMAX")
        Me.PanelKEYMAX.Controls.Add(Me.LabelKEYMAX3)
        Me.PanelKEYMAX.Controls.Add(Me.LabelKEYMAX2)
        Me.PanelKEYMAX.Controls.Add(Me.LabelKEYMAX1)
        Me.PanelKEYMAX.Name = "PanelKEYMAX"
        '
        'LabelKEYMAX3
        '
        resources.ApplyResources(Me.LabelKEYMAX3, "LabelKEYMAX3")
        Me.LabelKEYMAX3.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKEYMAX3.Name = "LabelKEYMAX3"
        '
        'LabelKEYMAX2
        '
        resources.ApplyResources(Me.LabelKEYMAX2, "LabelKEYMAX2")
        Me.LabelKEYMAX2.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKEYMAX2.Name = "LabelKEYMAX2"
        '
        'LabelKEYMAX1
        '
        resources.ApplyResources(Me.LabelKEYMAX1, "LabelKEYMAX1")
        Me.LabelKEYMAX1.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKEYMAX1.Name = "LabelKEYMAX1"
        '
        'InputDataOp16Op21
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelKEYMAX)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ButtonDefault)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataOp16)
        Me.Name = "InputDataOp16Op21"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.DataOp16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelKEYMAX.ResumeLayout(False)
        Me.PanelKEYMAX.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataOp16 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ButtonDefault As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents PanelKEYMAX As System.Windows.Forms.Panel
    Friend WithEvents LabelKEYMAX2 As System.Windows.Forms.Label
    Friend WithEvents LabelKEYMAX1 As System.Windows.Forms.Label
    Friend WithEvents LabelKEYMAX3 As System.Windows.Forms.Label
End Class
