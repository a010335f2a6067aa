''' <summary>
''' Shows each line of a wave data file so the user can pick a line of numbers, then derives a
''' format string of the form (nFw.d) from that line's layout. waveFile and waveNo must be set
''' before the form loads, because loading reads the whole file. Confirming a selection writes the
''' format, and the number of lines above the chosen one, into the InputDataOp01Op03 entries indexed
''' by waveNo, then closes the form.
''' </summary>
Public Class DialogWaveText

    Friend waveFile As String
    Friend waveNo As Byte

#Region " FORMAT: "
    Const chDot As String = "."
    Const chE As String = "E"
    Const chF As String = "F"
    Const chPlus As String = "+"
    Const chMinus As String = "-"
#End Region

    Private Sub InputDataWave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = My.Resources.frmTextWaveData
        Me.StartPosition = FormStartPosition.CenterScreen

        ' The button stays disabled until a line is selected.
        ButtonSetFMT.Enabled = False

        ListWaveText.Items.Clear()

        Dim lines As String() = IO.File.ReadAllLines(waveFile)
        For Each line As String In lines
            ListWaveText.Items.Add(line)
        Next
    End Sub

    Private Sub ListWaveText_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ListWaveText.DoubleClick
        ButtonSetFMT_Click(sender, e)
    End Sub

    Private Sub ListWaveText_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ListWaveText.SelectedIndexChanged
        ButtonSetFMT.Enabled = True
    End Sub

    Private Sub ButtonSetFMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonSetFMT.Click
        Dim IDOp01Op03 As InputDataOp01Op03 = InputDataOp01Op03
        Dim s As String() = SetFormat(ListWaveText.SelectedItem)
        If s Is Nothing Then Exit Sub
        Select Case s(0)
            Case Nothing : Exit Sub
        End Select
        IDOp01Op03.TextFMT(waveNo).Text = s(0)
        ' The zero-based index equals the count of lines above the choice, e.g. the third line
        ' gives 2.
        IDOp01Op03.TextNSKIP(waveNo).Text = CStr(ListWaveText.SelectedIndex)
        IDOp01Op03 = Nothing
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Element 0 holds the format, element 1 the field count and element 2 the field width; a blank
    ''' line gives Nothing. The width runs from the line start to the last digit of the first
    ''' number, so leading spaces belong to the field. Example: "  1.250  3.500" has 14 characters,
    ''' the dot at 4 and a space at 8, so width 7, decimals 7 - 4 = 3 and count 14 \ 7 = 2, giving
    ''' "(2F7.3)".
    ''' </summary>
    Private Function SetFormat(ByVal line As Object) As String()
        If Trim(CStr(line)) = Nothing Then Return Nothing

        Dim array(2) As String, NN As Integer
        Const Index1 As Integer = 1
        Dim Dot_InEx As Integer, Beg_InEx As Integer, End_InEx As Integer
        Dim cMkr As String, iMkr As Integer, cBuf As String, iBuf As Integer
        Dim NB As Integer

        'отсечение HelpText через 1-й встреченный НЕ NUMERIC-й разделитель (<>"." , "+", "-", "E")
        For iMkr = Index1 To Len(line)
            cMkr = Mid(CStr(line), iMkr, Index1)
            If (Trim(cMkr) = Nothing) Then Continue For
            If IsNumeric(cMkr) Then Continue For
            If ((cMkr <> chDot) And (cMkr <> chPlus) And (cMkr <> chMinus) And
                (Not String.Equals(cMkr, chE, StringComparison.OrdinalIgnoreCase))) Then
                ' The first character that is not blank, a digit, a dot, a sign or E starts help
                ' text, which is cut off.
                line = RTrim(Strings.Left(CStr(line), iMkr - 1)) : Exit For
            End If
        Next
        'поиск:
        Dot_InEx = InStr(line, chDot) : End_InEx = InStr(line, chE, CompareMethod.Text)
        Select Case End_InEx
            Case 0 : For iBuf = (Dot_InEx + 1) To Len(line)
                    cBuf = Mid(CStr(line), iBuf, Index1)
                    If IsNumeric(cBuf) Then Continue For
                    Beg_InEx = iBuf - 1 : NB = Beg_InEx - Dot_InEx : Exit For
                Next
            Case Else
                ' Scanning starts two places past E to skip the exponent sign; the decimals are
                ' the mantissa digits between the dot and E.
                For iBuf = (End_InEx + 2) To Len(line)
                    cBuf = Mid(CStr(line), iBuf, Index1)
                    If IsNumeric(cBuf) Then Continue For
                    Beg_InEx = iBuf - 1 : NB = End_InEx - 1 - Dot_InEx : Exit For
                Next
        End Select
        ' No non-digit was found, so the whole line is taken as one field.
        If (Beg_InEx = 0) Then Beg_InEx = Len(line)
        If (Beg_InEx = 0) Then Return Nothing
        NN = Len(line) \ Beg_InEx
        array(0) = "(" & CStr(NN) & chF & CStr(Beg_InEx) & chDot & CStr(NB) & ")"
        array(1) = CStr(NN) : array(2) = CStr(Beg_InEx)
        Return array
    End Function
End Class
