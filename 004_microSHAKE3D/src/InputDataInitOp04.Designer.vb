<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDataInitOp04
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputDataInitOp04))
        Me.LabelMAMAX = New System.Windows.Forms.Label()
        Me.TextMAMAX = New System.Windows.Forms.TextBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.LabelKS = New System.Windows.Forms.Label()
        Me.RadioKS0 = New System.Windows.Forms.RadioButton()
        Me.RadioKS1 = New System.Windows.Forms.RadioButton()
        Me.LabelITMAX = New System.Windows.Forms.Label()
        Me.TextITMAX = New System.Windows.Forms.TextBox()
        Me.LabelERR = New System.Windows.Forms.Label()
        Me.TextERR = New System.Windows.Forms.TextBox()
        Me.LabelPRMUL = New System.Windows.Forms.Label()
        Me.TextPRMUL = New System.Windows.Forms.TextBox()
        Me.LabelInit = New System.Windows.Forms.Label()
        Me.LabelOp04 = New System.Windows.Forms.Label()
        Me.TextGTT = New System.Windows.Forms.TextBox()
        Me.LabelGTT = New System.Windows.Forms.Label()
        Me.LabelKEYDAMPR = New System.Windows.Forms.Label()
        Me.RadioKEYDAMPR1 = New System.Windows.Forms.RadioButton()
        Me.RadioKEYDAMPR0 = New System.Windows.Forms.RadioButton()
        Me.LabelKEYDAMPR1 = New System.Windows.Forms.Label()
        Me.LabelKEYDAMPR2 = New System.Windows.Forms.Label()
        Me.LabelKEYDAMPR3 = New System.Windows.Forms.Label()
        Me.PanelKS = New System.Windows.Forms.Panel()
        Me.LabelKSIG = New System.Windows.Forms.Label()
        Me.PanelKSIG = New System.Windows.Forms.Panel()
        Me.RadioKSIG0 = New System.Windows.Forms.RadioButton()
        Me.RadioKSIG1 = New System.Windows.Forms.RadioButton()
        Me.LabelNOUT = New System.Windows.Forms.Label()
        Me.PanelNOUT = New System.Windows.Forms.Panel()
        Me.RadioNOUT2 = New System.Windows.Forms.RadioButton()
        Me.RadioNOUT0 = New System.Windows.Forms.RadioButton()
        Me.RadioNOUT1 = New System.Windows.Forms.RadioButton()
        Me.Label_NFLG_IT = New System.Windows.Forms.Label()
        Me.rb_NFLGL_IT0 = New System.Windows.Forms.RadioButton()
        Me.Panel_NFLG_IT = New System.Windows.Forms.Panel()
        Me.rb_NFLG_IT2 = New System.Windows.Forms.RadioButton()
        Me.rb_NFLG_IT1 = New System.Windows.Forms.RadioButton()
        Me.PanelKS.SuspendLayout()
        Me.PanelKSIG.SuspendLayout()
        Me.PanelNOUT.SuspendLayout()
        Me.Panel_NFLG_IT.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelMAMAX
        '
        resources.ApplyResources(Me.LabelMAMAX, "LabelMAMAX")
        Me.LabelMAMAX.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelMAMAX.Name = "LabelMAMAX"
        '
        'TextMAMAX
        '
        resources.ApplyResources(Me.TextMAMAX, "TextMAMAX")
        Me.TextMAMAX.Name = "TextMAMAX"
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
        'LabelKS
        '
        resources.ApplyResources(Me.LabelKS, "LabelKS")
        Me.LabelKS.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKS.Name = "LabelKS"
        '
        'RadioKS0
        '
        resources.ApplyResources(Me.RadioKS0, "RadioKS0")
        Me.RadioKS0.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioKS0.Name = "RadioKS0"
        Me.RadioKS0.TabStop = True
        Me.RadioKS0.UseVisualStyleBackColor = True
        '
        'RadioKS1
        '
        resources.ApplyResources(Me.RadioKS1, "RadioKS1")
        Me.RadioKS1.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioKS1.Name = "RadioKS1"
        Me.RadioKS1.TabStop = True
        Me.RadioKS1.UseVisualStyleBackColor = True
        '
        'LabelITMAX
        '
        resources.ApplyResources(Me.LabelITMAX, "LabelITMAX")
        Me.LabelITMAX.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelITMAX.Name = "LabelITMAX"
        '
        'TextITMAX
        '
        resources.ApplyResources(Me.TextITMAX, "TextITMAX")
        Me.TextITMAX.Name = "TextITMAX"
        '
        'LabelERR
        '
        resources.ApplyResources(Me.LabelERR, "LabelERR")
        Me.LabelERR.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelERR.Name = "LabelERR"
        '
        'TextERR
        '
        resources.ApplyResources(Me.TextERR, "TextERR")
        Me.TextERR.Name = "TextERR"
        '
        'LabelPRMUL
        '
        resources.ApplyResources(Me.LabelPRMUL, "LabelPRMUL")
        Me.LabelPRMUL.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelPRMUL.Name = "LabelPRMUL"
        '
        'TextPRMUL
        '
        resources.ApplyResources(Me.TextPRMUL, "TextPRMUL")
        Me.TextPRMUL.Name = "TextPRMUL"
        '
        'LabelInit
        '
        resources.ApplyResources(Me.LabelInit, "LabelInit")
        Me.LabelInit.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelInit.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelInit.Name = "LabelInit"
        '
        'LabelOp04
        '
        resources.ApplyResources(Me.LabelOp04, "LabelOp04")
        Me.LabelOp04.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelOp04.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelOp04.Name = "LabelOp04"
        '
        'TextGTT
        '
        resources.ApplyResources(Me.TextGTT, "TextGTT")
        Me.TextGTT.Name = "TextGTT"
        '
        'LabelGTT
        '
        resources.ApplyResources(Me.LabelGTT, "LabelGTT")
        Me.LabelGTT.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelGTT.Name = "LabelGTT"
        '
        'LabelKEYDAMPR
        '
        resources.ApplyResources(Me.LabelKEYDAMPR, "LabelKEYDAMPR")
        Me.LabelKEYDAMPR.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKEYDAMPR.Name = "LabelKEYDAMPR"
        '
        'RadioKEYDAMPR1
        '
        resources.ApplyResources(Me.RadioKEYDAMPR1, "RadioKEYDAMPR1")
        Me.RadioKEYDAMPR1.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioKEYDAMPR1.Name = "RadioKEYDAMPR1"
        Me.RadioKEYDAMPR1.TabStop = True
        Me.RadioKEYDAMPR1.UseVisualStyleBackColor = True
        '
        'RadioKEYDAMPR0
        '
        resources.ApplyResources(Me.RadioKEYDAMPR0, "RadioKEYDAMPR0")
        Me.RadioKEYDAMPR0.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioKEYDAMPR0.Name = "RadioKEYDAMPR0"
        Me.RadioKEYDAMPR0.TabStop = True
        Me.RadioKEYDAMPR0.UseVisualStyleBackColor = True
        '
        'LabelKEYDAMPR1
        '
        resources.ApplyResources(Me.LabelKEYDAMPR1, "LabelKEYDAMPR1")
        Me.LabelKEYDAMPR1.BackColor = System.Drawing.Color.Transparent
        Me.LabelKEYDAMPR1.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKEYDAMPR1.Name = "LabelKEYDAMPR1"
        '
        'LabelKEYDAMPR2
        '
        resources.ApplyResources(Me.LabelKEYDAMPR2, "LabelKEYDAMPR2")
        Me.LabelKEYDAMPR2.BackColor = System.Drawing.Color.Transparent
        Me.LabelKEYDAMPR2.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKEYDAMPR2.Name = "LabelKEYDAMPR2"
        '
        'LabelKEYDAMPR3
        '
        resources.ApplyResources(Me.LabelKEYDAMPR3, "LabelKEYDAMPR3")
        Me.LabelKEYDAMPR3.BackColor = System.Drawing.Color.Transparent
        Me.LabelKEYDAMPR3.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKEYDAMPR3.Name = "LabelKEYDAMPR3"
        '
        'PanelKS
        '
        Me.PanelKS.Controls.Add(Me.RadioKS0)
        Me.PanelKS.Controls.Add(Me.RadioKS1)
        resources.ApplyResources(Me.PanelKS, "PanelKS")
        Me.PanelKS.Name = "PanelKS"
        '
        'LabelKSIG
        '
        resources.ApplyResources(Me.LabelKSIG, "LabelKSIG")
        Me.LabelKSIG.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelKSIG.Name = "LabelKSIG"
        '
        'PanelKSIG
        '
        Me.PanelKSIG.Controls.Add(Me.RadioKSIG0)
        Me.PanelKSIG.Controls.Add(Me.RadioKSIG1)
        resources.ApplyResources(Me.PanelKSIG, "PanelKSIG")
        Me.PanelKSIG.Name = "PanelKSIG"
        '
        'RadioKSIG0
        '
        resources.ApplyResources(Me.RadioKSIG0, "RadioKSIG0")
        Me.RadioKSIG0.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioKSIG0.Name = "RadioKSIG0"
        Me.RadioKSIG0.TabStop = True
        Me.RadioKSIG0.UseVisualStyleBackColor = True
        '
        'RadioKSIG1
        '
        resources.ApplyResources(Me.RadioKSIG1, "RadioKSIG1")
        Me.RadioKSIG1.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioKSIG1.Name = "RadioKSIG1"
        Me.RadioKSIG1.TabStop = True
        Me.RadioKSIG1.UseVisualStyleBackColor = True
        '
        'LabelNOUT
        '
        resources.ApplyResources(Me.LabelNOUT, "LabelNOUT")
        Me.LabelNOUT.ImageKey = My.Resources.frmTextOp01Op03
        Me.LabelNOUT.Name = "LabelNOUT"
        '
        'PanelNOUT
        '
        Me.PanelNOUT.Controls.Add(Me.RadioNOUT2)
        Me.PanelNOUT.Controls.Add(Me.RadioNOUT0)
        Me.PanelNOUT.Controls.Add(Me.RadioNOUT1)
        resources.ApplyResources(Me.PanelNOUT, "PanelNOUT")
        Me.PanelNOUT.Name = "PanelNOUT"
        '
        'RadioNOUT2
        '
        resources.ApplyResources(Me.RadioNOUT2, "RadioNOUT2")
        Me.RadioNOUT2.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioNOUT2.Name = "RadioNOUT2"
        Me.RadioNOUT2.UseVisualStyleBackColor = True
        '
        'RadioNOUT0
        '
        resources.ApplyResources(Me.RadioNOUT0, "RadioNOUT0")
        Me.RadioNOUT0.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioNOUT0.Name = "RadioNOUT0"
        Me.RadioNOUT0.UseVisualStyleBackColor = True
        '
        'RadioNOUT1
        '
        resources.ApplyResources(Me.RadioNOUT1, "RadioNOUT1")
        Me.RadioNOUT1.ImageKey = My.Resources.frmTextOp01Op03
        Me.RadioNOUT1.Name = "RadioNOUT1"
        Me.RadioNOUT1.UseVisualStyleBackColor = True
        '
        'Label_NFLG_IT
        '
        resources.ApplyResources(Me.Label_NFLG_IT, "Label_NFLG_IT")
        Me.Label_NFLG_IT.ImageKey = My.Resources.frmTextInitOp04
        Me.Label_NFLG_IT.Name = "Label_NFLG_IT"
        '
        'rb_NFLGL_IT0
        '
        resources.ApplyResources(Me.rb_NFLGL_IT0, "rb_NFLGL_IT0")
        Me.rb_NFLGL_IT0.Checked = True
        Me.rb_NFLGL_IT0.Name = "rb_NFLGL_IT0"
        Me.rb_NFLGL_IT0.TabStop = True
        Me.rb_NFLGL_IT0.UseVisualStyleBackColor = True
        '
        'Panel_NFLG_IT
        '
        Me.Panel_NFLG_IT.Controls.Add(Me.rb_NFLG_IT2)
        Me.Panel_NFLG_IT.Controls.Add(Me.rb_NFLG_IT1)
        Me.Panel_NFLG_IT.Controls.Add(Me.rb_NFLGL_IT0)
        resources.ApplyResources(Me.Panel_NFLG_IT, "Panel_NFLG_IT")
        Me.Panel_NFLG_IT.Name = "Panel_NFLG_IT"
        '
        'rb_NFLG_IT2
        '
        resources.ApplyResources(Me.rb_NFLG_IT2, "rb_NFLG_IT2")
        Me.rb_NFLG_IT2.Name = "rb_NFLG_IT2"
        Me.rb_NFLG_IT2.UseVisualStyleBackColor = True
        '
        'rb_NFLG_IT1
        '
        resources.ApplyResources(Me.rb_NFLG_IT1, "rb_NFLG_IT1")
        Me.rb_NFLG_IT1.Name = "rb_NFLG_IT1"
        Me.rb_NFLG_IT1.UseVisualStyleBackColor = True
        '
        'InputDataInitOp04
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel_NFLG_IT)
        Me.Controls.Add(Me.Label_NFLG_IT)
        Me.Controls.Add(Me.PanelNOUT)
        Me.Controls.Add(Me.LabelNOUT)
        Me.Controls.Add(Me.PanelKSIG)
        Me.Controls.Add(Me.LabelKSIG)
        Me.Controls.Add(Me.PanelKS)
        Me.Controls.Add(Me.LabelKEYDAMPR3)
        Me.Controls.Add(Me.LabelKEYDAMPR2)
        Me.Controls.Add(Me.LabelKEYDAMPR1)
        Me.Controls.Add(Me.RadioKEYDAMPR1)
        Me.Controls.Add(Me.RadioKEYDAMPR0)
        Me.Controls.Add(Me.LabelKEYDAMPR)
        Me.Controls.Add(Me.TextGTT)
        Me.Controls.Add(Me.LabelGTT)
        Me.Controls.Add(Me.LabelOp04)
        Me.Controls.Add(Me.LabelInit)
        Me.Controls.Add(Me.TextPRMUL)
        Me.Controls.Add(Me.LabelPRMUL)
        Me.Controls.Add(Me.TextERR)
        Me.Controls.Add(Me.LabelERR)
        Me.Controls.Add(Me.TextITMAX)
        Me.Controls.Add(Me.LabelITMAX)
        Me.Controls.Add(Me.LabelKS)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextMAMAX)
        Me.Controls.Add(Me.LabelMAMAX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "InputDataInitOp04"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.PanelKS.ResumeLayout(False)
        Me.PanelKS.PerformLayout()
        Me.PanelKSIG.ResumeLayout(False)
        Me.PanelKSIG.PerformLayout()
        Me.PanelNOUT.ResumeLayout(False)
        Me.PanelNOUT.PerformLayout()
        Me.Panel_NFLG_IT.ResumeLayout(False)
        Me.Panel_NFLG_IT.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelMAMAX As System.Windows.Forms.Label
    Friend WithEvents TextMAMAX As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents LabelKS As System.Windows.Forms.Label
    Friend WithEvents RadioKS0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioKS1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelITMAX As System.Windows.Forms.Label
    Friend WithEvents TextITMAX As System.Windows.Forms.TextBox
    Friend WithEvents LabelERR As System.Windows.Forms.Label
    Friend WithEvents TextERR As System.Windows.Forms.TextBox
    Friend WithEvents LabelPRMUL As System.Windows.Forms.Label
    Friend WithEvents TextPRMUL As System.Windows.Forms.TextBox
    Friend WithEvents LabelInit As System.Windows.Forms.Label
    Friend WithEvents LabelOp04 As System.Windows.Forms.Label
    Friend WithEvents TextGTT As System.Windows.Forms.TextBox
    Friend WithEvents LabelGTT As System.Windows.Forms.Label
    Friend WithEvents LabelKEYDAMPR As System.Windows.Forms.Label
    Friend WithEvents RadioKEYDAMPR1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioKEYDAMPR0 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelKEYDAMPR1 As System.Windows.Forms.Label
    Friend WithEvents LabelKEYDAMPR2 As System.Windows.Forms.Label
    Friend WithEvents LabelKEYDAMPR3 As System.Windows.Forms.Label
    Friend WithEvents PanelKS As System.Windows.Forms.Panel
    Friend WithEvents LabelKSIG As System.Windows.Forms.Label
    Friend WithEvents PanelKSIG As System.Windows.Forms.Panel
    Friend WithEvents RadioKSIG0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioKSIG1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelNOUT As System.Windows.Forms.Label
    Friend WithEvents PanelNOUT As System.Windows.Forms.Panel
    Friend WithEvents RadioNOUT2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioNOUT0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioNOUT1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_NFLG_IT As System.Windows.Forms.Label
    Friend WithEvents rb_NFLGL_IT0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel_NFLG_IT As System.Windows.Forms.Panel
    Friend WithEvents rb_NFLG_IT2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_NFLG_IT1 As System.Windows.Forms.RadioButton
End Class
