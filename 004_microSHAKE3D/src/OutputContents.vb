' Lets the user choose output items for a chart by stepping through a cascade of combo boxes
' (levels 0 to 6), listing the matching records of outData and collecting them, in a user-set
' order, into a selection list whose keys are handed to DialogOutChart. Load fills the shared name
' tables and level 0; each user pick on a combo clears every later level and calls NextComboItem,
' which fills the next combo or returns 99 when the choice is complete. At 99 SetListItem fills
' ListItem from the wave, spec, ampl, maxr or mat data. The IDs picked so far live in selectItemID
' and drive both the cascade and the record filters.
Imports microSHAKE_3D.ModuleMS3D
Imports microSHAKE_3D.DefinitionOutput

Partial Public Class OutputContents
    ''' <summary>
    ''' ID chosen at each combo level, indexed by combo number 0 to 6. Levels 5 and 6 are compared
    ''' with Math.Sign of record values, so only the IDs -1, 0 and 1 can match there.
    ''' </summary>
    Private selectItemID(6) As Integer

    Private Sub OutputContents_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Load

        Dim i As Integer
        '----------------------------------------------------------------------------------
        My.Application.ChangeUICulture(MS3DMain.selLang)
        Me.Text = My.Resources.frmTextOutput

        '----------------------------------------------------------------------------------
        Call ListClear()
        Call InitializeListSelectedItem(ListSelectedItem)
        ' Must run before the first SetComboItem, because combo 0 and every later level are filled
        ' from the tables assigned here.
        Call SetU07Item()
        Call SetButtonsEnable(ListSelectedItem.Items.Count)

        ' Handlers are attached in code for combos 0 to 6 except 4, the same set ListClear walks.
        For i = 0 To 6
            If i = 4 Then Continue For
            AddHandler ComboItem(i).SelectedIndexChanged, AddressOf ComboItem_SelectedIndexChanged
        Next
        ' Binding combo 0 can raise SelectedIndexChanged, but the combo is not focused then, so
        ' the handler only resets the later levels and does not move the cascade on.
        Call SetComboItem(ComboItem(0), u07Name)
        LabelSelectItem.ForeColor = GroupList.ForeColor
    End Sub

    Private Sub ListClear()
        Dim i As Integer
        For i = 0 To 6
            If i = 4 Then Continue For
            If 0 < ComboItem(i).Items.Count Then
                ComboItem(i).Items.Clear()
                ComboItem(i).Text = Nothing
            End If
            If 1 <= i Then
                ComboItem(i).Enabled = False
            End If
        Next
        ListItem.Items.Clear()
    End Sub

    Private Sub InitializeListSelectedItem(ByVal lv As ListView)
        Dim i As Integer

        ' Nine columns: 0 to 6 take the combo texts, 7 the item label and 8 the key; columns 3, 4
        ' and 8 have zero width and stay hidden. The ListView must already define at least nine
        ' columns.
        Dim colWidth() As Integer = {90, 90, 60, 0, 0, 80, 80, 150, 0}
        For i = 0 To colWidth.Length - 1
            lv.Columns(i).Width = colWidth(i)
        Next
    End Sub

    Private Sub SetU07Item()
        u07Name = redim_u07Name()
        u07Nc1Wave1 = redim_u07Nc1Wave1()
        u07Nc1Wave2 = redim_u07Nc1Wave2()
        u07Nc1Wave22 = redim_u07Nc1Wave22()
        u07Nc1Spec = redim_u07Nc1Spec()
        u07Nc1Ampl = redim_u07Nc1Ampl()
        u07Nc2WaveSpecAmpl = redim_u07Nc2WaveSpecAmpl()
        u07Nc2WaveStrs = redim_u07Nc2WaveStrs()
        u07Nc2WaveStrn = redim_u07Nc2WaveStrn()
        u07Nc3Ampl = redim_u07Nc3Ampl()
        u07Nc5Nc6 = redim_u07Nc5Nc6()
        u07Nc1Maxr1 = redim_u07Nc1Maxr1()
        u07Nc1Maxr2 = redim_u07Nc1Maxr2()
        u07Nc1Maxr22 = redim_u07Nc1Maxr22()
        u07Nc1Maxr23 = redim_u07Nc1Maxr23()
        u07NcMaxr1 = redim_u07NcMaxr1()
        u07NcMaxr2 = redim_u07NcMaxr2()
        u07NcMaxrStrs = redim_u07NcMaxrStrs()
        u07NcMaxrStrn = redim_u07NcMaxrStrn()
        u07NcMat = redim_u07NcMat()
        unitWave = redim_unitWave()
        unitSpec = redim_unitSpec()
        unitAmpl = redim_unitAmpl()
        unitMaxr = redim_unitMaxr()
        unitMat = redim_unitMat()

        u07Name_2 = redim_u07Name_2()
        u07Nc1Wave1_2 = redim_u07Nc1Wave1_2()
        u07Nc1Wave2_2 = redim_u07Nc1Wave2_2()
        u07Nc1Wave22_2 = redim_u07Nc1Wave22_2()
        u07Nc1Spec_2 = redim_u07Nc1Spec_2()
        u07Nc1Ampl_2 = redim_u07Nc1Ampl_2()
        u07Nc2WaveSpecAmpl_2 = redim_u07Nc2WaveSpecAmpl_2()
        u07Nc2WaveStrs_2 = redim_u07Nc2WaveStrs_2()
        u07Nc2WaveStrn_2 = redim_u07Nc2WaveStrn_2()
        u07Nc3Ampl_2 = redim_u07Nc3Ampl_2()
        u07Nc5Nc6_2 = redim_u07Nc5Nc6_2()
        u07Nc1Maxr1_2 = redim_u07Nc1Maxr1_2()
        u07Nc1Maxr2_2 = redim_u07Nc1Maxr2_2()
        u07Nc1Maxr22_2 = redim_u07Nc1Maxr22_2()
        u07Nc1Maxr23_2 = redim_u07Nc1Maxr23_2()
        u07NcMaxr1_2 = redim_u07NcMaxr1_2()
        u07NcMaxr2_2 = redim_u07NcMaxr2_2()
        u07NcMaxrStrs_2 = redim_u07NcMaxrStrs_2()
        u07NcMaxrStrn_2 = redim_u07NcMaxrStrn_2()
        u07NcMat_2 = redim_u07NcMat_2()

    End Sub

    ''' <summary>
    ''' Up and Down need at least two rows to reorder; Del and OK need at least one. Comparing an
    ''' Integer to Nothing tests for 0.
    ''' </summary>
    Private Sub SetButtonsEnable(ByVal count As Integer)
        ButtonUp.Enabled = True
        ButtonDown.Enabled = True
        ButtonDel.Enabled = True
        ButtonOK.Enabled = True

        If count <= 1 Then
            ButtonUp.Enabled = False
            ButtonDown.Enabled = False
        End If
        If count = Nothing Then
            ButtonDel.Enabled = False
            ButtonOK.Enabled = False
        End If

    End Sub

    Private Function ComboItem(ByVal index As Integer) As ComboBox
        ' Looks the combo up by the name ComboItem plus its number in the form's own Controls
        ' collection, so the combos must be direct children of the form; an unknown name returns
        ' Nothing.
        Return CType(Me.Controls("ComboItem" & index.ToString), ComboBox)
    End Function

    ''' <summary>
    ''' Column 0 of each array row becomes the value and column 1 the shown text; UBound reads the
    ''' first dimension. SelectedIndex -1 leaves nothing chosen, so the user must pick before the
    ''' cascade goes on.
    ''' </summary>
    Private Sub SetComboItem(ByRef cmb As ComboBox, ByVal rowArray(,) As String)
        Dim tbl As New DataTable
        Dim i As Integer
        Dim dr As DataRow

        tbl.Columns.Add("ID", GetType(String))
        tbl.Columns.Add("Item", GetType(String))
        For i = 0 To UBound(rowArray)
            dr = tbl.NewRow
            dr.Item("ID") = rowArray(i, 0)
            dr.Item("Item") = rowArray(i, 1)
            tbl.Rows.Add(dr)
        Next i

        cmb.DataSource = tbl
        cmb.DisplayMember = "Item"
        cmb.ValueMember = "ID"
        cmb.SelectedIndex = -1
        cmb.Enabled = True
    End Sub

    Private Sub ComboItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer = GetIndexFromControl(sender, "ComboItem")
        Dim newId As Integer

        ' IDs are cleared for every later level, 3 and 4 included, but combos 3 and 4 themselves
        ' are never unbound or disabled.
        For i As Integer = index + 1 To 6
            selectItemID(i) = Nothing
            If i = 3 OrElse i = 4 Then Continue For
            ComboItem(i).DataSource = Nothing
            ComboItem(i).Text = Nothing
            ComboItem(i).Enabled = False
        Next i

        ListItem.DataSource = Nothing

        Try
            ' When no row is selected the conversion throws and the error is swallowed, leaving
            ' selectItemID(index) as it was.
            selectItemID(index) = CInt(ComboItem(index).SelectedValue.ToString)
        Catch ex As Exception
        End Try

        ' Only a change on the focused combo, that is a user pick, moves the cascade on; changes
        ' raised by rebinding in code leave newId at 0.
        If ComboItem(index).Focused Then
            newId = NextComboItem(index, selectItemID, outData.solv_ver)
        End If

        If newId = 99 Then
            SetListItem(ListItem, selectItemID, outData)
        End If

    End Sub

    ''' <summary>
    ''' Fills the combo that follows cmbNo for the IDs in nc and returns its number, 99 when no
    ''' further level is needed, or 0 when nothing matched (levels 3 and 4). Example with ver 2:
    ''' picking 1 on combo 0 loads u07Nc1Wave2 into combo 1; picking 4 there loads combo 2; combo 2
    ''' leads to combo 5; since nc(1) is 4, combo 6 follows; a pick on combo 6 returns 99.
    ''' </summary>
    Private Function NextComboItem(ByVal cmbNo As Integer, ByRef nc() As Integer, ByVal ver As Integer) As Integer
        Dim COMBO_LAST As Integer = 99
        Dim cNo As Integer

        Select Case cmbNo
            Case 0
                Select Case nc(cmbNo)
                    Case 1
                        cNo = 1
                        Select Case ver
                            Case 1
                                Call SetComboItem(ComboItem(cNo), u07Nc1Wave1)
                            Case 2
                                Call SetComboItem(ComboItem(cNo), u07Nc1Wave2)
                            Case 22, 23
                                Call SetComboItem(ComboItem(cNo), u07Nc1Wave22)
                        End Select
                    Case 2
                        cNo = 1
                        Call SetComboItem(ComboItem(cNo), u07Nc1Spec)
                    Case 3
                        ' Item 3 skips combo 1, so 31 is written into level 1 by hand; level 5
                        ' lists 31 as needing combo 6, and SetListItemAMPL does not test nc(1).
                        nc(1) = 31
                        cNo = 2
                        Call SetComboItem(ComboItem(cNo), u07Nc2WaveSpecAmpl)
                    Case 4
                        'ComboItem2 NOT SELECTED 
                        cNo = 1
                        Select Case ver
                            Case 1
                                Call SetComboItem(ComboItem(cNo), u07Nc1Maxr1)
                            Case 2
                                Call SetComboItem(ComboItem(cNo), u07Nc1Maxr2)
                            Case 22
                                Call SetComboItem(ComboItem(cNo), u07Nc1Maxr22)
                            Case 23
                                Call SetComboItem(ComboItem(cNo), u07Nc1Maxr23)
                        End Select
                    Case 5
                        'ComboItem1 => NOT SELECTING
                        cNo = COMBO_LAST
                End Select

            Case 1
                Select Case nc(cmbNo)
                    Case 1 To 6, 11 To 13
                        cNo = 2
                        Call SetComboItem(ComboItem(cNo), u07Nc2WaveSpecAmpl)
                    Case 41, 42
                        cNo = 2
                        Call SetComboItem(ComboItem(cNo), u07Nc2WaveStrs)
                    Case 51
                        cNo = 2
                        Call SetComboItem(ComboItem(cNo), u07Nc2WaveStrn)
                    ' Any other level-1 ID skips combo 2 and goes straight to the layer combo 5.
                    Case Else
                        'ComboItem2 => NOT SELECTING
                        cNo = 5
                        Call SetComboItem(ComboItem(cNo), u07Nc5Nc6)
                End Select

            Case 2
                'ComboItem2 NOT SELECTING
                cNo = 5
                Call SetComboItem(ComboItem(cNo), u07Nc5Nc6)

            Case 3
                'ComboItem3 NOT SELECTING

            Case 4
                'ComboItem4 NOT SELECTING

            Case 5
                ' Only these level-1 IDs carry a second layer value, so only they get combo 6; 104
                ' and 204 match the maxr records that SetListItemMAXR tests with i2.
                Select Case nc(1)
                    Case 4, 5, 6, 31, 104, 204
                        cNo = 6
                        Call SetComboItem(ComboItem(cNo), u07Nc5Nc6)
                    Case Else
                        ' Zero here makes the later Math.Sign(.nc6) filters match only records
                        ' whose nc6 is 0.
                        nc(6) = Nothing
                        cNo = COMBO_LAST
                End Select
            Case 6
                'ComboItem6 => NOT SELECTING
                cNo = COMBO_LAST

        End Select
        Return cNo
    End Function

    Private Sub SetListItem(ByVal lst As ListBox, _
                            ByVal nc() As Integer, _
                            ByVal out As MS3Output)
        ' Level 0 picks the data set; the number is also passed on as the first part of every list
        ' key.
        Select Case nc(0)
            Case 1
                Call SetListItemWAVE(lst, nc, out.wave, nc(0))
            Case 2
                Call SetListItemSPEC(lst, nc, out.spec, nc(0))
            Case 3
                Call SetListItemAMPL(lst, nc, out.ampl, nc(0))
            Case 4
                Call SetListItemMAXR(lst, nc, out.maxr, out.solv_ver, nc(0))
            Case 5
                Call SetListItemMAT(lst, out.mat, nc(0))
        End Select
    End Sub

    Private Sub SetListItemWAVE(ByVal lst As ListBox, _
                                ByVal nc() As Integer, _
                                ByVal wave() As U07WaveSpecAmpl, _
                                ByVal nameNo As Integer)
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim s As String

        ' Element 0 is never listed; with only that element the list stays unbound, as the change
        ' handler left it.
        If wave.Length = 1 Then Exit Sub
        dt.Columns.Add("Index", GetType(String))
        dt.Columns.Add("Item", GetType(String))
        For i = 1 To UBound(wave)
            With wave(i)
                ' Example: with nc(5) = 1 a record with nc5 = 12 matches and shows 12 padded to
                ' width 3 in the strLay format; IDs 4, 5 and 6 also show the nc6 layer.
                If .nc1 = nc(1) AndAlso .nc2 = nc(2) _
                    AndAlso Math.Sign(.nc5) = nc(5) AndAlso Math.Sign(.nc6) = nc(6) Then
                    s = String.Format(My.Resources.strLay, Math.Abs(.nc5).ToString.PadLeft(3))
                    If .nc1 = 4 OrElse .nc1 = 5 OrElse .nc1 = 6 Then
                        s = s & Space(1) & "/" & Space(1) & String.Format(My.Resources.strLay, Math.Abs(.nc6).ToString.PadLeft(3))
                    End If

                    dr = dt.NewRow
                    ' Key of the form nameNo,i, e.g. 1,7 for wave record 7; ButtonOK passes these
                    ' keys on.
                    dr.Item("Index") = nameNo.ToString & "," & i.ToString
                    dr.Item("Item") = s
                    dt.Rows.Add(dr)
                End If
            End With
        Next
        lst.DataSource = dt
        lst.DisplayMember = "Item"
        lst.ValueMember = "Index"
    End Sub

    Private Sub SetListItemSPEC(ByVal lst As ListBox, _
                            ByVal nc() As Integer, _
                            ByVal spec() As U07WaveSpecAmpl, _
                            ByVal nameNo As Integer)
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim s As String
        If spec.Length = 1 Then Exit Sub
        dt.Columns.Add("Index", GetType(String))
        dt.Columns.Add("Item", GetType(String))
        For i = 1 To UBound(spec)
            With spec(i)
                ' Spec records are not filtered on nc6; the label adds the dump value after the
                ' layer.
                If .nc1 = nc(1) AndAlso .nc2 = nc(2) AndAlso Math.Sign(.nc5) = nc(5) Then
                    s = String.Format(My.Resources.strLay, Math.Abs(.nc5).ToString.PadLeft(3)) & " / " & .dump.ToString
                    dr = dt.NewRow
                    dr.Item("Index") = nameNo.ToString & "," & i.ToString
                    dr.Item("Item") = s
                    dt.Rows.Add(dr)
                End If
            End With
        Next
        lst.DataSource = dt
        lst.DisplayMember = "Item"
        lst.ValueMember = "Index"
    End Sub

    Private Sub SetListItemAMPL(ByVal lst As ListBox, _
                            ByVal nc() As Integer, _
                            ByVal ampl() As U07WaveSpecAmpl, _
                            ByVal nameNo As Integer)
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim s As String

        If ampl.Length = 1 Then Exit Sub
        dt.Columns.Add("Index", GetType(String))
        dt.Columns.Add("Item", GetType(String))
        For i = 1 To UBound(ampl)
            With ampl(i)
                ' Ampl records are filtered without nc1, because level 1 was skipped for this
                ' item.
                If .nc2 = nc(2) AndAlso Math.Sign(.nc5) = nc(5) AndAlso Math.Sign(.nc6) = nc(6) Then
                    s = String.Format(My.Resources.strLay, Math.Abs(.nc5).ToString.PadLeft(3)) _
                      & Space(1) & "/" & Space(1) _
                      & String.Format(My.Resources.strLay, Math.Abs(.nc6).ToString.PadLeft(3))
                    dr = dt.NewRow
                    dr.Item("Index") = nameNo.ToString & "," & i.ToString
                    dr.Item("Item") = s
                    dt.Rows.Add(dr)
                End If
            End With
        Next
        lst.DataSource = dt
        lst.DisplayMember = "Item"
        lst.ValueMember = "Index"
    End Sub

    Private Sub SetListItemMAXR(ByVal lst As ListBox, _
                            ByVal nc() As Integer, _
                            ByVal maxr() As U07Maxr, _
                            ByVal ver As Integer, _
                            ByVal nameNo As Integer)
        Dim dt As New DataTable, dr As DataRow
        Dim i As Integer, j As Integer
        Dim u07Nc(,) As String

        If maxr.Length = 1 Then Exit Sub
        dt.Columns.Add("Index", GetType(String))
        dt.Columns.Add("Item", GetType(String))
        For i = 1 To UBound(maxr)
            With maxr(i)
                ' Only the first record that passes is expanded into list rows, one per entry of
                ' the chosen name table.
                If .nc1 = nc(1) AndAlso Math.Sign(.i1(1)) = nc(5) Then
                    u07Nc = Nothing
                    Select Case .nc1
                        Case 101 To 104, 201 To 204, 214, 215
                            ' Only IDs ending in 4, such as 104 or 204 (204 Mod 100 = 4), are also
                            ' filtered on the sign of i2; a mismatch moves on to the next record.
                            If .nc1 Mod 100 = 4 AndAlso Math.Sign(.i2(1)) <> nc(6) Then Continue For
                            Select Case ver
                                Case 1
                                    u07Nc = u07NcMaxr1
                                Case Else
                                    u07Nc = u07NcMaxr2
                            End Select
                        Case 105, 106, 205 To 210
                            u07Nc = u07NcMaxrStrs
                        Case 113, 213
                            u07Nc = u07NcMaxrStrn
                    End Select
                    For j = 0 To UBound(u07Nc)
                        dr = dt.NewRow
                        ' Key of the form 4,i,code, where code comes from column 0 of the name
                        ' table.
                        dr.Item("Index") = nameNo.ToString & "," & i.ToString & "," & u07Nc(j, 0)
                        dr.Item("Item") = u07Nc(j, 1)
                        dt.Rows.Add(dr)
                    Next
                    Exit For
                End If
            End With
        Next
        lst.DataSource = dt
        lst.DisplayMember = "Item"
        lst.ValueMember = "Index"
    End Sub

    Private Sub SetListItemMAT(ByVal lst As ListBox, _
                               ByVal mat As U07Mat, _
                               ByVal nameNo As Integer)
        Dim dt As New DataTable, dr As DataRow
        Dim i As Integer

        ' An lrec of 0 leaves the list empty; otherwise every mat name row is listed whatever the
        ' combo IDs are.
        If mat.lrec = Nothing Then
            Exit Sub
        End If
        dt.Columns.Add("Index", GetType(String))
        dt.Columns.Add("Item", GetType(String))
        For i = 0 To UBound(u07NcMat)
            dr = dt.NewRow
            dr.Item("Index") = nameNo.ToString & "," & u07NcMat(i, 0)
            dr.Item("Item") = u07NcMat(i, 1)
            dt.Rows.Add(dr)
        Next
        lst.DataSource = dt
        lst.DisplayMember = "Item"
        lst.ValueMember = "Index"
    End Sub

    Private Sub ListItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListItem.SelectedIndexChanged
        ' Add is usable only while at least one list entry is selected.
        If ListItem.SelectedItems.Count = Nothing Then
            ButtonAdd.Enabled = False
        Else
            ButtonAdd.Enabled = True
        End If
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Dim i As Integer
        Dim d As Integer
        Dim lvi As ListViewItem
        Dim n As System.Windows.Forms.ListViewItem

        For i = 0 To ListItem.SelectedItems.Count - 1
            Dim st(8) As String
            For d = 0 To 6
                st(d) = ComboItem(d).Text
            Next
            ' Each selected entry is a row of the table bound in SetListItem*: field 1 is the
            ' label and field 0 the key.
            st(7) = ListItem.SelectedItems(i).Row.ItemArray(1)
            st(8) = ListItem.SelectedItems(i).Row.ItemArray(0)
            lvi = New ListViewItem(st)

            For Each n In ListSelectedItem.Items
                ' A key already in the last column of the selection list skips this entry, so
                ' repeated Adds create no duplicates.
                If n.SubItems(n.SubItems.Count - 1).Text = st(8) Then GoTo SkipAdd
            Next
            ListSelectedItem.Items.Add(lvi)
SkipAdd:
        Next
        SetButtonsEnable(ListSelectedItem.Items.Count)

    End Sub

    Private Sub ButtonDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDel.Click
        With ListSelectedItem
            If .SelectedItems.Count = Nothing Then Exit Sub

            ' Each removal shrinks SelectedItems, so item 0 is always the next selected row; the
            ' bound is read once, at the start.
            For i As Integer = 1 To .SelectedItems.Count
                .SelectedItems.Item(0).Remove()
            Next
            SetButtonsEnable(ListSelectedItem.Items.Count)
        End With
    End Sub

    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        With ListSelectedItem
            If .SelectedItems.Count = Nothing Then Exit Sub

            ' Selected rows are walked from the top; a selected row already at index 0 stops the
            ' whole move.
            For i As Integer = 0 To .SelectedItems.Count - 1
                If .SelectedItems.Item(i).Index = 0 Then
                    Exit Sub
                End If

                Dim index As Integer = .SelectedItems.Item(i).Index - 1
                Dim item As System.Windows.Forms.ListViewItem = _
                    .SelectedItems.Item(i)
                .Items.Remove(item)
                .Items.Insert(index, item)
            Next
        End With
    End Sub

    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        With ListSelectedItem
            If .SelectedItems.Count = Nothing Then Exit Sub

            ' Walked from the bottom so each row moves into the place the row below it leaves; a
            ' selected row already last stops the move.
            For i As Integer = .SelectedItems.Count - 1 To 0 Step -1
                If .SelectedItems.Item(i).Index = .Items.Count - 1 Then
                    Exit Sub
                End If

                Dim index As Integer = .SelectedItems.Item(i).Index + 1
                Dim item As System.Windows.Forms.ListViewItem = _
                    .SelectedItems.Item(i)
                .Items.Remove(item)
                .Items.Insert(index, item)
            Next
        End With
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If ListSelectedItem.Items.Count = Nothing Then Exit Sub
        Dim cnt As Integer = ListSelectedItem.Items.Count
        ' An upper bound of cnt - 1 gives exactly one slot per row, filled in the list's current
        ' order.
        ReDim DialogOutChart.selectedItems(cnt - 1)

        For i As Integer = 0 To cnt - 1
            ' The last column holds the key, so the chart dialog receives keys such as 1,7, not
            ' the labels.
            DialogOutChart.selectedItems(i) = _
                ListSelectedItem.Items.Item(i).SubItems(ListSelectedItem.Columns.Count - 1).Text

        Next

        ' ShowDialog blocks until the chart dialog closes; only then is the main form brought back
        ' and the end message shown.
        DialogOutChart.ShowDialog()
        MS3DMain.TopLevel = True
        ShowInfoMessageBox(My.Resources.msgEndChart)
    End Sub


    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
