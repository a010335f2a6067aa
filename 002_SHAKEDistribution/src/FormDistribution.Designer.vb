<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDistribution
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuImage = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveImage = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPrintImage = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuData = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveText = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboLayerType = New System.Windows.Forms.ComboBox
        Me.LabelLayerType = New System.Windows.Forms.Label
        Me.ComboDirection = New System.Windows.Forms.ComboBox
        Me.LabelDirection = New System.Windows.Forms.Label
        Me.PictureChart = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonPlot = New System.Windows.Forms.Button
        Me.ButtonSaveImage = New System.Windows.Forms.Button
        Me.ButtonPrintImage = New System.Windows.Forms.Button
        Me.ButtonSaveText = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuImage, Me.MenuData})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(921, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpen, Me.MenuClose})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(60, 20)
        Me.MenuFile.Text = "File (&F)"
        '
        'MenuOpen
        '
        Me.MenuOpen.Name = "MenuOpen"
        Me.MenuOpen.Size = New System.Drawing.Size(105, 22)
        Me.MenuOpen.Text = "Open"
        '
        'MenuClose
        '
        Me.MenuClose.Name = "MenuClose"
        Me.MenuClose.Size = New System.Drawing.Size(105, 22)
        Me.MenuClose.Text = "Close"
        '
        'MenuImage
        '
        Me.MenuImage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSaveImage, Me.MenuPrintImage, Me.ToolStripSeparator1, Me.MenuSetting})
        Me.MenuImage.Name = "MenuImage"
        Me.MenuImage.Size = New System.Drawing.Size(140, 20)
        Me.MenuImage.Text = "Distribution Diagram"
        '
        'MenuSaveImage
        '
        Me.MenuSaveImage.Name = "MenuSaveImage"
        Me.MenuSaveImage.Size = New System.Drawing.Size(152, 22)
        Me.MenuSaveImage.Text = "Save Fig."
        '
        'MenuPrintImage
        '
        Me.MenuPrintImage.Name = "MenuPrintImage"
        Me.MenuPrintImage.Size = New System.Drawing.Size(152, 22)
        Me.MenuPrintImage.Text = "Print Fig."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'MenuSetting
        '
        Me.MenuSetting.Name = "MenuSetting"
        Me.MenuSetting.Size = New System.Drawing.Size(152, 22)
        Me.MenuSetting.Text = "Settings"
        '
        'MenuData
        '
        Me.MenuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSaveText})
        Me.MenuData.Name = "MenuData"
        Me.MenuData.Size = New System.Drawing.Size(109, 20)
        Me.MenuData.Text = "Response Value"
        '
        'MenuSaveText
        '
        Me.MenuSaveText.Name = "MenuSaveText"
        Me.MenuSaveText.Size = New System.Drawing.Size(229, 22)
        Me.MenuSaveText.Text = "Save Value in Text Format"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.ComboLayerType)
        Me.Panel1.Controls.Add(Me.LabelLayerType)
        Me.Panel1.Controls.Add(Me.ComboDirection)
        Me.Panel1.Controls.Add(Me.LabelDirection)
        Me.Panel1.Location = New System.Drawing.Point(0, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(921, 33)
        Me.Panel1.TabIndex = 1
        '
        'ComboLayerType
        '
        Me.ComboLayerType.FormattingEnabled = True
        Me.ComboLayerType.Location = New System.Drawing.Point(352, 6)
        Me.ComboLayerType.Name = "ComboLayerType"
        Me.ComboLayerType.Size = New System.Drawing.Size(165, 20)
        Me.ComboLayerType.TabIndex = 3
        '
        'LabelLayerType
        '
        Me.LabelLayerType.AutoSize = True
        Me.LabelLayerType.Location = New System.Drawing.Point(284, 9)
        Me.LabelLayerType.Name = "LabelLayerType"
        Me.LabelLayerType.Size = New System.Drawing.Size(62, 12)
        Me.LabelLayerType.TabIndex = 2
        Me.LabelLayerType.Text = "Layer Type"
        '
        'ComboDirection
        '
        Me.ComboDirection.FormattingEnabled = True
        Me.ComboDirection.Location = New System.Drawing.Point(112, 6)
        Me.ComboDirection.Name = "ComboDirection"
        Me.ComboDirection.Size = New System.Drawing.Size(148, 20)
        Me.ComboDirection.TabIndex = 1
        '
        'LabelDirection
        '
        Me.LabelDirection.AutoSize = True
        Me.LabelDirection.Location = New System.Drawing.Point(12, 9)
        Me.LabelDirection.Name = "LabelDirection"
        Me.LabelDirection.Size = New System.Drawing.Size(94, 12)
        Me.LabelDirection.TabIndex = 0
        Me.LabelDirection.Text = "Direction of Input"
        '
        'PictureChart
        '
        Me.PictureChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureChart.BackColor = System.Drawing.SystemColors.Window
        Me.PictureChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureChart.Location = New System.Drawing.Point(0, 61)
        Me.PictureChart.Name = "PictureChart"
        Me.PictureChart.Size = New System.Drawing.Size(921, 465)
        Me.PictureChart.TabIndex = 2
        Me.PictureChart.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonPlot, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSaveImage, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonPrintImage, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSaveText, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonClose, 4, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(352, 544)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(557, 27)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'ButtonPlot
        '
        Me.ButtonPlot.AutoSize = True
        Me.ButtonPlot.Location = New System.Drawing.Point(3, 3)
        Me.ButtonPlot.Name = "ButtonPlot"
        Me.ButtonPlot.Size = New System.Drawing.Size(105, 21)
        Me.ButtonPlot.TabIndex = 5
        Me.ButtonPlot.Text = "分布図作図"
        Me.ButtonPlot.UseVisualStyleBackColor = True
        '
        'ButtonSaveImage
        '
        Me.ButtonSaveImage.Location = New System.Drawing.Point(114, 3)
        Me.ButtonSaveImage.Name = "ButtonSaveImage"
        Me.ButtonSaveImage.Size = New System.Drawing.Size(105, 21)
        Me.ButtonSaveImage.TabIndex = 6
        Me.ButtonSaveImage.Text = "Save Fig."
        Me.ButtonSaveImage.UseVisualStyleBackColor = True
        '
        'ButtonPrintImage
        '
        Me.ButtonPrintImage.Location = New System.Drawing.Point(225, 3)
        Me.ButtonPrintImage.Name = "ButtonPrintImage"
        Me.ButtonPrintImage.Size = New System.Drawing.Size(105, 21)
        Me.ButtonPrintImage.TabIndex = 7
        Me.ButtonPrintImage.Text = "Print Fig."
        Me.ButtonPrintImage.UseVisualStyleBackColor = True
        '
        'ButtonSaveText
        '
        Me.ButtonSaveText.Location = New System.Drawing.Point(336, 3)
        Me.ButtonSaveText.Name = "ButtonSaveText"
        Me.ButtonSaveText.Size = New System.Drawing.Size(105, 21)
        Me.ButtonSaveText.TabIndex = 8
        Me.ButtonSaveText.Text = "Save Text Format"
        Me.ButtonSaveText.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(447, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(107, 21)
        Me.ButtonClose.TabIndex = 9
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FormDistribution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(921, 583)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PictureChart)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormDistribution"
        Me.Text = "Maximum Response Distribution"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPrintImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSaveText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureChart As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDirection As System.Windows.Forms.Label
    Friend WithEvents ComboDirection As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonPlot As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveImage As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintImage As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveText As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ComboLayerType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelLayerType As System.Windows.Forms.Label

End Class
