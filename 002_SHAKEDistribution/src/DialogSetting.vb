' Edits the graph drawing settings in a dialog. On load it copies the global gset into ed_Gset and
' fills eight rows of controls from that copy. Row 0 is the depth axis, rows 1 to 7 read array
' slot row minus one, and unit is read by row number. Each control handler writes its change into
' ed_Gset and does nothing until the form is visible, so filling the controls during Load does not
' count as an edit. Apply, which OK also triggers, copies ed_Gset into gset only after some
' handler has raised the edit flag; Cancel closes without copying, but any earlier Apply stays in
' effect.
Option Explicit On

Public Class DialogSetting

#Region " 機能変数宣言 "
    ''' <summary>
    ''' Working settings changed by the handlers. Load takes a copy of gset and Apply assigns a copy
    ''' back, so the arrays are never shared with gset.
    ''' </summary>
    Private ed_Gset As Graph_Setting
    ''' <summary>
    ''' Raised by any control handler once the form is visible. Cleared at the end of Load and after
    ''' Apply copies into gset. Apply returns early while it is False, so OK with no edits leaves
    ''' gset untouched.
    ''' </summary>
    Private blnEditFlg As Boolean
#End Region

#Region " ボタン操作非同期 "

    ''' <summary>
    ''' OKボタン操作
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Raises ButtonApply's click so the edits reach gset before the dialog closes with OK.
        Me.ButtonApply.PerformClick()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelボタン操作
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Nothing is copied here, so edits made since the last Apply are dropped with ed_Gset; an
        ' earlier Apply is not undone.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applyボタン操作
    ''' </summary>    
    ''' <remarks></remarks>
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If blnEditFlg = False Then Exit Sub
        ' A fresh copy is assigned, so edits made after Apply without closing reach gset only when
        ' Apply runs again.
        gset = CopySetting(ed_Gset)
        blnEditFlg = False
    End Sub

#End Region

#Region " イベントハンドラ "

    ''' <summary>
    ''' フォームロードイベント呼出時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DialogSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Taken before any control is filled, because every row below reads from ed_Gset.
        Me.ed_Gset = CopySetting(gset)

        ' Rows 0 to 7 match the control name suffixes. Row 0 is depth and has no draw-order box or
        ' display check box, so those two handlers are wired only from row 1.
        For index As Integer = 0 To 7
            If index > 0 Then
                AddHandler TextDrawNo(index).TextChanged, AddressOf TextDrawNo_TextChanged
                AddHandler CheckDispVal(index).CheckedChanged, AddressOf CheckDispVal_CheckedChanged
            End If

            AddHandler TextMin(index).TextChanged, AddressOf TextMin_TextChanged
            ' Max boxes use Validated rather than TextChanged, so the depth range check runs once
            ' when the user leaves the box, not on every keystroke.
            AddHandler TextMax(index).Validated, AddressOf TextMax_Validated
            AddHandler TextUnit(index).TextChanged, AddressOf TextUnit_TextChanged

            If index <> 0 Then
                ' Row n reads slot n - 1; for example, TextDrawNo3 shows idwf(2).
                TextDrawNo(index).Text = CStr(ed_Gset.idwf(index - 1))

                ''----> 2010/06/10 Add
                Select Case ed_Gset.isclflg(index - 1)
                    ' Code 1 is automatic scale, which clears and disables the min and max boxes.
                    ' Code 2 is manual and shows the stored values. Any other value leaves the
                    ' radio buttons and boxes as the designer set them.
                    Case 1
                        ' Controls.Find with True also searches nested containers, and a missing
                        ' button is skipped instead of failing.
                        Dim rdoauto() As Control = Me.Controls.Find("RadioAuto" & index.ToString, True)
                        If 0 < rdoauto.Length Then CType(rdoauto(0), RadioButton).Checked = True
                        TextMin(index).Text = ""
                        TextMax(index).Text = ""
                        SetPropertyTextScale(TextMin(index), False)
                        SetPropertyTextScale(TextMax(index), False)
                    Case 2
                        Dim rdomanual() As Control = Me.Controls.Find("RadioManual" & index.ToString, True)
                        If 0 < rdomanual.Length Then CType(rdomanual(0), RadioButton).Checked = True
                        TextMin(index).Text = CStr(ed_Gset.sclval(index - 1, 0))
                        TextMax(index).Text = CStr(ed_Gset.sclval(index - 1, 1))
                        SetPropertyTextScale(TextMin(index), True)
                        SetPropertyTextScale(TextMax(index), True)
                End Select

                ' 1 checks the box and 0 clears it; any other value leaves the designer state.
                Select Case ed_Gset.idtshw(index - 1)
                    Case 1
                        CheckDispVal(index).Checked = True
                    Case 0
                        CheckDispVal(index).Checked = False
                End Select
            End If

            ' Unit is indexed by row, not row - 1, so unit(0) is the depth unit and unit(7)
            ' belongs to the last channel.
            TextUnit(index).Text = ed_Gset.unit(index)
        Next

        ' 深度のスケール取り込み
        Select Case ed_Gset.idptscl
            ' Depth uses its own flag, 0 for automatic and 1 for manual. The min box shows
            ' dptpos(0) and the max box shows dptpos(1).
            Case 0
                RadioAuto0.Checked = True
                TextMin(0).Text = ""
                TextMax(0).Text = ""
                SetPropertyTextScale(TextMin(0), False)
                SetPropertyTextScale(TextMax(0), False)
            Case 1
                RadioManual0.Checked = True
                TextMin(0).Text = CStr(ed_Gset.dptpos(0))
                TextMax(0).Text = CStr(ed_Gset.dptpos(1))
                SetPropertyTextScale(TextMin(0), True)
                SetPropertyTextScale(TextMax(0), True)
        End Select
        ''<---- 2010/06/10 End

        blnEditFlg = False

        '' Formの起動位置を指定
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>
    ''' 順序テキストボックスのTextChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub TextDrawNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Formがロードされていない場合
        If Me.Visible = False Then Exit Sub

        ' The suffix of the sender's name gives the row; for example, TextDrawNo4 gives 4 and
        ' writes idwf(3).
        Dim index As Integer = GetIndexFromControl(sender, "TextDrawNo")
        ' Val reads the leading number and yields 0 for empty or non-numeric text, so "12abc"
        ' stores 12 and a cleared box stores 0. CInt then rounds to the nearest integer, with
        ' halves going to even.
        ed_Gset.idwf(index - 1) = CInt(Val(Trim(TextDrawNo(index).Text)))

        ' 設定変更フラグ（変更された場合フラグON）
        If blnEditFlg = False Then blnEditFlg = True

    End Sub

    ''' <summary>
    ''' 自動スケールラジオボタンのCheckedChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub RadioAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles RadioAuto0.CheckedChanged, RadioAuto1.CheckedChanged, RadioAuto2.CheckedChanged, _
                RadioAuto3.CheckedChanged, RadioAuto4.CheckedChanged, RadioAuto5.CheckedChanged, _
                RadioAuto6.CheckedChanged, RadioAuto7.CheckedChanged

        ' Formがロードされていない場合
        If Me.Visible = False Then Exit Sub

        ' Row 0 sets idptscl to 0; other rows set isclflg(row - 1) to 1, the same codes Load
        ' reads.
        Dim index As Integer = GetIndexFromControl(sender, "RadioAuto")

        ' 自動スケール設定値設定
        If index = 0 Then
            ed_Gset.idptscl = 0
        Else
            ed_Gset.isclflg(index - 1) = 1
        End If

        ' スケール用テキストをグレーアウト
        SetPropertyTextScale(TextMin(index), False)
        ' Only the boxes' state changes here; the stored sclval or dptpos values are kept in
        ' ed_Gset.
        SetPropertyTextScale(TextMax(index), False)

        ' 設定変更フラグ（変更された場合フラグON）
        If blnEditFlg = False Then blnEditFlg = True

    End Sub

    ''' <summary>
    ''' 任意設定ラジオボタンのCheckedChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub RadioManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles RadioManual0.CheckedChanged, RadioManual1.CheckedChanged, RadioManual2.CheckedChanged, _
                RadioManual3.CheckedChanged, RadioManual4.CheckedChanged, RadioManual5.CheckedChanged, _
                RadioManual6.CheckedChanged, RadioManual7.CheckedChanged

        ' Formがロードされていない場合
        If Me.Visible = False Then Exit Sub

        ' Row 0 sets idptscl to 1; other rows set isclflg(row - 1) to 2, matching the codes Load
        ' reads.
        Dim index As Integer = GetIndexFromControl(sender, "RadioManual")

        ' 任意スケール設定値設定
        If index = 0 Then
            ed_Gset.idptscl = 1
        Else
            ed_Gset.isclflg(index - 1) = 2
        End If

        ' スケール用テキストを入力可能にする
        SetPropertyTextScale(TextMin(index), True)
        ' Enabling does not reload any text, so the boxes show what they last held, which is blank
        ' if Load found automatic scaling.
        SetPropertyTextScale(TextMax(index), True)

        ' 設定変更フラグ（変更された場合フラグON）
        If blnEditFlg = False Then blnEditFlg = True

    End Sub

    ''' <summary>
    ''' 最小値テキストボックスのTextChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub TextMin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Formがロードされていない場合
        If Me.Visible = False Then Exit Sub

        Dim index As Integer = GetIndexFromControl(sender, "TextMin")

        Try

            If index = 0 Then
                ed_Gset.dptpos(0) = CSng(Convert.ToDouble(TextMin(index).Text))
            Else
                ed_Gset.sclval(index - 1, 0) = CSng(Val(Trim(TextMin(index).Text)))
            End If

        Catch ex As Exception

        End Try

        ' 設定変更フラグ（変更された場合フラグON）
        If blnEditFlg = False Then blnEditFlg = True

    End Sub

    ''' <summary>
    ''' 最大値テキストボックスのValidatedイベント
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub TextMax_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Formがロードされていない場合
        If Me.Visible = False Then Exit Sub

        Dim index As Integer = GetIndexFromControl(sender, "TextMax")

        Try

            If index = 0 Then
                ' As with the min box, blank or non-numeric text throws here. The range check is
                ' then skipped and dptpos(1) keeps its previous value.
                ed_Gset.dptpos(1) = CSng(Convert.ToDouble(TextMax(index).Text))

                ' 不正値入力チェック
                If ed_Gset.dptpos(0) < ed_Gset.dptpos(1) Then
                    ' Depths are negative downward, so the top must not be below the bottom; for
                    ' example, top -10 with bottom -5 is rejected here. Only leaving this box runs
                    ' the check.
                    Dim msg As String = "The range specification of the depth direction is reverse."
                    MessageBox.Show(msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Blanking the box does not run this handler again, because only Validated is
                    ' wired for max boxes.
                    TextMax(0).Text = ""
                    ' Restores the last applied value from gset in place of the rejected one.
                    ' Equal top and bottom values pass, because the comparison is strict.
                    ed_Gset.dptpos(1) = gset.dptpos(1)
                End If
            Else
                ' Channel rows store the value without comparing it with the min.
                ed_Gset.sclval(index - 1, 1) = CSng(Val(Trim(TextMax(index).Text)))
            End If

        Catch ex As Exception

        End Try

        ' 設定変更フラグ（変更された場合フラグON）
        If blnEditFlg = False Then blnEditFlg = True

    End Sub

    ''' <summary>
    ''' 表示チェックボックスのCheckedChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub CheckDispVal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Names True so it can serve as a Case label. The Select below maps unchecked to 0 and
        ' checked to 1, the codes Load reads.
        Const blncheck As Boolean = True

        ' Formがロードされていない場合
        If Me.Visible = False Then Exit Sub

        ' Always 1 to 7, because Load wires this handler only from row 1.
        Dim index As Integer = GetIndexFromControl(sender, "CheckDispVal")

        ' チェックボックスチェック
        Select Case CheckDispVal(index).Checked
            Case False
                ed_Gset.idtshw(index - 1) = 0
            Case blncheck
                ed_Gset.idtshw(index - 1) = 1
        End Select

        ' 設定変更フラグ（変更された場合フラグON）
        If blnEditFlg = False Then blnEditFlg = True

    End Sub

    ''' <summary>
    ''' 単位テキストボックスのTextChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub TextUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Formがロードされていない場合
        If Me.Visible = False Then Exit Sub

        Dim index As Integer = GetIndexFromControl(sender, "TextUnit")
        ' Stored trimmed, so "  m " becomes "m"; a blank box stores an empty string.
        ed_Gset.unit(index) = TextUnit(index).Text.Trim
        ' 設定変更フラグ（変更された場合フラグON）
        If blnEditFlg = False Then blnEditFlg = True

    End Sub


#End Region

#Region " 機能操作 "

    ''' <summary>
    ''' 描画順序テキストボックス取得
    ''' </summary>
    ''' <param name="index">描画順テキストボックスインデックス値</param>
    ''' <returns>描画順テキストボックス</returns>
    ''' <remarks></remarks>
    Private Function TextDrawNo(ByVal index As Integer) As TextBox
        ' The tab page's Controls indexer searches only its direct children by name, so the box
        ' must sit directly on TabPageDrawNo as TextDrawNo1 to TextDrawNo7.
        Return DirectCast(TabPageDrawNo.Controls("TextDrawNo" & index.ToString), TextBox)
    End Function

    ''' <summary>
    ''' 最小値テキストボックス取得
    ''' </summary>
    ''' <param name="index">最小値テキストボックスインデックス値</param>
    ''' <returns>最小値テキストボックス</returns>
    ''' <remarks></remarks>
    Private Function TextMin(ByVal index As Integer) As TextBox
        ' Same direct-child lookup on TabPageScale, for TextMin0 to TextMin7.
        Return DirectCast(TabPageScale.Controls("TextMin" & index.ToString), TextBox)
    End Function

    ''' <summary>
    ''' 最大値テキストボックス
    ''' </summary>
    ''' <param name="index">最大値テキストボックスインデックス値</param>
    ''' <returns>最大値テキストボックス</returns>
    ''' <remarks></remarks>
    Private Function TextMax(ByVal index As Integer) As TextBox
        ' Same direct-child lookup on TabPageScale, for TextMax0 to TextMax7.
        Return DirectCast(TabPageScale.Controls("TextMax" & index.ToString), TextBox)
    End Function

    ''' <summary>
    ''' 表示チェックボックス
    ''' </summary>
    ''' <param name="index">表示チェックボックスインデックス値</param>
    ''' <returns>表示チェックボックス</returns>
    ''' <remarks></remarks>
    Private Function CheckDispVal(ByVal index As Integer) As CheckBox
        ' Same direct-child lookup on TabPageValue; only rows 1 to 7 are used.
        Return DirectCast(TabPageValue.Controls("CheckDispVal" & index.ToString), CheckBox)
    End Function

    ''' <summary>
    ''' 単位テキストボックス
    ''' </summary>
    ''' <param name="index">単位テキストボックスインデックス値</param>
    ''' <returns>単位テキストボックス</returns>
    ''' <remarks></remarks>
    Private Function TextUnit(ByVal index As Integer) As TextBox
        ' Same direct-child lookup on TabPageUnit, for TextUnit0 to TextUnit7.
        Return DirectCast(TabPageUnit.Controls("TextUnit" & index.ToString), TextBox)
    End Function

    ''' <summary>
    ''' 描画設定の複写 (配列も複写する)
    ''' </summary>
    Private Function CopySetting(ByVal gs As Graph_Setting) As Graph_Setting
        ' Array.Clone makes a new array with the same shape and elements, so sclval keeps its two
        ' dimensions, and writing an element of one copy does not change the other.
        gs.idwf = DirectCast(gs.idwf.Clone(), Integer())
        gs.isclflg = DirectCast(gs.isclflg.Clone(), Integer())
        gs.sclval = DirectCast(gs.sclval.Clone(), Single(,))
        gs.idtshw = DirectCast(gs.idtshw.Clone(), Integer())
        gs.dptpos = DirectCast(gs.dptpos.Clone(), Single())
        gs.unit = DirectCast(gs.unit.Clone(), String())
        Return gs
    End Function

    ''' <summary>
    ''' Takes the characters after baseName as the row; for example, "RadioManual5" with
    ''' "RadioManual" gives 5. sender.Name is resolved late-bound, and a suffix that is not a number
    ''' makes CInt throw.
    ''' </summary>
    Private Function GetIndexFromControl(ByVal sender As Object, ByVal baseName As String) As Integer
        Dim name As String = sender.Name
        Return CInt(name.Substring(baseName.Length, name.Length - baseName.Length))
    End Function

    ''' <summary>
    ''' スケールテキストボックスプロパティ設定
    ''' </summary>
    ''' <param name="txt">テキストボックス</param>
    ''' <param name="bln">テキストボックスEnable</param>
    ''' <remarks></remarks>
    Private Sub SetPropertyTextScale(ByRef txt As TextBox, ByVal bln As Boolean)

        Const blncheck As Boolean = True

        ' Disabled boxes get the Control background and enabled ones the Window background, giving
        ' the grey-out look the radio handlers rely on.
        txt.Enabled = bln

        Select Case bln
            Case False
                txt.BackColor = System.Drawing.SystemColors.Control
            Case blncheck
                txt.BackColor = System.Drawing.SystemColors.Window
        End Select

    End Sub

#End Region


End Class
