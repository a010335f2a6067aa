' Edits option 20, a single IFLGT7 choice shown as radio buttons named RadioIFLGT7 plus an index.
' On load the button matching the stored value is checked. OK writes the checked button's index
' back, records option 20 and flags the main form as edited.
Imports microSHAKE_3D.DefinitionInputData

Public Class InputDataOp20

    Private Sub InputDataOp20_Load(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles Me.Load
        Me.Text = My.Resources.frmTextOp20

        ShowDataOp20(inputData)

        Me.ButtonOK.Select()

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        SetDataOp20(inputData)

        AddOptionNo(setOption, opNo20)

        My.Forms.MS3DMain.isEdited = True
        My.Forms.MS3DMain.SetFormMSMainText(My.Forms.MS3DMain.isEdited)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Function RadioIFLGT7(ByVal index As Integer) As RadioButton

        ' Looks the button up by name among the form's own controls, so the index must match a
        ' control name suffix.
        Return Me.Controls("RadioIFLGT7" & index.ToString)

    End Function

    Private Sub ShowDataOp20(ByVal inData As MS3InputData)

        ' The stored string is converted to the button index; a value with no matching button
        ' yields no control to check.
        RadioIFLGT7(CByte(inData.op20.IFLGT7)).Checked = True

    End Sub

    Private Sub SetDataOp20(ByRef inData As MS3InputData)

        ' Only indices 0 and 1 are tested; if neither is checked, IFLGT7 keeps its previous value.
        For i As Integer = 0 To 1

            If RadioIFLGT7(i).Checked Then inData.op20.IFLGT7 = i.ToString

        Next i

    End Sub

End Class
