''' <summary>
''' Edits the option 15 table in a grid with two rows per layer: the first row of each pair maps to
''' LOTP 0 and the second to LOTP 1. On load the grid is sized from the layer count ML in
''' inputData.op02, and the records in inputData.op15 are placed on their rows. On OK the grid is
''' converted back into a fresh inputData.op15 array, the option number is registered, and the main
''' form is marked as edited. A record is written for every row whose LIN cell is filled. A row with
''' both LINT boxes checked becomes two records.
''' </summary>
Public Class InputDataOp15
    'クラスプロパティ宣言部
    Private colHeader() As String = {My.Resources.op15_LOUT1 & vbNewLine & My.Resources.op15_LOUT2, My.Resources.op15_LIN1 & vbNewLine & My.Resources.op15_LIN2, My.Resources.op15_LINT & vbNewLine & My.Resources.op15_LINT_0, My.Resources.op15_LINT & vbNewLine & My.Resources.op15_LINT_1, My.Resources.op15_KP1 & vbNewLine & My.Resources.op15_KP2, My.Resources.op15_DFA1 & vbNewLine & My.Resources.op15_DFA2, My.Resources.op15_IDAMP}
    Private rowHeader() As String = {" /  2E", " E+F"}
    Private colWidth() As Integer
    Private colHeaderHeight As Integer = 40
    ''' <summary>
    ''' Read once when the form is created; the grid always has twice this many rows.
    ''' </summary>
    Private mlCount As Integer = CInt(inputData.op02.ML)

    Private Sub InputDataOp15_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.frmTextOp05to19 & My.Resources.frmTextOp15
        '言語データ（日本語？）の取得
        Select Case MS3DMain.selLang.Substring(0, 2)
            Case "ja"
                ' Index 0 is the row header width; indexes 1 to 6 are the widths of the data
                ' columns.
                colWidth = New Integer() {90, 50, 50, 50, 60, 80, 149}
            Case Else
                colWidth = New Integer() {90, 70, 70, 70, 60, 80, 149}
        End Select
        InitializeOp15DataGrid(Me.DataOp15, mlCount)
        ' Points the shared edit helper at this grid so the shared context menu acts on it.
        Me.DataOp15.ContextMenuStrip = MS3DMain.DGVEditMenu
        EditDataGridView.dgvc = Me.DataOp15

        If inputData.op15.Length = 1 Then
        End If
        ' Fills the grid only after it has been sized, because records are placed by row index.
        ShowDataOp15(Me.DataOp15, inputData.op15)

        Me.ButtonOK.Select()
    End Sub

    Private Sub DataOp15_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataOp15.CellBeginEdit
        EditDataGridView.dgvc = Me.DataOp15
    End Sub

    Private Sub DataOp15_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataOp15.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete, Keys.ControlKey
                EditDataGridView.dgvc = Me.DataOp15
        End Select
    End Sub

    Private Sub ButtonClear_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClear.Click
        Call ClearDataGridView(Me.DataOp15)
    End Sub

    Private Sub ButtonDefault_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDefault.Click
        SetDefaultDataOp15(Me.DataOp15, inputData.op15, mlCount)
    End Sub

    Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click
        ' Rebuilds inputData.op15 entirely from the grid before option 15 is registered as set.
        SetDataOp15(inputData.op15, Me.DataOp15, mlCount)
        AddOptionNo(setOption, opNo15)
        MS3DMain.isEdited = True
        MS3DMain.SetFormMSMainText(MS3DMain.isEdited)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ' LINT 0/1 に対応する列名を返す（引数は0/1に限る）
    Private Function ColLINT(index As Integer) As String
        Return "ColLINT" & index.ToString
    End Function

    ' OP15--に対応する DataOp15を初期化する
    Private Sub InitializeOp15DataGrid(ByRef dgv As DataGridView,
                                       ByVal ML As Integer)
        Dim row As Integer
        Dim col As Integer
        ClearDataGridView(Me.DataOp15)

        With dgv
            ' colHeader(0) is shown in the top-left header cell, so there is one data column fewer
            ' than there are header strings.
            .ColumnCount = colHeader.Length - 1
            ' ヘッダー表示
            Select Case MS3DMain.selLang.Substring(0, 2)
                Case "ja"
                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                    .ColumnHeadersHeight = colHeaderHeight
                Case Else
                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            End Select
            With .TopLeftHeaderCell
                .Value = colHeader(0)
                .Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            For col = 1 To .ColumnCount
                With .Columns(col - 1)
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .HeaderText = colHeader(col)
                    .Width = colWidth(col)
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Next
            ' 行数=ML*2
            .RowCount = ML * 2
            ' 行ヘッダー幅設定
            .RowHeadersWidth = colWidth(0)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' 行ヘッダー
            For row = 1 To .RowCount
                ' Odd 1-based rows carry the layer number. For example, row 5 gives 5\2+1 = 3, so
                ' its header reads "  3 /  2E". The even row under it shows only the E+F label.
                Select Case (row Mod 2)
                    Case 1
                        .Rows(row - 1).HeaderCell.Value = (row \ 2 + 1).ToString.PadLeft(3) & rowHeader(0)
                    Case 0
                        .Rows(row - 1).HeaderCell.Value = Space(3) & rowHeader(1)
                End Select
            Next
            ' 列属性
            .Columns("ColLIN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' KP is kept in the grid but hidden; on save it is replaced by DefKP.
            .Columns("ColKP").Visible = False
            .Columns("ColDFA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End With

    End Sub

    ' OP15--を読み込む
    Private Sub ShowDataOp15(ByRef dgv As DataGridView,
                            ByVal op15() As Option15)
        Dim nowRecord As Integer
        Dim rowIndex As Integer
        ' Index 0 is skipped, matching the empty slot left by SetDataOp15.
        For nowRecord = 1 To op15.Length - 1
            With op15(nowRecord)
                Select Case CByte(.LOTP)
                    Case 0
                        ' For LOUT 3, LOTP 0 maps to row index 4 and LOTP 1 maps to row index 5.
                        rowIndex = (CInt(.LOUT) - 1) * 2
                    Case 1
                        rowIndex = CInt(.LOUT) * 2 - 1
                End Select

                ' Records whose layer is beyond the current ML are not shown.
                If dgv.RowCount - 1 >= rowIndex Then
                    dgv.Item("ColLIN", rowIndex).Value = .LIN
                    ' Only the box for this record's LINT is checked. When a row was saved with
                    ' both boxes checked, its two records restore both checks.
                    dgv.Item(ColLINT(CByte(.LINT)), rowIndex).Value = True
                    dgv.Item("ColKP", rowIndex).Value = .KP
                    dgv.Item("ColDFA", rowIndex).Value = .DFA
                    dgv.Item("ColIDAMP", rowIndex).Value = .IDAMP
                End If
            End With
        Next
    End Sub

    ' OP15の初期化
    Private Sub SetDefaultDataOp15(ByRef dgv As DataGridView,
                                   ByVal Op15() As Option15,
                                   ByVal ML As Integer)

        Dim row As Integer
        Dim rowIndex As Integer

        ' 現在のデータの消去
        ClearDataGridView(Me.DataOp15)

        ' Defaults fill only the odd-index (E+F) rows, which are the LOTP 1 rows. The "/ 2E" rows
        ' are left empty, so they produce no records on save.
        For row = 1 To ML
            rowIndex = row * 2 - 1
            dgv.Item("ColLIN", rowIndex).Value = ML
            dgv.Item("ColLINT0", rowIndex).Value = True
            dgv.Item("ColLINT1", rowIndex).Value = False
            dgv.Item("ColKP", rowIndex).Value = True
            dgv.Item("ColDFA", rowIndex).Value = DefDFA
        Next
    End Sub

    ' OP15のデータを書き込む
    Private Sub SetDataOp15(ByRef Op15() As Option15,
                          ByVal dgv As DataGridView,
                          ByVal ML As Integer)
        ' Starts over with only the unused slot 0, so earlier records are discarded.
        ReDim Op15(0)
        Dim kindOfLOUT As Integer
        ' All LOTP 0 records for layers 1 to ML are written first, then all LOTP 1 records.
        For kindOfLOUT = 0 To 1

            Dim row As Integer
            For row = 1 To ML

                Dim rowIndex(1) As Integer
                rowIndex(0) = (row - 1) * 2
                rowIndex(1) = row * 2 - 1

                With dgv
                    ' A row whose LIN cell is empty produces no record, whatever is in its other
                    ' cells.
                    If .Item("ColLIN", rowIndex(kindOfLOUT)).Value = Nothing Then

                    Else
                        ' Appends a slot for this row. The code below may add a second slot or
                        ' remove this one, depending on the LINT boxes.
                        ReDim Preserve Op15(Op15.Length)
                        With Op15(Op15.Length - 1)
                            .LIN = dgv.Item("ColLIN", rowIndex(kindOfLOUT)).Value
                            .LOUT = row.ToString
                            .LOTP = kindOfLOUT.ToString
                            .KP = DefKP.ToString
                            .DFA = dgv.Item("ColDFA", rowIndex(kindOfLOUT)).Value
                            ' IDAMP is stored trimmed of surrounding spaces.
                            .IDAMP = Trim(dgv.Item("ColIDAMP", rowIndex(kindOfLOUT)).Value)

                            Select Case dgv.Item("ColLINT0", rowIndex(kindOfLOUT)).Value
                                '1. LINT0=True
                                Case True
                                    .LINT = CByte(0).ToString
                                    Select Case dgv.Item("ColLINT1", rowIndex(kindOfLOUT)).Value
                                        Case True
                                            ' LINT0/1の場合，ここでコピーを作成
                                            ReDim Preserve Op15(Op15.Length)
                                            ' With both boxes checked, a second record equal to
                                            ' the first is appended and given LINT 1. So one grid
                                            ' row yields two records that differ only in LINT.
                                            Op15(Op15.Length - 1) = Op15(Op15.Length - 2)
                                            Op15(Op15.Length - 1).LINT = CByte(1).ToString
                                        Case False
                                    End Select

                                '2. LINT0=False
                                Case False
                                    Select Case dgv.Item("ColLINT1", rowIndex(kindOfLOUT)).Value
                                        Case True
                                            .LINT = CByte(1).ToString
                                        Case False
                                            ' Neither LINT box is checked, so the slot just
                                            ' appended is dropped again and the row writes no
                                            ' record.
                                            ReDim Preserve Op15(Op15.Length - 2)
                                    End Select
                            End Select
                        End With
                    End If
                End With
            Next
        Next
    End Sub

End Class
