<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MS3DMain
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MS3DMain))
        Me.MSMainMenu = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNewData = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDataConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNewSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuMSEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp01Op03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuInitOp04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOp20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAnalyze = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuResult = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDistribution = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuJapanese = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAboutUnit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuAboutMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMSFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveMSFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.DGVEditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSMainMenu.SuspendLayout()
        Me.DGVEditMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MSMainMenu
        '
        resources.ApplyResources(Me.MSMainMenu, "MSMainMenu")
        Me.MSMainMenu.BackColor = System.Drawing.SystemColors.MenuBar
        Me.MSMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuEdit, Me.MenuAnalyze, Me.MenuResult, Me.MenuLanguage, Me.MenuHelp})
        Me.MSMainMenu.Name = "MSMainMenu"
        '
        'MenuFile
        '
        resources.ApplyResources(Me.MenuFile, "MenuFile")
        Me.MenuFile.BackColor = System.Drawing.SystemColors.MenuBar
        Me.MenuFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNewData, Me.MenuOpen, Me.ToolStripSeparator1, Me.MenuDataConvert, Me.ToolStripSeparator2, Me.MenuSave, Me.MenuNewSave, Me.ToolStripSeparator3, Me.MenuClose, Me.ToolStripSeparator6, Me.MenuMSEnd})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.ShortcutKeyDisplayString = My.Resources.Resources.strMSFileFilter
        '
        'MenuNewData
        '
        resources.ApplyResources(Me.MenuNewData, "MenuNewData")
        Me.MenuNewData.Name = "MenuNewData"
        '
        'MenuOpen
        '
        resources.ApplyResources(Me.MenuOpen, "MenuOpen")
        Me.MenuOpen.BackColor = System.Drawing.SystemColors.Control
        Me.MenuOpen.Name = "MenuOpen"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'MenuDataConvert
        '
        resources.ApplyResources(Me.MenuDataConvert, "MenuDataConvert")
        Me.MenuDataConvert.Name = "MenuDataConvert"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'MenuSave
        '
        resources.ApplyResources(Me.MenuSave, "MenuSave")
        Me.MenuSave.Name = "MenuSave"
        '
        'MenuNewSave
        '
        resources.ApplyResources(Me.MenuNewSave, "MenuNewSave")
        Me.MenuNewSave.Name = "MenuNewSave"
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'MenuClose
        '
        resources.ApplyResources(Me.MenuClose, "MenuClose")
        Me.MenuClose.Name = "MenuClose"
        '
        'ToolStripSeparator6
        '
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'MenuMSEnd
        '
        resources.ApplyResources(Me.MenuMSEnd, "MenuMSEnd")
        Me.MenuMSEnd.Name = "MenuMSEnd"
        '
        'MenuEdit
        '
        resources.ApplyResources(Me.MenuEdit, "MenuEdit")
        Me.MenuEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOp02, Me.MenuOp08, Me.MenuOp01Op03, Me.MenuInitOp04, Me.MenuOp})
        Me.MenuEdit.Name = "MenuEdit"
        '
        'MenuOp02
        '
        resources.ApplyResources(Me.MenuOp02, "MenuOp02")
        Me.MenuOp02.Name = "MenuOp02"
        '
        'MenuOp08
        '
        resources.ApplyResources(Me.MenuOp08, "MenuOp08")
        Me.MenuOp08.Name = "MenuOp08"
        '
        'MenuOp01Op03
        '
        resources.ApplyResources(Me.MenuOp01Op03, "MenuOp01Op03")
        Me.MenuOp01Op03.Name = "MenuOp01Op03"
        '
        'MenuInitOp04
        '
        resources.ApplyResources(Me.MenuInitOp04, "MenuInitOp04")
        Me.MenuInitOp04.Name = "MenuInitOp04"
        '
        'MenuOp
        '
        resources.ApplyResources(Me.MenuOp, "MenuOp")
        Me.MenuOp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOp05, Me.MenuOp17, Me.MenuOp18, Me.MenuOp19, Me.MenuOp16, Me.MenuOp09, Me.MenuOp15, Me.MenuOp20})
        Me.MenuOp.Name = "MenuOp"
        '
        'MenuOp05
        '
        resources.ApplyResources(Me.MenuOp05, "MenuOp05")
        Me.MenuOp05.Name = "MenuOp05"
        '
        'MenuOp17
        '
        resources.ApplyResources(Me.MenuOp17, "MenuOp17")
        Me.MenuOp17.Name = "MenuOp17"
        '
        'MenuOp18
        '
        resources.ApplyResources(Me.MenuOp18, "MenuOp18")
        Me.MenuOp18.Name = "MenuOp18"
        '
        'MenuOp19
        '
        resources.ApplyResources(Me.MenuOp19, "MenuOp19")
        Me.MenuOp19.Name = "MenuOp19"
        '
        'MenuOp16
        '
        resources.ApplyResources(Me.MenuOp16, "MenuOp16")
        Me.MenuOp16.Name = "MenuOp16"
        '
        'MenuOp09
        '
        resources.ApplyResources(Me.MenuOp09, "MenuOp09")
        Me.MenuOp09.Name = "MenuOp09"
        '
        'MenuOp15
        '
        resources.ApplyResources(Me.MenuOp15, "MenuOp15")
        Me.MenuOp15.Name = "MenuOp15"
        '
        'MenuOp20
        '
        resources.ApplyResources(Me.MenuOp20, "MenuOp20")
        Me.MenuOp20.Name = "MenuOp20"
        '
        'MenuAnalyze
        '
        resources.ApplyResources(Me.MenuAnalyze, "MenuAnalyze")
        Me.MenuAnalyze.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuAnalyze.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuRun})
        Me.MenuAnalyze.Name = "MenuAnalyze"
        '
        'MenuRun
        '
        resources.ApplyResources(Me.MenuRun, "MenuRun")
        Me.MenuRun.Name = "MenuRun"
        '
        'MenuResult
        '
        resources.ApplyResources(Me.MenuResult, "MenuResult")
        Me.MenuResult.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuResult.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuList, Me.MenuExcel, Me.MenuDistribution})
        Me.MenuResult.Name = "MenuResult"
        '
        'MenuList
        '
        resources.ApplyResources(Me.MenuList, "MenuList")
        Me.MenuList.Name = "MenuList"
        '
        'MenuExcel
        '
        resources.ApplyResources(Me.MenuExcel, "MenuExcel")
        Me.MenuExcel.Name = "MenuExcel"
        '
        'MenuDistribution
        '
        resources.ApplyResources(Me.MenuDistribution, "MenuDistribution")
        Me.MenuDistribution.Name = "MenuDistribution"
        '
        'MenuLanguage
        '
        resources.ApplyResources(Me.MenuLanguage, "MenuLanguage")
        Me.MenuLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuJapanese, Me.MenuEnglish})
        Me.MenuLanguage.Name = "MenuLanguage"
        '
        'MenuJapanese
        '
        resources.ApplyResources(Me.MenuJapanese, "MenuJapanese")
        Me.MenuJapanese.Name = "MenuJapanese"
        '
        'MenuEnglish
        '
        resources.ApplyResources(Me.MenuEnglish, "MenuEnglish")
        Me.MenuEnglish.Name = "MenuEnglish"
        '
        'MenuHelp
        '
        resources.ApplyResources(Me.MenuHelp, "MenuHelp")
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAboutUnit, Me.ToolStripSeparator5, Me.MenuAboutMS})
        Me.MenuHelp.Name = "MenuHelp"
        '
        'MenuAboutUnit
        '
        resources.ApplyResources(Me.MenuAboutUnit, "MenuAboutUnit")
        Me.MenuAboutUnit.Name = "MenuAboutUnit"
        '
        'ToolStripSeparator5
        '
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'MenuAboutMS
        '
        resources.ApplyResources(Me.MenuAboutMS, "MenuAboutMS")
        Me.MenuAboutMS.Name = "MenuAboutMS"
        '
        'OpenMSFileDialog
        '
        Me.OpenMSFileDialog.FileName = "OpenFileDialog1"
        Me.OpenMSFileDialog.Filter = My.Resources.Resources.strMSFileFilter
        Me.OpenMSFileDialog.Title = My.Resources.Resources.strMSFileFilter
        '
        'SaveMSFileDialog
        '
        Me.SaveMSFileDialog.Filter = My.Resources.Resources.strMSFileFilter
        Me.SaveMSFileDialog.Title = My.Resources.Resources.strMSFileFilter
        '
        'DGVEditMenu
        '
        resources.ApplyResources(Me.DGVEditMenu, "DGVEditMenu")
        Me.DGVEditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemCut, Me.MenuItemCopy, Me.MenuItemPaste, Me.MenuItemDel, Me.ToolStripSeparator4, Me.MenuItemSelAll})
        Me.DGVEditMenu.Name = "DGVEditMenu"
        '
        'MenuItemCut
        '
        resources.ApplyResources(Me.MenuItemCut, "MenuItemCut")
        Me.MenuItemCut.Name = "MenuItemCut"
        '
        'MenuItemCopy
        '
        resources.ApplyResources(Me.MenuItemCopy, "MenuItemCopy")
        Me.MenuItemCopy.Name = "MenuItemCopy"
        '
        'MenuItemPaste
        '
        resources.ApplyResources(Me.MenuItemPaste, "MenuItemPaste")
        Me.MenuItemPaste.Name = "MenuItemPaste"
        '
        'MenuItemDel
        '
        resources.ApplyResources(Me.MenuItemDel, "MenuItemDel")
        Me.MenuItemDel.Name = "MenuItemDel"
        '
        'ToolStripSeparator4
        '
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'MenuItemSelAll
        '
        resources.ApplyResources(Me.MenuItemSelAll, "MenuItemSelAll")
        Me.MenuItemSelAll.Name = "MenuItemSelAll"
        '
        'MS3DMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MSMainMenu)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MSMainMenu
        Me.Name = "MS3DMain"
        Me.MSMainMenu.ResumeLayout(False)
        Me.MSMainMenu.PerformLayout()
        Me.DGVEditMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MSMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAboutMS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMSEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMSFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveMSFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuDataConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuNewData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuNewSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAnalyze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuResult As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp01Op03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuInitOp04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOp20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DGVEditMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemSelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAboutUnit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuDistribution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuJapanese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEnglish As System.Windows.Forms.ToolStripMenuItem

End Class
