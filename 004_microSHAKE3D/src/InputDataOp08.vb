' Edits a working copy of inputData.op08: a list of numbered curves, each with an ID, up to
' MaxCurveDataNum grid rows of X, Y1 and Y2 values, and interpolation and extrapolation codes
' chosen from two combo boxes. Load copies the stored option into editedOp08. Selecting a list row
' loads that curve into the grid and combos, and Set writes them back into the same curve. OK
' stores the title, copies editedOp08 back into inputData and flags the main form as edited;
' Cancel closes without copying. Curves are 1-based in editedOp08.Curve while list rows are
' 0-based, and each row's padded number text is what locates its curve.
Imports microSHAKE_3D.DefinitionInputData
Imports System.Windows.Forms

Public Class InputDataOp08

	''' <summary>
	''' Element 0 is the grid's row-header width and elements 1 to 3 are the three data column
	''' widths; dataWidthEN replaces the column widths when the UI language is not Japanese.
	''' </summary>
	Private dataWidth() As Integer = {50, 90, 90, 90}
	Private dataWidthEN() As Integer = {50, 118, 118, 118}
	''' <summary>
	''' Curve numbers in the list's first column are left-padded to this many characters.
	''' </summary>
	Private Const cvNoLen As Integer = 5
	Private Const cvDataColLen As Integer = 7
	''' <summary>
	''' Working copy edited by this form; inputData.op08 is changed only when OK copies this back.
	''' </summary>
	Private editedOp08 As Option08

	Private Sub InputDataOp08_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Text = My.Resources.Resources.frmTextOp08

		InitializeCurveListView()
		InitializeCurveDataGrid()
		ButtonDelCurve.Enabled = False
		ButtonSetCurve.Enabled = False
		ButtonShowCurve.Enabled = False

		' Points the shared grid-edit target at this grid so the main form's edit context menu
		' acts on it.
		Me.DataCurve.ContextMenuStrip = MS3DMain.DGVEditMenu
		EditDataGridView.dgvc = Me.DataCurve

		ComboINTERP.Items.Clear()
		ComboINTERP.Items.AddRange(op08_ip_item)
		ComboMEXTR.Items.Clear()

		' With no stored curves the form returns here before making a working copy, so editedOp08
		' stays unset.
		If inputData.op08.NSOILT = 0 Then
			Return
		End If

		editedOp08 = CopyDataOp08(inputData.op08)
		ShowListOp08(editedOp08)

		Me.ButtonOK.Select()

	End Sub

	Private Sub ListCurve_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListCurve.SelectedIndexChanged
		EditDataGridView.ClearDataGridView(Me.DataCurve)
		Me.TextID.Text = Nothing
		' Setting -1 fires ComboINTERP_SelectedIndexChanged, which also empties ComboMEXTR.
		Me.ComboINTERP.SelectedIndex = -1
		Me.ComboMEXTR.Items.Clear()

		If Me.ListCurve.SelectedItems.Count = 0 Then
			Me.ButtonDelCurve.Enabled = False
			Me.ButtonSetCurve.Enabled = False
			Me.ButtonShowCurve.Enabled = False
			Me.ComboINTERP.Enabled = False
			Me.ComboMEXTR.Enabled = False
			Return
		End If

		Me.ComboINTERP.Enabled = True
		Me.ComboMEXTR.Enabled = True
		' ShowDataOp08 changes TextID, whose handler disables Show, so Show is re-enabled only
		' after this call.
		ShowDataOp08(editedOp08)
		Me.ButtonDelCurve.Enabled = True
		Me.ButtonSetCurve.Enabled = True
		Me.ButtonShowCurve.Enabled = True
	End Sub

	Private Sub ButtonAddCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddCurve.Click
		Dim inputName As String = InputBox(My.Resources.Resources.msgCvName, My.Application.Info.Title)

		' InputBox returns an empty string on Cancel, and VB compares an empty string as equal to
		' Nothing, so Cancel and blank input both add nothing.
		If inputName = Nothing Then
			Return
		End If

		With editedOp08
			.NSOILT += 1
			.RedimPreserve()
			With .Curve(.NSOILT)
				.ID1 = inputName
				.ID2 = .ID1
			End With
			Call AddCurveListItem(editedOp08.NSOILT, inputName)

			' The new curve is number NSOILT, so its list row is index NSOILT - 1; selecting it
			' loads the empty curve into the grid.
			Me.ListCurve.Items(CInt(.NSOILT) - 1).Selected = True
			Me.ListCurve.Select()
			' Removing before adding keeps repeated adds from attaching the Click handler more
			' than once.
			RemoveHandler ListCurve.Click, AddressOf ListCurve_SelectedIndexChanged
			AddHandler ListCurve.Click, AddressOf ListCurve_SelectedIndexChanged
		End With

		Me.ButtonShowCurve.Enabled = False
	End Sub

	Private Sub ButtonDelCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelCurve.Click
		If Me.ListCurve.SelectedItems.Count = 0 Then Return

		With editedOp08
			Dim selectedCvNo As Integer = Int(Me.ListCurve.SelectedItems(0).SubItems(0).Text)
			Dim headNo As Integer = selectedCvNo
			' Each later curve moves down one slot, and list row i, which holds curve i + 1, is
			' renumbered to i. Deleting curve 2 of 4 copies Curve(3) into 2 and Curve(4) into 3,
			' relabels rows 2 and 3 as 2 and 3, then trims to 3 curves.
			For i As Integer = headNo To CInt(.NSOILT) - 1
				.Curve(i) = .Curve(i + 1)
				Me.ListCurve.Items(i).SubItems(0).Text = i.ToString.PadLeft(cvNoLen)
			Next

			.NSOILT -= 1
			.RedimPreserve()
			Me.ListCurve.SelectedItems(0).Remove()
		End With

	End Sub

	Private Sub TextID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextID.TextChanged
		' The chart shows stored data, so Show stays off until Set writes the edited ID and grid
		' back.
		Me.ButtonShowCurve.Enabled = False
	End Sub

	Private Sub ComboINTERP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboINTERP.SelectedIndexChanged
		Dim selectedIndexIP As Integer = Me.ComboINTERP.SelectedIndex

		Me.ComboMEXTR.Items.Clear()
		If selectedIndexIP < 0 Then Return

		' op08_ip_ep_corresp marks which extrapolation items are allowed for the selected
		' interpolation index; only those are offered in ComboMEXTR.
		For i As Integer = 0 To op08_ep_item.Length - 1
			If op08_ip_ep_corresp(selectedIndexIP, i) Then
				Me.ComboMEXTR.Items.Add(op08_ep_item(i))
			End If
		Next
	End Sub

	Private Sub ComboMEXTR_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMEXTR.SelectedValueChanged

	End Sub

	Private Sub ButtonSetCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetCurve.Click
		If Me.ListCurve.SelectedItems.Count = 0 Then Return

		Me.ListCurve.SelectedItems(0).SubItems(1).Text = Me.TextID.Text.Trim
		SetDataOp08(editedOp08)
		Me.ButtonShowCurve.Enabled = True
	End Sub

	Private Sub ButtonShowCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowCurve.Click
		With DialogCurveChart
			' List row index is 0-based while Curve is 1-based, hence the + 1.
			.curveData = editedOp08.Curve(Me.ListCurve.SelectedItems(0).Index + 1)
			.ShowDialog(Me)
		End With
	End Sub

	Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
		' Applies the grid of the selected curve first; with no selection this step is skipped and
		' only the title and earlier Sets are kept.
		ButtonSetCurve_Click(sender, e)
		SetDataOp08DTITLE(editedOp08)
		' A fresh copy is stored so later edits in a new session do not reach inputData through
		' shared arrays.
		inputData.op08 = CopyDataOp08(editedOp08)
		Call AddOptionNo(setOption, opNo08)
		MS3DMain.isEdited = True
		MS3DMain.SetFormMSMainText(MS3DMain.isEdited)
		Me.Close()
	End Sub

	Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
		Me.Close()
	End Sub

	Private Sub InitializeCurveListView()
		With ListCurve

			If 0 < .Items.Count Then
				.Clear()
			End If

			With .Columns(0)
				.Width = 40
				.TextAlign = HorizontalAlignment.Right
			End With

			With .Columns(1)
				.Width = 150
			End With

		End With
	End Sub

	Private Sub AddCurveListItem(ByVal index As Integer, ByVal str As String)
		Dim itemTexts() As String = {index.ToString.PadLeft(cvNoLen), str}
		Me.ListCurve.Items.Add(New ListViewItem(itemTexts))
	End Sub

	Private Sub InitializeCurveDataGrid()
		EditDataGridView.ClearDataGridView(DataCurve)

		With DataCurve
			.ColumnCount = 3

			' Columns are 0-based, but widths are read from index i because element 0 of each
			' width array belongs to the row header.
			For i As Integer = 1 To .ColumnCount
				With .Columns(i - 1)

					.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

					Select Case MS3DMain.selLang.Substring(0, 2)
						Case "ja"
							.Width = dataWidth(i)
						Case Else
							.Width = dataWidthEN(i)
					End Select

					.SortMode = DataGridViewColumnSortMode.NotSortable

				End With
			Next

			.RowCount = MaxCurveDataNum
			.RowHeadersWidth = dataWidth(0)

			For i As Integer = 1 To .RowCount
				.Rows(i - 1).HeaderCell.Value = i.ToString
				.Rows(i - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
			Next

			.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

		End With
	End Sub

	Private Sub DataCurve_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataCurve.CellBeginEdit
		EditDataGridView.dgvc = DataCurve
	End Sub

	Private Sub DataCurve_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataCurve.KeyDown
		Select Case e.KeyCode
			Case Keys.ControlKey, Keys.Delete
				EditDataGridView.dgvc = DataCurve
		End Select
	End Sub

	''' <summary>
	''' The X and Y arrays are cloned, so changes to the copy do not touch the original's arrays.
	''' RedimPreserve runs after NSOILT is set so that Curve(1) to Curve(NSOILT) can be filled.
	''' </summary>
	Private Function CopyDataOp08(ByVal originalOp08 As Option08) As Option08
		Dim copiedOp08 As New Option08
		With copiedOp08
			.NSOILT = originalOp08.NSOILT
			.DTITLE = originalOp08.DTITLE
			.RedimPreserve()

			For i As Integer = 1 To originalOp08.NSOILT

				With .Curve(i)
					.NV1 = originalOp08.Curve(i).NV1
					.ID1 = originalOp08.Curve(i).ID1
					.X1 = originalOp08.Curve(i).X1.Clone
					.Y1 = originalOp08.Curve(i).Y1.Clone
					.NV2 = originalOp08.Curve(i).NV2
					.ID2 = originalOp08.Curve(i).ID2
					.X2 = originalOp08.Curve(i).X2.Clone
					.Y2 = originalOp08.Curve(i).Y2.Clone
					.INTERP = originalOp08.Curve(i).INTERP
					.MEXTR = originalOp08.Curve(i).MEXTR
				End With

			Next
		End With

		Return copiedOp08
	End Function

	Private Sub ShowListOp08(ByVal op08 As Option08)
		With op08
			TextDTITLE.Text = op08.DTITLE

			For i As Integer = 1 To CInt(op08.NSOILT)
				AddCurveListItem(i, .Curve(i).ID1)
			Next i

		End With
	End Sub

	Private Sub ShowDataOp08(ByVal op08 As Option08)
		If Me.ListCurve.SelectedItems.Count = 0 Then Return

		' The padded number text is converted back to the 1-based curve number.
		Dim selectedCvNo As Integer = Int(Me.ListCurve.SelectedItems(0).SubItems(0).Text)

		With op08.Curve(selectedCvNo)

			Me.TextID.Text = .ID1

			For j As Integer = 1 To CInt(.NV1)
				Me.DataCurve.Item(0, j - 1).Value = .X1(j)
				Me.DataCurve.Item(1, j - 1).Value = .Y1(j)
				Me.DataCurve.Item(2, j - 1).Value = .Y2(j)
			Next

			' Selects the item whose leading number equals INTERP and falls back to item 0 if none
			' matches. Because this selection refills ComboMEXTR, the INTERP combo must be set
			' before the MEXTR search below.
			For i As Integer = 0 To Me.ComboINTERP.Items.Count - 1
				If GetIP_EPNumber(Me.ComboINTERP.Items(i).ToString) = CByte(.INTERP) Then
					Me.ComboINTERP.SelectedIndex = i
					Exit For
				Else
					Me.ComboINTERP.SelectedIndex = 0
				End If
			Next

			For i As Integer = 0 To Me.ComboMEXTR.Items.Count - 1
				If GetIP_EPNumber(Me.ComboMEXTR.Items(i).ToString) = CByte(.MEXTR) Then
					Me.ComboMEXTR.SelectedIndex = i
					Exit For
				Else
					Me.ComboMEXTR.SelectedIndex = 0
				End If
			Next
		End With
	End Sub

	Private Sub SetDataOp08(ByRef op08 As Option08)
		' The first list column holds the 1-based curve number, which is used as the Curve index.
		Dim selectedCvNo As Integer = Int(Me.ListCurve.SelectedItems(0).SubItems(0).Text)
		Dim lastDataNo As Integer

		With op08.Curve(selectedCvNo)
			.ID1 = Me.TextID.Text.Trim
			.ID2 = .ID1
			' NV1 starts at the maximum so a grid filled in every row keeps that count when the
			' loop ends without finding a blank.
			.NV1 = MaxCurveDataNum.ToString
			.NV2 = .NV1
			.Initialize()

			lastDataNo = 1
			' Rows are read top-down until the first empty X cell, and NV1 becomes the number of
			' rows before it. With X in rows 1 to 3 and row 4 blank, lastDataNo reaches 4 and NV1
			' becomes "3".
			Do
				If Me.DataCurve.Item(0, lastDataNo - 1).Value = Nothing Then
					.NV1 = (lastDataNo - 1).ToString
					.NV2 = .NV1
					.RedimPreserve()
					Exit Do
				Else
					.X1(lastDataNo) = Me.DataCurve.Item(0, lastDataNo - 1).Value.ToString
					.Y1(lastDataNo) = Me.DataCurve.Item(1, lastDataNo - 1).Value.ToString
					.Y2(lastDataNo) = Me.DataCurve.Item(2, lastDataNo - 1).Value.ToString
				End If
				lastDataNo += 1
			Loop Until lastDataNo > MaxCurveDataNum

			.X2 = .X1
			' ComboINTERP must have a selection here, because SelectedItem is read without a
			' Nothing check.
			.INTERP = GetIP_EPNumber(Me.ComboINTERP.SelectedItem.ToString).ToString

			' An empty ComboMEXTR selection is stored as an empty MEXTR string.
			Select Case Me.ComboMEXTR.SelectedItem
				Case Nothing
					.MEXTR = ""
				Case Else
					.MEXTR = GetIP_EPNumber(Me.ComboMEXTR.SelectedItem.ToString).ToString
			End Select

		End With

	End Sub

	Private Sub SetDataOp08DTITLE(ByRef op08 As Option08)
		op08.DTITLE = TextDTITLE.Text.Trim
	End Sub

	''' <summary>
	''' Returns the number before the first colon of a combo item's text, so "2:…" gives 2; item
	''' texts are expected to start with a number followed by a colon.
	''' </summary>
	Friend Function GetIP_EPNumber(ByVal str As String) As Byte
		Dim i As Integer = InStr(str, ":")
		Return CByte(str.Substring(0, i - 1))
	End Function

End Class
