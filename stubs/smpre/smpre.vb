' Stand-in for smpre.exe, the pre-processor the property curve viewer (001_sfprpgrp) starts as
' "smpre.exe inpdat path": reads the curves of option 08 of the .ms3 named and writes <path base>.grp
' for prp_fileget, with the equivalent-linear hysteresis loop (γ, τ/G0) of every data point under
' the complex modulus kclxg selects (KEYDAMPR of the initialization card). Exit code 0 on success.
Module smpre

    ''' <summary>Points on each loop: one turn in steps of 5 degrees, closed.</summary>
    Const ISEPA As Integer = 73

    Function Main(ByVal args() As String) As Integer
        Try
            Dim sinp As String = ArgPath(args, 0)
            Dim crv() As Op08Curve = ReadOp08(sinp)
            Dim kclxg As Integer = KEYDAMPR
            Dim max_prp As Integer = crv.Max(Function(c) c.NV)
            Using bw As New System.IO.BinaryWriter(System.IO.File.Create(OutPath(sinp, ".grp")))
                PutRecord(bw, Sub(w)
                                  w.Write(crv.Length) : w.Write(kclxg) : w.Write(max_prp) : w.Write(ISEPA)
                              End Sub)
                For i As Integer = 0 To crv.Length - 1
                    Dim c As Op08Curve = crv(i)
                    Dim ttl(79) As Byte
                    Dim b() As Byte = System.Text.Encoding.GetEncoding(932).GetBytes(c.ID.PadRight(80))
                    Array.Copy(b, ttl, 80)
                    PutRecord(bw, Sub(w)
                                      w.Write(i + 1) : w.Write(c.NV) : w.Write(0) : w.Write(ttl)
                                      w.Write(c.INTERP) : w.Write(c.MEXTR)
                                  End Sub)
                    For p As Integer = 0 To c.NV - 1
                        PutPoint(bw, kclxg, c.X(p), c.G(p), c.H(p))
                    Next
                Next
            End Using
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("smpre: " & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' One data point and its loop. Under G* = G(a + ib) a strain γa·cosθ gives τ = G·γa(a·cosθ -
    ''' b·sinθ); kclxg 0: a = 1-2β², b = 2β√(1-β²); otherwise a = 1, b = 2β. γ is in strain (not
    ''' %), τ/G0 = G/G0·γ. ists is 1 where the formula has no real value (β > 1 under kclxg 0).
    ''' </summary>
    Private Sub PutPoint(ByVal bw As System.IO.BinaryWriter, ByVal kclxg As Integer, ByVal strn As Double, ByVal ginp As Double, ByVal dinp As Double)
        Dim beta As Double = dinp / 100
        Dim gama As Double = strn / 100
        Dim a As Double = 1, bb As Double = 2 * beta
        Dim ists As Integer = 0
        If kclxg = 0 Then
            If beta > 1 Then ists = 1
            a = 1 - 2 * beta * beta
            bb = 2 * beta * Math.Sqrt(Math.Max(0, 1 - beta * beta))
        End If
        Dim dang As Double = Math.Atan2(bb, a)
        PutRecord(bw, Sub(w)
                          w.Write(strn) : w.Write(ginp) : w.Write(dinp)
                          w.Write(ginp * gama * Math.Sqrt(a * a + bb * bb))
                          w.Write(beta) : w.Write(dang) : w.Write(dang * 180 / Math.PI) : w.Write(gama)
                          w.Write(ists)
                      End Sub)
        PutRecord(bw, Sub(w)
                          For k As Integer = 0 To ISEPA - 1
                              w.Write(gama * Math.Cos(2 * Math.PI * k / (ISEPA - 1)))
                          Next
                          For k As Integer = 0 To ISEPA - 1
                              Dim th As Double = 2 * Math.PI * k / (ISEPA - 1)
                              w.Write(ginp * gama * (a * Math.Cos(th) - bb * Math.Sin(th)))
                          Next
                      End Sub)
    End Sub

End Module
