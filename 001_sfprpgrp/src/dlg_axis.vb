''' <summary>
''' Lets the user choose automatic scaling or a manual minimum and maximum for each of two graph
''' axes, writing every choice straight into variables held outside this class. The value of igrpaxs
''' picks which pair of axes the dialog edits: 1 means the vertical and horizontal axes (tgvert_*,
''' tghorz_*), and any other value means the stiffness-reduction-ratio axis (gg0_*) and the
''' damping-constant axis (h_*). Radio clicks set each axis flag to 1 for auto or 2 for manual, and
''' they enable the text boxes only in manual mode. Text boxes store a parsed number on Enter or
''' when they lose focus, and OK checks the stored limits before closing with DialogResult.OK.
''' </summary>
Public Class dlg_axis

    ''' <summary>
    ''' Mirrors the radio state the form opens with onto the text boxes, so a preset manual mode
    ''' shows editable limits; it does not touch the axis flags, which keep whatever values they
    ''' already had.
    ''' </summary>
    Private Sub dlg_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (rdobtn1_auto.Checked = True) Then
            Me.txt_max1.Enabled = False
            Me.txt_min1.Enabled = False
        ElseIf Me.rdobtn1_manual.Checked = True Then
            Me.txt_max1.Enabled = True
            Me.txt_min1.Enabled = True
        End If
        If Me.rdobtn2_auto.Checked = True Then
            Me.txt_max2.Enabled = False
            Me.txt_min2.Enabled = False
        ElseIf Me.rdobtn2_manual.Checked = True Then
            Me.txt_max2.Enabled = True
            Me.txt_min2.Enabled = True
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only axes flagged 2 (manual) are checked, so an auto axis passes even if its stored
        ' limits are inverted. Equal limits fail too: max 5 and min 5 are rejected because 5 <= 5.
        ' The check reads the stored variables, not the text boxes, so a typed value that never
        ' parsed leaves the earlier number in force.
        If igrpaxs = 1 Then
            If (itgvert_axsflg = 2 And tgvert_max <= tgvert_min) Then
                MsgBox("縦軸の最大値と最小値が矛盾してます。")
                Exit Sub
            End If
            If (itghorz_axsflg = 2 And tghorz_max <= tghorz_min) Then
                MsgBox("横軸の最大値と最小値が矛盾してます。")
                Exit Sub
            End If
        Else
            If (igg0_axsflg = 2 And gg0_max <= gg0_min) Then
                MsgBox("剛性低下率の縦軸の最大値と最小値が矛盾してます。")
                Exit Sub
            End If
            If (ih_axsflg = 2 And h_max <= h_min) Then
                MsgBox("減衰定数の縦軸の最大値と最小値が矛盾してます。")
                Exit Sub
            End If
        End If
        ' Reached only when every manual axis has a max strictly above its min; the caller reads
        ' the outcome through DialogResult.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both radio buttons of the first axis share this handler, and it reads Checked rather than
    ''' sender, so whichever button is now on decides the flag.
    ''' </summary>
    Private Sub rdo_axs1_click(sender As Object, e As EventArgs) Handles rdobtn1_manual.Click, rdobtn1_auto.Click
        If Me.rdobtn1_auto.Checked = True Then
            Me.txt_max1.Enabled = False
            Me.txt_min1.Enabled = False
            ' Sets the flag of whichever first axis igrpaxs selects and leaves the other mode's
            ' flag unchanged.
            If igrpaxs = 1 Then
                itgvert_axsflg = 1
            Else
                igg0_axsflg = 1
            End If
        ElseIf Me.rdobtn1_manual.Checked = True Then
            Me.txt_max1.Enabled = True
            Me.txt_min1.Enabled = True
            If igrpaxs = 1 Then
                itgvert_axsflg = 2
            Else
                igg0_axsflg = 2
            End If
        End If
    End Sub

    Private Sub rdo_axs2_click(sender As Object, e As EventArgs) Handles rdobtn2_manual.Click, rdobtn2_auto.Click
        If Me.rdobtn2_auto.Checked = True Then
            Me.txt_max2.Enabled = False
            Me.txt_min2.Enabled = False
            If igrpaxs = 1 Then
                itghorz_axsflg = 1
            Else
                ih_axsflg = 1
            End If
        ElseIf Me.rdobtn2_manual.Checked = True Then
            Me.txt_max2.Enabled = True
            Me.txt_min2.Enabled = True
            If igrpaxs = 1 Then
                itghorz_axsflg = 2
            Else
                ih_axsflg = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the value and moves focus along max1, min1, the second axis's auto button,
    ''' max2, min2 and then OK, so a keyboard user fills the form in order. On a failed parse the
    ''' focus stays put and the stored value is unchanged.
    ''' </summary>
    Private Sub txt_max1_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_max1.KeyDown
        Dim value As Double
        If e.KeyCode = Keys.Enter Then
            If Double.TryParse(txt_max1.Text, value) = True Then
                If igrpaxs = 1 Then
                    tgvert_max = value
                Else
                    gg0_max = value
                End If
                txt_min1.Focus()
            Else
                MsgBox("数値に変換出来ません。")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits the same value that Enter does, so after a successful Enter the focus move fires
    ''' this and the text is parsed a second time. An empty box fails Double.TryParse, shows the
    ''' message and leaves the stored limit unchanged.
    ''' </summary>
    Private Sub txt_max1_LostFocus(sender As Object, e As EventArgs) Handles txt_max1.LostFocus
        Dim value As Double
        If Double.TryParse(txt_max1.Text, value) = True Then
            If igrpaxs = 1 Then
                tgvert_max = value
            Else
                gg0_max = value
            End If
        Else
            MsgBox("数値に変換出来ません。")
        End If
    End Sub

    Private Sub txt_min1_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_min1.KeyDown
        Dim value As Double
        If e.KeyCode = Keys.Enter Then
            If Double.TryParse(txt_min1.Text, value) = True Then
                If igrpaxs = 1 Then
                    tgvert_min = value
                Else
                    gg0_min = value
                End If
                rdobtn2_auto.Focus()
            Else
                MsgBox("数値に変換出来ません。")
            End If
        End If
    End Sub

    Private Sub txt_min1_LostFocus(sender As Object, e As EventArgs) Handles txt_min1.LostFocus
        Dim value As Double
        If Double.TryParse(txt_min1.Text, value) = True Then
            If igrpaxs = 1 Then
                tgvert_min = value
            Else
                gg0_min = value
            End If
        Else
            MsgBox("数値に変換出来ません。")
        End If
    End Sub

    Private Sub txt_max2_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_max2.KeyDown
        Dim value As Double
        If e.KeyCode = Keys.Enter Then
            If Double.TryParse(txt_max2.Text, value) = True Then
                If igrpaxs = 1 Then
                    ' With igrpaxs = 1 the second axis is the horizontal one; otherwise its
                    ' maximum goes to h_max, the damping-constant axis.
                    tghorz_max = value
                Else
                    h_max = value
                End If
                txt_min2.Focus()
            Else
                MsgBox("数値に変換出来ません。")
            End If
        End If
    End Sub

    Private Sub txt_max2_LostFocus(sender As Object, e As EventArgs) Handles txt_max2.LostFocus
        Dim value As Double
        If Double.TryParse(txt_max2.Text, value) = True Then
            If igrpaxs = 1 Then
                tghorz_max = value
            Else
                h_max = value
            End If
        Else
            MsgBox("数値に変換出来ません。")
        End If
    End Sub

    Private Sub txt_min2_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_min2.KeyDown
        Dim value As Double
        If e.KeyCode = Keys.Enter Then
            If Double.TryParse(txt_min2.Text, value) = True Then
                If igrpaxs = 1 Then
                    tghorz_min = value
                Else
                    h_min = value
                End If
                ' The last field hands focus to OK, which does the validation; Enter here does not
                ' close the dialog by itself.
                OK_Button.Focus()
            Else
                MsgBox("数値に変換出来ません。")
            End If
        End If
    End Sub

    Private Sub txt_min2_LostFocus(sender As Object, e As EventArgs) Handles txt_min2.LostFocus
        Dim value As Double
        If Double.TryParse(txt_min2.Text, value) = True Then
            If igrpaxs = 1 Then
                tghorz_min = value
            Else
                h_min = value
            End If
        Else
            MsgBox("数値に変換出来ません。")
        End If
    End Sub

    Private Sub OK_Button_Click1(sender As Object, e As EventArgs)

    End Sub
End Class
