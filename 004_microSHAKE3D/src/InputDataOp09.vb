''' <summary>
''' Edits the option 09 records through the DataOp09 grid, which has ml rows, a count read from
''' inputData.op02.ML when the form instance is created. On load the grid gets its headers,
''' language-dependent widths and numbered rows, and then ShowDataOp09 copies any existing
''' inputData.op09 records into the cells. Clear and Default change only the grid. OK is the only
''' handler that writes back: SetDataOp09 rebuilds inputData.op09 from the cells, AddOptionNo
''' registers option 09, and the main form is marked as edited. Cancel closes the form without
''' touching inputData.op09.
''' </summary>
Public Class InputDataOp09

#Region "### フィールド宣言"
    '### インスタンス生成時に初期値として配列要素をセットした文字列配列を定義
    Private colHeader() As String = {My.Resources.op09_LL1, _
                                    My.Resources.op09_LT1 & vbCrLf _
                                   & My.Resources.op09_LT1_0, _
                                   vbCrLf & My.Resources.op09_LT1_1, _
                                    My.Resources.op09_KA1 & vbCrLf _
                                   & My.Resources.op09_KA2, _
                                    My.Resources.op09_KV1 & vbCrLf _
                                   & My.Resources.op09_KV2, _
                                    My.Resources.op09_KD1 & vbCrLf _
                                   & My.Resources.op09_KD2, _
                                    My.Resources.op09_N1 & vbCrLf _
                                   & My.Resources.op09_N2, _
                                    My.Resources.op09_T1_1 & vbCrLf _
                                   & My.Resources.op09_T1_2, _
                                    My.Resources.op09_TN1 & vbCrLf _
                                   & My.Resources.op09_TN2, _
                                    My.Resources.op09_ZLD & vbCrLf _
                                   & My.Resources.op09_ZLD1, _
                                   vbCrLf & My.Resources.op09_ZLD2, _
                                   vbCrLf & My.Resources.op09_ZLD3, _
                                   vbCrLf & My.Resources.op09_ZLD4, _
                                   vbCrLf & My.Resources.op09_ZLD5, _
                                   vbCrLf & My.Resources.op09_ZLD6, _
                                   vbCrLf & My.Resources.op09_ZLD7, _
                                   vbCrLf & My.Resources.op09_ZLD8}

    '### 列幅[pixel]指定用の整数配列を定義
    Private colWidth() As Integer

    '### インスタンス生成時に初期値としてピクセル行高さを定義（１行２段抜きのため[pixel]）
    Private colHeaderHeight As Integer = 40

    '### 固定節点数の行数をフィールド変数ml定義
    Dim ml As Integer = inputData.op02.ML
#End Region

#Region "### プロシージャ宣言"
    '****************************************
    '  各種コントロール
    '****************************************
    '******************
    '###  フォーム・Load
    '******************
    Private Sub InputDataOp09_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '### フォームのテキストを設定
        Me.Text = My.Resources.frmTextOp05to19 & My.Resources.frmTextOp09

        '### 選択言語により列幅をセット
        Select Case MS3DMain.selLang.Substring(0, 2)
            ' Each width array has 17 entries, one per colHeader entry. Index 0 sizes the row
            ' headers and indices 1 to 16 size the 16 data columns, so both arrays must stay the
            ' same length as colHeader.
            Case "ja"
                '### 日本語の時
                colWidth = New Integer() {50, 50, 50, 50, 50, 50, _
                                          60, 60, 60, 60, 60, 60, 60, 60, 60, 60, 60}
            Case Else
                '### 英語の時
                colWidth = New Integer() {50, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80, 80}
        End Select

        '### dgvの初期設定（列数と行数ml）
        InitializeOp09DataGrid(DataOp09, ml)

        '### DataGridView内にカーソルがある場合にコンテキストメニューを表示
        DataOp09.ContextMenuStrip = MS3DMain.DGVEditMenu
        '### dgvカレントをこのdgvに設定
        EditDataGridView.dgvc = DataOp09

        '### 呼び出し時に該当するデータが存在する場合にデータの取得＆表示
        ShowDataOp09(DataOp09, inputData.op09)

        '### OKボタンを選択状態にする
        ButtonOK.Select()

    End Sub

    '*****************
    '###  dgv_CellBeginEdit
    '*****************
    Private Sub DataOp09_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataOp09.CellBeginEdit
        '### dgvカレントをこのdgvに設定
        EditDataGridView.dgvc = DataOp09
    End Sub

    '******************
    '###  DataGridView_KeyDown イベントハンドラ
    '******************
    Private Sub DataOp09_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataOp09.KeyDown
        ' Delete and Ctrl presses point EditDataGridView.dgvc at this grid, so key-driven edits go
        ' to it even if another grid was current before.
        Select Case e.KeyCode
            Case Keys.Delete, Keys.ControlKey
                '### dgvカレントをこのdgvに設定
                EditDataGridView.dgvc = DataOp09
        End Select
    End Sub

    '*******************
    '###  ButtonClear_Click
    '*******************
    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        '### 全データクリア
        EditDataGridView.ClearDataGridView(DataOp09)
    End Sub

    '*******************
    '###  ButtonDefault_Click
    '*******************
    Private Sub ButtonDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDefault.Click
        '### Default時にデフォルト値を設定する．
        SetDefaultDataOp09(DataOp09, inputData.op09, ml)
    End Sub

    '*****************
    '###  ButtonOKボタン
    '*****************
    '### データを配列変数にセットし、フォームを閉じる ###
    '*****
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        '### dgvからフィールド変数dataOp09へデータをセット
        SetDataOp09(inputData.op09, DataOp09, ml)

        '### 入力されたオプション番号の配列への追加
        ModuleMS3D.AddOptionNo(setOption, opNo09)

        '### 編集済フラグをたてる
        MS3DMain.isEdited = True
        MS3DMain.SetFormMSMainText(MS3DMain.isEdited)

        '### フォームを閉じる
        Me.Close()
    End Sub

    '****************
    '### Cancel ###
    '****************
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        '### フォームを閉じる
        Me.Close()
    End Sub

    '****************
    '###  ヘッダー内容を文字列変換する関数
    '****************
    Private Function ColLT1_(ByVal index As Integer) As String
        ' Builds an LT1 column name, so LT1 values 0 and 1 give "ColLT1_0" and "ColLT1_1". A
        ' stored LT1 value must match one of the existing column names.
        Return "ColLT1_" & index.ToString
    End Function

    ''' <summary>
    ''' ZLD columns are numbered from 1, so ColZLD(1) to ColZLD(8) address the eight ZLD columns
    ''' used below.
    ''' </summary>
    Private Function ColZLD(ByVal index As Integer) As String
        Return "ColZLD" & index.ToString
    End Function

    '***************************************
    '### DataGridView初期設定サブルーチン ###
    '***************************************
    Private Sub InitializeOp09DataGrid(ByRef dgv As DataGridView, ByVal ML As Integer)
        Dim i As Integer
        Dim rNo As Integer

        '### DataGridView内の文字列を消去
        EditDataGridView.ClearDataGridView(DataOp09)

        '### dgv開始
        With dgv
            '### dgvに列を追加…１列目（見出し列）は左上ヘッダーセルに表示
            .ColumnCount = colHeader.Length - 1          'Lt3列＋Lt1列(2)
            ' colHeader(0) labels the row-header area in the top-left cell. Entries 1 to 16 then
            ' map to data columns 0 to 15, which is why ColumnCount is one less than the array
            ' length.
            With .TopLeftHeaderCell
                .Value = colHeader(0)
                .Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            For i = 1 To .ColumnCount
                With .Columns(i - 1)
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .HeaderText = colHeader(i)
                    ' colWidth is indexed like colHeader, so entry i sizes column i-1, and
                    ' colWidth(0) is left for the row headers set below.
                    .Width = colWidth(i)
                    '### ソートモード（SortMode）を列見出しボタンのクリックでソートしない設定にする．
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Next

            '### dgvに行を追加
            .RowCount = ML
            '### 行ヘッダーの幅はコメント列の幅に等しくする
            .RowHeadersWidth = colWidth(0)
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            '#### 行ヘッダーの設定
            For rNo = 1 To .RowCount
                ' Row headers show 1-based numbers matching the LL1 values stored in op09, and the
                ' grid row index is LL1 - 1.
                .Rows(rNo - 1).HeaderCell.Value = rNo.ToString
            Next

            '### 追加した列および行の初期設定
            .Columns("ColN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Only the value columns N, T1, TN and the eight ZLD columns are right aligned; the
            ' LT1 and flag columns keep their own alignment.
            .Columns("ColT1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ColTN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For i = 1 To 8
                .Columns(ColZLD(i)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End With 'dgv
    End Sub

    '***********************************
    '### 取得データの表示サブルーチン ###
    '***********************************
    Private Sub ShowDataOp09(ByRef dgv As DataGridView, ByVal op09() As Option09)

        Dim LL1 As Integer
        Dim d As Integer

        ' Index 0 of op09 is never read. Records start at 1, matching the placeholder element that
        ' SetDataOp09 creates at index 0.
        For k = 1 To op09.Length - 1
            With op09(k)
                ' LL1 is stored 1-based as text. For example, LL1 "3" fills grid row index 2, so
                ' the value must lie within the ml rows.
                LL1 = CInt(.LL1) - 1
                ' Only the LT1 column named by the record is checked. A row stored once for each
                ' LT1 value gets both boxes checked.
                dgv(ColLT1_(.LT1), LL1).Value = True
                ' The flags are stored as text, so only exactly "1" checks the box and any other
                ' value leaves it unchecked.
                dgv("ColKA", LL1).Value = (.KA = "1")
                dgv("ColKV", LL1).Value = (.KV = "1")
                dgv("ColKD", LL1).Value = (.KD = "1")
                dgv("ColN", LL1).Value = .N
                dgv("ColT1", LL1).Value = .T1
                dgv("ColTN", LL1).Value = .TN
                ' Copies ND values but stops at the last ZLD index. With ND = 5 and a ZLD array of
                ' length 4, only ZLD(1) to ZLD(3) are shown.
                For d = 1 To CInt(.ND)
                    dgv(ColZLD(d), LL1).Value = .ZLD(d)
                    If d = .ZLD.Length - 1 Then Exit For
                Next d
            End With
        Next k
    End Sub

    ''' <summary>
    ''' Fills only grid row 1: it checks the LT1 = 1 column and all three flags, and puts the Def
    ''' values into N, T1, TN and the first ZLD column. Other rows are left as they are, and
    ''' inputData.op09 stays unchanged until OK.
    ''' </summary>
    Private Sub SetDefaultDataOp09(ByRef dgv As DataGridView, ByVal Op09 As Option09(), ByVal ML As Integer)
        Dim LL1 As Integer
        Dim LT1 As Integer

        '*****　ディフォルト値 *****

        LL1 = 1
        LT1 = 1
        dgv(ColLT1_(1), LL1 - 1).Value = True
        dgv("ColKA", LL1 - 1).Value = True
        dgv("ColKV", LL1 - 1).Value = True
        dgv("ColKD", LL1 - 1).Value = True
        dgv("ColN", LL1 - 1).Value = DefN
        dgv("ColT1", LL1 - 1).Value = DefT1
        dgv("ColTN", LL1 - 1).Value = DefTN
        dgv(ColZLD(1), LL1 - 1).Value = DefZLD

    End Sub

    '**************************************
    '### dgvのデータを配列変数にセットするプロシージャ ###
    '**************************************
    Private Sub SetDataOp09(ByRef Op09() As Option09, ByVal dgv As DataGridView, ByVal ML As Integer)
        Dim j As Integer
        Dim LL1 As Integer
        Dim LT1 As Integer
        Dim d As Integer

        ' Op09 is passed ByRef, so this replaces the caller's array with a new one whose element 0
        ' is a placeholder, and the stored records start at index 1.
        Op09 = New Option09(0) {}     '配列をゼロで初期化している

        ' LT1 is the outer loop, so all LT1 = 0 rows are stored before the LT1 = 1 rows, each
        ' group in row order. A row checked in both columns produces two records.
        For LT1 = 0 To 1
            For LL1 = 1 To ML
                '### データグリッド内のチェック項目をチェックする．
                If dgv(ColLT1_(LT1), LL1 - 1).Value <> True Then Continue For
                ' A row is also dropped when its KA, KV and KD cells all compare equal to False,
                ' even if other cells in it hold values.
                If (dgv("ColKA", LL1 - 1).Value = False Or 0) And (dgv("ColKV", LL1 - 1).Value = False Or 0) And (dgv("ColKD", LL1 - 1).Value = False Or 0) Then Continue For
                '### キーが上記のチェックではじかれなかった場合には配列項目数を拡張してデータを格納する．
                j = Op09.Length
                ReDim Preserve Op09(j)

                With Op09(j)
                    .LL1 = LL1.ToString
                    .LT1 = LT1.ToString
                    ' A check box value of True or 1 becomes 1, and False or 0 becomes 0.
                    ' ShowDataOp09 later compares the field with "1".
                    Select Case dgv("ColKA", LL1 - 1).Value
                        Case True, 1
                            .KA = 1
                        Case False, 0
                            .KA = 0
                    End Select
                    Select Case dgv("ColKV", LL1 - 1).Value
                        Case True, 1
                            .KV = 1
                        Case False, 0
                            .KV = 0
                    End Select
                    Select Case dgv("ColKD", LL1 - 1).Value
                        Case True, 1
                            .KD = 1
                        Case False, 0
                            .KD = 0
                    End Select

                    ' N, T1 and TN are copied from the cells as they are, with no checking.
                    .N = dgv("ColN", LL1 - 1).Value
                    .T1 = dgv("ColT1", LL1 - 1).Value
                    .TN = dgv("ColTN", LL1 - 1).Value
                    ' ZLD values are read left to right until the first empty cell, and ND ends as
                    ' the count read. For example, cells 1 and 2 filled with cell 3 empty give ND
                    ' = 2, and any filled cells after the gap are ignored.
                    For d = 1 To 8
                        '### NULLのものについてはリダイムしない，１番目にNULLの場合ZLD(1)に0を入れておく．
                        If dgv(ColZLD(d), LL1 - 1).Value = Nothing Then
                            ' An empty first cell still yields ND = 1 with ZLD(1) = 0, so each
                            ' stored record carries at least one ZLD value.
                            If d = 1 Then
                                .ND = d.ToString
                                .RedimPreserve()
                                .ZLD(.ND) = 0
                            End If
                            Exit For
                        Else
                            ' ND is set first, then RedimPreserve is called, and only then is
                            ' ZLD(ND) written; the same order is kept in the empty-first-cell
                            ' branch above.
                            .ND = d.ToString
                            .RedimPreserve()
                            .ZLD(.ND) = dgv(ColZLD(d), LL1 - 1).Value
                        End If
                    Next d
                End With
            Next LL1
        Next LT1
    End Sub


#End Region

End Class
