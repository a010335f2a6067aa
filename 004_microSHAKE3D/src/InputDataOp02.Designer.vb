<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp02
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp02))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DataLayer = New System.Windows.Forms.DataGridView
        Me.ColHL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColW = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColGMOD = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColVS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColPOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColVP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColJCARV0 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColFixedK = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ColBO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColKBO = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.LabelIDNT = New System.Windows.Forms.Label
        Me.TextLayerName = New System.Windows.Forms.TextBox
        Me.RadioPOM0 = New System.Windows.Forms.RadioButton
        Me.RadioPOM1 = New System.Windows.Forms.RadioButton
        Me.LabelPOM = New System.Windows.Forms.Label
        Me.LabelPOM2 = New System.Windows.Forms.Label
        Me.PanelPOM = New System.Windows.Forms.Panel
        Me.LabelBO = New System.Windows.Forms.Label
        Me.LabelOBP = New System.Windows.Forms.Label
        Me.TextOBP = New System.Windows.Forms.TextBox
        Me.CheckNFLG1 = New System.Windows.Forms.CheckBox
        Me.CheckNFLG2 = New System.Windows.Forms.CheckBox
        Me.CheckNFLG3 = New System.Windows.Forms.CheckBox
        CType(Me.DataLayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPOM.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataLayer
        '
        Me.DataLayer.AllowUserToDeleteRows = False
        Me.DataLayer.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.DataLayer, "DataLayer")
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataLayer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataLayer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataLayer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColHL, Me.ColW, Me.ColGMOD, Me.ColVS, Me.ColPOM, Me.ColVP, Me.ColB, Me.ColJCARV0, Me.ColFixedK, Me.ColBO, Me.ColKBO})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataLayer.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataLayer.Name = "DataLayer"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataLayer.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataLayer.RowTemplate.Height = 21
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColHL.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColHL, "ColHL")
        Me.ColHL.MaxInputLength = 10
        Me.ColHL.Name = "ColHL"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColW.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColW, "ColW")
        Me.ColW.MaxInputLength = 10
        Me.ColW.Name = "ColW"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColGMOD.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColGMOD, "ColGMOD")
        Me.ColGMOD.MaxInputLength = 10
        Me.ColGMOD.Name = "ColGMOD"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColVS.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColVS, "ColVS")
        Me.ColVS.MaxInputLength = 10
        Me.ColVS.Name = "ColVS"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColPOM.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColPOM, "ColPOM")
        Me.ColPOM.MaxInputLength = 10
        Me.ColPOM.Name = "ColPOM"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColVP.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ColVP, "ColVP")
        Me.ColVP.MaxInputLength = 10
        Me.ColVP.Name = "ColVP"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColB.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ColB, "ColB")
        Me.ColB.MaxInputLength = 10
        Me.ColB.Name = "ColB"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColJCARV0.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ColJCARV0, "ColJCARV0")
        Me.ColJCARV0.MaxInputLength = 3
        Me.ColJCARV0.Name = "ColJCARV0"
        resources.ApplyResources(Me.ColFixedK, "ColFixedK")
        Me.ColFixedK.Name = "ColFixedK"
        Me.ColFixedK.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ColBO.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ColBO, "ColBO")
        Me.ColBO.MaxInputLength = 8
        Me.ColBO.Name = "ColBO"
        resources.ApplyResources(Me.ColKBO, "ColKBO")
        Me.ColKBO.Name = "ColKBO"
        '
        'ButtonOK
        '
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelIDNT
        '
        resources.ApplyResources(Me.LabelIDNT, "LabelIDNT")
        Me.LabelIDNT.Name = "LabelIDNT"
        '
        'TextLayerName
        '
        resources.ApplyResources(Me.TextLayerName, "TextLayerName")
        Me.TextLayerName.Name = "TextLayerName"
        '
        'RadioPOM0
        '
        resources.ApplyResources(Me.RadioPOM0, "RadioPOM0")
        Me.RadioPOM0.Name = "RadioPOM0"
        Me.RadioPOM0.TabStop = True
        Me.RadioPOM0.UseVisualStyleBackColor = True
        '
        'RadioPOM1
        '
        resources.ApplyResources(Me.RadioPOM1, "RadioPOM1")
        Me.RadioPOM1.Name = "RadioPOM1"
        Me.RadioPOM1.TabStop = True
        Me.RadioPOM1.UseVisualStyleBackColor = True
        '
        'LabelPOM
        '
        resources.ApplyResources(Me.LabelPOM, "LabelPOM")
        Me.LabelPOM.Name = "LabelPOM"
        '
        'LabelPOM2
        '
        resources.ApplyResources(Me.LabelPOM2, "LabelPOM2")
        Me.LabelPOM2.Name = "LabelPOM2"
        '
        'PanelPOM
        '
        resources.ApplyResources(Me.PanelPOM, "PanelPOM")
        Me.PanelPOM.Controls.Add(Me.LabelPOM)
        Me.PanelPOM.Controls.Add(Me.LabelPOM2)
        Me.PanelPOM.Name = "PanelPOM"
        '
        'LabelBO
        '
        resources.ApplyResources(Me.LabelBO, "LabelBO")
        Me.LabelBO.Name = "LabelBO"
        '
        'LabelOBP
        '
        resources.ApplyResources(Me.LabelOBP, "LabelOBP")
        Me.LabelOBP.Name = "LabelOBP"
        '
        'TextOBP
        '
        resources.ApplyResources(Me.TextOBP, "TextOBP")
        Me.TextOBP.Name = "TextOBP"
        '
        'CheckNFLG1
        '
        resources.ApplyResources(Me.CheckNFLG1, "CheckNFLG1")
        Me.CheckNFLG1.Name = "CheckNFLG1"
        Me.CheckNFLG1.UseVisualStyleBackColor = True
        '
        'CheckNFLG2
        '
        resources.ApplyResources(Me.CheckNFLG2, "CheckNFLG2")
        Me.CheckNFLG2.Name = "CheckNFLG2"
        Me.CheckNFLG2.UseVisualStyleBackColor = True
        '
        'CheckNFLG3
        '
        resources.ApplyResources(Me.CheckNFLG3, "CheckNFLG3")
        Me.CheckNFLG3.Name = "CheckNFLG3"
        Me.CheckNFLG3.UseVisualStyleBackColor = True
        '
        'InputDataOp02
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CheckNFLG3)
        Me.Controls.Add(Me.CheckNFLG2)
        Me.Controls.Add(Me.CheckNFLG1)
        Me.Controls.Add(Me.TextOBP)
        Me.Controls.Add(Me.LabelOBP)
        Me.Controls.Add(Me.LabelBO)
        Me.Controls.Add(Me.PanelPOM)
        Me.Controls.Add(Me.RadioPOM1)
        Me.Controls.Add(Me.RadioPOM0)
        Me.Controls.Add(Me.TextLayerName)
        Me.Controls.Add(Me.LabelIDNT)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataLayer)
        Me.Name = "InputDataOp02"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.DataLayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPOM.ResumeLayout(False)
        Me.PanelPOM.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataLayer As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelIDNT As System.Windows.Forms.Label
    Friend WithEvents TextLayerName As System.Windows.Forms.TextBox
    Friend WithEvents RadioPOM0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPOM1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelPOM As System.Windows.Forms.Label
    Friend WithEvents LabelPOM2 As System.Windows.Forms.Label
    Friend WithEvents PanelPOM As System.Windows.Forms.Panel
    Friend WithEvents LabelBO As System.Windows.Forms.Label
    Friend WithEvents ColHL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColW As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGMOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColJCARV0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFixedK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColBO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKBO As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LabelOBP As System.Windows.Forms.Label
    Friend WithEvents TextOBP As System.Windows.Forms.TextBox
    Friend WithEvents CheckNFLG1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNFLG2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNFLG3 As System.Windows.Forms.CheckBox
End Class
