' ms3slv.exe: stand-in for the microSHAKE/3D solver, the outside program that Analysis > Run starts
' (RunSolver.solvExe) and that can't be had here.
' It reads the .ms3 named by its argument and the wave files that option 01 names, computes a plain
' LINEAR vertical wave response of the layered column in the frequency domain (SH waves for the X
' and Y components, P waves for Z; small-strain modulus and damping B of each layer, no
' strain-compatible iteration; input at layer IN_ of option 03 as 2E or E+F) and writes
' <input base>.U07 in the layout ReadBinaryOutput reads, with solver version 1 codes. Units are the
' program's (m, s, kN): the wave in m/s2, moduli as GMOD; displacement in m, strain 1 (MAXR, MAT: %).
' Bad input: <input base>.err with the reason, exit code 1.
Imports System.Text
Imports System.Text.RegularExpressions
Imports MathNet.Numerics.IntegralTransforms

Module Ms3Slv

    ' 層の物性（入力値と微小ひずみ時の値）
    Structure Layer
        Dim jc As Integer
        Dim h, w, g0, vs, po, b, rho, vp As Double
    End Structure

    ' 入力データ
    Private gtt As Double
    Private nv, nfft, ml, msoil, inLay, inType, refLay, refType As Integer
    Private dt, fmax, prmul As Double
    Private title As String = "", ident As String = ""
    Private lay() As Layer
    Private hasWave(3) As Boolean
    Private acc(3)() As Double
    ' 出力指定: {層, 0:2E / 1:E+F} (option 05, 19, 16/21), option 09 and option 15 entries
    Private outWave As New List(Of Integer()), outRdsp As New List(Of Integer()), outStrs As New List(Of Integer())
    Private specs As New List(Of Double()), ampls As New List(Of Integer())
    ' 周波数領域: input spectrum and the E, F amplitudes of each layer top (E = F = 1 at the surface)
    Private ain(3)() As Complex
    Private eA(3)(,), fA(3)(,) As Complex

    Function Main(ByVal args() As String) As Integer
        If args.Length = 0 Then Return 1
        Dim inFile As String = Path.GetFullPath(args(0))
        ' No worker threads for the FFT: under Mono a process that used the thread pool now and then
        ' hangs on its way out, after the .U07 is written.
        MathNet.Numerics.Control.UseSingleThread()
        Try
            ReadMs3(inFile)
            For d As Integer = 1 To 3
                If hasWave(d) Then Transfer(d)
            Next
            WriteU07(Path.ChangeExtension(inFile, ".U07"))
            Return 0
        Catch ex As Exception
            Try
                File.WriteAllLines(Path.ChangeExtension(inFile, ".err"), {"ms3slv: " & inFile, ex.Message})
            Catch
            End Try
            Return 1
        End Try
    End Function

    Private Sub Fail(ByVal reason As String)
        Throw New InvalidDataException(reason)
    End Sub

#Region " Input "
    Private Function Ln(ByVal c As List(Of String), ByVal i As Integer) As String
        If i < c.Count Then Return c(i)
        Return ""
    End Function

    ' Fixed columns as the program writes them (start is 1-based)
    Private Function Fld(ByVal line As String, ByVal start As Integer, Optional ByVal len As Integer = 999) As String
        If line Is Nothing OrElse line.Length < start Then Return ""
        Return Mid(line, start, len).Trim()
    End Function

    Private Function Num(ByVal line As String, ByVal start As Integer, ByVal len As Integer) As Double
        Return Val(Fld(line, start, len))
    End Function

    Private Sub ReadMs3(ByVal inFile As String)
        If Not File.Exists(inFile) Then Fail("input file not found")
        ' "*" lines are comments, "OPTnn" starts an option, the first other line is the initialization card
        Dim init As String = Nothing
        Dim ops As New List(Of KeyValuePair(Of Integer, List(Of String)))
        For Each line As String In File.ReadAllLines(inFile, Encoding.GetEncoding("shift_jis"))
            If line.StartsWith("*") Then Continue For
            If line.ToUpper().StartsWith("OPT") Then
                ops.Add(New KeyValuePair(Of Integer, List(Of String))(CInt(Val(Mid(line, 4, 2))), New List(Of String)))
            ElseIf ops.Count > 0 Then
                ops(ops.Count - 1).Value.Add(line)
            ElseIf init Is Nothing Then
                init = line
            End If
        Next
        gtt = Num(init, 31, 10)
        If gtt <= 0 Then gtt = 9.8
        prmul = 0.65
        For Each op As KeyValuePair(Of Integer, List(Of String)) In ops
            Dim c As List(Of String) = op.Value
            Select Case op.Key
                Case 1 : ReadOp01(c, Path.GetDirectoryName(inFile))
                Case 2 : ReadOp02(c)
                Case 3
                    inLay = CInt(Num(Ln(c, 0), 1, 5))
                    inType = CInt(Num(Ln(c, 0), 6, 5))
                Case 4
                    If Num(Ln(c, 0), 21, 10) > 0 Then prmul = Num(Ln(c, 0), 21, 10)
                Case 5 : outWave.AddRange(LayerList(c))
                Case 8 : msoil = CInt(Num(Ln(c, 0), 1, 5))
                Case 9
                    Dim s As New List(Of Double) From {Num(Ln(c, 0), 1, 5), Num(Ln(c, 0), 6, 5)}
                    For Each col As Integer In {11, 16, 21, 26, 31, 41}
                        s.Add(Num(Ln(c, 1), col, If(col > 26, 10, 5)))
                    Next
                    For k As Integer = 1 To CInt(Num(Ln(c, 1), 1, 5))
                        s.Add(Num(Ln(c, 2), k * 10 - 9, 10))
                    Next
                    specs.Add(s.ToArray())
                Case 15
                    ampls.Add({CInt(Num(Ln(c, 0), 1, 5)), CInt(Num(Ln(c, 0), 6, 5)), CInt(Num(Ln(c, 0), 11, 5)), CInt(Num(Ln(c, 0), 16, 5))})
                Case 16, 21 : outStrs.AddRange(LayerList(c))
                Case 19
                    outRdsp.AddRange(LayerList(c))
                    refLay = CInt(Num(Ln(c, 0), 6, 5))
                    refType = CInt(Num(Ln(c, 0), 11, 5))
            End Select
        Next
        If ml < 1 Then Fail("no layers (option 02, ML)")
        If Not hasWave.Contains(True) Then Fail("no input wave (option 01)")
        If inLay < 1 OrElse inLay > ml Then Fail("input layer IN_ (option 03) is not one of the layers 1 to " & ml)
        If refLay < 1 OrElse refLay > ml Then refLay = ml
    End Sub

    ' Layer list of options 05, 19 (LL5, LT5 rows) and 16/21 (LLL, LLGS rows), 15 to a line
    Private Function LayerList(ByVal c As List(Of String)) As List(Of Integer())
        Dim n As Integer = CInt(Num(Ln(c, 0), 1, 5))
        Dim rows As Integer = (n + 14) \ 15
        Dim lst As New List(Of Integer())
        For j As Integer = 0 To n - 1
            Dim col As Integer = (j Mod 15) * 5 + 1
            lst.Add({CInt(Num(Ln(c, 1 + j \ 15), col, 5)), CInt(Num(Ln(c, 1 + rows + j \ 15), col, 5))})
        Next
        Return lst
    End Function

    Private Sub ReadOp01(ByVal c As List(Of String), ByVal dir As String)
        nv = CInt(Num(Ln(c, 0), 1, 5))
        nfft = Math.Max(nv, CInt(Num(Ln(c, 0), 6, 5)))
        dt = Num(Ln(c, 0), 11, 10)
        fmax = Num(Ln(c, 0), 21, 10)
        title = Fld(Ln(c, 0), 31)
        If nv < 2 OrElse dt <= 0 Then Fail("option 01: NV and DT must be positive")
        For d As Integer = 1 To 3
            Dim l1 As String = Ln(c, 2 * d - 1), l2 As String = Ln(c, 2 * d)
            If Num(l1, 1, 5) = 0 Then Continue For
            hasWave(d) = True
            acc(d) = ReadWave(Path.Combine(dir, Fld(l1, 6)), Num(l2, 1, 10), Num(l2, 11, 10), CInt(Num(l2, 21, 5)), Fld(l2, 26))
        Next
    End Sub

    ' The wave file as READWAVE reads it: nskip header lines, nv numbers in the Fortran format
    ' fmt (e.g. "(8F10.4)"; free format without one), scaled by xf, or to the peak xmax
    Private Function ReadWave(ByVal file As String, ByVal xf As Double, ByVal xmax As Double, ByVal nskip As Integer, ByVal fmt As String) As Double()
        If Not IO.File.Exists(file) Then Fail("wave file not found: " & file)
        Dim m As Match = Regex.Match(fmt, "(\d*)[FEDG](\d+)(?:\.(\d+))?", RegexOptions.IgnoreCase)
        Dim lines() As String = IO.File.ReadAllLines(file)
        Dim a As New List(Of Double)
        For i As Integer = nskip To lines.Length - 1
            If a.Count >= nv Then Exit For
            If m.Success Then
                Dim w As Integer = CInt(m.Groups(2).Value)
                Dim dec As Integer = CInt(Val(m.Groups(3).Value))
                For k As Integer = 0 To CInt(If(m.Groups(1).Value = "", "1", m.Groups(1).Value)) - 1
                    Dim s As String = Fld(lines(i), k * w + 1, w)
                    ' a field without a point has dec implied decimals
                    a.Add(If(s.IndexOfAny(".EeDd".ToCharArray()) < 0, Val(s) / 10 ^ dec, Val(s.Replace("D", "E").Replace("d", "E"))))
                Next
            Else
                For Each s As String In lines(i).Split({" "c, ","c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    a.Add(Val(s))
                Next
            End If
        Next
        If a.Count < nv Then Fail("wave file " & file & " holds " & a.Count & " values, NV is " & nv)
        Dim y() As Double = a.Take(nv).ToArray()
        Dim peak As Double = y.Max(Function(v) Math.Abs(v))
        Dim f As Double = If(xf <> 0, xf, If(xmax <> 0 AndAlso peak > 0, xmax / peak, 1.0))
        Return y.Select(Function(v) v * f).ToArray()
    End Function

    Private Sub ReadOp02(ByVal c As List(Of String))
        ml = CInt(Num(Ln(c, 0), 6, 5))
        ident = Fld(Ln(c, 0), 16, 50)
        ReDim lay(Math.Max(ml, 0))
        For i As Integer = 1 To ml
            Dim s As String = Ln(c, i)
            With lay(i)
                .jc = CInt(Num(s, 6, 5))
                .h = Num(s, 11, 10) : .w = Num(s, 21, 10) : .g0 = Num(s, 31, 10)
                .vs = Num(s, 41, 10) : .po = Num(s, 51, 10) : .b = Num(s, 61, 10)
                .rho = .w / gtt
                If .rho <= 0 Then Fail("layer " & i & ": no unit weight W")
                If .g0 <= 0 Then .g0 = .rho * .vs ^ 2
                If .g0 <= 0 Then Fail("layer " & i & ": neither GMOD nor VS")
                .vs = Math.Sqrt(.g0 / .rho)
                ' Poisson's ratio: the program's assumed value (AssumpPO) when not given
                If .po <= 0 Then .po = 0.4375
                If .po >= 0.5 Then Fail("layer " & i & ": Poisson's ratio must be under 0.5")
                .vp = .vs * Math.Sqrt((2 - 2 * .po) / (1 - 2 * .po))
            End With
        Next
    End Sub
#End Region

#Region " Response "
    ' Complex modulus G(1 + 2ih) for SH (X, Y), rho Vp^2 (1 + 2ih) for P (Z)
    Private Function Modulus(ByVal d As Integer, ByVal m As Integer) As Complex
        With lay(m)
            Dim g As Double = If(d = 3, .rho * .vp ^ 2, .g0)
            Return New Complex(g, 2 * .b * g)
        End With
    End Function

    Private Function VStar(ByVal d As Integer, ByVal m As Integer) As Complex
        Return Complex.Sqrt(Modulus(d, m) / lay(m).rho)
    End Function

    ' Motion at the top of layer m as 2E (t = 0) or E+F (t = 1)
    Private Function Resp(ByVal d As Integer, ByVal j As Integer, ByVal m As Integer, ByVal t As Integer) As Complex
        If t = 0 Then Return 2 * eA(d)(j, m)
        Return eA(d)(j, m) + fA(d)(j, m)
    End Function

    Private Sub Transfer(ByVal d As Integer)
        Dim a(nfft - 1) As Complex
        For i As Integer = 0 To nv - 1
            a(i) = acc(d)(i)
        Next
        Fourier.Forward(a, FourierOptions.Matlab)
        ain(d) = a
        eA(d) = New Complex(nfft \ 2, ml) {}
        fA(d) = New Complex(nfft \ 2, ml) {}
        For j As Integer = 0 To nfft \ 2
            Dim w As Double = 2 * Math.PI * j / (nfft * dt)
            eA(d)(j, 1) = 1 : fA(d)(j, 1) = 1
            For m As Integer = 1 To ml - 1
                Dim alpha As Complex = lay(m).rho * VStar(d, m) / (lay(m + 1).rho * VStar(d, m + 1))
                Dim ep As Complex = Complex.Exp(Complex.ImaginaryOne * w * lay(m).h / VStar(d, m))
                eA(d)(j, m + 1) = 0.5 * (eA(d)(j, m) * (1 + alpha) * ep + fA(d)(j, m) * (1 - alpha) / ep)
                fA(d)(j, m + 1) = 0.5 * (eA(d)(j, m) * (1 - alpha) * ep + fA(d)(j, m) * (1 + alpha) / ep)
            Next
        Next
    End Sub

    ' Time history of wave code q (1 acc, 2 vel, 3 disp at the layer top; 41 stress, 51 strain at
    ' mid-layer) in direction d at layer m as 2E (t = 0) or E+F (t = 1)
    Private Function Series(ByVal d As Integer, ByVal q As Integer, ByVal t As Integer, ByVal m As Integer) As Double()
        Dim s(nfft - 1) As Complex
        For j As Integer = 0 To nfft \ 2
            Dim w As Double = 2 * Math.PI * j / (nfft * dt)
            If fmax > 0 AndAlso j / (nfft * dt) > fmax Then Exit For
            ' input over its own 2E or E+F amplitude; velocity and displacement have no 0 Hz term
            Dim a As Complex = ain(d)(j) / Resp(d, j, inLay, inType)
            If j = 0 AndAlso q <> 1 Then Continue For
            Select Case q
                Case 1 : s(j) = Resp(d, j, m, t) * a
                Case 2 : s(j) = Resp(d, j, m, t) * a / (Complex.ImaginaryOne * w)
                Case 3 : s(j) = Resp(d, j, m, t) * a / (-w * w)
                Case Else
                    ' du/dz with u and z in m; stress = modulus * strain
                    Dim k As Complex = w / VStar(d, m)
                    Dim p As Complex = Complex.Exp(Complex.ImaginaryOne * k * lay(m).h / 2)
                    Dim e As Complex = eA(d)(j, m), f As Complex = fA(d)(j, m)
                    s(j) = Complex.ImaginaryOne * k * If(t = 0, 2 * e * p, e * p - f / p) * a / (-w * w)
                    If q = 41 Then s(j) *= Modulus(d, m)
            End Select
            If j > 0 AndAlso j < nfft - j Then s(nfft - j) = Complex.Conjugate(s(j))
        Next
        Fourier.Inverse(s, FourierOptions.Matlab)
        Return s.Take(nv).Select(Function(x) x.Real).ToArray()
    End Function

    ' 最大値（絶対値）とその時刻
    Private Sub Peak(ByVal y() As Double, ByVal r(,) As Single, ByVal row As Integer, ByVal m As Integer, Optional ByVal scale As Double = 1)
        For i As Integer = 0 To y.Length - 1
            If Math.Abs(y(i) * scale) > r(row, m) Then
                r(row, m) = CSng(Math.Abs(y(i) * scale))
                r(row + 1, m) = CSng((i + 1) * dt)
            End If
        Next
    End Sub

    Private Function Hypot(ByVal x() As Double, ByVal y() As Double) As Double()
        If x Is Nothing Then x = New Double(nv - 1) {}
        If y Is Nothing Then y = New Double(nv - 1) {}
        Return x.Select(Function(v, i) Math.Sqrt(v * v + y(i) * y(i))).ToArray()
    End Function

    ' Response spectrum of a(t), Newmark average acceleration: absolute acc, relative vel and disp
    Private Function Spectrum(ByVal a() As Double, ByVal per As Double, ByVal h As Double) As Single()
        Dim w As Double = 2 * Math.PI / per, c As Double = 2 * h * w
        Dim u, v, sv, sd As Double, ac As Double = -a(0), sa As Double = Math.Abs(a(0))
        Dim ke As Double = w * w + 2 * c / dt + 4 / dt ^ 2
        For i As Integer = 1 To a.Length - 1
            Dim u1 As Double = (-a(i) + 4 / dt ^ 2 * u + 4 / dt * v + ac + c * (2 / dt * u + v)) / ke
            Dim v1 As Double = 2 / dt * (u1 - u) - v
            ac = 4 / dt ^ 2 * (u1 - u) - 4 / dt * v - ac
            u = u1 : v = v1
            sa = Math.Max(sa, Math.Abs(ac + a(i))) : sv = Math.Max(sv, Math.Abs(v)) : sd = Math.Max(sd, Math.Abs(u))
        Next
        Return {CSng(sa), CSng(sv), CSng(sd)}
    End Function
#End Region

#Region " U07 "
    ' One Fortran record: int32 length, payload, int32 length (little-endian)
    Private Sub Rec(ByVal bw As BinaryWriter, ByVal ParamArray items() As Object)
        Using ms As New MemoryStream(), w As New BinaryWriter(ms)
            For Each o As Object In items
                If TypeOf o Is String Then
                    w.Write(Encoding.ASCII.GetBytes(CStr(o)))
                ElseIf TypeOf o Is Single() Then
                    For Each x As Single In CType(o, Single()) : w.Write(x) : Next
                ElseIf TypeOf o Is Integer Then
                    w.Write(CInt(o))
                ElseIf TypeOf o Is Double Then
                    w.Write(CDbl(o))
                Else
                    w.Write(CSng(o))
                End If
            Next
            w.Flush()
            bw.Write(CInt(ms.Length)) : bw.Write(ms.ToArray()) : bw.Write(CInt(ms.Length))
        End Using
    End Sub

    ' Layer number signed by wave type: + E+F, - 2E
    Private Function Sgn(ByVal m As Integer, ByVal t As Integer) As Integer
        Return If(t = 0, -m, m)
    End Function

    ' WAVE / SPEC / AMPL section; pos holds the abscissa of each value (time, period, frequency)
    Private Sub WriteSeries(ByVal bw As BinaryWriter, ByVal tag As String, ByVal nc1 As Integer, ByVal nc2 As Integer,
                            ByVal nc5 As Integer, ByVal nc6 As Integer, ByVal dump As Double, ByVal stp As Double,
                            ByVal pos() As Single, ByVal y() As Single, Optional ByVal z() As Single = Nothing)
        Dim iMax As Integer = Array.IndexOf(y, y.Max()), iMin As Integer = Array.IndexOf(y, y.Min())
        Rec(bw, tag, nc1, nc2, If(tag = "AMPL", nc2, 0), 0, nc5, nc6, dump, 4 * y.Length)
        Rec(bw, y.Length, stp, y(iMax), pos(iMax), y(iMin), pos(iMin))
        If tag = "SPEC" Then Rec(bw, pos)
        Rec(bw, y)
        If z IsNot Nothing Then Rec(bw, z)
    End Sub

    Private Function Sng(ByVal y() As Double) As Single()
        Return Array.ConvertAll(y, Function(v) CSng(v))
    End Function

    Private Sub WriteU07(ByVal outFile As String)
        ' MAXR rows per code: (value, time) for X, Y, Z; stress sx sy sz tyz tzx tmax; strain ez gyz gzx gmax
        Dim codes() As Integer = {101, 102, 103, 104, 105, 113}
        Dim stressRow() As Integer = {0, 9, 7, 5}, strainRow() As Integer = {0, 5, 3, 1}
        Dim maxr(1)()(,) As Single
        Dim emx(ml) As Single
        For t As Integer = 0 To 1
            maxr(t) = {New Single(6, ml) {}, New Single(6, ml) {}, New Single(6, ml) {}, New Single(6, ml) {},
                       New Single(12, ml - 1) {}, New Single(8, ml - 1) {}}
            Dim refDsp(3)() As Double
            For d As Integer = 1 To 3
                If hasWave(d) Then refDsp(d) = Series(d, 3, refType, refLay)
            Next
            For m As Integer = 1 To ml
                Dim tau(3)() As Double, gam(3)() As Double
                For d As Integer = 1 To 3
                    If Not hasWave(d) Then Continue For
                    Dim dsp() As Double = Series(d, 3, t, m), ref() As Double = refDsp(d)
                    Peak(Series(d, 1, t, m), maxr(t)(0), 2 * d - 1, m)
                    Peak(Series(d, 2, t, m), maxr(t)(1), 2 * d - 1, m)
                    Peak(dsp, maxr(t)(2), 2 * d - 1, m)
                    Peak(dsp.Select(Function(v, i) v - ref(i)).ToArray(), maxr(t)(3), 2 * d - 1, m)
                    If m = ml Then Continue For
                    tau(d) = Series(d, 41, t, m)
                    gam(d) = Series(d, 51, t, m)
                    Peak(tau(d), maxr(t)(4), stressRow(d), m)
                    Peak(gam(d), maxr(t)(5), strainRow(d), m, 100)
                Next
                If m = ml Then Continue For
                Peak(Hypot(tau(1), tau(2)), maxr(t)(4), 11, m)
                Peak(Hypot(gam(1), gam(2)), maxr(t)(5), 7, m, 100)
                If t = 1 Then emx(m) = maxr(t)(5)(7, m)
            Next
        Next

        Using bw As New BinaryWriter(File.Create(outFile))
            ' MAT: lrec, lastmat, nlast, msoil, ml, mwl, ident, title; per layer emx = max strain (%), stra = PRMUL * emx
            Rec(bw, "MAT ", 52, 1, ml, msoil, ml, 0, Left(ident, 24).PadRight(24), Left(title, 16).PadRight(16))
            For m As Integer = 1 To ml
                With lay(m)
                    ' one linear pass: final G and h are the initial ones, their change (ger, ber, %) is 0
                    Dim gl As Double = .g0, bl As Double = .b
                    Rec(bw, m, .jc, CSng(.h), CSng(.w), CSng(gl), CSng(bl), CSng(.po), emx(m), CSng(prmul * emx(m)),
                        CSng(.vs), CSng(.vp), CSng(100 * Math.Abs(gl - .g0) / gl), CSng(If(bl > 0, 100 * Math.Abs(bl - .b) / bl, 0)))
                End With
            Next
            ' MAXR: nc1, nc2, lrec; n, (i1, i2) per layer, then rows per layer
            For t As Integer = 1 To 0 Step -1
                For c As Integer = 0 To 5
                    Dim r(,) As Single = maxr(t)(c)
                    Dim n As Integer = r.GetLength(1) - 1
                    Rec(bw, "MAXR", codes(c), 0, 4 * (r.GetLength(0) - 1) * n)
                    Dim body As New List(Of Object) From {n}
                    For m As Integer = 1 To n
                        body.Add(Sgn(m, t))
                        body.Add(If(c = 3, Sgn(refLay, refType), 0))
                    Next
                    For m As Integer = 1 To n
                        For row As Integer = 1 To r.GetLength(0) - 1
                            body.Add(r(row, m))
                        Next
                    Next
                    Rec(bw, body.ToArray())
                Next
            Next

            Dim times() As Single = Enumerable.Range(1, nv).Select(Function(i) CSng(i * dt)).ToArray()
            For d As Integer = 1 To 3
                If Not hasWave(d) Then Continue For
                ' WAVE: option 05 acc, vel, disp; option 19 disp relative to KIJUNL; 16/21 stress, strain
                For Each o As Integer() In outWave.Where(Function(x) x(0) >= 1 AndAlso x(0) <= ml)
                    For q As Integer = 1 To 3
                        WriteSeries(bw, "WAVE", q, d, Sgn(o(0), o(1)), 0, 0, dt, times, Sng(Series(d, q, o(1), o(0))))
                    Next
                Next
                Dim refDsp() As Double = Series(d, 3, refType, refLay)
                For Each o As Integer() In outRdsp.Where(Function(x) x(0) >= 1 AndAlso x(0) <= ml)
                    Dim rd() As Double = Series(d, 3, o(1), o(0)).Select(Function(v, i) v - refDsp(i)).ToArray()
                    WriteSeries(bw, "WAVE", 4, d, Sgn(o(0), o(1)), Sgn(refLay, refType), 0, dt, times, Sng(rd))
                Next
                For Each o As Integer() In outStrs.Where(Function(x) x(0) >= 1 AndAlso x(0) < ml)
                    WriteSeries(bw, "WAVE", 41, d, Sgn(o(0), o(1)), 0, 0, dt, times, Sng(Series(d, 41, o(1), o(0))))
                    WriteSeries(bw, "WAVE", 51, d, Sgn(o(0), o(1)), 0, 0, dt, times, Sng(Series(d, 51, o(1), o(0))))
                Next
                ' SPEC (option 09): LL1, LT1, KA, KV, KD, N periods from T1 to TN (log), one per damping ZLD
                For Each s As Double() In specs.Where(Function(x) x(0) >= 1 AndAlso x(0) <= ml AndAlso x(5) >= 1)
                    Dim np As Integer = CInt(s(5)), t1 As Double = Math.Max(s(6), dt), tn As Double = Math.Max(s(7), t1)
                    Dim per() As Single = Enumerable.Range(0, np).Select(Function(i) CSng(t1 * (tn / t1) ^ (i / Math.Max(np - 1, 1)))).ToArray()
                    Dim a() As Double = Series(d, 1, CInt(s(1)), CInt(s(0)))
                    For k As Integer = 8 To s.Length - 1
                        Dim h As Double = s(k)
                        Dim sp()() As Single = per.Select(Function(p) Spectrum(a, p, h)).ToArray()
                        For kind As Integer = 0 To 2
                            Dim kd As Integer = kind
                            If s(2 + kd) <> 1 Then Continue For
                            WriteSeries(bw, "SPEC", 11 + kd, d, Sgn(CInt(s(0)), CInt(s(1))), 0, h, dt, per, sp.Select(Function(x) x(kd)).ToArray())
                        Next
                    Next
                Next
                ' AMPL (option 15): output layer LOUT over input layer LIN, amplitude and phase (deg)
                Dim nf As Integer = nfft \ 2 + 1
                If fmax > 0 Then nf = Math.Min(nf, CInt(Math.Floor(fmax * nfft * dt)) + 1)
                Dim freqs() As Single = Enumerable.Range(0, nf).Select(Function(j) CSng(j / (nfft * dt))).ToArray()
                Dim dd As Integer = d
                For Each o As Integer() In ampls.Where(Function(x) x(0) >= 1 AndAlso x(0) <= ml AndAlso x(2) >= 1 AndAlso x(2) <= ml)
                    Dim io() As Integer = o
                    Dim hs() As Complex = Enumerable.Range(0, nf).Select(Function(j) Resp(dd, j, io(2), io(3)) / Resp(dd, j, io(0), io(1))).ToArray()
                    WriteSeries(bw, "AMPL", 31, d, Sgn(o(0), o(1)), Sgn(o(2), o(3)), 0, 1 / (nfft * dt), freqs,
                                hs.Select(Function(x) CSng(x.Magnitude)).ToArray(), hs.Select(Function(x) CSng(x.Phase * 180 / Math.PI)).ToArray())
                Next
            Next
        End Using
    End Sub
#End Region

End Module
