' Edits options 16/21 as a grid of check boxes. The grid has one row per layer from 1 to ML−1 and
' two columns, for LLGS values 0 and 1. On load the grid is built, filled from slots 2 and 4 of
' inputData.op16op21, and set as the shared edit-menu target. OK rebuilds slots 1–4 from the grid,
' records option 16 and flags the main form as edited; Cancel closes without writing anything.
' Slots 1 and 3 list every layer for their column, while slots 2 and 4 list only the checked
' layers.
Imports microSHAKE_3D.DefinitionInputData

Public Class InputDataOp16Op21

    ''' <summary>
    ''' Entry 0 labels the top-left header cell; entries 1 and 2 label the LLGS 0 and LLGS 1
    ''' columns.
    ''' </summary>
    Dim dataHeader As String() = {My.Resources.op16_LLL, _
                                  My.Resources.op16_LLGS_0, _
                                  My.Resources.op16_LLGS_1}
    ''' <summary>
    ''' Widths pair with dataHeader by index: 0 is the row-header width, 1 and 2 are the column
    ''' widths.
    ''' </summary>
    Dim dataWidth As Integer() = {60, 80, 80}
    ''' <summary>
    ''' Read when the form instance is created; VB names are case-insensitive, so the later uses of
    ''' ML refer to this field.
    ''' </summary>
    Dim ml As Integer = CInt(inputData.op02.ML)

    Private Sub InputDataOp16_Load(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles Me.Load
        Me.Text = My.Resources.frmTextOp05to19 & My.Resources.frmTextOp16Op21

        InitializeOp16DataGrid(Me.DataOp16, ML)
        ' The edit menu's target grid, dgvc, is reassigned here, on cell edit and on Ctrl/Delete,
        ' so menu actions apply to this grid.
        Me.DataOp16.ContextMenuStrip = My.Forms.MS3DMain.DGVEditMenu
        EditDataGridView.dgvc = Me.DataOp16
        For i As Integer = 1 To UBound(inputData.op16op21)
            If inputData.op16op21(i).MAXDAT <> 0 Then
                Exit For
            End If
        Next
        ShowDataOp16(Me.DataOp16, inputData.op16op21)
        Me.ButtonOK.Select()
    End Sub

    Private Sub DataOp16_CellBeginEdit(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) _
                                       Handles DataOp16.CellBeginEdit


        EditDataGridView.dgvc = Me.DataOp16

    End Sub

    Private Sub DataOp16_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) _
                                Handles DataOp16.KeyDown
        Select Case e.KeyCode
            Case Keys.ControlKey, Keys.Delete
                EditDataGridView.dgvc = Me.DataOp16
        End Select
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        ClearDataGridView(Me.DataOp16)
    End Sub

    Private Sub ButtonDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDefault.Click
        SetDefaultDataOp16(Me.DataOp16, inputData.op16op21)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                           Handles ButtonOK.Click

        SetDataOp16(inputData.op16op21, Me.DataOp16, ML)

        AddOptionNo(setOption, opNo16)

        My.Forms.MS3DMain.isEdited = True
        My.Forms.MS3DMain.SetFormMSMainText(My.Forms.MS3DMain.isEdited)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub InitializeOp16DataGrid(ByRef dgv As DataGridView, _
                                       ByVal ML As Integer)
        ClearDataGridView(dgv)

        Dim columnLLGS0 As New DataGridViewCheckBoxColumn
        With columnLLGS0
            .HeaderText = dataHeader(1)
            .Name = "LLGS0"
        End With : dgv.Columns.Add(columnLLGS0)
        Dim columnLLGS1 As New DataGridViewCheckBoxColumn
        With columnLLGS1
            .HeaderText = dataHeader(2)
            .Name = "LLGS1"
        End With : dgv.Columns.Add(columnLLGS1)
        With dgv
            With .TopLeftHeaderCell
                .Value = dataHeader(0)
                .Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            For i As Integer = 0 To .ColumnCount - 1
                With .Columns(i)
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Offset by one because dataWidth(0) belongs to the row headers.
                    .Width = dataWidth(i + 1)
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Next

            ' Row r (zero-based) stands for layer r+1. For example, ML = 4 gives three rows
            ' labelled 1, 2 and 3.
            .RowCount = ML - 1
            .RowHeadersWidth = dataWidth(0)
            For i As Integer = 1 To .RowCount
                .Rows(i - 1).HeaderCell.Value = i.ToString
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next

        End With

    End Sub

    Private Sub ShowDataOp16(ByRef dgv As DataGridView, _
                 ByVal op16 As DefinitionInputData.Option1621())
        For i As Integer = 1 To 2
            ' Only the checked-layer slots 2 and 4 are read; the all-layers slots 1 and 3 are not
            ' displayed.
            With op16(i * 2)
                If CInt(.MAXDAT) <> 0 Then
                    For m As Integer = 1 To .MAXDAT
                        If m > .MAXDAT Then
                            Exit For
                        End If
                        ' The stored LLGS value is the column index and LLL−1 is the row. For
                        ' example, LLGS "1" with LLL "2" checks column 1, row 1.
                        dgv(CByte(.LLGS(m)), CInt(.LLL(m)) - 1).Value = True
                    Next
                    If i = dgv.ColumnCount Then
                        Exit For
                    End If
                End If
            End With
        Next
    End Sub

    Private Sub SetDefaultDataOp16(ByRef dgv As DataGridView, _
                                   ByVal op16 As DefinitionInputData.Option1621())

        For i As Integer = 0 To dgv.ColumnCount - 1
            For j As Integer = 0 To dgv.RowCount - 1
                ' Checks every cell, meaning every layer is selected in both columns; nothing is
                ' written to op16 until OK.
                dgv(i, j).Value = True
            Next
        Next

    End Sub

    Private Sub SetDataOp16(ByRef op16 As DefinitionInputData.Option1621(), _
                            ByVal dgv As DataGridView, _
                            ByVal ML As Integer)
        For i As Integer = 1 To 4
            ' Slots 1–4 are assigned from slot 0 before the counters are incremented below.
            op16(i) = op16(0)
        Next

        For i As Integer = 0 To 1
            For j As Integer = 1 To ML - 1
                ' For column i, slot 2i+1 gets every layer with KEYMAX 1. With ML = 4 and i = 1,
                ' slot 3 ends with three entries: LLL 1, 2, 3, each with LLGS "1".
                With op16(i * 2 + 1)
                    .MAXDAT = .MAXDAT + 1
                    .KEYMAX = 1
                    .RedimPreserve()
                    .LLL(CInt(.MAXDAT)) = j.ToString
                    .LLGS(CInt(.MAXDAT)) = i.ToString
                    ' An unchecked cell skips the block below, so slot 2i+2 only collects checked
                    ' layers. For example, if only layer 2 is checked in column 1, slot 4 gains
                    ' one entry.
                    If dgv(i, j - 1).Value = False Then Continue For
                End With
                With op16((i + 1) * 2)
                    .MAXDAT = .MAXDAT + 1
                    .RedimPreserve()
                    .LLL(CInt(.MAXDAT)) = j.ToString
                    .LLGS(CInt(.MAXDAT)) = i.ToString
                End With
            Next
        Next

    End Sub

End Class
