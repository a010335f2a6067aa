Imports System.IO
Imports System.Text

''' <summary>
''' Writes the distribution file (.shd) that the viewer shk-dst.exe (002_SHAKEDistribution,
''' Mdl_shkdat_get) reads. Little-endian; Int32, Int16 and Single; text as 20-byte Shift-JIS
''' fields padded with spaces.
''' Header: nwd, nltype, ndpth, nlygrp (Int32), laygrp (Int32 × nlygrp), direction names (nwd),
''' wave-type names (nltype), 8 units (depth, acc, vel, disp, stress, strain, Vs, damping), node
''' depths (Single × ndpth), then initial Vs, final Vs, initial damping and final damping
''' (Single × (ndpth-1) each). Then one record per (wave type, direction), wave type outer:
''' stspos (Int16, 1 = centre), acc, vel, rdsp (Single × ndpth), strs, strn (Single × (ndpth-1)).
''' </summary>
Module Mdl_Shkgrp_filout

    Private Const LenName As Integer = 20

    ''' <summary>
    ''' Nodes are the tops of layers 1 to ML (0 at ground level, negative downward); the layer
    ''' quantities belong to layers 1 to ML-1. The maxima come from outData.maxr, the final Vs and
    ''' damping from outData.mat. ierr is 1 when a needed section is missing from the .U07 and 2
    ''' when the file cannot be written.
    ''' </summary>
    Friend Sub Shkgrp_filout(ByVal shdFile As String, ByVal inData As MS3InputData, ByVal oData As MS3Output, ByRef ierr As Integer)
        ierr = 0
        Dim ndpth As Integer = CInt(inData.op02.ML)
        ' Maximum acceleration, velocity, relative displacement, stress and strain of the solver
        ' version written (1xx for version 1, 2xx after it).
        Dim base As Integer = If(oData.solv_ver = 1, 100, 200)
        Dim codes() As Integer = {base + 1, base + 2, base + 4, base + 5, base + 13}
        ' rslt row per direction X, Y, Z, as u07NcMaxr, u07NcMaxrStrs (τZX, τYZ, σZ) and
        ' u07NcMaxrStrn (γZX, γYZ, εZ) give them.
        Dim rows(,) As Integer = {{1, 3, 5}, {1, 3, 5}, {1, 3, 5}, {9, 7, 5}, {5, 3, 1}}

        ' Wave types present in the output: the sign of i1 is + for E+F and - for 2E.
        Dim signs As New List(Of Integer)
        For Each s As Integer In {1, -1}
            If FindMaxr(oData.maxr, codes(0), s) > 0 Then signs.Add(s)
        Next
        Dim idx(codes.Length - 1, signs.Count - 1) As Integer
        Dim isFound As Boolean = signs.Count > 0 AndAlso oData.mat.layer IsNot Nothing AndAlso oData.mat.ml >= ndpth - 1
        For q As Integer = 0 To codes.Length - 1
            For l As Integer = 0 To signs.Count - 1
                idx(q, l) = FindMaxr(oData.maxr, codes(q), signs(l))
                If idx(q, l) < 0 Then isFound = False
            Next
        Next
        If isFound = False Then
            ShowErrorMessageBox(My.Resources.errMsgShkgrpFilout)
            ierr = 1
            Exit Sub
        End If

        Try
            Using bw As New BinaryWriter(New FileStream(shdFile, FileMode.Create, FileAccess.Write))
                bw.Write(3) : bw.Write(signs.Count) : bw.Write(ndpth) : bw.Write(0)
                For Each s As String In {My.Resources.strXdir, My.Resources.strYdir, My.Resources.strZdir}
                    bw.Write(NameBytes(s))
                Next
                For Each s As Integer In signs
                    bw.Write(NameBytes(If(s > 0, EF, _2E)))
                Next
                For Each s As String In {My.Resources.strUnitLen, My.Resources.strUnitAcc, My.Resources.strUnitVel, My.Resources.strUnitDsp, _
                                         My.Resources.strUnitStrs, My.Resources.strUnitStrn, My.Resources.strUnitWVel, My.Resources.strUnitPercent}
                    bw.Write(NameBytes(s))
                Next

                Dim dp As Single = 0
                For i As Integer = 1 To ndpth
                    bw.Write(dp)
                    dp -= CSng(Val(inData.op02.Layer(i).HL))
                Next
                ' Initial Vs is the input VS, or sqrt(GMOD / (W / GTT)) when VS is 0, as the list
                ' shows it; damping is a fraction.
                For i As Integer = 1 To ndpth - 1
                    With inData.op02.Layer(i)
                        Dim vs As Single = CSng(Val(.VS))
                        If vs = 0 Then vs = CSng(Math.Sqrt(CDbl(.GMOD) / (CDbl(.W) / CDbl(inData.init.GTT))))
                        bw.Write(vs)
                    End With
                Next
                For i As Integer = 1 To ndpth - 1
                    bw.Write(oData.mat.layer(i).vs)
                Next
                For i As Integer = 1 To ndpth - 1
                    bw.Write(CSng(Val(inData.op02.Layer(i).B)))
                Next
                For i As Integer = 1 To ndpth - 1
                    bw.Write(oData.mat.layer(i).bl)
                Next

                For l As Integer = 0 To signs.Count - 1
                    For d As Integer = 0 To 2
                        bw.Write(CShort(1))
                        For q As Integer = 0 To codes.Length - 1
                            ' Node quantities have ndpth values, layer quantities ndpth - 1.
                            For Each v As Single In MaxrColumn(oData.maxr(idx(q, l)), rows(q, d), If(q < 3, ndpth, ndpth - 1))
                                bw.Write(v)
                            Next
                        Next
                    Next
                Next
            End Using
        Catch ex As Exception
            ierr = 2
        End Try
    End Sub

    ''' <summary>
    ''' Index in maxr of the first section of code nc1 whose i1 sign is sign, or -1. Element 0 is
    ''' the unused one ReadOutput starts from.
    ''' </summary>
    Private Function FindMaxr(ByVal maxr() As U07Maxr, ByVal nc1 As Integer, ByVal sign As Integer) As Integer
        For i As Integer = 1 To UBound(maxr)
            If maxr(i).nc1 = nc1 AndAlso maxr(i).n > 0 AndAlso Math.Sign(maxr(i).i1(1)) = sign Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Row row of a section spread over layers 1 to n by |i1|; layers the section lacks stay 0.
    ''' </summary>
    Private Function MaxrColumn(ByVal mr As U07Maxr, ByVal row As Integer, ByVal n As Integer) As Single()
        Dim vals(n - 1) As Single
        For j As Integer = 1 To mr.n
            Dim k As Integer = Math.Abs(mr.i1(j)) - 1
            If k < n Then vals(k) = mr.rslt(row, j)
        Next
        Return vals
    End Function

    ''' <summary>
    ''' A 20-byte Shift-JIS field padded with spaces (cut at 20 bytes).
    ''' </summary>
    Private Function NameBytes(ByVal s As String) As Byte()
        Dim field() As Byte = Enumerable.Repeat(CByte(32), LenName).ToArray()
        Dim b() As Byte = Encoding.GetEncoding("shift-jis").GetBytes(s)
        Array.Copy(b, field, Math.Min(b.Length, LenName))
        Return field
    End Function

End Module
