<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp09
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp09))
        Me.DataOp09 = New System.Windows.Forms.DataGridView()
        Me.ColLT1_0 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColLT1_1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColKA = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColKV = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColKD = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColZLD8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.ButtonDefault = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        CType(Me.DataOp09, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataOp09
        '
        Me.DataOp09.AllowUserToAddRows = False
        Me.DataOp09.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataOp09, "DataOp09")
        Me.DataOp09.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataOp09.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColLT1_0, Me.ColLT1_1, Me.ColKA, Me.ColKV, Me.ColKD, Me.ColN, Me.ColT1, Me.ColTN, Me.ColZLD1, Me.ColZLD2, Me.ColZLD3, Me.ColZLD4, Me.ColZLD5, Me.ColZLD6, Me.ColZLD7, Me.ColZLD8})
        Me.DataOp09.Name = "DataOp09"
        Me.DataOp09.RowTemplate.Height = 21
        '
        'ColLT1_0
        '
        resources.ApplyResources(Me.ColLT1_0, "ColLT1_0")
        Me.ColLT1_0.Name = "ColLT1_0"
        '
        'ColLT1_1
        '
        resources.ApplyResources(Me.ColLT1_1, "ColLT1_1")
        Me.ColLT1_1.Name = "ColLT1_1"
        '
        'ColKA
        '
        Me.ColKA.FalseValue = "0"
        resources.ApplyResources(Me.ColKA, "ColKA")
        Me.ColKA.Name = "ColKA"
        Me.ColKA.TrueValue = "1"
        '
        'ColKV
        '
        Me.ColKV.FalseValue = "0"
        resources.ApplyResources(Me.ColKV, "ColKV")
        Me.ColKV.Name = "ColKV"
        Me.ColKV.TrueValue = "1"
        '
        'ColKD
        '
        Me.ColKD.FalseValue = "0"
        resources.ApplyResources(Me.ColKD, "ColKD")
        Me.ColKD.Name = "ColKD"
        Me.ColKD.TrueValue = "1"
        '
        'ColN
        '
        resources.ApplyResources(Me.ColN, "ColN")
        Me.ColN.MaxInputLength = 5
        Me.ColN.Name = "ColN"
        Me.ColN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColT1
        '
        resources.ApplyResources(Me.ColT1, "ColT1")
        Me.ColT1.MaxInputLength = 10
        Me.ColT1.Name = "ColT1"
        '
        'ColTN
        '
        resources.ApplyResources(Me.ColTN, "ColTN")
        Me.ColTN.MaxInputLength = 10
        Me.ColTN.Name = "ColTN"
        '
        'ColZLD1
        '
        resources.ApplyResources(Me.ColZLD1, "ColZLD1")
        Me.ColZLD1.MaxInputLength = 10
        Me.ColZLD1.Name = "ColZLD1"
        '
        'ColZLD2
        '
        resources.ApplyResources(Me.ColZLD2, "ColZLD2")
        Me.ColZLD2.MaxInputLength = 10
        Me.ColZLD2.Name = "ColZLD2"
        '
        'ColZLD3
        '
        resources.ApplyResources(Me.ColZLD3, "ColZLD3")
        Me.ColZLD3.MaxInputLength = 10
        Me.ColZLD3.Name = "ColZLD3"
        '
        'ColZLD4
        '
        resources.ApplyResources(Me.ColZLD4, "ColZLD4")
        Me.ColZLD4.MaxInputLength = 10
        Me.ColZLD4.Name = "ColZLD4"
        '
        'ColZLD5
        '
        resources.ApplyResources(Me.ColZLD5, "ColZLD5")
        Me.ColZLD5.MaxInputLength = 10
        Me.ColZLD5.Name = "ColZLD5"
        '
        'ColZLD6
        '
        resources.ApplyResources(Me.ColZLD6, "ColZLD6")
        Me.ColZLD6.MaxInputLength = 10
        Me.ColZLD6.Name = "ColZLD6"
        '
        'ColZLD7
        '
        resources.ApplyResources(Me.ColZLD7, "ColZLD7")
        Me.ColZLD7.MaxInputLength = 10
        Me.ColZLD7.Name = "ColZLD7"
        '
        'ColZLD8
        '
        resources.ApplyResources(Me.ColZLD8, "ColZLD8")
        Me.ColZLD8.MaxInputLength = 10
        Me.ColZLD8.Name = "ColZLD8"
        '
        'ButtonClear
        '
        resources.ApplyResources(Me.ButtonClear, "ButtonClear")
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ButtonDefault
        '
        resources.ApplyResources(Me.ButtonDefault, "ButtonDefault")
        Me.ButtonDefault.Name = "ButtonDefault"
        Me.ButtonDefault.UseVisualStyleBackColor = True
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
        'InputDataOp09
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ButtonDefault)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataOp09)
        Me.Name = "InputDataOp09"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.DataOp09, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataOp09 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ButtonDefault As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ColLT1_0 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColLT1_1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColKA As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColKV As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColKD As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColT1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColZLD8 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
