<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataOp08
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataOp08))
		Me.ButtonCancel = New System.Windows.Forms.Button()
		Me.ButtonOK = New System.Windows.Forms.Button()
		Me.ListCurve = New System.Windows.Forms.ListView()
		Me.ColCurveNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ColCurveName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.TextDTITLE = New System.Windows.Forms.TextBox()
		Me.LabelDTITLE = New System.Windows.Forms.Label()
		Me.ButtonAddCurve = New System.Windows.Forms.Button()
		Me.ButtonDelCurve = New System.Windows.Forms.Button()
		Me.LabelID = New System.Windows.Forms.Label()
		Me.GroupCurve = New System.Windows.Forms.GroupBox()
		Me.ComboMEXTR = New System.Windows.Forms.ComboBox()
		Me.LabelMEXTR = New System.Windows.Forms.Label()
		Me.ComboINTERP = New System.Windows.Forms.ComboBox()
		Me.LabelINTERP = New System.Windows.Forms.Label()
		Me.ButtonShowCurve = New System.Windows.Forms.Button()
		Me.ButtonSetCurve = New System.Windows.Forms.Button()
		Me.DataCurve = New System.Windows.Forms.DataGridView()
		Me.ColX = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColY1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColY2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.TextID = New System.Windows.Forms.TextBox()
		Me.GroupCurve.SuspendLayout()
		CType(Me.DataCurve, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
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
		'ListCurve
		'
		resources.ApplyResources(Me.ListCurve, "ListCurve")
		Me.ListCurve.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColCurveNo, Me.ColCurveName})
		Me.ListCurve.FullRowSelect = True
		Me.ListCurve.MultiSelect = False
		Me.ListCurve.Name = "ListCurve"
		Me.ListCurve.UseCompatibleStateImageBehavior = False
		Me.ListCurve.View = System.Windows.Forms.View.Details
		'
		'ColCurveNo
		'
		resources.ApplyResources(Me.ColCurveNo, "ColCurveNo")
		'
		'ColCurveName
		'
		resources.ApplyResources(Me.ColCurveName, "ColCurveName")
		'
		'TextDTITLE
		'
		resources.ApplyResources(Me.TextDTITLE, "TextDTITLE")
		Me.TextDTITLE.Name = "TextDTITLE"
		'
		'LabelDTITLE
		'
		resources.ApplyResources(Me.LabelDTITLE, "LabelDTITLE")
		Me.LabelDTITLE.Name = "LabelDTITLE"
		'
		'ButtonAddCurve
		'
		resources.ApplyResources(Me.ButtonAddCurve, "ButtonAddCurve")
		Me.ButtonAddCurve.Name = "ButtonAddCurve"
		Me.ButtonAddCurve.UseVisualStyleBackColor = True
		'
		'ButtonDelCurve
		'
		resources.ApplyResources(Me.ButtonDelCurve, "ButtonDelCurve")
		Me.ButtonDelCurve.Name = "ButtonDelCurve"
		Me.ButtonDelCurve.UseVisualStyleBackColor = True
		'
		'LabelID
		'
		resources.ApplyResources(Me.LabelID, "LabelID")
		Me.LabelID.Name = "LabelID"
		'
		'GroupCurve
		'
		resources.ApplyResources(Me.GroupCurve, "GroupCurve")
		Me.GroupCurve.Controls.Add(Me.ComboMEXTR)
		Me.GroupCurve.Controls.Add(Me.LabelMEXTR)
		Me.GroupCurve.Controls.Add(Me.ComboINTERP)
		Me.GroupCurve.Controls.Add(Me.LabelINTERP)
		Me.GroupCurve.Controls.Add(Me.ButtonShowCurve)
		Me.GroupCurve.Controls.Add(Me.ButtonSetCurve)
		Me.GroupCurve.Controls.Add(Me.DataCurve)
		Me.GroupCurve.Name = "GroupCurve"
		Me.GroupCurve.TabStop = False
		'
		'ComboMEXTR
		'
		resources.ApplyResources(Me.ComboMEXTR, "ComboMEXTR")
		Me.ComboMEXTR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboMEXTR.FormattingEnabled = True
		Me.ComboMEXTR.Items.AddRange(New Object() {resources.GetString("ComboMEXTR.Items"), resources.GetString("ComboMEXTR.Items1"), resources.GetString("ComboMEXTR.Items2"), resources.GetString("ComboMEXTR.Items3")})
		Me.ComboMEXTR.Name = "ComboMEXTR"
		'
		'LabelMEXTR
		'
		resources.ApplyResources(Me.LabelMEXTR, "LabelMEXTR")
		Me.LabelMEXTR.Name = "LabelMEXTR"
		'
		'ComboINTERP
		'
		resources.ApplyResources(Me.ComboINTERP, "ComboINTERP")
		Me.ComboINTERP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboINTERP.FormattingEnabled = True
		Me.ComboINTERP.Items.AddRange(New Object() {resources.GetString("ComboINTERP.Items"), resources.GetString("ComboINTERP.Items1"), resources.GetString("ComboINTERP.Items2"), resources.GetString("ComboINTERP.Items3")})
		Me.ComboINTERP.Name = "ComboINTERP"
		'
		'LabelINTERP
		'
		resources.ApplyResources(Me.LabelINTERP, "LabelINTERP")
		Me.LabelINTERP.Name = "LabelINTERP"
		'
		'ButtonShowCurve
		'
		resources.ApplyResources(Me.ButtonShowCurve, "ButtonShowCurve")
		Me.ButtonShowCurve.Name = "ButtonShowCurve"
		Me.ButtonShowCurve.UseVisualStyleBackColor = True
		'
		'ButtonSetCurve
		'
		resources.ApplyResources(Me.ButtonSetCurve, "ButtonSetCurve")
		Me.ButtonSetCurve.Name = "ButtonSetCurve"
		Me.ButtonSetCurve.UseVisualStyleBackColor = True
		'
		'DataCurve
		'
		resources.ApplyResources(Me.DataCurve, "DataCurve")
		Me.DataCurve.AllowUserToAddRows = False
		Me.DataCurve.AllowUserToDeleteRows = False
		Me.DataCurve.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataCurve.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColX, Me.ColY1, Me.ColY2})
		Me.DataCurve.Name = "DataCurve"
		Me.DataCurve.RowTemplate.Height = 21
		'
		'ColX
		'
		resources.ApplyResources(Me.ColX, "ColX")
		Me.ColX.MaxInputLength = 10
		Me.ColX.Name = "ColX"
		'
		'ColY1
		'
		resources.ApplyResources(Me.ColY1, "ColY1")
		Me.ColY1.MaxInputLength = 10
		Me.ColY1.Name = "ColY1"
		'
		'ColY2
		'
		resources.ApplyResources(Me.ColY2, "ColY2")
		Me.ColY2.MaxInputLength = 10
		Me.ColY2.Name = "ColY2"
		'
		'TextID
		'
		resources.ApplyResources(Me.TextID, "TextID")
		Me.TextID.Name = "TextID"
		'
		'InputDataOp08
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.TextID)
		Me.Controls.Add(Me.GroupCurve)
		Me.Controls.Add(Me.LabelID)
		Me.Controls.Add(Me.ButtonDelCurve)
		Me.Controls.Add(Me.ButtonAddCurve)
		Me.Controls.Add(Me.ListCurve)
		Me.Controls.Add(Me.TextDTITLE)
		Me.Controls.Add(Me.LabelDTITLE)
		Me.Controls.Add(Me.ButtonCancel)
		Me.Controls.Add(Me.ButtonOK)
		Me.Name = "InputDataOp08"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.GroupCurve.ResumeLayout(False)
		Me.GroupCurve.PerformLayout()
		CType(Me.DataCurve, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ButtonCancel As System.Windows.Forms.Button
	Friend WithEvents ButtonOK As System.Windows.Forms.Button
	Friend WithEvents ListCurve As System.Windows.Forms.ListView
	Friend WithEvents ColCurveNo As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColCurveName As System.Windows.Forms.ColumnHeader
	Friend WithEvents TextDTITLE As System.Windows.Forms.TextBox
	Friend WithEvents LabelDTITLE As System.Windows.Forms.Label
	Friend WithEvents ButtonAddCurve As System.Windows.Forms.Button
	Friend WithEvents ButtonDelCurve As System.Windows.Forms.Button
	Friend WithEvents LabelID As System.Windows.Forms.Label
	Friend WithEvents GroupCurve As System.Windows.Forms.GroupBox
	Friend WithEvents ButtonShowCurve As System.Windows.Forms.Button
	Friend WithEvents ButtonSetCurve As System.Windows.Forms.Button
	Friend WithEvents DataCurve As System.Windows.Forms.DataGridView
	Friend WithEvents TextID As System.Windows.Forms.TextBox
	Friend WithEvents ComboMEXTR As System.Windows.Forms.ComboBox
	Friend WithEvents LabelMEXTR As System.Windows.Forms.Label
	Friend WithEvents ComboINTERP As System.Windows.Forms.ComboBox
	Friend WithEvents LabelINTERP As System.Windows.Forms.Label
	Friend WithEvents ColX As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ColY1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ColY2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
