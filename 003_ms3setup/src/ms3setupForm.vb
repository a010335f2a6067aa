''' <summary>
''' Shows the install items whose iItm flag is set on numbered labels at load. On Install, each
''' label's stored program path is run in order, and its label is bolded first. The Finish button
''' takes the Cancel button's position.
''' </summary>
Public Class ms3setupForm
    Private Const hChr As String = "■"

    Dim fontOfLabel As New System.Drawing.Font("MS UI Gothic", 9, FontStyle.Bold)

    Private Sub ms3setupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EndInst.Location = ClInst.Location
        EndInst.Visible = False

        Call SetItem()
        Call CheckInstallItem()

        Dim i, s As Integer

        s = 0
        ' s counts only flagged items, so shown items fill Label1, Label2 and so on with no gaps;
        ' for example, flags False, True, True fill Label1 and Label2.
        For i = 0 To NmInItm - 1
            If iItm.bln(i) = True Then
                s = s + 1
                With Label(s)
                    .Text = hChr & Space(1) & iItm.lblTxt(i)
                    ' Tag holds the program path that the Install click later passes to
                    ' RunProgram.
                    .Tag = iItm.exePath(i)
                    .Visible = True
                End With
            End If
        Next

    End Sub

    Private Sub StInst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles StInst.Click
        '[インストール] ボタン処理
        StInst.Enabled = False
        ClInst.Visible = False
        EndInst.Enabled = False
        EndInst.Visible = True

        Dim i As Integer

        For i = 1 To iItm.instNm
            Label(i).Font = fontOfLabel
            ' Repaints so the bold label shows before that item's program is run.
            Me.Refresh()
            Call RunProgram(CType(Label(i).Tag, String), ProcessWindowStyle.Normal)
        Next

        StInst.Visible = False
        EndInst.Enabled = True
        Me.Refresh()
    End Sub

    Private Sub ClInst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles ClInst.Click
        '[キャンセル] ボタン処理
        MsgBox(Me.Text & "を中止します。", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, Me.Text)
        Me.Close()
    End Sub

    Private Sub EndInst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles EndInst.Click
        '[終了] ボタン処理
        Me.Close()
    End Sub

    Private Function Label(ByVal index As Integer) As System.Windows.Forms.Label
        ' Finds the label by name, so a control named Label plus the index must exist for every
        ' index used.
        Return CType(Me.Controls.Item("Label" & index.ToString()), System.Windows.Forms.Label)
    End Function

End Class
