' A dialog for editing option 02's layer table: Load copies inputData.op02 into the DataLayer grid
' and the name, OBP and NFLG controls, and OK writes the form back. Two radio buttons decide which
' pair of columns can be edited: GMOD and POM, or VS and VP. SetDataOp02 reads only the editable
' pair, and ShowDataOp02 restores the mode from the first row. When the saved layer count changes,
' default values for several other options are rebuilt from the new ML. The grid is shared with
' EditDataGridView through its dgvc field, which each grid event points back at DataLayer.
Option Strict Off
Option Explicit On
Public Class InputDataOp02
    ''' <summary>
    ''' Index 0 labels the top-left header cell, and indices 1 to 11 label grid columns 0 to 10, so
    ''' the grid may hold at most 11 columns. Pairs of resources joined with vbCrLf make two-line
    ''' headers.
    ''' </summary>
    Dim dataHeader() As String = {My.Resources.op02_K1, My.Resources.op02_HL1, My.Resources.op02_W1 & vbCrLf & My.Resources.op02_W2, _
                                  My.Resources.op02_GMOD1 & vbCrLf & My.Resources.op02_GMOD2, My.Resources.op02_VS1, My.Resources.op02_POM1, _
                                  My.Resources.op02_Vp1, My.Resources.op02_B1 & vbCrLf & My.Resources.op02_B2, _
                                  My.Resources.op02_JCURV01 & vbCrLf & My.Resources.op02_JCURV02, My.Resources.op02_Kconst1 & vbCrLf & My.Resources.op02_Kconst2, _
                                  My.Resources.op02_BO1 & vbCrLf & My.Resources.op02_BO2, My.Resources.op02_KBO1 & vbCrLf & My.Resources.op02_KBO2}
    Dim dataWidth() As Integer = {100, 70, 90, 90, 90, 90, 90, 90, 70, 80, 90, 90}

    Private Sub InputDataOp02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.frmTextOp02
        '---Initialize DataGridView
        InitializeLayerDataGrid()
        Me.DataLayer.ContextMenuStrip = MS3DMain.DGVEditMenu
        EditDataGridView.dgvc = DataLayer
        Dim i As Integer
        ' The handlers are attached here, before any Checked value is set below, so those
        ' assignments reach RadioPOM_CheckedChanged and lock the right columns.
        For i = 0 To 1
            AddHandler RadioPOM(i).CheckedChanged, AddressOf RadioPOM_CheckedChanged
        Next
        ' ML of zero means no layers are stored yet, so the form opens in mode 0 with all three
        ' NFLG boxes checked.
        If CShort(inputData.op02.ML) = 0 Then
            RadioPOM(0).Checked = True
            For i = 1 To 3
                CheckNFLG(i).Checked = True
            Next
        Else
            ShowDataOp02(inputData)
            ' The mode is taken from the first layer only. A stored GMOD of "0" or blank is shown
            ' as a blank cell, which counts as 0 and selects velocity mode.
            If Val(DataLayer.Item("ColGMOD", 0).Value) = 0 Then
                RadioPOM(1).Checked = True
            Else
                RadioPOM(0).Checked = True
            End If
            ButtonOK.Select()
        End If
    End Sub

    Private Sub RadioPOM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The branch depends on which button raised the event, not on its Checked value. Case 0
        ' opens GMOD and POM and greys VS and VP, and case 1 does the reverse.
        Select Case GetIndexFromControl(sender, "RadioPOM")
            Case 0  '#2,3,4
                DataLayer.Columns.Item("ColGMOD").ReadOnly = False
                DataLayer.Columns.Item("ColGMOD").DefaultCellStyle.BackColor = Color.White
                DataLayer.Columns.Item("ColPOM").ReadOnly = False
                DataLayer.Columns.Item("ColPOM").DefaultCellStyle.BackColor = Color.White
                DataLayer.Columns.Item("ColVS").ReadOnly = True
                DataLayer.Columns.Item("ColVS").DefaultCellStyle.BackColor = Color.LightGray
                DataLayer.Columns.Item("ColVP").ReadOnly = True
                DataLayer.Columns.Item("ColVP").DefaultCellStyle.BackColor = Color.LightGray
            Case 1  '#5,6,7                
                DataLayer.Columns.Item("ColGMOD").ReadOnly = True
                DataLayer.Columns.Item("ColGMOD").DefaultCellStyle.BackColor = Color.LightGray
                DataLayer.Columns.Item("ColPOM").ReadOnly = True
                DataLayer.Columns.Item("ColPOM").DefaultCellStyle.BackColor = Color.LightGray
                DataLayer.Columns.Item("ColVS").ReadOnly = False
                DataLayer.Columns.Item("ColVS").DefaultCellStyle.BackColor = Color.White
                DataLayer.Columns.Item("ColVP").ReadOnly = False
                DataLayer.Columns.Item("ColVP").DefaultCellStyle.BackColor = Color.White
        End Select
    End Sub

    '#6
    Private Sub DataLayer_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DataLayer.CellBeginEdit
        ' This points the shared EditDataGridView helper at this grid, so its edits apply here.
        EditDataGridView.dgvc = DirectCast(sender, DataGridView)
    End Sub

    Private Sub DataLayer_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataLayer.CellValueChanged
        ' Header cells report an index of -1 and are ignored.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub

        ' The KBO checkbox controls the cell directly to its left, which depends on ColBO coming
        ' just before ColKBO in column order. A checked box unlocks that row's BO cell, and an
        ' unchecked one locks and greys it.
        If DataLayer.Columns.Item(e.ColumnIndex).Name = "ColKBO" Then
            On Error Resume Next
            If DataLayer.Item(e.ColumnIndex, e.RowIndex).Value Then
                DataLayer.Item(e.ColumnIndex - 1, e.RowIndex).ReadOnly = False
                DataLayer.Item(e.ColumnIndex - 1, e.RowIndex).Style.BackColor = Color.White
            Else
                DataLayer.Item(e.ColumnIndex - 1, e.RowIndex).ReadOnly = True
                EditDataGridView.dgvc.Item(e.ColumnIndex - 1, e.RowIndex).Style.BackColor = Color.LightGray
            End If
        End If
    End Sub

    Private Sub DataLayer_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataLayer.CurrentCellDirtyStateChanged
        ' A checkbox change is committed at once, so CellValueChanged fires on the click instead
        ' of when the cell loses focus.
        If DataLayer.IsCurrentCellDirty Then
            DataLayer.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub DataLayer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataLayer.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete, Keys.ControlKey
                EditDataGridView.dgvc = DataLayer
        End Select
    End Sub
    ''' <summary>
    ''' The data is written first, then option 02 is recorded as set, and the main form is marked as
    ''' edited and its title refreshed.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        SetDataOp02(inputData)
        AddOptionNo(setOption, opNo02)
        MS3DMain.isEdited = True
        MS3DMain.SetFormMSMainText(MS3DMain.isEdited)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Controls are found by name, so CheckNFLG1 to CheckNFLG3 must sit directly on the form. If no
    ''' control has that name, the result is Nothing.
    ''' </summary>
    Private Function CheckNFLG(ByVal index As Integer) As CheckBox
        Return DirectCast(Controls.Item("CheckNFLG" & index.ToString), CheckBox)
    End Function
    Private Function RadioPOM(ByVal index As Integer) As RadioButton
        Return DirectCast(Controls.Item("RadioPOM" & index.ToString), RadioButton)
    End Function

    ''' <summary>
    ''' The grid is cleared and given MaxLayerNum rows numbered from 1. ColBO starts read-only for
    ''' every row, and a row's cell is only unlocked when its ColKBO value becomes True.
    ''' </summary>
    Private Sub InitializeLayerDataGrid()
        Dim i, j As Integer
        '---Top
        EditDataGridView.ClearDataGridView(DataLayer)
        With DataLayer
            For i = 0 To .ColumnCount - 1
                With .Columns(i)
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .HeaderText = dataHeader(i + 1)
                    .Width = dataWidth(i + 1)
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Next
            .TopLeftHeaderCell.Value = dataHeader(0)    'K

            .RowCount = MaxLayerNum
            .RowHeadersWidth = 70
            For j = 0 To .RowCount - 1
                .Rows(j).HeaderCell.Value = (j + 1).ToString
            Next
            With .Columns("ColBO")
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.LightGray
            End With
        End With
    End Sub
    ''' <summary>
    ''' Layers are 1-based in op02.Layer but rows are 0-based in the grid, so layer i goes to row i
    ''' - 1.
    ''' </summary>
    Private Sub ShowDataOp02(ByVal inData As MS3InputData)
        TextLayerName.Text = inData.op02.IDNT
        TextOBP.Text = inData.op02.OBP
        ' NFLG must hold at least three characters here. Each "1" checks the matching box, so
        ' "101" checks boxes 1 and 3.
        If Not (IsNothing(inData.op02.NFLG)) AndAlso inData.op02.NFLG IsNot "" Then
            For i As Integer = 1 To 3
                If inData.op02.NFLG.Substring(i - 1, 1) = "1" Then
                    CheckNFLG(i).Checked = True
                Else
                    CheckNFLG(i).Checked = False
                End If
            Next
        End If
        If CInt(inData.op02.ML) > 0 Then

            For i As Integer = 1 To CInt(inData.op02.ML)
                DataLayer.Item("ColHL", i - 1).Value = inData.op02.Layer(i).HL
                DataLayer.Item("ColW", i - 1).Value = inData.op02.Layer(i).W

                ' A GMOD of "0" marks a velocity-mode layer, so GMOD and POM are left blank. One
                ' POM field serves both modes, which is why it also fills ColVP below.
                If inData.op02.Layer(i).GMOD = "0" Then
                    DataLayer.Item("ColGMOD", i - 1).Value = Nothing
                    DataLayer.Item("ColPOM", i - 1).Value = Nothing
                Else
                    DataLayer.Item("ColGMOD", i - 1).Value = inData.op02.Layer(i).GMOD
                    DataLayer.Item("ColPOM", i - 1).Value = inData.op02.Layer(i).POM
                End If
                If inData.op02.Layer(i).VS = "0" Then
                    DataLayer.Item("ColVS", i - 1).Value = Nothing
                    DataLayer.Item("ColVP", i - 1).Value = Nothing
                Else
                    DataLayer.Item("ColVS", i - 1).Value = inData.op02.Layer(i).VS
                    DataLayer.Item("ColVP", i - 1).Value = inData.op02.Layer(i).POM
                End If

                DataLayer.Item("ColB", i - 1).Value = inData.op02.Layer(i).B

                ' The sign of JCARV0 carries the ColFixedK flag. For example, "-3" shows 3 with
                ' the box checked, while "3" shows 3 with the box left as it was.
                If IsNumeric(inData.op02.Layer(i).JCARV0) Then
                    DataLayer.Item("ColJCARV0", i - 1).Value = Math.Abs(CInt(inData.op02.Layer(i).JCARV0))
                    If Math.Sign(CInt(inData.op02.Layer(i).JCARV0)) = -1 Then
                        DataLayer.Item("ColFixedK", i - 1).Value = True
                    End If
                Else
                    DataLayer.Item("ColJCARV0", i - 1).Value = String.Empty
                End If
                ' Setting ColKBO raises CellValueChanged, which locks or unlocks this row's BO
                ' cell to match.
                If inData.op02.Layer(i).KBO = "" OrElse inData.op02.Layer(i).KBO = "0" Then
                    DataLayer.Item("ColBO", i - 1).Value = Nothing
                    DataLayer.Item("ColKBO", i - 1).Value = False
                Else
                    DataLayer.Item("ColBO", i - 1).Value = inData.op02.Layer(i).BO
                    DataLayer.Item("ColKBO", i - 1).Value = True
                End If
            Next
        End If
    End Sub
    Private Sub SetDataOp02(ByRef inData As MS3InputData)
        Dim i As Integer
        ' The old layer count is kept before Initialize clears op02, so the change check at the
        ' end can compare it with the new count.
        Dim miOld As Integer = CInt(inData.op02.ML)
        inData.op02.Initialize()
        inData.op02.IDNT = TextLayerName.Text.Trim
        inData.op02.OBP = TextOBP.Text.Trim
        inData.op02.NFLG = String.Empty
        ' Each checkbox appends a digit, so boxes 1 and 3 checked give "101".
        For i = 1 To 3
            If CheckNFLG(i).Checked Then
                inData.op02.NFLG = inData.op02.NFLG & 1
            Else
                inData.op02.NFLG = inData.op02.NFLG & 0
            End If
        Next

        ' Trim of an empty cell gives "", which equals Nothing in VB string comparison. The first
        ' row whose eight listed columns are all blank ends the loop, so any rows below a gap are
        ' dropped. ColFixedK, ColBO and ColKBO are not part of this test. ML is set only when a
        ' row is kept.
        For i = 1 To MaxLayerNum
            If Trim(DataLayer.Item("ColHL", i - 1).Value) = Nothing And Trim(DataLayer.Item("ColW", i - 1).Value) = Nothing And Trim(DataLayer.Item("ColGMOD", i - 1).Value) = Nothing _
                And Trim(DataLayer.Item("ColVS", i - 1).Value) = Nothing And Trim(DataLayer.Item("ColPOM", i - 1).Value) = Nothing And Trim(DataLayer.Item("ColVP", i - 1).Value) = Nothing _
                And Trim(DataLayer.Item("ColB", i - 1).Value) = Nothing And Trim(DataLayer.Item("ColJCARV0", i - 1).Value) = Nothing Then
                Exit For
            Else
                inData.op02.ML = i.ToString
                ' Layer(i) is used only after ML is set to i and RedimPreserve is called.
                inData.op02.RedimPreserve()
                With inData.op02.Layer(i)
                    .K = i.ToString
                    If Trim(DataLayer.Item("ColJCARV0", i - 1).Value) <> Nothing Then .JCARV0 = DataLayer.Item("ColJCARV0", i - 1).Value
                    If .JCARV0 <> String.Empty Then
                        ' A checked FixedK box negates the value, so 5 becomes "-5", the reverse
                        ' of ShowDataOp02. The value must be an integer for CInt.
                        If DataLayer.Item("ColFixedK", i - 1).Value = True Then .JCARV0 = (CInt(.JCARV0) * (-1)).ToString
                    End If
                    If Trim(DataLayer.Item("ColHL", i - 1).Value) <> Nothing Then .HL = DataLayer.Item("ColHL", i - 1).Value
                    If Trim(DataLayer.Item("ColW", i - 1).Value) <> Nothing Then .W = DataLayer.Item("ColW", i - 1).Value
                    ' Only the editable pair is read. The other mode's key field is stored as 0,
                    ' which ShowDataOp02 later shows blank and which Load uses to pick the mode
                    ' again.
                    If RadioPOM(0).Checked Then
                        .VS = 0
                        If Trim(DataLayer.Item("ColGMOD", i - 1).Value) <> Nothing Then .GMOD = DataLayer.Item("ColGMOD", i - 1).Value
                        If Trim(DataLayer.Item("ColPOM", i - 1).Value) <> Nothing Then .POM = DataLayer.Item("ColPOM", i - 1).Value
                    Else
                        .GMOD = 0
                        If Trim(DataLayer.Item("ColVS", i - 1).Value) <> Nothing Then .VS = DataLayer.Item("ColVS", i - 1).Value
                        If Trim(DataLayer.Item("ColVP", i - 1).Value) <> Nothing Then .POM = DataLayer.Item("ColVP", i - 1).Value
                    End If
                    If Trim(DataLayer.Item("ColB", i - 1).Value) <> Nothing Then .B = DataLayer.Item("ColB", i - 1).Value
                    ' A checked KBO copies BO and stores KBO as "1". Otherwise BO is emptied and
                    ' KBO is "0".
                    If DataLayer.Item("ColKBO", i - 1).Value Then
                        .BO = DataLayer.Item("ColBO", i - 1).Value
                        .KBO = CByte(1).ToString
                    Else
                        .BO = String.Empty
                        .KBO = CByte(0).ToString
                    End If
                End With
            End If
        Next

        Dim miNew As Integer = CInt(inData.op02.ML)
        '---Initialize new data--- [Issue#5](2014/1/30)
        If miOld <> miNew Then
            SetOp05Op18DefaultValue(inData.op05, inData.op02.ML)
            SetOp05Op18DefaultValue(inData.op18, inData.op02.ML)
            SetOp19DefaultValue(inData.op19, inData.op02.ML)
            SetOp16DefaultValue(inData.op16op21, inData.op02.ML)
            SetOp09DefaultValue(inData.op09)
            SetOp15DefaultValue(inData.op15, inData.op02.ML)
        End If
    End Sub
End Class
