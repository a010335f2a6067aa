''' <summary>
''' 分布図の描画データと描画設定。gdata は開いた .shd の選択中の波・方向のデータ、gset は
''' DialogSetting で変える描画設定で、Shake_graph にはこの二つから渡す。
''' </summary>
Module ModuleSetDrawData

    ''' <summary>
    ''' 描画データ。節点の量(acc, vel, rdsp)は ndpth 個、層の量(strs, strn, vs, damp)は ndpth-1 個。
    ''' </summary>
    Public Structure Graph_Data
        Dim ndpth As Integer        ' 節点数
        Dim dpth() As Single        ' 節点深さ(地表 0、下向き負)
        Dim acc() As Single         ' 最大加速度
        Dim vel() As Single         ' 最大速度
        Dim rdsp() As Single        ' 最大相対変位
        Dim strs() As Single        ' 最大応力
        Dim strn() As Single        ' 最大歪
        Dim vs(,) As Single         ' S波速度 (層, 0:初期 1:最終)
        Dim damp(,) As Single       ' 減衰比 (層, 0:初期 1:最終)
        Dim sunt() As String        ' 単位 0:深さ 1:加速度 2:速度 3:変位 4:応力 5:歪 6:Vs 7:減衰
        Dim stspos As Short         ' 応力の位置 1:center 2:top 3:bottom
    End Structure

    ''' <summary>
    ''' 描画設定。配列の添字 0..6 は量(0:加速度 … 6:減衰比)で、idwf はその量の図の並び順
    ''' (1..7、0 は描かない)。
    ''' </summary>
    Public Structure Graph_Setting
        Dim nlygrp As Integer       ' 土層数(0 なら層ごと)
        Dim laygrp() As Integer     ' 土層の下端の節点番号
        Dim idwf() As Integer       ' 図の並び順
        Dim isclflg() As Integer    ' 横軸 1:自動 2:任意
        Dim sclval(,) As Single     ' 任意の横軸 (量, 0:min 1:max)
        Dim idtshw() As Integer     ' 数値表示 0:なし 1:表示
        Dim idptscl As Integer      ' 深さ範囲 0:全体 1:指定
        Dim dptpos() As Single      ' 深さ範囲 0:上端 1:下端
        Dim unit() As String        ' 表示単位 (sunt と同じ並び)
    End Structure

    Public gdata As Graph_Data
    Public gset As Graph_Setting

    '****************************************************************
    '機能: 描画設定の配列を確保する
    '****************************************************************
    Public Sub redim_graph_setting(ByRef gs As Graph_Setting)
        ReDim gs.idwf(6), gs.isclflg(6), gs.sclval(6, 1), gs.idtshw(6)
        ReDim gs.dptpos(1), gs.unit(7)
    End Sub

    '****************************************************************
    '機能: 描画フラグの初期化 (全図を 1..7 の順に描く)
    '****************************************************************
    Public Sub init_drawing_number(ByRef idwf() As Integer)
        For i As Integer = 0 To 6
            idwf(i) = i + 1
        Next
    End Sub

    '****************************************************************
    '機能: 倍率表示フラグの初期化 (全図を自動スケール)
    '****************************************************************
    Public Sub init_scaling_flag(ByRef isclflg() As Integer, ByRef sclval(,) As Single)
        For i As Integer = 0 To 6
            isclflg(i) = 1
            sclval(i, 0) = 0 : sclval(i, 1) = 0
        Next
    End Sub

    '****************************************************************
    '機能: 最大値表示フラグの初期化 (全図で数値を表示)
    '****************************************************************
    Public Sub init_data_value_show(ByRef idtshw() As Integer)
        For i As Integer = 0 To 6
            idtshw(i) = 1
        Next
    End Sub

    '****************************************************************
    '機能: 表示単位の設定 (ファイルの単位から前後の空白を除く)
    '****************************************************************
    Public Sub set_unit_string(ByRef sunt() As String, ByRef unit() As String)
        For i As Integer = 0 To 7
            unit(i) = Trim(sunt(i))
        Next
    End Sub

    '****************************************************************
    '機能: 深度スケールの初期化 (全体分布、範囲は地表から最下端まで)
    '****************************************************************
    Public Sub init_depth_scale(ByRef dpth() As Single, ByRef idptscl As Integer, ByRef dptpos() As Single)
        idptscl = 0
        dptpos(0) = dpth(0)
        dptpos(1) = dpth(UBound(dpth))
    End Sub

    '****************************************************************
    '機能: 選択した波・方向のデータを描画データにする
    '****************************************************************
    Public Sub set_graph_data(ByRef sd As Mdl_shkdat_get.SHAKE_DATA, ByRef gd As Graph_Data, ByRef gs As Graph_Setting)
        gd.ndpth = sd.ndpth
        gd.dpth = sd.dpth
        gd.acc = sd.acc : gd.vel = sd.vel : gd.rdsp = sd.rdsp
        gd.strs = sd.strs : gd.strn = sd.strn
        gd.vs = sd.vs : gd.damp = sd.damp
        gd.stspos = sd.stspos
        gs.nlygrp = sd.nlygrp
        gs.laygrp = sd.laygrp
    End Sub

End Module
