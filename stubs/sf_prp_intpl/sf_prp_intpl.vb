' Stand-in for sf_prp_intpl.exe, the interpolation program the property curve viewer
' (001_sfprpgrp) starts as "sf_prp_intpl.exe inpdat path set# intplno iextplno": interpolates curve
' set# (1-based) of option 08 of the .ms3 named between its data points by intplno (0 G/G0 linear in
' log γ, 1 τ-γ linear, 2 τ-γ Bezier), extrapolates past the last point by iextplno (0 G/G0
' constant, 1 Δτ constant, 2 τ constant, 3 hyperbolic) and writes <path base>.ipl for
' prp_ipl_fileget. Exit code 0 on success.
Module sf_prp_intpl

    ''' <summary>Points per interval between data points, and past the last one (iplsepa).</summary>
    Const IPLSEPA As Integer = 20

    Function Main(ByVal args() As String) As Integer
        Try
            Dim n As Integer = args.Length
            Dim sinp As String = ArgPath(args, 3)
            Dim c As Op08Curve = ReadOp08(sinp)(CInt(args(n - 3)) - 1)
            Dim nintpl As Integer = c.NV * IPLSEPA
            Dim gs(nintpl - 1) As Double, gg(nintpl - 1) As Double, gd(nintpl - 1) As Double
            Dim ist(nintpl - 1) As Integer
            ' τ' = G/G0·γ(%), so τ/G0 = τ'/100.
            Dim tau() As Double = c.X.Select(Function(x, i) c.G(i) * x).ToArray()
            For k As Integer = 0 To c.NV - 2
                For j As Integer = 0 To IPLSEPA - 1
                    Dim t As Double = j / IPLSEPA, i As Integer = k * IPLSEPA + j
                    Select Case CInt(args(n - 2))
                        Case 0
                            gs(i) = 10 ^ Lerp(Math.Log10(c.X(k)), Math.Log10(c.X(k + 1)), t)
                            gg(i) = Lerp(c.G(k), c.G(k + 1), t)
                        Case 1
                            gs(i) = Lerp(c.X(k), c.X(k + 1), t)
                            gg(i) = Lerp(tau(k), tau(k + 1), t) / gs(i)
                        Case 2
                            ' Cubic Bezier through the data points; the control points lie a third
                            ' of the chord away, along the chord of the neighbouring points.
                            Dim km As Integer = Math.Max(k - 1, 0), kp As Integer = Math.Min(k + 2, c.NV - 1)
                            Dim s0 As Double = Chord(c.X(k), tau(k), c.X(k + 1), tau(k + 1)) / 3
                            Dim s1 As Double = s0 / Chord(c.X(km), tau(km), c.X(k + 1), tau(k + 1))
                            Dim s2 As Double = s0 / Chord(c.X(k), tau(k), c.X(kp), tau(kp))
                            gs(i) = Bezier(c.X(k), c.X(k) + s1 * (c.X(k + 1) - c.X(km)), c.X(k + 1) - s2 * (c.X(kp) - c.X(k)), c.X(k + 1), t)
                            gg(i) = Bezier(tau(k), tau(k) + s1 * (tau(k + 1) - tau(km)), tau(k + 1) - s2 * (tau(kp) - tau(k)), tau(k + 1), t) / gs(i)
                            If i > 0 AndAlso gs(i) <= gs(i - 1) Then ist(i) = 1
                        Case Else
                            Throw New ArgumentException("interpolation code " & args(n - 2))
                    End Select
                    ' Damping is linear in log γ between the data points.
                    gd(i) = Lerp(c.H(k), c.H(k + 1), (Math.Log10(gs(i)) - Math.Log10(c.X(k))) / (Math.Log10(c.X(k + 1)) - Math.Log10(c.X(k))))
                Next
            Next
            Extrapolate(c, tau, CInt(args(n - 1)), gs, gg, gd, ist)
            For i As Integer = 0 To nintpl - 1
                If Double.IsNaN(gg(i)) OrElse Double.IsInfinity(gg(i)) OrElse gg(i) < 0 OrElse Double.IsNaN(gd(i)) Then ist(i) = 1
            Next
            Using bw As New System.IO.BinaryWriter(System.IO.File.Create(OutPath(sinp, ".ipl")))
                PutRecord(bw, Sub(w)
                                  w.Write(nintpl)
                                  For Each v() As Double In {gs, gg, gd, gs.Select(Function(x, i) gg(i) * x / 100).ToArray()}
                                      For Each d As Double In v : w.Write(d) : Next
                                  Next
                                  For Each s As Integer In ist : w.Write(s) : Next
                              End Sub)
            End Using
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("sf_prp_intpl: " & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' The last IPLSEPA points, from the last data point to ten times its strain in even log steps.
    ''' Damping stays at its last value. Hyperbolic: G/G0 = 1/(1+γ/γr) through the last point, which
    ''' needs 0 &lt; G/G0 &lt; 1 there (status 1 otherwise).
    ''' </summary>
    Private Sub Extrapolate(ByVal c As Op08Curve, ByVal tau() As Double, ByVal iextpl As Integer, _
                            ByVal gs() As Double, ByVal gg() As Double, ByVal gd() As Double, ByVal ist() As Integer)
        Dim m As Integer = c.NV - 1
        Dim slope As Double = Double.NaN
        If m > 0 Then slope = (tau(m) - tau(m - 1)) / (c.X(m) - c.X(m - 1))
        Dim gr As Double = c.X(m) * c.G(m) / (1 - c.G(m))
        For j As Integer = 0 To IPLSEPA - 1
            Dim i As Integer = m * IPLSEPA + j
            gs(i) = c.X(m) * 10 ^ (j / (IPLSEPA - 1))
            gd(i) = c.H(m)
            Select Case iextpl
                Case 0 : gg(i) = c.G(m)
                Case 1 : gg(i) = (tau(m) + slope * (gs(i) - c.X(m))) / gs(i)
                Case 2 : gg(i) = tau(m) / gs(i)
                Case 3
                    gg(i) = 1 / (1 + gs(i) / gr)
                    If c.G(m) <= 0 Or c.G(m) >= 1 Then ist(i) = 1
                Case Else : Throw New ArgumentException("extrapolation code " & iextpl)
            End Select
        Next
    End Sub

    Private Function Lerp(ByVal a As Double, ByVal b As Double, ByVal t As Double) As Double
        Return a + (b - a) * t
    End Function

    Private Function Chord(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double) As Double
        Return Math.Sqrt((x1 - x0) ^ 2 + (y1 - y0) ^ 2)
    End Function

    Private Function Bezier(ByVal p0 As Double, ByVal p1 As Double, ByVal p2 As Double, ByVal p3 As Double, ByVal t As Double) As Double
        Dim u As Double = 1 - t
        Return u * u * u * p0 + 3 * u * u * t * p1 + 3 * u * t * t * p2 + t * t * t * p3
    End Function

End Module
