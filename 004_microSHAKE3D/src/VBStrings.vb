' Counts a string's bytes in Shift_JIS, returning 0 for Nothing.
Imports System.Text

Public Class VBStrings
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        If IsNothing(stTarget) Then Return 0
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function
End Class
