<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp15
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp15))
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.ButtonDefault = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.DataOp15 = New System.Windows.Forms.DataGridView()
        Me.ColLIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLINT0 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColLINT1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColKP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColDFA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIDAMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelDFA = New System.Windows.Forms.Panel()
        Me.LabelDFA3 = New System.Windows.Forms.Label()
        Me.LabelDFA2 = New System.Windows.Forms.Label()
        Me.LabelDFA1 = New System.Windows.Forms.Label()
        CType(Me.DataOp15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDFA.SuspendLayout()
        Me.SuspendLayout()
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
        'DataOp15
        '
        resources.ApplyResources(Me.DataOp15, "DataOp15")
        Me.DataOp15.AllowUserToAddRows = False
        Me.DataOp15.AllowUserToDeleteRows = False
        Me.DataOp15.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataOp15.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLIN, Me.ColLINT0, Me.ColLINT1, Me.ColKP, Me.ColDFA, Me.ColIDAMP})
        Me.DataOp15.Name = "DataOp15"
        Me.DataOp15.RowTemplate.Height = 21
        '
        'ColLIN
        '
        resources.ApplyResources(Me.ColLIN, "ColLIN")
        Me.ColLIN.MaxInputLength = 5
        Me.ColLIN.Name = "ColLIN"
        Me.ColLIN.ToolTipText = My.Resources.frmTextOp01Op03
        '
        'ColLINT0
        '
        resources.ApplyResources(Me.ColLINT0, "ColLINT0")
        Me.ColLINT0.Name = "ColLINT0"
        Me.ColLINT0.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLINT0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColLINT0.ToolTipText = My.Resources.frmTextOp01Op03
        '
        'ColLINT1
        '
        resources.ApplyResources(Me.ColLINT1, "ColLINT1")
        Me.ColLINT1.Name = "ColLINT1"
        Me.ColLINT1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColLINT1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColLINT1.ToolTipText = My.Resources.frmTextOp01Op03
        '
        'ColKP
        '
        resources.ApplyResources(Me.ColKP, "ColKP")
        Me.ColKP.Name = "ColKP"
        Me.ColKP.ToolTipText = My.Resources.frmTextOp01Op03
        '
        'ColDFA
        '
        resources.ApplyResources(Me.ColDFA, "ColDFA")
        Me.ColDFA.MaxInputLength = 10
        Me.ColDFA.Name = "ColDFA"
        Me.ColDFA.ToolTipText = My.Resources.frmTextOp01Op03
        '
        'ColIDAMP
        '
        resources.ApplyResources(Me.ColIDAMP, "ColIDAMP")
        Me.ColIDAMP.Name = "ColIDAMP"
        Me.ColIDAMP.ToolTipText = My.Resources.frmTextOp01Op03
        '
        'PanelDFA
        '
        resources.ApplyResources(Me.PanelDFA, "PanelDFA")
        Me.PanelDFA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDFA.Controls.Add(Me.LabelDFA3)
        Me.PanelDFA.Controls.Add(Me.LabelDFA2)
        Me.PanelDFA.Controls.Add(Me.LabelDFA1)
        Me.PanelDFA.Name = "PanelDFA"
        '
        'LabelDFA3
        '
        resources.ApplyResources(Me.LabelDFA3, "LabelDFA3")
        Me.LabelDFA3.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelDFA3.Name = "LabelDFA3"
        '
        'LabelDFA2
        '
        resources.ApplyResources(Me.LabelDFA2, "LabelDFA2")
        Me.LabelDFA2.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelDFA2.Name = "LabelDFA2"
        '
        'LabelDFA1
        '
        resources.ApplyResources(Me.LabelDFA1, "LabelDFA1")
        Me.LabelDFA1.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelDFA1.Name = "LabelDFA1"
        '
        'InputDataOp15
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelDFA)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ButtonDefault)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataOp15)
        Me.Name = "InputDataOp15"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.DataOp15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDFA.ResumeLayout(False)
        Me.PanelDFA.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ButtonDefault As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents DataOp15 As System.Windows.Forms.DataGridView
    Friend WithEvents PanelDFA As System.Windows.Forms.Panel
    Friend WithEvents LabelDFA3 As System.Windows.Forms.Label
    Friend WithEvents LabelDFA2 As System.Windows.Forms.Label
    Friend WithEvents LabelDFA1 As System.Windows.Forms.Label
    Friend WithEvents ColLIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLINT0 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColLINT1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColKP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColDFA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIDAMP As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
