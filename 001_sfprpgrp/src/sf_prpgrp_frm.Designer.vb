<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sf_prpgrp_frm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.画像出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.τG0γ画像ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GG0γhγ画像ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSV出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.τG0γCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.骨格曲線CSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.補間CSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.τG0γ軸設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GG0γhγ軸設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GG0γhγグラフ元データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_inpdt = New System.Windows.Forms.Label()
        Me.inpdt_txtbox = New System.Windows.Forms.TextBox()
        Me.btn_ref = New System.Windows.Forms.Button()
        Me.btn_read = New System.Windows.Forms.Button()
        Me.lbl_data = New System.Windows.Forms.Label()
        Me.cmbbox_data = New System.Windows.Forms.ComboBox()
        Me.lbl_intpl = New System.Windows.Forms.Label()
        Me.cmbbox_intpl = New System.Windows.Forms.ComboBox()
        Me.lbl_extpl = New System.Windows.Forms.Label()
        Me.cmbbox_extpl = New System.Windows.Forms.ComboBox()
        Me.lbl_ptn = New System.Windows.Forms.Label()
        Me.prp_TreeView = New System.Windows.Forms.TreeView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.prp_pctbox = New System.Windows.Forms.PictureBox()
        Me.ipl_pctbox = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.prp_pctbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ipl_pctbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.表示ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開くToolStripMenuItem, Me.画像出力ToolStripMenuItem, Me.CSV出力ToolStripMenuItem, Me.ToolStripSeparator1, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Text = "開く(&O)..."
        '
        '画像出力ToolStripMenuItem
        '
        Me.画像出力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.τG0γ画像ToolStripMenuItem, Me.GG0γhγ画像ToolStripMenuItem})
        Me.画像出力ToolStripMenuItem.Enabled = False
        Me.画像出力ToolStripMenuItem.Name = "画像出力ToolStripMenuItem"
        Me.画像出力ToolStripMenuItem.Text = "画像出力(&I)"
        '
        'τG0γ画像ToolStripMenuItem
        '
        Me.τG0γ画像ToolStripMenuItem.Name = "τG0γ画像ToolStripMenuItem"
        Me.τG0γ画像ToolStripMenuItem.Text = "τ/G0-γグラフ..."
        '
        'GG0γhγ画像ToolStripMenuItem
        '
        Me.GG0γhγ画像ToolStripMenuItem.Name = "GG0γhγ画像ToolStripMenuItem"
        Me.GG0γhγ画像ToolStripMenuItem.Text = "G/G0-γ, h-γグラフ..."
        '
        'CSV出力ToolStripMenuItem
        '
        Me.CSV出力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.τG0γCSVToolStripMenuItem, Me.骨格曲線CSVToolStripMenuItem, Me.補間CSVToolStripMenuItem})
        Me.CSV出力ToolStripMenuItem.Enabled = False
        Me.CSV出力ToolStripMenuItem.Name = "CSV出力ToolStripMenuItem"
        Me.CSV出力ToolStripMenuItem.Text = "CSV出力(&C)"
        '
        'τG0γCSVToolStripMenuItem
        '
        Me.τG0γCSVToolStripMenuItem.Name = "τG0γCSVToolStripMenuItem"
        Me.τG0γCSVToolStripMenuItem.Text = "τ/G0-γデータ..."
        '
        '骨格曲線CSVToolStripMenuItem
        '
        Me.骨格曲線CSVToolStripMenuItem.Name = "骨格曲線CSVToolStripMenuItem"
        Me.骨格曲線CSVToolStripMenuItem.Text = "骨格曲線データ..."
        '
        '補間CSVToolStripMenuItem
        '
        Me.補間CSVToolStripMenuItem.Name = "補間CSVToolStripMenuItem"
        Me.補間CSVToolStripMenuItem.Text = "G/G0-γ, h-γ補間データ..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Text = "終了(&X)"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.τG0γ軸設定ToolStripMenuItem, Me.GG0γhγ軸設定ToolStripMenuItem, Me.GG0γhγグラフ元データToolStripMenuItem})
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.Text = "表示(&V)"
        '
        'τG0γ軸設定ToolStripMenuItem
        '
        Me.τG0γ軸設定ToolStripMenuItem.Name = "τG0γ軸設定ToolStripMenuItem"
        Me.τG0γ軸設定ToolStripMenuItem.Text = "τ/G0-γグラフの軸設定..."
        '
        'GG0γhγ軸設定ToolStripMenuItem
        '
        Me.GG0γhγ軸設定ToolStripMenuItem.Name = "GG0γhγ軸設定ToolStripMenuItem"
        Me.GG0γhγ軸設定ToolStripMenuItem.Text = "G/G0-γ, h-γグラフの軸設定..."
        '
        'GG0γhγグラフ元データToolStripMenuItem
        '
        Me.GG0γhγグラフ元データToolStripMenuItem.CheckOnClick = True
        Me.GG0γhγグラフ元データToolStripMenuItem.Name = "GG0γhγグラフ元データToolStripMenuItem"
        Me.GG0γhγグラフ元データToolStripMenuItem.Text = "G/G0-γ, h-γグラフ元データ表示"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報(&A)..."
        '
        'lbl_inpdt
        '
        Me.lbl_inpdt.AutoSize = True
        Me.lbl_inpdt.Location = New System.Drawing.Point(12, 36)
        Me.lbl_inpdt.Name = "lbl_inpdt"
        Me.lbl_inpdt.Size = New System.Drawing.Size(70, 12)
        Me.lbl_inpdt.TabIndex = 1
        Me.lbl_inpdt.Text = "入力ファイル"
        '
        'inpdt_txtbox
        '
        Me.inpdt_txtbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.inpdt_txtbox.Location = New System.Drawing.Point(96, 33)
        Me.inpdt_txtbox.Name = "inpdt_txtbox"
        Me.inpdt_txtbox.Size = New System.Drawing.Size(730, 19)
        Me.inpdt_txtbox.TabIndex = 2
        '
        'btn_ref
        '
        Me.btn_ref.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ref.Location = New System.Drawing.Point(832, 31)
        Me.btn_ref.Name = "btn_ref"
        Me.btn_ref.Size = New System.Drawing.Size(75, 23)
        Me.btn_ref.TabIndex = 3
        Me.btn_ref.Text = "参照..."
        Me.btn_ref.UseVisualStyleBackColor = True
        '
        'btn_read
        '
        Me.btn_read.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_read.Location = New System.Drawing.Point(913, 31)
        Me.btn_read.Name = "btn_read"
        Me.btn_read.Size = New System.Drawing.Size(75, 23)
        Me.btn_read.TabIndex = 4
        Me.btn_read.Text = "読込"
        Me.btn_read.UseVisualStyleBackColor = True
        '
        'lbl_data
        '
        Me.lbl_data.AutoSize = True
        Me.lbl_data.Location = New System.Drawing.Point(12, 66)
        Me.lbl_data.Name = "lbl_data"
        Me.lbl_data.Size = New System.Drawing.Size(65, 12)
        Me.lbl_data.TabIndex = 5
        Me.lbl_data.Text = "歪依存特性"
        '
        'cmbbox_data
        '
        Me.cmbbox_data.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbox_data.Location = New System.Drawing.Point(12, 82)
        Me.cmbbox_data.Name = "cmbbox_data"
        Me.cmbbox_data.Size = New System.Drawing.Size(240, 20)
        Me.cmbbox_data.TabIndex = 6
        '
        'lbl_intpl
        '
        Me.lbl_intpl.AutoSize = True
        Me.lbl_intpl.Location = New System.Drawing.Point(12, 112)
        Me.lbl_intpl.Name = "lbl_intpl"
        Me.lbl_intpl.Size = New System.Drawing.Size(53, 12)
        Me.lbl_intpl.TabIndex = 7
        Me.lbl_intpl.Text = "内挿方法"
        '
        'cmbbox_intpl
        '
        Me.cmbbox_intpl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbox_intpl.Location = New System.Drawing.Point(12, 128)
        Me.cmbbox_intpl.Name = "cmbbox_intpl"
        Me.cmbbox_intpl.Size = New System.Drawing.Size(240, 20)
        Me.cmbbox_intpl.TabIndex = 8
        '
        'lbl_extpl
        '
        Me.lbl_extpl.AutoSize = True
        Me.lbl_extpl.Location = New System.Drawing.Point(12, 158)
        Me.lbl_extpl.Name = "lbl_extpl"
        Me.lbl_extpl.Size = New System.Drawing.Size(53, 12)
        Me.lbl_extpl.TabIndex = 9
        Me.lbl_extpl.Text = "外挿方法"
        '
        'cmbbox_extpl
        '
        Me.cmbbox_extpl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbox_extpl.Location = New System.Drawing.Point(12, 174)
        Me.cmbbox_extpl.Name = "cmbbox_extpl"
        Me.cmbbox_extpl.Size = New System.Drawing.Size(240, 20)
        Me.cmbbox_extpl.TabIndex = 10
        '
        'lbl_ptn
        '
        Me.lbl_ptn.AutoSize = True
        Me.lbl_ptn.Location = New System.Drawing.Point(12, 204)
        Me.lbl_ptn.Name = "lbl_ptn"
        Me.lbl_ptn.Size = New System.Drawing.Size(89, 12)
        Me.lbl_ptn.TabIndex = 11
        Me.lbl_ptn.Text = "歪データ (γ %)"
        '
        'prp_TreeView
        '
        Me.prp_TreeView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.prp_TreeView.CheckBoxes = True
        Me.prp_TreeView.Location = New System.Drawing.Point(12, 220)
        Me.prp_TreeView.Name = "prp_TreeView"
        Me.prp_TreeView.ShowLines = False
        Me.prp_TreeView.Size = New System.Drawing.Size(240, 448)
        Me.prp_TreeView.TabIndex = 12
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(264, 66)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.prp_pctbox)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ipl_pctbox)
        Me.SplitContainer1.Size = New System.Drawing.Size(724, 602)
        Me.SplitContainer1.SplitterDistance = 298
        Me.SplitContainer1.TabIndex = 13
        '
        'prp_pctbox
        '
        Me.prp_pctbox.BackColor = System.Drawing.Color.White
        Me.prp_pctbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.prp_pctbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prp_pctbox.Location = New System.Drawing.Point(0, 0)
        Me.prp_pctbox.Name = "prp_pctbox"
        Me.prp_pctbox.Size = New System.Drawing.Size(724, 298)
        Me.prp_pctbox.TabIndex = 0
        Me.prp_pctbox.TabStop = False
        '
        'ipl_pctbox
        '
        Me.ipl_pctbox.BackColor = System.Drawing.Color.White
        Me.ipl_pctbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ipl_pctbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ipl_pctbox.Location = New System.Drawing.Point(0, 0)
        Me.ipl_pctbox.Name = "ipl_pctbox"
        Me.ipl_pctbox.Size = New System.Drawing.Size(724, 300)
        Me.ipl_pctbox.TabIndex = 0
        Me.ipl_pctbox.TabStop = False
        '
        'sf_prpgrp_frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.prp_TreeView)
        Me.Controls.Add(Me.lbl_ptn)
        Me.Controls.Add(Me.cmbbox_extpl)
        Me.Controls.Add(Me.lbl_extpl)
        Me.Controls.Add(Me.cmbbox_intpl)
        Me.Controls.Add(Me.lbl_intpl)
        Me.Controls.Add(Me.cmbbox_data)
        Me.Controls.Add(Me.lbl_data)
        Me.Controls.Add(Me.btn_read)
        Me.Controls.Add(Me.btn_ref)
        Me.Controls.Add(Me.inpdt_txtbox)
        Me.Controls.Add(Me.lbl_inpdt)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "sf_prpgrp_frm"
        Me.Text = "歪依存特性グラフ"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.prp_pctbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ipl_pctbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 画像出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents τG0γ画像ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GG0γhγ画像ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSV出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents τG0γCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 骨格曲線CSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 補間CSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents τG0γ軸設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GG0γhγ軸設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GG0γhγグラフ元データToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_inpdt As System.Windows.Forms.Label
    Friend WithEvents inpdt_txtbox As System.Windows.Forms.TextBox
    Friend WithEvents btn_ref As System.Windows.Forms.Button
    Friend WithEvents btn_read As System.Windows.Forms.Button
    Friend WithEvents lbl_data As System.Windows.Forms.Label
    Friend WithEvents cmbbox_data As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_intpl As System.Windows.Forms.Label
    Friend WithEvents cmbbox_intpl As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_extpl As System.Windows.Forms.Label
    Friend WithEvents cmbbox_extpl As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ptn As System.Windows.Forms.Label
    Friend WithEvents prp_TreeView As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents prp_pctbox As System.Windows.Forms.PictureBox
    Friend WithEvents ipl_pctbox As System.Windows.Forms.PictureBox

End Class
