' Reads a binary results file made of named sections and stores them in outData. Each section
' begins with two 4-byte words, and the second word is the section name. A section-specific parser
' then consumes the body, including the 4-byte framing words between records. ReadOutput
' alternates between reading a name and dispatching the body: MAT fills outData.mat, MAXR appends
' to outData.maxr and may raise outData.solv_ver, and other names append to outData.wave, spec or
' ampl. Numbers are decoded with BitConverter at fixed byte offsets, so the layout below must
' match the writer exactly.
Imports System.IO
Imports System.Text

Module ReadBinaryOutput

    Friend isOutputRead As Boolean

    ''' <summary>
    ''' Returns False only when the file does not exist. Otherwise it returns True, even if a
    ''' section fails partway, and keeps whatever sections were stored before the failure.
    ''' </summary>
    Friend Function ReadOutput(ByVal bFile As String) As Boolean
        Dim glret As Boolean = True

        If Dir(bFile) = "" Then Return False
        ' Initialize runs once, before any section is parsed, so the appends below start from its
        ' state.
        outData.Initialize()

        Using fsBin As New FileStream(bFile, FileMode.Open, FileAccess.Read)
            Dim getOutFlag As Boolean
            Dim outname As String = Nothing
            getOutFlag = False
            ' getOutFlag alternates the loop between reading a section name and parsing that
            ' section's body.
            Do
                If getOutFlag = False Then
                    outname = GetOutputName(fsBin)
                    Select Case outname
                        Case Nothing
                            Exit Do     '  EOF
                        Case Else
                            getOutFlag = True
                    End Select
                Else
                    Dim ret = GetOutput(outData, fsBin, outname)
                    ' A False result from any parser ends the whole read, whether the cause is end
                    ' of file or a decoding error.
                    If ret = False Then
                        Exit Do                 ' ファイルの終わり
                    ElseIf ret = glret Then
                        ' OK
                    Else
                        Continue Do
                    End If
                    getOutFlag = False
                End If
            Loop
        End Using

        Return True
    End Function

    ''' <summary>
    ''' The first 4-byte word is read and discarded. If the second read returns no bytes, the stream
    ''' is exhausted and Nothing is returned, which ends the loop in ReadOutput.
    ''' </summary>
    Private Function GetOutputName(ByRef fs As FileStream) As String
        Dim bytData(3) As Byte
        Dim n As Integer = fs.Read(bytData, 0, bytData.Length)       ' LRECL OF OUTPUT FILE
        n = fs.Read(bytData, 0, bytData.Length)                  ' JOB DESCRIPTION
        If n = 0 Then Return Nothing
        Return Encoding.ASCII.GetString(bytData, 0, bLen4)
    End Function

    ''' <summary>
    ''' Any name other than MAT or MAXR goes to the wave/spectrum/amplitude parser.
    ''' </summary>
    Private Function GetOutput(ByRef oData As DefinitionOutput.MS3Output, ByRef fs As FileStream, ByVal name As String) As Boolean
        GetOutput = False
        Select Case name
            Case U07NameMAT
                Return GetOutputMAT(oData, fs)
            Case U07NameMAXR
                Return GetOutputMAXR(oData, fs)
            Case Else ' "WAVE", "SPEC", "AMPL"
                Return GetOutputWAVE_SPEC_AMPL(oData, fs, name)
        End Select
    End Function

    ''' <summary>
    ''' Layout: lrec word, two skipped words, then a 52-byte block holding msoil, ml and mwl at
    ''' offsets 0, 4 and 8, a 24-byte ident at 12 and a 16-byte title at 36. Then one framing word
    ''' follows, and for each layer a word, a 52-byte record and a word.
    ''' </summary>
    Private Function GetOutputMAT(ByRef oData As DefinitionOutput.MS3Output, ByRef fs As FileStream) As Boolean
        Try

            Dim bytData(3) As Byte
            Dim n As Integer
            ' データ数の取り出し
            n = fs.Read(bytData, 0, bytData.Length)                  ' LRECL
            oData.mat.lrec = BitConverter.ToInt32(bytData, 0)
            n = fs.Read(bytData, 0, bytData.Length)                  ' LAST MAT 
            n = fs.Read(bytData, 0, bytData.Length)                  ' LAY = NLAST 
            Dim int52(51) As Byte
            n = fs.Read(int52, 0, int52.Length)                      ' INSTRUCT
            oData.mat.msoil = BitConverter.ToInt32(int52, 0)
            oData.mat.ml = BitConverter.ToInt32(int52, 4)
            oData.mat.mwl = BitConverter.ToInt32(int52, 8)
            oData.mat.ident = Trim(Encoding.ASCII.GetString(int52, 12, 24))
            oData.mat.title = Trim(Encoding.ASCII.GetString(int52, 36, 16))

            ' Initialize is called only after ml has been read.
            oData.mat.Initialize()
            n = fs.Read(bytData, 0, bytData.Length)
            ' Layers are indexed from 1 to ml, the same range OutputList walks. Each 52-byte
            ' record holds two Int32 values followed by eleven Single values at 4-byte steps.
            For i As Integer = 1 To oData.mat.ml
                n = fs.Read(bytData, 0, bytData.Length)
                n = fs.Read(int52, 0, int52.Length)
                With oData.mat.layer(i)
                    .i_ = BitConverter.ToInt32(int52, 0)
                    .jcarv = BitConverter.ToInt32(int52, 4)
                    .h = BitConverter.ToSingle(int52, 8)
                    .wl = BitConverter.ToSingle(int52, 12)
                    .gl = BitConverter.ToSingle(int52, 16)
                    .bl = BitConverter.ToSingle(int52, 20)
                    .po = BitConverter.ToSingle(int52, 24)
                    .emx = BitConverter.ToSingle(int52, 28)
                    .stra = BitConverter.ToSingle(int52, 32)
                    .vs = BitConverter.ToSingle(int52, 36)
                    .vp = BitConverter.ToSingle(int52, 40)
                    .ger = BitConverter.ToSingle(int52, 44)
                    .ber = BitConverter.ToSingle(int52, 48)
                End With

                n = fs.Read(bytData, 0, bytData.Length)
            Next

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function GetOutputMAXR(ByRef oData As DefinitionOutput.MS3Output, ByRef fs As FileStream) As Boolean
        Try

            Dim bytData(3) As Byte
            Dim n As Integer
            Dim j As Integer
            Dim i As Integer

            ' Grows maxr by one element and fills the new last element, so each MAXR section adds
            ' one entry.
            ReDim Preserve oData.maxr(oData.maxr.Length)

            With oData.maxr(oData.maxr.Length - 1)

                ' This 16-byte header holds nc1, nc2 and lrec at offsets 0, 4 and 8. The last four
                ' bytes are read but not used.
                Dim int16(15) As Byte
                n = fs.Read(int16, 0, int16.Length)
                .nc1 = BitConverter.ToInt32(int16, 0)
                .nc2 = BitConverter.ToInt32(int16, 4)
                .lrec = BitConverter.ToInt32(int16, 8)
                ' データ数の取り出し
                Dim int8(7) As Byte
                n = fs.Read(int8, 0, int8.Length)                   ' MAXR(III),   III=1,NSTP

                ' The step count comes from the second Int32 of the 8-byte record, and Initialize
                ' runs only after it is known.
                .n = BitConverter.ToInt32(int8, 4)
                .Initialize()

                ' nc1 decides how many values each step holds. ReDim rslt(12, n) gives
                ' GetLength(0) = 13, so the loop below reads 12 Singles, or 48 bytes, per step.
                ' ReDim rslt(8, n) gives 8 Singles, or 32 bytes. Row and step index 0 are left
                ' unused.
                Select Case .nc1
                    Case 105, 106, 205 To 210
                        ReDim .rslt(12, .n)
                    Case 113, 201 To 204, 213 To 215
                        ReDim .rslt(8, .n)
                End Select

                ' There are n pairs of Int32 values, i1 and i2, one 8-byte record per step.
                For i = 1 To .n                 ' nstp
                    n = fs.Read(int8, 0, int8.Length)
                    .i1(i) = BitConverter.ToInt32(int8, 0)
                    .i2(i) = BitConverter.ToInt32(int8, 4)
                Next
                ' 計算数値の展開
                For j = 1 To .n
                    Dim bytRslt(4 * (.rslt.GetLength(0) - 1) - 1) As Byte
                    n = fs.Read(bytRslt, 0, bytRslt.Length)
                    For i = 1 To .rslt.GetLength(0) - 1
                        .rslt(i, j) = BitConverter.ToSingle(bytRslt, 4 * (i - 1))
                    Next
                Next
                ' This reads the trailing framing word of the section.
                n = fs.Read(bytData, 0, bytData.Length)

                ' solv_ver is raised, never lowered, by these cases. Codes 207–210 set it to 23.
                ' Codes 201–206 and 213 change it only from 1 to 2. Codes 214 and 215 set 22
                ' unless it is already 23 or more. So reading 207 then 214 leaves 23, while 214
                ' then 207 ends at 23 as well.
                Select Case .nc1
                    Case Is >= 200
                        Select Case .nc1
                            Case 207 To 210
                                oData.solv_ver = 23
                            Case 201 To 206, 213
                                If oData.solv_ver = 1 Then
                                    oData.solv_ver = 2
                                End If
                            Case 214, 215
                                If oData.solv_ver < 23 Then
                                    oData.solv_ver = 22
                                End If
                        End Select
                End Select

            End With

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function GetOutputWAVE_SPEC_AMPL(ByRef oData As DefinitionOutput.MS3Output, ByRef fs As FileStream, ByVal name As String) As Boolean
        Try

            Dim bytData(3) As Byte
            Dim n As Integer
            Dim i As Integer

            ' The section is built in a temporary object and added to outData only at the end, so
            ' a failed read leaves no partial entry.
            Dim wsa As New DefinitionOutput.U07WaveSpecAmpl    ' 一時作業データ
            ' WAVE◎SPEC◎AMPL
            Dim int36(35) As Byte
            ' This 36-byte header holds six Int32 codes at offsets 0–20, a Double at 24 and lrec
            ' at 32.
            n = fs.Read(int36, 0, int36.Length)
            wsa.nc1 = BitConverter.ToInt32(int36, 0)
            wsa.nc2 = BitConverter.ToInt32(int36, 4)
            wsa.nc3 = BitConverter.ToInt32(int36, 8)
            wsa.nc4 = BitConverter.ToInt32(int36, 12)
            wsa.nc5 = BitConverter.ToInt32(int36, 16)
            wsa.nc6 = BitConverter.ToInt32(int36, 20)
            wsa.dump = BitConverter.ToDouble(int36, 24)
            wsa.lrec = BitConverter.ToInt32(int36, 32)

            n = fs.Read(bytData, 0, bytData.Length)     ' IBLK(1)
            n = fs.Read(bytData, 0, bytData.Length)     ' IBLK(2)

            Dim int28(27) As Byte
            ' nsize is at offset 0 and dt is a Double at offset 4, followed by four Singles at
            ' offsets 12–24.
            n = fs.Read(int28, 0, int28.Length)     ' WAVE, NSIZE, DT, YMAX NSIZE, YMIN NSIZE
            wsa.nsize = BitConverter.ToInt32(int28, 0)
            wsa.dt = BitConverter.ToDouble(int28, 4)
            wsa.ymax1 = BitConverter.ToSingle(int28, 12)
            wsa.ymax2 = BitConverter.ToSingle(int28, 16)
            wsa.ymin1 = BitConverter.ToSingle(int28, 20)
            wsa.ymin2 = BitConverter.ToSingle(int28, 24)
            n = fs.Read(bytData, 0, bytData.Length)     ' IBLK(3)
            ' Only SPEC carries an X array, framed by a word on each side. Arrays are 1-based and
            ' sized nsize + 1. For example, nsize = 1024 reads 4096 bytes.
            If name = U07NameSPEC Then
                n = fs.Read(bytData, 0, bytData.Length)
                Dim bytX(4 * wsa.nsize - 1) As Byte
                n = fs.Read(bytX, 0, bytX.Length)       ' X(III),   III=1,NSIZE
                ReDim wsa.x(wsa.nsize)
                For i = 1 To wsa.nsize
                    wsa.x(i) = BitConverter.ToSingle(bytX, 4 * (i - 1))
                Next
                n = fs.Read(bytData, 0, bytData.Length)
            End If
            ' Every section carries a Y array of nsize Singles between framing words.
            n = fs.Read(bytData, 0, bytData.Length)
            Dim bytY(4 * wsa.nsize - 1) As Byte
            n = fs.Read(bytY, 0, bytY.Length)           ' Y(III),   III=1,NSIZE
            ReDim wsa.y(wsa.nsize)
            For i = 1 To wsa.nsize
                wsa.y(i) = BitConverter.ToSingle(bytY, 4 * (i - 1))
            Next
            n = fs.Read(bytData, 0, bytData.Length)
            ' Only AMPL carries an additional Z array with the same layout.
            If name = U07NameAMPL Then
                n = fs.Read(bytData, 0, bytData.Length)
                Dim bytZ(4 * wsa.nsize - 1) As Byte
                n = fs.Read(bytZ, 0, bytZ.Length)           ' Z(III),   III=1,NSIZE
                ReDim wsa.z(wsa.nsize)
                For i = 1 To wsa.nsize
                    wsa.z(i) = BitConverter.ToSingle(bytZ, 4 * (i - 1))
                Next
                n = fs.Read(bytData, 0, bytData.Length)
            End If

            ' A short read means the file ends inside this section, so its last marker is missing.
            If n < bytData.Length Then Return False
            ' A name that matches none of these three is still parsed, but its data is not stored.
            Select Case name
                Case U07NameWAVE
                    ReDim Preserve oData.wave(oData.wave.Length)
                    oData.wave(oData.wave.Length - 1) = wsa
                Case U07NameSPEC
                    ReDim Preserve oData.spec(oData.spec.Length)
                    oData.spec(oData.spec.Length - 1) = wsa
                Case U07NameAMPL
                    ReDim Preserve oData.ampl(oData.ampl.Length)
                    oData.ampl(oData.ampl.Length - 1) = wsa
            End Select

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
