''' <summary>
''' Context-menu helpers that clear, cut, copy, delete, paste and select DataGridView cells. Copy
''' puts the selection on the clipboard without header text. Paste reads tab-separated lines and
''' writes them from the first selected cell, shortening values longer than the column's maximum
''' input length. Errors are swallowed, so a failing action can leave the grid partly changed.
''' </summary>
Module EditDataGridView

    Friend dgvc As DataGridView

    ''' <summary>
    ''' Очистка DataGridView(cbB) удаление всех записей 
    ''' </summary>
    ''' <param name="dgv">DataGridView(cbB)</param>    
    Friend Sub ClearDataGridView(ByRef dgv As DataGridView)
        With dgv
            .SelectAll()

            Dim dgvcc As DataGridViewCell

            ' Text cells become empty, check boxes False and combo boxes 255; other cell types
            ' keep their value.
            For Each dgvcc In .SelectedCells
                If TypeOf dgvcc Is DataGridViewTextBoxCell Then
                    dgvcc.Value = String.Empty
                ElseIf TypeOf dgvcc Is DataGridViewCheckBoxCell Then
                    dgvcc.Value = False
                ElseIf TypeOf dgvcc Is DataGridViewComboBoxCell Then
                    dgvcc.Value = CByte(255)
                End If
            Next

            .ClearSelection()

        End With
    End Sub

#Region " MenuDataGrid: CUT-COPY-DEL-PASTE... "
    Friend Sub menuCut(ByRef dgv As DataGridView)
        On Error GoTo L0
        ' Cells are cleared only when menuCopy returns True, which needs the copy to finish
        ' without error.
        If menuCopy(dgv) Then menuDel(dgv)
L0:
    End Sub

    Friend Function menuCopy(ByRef dgv As DataGridView) As Boolean
        On Error GoTo L0
        Clipboard.Clear()
        dgv.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Clipboard.SetDataObject(dgv.GetClipboardContent())
        menuCopy = True
L0:
    End Function

    Friend Sub menuDel(ByRef dgv As DataGridView)
        On Error GoTo L0
        Dim I As Integer
        For I = 0 To dgv.SelectedCells.Count - 1
            ' Chosen by the column's cell type, so combo box cells keep their values.
            Select Case dgv.SelectedCells(I).OwningColumn.CellType.Name
                Case "DataGridViewTextBoxCell" : dgv.SelectedCells(I).Value = String.Empty
                Case "DataGridViewCheckBoxCell" : dgv.SelectedCells(I).Value = False
            End Select
        Next I
L0:
    End Sub

    Friend Sub menuPaste(ByRef dgv As DataGridView)
        If Not Clipboard.ContainsText OrElse dgv.SelectedCells.Count = 0 Then Exit Sub
        'source list
        Dim l As New ArrayList
        Dim sarr As String()
        Dim cbArr As String()
        Dim s As String
        ' Trailing line breaks are dropped so they add no empty row, CRLF becomes LF, and each
        ' line is split on tabs into one row.
        For Each s In Split(Clipboard.GetText.TrimEnd(vbCr, vbLf).Replace(vbCrLf, vbLf), vbLf)
            cbArr = Split(s, vbTab)
            l.Add(cbArr)
        Next

        'current cell
        Dim initRow As Integer
        Dim initCol As Integer
        With dgv
            If .AreAllCellsSelected(True) Then
                initRow = 0 : initCol = 0
            Else
                ' Without a full selection, pasting starts at the first cell in SelectedCells.
                initRow = .SelectedCells(0).RowIndex
                initCol = .SelectedCells(0).ColumnIndex
            End If

            Dim i As Integer
            Dim j As Integer
            For i = 0 To l.Count - 1    'rows
                sarr = l(i)    'cols
                For j = 0 To sarr.Length - 1
                    If initCol + j <= .Columns.Count - 1 Then
                        Try
                            ' A cast failure for a column of another type is caught, and that cell
                            ' is skipped.
                            If sarr(j) = "True" Or sarr(j) = "False" Then
                                CType(dgv(initCol + j, initRow + i), DataGridViewCheckBoxCell).Value = CBool(sarr(j))
                            Else
                                Dim MaxLen As Integer = CType(dgv.Columns(initCol + j), DataGridViewTextBoxColumn).MaxInputLength
                                dgv(initCol + j, initRow + i).Value = ModifyDataLen(sarr(j).ToString.Trim, MaxLen)
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                Next
                ' Pasting stops at the grid's last row, and values beyond the last column are
                ' dropped.
                If initRow + i = .RowCount - 1 Then Exit For
            Next
        End With
    End Sub

    ''' <summary>
    ''' With an uppercase E after the first character, the mantissa loses as many decimals as the
    ''' excess length: "1.23456E+02" with maxlen 8 has excess 3, so 7 - 1 - 1 - 3 = 2 decimals. With
    ''' only a dot, decimals are maxlen - 1 minus the dot's index. Otherwise the value is cut to its
    ''' first maxlen characters.
    ''' </summary>
    Private Function ModifyDataLen(ByVal value As String, ByVal maxlen As Integer) As String
        If value.Length > maxlen Then
            Dim startPointPos As Integer = value.IndexOf(".")
            Dim eSymbolpos As Integer = value.IndexOf("E")
            Dim delta As Integer = value.Length - maxlen
            Dim nDigits As Integer
            Dim fmt As String
            If (eSymbolpos > 0) Then
                Dim ePart As String
                Dim mPart As String = value.Substring(0, eSymbolpos)
                nDigits = eSymbolpos - 1 - startPointPos - delta
                fmt = "0." & RepeatChr("0", nDigits)
                ePart = CDbl(mPart).ToString(fmt)
                Return ePart & value.Substring(eSymbolpos)
            ElseIf startPointPos >= 0 Then
                nDigits = maxlen - 1 - startPointPos
                fmt = "0." & RepeatChr("0", nDigits)
                Return CDbl(value).ToString(fmt)
            Else
                Return value.Substring(0, maxlen)
            End If
        End If
        Return value
    End Function

    Friend Sub menuSelAll(ByRef dgv As DataGridView)
        On Error GoTo L0

        dgv.SelectAll()

L0:
    End Sub
#End Region

End Module
