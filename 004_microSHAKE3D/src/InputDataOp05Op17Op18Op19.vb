''' <summary>
''' Dialog that edits one of four option arrays (05, 17, 18 or 19), all of type Option05171819,
''' through a grid of two combo-box columns, a KIJUNL text box and two KIJUNT radio buttons. On load
''' it clones the array chosen by opNo from inputData, builds a grid with ML rows, fills every cell
''' with "-" and then writes each stored entry into its cell. OK rebuilds the clone from the grid
''' with SetDataOp05, stores a fresh clone in the matching inputData member and marks the main form
''' as edited. Cancel only closes, so inputData keeps its old value. opNo must be set before the
''' form loads, because Load and OK both branch on it.
''' </summary>
Public Class InputDataOp05Op17Op18Op19
    Dim dataHeader() As String
    Dim dataWidth() As Integer
    Dim dLP5A() As String
    Dim vLP5A() As Byte
    Dim op05171819() As DefinitionInputData.Option05171819
    Dim ml As Integer
    Friend opNo As Byte

    ''' <summary>
    ''' 構造体の値域の設定
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        ' Element 0 becomes the grid's top-left header cell, and elements 1 and 2 become the two
        ' column headers.
        dataHeader = {My.Resources.op05_LL5, "2E", "E+F"}
        dLP5A = {My.Resources.op05_LP5A_0, My.Resources.op05_LP5A_1, "-"}
        ' 0xFF is the "-" (not set) value. Clear fills cells with "-", and SetDataOp05 skips any
        ' cell holding it.
        vLP5A = {0, 1, &HFF}
        ' ML is read once, at construction, and sets the grid's row count and the number of rows
        ' that SetDataOp05 scans.
        ml = inputData.op02.ML
        InitializeComponent()
    End Sub

    Private Sub InputDataOp05Op17Op18Op19_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォーム設定
        Me.Text = My.Resources.frmTextOp05to19
        ' Each branch clones its array, so grid edits touch only this copy until OK writes it
        ' back.
        Select Case opNo
            Case opNo05
                op05171819 = inputData.op05.Clone
                Me.Text &= My.Resources.frmTextOp05
            Case opNo17
                op05171819 = inputData.op17.Clone
                Me.Text &= My.Resources.frmTextOp17
                ' Only option 17 hides the KIJUNL text box and the KIJUNT radio buttons. The other
                ' three options show them.
                Me.SetVisibleOp19(False)
            Case opNo18
                op05171819 = inputData.op18.Clone
                Me.Text &= My.Resources.frmTextOp18
            Case opNo19
                op05171819 = inputData.op19.Clone
                Me.Text &= My.Resources.frmTextOp19
        End Select

        ' Only the first two letters of the language code are checked. Japanese gets narrower
        ' columns and a narrower form.
        Select Case MS3DMain.selLang.Substring(0, 2)
            Case "ja"
                ' Element 0 is the row-header width, and elements 1 and 2 are the widths of grid
                ' columns 0 and 1.
                dataWidth = {60, 114, 114}
                Me.Width = 348
            Case Else
                dataWidth = {60, 220, 220}
                Me.Width = 560
        End Select

        InitializeOp05DataGrid(Me.DataOp05, ml)            'ＤＡＴＡグリッドビュー
        ' Clearing first leaves "-" in every cell that no stored entry fills.
        ClearDataOp05(Me.DataOp05)

        For i As Integer = 1 To UBound(op05171819)
            If CDbl(op05171819(i).MAXDAT) <> 0 Then
                Exit For
            End If
            If i = UBound(op05171819) Then
            End If
        Next

        Me.ShowDataOp05(Me.DataOp05, op05171819)
        Me.ButtonOK.Select()
        ' Mono ends the first cell edit when it makes the form's binding context, so it is made here.
        Dim bc As BindingContext = Me.BindingContext
    End Sub

    ''' <summary>
    ''' クリアボタン
    ''' </summary>
    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        Me.ClearDataOp05(Me.DataOp05)
    End Sub

    ''' <summary>
    ''' デフォルトボタン
    ''' </summary>
    Private Sub ButtonDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDefault.Click
        Me.SetDefaultDataOp05(Me.DataOp05, op05171819, ml)
    End Sub

    ''' <summary>
    ''' ＯＫボタン
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Call SetDataOp05(op05171819, Me.DataOp05, ml, Me.opNo)

        Select Case opNo
            Case opNo05
                DefinitionInputData.inputData.op05 = op05171819.Clone
            Case opNo17
                DefinitionInputData.inputData.op17 = op05171819.Clone
            Case opNo18
                DefinitionInputData.inputData.op18 = op05171819.Clone
            Case opNo19
                DefinitionInputData.inputData.op19 = op05171819.Clone
        End Select
        AddOptionNo(setOption, opNo)

        'タイトルバーに*を追加、更新
        MS3DMain.isEdited = True
        MS3DMain.SetFormMSMainText(MS3DMain.isEdited)
        Close()
    End Sub

    ''' <summary>
    ''' キャンセルボタン
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' RadioKIJUNTの逆参照
    ''' </summary>
    ''' <param name="index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RadioKIJUNT(ByVal index As Integer) As RadioButton
        ' The button is found by its control name, so only RadioKIJUNT0 and RadioKIJUNT1 are valid
        ' here, which means index 0 or 1.
        Return CType(Me.Controls("RadioKIJUNT" & index.ToString), System.Windows.Forms.RadioButton)
    End Function

    ''' <summary>
    ''' Op19を表示したときのコントロールの属性設定
    ''' </summary>
    ''' <param name="isOp19"></param>
    ''' <remarks></remarks>
    Private Sub SetVisibleOp19(ByVal isOp19 As Boolean)
        Me.LabelKIJUNL.Visible = isOp19
        Me.TextKIJUNL.Visible = isOp19
        Me.RadioKIJUNT0.Visible = isOp19
        Me.RadioKIJUNT1.Visible = isOp19
    End Sub

    ''' <summary>
    ''' ＤＡＴＡグリッドの取得
    ''' </summary>
    ''' <param name="dgv">ＤＡＴＡグリッドビュー</param>
    ''' <remarks></remarks>
    Private Sub InitializeOp05DataGrid(ByRef dgv As DataGridView, ByVal ML As Integer)
        Dim cbc0 As DataGridViewComboBoxColumn
        Dim cbc1 As DataGridViewComboBoxColumn
        Dim i As Integer

        Call EditDataGridView.ClearDataGridView(dgv)

        cbc0 = New DataGridViewComboBoxColumn
        With cbc0
            .HeaderText = dataHeader(1)
            .Name = "LT5A0"
            ' The cells hold the names, "-" listed first; SetDataOp05 turns them into values.
            .Items.AddRange(dLP5A(2), dLP5A(0), dLP5A(1))
        End With
        dgv.Columns.Add(cbc0)

        cbc1 = New DataGridViewComboBoxColumn
        With cbc1
            .HeaderText = dataHeader(2)
            .Name = "LT5A1"
            .Items.AddRange(dLP5A(2), dLP5A(0), dLP5A(1))
        End With
        dgv.Columns.Add(cbc1)


        With dgv
            With .TopLeftHeaderCell
                .Value = dataHeader(0)
                .Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            For c As Integer = 0 To .ColumnCount - 1
                With .Columns(c)
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Column c takes width dataWidth(c + 1), because slot 0 is kept for the row
                    ' headers.
                    .Width = dataWidth(c + 1)
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Next

            .RowCount = ML
            .RowHeadersWidth = dataWidth(0)
            For i = 1 To .RowCount
                ' Row headers are numbered from 1, matching the 1-based row numbers that
                ' SetDataOp05 stores in LL5.
                .Rows(i - 1).HeaderCell.Value = i.ToString
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End With

    End Sub

    ''' <summary>
    ''' ＤＡＴＡグリッドビューでのデータ表示
    ''' </summary>
    ''' <param name="dgv">ＤＡＴＡグリッドビュー</param>
    ''' <param name="op05"></param>
    ''' <remarks></remarks>
    Private Sub ShowDataOp05(ByRef dgv As DataGridView, ByVal op05() As DefinitionInputData.Option05171819)
        For i As Integer = 1 To op05.Length - 1
            With op05(i)
                ' Elements with no entries are skipped, and element 0 is never shown. Each
                ' non-empty element overwrites the text box and radio buttons, so the last such
                ' element decides what they show.
                If CDbl(.MAXDAT) = 0 Then Continue For
                TextKIJUNL.Text = .KIJUNL
                RadioKIJUNT(CByte(.KIJUNT)).Checked = True
                For j As Integer = 1 To CInt(.MAXDAT)
                    ' Exit For drops the rest of this element's entries once their count passes
                    ' the grid's row count.
                    If j > dgv.RowCount Then
                        Exit For
                    Else
                        ' Each entry is placed at column LT5 and 1-based row LL5, with the name
                        ' that LP5 indexes in dLP5A. For example, LT5 = 1, LL5 = 3 and LP5 = 0
                        ' puts dLP5A(0) in column 1, row index 2.
                        dgv.Item(CByte(.LT5(j)), CInt(.LL5(j)) - 1).Value = dLP5A(CByte(.LP5(j)))
                    End If
                Next
            End With
        Next
    End Sub

    ''' <summary>
    ''' ＤＡＴＡグリッドのクリア
    ''' </summary>
    ''' <param name="dgv">ＤＡＴＡグリッドビュー</param>
    ''' <remarks></remarks>
    Private Sub ClearDataOp05(ByRef dgv As DataGridView)
        For c As Integer = 0 To dgv.ColumnCount - 1
            For r As Integer = 0 To dgv.RowCount - 1
                dgv.Item(c, r).Value = dLP5A(2)
            Next
        Next
    End Sub

    ''' <summary>
    ''' デフォルトオプション用のデフォルトデータの表示
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <param name="op05"></param>
    ''' <param name="ML"></param>
    ''' <remarks></remarks>
    Private Sub SetDefaultDataOp05(ByRef dgv As DataGridView, ByVal op05() As DefinitionInputData.Option05171819, ByVal ML As Integer)
        Select Case opNo
            Case opNo19
                ' Option 19 defaults KIJUNL to ML and takes KIJUNT from element 0. The other
                ' options default to 0 and the first radio button.
                TextKIJUNL.Text = ML.ToString
                RadioKIJUNT(CInt(op05(0).KIJUNT)).Checked = True
            Case Else
                TextKIJUNL.Text = CStr(0)
                RadioKIJUNT(0).Checked = True
        End Select


        ' Column 0 is reset to "-" and column 1 to the first name in every row.
        For r As Integer = 0 To dgv.RowCount - 1
            dgv.Item(0, r).Value = dLP5A(2)
            dgv.Item(1, r).Value = dLP5A(0)
        Next
    End Sub

    ''' <summary>
    ''' オプション５用のデータの取得
    ''' </summary>
    ''' <param name="Op05"></param>
    ''' <param name="dgv">ＤＡＴＡグリッドビュー</param>
    ''' <remarks></remarks>
    Private Sub SetDataOp05(ByRef op05() As DefinitionInputData.Option05171819, ByVal dgv As DataGridView, ByVal ML As Integer, ByVal opNo As Byte)
        Dim index As Integer
        Dim kijunT As Byte
        For i As Integer = 1 To op05.Length - 1
            ' Every element from 1 upward starts from element 0 and is then rebuilt from the grid.
            ' Element 0 itself is never changed.
            op05(i) = op05(0)
        Next

        ' If neither radio button is checked, kijunT stays 0.
        For i As Integer = 0 To 1
            If RadioKIJUNT(i).Checked Then
                kijunT = i
                Exit For
            End If
        Next

        For c As Integer = 0 To 1
            For r As Integer = 1 To ML
                ' The cell's name is turned into its value through its position in dLP5A. For
                ' example, dLP5A(1) is at position 1, so it yields vLP5A(1) = 1, and "-" yields
                ' &HFF.
                Dim lp As Byte = vLP5A(Array.IndexOf(dLP5A, dgv.Item(c, r - 1).Value))
                If lp = CByte(&HFF) Then
                    Continue For
                Else
                    ' The target element depends on the column and the value. For option 19 it
                    ' also depends on the KIJUNT choice.
                    Select Case opNo
                        Case opNo19
                            index = setIndexOp19(kijunT, c, lp)
                        Case Else
                            index = setIndex(c, lp)
                    End Select

                    With op05(index)
                        ' KIJUNL and KIJUNT are set only when an element receives its first entry.
                        ' A blank text box gives 0.
                        If CDbl(.MAXDAT) = 0 Then
                            If TextKIJUNL.Text.Trim = String.Empty Then
                                .KIJUNL = 0
                            Else
                                .KIJUNL = CShort(TextKIJUNL.Text)
                            End If
                            .KIJUNT = kijunT
                        End If

                        ' MAXDAT is kept as a string. It is raised by one, the arrays are grown,
                        ' and the new entry goes at the new count. For example, a first entry from
                        ' row 3, column 1 with value 0 leaves MAXDAT "1", LL5(1) = 3, LT5(1) = 1
                        ' and LP5(1) = 0.
                        .MAXDAT = CStr(CDbl(.MAXDAT) + 1)
                        .RedimPreserve()
                        .LL5(CInt(.MAXDAT)) = r
                        .LT5(CInt(.MAXDAT)) = c
                        .LP5(CInt(.MAXDAT)) = lp

                    End With
                End If
            Next
        Next
    End Sub
End Class
