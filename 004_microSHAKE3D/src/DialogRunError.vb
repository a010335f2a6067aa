' Dialog that shows the .err file beside the input data file: on load it lists the file's
' non-blank lines, trimmed, and OK closes it.
Option Strict On
Imports System.IO.Path
Imports System.IO.File

Public Class DialogRunError

    Private Sub DialogRunError_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Set values etc ...
        Dim txtFileName As String = ChangeExtension(inputDataFile, ".err") ' "parameter.err"
        ' Without the .err file the dialog keeps its designer caption and text.
        If IO.File.Exists(txtFileName) = False Then Return
        ' --- lade Text in Formular ---
        Text = String.Format(My.Resources.Resources.frmTextRunError, GetFileName(txtFileName))
        TextError.Text = Nothing
        Dim txtStr As String = Nothing
        For Each txtStr In ReadTextFileInStringArray(txtFileName)
            If Trim(txtStr) = Nothing Then Continue For
            TextError.Text &= txtStr.Trim & vbCrLf
        Next
        Dim ende As String = ""
        ' An empty char array makes TrimEnd strip whitespace, so the final vbCrLf is dropped.
        TextError.Text = TextError.Text.TrimEnd(ende.ToCharArray)
    End Sub
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Close()
    End Sub
End Class
