Imports System.Reflection

' Closes the modal boxes that code run on this thread opens, so that a test goes on (and fails)
' rather than waits on one; with answer, it presses Yes or OK instead. Keeps the boxes' texts, and
' apart those of the OK-only message boxes (errors).
Friend NotInheritable Class ModalBoxes
    Implements IDisposable

    Private ReadOnly tmr As New Timer With {.Interval = 100}
    Friend ReadOnly Texts As New List(Of String)
    Friend ReadOnly Errors As New List(Of String)

    Sub New(Optional answer As Boolean = False)
        AddHandler tmr.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                    Dim textField As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim buttons() As Button = f.Controls.OfType(Of Button)().ToArray()
                    Texts.Add(If(textField Is Nothing, f.Text, CStr(textField.GetValue(f))))
                    If textField IsNot Nothing AndAlso buttons.Length = 1 Then Errors.Add(Texts.Last())
                    Dim yes As Button = buttons.FirstOrDefault(Function(b) b.Text = "Yes" OrElse b.Text = "OK")
                    If answer AndAlso yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                Next
            End Sub
        tmr.Start()
    End Sub

    ' Runs act, closing the boxes it opens.
    Friend Shared Sub During(act As Action)
        Using New ModalBoxes()
            act()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Dispose()
    End Sub

End Class
