<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ms3setupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ms3setupForm))
        Me.PnlTitle = New System.Windows.Forms.Panel()
        Me.LblInst = New System.Windows.Forms.Label()
        Me.mSlogo = New System.Windows.Forms.PictureBox()
        Me.PnlFENSABEX = New System.Windows.Forms.Panel()
        Me.JKKen = New System.Windows.Forms.Label()
        Me.JKKjp = New System.Windows.Forms.Label()
        Me.JKKlogo = New System.Windows.Forms.PictureBox()
        Me.StInst = New System.Windows.Forms.Button()
        Me.ClInst = New System.Windows.Forms.Button()
        Me.LblSt = New System.Windows.Forms.Label()
        Me.EndInst = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PnlTitle.SuspendLayout()
        CType(Me.mSlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlFENSABEX.SuspendLayout()
        CType(Me.JKKlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTitle
        '
        Me.PnlTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTitle.AutoSize = True
        Me.PnlTitle.BackColor = System.Drawing.Color.Navy
        Me.PnlTitle.Controls.Add(Me.LblInst)
        Me.PnlTitle.Controls.Add(Me.mSlogo)
        Me.PnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.PnlTitle.Name = "PnlTitle"
        Me.PnlTitle.Size = New System.Drawing.Size(544, 112)
        Me.PnlTitle.TabIndex = 0
        '
        'LblInst
        '
        Me.LblInst.AutoSize = True
        Me.LblInst.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblInst.ForeColor = System.Drawing.Color.White
        Me.LblInst.Location = New System.Drawing.Point(351, 48)
        Me.LblInst.Name = "LblInst"
        Me.LblInst.Size = New System.Drawing.Size(147, 29)
        Me.LblInst.TabIndex = 1
        Me.LblInst.Text = "インストール"
        '
        'mSlogo
        '
        Me.mSlogo.Image = CType(resources.GetObject("mSlogo.Image"), System.Drawing.Image)
        Me.mSlogo.InitialImage = Nothing
        Me.mSlogo.Location = New System.Drawing.Point(18, 18)
        Me.mSlogo.Name = "mSlogo"
        Me.mSlogo.Size = New System.Drawing.Size(327, 91)
        Me.mSlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.mSlogo.TabIndex = 0
        Me.mSlogo.TabStop = False
        '
        'PnlFENSABEX
        '
        Me.PnlFENSABEX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PnlFENSABEX.Controls.Add(Me.JKKen)
        Me.PnlFENSABEX.Controls.Add(Me.JKKjp)
        Me.PnlFENSABEX.Controls.Add(Me.JKKlogo)
        Me.PnlFENSABEX.Location = New System.Drawing.Point(12, 326)
        Me.PnlFENSABEX.Name = "PnlFENSABEX"
        Me.PnlFENSABEX.Size = New System.Drawing.Size(211, 45)
        Me.PnlFENSABEX.TabIndex = 2
        '
        'JKKen
        '
        Me.JKKen.AutoSize = True
        Me.JKKen.Location = New System.Drawing.Point(57, 26)
        Me.JKKen.Name = "JKKen"
        Me.JKKen.Size = New System.Drawing.Size(151, 12)
        Me.JKKen.TabIndex = 2
        Me.JKKen.Text = "Sample Giken, Inc."
        '
        'JKKjp
        '
        Me.JKKjp.AutoSize = True
        Me.JKKjp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JKKjp.Location = New System.Drawing.Point(57, 9)
        Me.JKKjp.Name = "JKKjp"
        Me.JKKjp.Size = New System.Drawing.Size(141, 12)
        Me.JKKjp.TabIndex = 1
        Me.JKKjp.Text = "株式会社 サンプル技研"
        '
        'JKKlogo
        '
        Me.JKKlogo.Image = CType(resources.GetObject("JKKlogo.Image"), System.Drawing.Image)
        Me.JKKlogo.Location = New System.Drawing.Point(3, 3)
        Me.JKKlogo.Name = "JKKlogo"
        Me.JKKlogo.Size = New System.Drawing.Size(48, 39)
        Me.JKKlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.JKKlogo.TabIndex = 0
        Me.JKKlogo.TabStop = False
        '
        'StInst
        '
        Me.StInst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StInst.Location = New System.Drawing.Point(372, 348)
        Me.StInst.Name = "StInst"
        Me.StInst.Size = New System.Drawing.Size(75, 23)
        Me.StInst.TabIndex = 1
        Me.StInst.Text = "インストール"
        Me.StInst.UseVisualStyleBackColor = True
        '
        'ClInst
        '
        Me.ClInst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClInst.Location = New System.Drawing.Point(453, 348)
        Me.ClInst.Name = "ClInst"
        Me.ClInst.Size = New System.Drawing.Size(75, 23)
        Me.ClInst.TabIndex = 2
        Me.ClInst.Text = "キャンセル"
        Me.ClInst.UseVisualStyleBackColor = True
        '
        'LblSt
        '
        Me.LblSt.AutoSize = True
        Me.LblSt.Location = New System.Drawing.Point(36, 150)
        Me.LblSt.Name = "LblSt"
        Me.LblSt.Size = New System.Drawing.Size(373, 12)
        Me.LblSt.TabIndex = 7
        Me.LblSt.Text = "次のソフトウェアをインストールします。 [インストール] ボタンをクリックしてください。"
        '
        'EndInst
        '
        Me.EndInst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EndInst.Location = New System.Drawing.Point(453, 319)
        Me.EndInst.Name = "EndInst"
        Me.EndInst.Size = New System.Drawing.Size(75, 23)
        Me.EndInst.TabIndex = 3
        Me.EndInst.Text = "終了"
        Me.EndInst.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 198)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(60, 279)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 306)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        '
        'ms3setupForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(540, 383)
        Me.Controls.Add(Me.LblSt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.EndInst)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ClInst)
        Me.Controls.Add(Me.StInst)
        Me.Controls.Add(Me.PnlFENSABEX)
        Me.Controls.Add(Me.PnlTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ms3setupForm"
        Me.Text = "microSHAKE/3D ｲﾝｽﾄｰﾙ"
        Me.PnlTitle.ResumeLayout(False)
        Me.PnlTitle.PerformLayout()
        CType(Me.mSlogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlFENSABEX.ResumeLayout(False)
        Me.PnlFENSABEX.PerformLayout()
        CType(Me.JKKlogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PnlTitle As System.Windows.Forms.Panel
    Friend WithEvents mSlogo As System.Windows.Forms.PictureBox
    Friend WithEvents LblInst As System.Windows.Forms.Label
    Friend WithEvents PnlFENSABEX As System.Windows.Forms.Panel
    Friend WithEvents JKKlogo As System.Windows.Forms.PictureBox
    Friend WithEvents JKKen As System.Windows.Forms.Label
    Friend WithEvents JKKjp As System.Windows.Forms.Label
    Friend WithEvents StInst As System.Windows.Forms.Button
    Friend WithEvents ClInst As System.Windows.Forms.Button
    Friend WithEvents LblSt As System.Windows.Forms.Label
    Friend WithEvents EndInst As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
