' Stand-in part shared by smpre and sf_prp_intpl (stubs/): reads the curves of option 08 of a
' microSHAKE/3D input file (.ms3) in the column layout of 004's ReadInputDataMS3/WriteInputDataMS3,
' and takes the input path from arguments that reach the stand-ins split at spaces.
Imports System.Globalization

Module Ms3Op08

    ''' <summary>One curve of option 08: strain (%), G/G0 and damping (%) at NV points.</summary>
    Structure Op08Curve
        Dim NV As Integer
        Dim ID As String
        Dim INTERP As Integer
        Dim MEXTR As Integer
        Dim X() As Double
        Dim G() As Double
        Dim H() As Double
    End Structure

    ''' <summary>KEYDAMPR of the initialization card (columns 41-45), 0 when blank.</summary>
    Friend KEYDAMPR As Integer

    Private ReadOnly enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

    ''' <summary>The path is the words from the second argument up to the last ntail ones.</summary>
    Friend Function ArgPath(ByVal args() As String, ByVal ntail As Integer) As String
        Return String.Join(" ", args, 1, args.Length - 1 - ntail)
    End Function

    ''' <summary>The path with its extension replaced as the viewer does ("a.ms3" gives "a.grp").</summary>
    Friend Function OutPath(ByVal sinp As String, ByVal sext As String) As String
        Dim ipos As Integer = sinp.LastIndexOf(".")
        If ipos < 0 Then Return sinp & sext
        Return sinp.Substring(0, ipos) & sext
    End Function

    ''' <summary>Reads the NSOILT curves of option 08; throws when the file holds none.</summary>
    Friend Function ReadOp08(ByVal inFile As String) As Op08Curve()
        ' Lines starting with "*" are comments, as in ReadInputDataMS3.
        Dim lines As List(Of String) = System.IO.File.ReadAllLines(inFile, enc).Where(Function(s) Not s.StartsWith("*")).ToList()
        Dim sinit As String = lines(0).PadRight(45)
        KEYDAMPR = If(sinit.Substring(40, 5).Trim = "", 0, CInt(sinit.Substring(40, 5)))
        Dim ln As Integer = lines.FindIndex(Function(s) s.ToUpper.StartsWith("OPT") AndAlso s.Length >= 5 AndAlso Val(s.Substring(3, 2)) = 8)
        If ln < 0 Then Throw New System.IO.InvalidDataException("no option 08 in " & inFile)
        ln += 1
        Dim crv(CInt(lines(ln).Substring(0, 5)) - 1) As Op08Curve
        ln += 1
        For i As Integer = 0 To crv.Length - 1
            ' Header: NV1 in 1-5, name in 11-54 (44 bytes of CP932), INTERP in 71-75, MEXTR from 76.
            Dim b() As Byte = enc.GetBytes(lines(ln))
            Dim nrow As Integer
            With crv(i)
                .NV = CInt(enc.GetString(b, 0, 5))
                .ID = If(b.Length > 10, enc.GetString(b, 10, Math.Min(44, b.Length - 10)).Trim, "")
                .INTERP = If(b.Length >= 75, CInt(enc.GetString(b, 70, 5)), 0)
                .MEXTR = If(b.Length > 75 AndAlso enc.GetString(b, 75, b.Length - 75).Trim <> "", CInt(enc.GetString(b, 75, b.Length - 75)), 0)
                nrow = (.NV + 7) \ 8
                ' Card 2: strains, G/G0; card 3: its header, strains again (unused), damping.
                .X = Fields(lines, ln + 1, .NV)
                .G = Fields(lines, ln + 1 + nrow, .NV)
                .H = Fields(lines, ln + 2 + 3 * nrow, .NV)
            End With
            ln += 2 + 4 * nrow
        Next
        Return crv
    End Function

    ''' <summary>n values in 10-column fields, eight to a line, from line ln on.</summary>
    Private Function Fields(ByVal lines As List(Of String), ByVal ln As Integer, ByVal n As Integer) As Double()
        Dim v(n - 1) As Double
        For i As Integer = 0 To n - 1
            Dim s As String = lines(ln + i \ 8).PadRight(80)
            v(i) = Double.Parse(s.Substring(10 * (i Mod 8), 10), CultureInfo.InvariantCulture)
        Next
        Return v
    End Function

    ''' <summary>Writes one record framed by its byte length before and after, as a Fortran
    ''' unformatted sequential file holds it.</summary>
    Friend Sub PutRecord(ByVal bw As System.IO.BinaryWriter, ByVal body As Action(Of System.IO.BinaryWriter))
        Dim ms As New System.IO.MemoryStream()
        body(New System.IO.BinaryWriter(ms))
        bw.Write(CInt(ms.Length))
        bw.Write(ms.ToArray())
        bw.Write(CInt(ms.Length))
    End Sub

End Module
