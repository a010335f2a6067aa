Imports System.IO

''' <summary>
''' 分布図用バイナリ ファイル(.shd)の読み込み。microSHAKE/3D の Mdl_Shkgrp_filout が書く形式:
''' little-endian、Int32/Int16/Single、文字列は空白詰めの 20 バイト Shift-JIS。
''' ヘッダー: nwd, nltype, ndpth, nlygrp, laygrp(nlygrp), 方向名(nwd), 波の種類名(nltype),
''' 単位(8: 深さ, 加速度, 速度, 変位, 応力, 歪, Vs, 減衰), dpth(ndpth),
''' 初期Vs, 最終Vs, 初期減衰, 最終減衰(各 ndpth-1)。
''' 続いて (波の種類, 方向) ごと、波の種類が外側に: stspos(Int16), acc, vel, rdsp(各 ndpth),
''' strs, strn(各 ndpth-1)。
''' </summary>
Module Mdl_shkdat_get

    Private Const LenName As Integer = 20

    ''' <summary>
    ''' 分布図用計算ケースのパラメーター (ファイルのヘッダー)
    ''' </summary>
    Public Structure CASE_DATA
        Dim nwd As Integer          ' 方向数
        Dim nltype As Integer       ' 波の種類数
        Dim ndpth As Integer        ' 節点数
        Dim nlygrp As Integer       ' 土層数
        Dim laygrp() As Integer     ' 土層の下端の節点番号
        Dim wd() As String          ' 方向名
        Dim ltype() As String       ' 波の種類名 (E+F, 2E)
        Dim sunt() As String        ' 単位 (8)
        Dim dpth() As Single        ' 節点深さ
        Dim vs(,) As Single         ' S波速度 (層, 0:初期 1:最終)
        Dim damp(,) As Single       ' 減衰比 (層, 0:初期 1:最終)
    End Structure

    ''' <summary>
    ''' 1 つの (波の種類, 方向) の分布データ。層の物性と土層はヘッダーのものを指す。
    ''' </summary>
    Public Structure SHAKE_DATA
        Dim ndpth As Integer
        Dim dpth() As Single
        Dim nlygrp As Integer
        Dim laygrp() As Integer
        Dim stspos As Short
        Dim acc() As Single
        Dim vel() As Single
        Dim rdsp() As Single
        Dim strs() As Single
        Dim strn() As Single
        Dim vs(,) As Single
        Dim damp(,) As Single
    End Structure

    '****************************************************************
    '機能: 分布図用バイナリ ファイルを読む。ヘッダーの節点数・深さ・単位は gdata にも入れる。
    '復帰: case_dt - ヘッダー
    '　　: shake_dt(波の種類, 方向) - 分布データ
    '　　: errResNo - 0:正常 1:ファイルが無い 2:読み込みエラー
    '****************************************************************
    Public Sub shake_data_get(ByVal filename As String, ByRef case_dt As CASE_DATA, _
                              ByRef shake_dt(,) As SHAKE_DATA, ByRef errResNo As Integer)
        errResNo = 0
        If File.Exists(filename) = False Then
            errResNo = 1
            Exit Sub
        End If
        Dim cd As CASE_DATA
        Dim sd(,) As SHAKE_DATA
        Try
            Using br As New BinaryReader(File.OpenRead(filename))
                cd.nwd = br.ReadInt32()
                cd.nltype = br.ReadInt32()
                cd.ndpth = br.ReadInt32()
                cd.nlygrp = br.ReadInt32()
                ReDim cd.laygrp(cd.nlygrp - 1)
                For i As Integer = 0 To cd.nlygrp - 1
                    cd.laygrp(i) = br.ReadInt32()
                Next
                cd.wd = read_names(br, cd.nwd)
                cd.ltype = read_names(br, cd.nltype)
                cd.sunt = read_names(br, 8)
                cd.dpth = read_singles(br, cd.ndpth)
                ReDim cd.vs(cd.ndpth - 2, 1), cd.damp(cd.ndpth - 2, 1)
                For k As Integer = 0 To 1
                    For i As Integer = 0 To cd.ndpth - 2
                        cd.vs(i, k) = br.ReadSingle()
                    Next
                Next
                For k As Integer = 0 To 1
                    For i As Integer = 0 To cd.ndpth - 2
                        cd.damp(i, k) = br.ReadSingle()
                    Next
                Next

                ReDim sd(cd.nltype - 1, cd.nwd - 1)
                For l As Integer = 0 To cd.nltype - 1
                    For d As Integer = 0 To cd.nwd - 1
                        With sd(l, d)
                            .ndpth = cd.ndpth : .dpth = cd.dpth
                            .nlygrp = cd.nlygrp : .laygrp = cd.laygrp
                            .vs = cd.vs : .damp = cd.damp
                            .stspos = br.ReadInt16()
                            .acc = read_singles(br, cd.ndpth)
                            .vel = read_singles(br, cd.ndpth)
                            .rdsp = read_singles(br, cd.ndpth)
                            .strs = read_singles(br, cd.ndpth - 1)
                            .strn = read_singles(br, cd.ndpth - 1)
                        End With
                    Next
                Next
            End Using
        Catch ex As Exception
            errResNo = 2
            Exit Sub
        End Try

        case_dt = cd
        shake_dt = sd
        gdata.ndpth = cd.ndpth
        gdata.dpth = cd.dpth
        gdata.sunt = cd.sunt
    End Sub

    ' 20 バイトの Shift-JIS 文字列を n 個読む (空白詰めのまま)
    Private Function read_names(ByVal br As BinaryReader, ByVal n As Integer) As String()
        Dim names(n - 1) As String
        For i As Integer = 0 To n - 1
            names(i) = Text.Encoding.GetEncoding("shift-jis").GetString(br.ReadBytes(LenName))
        Next
        Return names
    End Function

    Private Function read_singles(ByVal br As BinaryReader, ByVal n As Integer) As Single()
        Dim vals(n - 1) As Single
        For i As Integer = 0 To n - 1
            vals(i) = br.ReadSingle()
        Next
        Return vals
    End Function

End Module
