' Builds a fixed-column card-image input file for microSHAKE3D from an MS3InputData record and
' writes it with Shift-JIS encoding. WriteInputData hands a string array to SetWriteLines, which
' fills it in order: the start marker, the initialization card and each option card, the end
' marker, and finally the title comment rows at the top of the array, which were reserved from the
' start. Every card writer takes the array and a shared row counter by reference, writes at the
' counter, advances it and grows the array with ReDim Preserve, so the counter points at the next
' unwritten element. Each card writer also stores its option number in the shared optionNo, and a
' runtime error while the lines are built becomes a False result that stops the chain.
Option Explicit On

''' <summary> microSHAKE3D入力ファイルの新規書込処理を行うモジュール
''' </summary>
Module WriteInputDataMS3
    ''' <summary>
    ''' Returns True only after the file has been written; when building the lines fails, it exits
    ''' with the default False before WriteAllLines, so no file is created or overwritten.
    ''' </summary>
    Friend Function WriteInputData(ByVal inFile As String, ByVal inData As MS3InputData) As Boolean
        Dim fc As Boolean = False
        ' Sized TitleRows + 1: indices 0 to TitleRows - 1 are left for the title rows filled last,
        ' and index TitleRows is the first slot, used by the start marker.
        Dim lines(TitleRows) As String

        If Not SetWriteLines(inData, lines) Then Exit Function

        ' WriteAllLines ends every element with a line break, so each array element becomes one
        ' card line; the end marker fills the last element, so no blank element trails it.
        System.IO.File.WriteAllLines(inFile, lines, System.Text.Encoding.GetEncoding("Shift-JIS"))

        fc = True
        Return (fc)
    End Function

    Private Function SetWriteLines(ByVal inData As MS3InputData, ByRef lines() As String) As Boolean
        Dim fc As Boolean = False
        ' The body is built from index TitleRows onward; ReDim Preserve keeps the reserved slots,
        ' so SetTitleLines can fill them afterwards, and SaveDateTime is therefore taken after the
        ' body is built.
        Dim rowNum As Integer = TitleRows

        If Not SetStartLine(lines, rowNum) Then Exit Function
        If Not SetDataLines(inData, lines, rowNum) Then Exit Function
        ' SetEndLine receives rowNum by value and writes the end marker into the slot the last
        ' card writer left at the counter, without growing the array.
        If Not SetEndLine(lines, rowNum) Then Exit Function
        If Not SetTitleLines(lines) Then Exit Function

        fc = True
        Return (fc)
    End Function

    Private Function SetStartLine(ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        On Error GoTo L0

        ' The count passed to RepeatChr is what remains of Len1Line after OpNoLineL and StartTag;
        ' OpNoLineR is shared and rewritten before each marker line.
        OpNoLineR = RepeatChr(SepTag, Len1Line - Len(OpNoLineL) - Len(StartTag))
        lines(rowNum) = OpNoLineL & StartTag & OpNoLineR
        rowNum += 1
        ' Growing the array by one after each write keeps the element at rowNum present for the
        ' next writer, and Preserve keeps the lines already written.
        ReDim Preserve lines(rowNum)

        Return (True)
' Any runtime error jumps here and the function returns False, which stops the chain in
' SetWriteLines.
L0:
        Return (fc)
    End Function

    ''' <summary>
    ''' Emits the cards in a fixed order: initialization, 20, 01, 30, 08, 02, 03, 04, then each used
    ''' 05, 17, 18, 19 and 16/21 card, then each 09 and 15 card. Arrays are walked from index 1, so
    ''' element 0 is never written, and an unallocated array makes UBound raise an error that the
    ''' handler turns into False.
    ''' </summary>
    Private Function SetDataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        Dim cardNum As Integer
        On Error GoTo L0

        ' initializetion card
        If Not SetInitializetionCardLines(inData, lines, rowNum) Then Exit Function

        ' option 20
        If Not SetOp20DataLines(inData, lines, rowNum) Then Exit Function
        ' option 01
        If Not SetOp01DataLines(inData, lines, rowNum) Then Exit Function
        ' option 30
        If Not SetOp30DataLines(inData, lines, rowNum) Then Exit Function
        ' option 08
        If CInt(inData.op08.NSOILT) > 0 Then
            ' Option 08 is written only when NSOILT converts to a positive count; an empty or
            ' non-numeric NSOILT makes CInt raise, giving False.
            If Not SetOp08DataLines(inData, lines, rowNum) Then Exit Function
        End If
        ' option 02
        If CInt(inData.op02.ML) > 0 Then
            ' Likewise, option 02 is skipped when ML is zero or negative.
            If Not SetOp02DataLines(inData, lines, rowNum) Then Exit Function
        End If
        ' option 03
        If Not SetOp03DataLines(inData, lines, rowNum) Then Exit Function
        ' option 04
        If Not SetOp04DataLines(inData, lines, rowNum) Then Exit Function
        ' option 05
        For cardNum = 1 To UBound(inData.op05)
            ' A card whose MAXDAT is 0 is skipped, header included; any other value, negative
            ' included, is written.
            If CInt(inData.op05(cardNum).MAXDAT) <> 0 Then
                If Not SetOp05171819DataLines(inData.op05, 5, lines, rowNum, cardNum) Then Exit Function
            End If
        Next
        ' option 17
        For cardNum = 1 To UBound(inData.op17)
            If CInt(inData.op17(cardNum).MAXDAT) <> 0 Then
                If Not SetOp05171819DataLines(inData.op17, 17, lines, rowNum, cardNum) Then Exit Function
            End If
        Next
        ' option 18
        For cardNum = 1 To UBound(inData.op18)
            If CInt(inData.op18(cardNum).MAXDAT) <> 0 Then
                If Not SetOp05171819DataLines(inData.op18, 18, lines, rowNum, cardNum) Then Exit Function
            End If
        Next
        ' option 19
        For cardNum = 1 To UBound(inData.op19)
            If CInt(inData.op19(cardNum).MAXDAT) <> 0 Then
                If Not SetOp05171819DataLines(inData.op19, 19, lines, rowNum, cardNum) Then Exit Function
            End If
        Next
        ' option 16 or 21
        For cardNum = 1 To UBound(inData.op16op21)
            If CInt(inData.op16op21(cardNum).MAXDAT) <> 0 Then
                ' Whether this card is labeled 16 or 21 is decided inside SetOp1621DataLines from
                ' the option 04 KSIG field, not by the array.
                If Not SetOp1621DataLines(inData, lines, rowNum, cardNum) Then Exit Function
            End If
        Next
        ' option 09
        For cardNum = 1 To UBound(inData.op09)
            ' Each op09 and op15 element from index 1 is written, with no check on its contents.
            If Not SetOp09DataLines(inData, lines, rowNum, cardNum) Then Exit Function
        Next
        ' option 15
        For cardNum = 1 To UBound(inData.op15)
            If Not SetOp15DataLines(inData, lines, rowNum, cardNum) Then Exit Function
        Next

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetInitializetionCardLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        ' optionNo is shared: it is set before any work, so after a False return it still holds
        ' the number of the card whose writer failed.
        optionNo = 0 ' initializetion card = 0
        On Error GoTo L0

        ' ColLine precedes this data line, just as SetOptionCardLines puts it last among each
        ' option card's header lines.
        lines(rowNum) = ColLine
        rowNum += 1
        ReDim Preserve lines(rowNum)
        ' Fixed columns: MAMAX in 1-5, blanks in 6-30, GTT in 31-40, KEYDAMPR in 41-45. PadLeft
        ' only pads, so a value longer than its width shifts every later field right.
        lines(rowNum) = inData.init.MAMAX.PadLeft(5) & Space(25) & inData.init.GTT.PadLeft(10) & inData.init.KEYDAMPR.PadLeft(5)
        rowNum += 1
        ReDim Preserve lines(rowNum)

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp01DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        Dim lineNo As Integer
        optionNo = 1
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 1) Then Exit Function

        ' NV and MA take 5 columns each, DT and FMAX 10 each, and TITLE follows unpadded from
        ' column 31.
        lines(rowNum) = inData.op01.NV.PadLeft(5) & inData.op01.MA.PadLeft(5) & inData.op01.DT.PadLeft(10) & _
                        inData.op01.FMAX.PadLeft(10) & inData.op01.TITLE
        rowNum += 1
        ReDim Preserve lines(rowNum)

        With inData.op01
            ' All three InWave entries are always written, two lines each, whatever INWFLG holds.
            For lineNo = 1 To 3
                ReDim Preserve lines(rowNum + 2)
                lines(rowNum) = .InWave(lineNo).INWFLG.PadLeft(5) & .InWave(lineNo).FNAME
                rowNum += 1
                lines(rowNum) = .InWave(lineNo).XF.PadLeft(10) & .InWave(lineNo).XMAX.PadLeft(10) & _
                                .InWave(lineNo).NSKIP.PadLeft(5) & .InWave(lineNo).FMT
                rowNum += 1
            Next
        End With

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp30DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        optionNo = 30
        ' NSCL and NSCH are text compared with numbers, so they are converted first; when both are
        ' 0 the whole card, header included, is omitted, though optionNo is already 30. This runs
        ' before the handler is set, so a conversion error reaches the handler in SetDataLines,
        ' which also returns False.
        If inData.op30.NSCL = 0 And inData.op30.NSCH = 0 Then Return (True)
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 30) Then Exit Function

        ' nano second N7,14
        If inData.op30.NSCL = 0 Then
            ' NSCL selects how many of F1 and F2 follow its count: none for 0, F1 for 1, F1 and F2
            ' for 2. For any other value the slot stays unset while the row still advances, so
            ' WriteAllLines writes an empty line.
            lines(rowNum) = inData.op30.NSCL.PadLeft(5)
        ElseIf inData.op30.NSCL = 1 Then
            lines(rowNum) = inData.op30.NSCL.PadLeft(5) & inData.op30.F1.PadLeft(10)
        ElseIf inData.op30.NSCL = 2 Then
            lines(rowNum) = inData.op30.NSCL.PadLeft(5) & inData.op30.F1.PadLeft(10) & _
                            inData.op30.F2.PadLeft(10)
        End If
        rowNum += 1
        ReDim Preserve lines(rowNum)
        ' nano second N15,16
        If inData.op30.NSCH = 0 Then
            ' NSCH chooses F3 and F4 the same way on the second line.
            lines(rowNum) = inData.op30.NSCH.PadLeft(5)
        ElseIf inData.op30.NSCH = 1 Then
            lines(rowNum) = inData.op30.NSCH.PadLeft(5) & inData.op30.F3.PadLeft(10)
        ElseIf inData.op30.NSCH = 2 Then
            lines(rowNum) = inData.op30.NSCH.PadLeft(5) & inData.op30.F3.PadLeft(10) & _
                            inData.op30.F4.PadLeft(10)
        End If
        rowNum += 1
        ReDim Preserve lines(rowNum)

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp02DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        Dim lineNo As Integer
        optionNo = 2
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 2) Then Exit Function

        ' Columns 1-5 are blank and ML takes 6-10, so the line is 10 long before any optional
        ' field is added.
        lines(rowNum) = Space(5) & inData.op02.ML.PadLeft(5)
        ' IDNT starts at column 16, unpadded; IsNothing is true only for Nothing, so an empty IDNT
        ' still adds the five blanks.
        If Not IsNothing(inData.op02.IDNT) Then
            lines(rowNum) &= Space(5) & inData.op02.IDNT
        End If
        If Not IsNothing(inData.op02.OBP) Then
            ' Without IDNT the line is still 10 long, so five blanks bring it to 15, where the
            ' IDNT field would start.
            If lines(rowNum).Length = 10 Then lines(rowNum) &= Space(5)
            ' The IDNT field counts as 50 columns as measured by LenB, so OBP lands in columns
            ' 66-75; for example, an IDNT that LenB measures as 12 gives 10 + 5 + 12 = 27, then 38
            ' blanks reach 65 before the 10-wide OBP.
            lines(rowNum) &= Space(50 - LenB(inData.op02.IDNT)) & inData.op02.OBP.PadLeft(10)
        End If
        If Not IsNothing(inData.op02.NFLG) Then
            ' NFLG belongs in columns 78-80: a bare 10-long line gets 65 blanks, any line up to 65
            ' is padded to 75, and a longer line, such as one ending with OBP at 75, is left as is
            ' before the two blanks.
            Select Case LenB(lines(rowNum))
                Case 10 : lines(rowNum) &= Space(65)
                Case Is <= 65 : lines(rowNum) &= Space(75 - LenB(lines(rowNum)))
            End Select
            lines(rowNum) &= Space(2) & inData.op02.NFLG.PadLeft(3)
        End If
        rowNum += 1
        ' Makes room for ML layer lines plus the next slot: the loop writes rowNum to rowNum + ML
        ' - 1 and leaves rowNum at the new bound.
        ReDim Preserve lines(rowNum + CInt(inData.op02.ML))

        For lineNo = 1 To CInt(inData.op02.ML)
            With inData.op02.Layer(lineNo)
                ' Each layer fills exactly 80 columns: two 5-wide fields, six 10-wide fields, then
                ' BO in 8 and KBO in 2.
                lines(rowNum) = .K.PadLeft(5) & .JCARV0.PadLeft(5) & .HL.PadLeft(10) & .W.PadLeft(10) & _
                                .GMOD.PadLeft(10) & .VS.PadLeft(10) & .POM.PadLeft(10) & .B.PadLeft(10) & _
                                .BO.PadLeft(8) & .KBO.PadLeft(2)
                rowNum += 1
            End With
        Next

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp03DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        optionNo = 3
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 3) Then Exit Function

        lines(rowNum) = inData.op03.IN_.PadLeft(5) & inData.op03.INT_.PadLeft(5)
        rowNum += 1
        ReDim Preserve lines(rowNum)

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp04DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        optionNo = 4
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 4) Then Exit Function

        With inData.op04
            ' KSIG, in columns 31-35 here, is also read by SetOp1621DataLines to choose between
            ' option 16 and 21.
            lines(rowNum) = .KS.PadLeft(5) & .ITMAX.PadLeft(5) & .ERR.PadLeft(10) & .PRMUL.PadLeft(10) & _
                            .KSIG.PadLeft(5) & .NOUT.PadLeft(5) & .NFLG_IT.PadLeft(5)
        End With
        rowNum += 1
        ReDim Preserve lines(rowNum)

        Return (True)
L0:
        Return (fc)
    End Function

    ''' <summary>
    ''' Shared writer for options 05, 17, 18 and 19: opNo sets the header number and whether the
    ''' reference fields appear, and index picks the card in the passed array.
    ''' </summary>
    Private Function SetOp05171819DataLines(ByVal op05171819() As Option05171819, ByVal opNo As Byte, _
                                           ByRef lines() As String, ByRef rowNum As Integer, _
                                           ByVal index As Integer) As Boolean
        Dim fc As Boolean = False
        Dim xNo As Integer
        Dim ijk As Integer
        Dim lineNo As Integer
        Dim lineJk As Integer
        optionNo = opNo
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, opNo) Then Exit Function

        With op05171819(index)
            lines(rowNum) = .MAXDAT.PadLeft(5)
            ' Option 17 cards carry only MAXDAT; the others add KIJUNL and KIJUNT in columns 6-15.
            If opNo <> 17 Then
                lines(rowNum) &= .KIJUNL.PadLeft(5) & .KIJUNT.PadLeft(5)
            End If
            rowNum += 1
            ReDim Preserve lines(rowNum)

            ' line numbers
            lineNo = CInt(.MAXDAT) \ 15
            ' lineNo is MAXDAT divided by 15 rounded up, the rows one block needs at fifteen
            ' 5-wide values a row.
            If CInt(.MAXDAT) Mod 15 > 0 Then lineNo += 1
            ' Three blocks, LL5, LT5 and LP5, of lineNo rows each; for MAXDAT 32, 32 \ 15 is 2
            ' with remainder 2, so lineNo is 3 and the bound moves up by 9, where rowNum ends.
            ReDim Preserve lines(rowNum + lineNo * 3)
            ' J terms
            For lineJk = 1 To lineNo
                xNo = 0
                ' ijk is the 1-based index across all rows; a row ends after 15 values or when ijk
                ' reaches MAXDAT, so with MAXDAT 32 the third row holds only values 31 and 32.
                Do Until xNo = 15
                    xNo += 1
                    ijk = (lineJk - 1) * 15 + xNo
                    ' Appending to an unset slot works because concatenating Nothing with & yields
                    ' the other operand.
                    lines(rowNum) &= .LL5(ijk).PadLeft(5)
                    If ijk = CInt(.MAXDAT) Then Exit Do
                Loop
                rowNum += 1
            Next
            ' K terms
            For lineJk = 1 To lineNo
                xNo = 0
                Do Until xNo = 15
                    xNo += 1
                    ijk = (lineJk - 1) * 15 + xNo
                    lines(rowNum) &= .LT5(ijk).PadLeft(5)
                    If ijk = CInt(.MAXDAT) Then Exit Do
                Loop
                rowNum += 1
            Next
            ' P terms
            For lineJk = 1 To lineNo
                xNo = 0
                Do Until xNo = 15
                    xNo += 1
                    ijk = (lineJk - 1) * 15 + xNo
                    lines(rowNum) &= .LP5(ijk).PadLeft(5)
                    If ijk = CInt(.MAXDAT) Then Exit Do
                Loop
                rowNum += 1
            Next
        End With

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp08DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        Dim xNo As Integer
        Dim ijk As Integer
        Dim ij As Integer
        Dim lineNo As Integer
        Dim i As Integer
        Dim IDNT1 As String
        optionNo = 8
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 8) Then Exit Function

        lines(rowNum) = inData.op08.NSOILT.PadLeft(5)
        ' VB string comparison treats Nothing and an empty string as equal, so DTITLE is added,
        ' after 25 blanks, only when it has text.
        If Not inData.op08.DTITLE = Nothing Then lines(rowNum) &= Space(25) & inData.op08.DTITLE
        rowNum += 1
        ReDim Preserve lines(rowNum)

        For i = 1 To CInt(inData.op08.NSOILT)
            ' i point's data
            With inData.op08.Curve(i)
                ' line numbers
                lineNo = CInt(.NV1) \ 8
                ' lineNo is NV1 divided by 8 rounded up, as each row holds eight 10-wide values.
                If CInt(.NV1) Mod 8 > 0 Then lineNo += 1
                ' Per curve: a header and lineNo rows each of X1 and Y1, then a second header and
                ' lineNo rows each of X2 and Y2; for NV1 20, lineNo is 3 and the bound grows by (1
                ' + 6) * 2 = 14.
                ReDim Preserve lines(rowNum + (1 + lineNo * 2) * 2)

                ' IDNT1
                IDNT1 = .ID1 & Space(44 - LenB(.ID1))
                ' ID1 is padded until LenB measures 44 columns, placing it in 11-54, and INTERP
                ' lands in 71-75.
                lines(rowNum) = .NV1.PadLeft(5) & Space(5) & IDNT1 & Space(16) & .INTERP.PadLeft(5)

                ' INTERP is text compared with 2, so a value of 2 leaves columns 76-80 blank,
                ' while any other value writes MEXTR there.
                Select Case .INTERP
                    Case 2
                        lines(rowNum) &= Space(5)
                    Case Else : lines(rowNum) &= .MEXTR.PadLeft(5)
                End Select

                rowNum += 1

                ' x1 terms
                For ij = 1 To lineNo
                    xNo = 0
                    Do Until xNo = 8
                        xNo += 1
                        ijk = (ij - 1) * 8 + xNo
                        lines(rowNum) &= .X1(ijk).PadLeft(10)
                        If ijk = CInt(.NV1) Then Exit Do
                    Loop
                    rowNum += 1
                Next
                ' y1 terms
                For ij = 1 To lineNo
                    xNo = 0
                    Do Until xNo = 8
                        xNo += 1
                        ijk = (ij - 1) * 8 + xNo
                        lines(rowNum) &= .Y1(ijk).PadLeft(10)
                        If ijk = CInt(.NV1) Then Exit Do
                    Loop
                    rowNum += 1
                Next
                ' The second curve header has NV2 and ID2 only; the X2 and Y2 blocks reuse lineNo
                ' from NV1, and a row ends early only when the index equals NV2.
                lines(rowNum) = .NV2.PadLeft(5) & Space(5) & .ID2
                rowNum += 1
                ' x2 terms
                For ij = 1 To lineNo
                    xNo = 0
                    Do Until xNo = 8
                        xNo += 1
                        ijk = (ij - 1) * 8 + xNo
                        lines(rowNum) &= .X2(ijk).PadLeft(10)
                        If ijk = CInt(.NV2) Then Exit Do
                    Loop
                    rowNum += 1
                Next
                ' y2 terms
                For ij = 1 To lineNo
                    xNo = 0
                    Do Until xNo = 8
                        xNo += 1
                        ijk = (ij - 1) * 8 + xNo
                        lines(rowNum) &= .Y2(ijk).PadLeft(10)
                        If ijk = CInt(.NV2) Then Exit Do
                    Loop
                    rowNum += 1
                Next
            End With
        Next

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp09DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer, ByVal index As Integer) As Boolean
        Dim fc As Boolean = False
        Dim xNo As Integer

        optionNo = 9
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 9) Then Exit Function

        ' Grows once by Op09Rows for the three lines below; a slot for the next writer remains
        ' after them only if Op09Rows is at least 3.
        ReDim Preserve lines(rowNum + Op09Rows)
        With inData.op09(index)
            lines(rowNum) = .LL1.PadLeft(5) & .LT1.PadLeft(5)
            rowNum += 1
            ' ND takes columns 1-5 and also limits how many ZLD values go on the next line.
            lines(rowNum) = .ND.PadLeft(5) & Space(5) & .KA.PadLeft(5) & .KV.PadLeft(5) & _
                            .KD.PadLeft(5) & .N.PadLeft(5) & .T1.PadLeft(10) & .TN.PadLeft(10)
            rowNum += 1
            ' At most eight ZLD values are written; the loop ends at ND, so an ND of 8 or more, or
            ' one the loop never reaches, writes all eight.
            For xNo = 1 To 8
                lines(rowNum) &= .ZLD(xNo).PadLeft(10)
                If xNo = CInt(.ND) Then Exit For
            Next
            rowNum += 1
        End With

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp15DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer, ByVal index As Integer) As Boolean
        Dim fc As Boolean = False
        optionNo = 15
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 15) Then Exit Function

        With inData.op15(index)
            ' Five 5-wide fields fill columns 1-25, DFA takes 26-35, then IDAMP follows unpadded
            ' from column 36.
            lines(rowNum) = .LIN.PadLeft(5) & .LINT.PadLeft(5) & .LOUT.PadLeft(5) & .LOTP.PadLeft(5) & _
                            .KP.PadLeft(5) & .DFA.PadLeft(10) & .IDAMP
        End With
        rowNum += 1
        ReDim Preserve lines(rowNum)

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp1621DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer, ByVal index As Integer) As Boolean
        Dim fc As Boolean = False
        Dim op16or21 As Byte
        Dim xNo As Integer
        Dim ijk As Integer
        Dim lineJK As Integer
        Dim lineNo As Integer
        op16or21 = 16
        ' KSIG converting to 1 selects option 21, anything else 16; a value CByte cannot convert
        ' raises before this function's handler is set, so the handler in SetDataLines returns
        ' False.
        If CByte(inData.op04.KSIG) = 1 Then op16or21 = 21

        optionNo = op16or21
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, op16or21) Then Exit Function

        With inData.op16op21(index)
            ' MAXDAT and KEYMAX take columns 1-10; the blocks below lay out LLL and then LLGS,
            ' fifteen values a row, as in SetOp05171819DataLines.
            lines(rowNum) = .MAXDAT.PadLeft(5) & .KEYMAX.PadLeft(5)
            rowNum += 1
            ReDim Preserve lines(rowNum)
            ' line numbers
            lineNo = CInt(.MAXDAT) \ 15
            If CInt(.MAXDAT) Mod 15 > 0 Then lineNo += 1
            ' Two blocks of lineNo rows plus the spare slot.
            ReDim Preserve lines(rowNum + lineNo * 2)
            ' J terms
            For lineJK = 1 To lineNo
                xNo = 0
                Do Until xNo = 15
                    xNo += 1
                    ijk = (lineJK - 1) * 15 + xNo
                    lines(rowNum) &= .LLL(ijk).PadLeft(5)
                    If ijk = CInt(.MAXDAT) Then Exit Do
                Loop
                rowNum += 1
            Next
            For lineJK = 1 To lineNo
                xNo = 0
                Do Until xNo = 15
                    xNo += 1
                    ijk = (lineJK - 1) * 15 + xNo
                    lines(rowNum) &= .LLGS(ijk).PadLeft(5)
                    If ijk = CInt(.MAXDAT) Then Exit Do
                Loop
                rowNum += 1
            Next
        End With

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetOp20DataLines(ByVal inData As MS3InputData, ByRef lines() As String, ByRef rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        optionNo = 20
        On Error GoTo L0

        If Not SetOptionCardLines(lines, rowNum, 20) Then Exit Function

        ' Option 20 is always written, as a single 5-wide IFLGT7 line.
        lines(rowNum) = inData.op20.IFLGT7.PadLeft(5)
        rowNum += 1
        ReDim Preserve lines(rowNum)

        Return (True)
L0:
        Return (fc)
    End Function

    ''' <summary>
    ''' Writes the three lines that open every option card: a marker line holding the option number,
    ''' the OptTag line and ColLine. Callers write their first data line at the returned rowNum
    ''' without growing the array, so OpCardRows must cover the three lines and that slot.
    ''' </summary>
    Private Function SetOptionCardLines(ByRef lines() As String, ByRef rowNum As Integer, ByVal opNo As Byte) As Boolean
        Dim fc As Boolean = False
        On Error GoTo L0

        ReDim Preserve lines(rowNum + OpCardRows)
        ' The fill count takes away OpNoLineL, OptionTag, the digits of opNo and one more column,
        ' so one- and two-digit option numbers give the same total as long as Sp1 is one
        ' character.
        OpNoLineR = RepeatChr(SepTag, Len1Line - Len(OpNoLineL) - Len(OptionTag) - Len(opNo.ToString) - 1)
        lines(rowNum) = OpNoLineL & OptionTag & opNo.ToString & Sp1 & OpNoLineR
        rowNum += 1
        ' The option number is right-aligned to LenOptionNo columns after OptTag.
        lines(rowNum) = OptTag & opNo.ToString.PadLeft(LenOptionNo)
        rowNum += 1
        lines(rowNum) = ColLine
        rowNum += 1

        Return (True)
L0:
        Return (fc)
    End Function

    Private Function SetEndLine(ByRef lines() As String, ByVal rowNum As Integer) As Boolean
        Dim fc As Boolean = False
        On Error GoTo L0

        OpNoLineR = RepeatChr(SepTag, Len1Line - Len(OpNoLineL) - Len(EndTag))
        ' The end marker is built like the start marker, with EndTag in place of StartTag.
        lines(rowNum) = OpNoLineL & EndTag & OpNoLineR

        Return (True)
L0:
        Return (fc)
    End Function

    ''' <summary>
    ''' Fills indices 0 to TitleRows - 1, each starting with CommentTag: rows 1 and 6 get 79 SepTag
    ''' characters, row 2 the save time right-aligned to 79, rows 3 and 4 TitleTag and TitleName
    ''' right-aligned to 20 and 65, and any other row only CommentTag.
    ''' </summary>
    Private Function SetTitleLines(ByRef lines() As String) As Boolean
        Dim fc As Boolean = False
        Dim titleLine As String
        Dim i As Integer
        On Error GoTo L0

        For i = 1 To TitleRows
            titleLine = CommentTag
            Select Case i
                Case 1, 6 : titleLine &= RepeatChr(SepTag, 79)
                Case 2
                    ' The time is stored in the shared SaveDateTime as well as written, and
                    ' ToString formats it in the current culture.
                    SaveDateTime = Now
                    titleLine &= SaveDateTime.ToString.PadLeft(79)
                Case 3 : titleLine &= TitleTag.PadLeft(20)
                Case 4 : titleLine &= TitleName.PadLeft(65)
            End Select
            lines(i - 1) = titleLine
        Next

        Return (True)
L0:
        Return (fc)
    End Function
End Module
