''' <summary>
''' A dialog that edits the shared DefinitionInputData.inputData: the MAMAX, GTT and KEYDAMPR values
''' in its init part, and the iteration settings in op04. On load it first reconciles init.MAMAX
''' with op01.MA. It then copies the stored string values into text boxes and radio buttons. OK
''' writes the controls back, adds option 04 to setOption through ModuleMS3D.AddOptionNo, flags the
''' main form as edited and closes. Cancel closes without writing anything.
''' </summary>
Public Class InputDataInitOp04
    Private Sub InputDataInitOp04_Load( _
ByVal sender As Object, _
ByVal e As System.EventArgs) Handles MyBase.Load

        ' Без этого не пашет
        Me.Height = Me.Height + Label_NFLG_IT.Height

        Me.Text = My.Resources.frmTextInitOp04

        '' Инициализация параметров (только если init.MAMAX = 0)

        If CInt(DefinitionInputData.inputData.init.MAMAX) = 0 Then
            ' A MAMAX of zero is treated as first use: init and op04 are reset, and MAMAX is then
            ' filled from op01.MA after init.Initialize has run.
            DefinitionInputData.inputData.init.Initialize()
            DefinitionInputData.inputData.init.MAMAX = DefinitionInputData.inputData.op01.MA
            DefinitionInputData.inputData.op04.Initialize()
        ElseIf CInt(DefinitionInputData.inputData.init.MAMAX) <> CInt(DefinitionInputData.inputData.op01.MA) _
        AndAlso CInt(DefinitionInputData.inputData.op01.MA) > 0 Then
            ' A MAMAX that is already set only follows op01.MA when MA is positive and differs;
            ' for example, MAMAX 5 with MA 8 becomes 8, while MA 0 leaves 5.
            DefinitionInputData.inputData.init.MAMAX = DefinitionInputData.inputData.op01.MA
        End If
        ' The controls are filled before focus goes to OK, so the dialog opens showing the stored
        ' values.
        ShowDataInitOp04(DefinitionInputData.inputData)
        ButtonOK.Select()
    End Sub
    ''' <summary>
    ''' SetDataInitOp04 takes its argument ByRef, so the writes land in the shared inputData field
    ''' itself even when MS3InputData is a structure; only after that is option 04 recorded and the
    ''' main form marked.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Устанавливаем параметры Init
        SetDataInitOp04(DefinitionInputData.inputData)
        ' Обновляем setOption и Меняем Stutus Edit (за форме MS 3D Main)
        ModuleMS3D.AddOptionNo( _
        DefinitionInputData.setOption, opNo04)
        ' Меняем Stutus Edit (за форме MS 3D Main)
        MS3DMain.isEdited = True
        ' isEdited is set first because its value is what SetFormMSMainText receives.
        MS3DMain.SetFormMSMainText(MS3DMain.isEdited)
        Me.Close()
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
    Private Function RadioKEYDAMPR( _
ByVal index As Integer) As RadioButton
        ' Builds the control name from the prefix plus the index, so index 1 gives
        ' "RadioKEYDAMPR1". Controls(name) searches only the form's direct children and returns
        ' Nothing when no control has that name.
        Return Me.Controls("RadioKEYDAMPR" & _
        index.ToString)
    End Function
    ''' <summary>
    ''' The same name lookup as RadioKEYDAMPR, applied to the RadioKS, RadioKSIG and RadioNOUT
    ''' prefixes.
    ''' </summary>
    Private Function RadioKS( _
ByVal index As Integer) As RadioButton
        Return Me.Controls("RadioKS" & _
        index.ToString)
    End Function
    Private Function RadioKSIG( _
ByVal index As Integer) As RadioButton
        Return Me.Controls("RadioKSIG" & _
        index.ToString)
    End Function
    Private Function RadioNOUT(ByVal index As Integer) As RadioButton
        Return Me.Controls("RadioNOUT" & index.ToString)
    End Function
    ' Показать DataInitOp04
    Private Sub ShowDataInitOp04(ByVal inData As DefinitionInputData.MS3InputData)
        ' Показать параметры 
        ' Читаем данные из DefinitionInputData.inputData
        ' TextMAMAX.Text <- DefinitionInputData.inputData.init.MAMAX
        TextMAMAX.Text = inData.init.MAMAX
        TextGTT.Text = inData.init.GTT
        ' KEYDAMPR
        ' RadioKEYDAMPR(0 или 1).Checked <-
        ' DefinitionInputData.inputData.init.KEYDAMPR = 0 или 1
        RadioKEYDAMPR(CInt(inData.init.KEYDAMPR)).Checked = True
        ' KS
        ' RadioKS(0 или 1).Checked <-
        ' DefinitionInputData.inputData.op04.KS = 0 или 1
        Select Case CByte(inData.op04.KS)
            Case 0
                RadioKS0.Checked = True
            Case 1
                RadioKS1.Checked = True
        End Select
        ' ITMAX
        ' TextITMAX.Text <- DefinitionInputData.inputData.op04.ITMAX
        TextITMAX.Text = inData.op04.ITMAX
        ' ERR
        ' TextERR.Text <- DefinitionInputData.inputData.op04.ERR
        TextERR.Text = inData.op04.ERR
        ' PRMUL
        ' TextPRMUL.Text <- DefinitionInputData.inputData.op04.PRMUL
        TextPRMUL.Text = inData.op04.PRMUL
        ' KSIG
        ' RadioKSIG(0 или 1).Checked <-
        ' DefinitionInputData.inputData.op04.KSIG = 0 или 1
        If inData.op04.KSIG <> String.Empty Then
            Select Case CByte(inData.op04.KSIG)
                Case 0
                    RadioKSIG0.Checked = True
                Case 1
                    RadioKSIG1.Checked = True
            End Select
        End If
        ' NOUT
        ' RadioNOUT(0 или 1 или 2).Checked <-
        ' DefinitionInputData.inputData.op04.NOUT = 0 или 1 или 2
        If inData.op04.NOUT <> String.Empty Then
            Select Case CByte(inData.op04.NOUT)
                Case 0
                    RadioNOUT0.Checked = True
                Case 1
                    RadioNOUT1.Checked = True
                Case 2
                    RadioNOUT2.Checked = True
            End Select
        End If
        ' NFLG_IT
        If inData.op04.NFLG_IT <> String.Empty Then
            Select Case CByte(inData.op04.NFLG_IT)
                Case 0
                    rb_NFLGL_IT0.Checked = True
                Case 1
                    rb_NFLG_IT1.Checked = True
                Case 2
                    rb_NFLG_IT2.Checked = True
            End Select
        End If
    End Sub
    ' Устанавливаем DataInitOp04
    Private Sub SetDataInitOp04(ByRef inData As DefinitionInputData.MS3InputData)
        ' Устанавливаем параметры 
        ' DefinitionInputData.inputData.init.MAMAX <- TextMAMAX.Text
        inData.init.MAMAX = TextMAMAX.Text.Trim
        ' GTT
        If TextGTT.Text.Trim = vbNullString Then
            ' A blank GTT box stores DefGTT as text. Non-blank input is stored trimmed, without
            ' any numeric check, as is done for ITMAX, ERR and PRMUL below.
            inData.init.GTT = DefGTT.ToString
        Else
            inData.init.GTT = TextGTT.Text.Trim
        End If
        ' KEYDAMPR
        For index As Integer = 0 To 1
            ' DefinitionInputData.inputData.init.KEYDAMPR = 0 или 1 <-
            ' RadioKEYDAMPR(0 или 1).Checked
            If RadioKEYDAMPR(index).Checked Then
                ' The index of the checked button becomes the stored value. If neither button is
                ' checked, KEYDAMPR keeps its previous value.
                inData.init.KEYDAMPR = index.ToString
            End If
        Next
        ' KS
        ' DefinitionInputData.inputData.op04.KS = 0 или 1 <-
        ' RadioKS(0 или 1).Checked
        If RadioKS0.Checked Then
            ' When no KS button is checked, the earlier KS string stays as it was; KSIG, NOUT and
            ' NFLG_IT follow the same rule.
            inData.op04.KS = CByte(0).ToString
        ElseIf RadioKS1.Checked Then
            inData.op04.KS = CByte(1).ToString
        End If
        ' ITMAX
        ' DefinitionInputData.inputData.op04.ITMAX <- TextITMAX.Text
        If TextITMAX.Text.Trim = vbNullString Then
            ' For example, a box holding only spaces trims to empty and stores DefITMAX.
            inData.op04.ITMAX = DefITMAX.ToString
        Else
            inData.op04.ITMAX = TextITMAX.Text.Trim
        End If
        ' ERR
        ' DefinitionInputData.inputData.op04.ERR <- TextERR.Text
        If TextERR.Text.Trim = vbNullString Then
            inData.op04.ERR = DefERR.ToString
        Else
            inData.op04.ERR = TextERR.Text.Trim
        End If
        ' PRMUL
        ' DefinitionInputData.inputData.op04.PRMUL <- TextPRMUL.Text
        If TextPRMUL.Text.Trim = vbNullString Then
            inData.op04.PRMUL = DefPRMUL.ToString
        Else
            inData.op04.PRMUL = TextPRMUL.Text.Trim
        End If
        ' KSIG
        ' DefinitionInputData.inputData.op04.KSIG = 0 или 1 <-
        ' RadioKSIG(0 или 1).Checked
        If RadioKSIG0.Checked Then
            inData.op04.KSIG = CByte(0).ToString
        ElseIf RadioKSIG1.Checked Then
            inData.op04.KSIG = CByte(1).ToString
        End If
        ' NOUT
        ' DefinitionInputData.inputData.op04.NOUT = 0 или 1 или 2 <-
        ' RadioNOUT(0 или 1 или 2).Checked
        If RadioNOUT0.Checked Then
            inData.op04.NOUT = CByte(0).ToString
        ElseIf RadioNOUT1.Checked Then
            inData.op04.NOUT = CByte(1).ToString
        ElseIf RadioNOUT2.Checked Then
            inData.op04.NOUT = CByte(2).ToString
        End If
        ' NFLG_IT
        If rb_NFLGL_IT0.Checked Then
            ' Each NFLG_IT button maps in order to "0", "1" or "2", mirroring the Select Case in
            ' ShowDataInitOp04, so a saved value is restored to the same button on the next load.
            inData.op04.NFLG_IT = CByte(0).ToString
        ElseIf rb_NFLG_IT1.Checked Then
            inData.op04.NFLG_IT = CByte(1).ToString
        ElseIf rb_NFLG_IT2.Checked Then
            inData.op04.NFLG_IT = CByte(2).ToString
        End If

    End Sub
End Class
