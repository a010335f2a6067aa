<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutputContents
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OutputContents))
        Me.ComboItem0 = New System.Windows.Forms.ComboBox
        Me.ComboItem4 = New System.Windows.Forms.ComboBox
        Me.ComboItem6 = New System.Windows.Forms.ComboBox
        Me.ComboItem5 = New System.Windows.Forms.ComboBox
        Me.ComboItem3 = New System.Windows.Forms.ComboBox
        Me.ComboItem2 = New System.Windows.Forms.ComboBox
        Me.ComboItem1 = New System.Windows.Forms.ComboBox
        Me.ListItem = New System.Windows.Forms.ListBox
        Me.GroupList = New System.Windows.Forms.GroupBox
        Me.ListSelectedItem = New System.Windows.Forms.ListView
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colNc1 = New System.Windows.Forms.ColumnHeader
        Me.colNc2 = New System.Windows.Forms.ColumnHeader
        Me.colNc3 = New System.Windows.Forms.ColumnHeader
        Me.colNc4 = New System.Windows.Forms.ColumnHeader
        Me.colNc5 = New System.Windows.Forms.ColumnHeader
        Me.colNc6 = New System.Windows.Forms.ColumnHeader
        Me.colItem = New System.Windows.Forms.ColumnHeader
        Me.colListIndexNo = New System.Windows.Forms.ColumnHeader
        Me.ButtonDown = New System.Windows.Forms.Button
        Me.ButtonUp = New System.Windows.Forms.Button
        Me.ButtonDel = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.LabelSelectItem = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.LabelNc2 = New System.Windows.Forms.Label
        Me.LabelNc3 = New System.Windows.Forms.Label
        Me.LabelNc5 = New System.Windows.Forms.Label
        Me.LabelNc6 = New System.Windows.Forms.Label
        Me.GroupList.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboItem0
        '
        resources.ApplyResources(Me.ComboItem0, "ComboItem0")
        Me.ComboItem0.FormattingEnabled = True
        Me.ComboItem0.Name = "ComboItem0"
        '
        'ComboItem4
        '
        resources.ApplyResources(Me.ComboItem4, "ComboItem4")
        Me.ComboItem4.FormattingEnabled = True
        Me.ComboItem4.Name = "ComboItem4"
        '
        'ComboItem6
        '
        resources.ApplyResources(Me.ComboItem6, "ComboItem6")
        Me.ComboItem6.FormattingEnabled = True
        Me.ComboItem6.Name = "ComboItem6"
        '
        'ComboItem5
        '
        resources.ApplyResources(Me.ComboItem5, "ComboItem5")
        Me.ComboItem5.FormattingEnabled = True
        Me.ComboItem5.Name = "ComboItem5"
        '
        'ComboItem3
        '
        resources.ApplyResources(Me.ComboItem3, "ComboItem3")
        Me.ComboItem3.FormattingEnabled = True
        Me.ComboItem3.Name = "ComboItem3"
        '
        'ComboItem2
        '
        resources.ApplyResources(Me.ComboItem2, "ComboItem2")
        Me.ComboItem2.FormattingEnabled = True
        Me.ComboItem2.Name = "ComboItem2"
        '
        'ComboItem1
        '
        resources.ApplyResources(Me.ComboItem1, "ComboItem1")
        Me.ComboItem1.FormattingEnabled = True
        Me.ComboItem1.Name = "ComboItem1"
        '
        'ListItem
        '
        resources.ApplyResources(Me.ListItem, "ListItem")
        Me.ListItem.FormattingEnabled = True
        Me.ListItem.Name = "ListItem"
        Me.ListItem.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'GroupList
        '
        resources.ApplyResources(Me.GroupList, "GroupList")
        Me.GroupList.Controls.Add(Me.ListSelectedItem)
        Me.GroupList.Controls.Add(Me.ButtonDown)
        Me.GroupList.Controls.Add(Me.ButtonUp)
        Me.GroupList.Controls.Add(Me.ButtonDel)
        Me.GroupList.Name = "GroupList"
        Me.GroupList.TabStop = False
        '
        'ListSelectedItem
        '
        resources.ApplyResources(Me.ListSelectedItem, "ListSelectedItem")
        Me.ListSelectedItem.AllowColumnReorder = True
        Me.ListSelectedItem.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colNc1, Me.colNc2, Me.colNc3, Me.colNc4, Me.colNc5, Me.colNc6, Me.colItem, Me.colListIndexNo})
        Me.ListSelectedItem.FullRowSelect = True
        Me.ListSelectedItem.Name = "ListSelectedItem"
        Me.ListSelectedItem.UseCompatibleStateImageBehavior = False
        Me.ListSelectedItem.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        '
        'colNc1
        '
        resources.ApplyResources(Me.colNc1, "colNc1")
        '
        'colNc2
        '
        resources.ApplyResources(Me.colNc2, "colNc2")
        '
        'colNc3
        '
        resources.ApplyResources(Me.colNc3, "colNc3")
        '
        'colNc4
        '
        resources.ApplyResources(Me.colNc4, "colNc4")
        '
        'colNc5
        '
        resources.ApplyResources(Me.colNc5, "colNc5")
        '
        'colNc6
        '
        resources.ApplyResources(Me.colNc6, "colNc6")
        '
        'colItem
        '
        resources.ApplyResources(Me.colItem, "colItem")
        '
        'colListIndexNo
        '
        resources.ApplyResources(Me.colListIndexNo, "colListIndexNo")
        '
        'ButtonDown
        '
        resources.ApplyResources(Me.ButtonDown, "ButtonDown")
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'ButtonUp
        '
        resources.ApplyResources(Me.ButtonUp, "ButtonUp")
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.UseVisualStyleBackColor = True
        '
        'ButtonDel
        '
        resources.ApplyResources(Me.ButtonDel, "ButtonDel")
        Me.ButtonDel.Name = "ButtonDel"
        Me.ButtonDel.UseVisualStyleBackColor = True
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
        'ButtonAdd
        '
        resources.ApplyResources(Me.ButtonAdd, "ButtonAdd")
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'LabelSelectItem
        '
        resources.ApplyResources(Me.LabelSelectItem, "LabelSelectItem")
        Me.LabelSelectItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSelectItem.Name = "LabelSelectItem"
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        resources.ApplyResources(Me.RectangleShape1, "RectangleShape1")
        Me.RectangleShape1.BackColor = System.Drawing.Color.Transparent
        Me.RectangleShape1.Name = "RectangleShape1"
        '
        'LabelNc2
        '
        resources.ApplyResources(Me.LabelNc2, "LabelNc2")
        Me.LabelNc2.Name = "LabelNc2"
        '
        'LabelNc3
        '
        resources.ApplyResources(Me.LabelNc3, "LabelNc3")
        Me.LabelNc3.Name = "LabelNc3"
        '
        'LabelNc5
        '
        resources.ApplyResources(Me.LabelNc5, "LabelNc5")
        Me.LabelNc5.Name = "LabelNc5"
        '
        'LabelNc6
        '
        resources.ApplyResources(Me.LabelNc6, "LabelNc6")
        Me.LabelNc6.Name = "LabelNc6"
        '
        'OutputContents
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelNc6)
        Me.Controls.Add(Me.LabelNc5)
        Me.Controls.Add(Me.LabelNc2)
        Me.Controls.Add(Me.LabelSelectItem)
        Me.Controls.Add(Me.ComboItem4)
        Me.Controls.Add(Me.ComboItem6)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ComboItem5)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ComboItem2)
        Me.Controls.Add(Me.GroupList)
        Me.Controls.Add(Me.ComboItem1)
        Me.Controls.Add(Me.ListItem)
        Me.Controls.Add(Me.ComboItem0)
        Me.Controls.Add(Me.LabelNc3)
        Me.Controls.Add(Me.ComboItem3)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "OutputContents"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.GroupList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboItem0 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupList As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ListItem As System.Windows.Forms.ListBox
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDel As System.Windows.Forms.Button
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents ListSelectedItem As System.Windows.Forms.ListView
    Friend WithEvents ComboItem1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboItem6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboItem5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboItem3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboItem2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboItem4 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSelectItem As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LabelNc2 As System.Windows.Forms.Label
    Friend WithEvents LabelNc3 As System.Windows.Forms.Label
    Friend WithEvents LabelNc5 As System.Windows.Forms.Label
    Friend WithEvents LabelNc6 As System.Windows.Forms.Label
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNc1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNc2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNc3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNc4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNc5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNc6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents colListIndexNo As System.Windows.Forms.ColumnHeader
End Class
