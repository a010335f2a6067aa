' Draws side-by-side depth profiles of acceleration, velocity, relative displacement, stress,
' strain, shear-wave velocity and damping into a bitmap held by a PictureBox, together with the
' helper routines that size the axes, pick tick spans, format numbers and cut lines at a manual
' range. Shake_graph is the entry point: it lays out the frame, titles, units, row or layer
' numbers and depth labels, then for each selected quantity calls grp_sclcal or grp_spncal for the
' horizontal scale, grp_scltyp and grp_sclnum for tick text, clspnt_cal to clip segments and
' dat_valset for printed values. xscl_font_set runs the same scale steps before any plotting to
' choose the smallest tick-label font. Two pieces of module state are shared: the title array
' sttl, which Shake_graph fills and dat_chk reads, and imgflg, which decides whether the
' PictureBox image is reused or rebuilt.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Module Mdl_Shake_draw
    ''' <summary>
    ''' Tolerance used throughout: it lets doubles count as equal or zero, nudges a quotient up
    ''' before truncation, and is the floor below which a data maximum counts as zero.
    ''' </summary>
    Private Const eps As Double = 1.0E-07
    ''' <summary>
    ''' Panel titles indexed by quantity (0 acceleration to 6 damping). Shake_graph rebuilds the
    ''' array on each call, and dat_chk reads it for its message, so Shake_graph must have run
    ''' before dat_chk.
    ''' </summary>
    Private sttl() As String
    Private Const ttlAcc As String = "ACC."
    Private Const ttlVel As String = "VEL."
    Private Const ttlDsp As String = "DISP."
    Private Const ttlSts As String = "STRESS"
    Private Const ttlStsC As String = "(center)"
    Private Const ttlStsT As String = "  (top)"
    Private Const ttlStsB As String = "(bottom)"
    ''' <summary>
    ''' Second title line for stress, picked by stspos: index 1 center, 2 top, 3 bottom, while index
    ''' 0 is String.Empty.
    ''' </summary>
    Private ttlStsP As String() = New String() {String.Empty, ttlStsC, ttlStsT, ttlStsB}
    Private Const ttlStn As String = "STRAIN"
    Private Const ttlVs As String = "VS"
    Private Const ttlDmp As String = "DAMPING"

    ''' <summary>
    ''' Bitmap state read by Shake_graph. At 0 it creates a bitmap the size of the PictureBox and
    ''' sets 1. At 1 it reuses the existing image. Any value above 1 makes it dispose the current
    ''' image first and then rebuild it.
    ''' </summary>
    Public imgflg As Integer = 0

    '****************************************************************
    '機能: 出力する結果分布図のデータの有無を調べ、無い時は出力フラグを0にする　[subroutine]
    '****************************************************************
    Public Sub dat_chk(ByRef idwf() As Integer, ByRef idatflg() As Short)
        Dim iwf As Integer
        For iwf = 0 To 6
            ' idwf entries are read as 1-based quantity codes, so code k checks idatflg(k - 1) and
            ' names sttl(k - 1). When the data set is missing, the entry is cleared to 0, which
            ' the drawing routines skip.
            If (idwf(iwf) > 0) AndAlso (idatflg(idwf(iwf) - 1) = 0) Then
                MsgBox("The data file for diagram [" & sttl(idwf(iwf) - 1) & "] was not found.")
                idwf(iwf) = 0
            End If
        Next iwf
    End Sub

    '****************************************************************
    '機能: プロット図のX軸(時刻軸)の最大値と区間,区間数を計算する　[subroutine]
    '復帰: grpmax - X軸の最大値
    '　　: spn - 区間
    '　　: nspn - 区間数
    '****************************************************************
    '
    Public Sub grp_sclcal(ByRef grpmax As Double, ByRef spn As Double, ByRef nspn As Integer)
        ' Rounds a positive maximum up to a tidy axis end and picks 2 or 3 equal spans. grptop is
        ' the maximum rounded up to the next multiple of its leading power of ten, scfct is that
        ' power and nmx is grptop's leading digit. The gap rmd between the maximum and scfct × nmx
        ' then selects one of three tables. Example: 37 gives grptop 40, scfct 10, nmx 4 and rmd
        ' 3, which lands in the last branch: axis 40, span 20, 2 spans.
        Dim ex1, ex2, dd, scfct, rmd, grptop As Double
        Dim nmx As Integer
        ' Log10 needs grpmax above zero; both callers replace a maximum below eps with 0.9 before
        ' calling.
        ex1 = Log10(grpmax)
        dd = Int(ex1) : dd = 10 ^ dd
        ex2 = dd
        ' Steps up by the leading power dd until the maximum is covered. eps keeps a maximum that
        ' already equals a multiple, such as 40, from being pushed on to the next one.
        Do While grpmax > ex2 + eps
            ex2 = ex2 + dd
        Loop
        grptop = ex2
        ex2 = Log10(grptop)
        ' eps lifts a quotient such as 3.9999999999 just past 4, so Int yields the intended
        ' leading digit; the guard that follows turns a digit of 0 into 1.
        dd = grptop / 10 ^ Int(ex2) + eps
        scfct = 10 ^ Int(ex2)
        nmx = Int(dd)
        If nmx = 0 Then nmx = 1
        rmd = (Math.Abs(grpmax - scfct * nmx))
        ' The maximum sits on grptop within eps, so headroom is added and the data does not touch
        ' the axis end. Example: 40 gives nmx 4, axis 40 + 10 = 50, span 25, 2 spans. A zero-data
        ' maximum replaced by 0.9 gives nmx 9, scfct 0.1, axis 1.0 and span 0.5.
        If (rmd / (scfct * nmx) < eps) Then
            If nmx = 1 Then
                grpmax = grptop + scfct * 0.2
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 2 Then
                grpmax = grptop + scfct * 0.1
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 3 Then
                grpmax = grptop + scfct * 0.2
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 4 Then
                grpmax = grptop + scfct * 1#
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 5 Then
                grpmax = grptop + scfct * 1#
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 6 Then
                grpmax = grptop + scfct * 1.5
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 7 Then
                grpmax = grptop + scfct * 1#
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 8 Then
                grpmax = grptop + scfct * 1#
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 9 Then
                grpmax = grptop + scfct * 1#
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 10 Then
                grpmax = grptop + scfct * 2#
                spn = grpmax / 3 : nspn = 3
            End If
        ElseIf ((rmd / scfct) > 0.5) Then
            If nmx <= 2 Then
                grpmax = grptop - scfct * 0.5
            ElseIf nmx = 7 Then
                grpmax = grptop + scfct * 0.2
            Else
                grpmax = grptop
            End If
            If nmx = 1 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 2 Then
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 3 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 4 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 5 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 6 Then
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 7 Then
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 8 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 9 Then
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 10 Then
                spn = grpmax / 2 : nspn = 2
            End If
        Else
            ' The maximum is within half a unit below grptop, so grptop itself is the axis end.
            ' Digits 3, 6 and 9 get 3 spans and all other digits get 2.
            grpmax = grptop
            If nmx = 2 Or nmx = 4 Or nmx = 8 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 5 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 7 Then
                spn = grpmax / 2 : nspn = 2
            ElseIf nmx = 3 Or nmx = 6 Or nmx = 9 Then
                spn = grpmax / 3 : nspn = 3
            ElseIf nmx = 1 Or nmx = 10 Then
                spn = grpmax / 2 : nspn = 2
            End If
        End If
    End Sub

    '****************************************************************
    '機能: プロット図のY軸(選択された1つ,例:加速度)の最大値,最小値と区間,区間数を計算する　[subroutine]
    '入力：grpmax - Y軸の最大値
    '　　：grpmin - Y軸の最小値
    '復帰: spn - 区間
    '　　: nspn - 区間数
    '****************************************************************
    Public Sub grp_spncal(ByRef grpmax As Double, ByRef grpmin As Double, ByRef spn As Double, ByRef nspn As Integer)
        ' Splits a manually entered range (grpmax - grpmin) into 3 spans when its significant
        ' digits divide by 3, and otherwise into 2; neither bound is changed. The range must be
        ' above zero for the loop that scales it to end.
        Dim rng, scfct As Double
        Dim ir, ln1, jmin As Integer
        Dim spnmn() As Integer = New Integer() {3, 2}
        rng = grpmax - grpmin
        jmin = -1
        scfct = rng
        Do
            ' Multiplies by 10 until the value is at least about 10 and whole within eps, which
            ' leaves the range's significant digits: 1.5 becomes 15, 2 becomes 20, and 25 stays
            ' 25.
            If (scfct >= 9.9999999 And Math.Abs(scfct - Int(scfct)) < eps) Then Exit Do
            scfct = scfct * 10
        Loop
        For ir = 0 To 1
            ' Tries 3 spans first, then 2. For 15, 15 Mod 3 = 0, so a range of 1.5 gives 3 spans
            ' of 0.5. For 20, 20 Mod 3 = 2 but 20 Mod 2 = 0, so a range of 2 gives 2 spans of 1.
            ln1 = Int(scfct) Mod spnmn(ir)
            If ln1 = 0 Then
                spn = rng / spnmn(ir) : nspn = spnmn(ir)
                jmin = ir 'たまたま割り切れる時はここで抜ける
                Exit For
            End If
        Next
        ' When neither divides (25 leaves 1 both times), 2 spans are used anyway, so a range of 25
        ' yields spans of 12.5.
        If jmin < 0 Then spn = rng / spnmn(1) : nspn = spnmn(1)
    End Sub

    '****************************************************************
    '機能: 尺度の文字表示のタイプを計算する(画面設計,数表示変更?)　[subroutine]
    '入力：scl - 尺度(1区間)
    '　　：nspn - 目盛区間数
    '復帰: ntyp - 0:固定小数点 1:浮動小数点数表示
    '****************************************************************
    '
    Public Sub grp_scltyp(ByVal scl As Double, ByVal nspn As Integer, ByRef ntyp As Integer)
        Dim ns, ms As Integer
        Dim ss, sm As String
        ' With Option Strict Off the Doubles become their default strings, and the longer of the
        ' span text and the full-axis text decides the style. Example: span 12.5 with 2 spans
        ' gives "12.5" and "25", 4 characters, so fixed point. A span such as 0.3333333333333333
        ' exceeds 6 characters and switches to exponent form.
        ss = scl
        ns = Len(Trim(ss))
        sm = scl * nspn
        ms = Len(Trim(sm))
        If ns < ms Then ns = ms
        If ns <= 6 Then
            ntyp = 0 'Format(scl,"0.0")
        Else
            ntyp = 1 'Format(scl,"0.0E+0")
        End If
    End Sub

    '****************************************************************
    '機能: プロット図のY方向の目盛毎,X方向の毎回の時刻数値表示データを取得する　[subroutine]
    '入力：scl - 尺度(1区間)
    '　　：ntyp - 0:小数点数 1:浮動小数点数表示
    '　　：numchr - 数字の表示桁数 0:有効数字を自動計算
    '復帰: snum - 変換した文字列
    '　　：numchr - 計算した数字の表示桁数
    '****************************************************************
    '
    Public Sub grp_sclnum(ByVal scl As Double, ByRef ntyp As Integer, ByRef snum As String, ByRef numchr As Integer)
        Dim sdat, dx As Double
        Dim sfmt As String
        ' A value within eps of zero prints as "0.0" and reports a width of 3, whatever ntyp and
        ' the requested width.
        If (Math.Abs(scl) < eps) Then
            scl = 0
            snum = Format(scl, "0.0")
            numchr = Len(snum)
            Exit Sub
        End If
        dx = Log10(Math.Abs(scl))
        ' With an automatic width and a value below 1, one more decimal is allowed when the first
        ' significant digit has others after it. Example: 0.25 has dx -0.60, and 0.25 × 10 = 2.5
        ' leaves 0.5, so dx becomes -1.60. The format below is then "0.0#", giving "0.25" instead
        ' of "0.3". For 0.5 nothing is left over, so it keeps "0.0".
        If numchr <= 0 And dx < 0 Then
            sdat = scl * 10 ^ Int(Math.Abs(dx) + 1)
            sdat = sdat - Int(sdat)
            If sdat > eps Then
                dx = dx - 1
            End If
        End If
        ' From about 10 upward, fixed mode keeps one decimal (25 gives "25.0") and exponent mode
        ' one mantissa decimal (25 gives "2.5E+1").
        If dx > 0.99999 Then
            If ntyp = 0 Then
                If numchr <= 0 Then
                    snum = String.Format("{0:###0.0}", scl)
                Else
                    ' When a width is given, composite alignment pads the text on the left to
                    ' numchr characters, so stacked labels line up.
                    sfmt = "{0," & Str(numchr) & ":###0.0}"
                    snum = String.Format(sfmt, scl)
                End If
            Else
                If numchr <= 0 Then
                    snum = String.Format("{0:0.0E+0}", scl)
                Else
                    sfmt = "{0," & Str(numchr) & ":0.0E+0}"
                    snum = String.Format(sfmt, scl)
                End If
            End If
        Else
            ' Below about 10, fixed mode shows one decimal plus optional ones that grow as dx
            ' falls. Above -1 it allows one decimal, down to -2 up to two, down to -3 up to three,
            ' and beyond that up to four.
            If ntyp = 0 Then
                If numchr <= 0 Then
                    If (dx > -1) Then
                        snum = String.Format("{0:0.0}", scl)
                    ElseIf (dx > -2) Then
                        snum = String.Format("{0:0.0#}", scl)
                    ElseIf (dx > -3) Then
                        snum = String.Format("{0:0.0##}", scl)
                    Else
                        snum = String.Format("{0:0.0###}", scl)
                    End If
                Else
                    ' With a fixed width, the decimals follow the width instead: up to 3
                    ' characters allow one decimal, 4 up to two, 5 up to three, and wider up to
                    ' four.
                    If numchr <= 3 Then
                        sfmt = "{0," & Str(numchr) & ":0.0}"
                    ElseIf numchr = 4 Then
                        sfmt = "{0," & Str(numchr) & ":0.0#}"
                    ElseIf numchr = 5 Then
                        sfmt = "{0," & Str(numchr) & ":0.0##}"
                    Else
                        sfmt = "{0," & Str(numchr) & ":0.0###}"
                    End If
                    snum = String.Format(sfmt, scl)
                End If
            Else
                If numchr <= 0 Then
                    snum = String.Format("{0:0.0E+0}", scl)
                Else
                    sfmt = "{0," & Str(numchr) & ":0.0E+0}"
                    snum = String.Format(sfmt, scl)
                End If
            End If
        End If
        ' numchr is overwritten with the trimmed text length, and callers use it as the label's
        ' character count.
        numchr = Len(Trim(snum))
    End Sub
    '****************************************************************
    '機能: プロット図のY方向の目盛毎の深度表示データを取得する [subroutine]
    '入力：dpth - formatに渡す数値
    '　　：numchr - 数字の表示桁数
    '　　：ndp - 小数点以下の桁数
    '復帰: snum - 変換した文字列
    '****************************************************************
    Public Sub yval_chg(ByVal dpth As Single, ByVal numchr As Integer, ByVal ndp As Integer, ByRef snum As String)
        Dim sfmt As String = "0"
        ' Builds a fixed format with ndp decimals: 12.5 with ndp 2 gives "12.50", and numchr 6
        ' pads it to " 12.50". Text longer than numchr loses its leftmost characters to Right.
        If ndp > 0 Then sfmt = sfmt & "." & New String("0"c, ndp)
        snum = Right(Space(numchr) & Format(dpth, sfmt), numchr)
    End Sub
    '--------------------------------------------------------------------------------
    '記号		:	Dat_ValSet
    '機能		:	data値を文字列に変換する　[Subroutine]
    '入力		:	data:対象とする数値,numchr:出力文字列桁数
    '出力		:	snum - 文字に変換した文字列
    '履歴		:	V1.0.0  99/05/16
    '--------------------------------------------------------------------------------
    '
    Public Sub dat_valset(ByVal data As Single, ByRef snum As String, ByVal numchr As Integer)
        Dim db As Double
        ' eps is added before taking the magnitude, so a zero value gives Log10(1E-07) = -7 rather
        ' than negative infinity. Zero then prints as "0.00E+0" at width 7 or more and as "0.00"
        ' at width 4 or less.
        db = Log10(Math.Abs(data + eps))
        ' At width 7 or more, magnitudes between 1E-03 and 1E+04 get fixed formats with fewer
        ' decimals as they grow; magnitudes outside that band get exponent form.
        If numchr >= 7 Then 'ref_len >= 7　なら、
            If db > 4 Then
                snum = Format(data, "0.00E+0")
            ElseIf db < -3 Then
                snum = Format(data, "0.00E+0")
            ElseIf db < 1 Then
                snum = Format(data, "0.00000")
            ElseIf db < 2 Then
                snum = Format(data, "#0.0000")
            ElseIf db < 3 Then
                snum = Format(data, "##0.000")
            Else
                snum = Format(data, "###0.00")
            End If
        ElseIf numchr <= 4 Then
            If db < 1 Then
                snum = Format(data, "0.00")
            ElseIf db < 2 Then
                snum = Format(data, "#0.0")
            ElseIf db < 3 Then
                snum = Format(data, "#00.")
            Else
                snum = Format(data, "#000")
            End If
        ElseIf numchr <= 5 Then
            If db < 1 Then
                snum = Format(data, "0.000")
            ElseIf db < 2 Then
                snum = Format(data, "#0.00")
            ElseIf db < 3 Then
                snum = Format(data, "#00.0")
            ElseIf db < 4 Then
                snum = Format(data, "#000.")
            Else
                snum = Format(data, "#0000")
            End If
        ElseIf numchr <= 6 Then
            If db < 1 Then
                snum = Format(data, "0.0000")
            ElseIf db < 2 Then
                snum = Format(data, "#0.000")
            ElseIf db < 3 Then
                snum = Format(data, "#00.00")
            ElseIf db < 4 Then
                snum = Format(data, "#000.0")
            ElseIf db < 5 Then
                snum = Format(data, "#0000.")
            Else
                snum = Format(data, "#00000")
            End If
        End If
    End Sub
    '****************************************************************
    '機能　: check line point　[Subroutine]
    '入力　: x1 - point(x1,y1) inside.
    '　　　: y1 - point(x1,y1) inside.
    '　　　: x2 - point(x2,y2) outside.
    '　　　: y2 - point(x2,y2) outside.
    '　　　: xmin - minimum x.
    '　　　: xmax - maximum x.
    '復帰　: icp  - -1:all points outside. 0:all points inside. 1:single points inside. 2:single points inside.
    '　　　: xp   - substitute x for crossing point with x=xmin or xmax.
    '　　　: yp   - substitute y for crossing point with x=xmin or xmax.
    '履歴　: V1.0.0  99/05/05
    '****************************************************************
    '
    Public Sub clspnt_cal(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, _
        ByVal xmin As Single, ByVal xmax As Single, ByRef icp As Integer, ByRef xp As Single, ByRef yp As Single)
        ' Classifies the segment (x1,y1)-(x2,y2) against the band xmin..xmax. It returns 0 when
        ' both ends are inside and -1 when both are beyond the same edge. When the segment crosses
        ' an edge, it returns 1 if the second end is the one past that edge and 2 if the first is,
        ' and (xp,yp) is the crossing by linear interpolation. Example: (5,0) to (15,10) with band
        ' 0..10 crosses x = 10 at y = 5 and returns 1.
        If (x1 >= xmin) And (x1 <= xmax) And (x2 >= xmin) And (x2 <= xmax) Then
            icp = 0
        ElseIf ((x1 < xmin) And (x2 < xmin)) Or _
               ((x1 > xmax) And (x2 > xmax)) Then
            icp = -1
        ElseIf (x1 < xmin) Or (x2 < xmin) Then
            ' The ends lie on opposite sides of xmin here, so x1 - x2 is never zero. xmin is
            ' tested before xmax, so a segment spanning the whole band is cut at xmin only.
            yp = (y1 - y2) / (x1 - x2) * (xmin - x1) + y1
            xp = xmin
            If (x2 < xmin) Then
                icp = 1
            Else
                icp = 2
            End If
        ElseIf (x1 > xmax) Or (x2 > xmax) Then
            yp = (y1 - y2) / (x1 - x2) * (xmax - x1) + y1
            xp = xmax
            If (x2 > xmax) Then
                icp = 1
            Else
                icp = 2
            End If
        End If
    End Sub
    '****************************************************************
    '機能　: 横軸の幅に表示する行数に合わせるfontサイズを計算する [subroutine]
    '入力　: ndpth  - 元表の総行数.
    '　　　: idwf() - 結果分布図の出力フラグ 1:加速度 2:速度 3:変位 4:応力度 5:歪度 6:S波速度 7:減衰比, 0:出力しない
    '　　　: acc() - 加速度.[cm/s^2]
    '　　　: vel() - 速度.[cm/s]
    '　　　: rdsp() - 変位(相対).[cm]
    '　　　: strs() - 応力度.[tf/m^2]
    '　　　: strn() - 歪度.[1/10000]
    '　　　: vs() - せん断波速度(0:etep=0の値[m/s] 1:etaq=1の値[m/s])
    '　　　: damp() - 減衰比(0:etep=0の値 1:etaq=1の値)
    '　　　: isclflg() - 尺度の設定(0:選択した値から計算,1:最大の絶対値)
    '　　　: sclval() - 縦軸別の横軸スケール(0:min 1:max の値)
    '　　　: xglng - x軸(区間毎の函数軸)長さと同じ長さの文字長
    '復帰　: fntmin - 描画に必要なfontサイズの最小値(fntmin=8なら8以下)
    '　　　: nummax - 描画する数値の文字最大数
    '履歴　: V1.1.53 0916
    '****************************************************************
    Public Sub xscl_font_set(ByVal ndpth As Integer, ByVal idwf() As Integer, _
                    ByRef acc() As Single, ByRef vel() As Single, ByRef rdsp() As Single, _
                    ByRef strs() As Single, ByRef strn() As Single, ByRef vs(,) As Single, ByRef damp(,) As Single, _
                    ByRef isclflg() As Integer, ByRef sclval(,) As Single, xglng As Double, _
                    ByRef fntmin As Integer, ByRef nummax As Integer, ByRef irtn As Integer)
        ' Runs the same scale steps Shake_graph uses for each selected panel and estimates whether
        ' the tick labels fit at font size 10, 9 or 8. It returns the smallest size found and the
        ' longest character count of any panel's absolute maximum. After a message, irtn becomes 1
        ' when a manual range is not positive.
        Dim snum(,), sdat() As Single, sclmax As Single
        Dim iwf, ipnt, np As Integer
        Dim nspn, ntyp, jfnt, numchr As Integer
        Dim snumx As String
        Dim spn, grpmax, jspn As Double
        irtn = 0
        ' idwf holds the panel order of quantity slot iwf; below it is read as the code iwf + 1.
        idwf = idwf.Select(Function(ord, iq) If(ord = 0, 0, iq + 1)).ToArray()
        ' sdat holds one value per depth point (ndpth) and snum one initial/final pair per
        ' interval between points (ndpth - 1). Both are reused for every panel and overwritten
        ' panel by panel.
        ReDim sdat(ndpth - 1)
        ReDim snum(ndpth - 2, 1)
        fntmin = 999
        nummax = 0
        For iwf = 0 To 6
            If (idwf(iwf) = 0) Then Continue For
            ' Acceleration, velocity and displacement (codes 1 to 3) have a value at each depth
            ' point. The other four have one per interval, hence one fewer.
            If (idwf(iwf) <= 3) Then
                np = ndpth - 1
            Else
                np = ndpth - 2
            End If
            For ipnt = 0 To np
                If idwf(iwf) = 1 Then
                    sdat(ipnt) = acc(ipnt)
                ElseIf idwf(iwf) = 2 Then
                    sdat(ipnt) = vel(ipnt)
                ElseIf idwf(iwf) = 3 Then
                    sdat(ipnt) = rdsp(ipnt)
                ElseIf idwf(iwf) = 4 Then
                    sdat(ipnt) = strs(ipnt)
                ElseIf idwf(iwf) = 5 Then
                    sdat(ipnt) = strn(ipnt)
                ElseIf idwf(iwf) = 6 Then
                    snum(ipnt, 0) = vs(ipnt, 0) : snum(ipnt, 1) = vs(ipnt, 1)
                ElseIf idwf(iwf) = 7 Then
                    ' CDec of a Single keeps at most 7 significant digits, so a damping ratio such
                    ' as 0.05 becomes exactly 5 percent rather than a binary near-miss.
                    snum(ipnt, 0) = CSng(CDec(damp(ipnt, 0)) * 100) : snum(ipnt, 1) = CSng(CDec(damp(ipnt, 1)) * 100)
                End If
                If (iwf >= 3) And ipnt >= (ndpth - 2) Then Exit For
            Next

            '*** 表示する最大値を求める ***
            sclmax = 0.0
            ' The maximum is taken over absolute values; for Vs and damping it covers both the
            ' initial and the final column.
            If (idwf(iwf) <= 3) Then
                For ipnt = 0 To ndpth - 1
                    If Math.Abs(sdat(ipnt)) > sclmax Then _
                       sclmax = Math.Abs(sdat(ipnt))
                Next
            ElseIf (idwf(iwf) = 4) Or (idwf(iwf) = 5) Then
                For ipnt = 0 To ndpth - 2
                    If Math.Abs(sdat(ipnt)) > sclmax Then _
                       sclmax = Math.Abs(sdat(ipnt))
                Next
            ElseIf (idwf(iwf) >= 6) Then
                For ipnt = 0 To ndpth - 2
                    If Math.Abs(snum(ipnt, 0)) > sclmax Then sclmax = Math.Abs(snum(ipnt, 0))
                    If Math.Abs(snum(ipnt, 1)) > sclmax Then sclmax = Math.Abs(snum(ipnt, 1))
                Next
            End If
            ' isclflg is indexed by quantity (code - 1). A value of 1 scales the axis from the
            ' data maximum through grp_sclcal; any other value splits the stored manual range in
            ' sclval with grp_spncal.
            If isclflg(idwf(iwf) - 1) = 1 Then
                grpmax = sclmax
                ' All-zero data would feed Log10 a zero inside grp_sclcal, so 0.9 is used instead,
                ' which grp_sclcal turns into an axis of 1.0.
                If grpmax < eps Then grpmax = 0.9
                grp_sclcal(grpmax, spn, nspn)
                grp_scltyp(spn, nspn, ntyp)
            Else
                ' For a manual range, grpmax holds the width max - min rather than the maximum,
                ' and the pixel scale below is based on it.
                grpmax = sclval(iwf, 1) - sclval(iwf, 0)
                If grpmax < eps Then
                    MsgBox("Invalid value ""Range"" is specified.")
                    irtn = 1
                    Exit Sub
                End If
                ' After the remap above, the row idwf(iwf) - 1 equals iwf, so the split uses the
                ' same sclval row as the width check.
                Call grp_spncal(sclval(idwf(iwf) - 1, 1), sclval(idwf(iwf) - 1, 0), spn, nspn)
                Call grp_scltyp(spn, nspn, ntyp)
            End If

            '*** 目盛を描く時のフォントサイズを求める　***
            snumx = ""
            numchr = 0
            ' numchr 0 asks grp_sclnum to choose its own decimals, and it comes back as the
            ' character count of one span's label.
            Call grp_sclnum(spn, ntyp, snumx, numchr)
            ' jspn is pixels per data unit, since the panel shows 1.2 times the axis range. A
            ' label is estimated at 0.8 × font size pixels per character and must fit in 90 % of
            ' one span. Example: a 120 px panel, axis 40 and span 20 give 2.5 px per unit and 50
            ' px per span. "20.0" has 4 characters, and 4 × 10 × 0.8 = 32 < 45, so size 10.
            jspn = xglng / (grpmax * 1.2) '(grpmax * 1.2)の間に区間がjspn個入る
            jfnt = 8  'shk_font
            If numchr * 10 * 0.8 < jspn * spn * 0.9 Then '※shk_fontの元になっている。
                jfnt = 10
            ElseIf numchr * 9 * 0.8 < jspn * spn * 0.9 Then
                jfnt = 9
            End If
            ' fntmin keeps the smallest size over all panels. It starts at 999, so it stays 999
            ' when no quantity is selected.
            If jfnt < fntmin Then fntmin = jfnt
            ' nummax is the longest default string of any panel's absolute maximum. Shake_graph
            ' receives it in numsetmax and uses it to size a font later.
            If nummax < Len(CStr(sclmax)) Then nummax = Len(CStr(sclmax))
        Next iwf
        Exit Sub
    End Sub
    '****************************************************************
    '機能　: シェイク結果分布図
    '入力　: Myobj - 描画先オブジェクト
    '　　　: ndpth - 元データの有無 0:データ無し 0>:表の総行数.
    '　　　: dpth() - 深さ.[m]
    '　　　: nlygrp - 土層数.
    '　　　: laygrp() - 土層分割数.
    '             : idwf() - 結果分布図の出力フラグ 1:加速度 2:速度 3:変位 4:応力度 5:歪度 6:S波速度 7:減衰比, 0:出力しない
    '　　　: acc() - 加速度.[cm/s^2]
    '　　　: vel() - 速度.[cm/s]
    '　　　: rdsp() - 変位(相対).[cm]
    '　　　: strs() - 応力度.[tf/m^2]
    '　　　: strn() - 歪度.[1/10000]
    '　　　: vs() - せん断波速度(0:etep=0の値[m/s] 1:etaq=1の値[m/s])
    '　　　: damp() - 減衰比(0:etep=0の値 1:etaq=1の値)
    '　　　: isclflg() - 尺度の設定(0:選択した値から計算,1:最大の絶対値)
    '　　　: sclval() - 選択した値から計算のときの、縦軸別の横軸スケール [1-dimension is min-max]
    '　　　: sunt() - 単位
    '　　　: idtshw - 数値データ表示フラグ 0:数値なし 1:数値表示
    '　　　: idptscl - 表示範囲フラグ 0:全体分布 1:指定範囲
    '　　　: dptpos - 表示範囲開始/終了深さ dptpos(0)表示範囲開始、dptpos(1)表示範囲終了
    '　　　: stspos - 応力表示フラグ 1: center, 2: top, 3:bottom
    '復帰　: irtn - 0:正常 1:error
    '履歴　: V1.0.0  99/05/06
    '****************************************************************
    Public Sub Shake_graph(ByVal Myobj As PictureBox, ByVal ndpth As Integer, ByRef dpth() As Single, _
                           ByVal nlygrp As Integer, ByRef laygrp() As Integer, ByRef idwf() As Integer, _
                           ByRef acc() As Single, ByRef vel() As Single, ByRef rdsp() As Single, _
                           ByRef strs() As Single, ByRef strn() As Single, ByRef vs(,) As Single, _
                           ByRef damp(,) As Single, ByRef isclflg() As Integer, ByRef sclval(,) As Single, _
                           ByRef sunt() As String, ByRef idtshw() As Integer, _
                           ByVal idptscl As Integer, ByVal dptpos() As Single, ByVal stspos As Int16, _
                           ByRef irtn As Integer)
        ' Layout landmarks in pixels: ix is the frame's left edge and frmwidth its width; scrnymin
        ' is the frame top and scrnymax its height; ymin is the y of the top depth shown and
        ' scrn_spn the pixels per depth unit. Each panel is pnlwidth wide and starts xstart to the
        ' right of ix.
        Dim ix, frmwidth, nsclfnt, numcap As Integer
        Dim jrun, iloop, jloop As Integer
        Dim ipnt, ipnt1, numset1, numset2, numset, numsetmax, ntyp As Integer
        Dim zmax, zhgt, scrnymin, scrnymax As Integer
        Dim pnlwidth, xstart, ymin, ym, scrn_spn As Double
        Dim sclmax, scfct, sclmn As Double
        Dim xposi, yposi, xposi2, yposi2, xt, yt As Single
        Dim xp, yp, yp2, x_min1, x_max1, sclmin1 As Single
        Dim dptsclMIN As Single
        Dim toc As Single
        Dim dpthd, dpthd1 As Double
        Dim fntstr As String
        Dim sclnum As String = ""
        Dim sNumf As String = ""
        Dim dsclnum As String = ""
        Dim sttlcap() As String = New String() {"INITIAL", "FINAL"}
        Dim sscl As String = ""
        Dim strcap As String = "MAX.="
        Dim strxlbl As String = "L" & ControlChars.NewLine & _
            "A" & ControlChars.NewLine & "Y" & ControlChars.NewLine & "E" & ControlChars.NewLine & "R"
        Dim strxtop As String = "G.L."
        Dim strxedge As String = "BASE"
        Dim stryright As String = "D" & ControlChars.NewLine & "E" & ControlChars.NewLine & "P" & _
            ControlChars.NewLine & "T" & ControlChars.NewLine & "H"
        Dim ttllab, strsclx As String
        Dim iwflist(6) As Integer
        Dim fntmin As Integer
        Dim pn_grp As Drawing.Pen = New Pen(Color.Gray, 1.0)
        Dim Myimg As Graphics
        Dim strfmt As StringFormat = New StringFormat
        Dim iwf, ilay, nsttl, layeq, iponit, maxspn As Integer
        Dim datsetmax, datset, denomi, datmax1, rhel As Double
        Dim sdat() As Single, snum(,) As Single
        Dim icalc As Integer
        Dim xptmp, xrng1, ytmp As Single
        Dim symsiz, symsiz2 As SizeF
        Dim rectload As Rectangle
        Dim iwfcnt, numdpth, numstr, NUMLEN, SIZELEN, Xcharpos As Integer
        Dim xsC, ysC, dpthdx, dpthdy As Single
        ' Any exception shows a message, sets irtn to 1 and disposes the drawing objects; the
        ' bitmap keeps whatever was drawn before the failure.
        Try
            irtn = 0
            '*** 描画先の初期化 ***
            If imgflg > 1 AndAlso Not Myobj.Image Is Nothing Then
                Myobj.Image.Dispose()
                imgflg = 0
            End If
            If imgflg = 0 Then
                Myobj.Image = New Bitmap(Myobj.ClientRectangle.Width, Myobj.ClientRectangle.Height)
                imgflg = 1
            End If
            ' Everything is drawn into the bitmap, and clearing it to white erases the previous
            ' diagram even when the bitmap is reused.
            Myimg = Graphics.FromImage(Myobj.Image)
            Myimg.Clear(Color.White)
            '*** データが無いか、range指定が逆なら終了
            If ndpth = 0 Then
                ' Without data the image is left blank, and irtn stays 0.
                strfmt.Dispose()
                pn_grp.Dispose()
                Myimg.Dispose()
                Exit Sub
            End If
            If idptscl = 1 Then
                ' The code expects depth values to fall from dpth(0) downward, so the range start
                ' dptpos(0) must not be below its end dptpos(1). A reversed range leaves a blank
                ' image with irtn 0.
                If dptpos(0) < dptpos(1) Then
                    MsgBox("The range specification of the depth direction is reverse.")
                    strfmt.Dispose()
                    pn_grp.Dispose()
                    Myimg.Dispose()
                    Exit Sub
                End If
                '*** 表示範囲が元データの範囲を越える時は元データの端に合わせる
                nlygrp = 0
                ' The range is clamped to the data, and these writes reach the caller's dptpos
                ' because only the array reference is passed by value. Setting nlygrp to 0 just
                ' above makes range mode number and rule single rows rather than layer groups, and
                ' it ensures iloop and jloop are computed further down.
                If dptpos(0) > dpth(0) Then dptpos(0) = dpth(0)
                If dptpos(1) < dpth(ndpth - 1) Then dptpos(1) = dpth(ndpth - 1)
            End If
            Myobj.Font = New Font("MS UI Gothic", 10)

            '-----------------------------------------------------------------
            'With the check to see if the data exists,data item to be specified
            'idwf (Monitor data to be displayed(1-7)) In, Return iwflist(0-6).
            'set item number
            nsttl = 0
            ' idwf(q) is the 1-based panel position of quantity q, or 0. Scanning positions 1 to 7
            ' in turn builds iwflist, the quantity index of each panel from left to right, and
            ' nsttl, the panel count. If two quantities share a position, only the first is taken.
            For i As Integer = 0 To 6
                For iwf = 0 To 6
                    If idwf(iwf) = (i + 1) Then
                        nsttl = nsttl + 1
                        iwflist(nsttl - 1) = iwf
                        Exit For
                    End If
                Next
            Next

            '-----------------------------------------------------------------
            ' Set initial value
            'set data output area width
            zmax = Myobj.ClientRectangle.Size.Width
            zhgt = Myobj.ClientRectangle.Size.Height
            ' ix leaves 10 % of the width on the left for row numbers and depth labels; the frame
            ' spans 88 %, leaving 2 % on the right.
            ix = zmax * 0.1
            frmwidth = zmax * 0.88

            ReDim sttl(6)
            sttl(0) = ttlAcc
            sttl(1) = ttlVel
            sttl(2) = ttlDsp
            ' The stress title gets a second line naming the position chosen by stspos.
            sttl(3) = ttlSts & ControlChars.NewLine & ttlStsP(stspos)
            sttl(4) = ttlStn
            sttl(5) = ttlVs
            sttl(6) = ttlDmp
            '-----------------------------------------------------------------
            'Set the distance between vertical coordinate axis.
            pnlwidth = zmax * 0.88 / nsttl
            ' pnlwidth (set just above) splits the frame evenly among the nsttl panels. numsetmax
            ' first holds the longest title length in Shift-JIS bytes, which serves as a width
            ' estimate.
            numsetmax = 0
            For numset = 0 To nsttl - 1
                If numsetmax < Text.Encoding.GetEncoding("shift-jis").GetByteCount(sttl(iwflist(numset))) Then
                    numsetmax = Text.Encoding.GetEncoding("shift-jis").GetByteCount(sttl(iwflist(numset)))
                End If
            Next
            nsclfnt = 8 'Standard selection font size
            Do
                ' Grows the title font from 8 while the longest title, estimated at 0.8 × size px
                ' per byte, stays under 70 % of the panel, stopping at 11. Example: a 100 px panel
                ' and a 7-byte title need 7 × 0.8 × n < 70, so the size reaches the cap of 11.
                If (pnlwidth + (numsetmax * nsclfnt) * 0.8) / 2 < pnlwidth * 0.85 Then
                    nsclfnt = nsclfnt + 1
                    If nsclfnt >= 11 Then Exit Do
                Else
                    Exit Do
                End If
            Loop
            ' 'symbol characters
            Do
                ' Then shrinks the font until "INITIAL" fits in 42.5 % of the panel, the right
                ' half where the Vs and damping legend captions start, stopping at 8.
                Myobj.Font = New Font("MS UI Gothic", nsclfnt)
                symsiz2 = Myimg.MeasureString(sttlcap(0), Myobj.Font, 1000)
                If symsiz2.Width <= pnlwidth * 0.85 / 2 Then Exit Do
                nsclfnt = nsclfnt - 1
                If nsclfnt <= 8 Then Exit Do
            Loop

            '*** y軸の尺度の区間長と数の最小値の決定 ***
            Call xscl_font_set(ndpth, idwf, acc, vel, rdsp, strs, strn, vs, damp, isclflg, sclval, pnlwidth, fntmin, numsetmax, irtn)
            ' After the call, numsetmax holds nummax from xscl_font_set instead of the title
            ' length, and it sizes the value font further down. A non-positive manual range clears
            ' the image and stops with irtn 1.
            If irtn <> 0 Then
                Myimg.Clear(Color.White)  ' *** 全ての分布を消去する
                strfmt.Dispose()
                pn_grp.Dispose()
                Myimg.Dispose()
                Exit Sub
            End If

            ' font
            fntstr = Myobj.Font.Name
            Myobj.Font = New Font(fntstr, nsclfnt)
            ' The frame top leaves 5 % of the height plus five text lines for titles, legend and
            ' units. ymin then adds room for one tick-label line, so depth rows start below the
            ' tick labels.
            scrnymin = (zhgt * 0.05 + Myobj.Font.Height * 5)
            ymin = scrnymin + (fntmin * 96 / 72) + 1   'フォント単位なので1ptは1/72Fontunit, 1Fontunit=x96[DPI]で換算, ymin=LeftTop(0,0)+寸法線+区間長
            ' scrnymax is the frame height, which puts the frame bottom at 92 % of the image
            ' height.
            scrnymax = zhgt * 0.92 - scrnymin

            ''*** 元データのy軸値の範囲を求める ***
            ym = scrnymax - (ymin - scrnymin)

            '*** 元データのy軸値の最大と表示する最大の区間幅を決定 ***
            If idptscl = 0 Then
                ' ym runs from ymin to the frame bottom, so the deepest depth shown lands exactly
                ' on the bottom frame line. Example: a 10 unit depth span and ym 400 px give 40 px
                ' per depth unit.
                scrn_spn = ym / (dpth(0) - dpth(ndpth - 1))  '区間長 1Unitあたりのグラフ上の長さ
            Else
                scrn_spn = ym / (dptpos(0) - dptpos(1))  '区間長 1Unitあたりのグラフ上の長さ
            End If

            '*** 分布図のy軸目盛の最小値と間隔を求める ***
            dptsclMIN = 10 ^ 10
            ' dptsclMIN is the thinnest row, or with layer groups the thinnest group. laygrp holds
            ' the dpth index that closes each group, and toc is the previous group's top.
            If nlygrp = 0 Then
                For ipnt = 0 To ndpth - 2
                    If dptsclMIN > Math.Abs(dpth(ipnt) - dpth(ipnt + 1)) Then _
                       dptsclMIN = Math.Abs(dpth(ipnt) - dpth(ipnt + 1))
                Next
            Else
                toc = dpth(0)
                For ipnt = 0 To nlygrp - 1
                    If dptsclMIN > Math.Abs(dpth(laygrp(ipnt)) - toc) Then _
                        dptsclMIN = Math.Abs(dpth(laygrp(ipnt)) - toc)
                    toc = dpth(laygrp(ipnt))
                Next
            End If
            ' Row numbers are drawn in fntmin points, so that size drops, not below 8, until it
            ' fits the thinnest row in pixels. Example: a 0.2 unit row at 40 px per unit is 8 px
            ' tall, so a size of 10 drops to 8.
            Do While fntmin > 8 AndAlso dptsclMIN * scrn_spn < fntmin
                fntmin = fntmin - 1
            Loop
            ' The title font also shrinks, not below 8, while 4 × its size exceeds the header
            ' height kept above the frame.
            Do While nsclfnt > 8 AndAlso scrnymin - zhgt * 0.05 < nsclfnt * 4
                nsclfnt = nsclfnt - 1
            Loop
            ' numcap keeps the font size in effect before this shrink, and each panel restores it
            ' at the end.
            numcap = CInt(Myobj.Font.Size)
            fntstr = Myobj.Font.Name
            Myobj.Font = New Font(fntstr, nsclfnt)
            For ipnt = 0 To nsttl - 1
                strsclx = sttl(iwflist(ipnt))
                symsiz = Myimg.MeasureString(strsclx, Myobj.Font, 1000)
                ' Each title is centred over its panel at 5 % of the height.
                xt = ix + pnlwidth * (ipnt + 0.5) - symsiz.Width / 2
                yt = zhgt * 0.05
                Myimg.DrawString(strsclx, Myobj.Font, Brushes.Black, xt, yt)
            Next

            For ipnt = 0 To 6
                ' iwflist entries past nsttl stay 0, so only panels showing Vs (5) or damping (6)
                ' get the legend. It has a green stroke for the initial column and a blue one for
                ' the final column, labelled INITIAL and FINAL from the panel's middle. symsiz
                ' still holds the size of the last title measured.
                If iwflist(ipnt) = 5 Or iwflist(ipnt) = 6 Then
                    symsiz2 = Myimg.MeasureString(sttlcap(0), Myobj.Font, 1000)
                    xp = ix + pnlwidth * (ipnt + 0.1) : yp = zhgt * 0.05 + symsiz.Height * 1.5
                    xrng1 = ix + pnlwidth * (ipnt + 0.48) : ytmp = yp
                    Myimg.DrawLine(Pens.Green, xp, yp, xrng1, ytmp)
                    yp = zhgt * 0.05 + symsiz.Height * 2.5 : ytmp = yp
                    Myimg.DrawLine(Pens.Blue, xp, yp, xrng1, ytmp)
                    xt = ix + pnlwidth * (ipnt + 0.5)
                    yt = zhgt * 0.05 + Myobj.Font.Height + (Myobj.Font.Height - Myobj.Font.Size)
                    Myimg.DrawString(sttlcap(0), Myobj.Font, Brushes.Black, xt, yt)
                    yt = zhgt * 0.05 + Myobj.Font.Height * 2 + (Myobj.Font.Height - Myobj.Font.Size)
                    Myimg.DrawString(sttlcap(1), Myobj.Font, Brushes.Black, xt, yt)
                End If
            Next

            '各数値の単位を表示
            For numset = 0 To nsttl - 1
                ipnt = iwflist(numset)
                ' sunt(q + 1) is the unit of quantity q, and sunt(0) is the depth unit. A caret
                ' followed by 2 or 3 is dropped and the digit kept, so "cm/s^2" becomes "cm/s2"
                ' and "m^2/s" becomes "m2/s".
                layeq = InStr(sunt(ipnt + 1), "^")  'Character index of ^ in the unit name
                If layeq > 0 Then
                    If Mid(sunt(ipnt + 1), layeq + 1, 1) = "2" Then
                        sscl = Left(sunt(ipnt + 1), layeq - 1) & "2"
                    ElseIf Mid(sunt(ipnt + 1), layeq + 1, 1) = "3" Then
                        sscl = Left(sunt(ipnt + 1), layeq - 1) & "3"
                    End If
                    If Len(sunt(ipnt + 1)) - (layeq + 1) > 0 Then   ' length of the remaining string - 1
                        sscl = sscl & Right(sunt(ipnt + 1), Len(sunt(ipnt + 1)) - (layeq + 1))
                    End If
                Else
                    sscl = sunt(ipnt + 1)
                End If
                ' Each unit is centred on its panel two text lines above the frame top.
                symsiz2 = Myimg.MeasureString(Trim(sscl), Myobj.Font, 1000)
                xt = ix + pnlwidth * (numset + 0.5) - symsiz2.Width / 2.0
                yt = scrnymin - Myobj.Font.Height * 2 + (Myobj.Font.Height - Myobj.Font.Size)
                Myimg.DrawString(sscl, Myobj.Font, Brushes.Black, xt, yt)
            Next
            Myobj.Font = New Font(fntstr, nsclfnt)

            ' 縦軸の幅
            ntyp = 0 : iwfcnt = 0
            If idptscl = 0 Then
                ' iwfcnt receives the character count of the bottom depth, or of the range end, as
                ' grp_sclnum would print it; that width places the LAYER caption left of the
                ' frame.
                Call grp_sclnum(dpth(ndpth - 1), ntyp, sclnum, iwfcnt)
            Else
                Call grp_sclnum(dptpos(1), ntyp, sclnum, iwfcnt)
            End If
            symsiz = Myimg.MeasureString(strxlbl, Myobj.Font, 1000)
            xsC = ix - (iwfcnt + 1) * Myobj.Font.Size * 0.8
            ysC = zhgt * 0.04      'line1:[.]
            Myimg.DrawString(strxlbl, Myobj.Font, Brushes.Black, xsC, ysC, strfmt)

            '* X:start位置
            symsiz = Myimg.MeasureString(strxtop, Myobj.Font, 1000)
            ' G.L. goes just above the top depth line and BASE below the frame, both left of the
            ' depth labels and clamped to the image's left edge.
            xsC = ix - (iwfcnt * Myobj.Font.Size * 0.8 + symsiz.Width)
            If xsC < 0 Then xsC = 0
            ysC = ymin - Myobj.Font.Size * 0.85 * 2
            Myimg.DrawString(strxtop, Myobj.Font, Brushes.Black, xsC, ysC)
            ysC = scrnymin + scrnymax + Myobj.Font.Size
            Myimg.DrawString(strxedge, Myobj.Font, Brushes.Black, xsC, ysC)
            Myobj.Font = New Font(fntstr, fntmin)

            If nlygrp = 0 Then
                ' Row numbers are as wide as the largest number, ndpth - 1, and shift further left
                ' by that width. Row k (1 to ndpth - 1) is centred between dpth(k - 1) and
                ' dpth(k), and row 1 is lifted by half the gap between the frame top and ymin.
                numdpth = Len(CStr(ndpth - 1))
                iwfcnt = iwfcnt + numdpth
                If idptscl = 0 Then
                    For ipnt = 1 To ndpth - 1
                        sclnum = Right(Space(numdpth) & CStr(ipnt), numdpth)
                        yp = ymin - scrn_spn * ((dpth(ipnt - 1) + dpth(ipnt)) / 2 - dpth(0))
                        If ipnt = 1 Then yp = yp - (ymin - scrnymin) / 2
                        xsC = ix - (iwfcnt * nsclfnt) * 0.8
                        ysC = yp - Myobj.Font.Size * 0.2       'line2:[輪数]
                        Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                    Next ipnt
                Else
                    iloop = 0 : jloop = 0
                    For ipnt = 1 To ndpth - 1
                        ' iloop becomes the first row strictly below the range start, and jloop
                        ' the last row not below the range end, with 1E-05 of slack for a row that
                        ' equals it. Example: dpth 0, -1, -2, -3, -4 and range -0.5 to -2.5 give
                        ' iloop 1 and jloop 2. A range ending on the last depth leaves jloop at 0,
                        ' which the next lines turn into ndpth - 1.
                        If dptpos(0) - dpth(ipnt) > 1.0E-20 AndAlso iloop = 0 Then iloop = ipnt
                        If dptpos(1) - dpth(ipnt) > 1.0E-20 AndAlso jloop = 0 Then
                            If Math.Abs(dptpos(1) - dpth(ipnt)) < 0.00001 Then
                                jloop = ipnt
                            Else
                                jloop = ipnt - 1
                            End If
                        End If
                    Next
                    If iloop = 0 Then iloop = 1
                    If jloop = 0 Then jloop = ndpth - 1
                    For ipnt = iloop To jloop
                        ' A row that lies on the range start has no interval inside the range and
                        ' gets no number. The first numbered row is centred between the range
                        ' start and its own depth.
                        If Math.Abs(dptpos(0) - dpth(ipnt)) < 0.00001 Then Continue For
                        sclnum = Right(Space(numdpth) & CStr(ipnt), numdpth)
                        yp = ymin - scrn_spn * ((dpth(ipnt - 1) + dpth(ipnt)) / 2 - dptpos(0))
                        If ipnt = iloop Then
                            yp = ymin - scrn_spn * ((dptpos(0) + dpth(ipnt)) / 2 - dptpos(0))
                            yp = yp - (ymin - scrnymin) / 2
                        End If
                        xsC = ix - (iwfcnt * nsclfnt) * 0.8
                        ysC = yp - Myobj.Font.Size * 0.2       'line2:[輪数]
                        Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                    Next ipnt
                End If
            Else
                numdpth = Len(CStr(nlygrp))
                iwfcnt = iwfcnt + numdpth
                ' With layer groups, group k is numbered midway between the previous group's
                ' bottom (toc) and dpth(laygrp(k)).
                toc = dpth(0)
                For ipnt = 0 To nlygrp - 1
                    sclnum = Right(Space(numdpth) & CStr(ipnt + 1), numdpth)
                    yp = ymin - scrn_spn * ((dpth(laygrp(ipnt)) + toc) / 2 - dpth(0))
                    xsC = ix - (iwfcnt * nsclfnt) * 0.8
                    ysC = yp - Myobj.Font.Size * 0.2       'line2:[輪数]
                    Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                    toc = dpth(laygrp(ipnt))
                Next ipnt
            End If

            '項目名の表示
            Myobj.Font = New Font(fntstr, nsclfnt)
            symsiz = Myimg.MeasureString(stryright, Myobj.Font, 1000)
            iwfcnt = 0 : ntyp = 0
            ' iwfcnt is recomputed from the bottom depth to place the DEPTH caption and the depth
            ' unit left of the frame.
            Call grp_sclnum(dpth(ndpth - 1), ntyp, sclnum, iwfcnt)
            xsC = (zmax * 0.1 - ((iwfcnt / 2) + 1) * Myobj.Font.Size * 0.8)
            ysC = zhgt * 0.04 '数字を書く横縞のy座標（数字、単位とも）
            Myimg.DrawString(stryright, Myobj.Font, Brushes.Black, xsC, ysC, strfmt)

            symsiz2 = Myimg.MeasureString(sunt(0), Myobj.Font, 1000)       'y_unit
            xp = zmax * 0.1 - ((iwfcnt / 2) + 0.2) * Myobj.Font.Size * 0.8 - symsiz2.Width / 2    'xp - start 'width of y_unit
            yp = zhgt * 0.04 + Myobj.Font.Height * 5 - (Myobj.Font.Height - Myobj.Font.Size) 'y - start 単位を書く横縞のyの位置
            Myimg.DrawString(sunt(0), Myobj.Font, Brushes.Black, xp, yp)

            '*** 点(xposi, yposi)座標の点を結ぶ線で枠組を書く ***
            xposi = ix : yposi = scrnymin : xposi2 = ix + frmwidth : yposi2 = scrnymin + scrnymax
            ' Only the top and bottom frame edges are drawn here; the panel separators supply the
            ' verticals.
            Myimg.DrawLine(Pens.Black, xposi, yposi, xposi2, yposi)
            Myimg.DrawLine(Pens.Black, xposi, yposi2, xposi2, yposi2)

            '*** 分布図の区切りの縦線を書く ***
            yp = zhgt * 0.05
            ' nsttl + 1 separators bound the panels and reach up to 5 % of the height, so they
            ' also divide the title area.
            For ipnt = 0 To nsttl
                xp = ix + pnlwidth * ipnt
                yp2 = scrnymin + scrnymax
                Myimg.DrawLine(Pens.Black, xp, yp, xp, yp2)
            Next ipnt

            '横の線を描く
            xposi = ix : xposi2 = ix + frmwidth

            If idptscl = 0 Then
                For ipnt = 0 To ndpth - 2
                    ' A rule is drawn at each depth row, or only at layer-group boundaries when
                    ' groups exist. Row 0, the top, is solid and the rest are dotted. The last
                    ' depth is not ruled here because it maps onto the frame bottom.
                    If ipnt = 0 OrElse nlygrp = 0 Then
                        jrun = 1
                    Else
                        jrun = 0
                        For ilay = 0 To nlygrp - 1
                            If ipnt = laygrp(ilay) Then jrun = 1 : Exit For
                        Next
                    End If
                    If jrun = 1 Then
                        yposi = ymin - scrn_spn * (dpth(ipnt) - dpth(0))
                        yposi2 = yposi
                        'dash setting
                        pn_grp.DashStyle = Drawing2D.DashStyle.Dot
                        If ipnt = 0 Then pn_grp.DashStyle = Drawing2D.DashStyle.Solid
                        Myimg.DrawLine(pn_grp, xposi, yposi, xposi2, yposi2)
                    End If
                Next ipnt
            Else
                ' In range mode, the range start gets the solid rule at ymin, and rows iloop to
                ' jloop get dotted rules measured from the range start.
                yposi = ymin : yposi2 = yposi
                pn_grp.DashStyle = Drawing2D.DashStyle.Solid
                Myimg.DrawLine(pn_grp, xposi, yposi, xposi2, yposi2)

                For ipnt = iloop To jloop
                    yposi = ymin - scrn_spn * (dpth(ipnt) - dptpos(0))
                    yposi2 = yposi
                    'dash setting
                    pn_grp.DashStyle = Drawing2D.DashStyle.Dot
                    If ipnt = 0 Then pn_grp.DashStyle = Drawing2D.DashStyle.Solid
                    Myimg.DrawLine(pn_grp, xposi, yposi, xposi2, yposi2)
                Next ipnt
            End If

            'Y軸
            Myobj.Font = New Font(fntstr, fntmin)
            iwfcnt = 0
            If idptscl = 0 Then
                ' Depth labels share one width and one decimal count. SIZELEN is the number of
                ' digits after the point in grp_sclnum's text for the bottom depth, and the width
                ' is the larger of that text and dpth(0) formatted alike. Example: bottom -20.5
                ' prints as "-20.5", 5 characters with the point at position 4, so SIZELEN is 1.
                Call grp_sclnum(dpth(ndpth - 1), ntyp, sclnum, iwfcnt)
                NUMLEN = iwfcnt : SIZELEN = 0
                Xcharpos = InStr(sclnum, ".", CompareMethod.Binary)
                If Xcharpos > 0 And iwfcnt > Xcharpos Then SIZELEN = iwfcnt - Xcharpos '小数点以下の桁数
                iwfcnt = Math.Max(NUMLEN, Len(Format(dpth(0), "0." & New String("0"c, SIZELEN))))
                Call yval_chg(dpth(0), iwfcnt, SIZELEN, sclnum)
                xsC = ix - (iwfcnt * nsclfnt * 0.8)
                ysC = ymin - Myobj.Font.Size
                Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)

                ' Labels use the same rows as the rules (all rows, or group boundaries) but run
                ' through the last depth, and each is centred vertically on its line.
                For ipnt = 1 To ndpth - 1
                    If ipnt = 0 OrElse nlygrp = 0 Then
                        jrun = 1
                    Else
                        jrun = 0
                        For ilay = 0 To nlygrp - 1
                            If ipnt = laygrp(ilay) Then jrun = 1 : Exit For
                        Next
                    End If
                    '縦線
                    If jrun = 1 Then
                        Call yval_chg(dpth(ipnt), iwfcnt, SIZELEN, sclnum)
                        yp = ymin - scrn_spn * (dpth(ipnt) - dpth(0))
                        xsC = ix - (iwfcnt * nsclfnt * 0.8)
                        ysC = yp - Myobj.Font.Size / 2
                        Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                    End If
                Next
            Else
                Call grp_sclnum(dptpos(1), ntyp, sclnum, iwfcnt)
                NUMLEN = iwfcnt : SIZELEN = 0
                Xcharpos = InStr(sclnum, ".", CompareMethod.Binary)
                If Xcharpos > 0 And iwfcnt > Xcharpos Then SIZELEN = iwfcnt - Xcharpos   '小数点以下の桁数
                iwfcnt = Math.Max(NUMLEN, Len(Format(dptpos(0), "0." & New String("0"c, SIZELEN))))
                dpthd = Math.Abs(dptpos(0) - dpth(iloop))
                ' The range start is labelled only when it differs from the first row inside by
                ' more than one unit of the last shown decimal, so two labels do not overprint;
                ' the range end gets the same test below.
                If dpthd > 10 ^ (-1 * SIZELEN) Then
                    Call yval_chg(dptpos(0), iwfcnt, SIZELEN, sclnum)
                    xsC = ix - (iwfcnt * nsclfnt * 0.8)
                    ysC = ymin - Myobj.Font.Size
                    Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                End If
                For ipnt = iloop To jloop
                    Call yval_chg(dpth(ipnt), iwfcnt, SIZELEN, sclnum)
                    yp = ymin - scrn_spn * (dpth(ipnt) - dptpos(0))
                    xsC = ix - (iwfcnt * nsclfnt * 0.8)
                    ysC = yp - Myobj.Font.Size / 2
                    Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                Next
                dpthd1 = Math.Abs(dptpos(1) - dpth(jloop))
                If dpthd1 > 10 ^ (-1 * SIZELEN) Then
                    Call yval_chg(dptpos(1), iwfcnt, SIZELEN, sclnum)
                    yp = ymin - scrn_spn * (dptpos(1) - dptpos(0))
                    xsC = ix - (iwfcnt * nsclfnt * 0.8)
                    ysC = yp - Myobj.Font.Size / 2
                    Myimg.DrawString(sclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                End If
            End If

            'Set the value printing font.
            nsclfnt = 8
            ' The MAX caption font grows from 8 while a 10 % margin plus (7 + digits) characters
            ' at 0.8 × size stay within 90 % of the panel, stopping at 11. Here digits is the
            ' longest maximum, capped at 7.
            If numsetmax > 7 Then numsetmax = 7
            Do
                If (pnlwidth * 0.1 + (7 + numsetmax) * nsclfnt * 0.8 < pnlwidth * 0.9) Then
                    nsclfnt = nsclfnt + 1
                    If nsclfnt >= 11 Then Exit Do
                Else
                    Exit Do
                End If
            Loop

            '分布図を描くためのデータを作る
            ReDim sdat(ndpth - 1), snum(ndpth - 2, 1)
            ' For each panel, ipnt is the quantity index (0 acceleration, 1 velocity, 2
            ' displacement, 3 stress, 4 strain, 5 Vs, 6 damping) and xstart is the panel's offset
            ' from ix.
            For numset = 0 To nsttl - 1
                ipnt = iwflist(numset)
                xstart = pnlwidth * numset

                '*** 既存のプロット表示 ***
                'idwf(ipnt) = 1 Then acc, 2 Then vel, 3 Then rdsp, 4 Then strs, 5 Then strn, 6 Then vs, 7 Then damp
                For iwf = 0 To ndpth - 1
                    ' The shared arrays are refilled for this quantity. Interval quantities (index
                    ' 3 and up) stop at ndpth - 2, since they have one value fewer.
                    If ipnt = 0 Then
                        sdat(iwf) = acc(iwf)
                    ElseIf ipnt = 1 Then
                        sdat(iwf) = vel(iwf)
                    ElseIf ipnt = 2 Then
                        sdat(iwf) = rdsp(iwf)
                    ElseIf ipnt = 3 Then
                        sdat(iwf) = strs(iwf)
                    ElseIf ipnt = 4 Then
                        sdat(iwf) = strn(iwf)
                    ElseIf ipnt = 5 Then
                        snum(iwf, 0) = vs(iwf, 0) : snum(iwf, 1) = vs(iwf, 1)
                    ElseIf ipnt = 6 Then
                        snum(iwf, 0) = CSng(CDec(damp(iwf, 0)) * 100) : snum(iwf, 1) = CSng(CDec(damp(iwf, 1)) * 100)
                    End If
                    If ipnt >= 3 And iwf >= (ndpth - 2) Then Exit For
                Next

                'データの最大値を求める
                sclmax = 0
                datmax1 = 0
                If ipnt <= 2 Then
                    For iwf = 0 To ndpth - 1
                        If Math.Abs(sdat(iwf)) > sclmax Then sclmax = Math.Abs(sdat(iwf))
                    Next iwf
                ElseIf ipnt = 3 OrElse ipnt = 4 Then
                    For iwf = 0 To ndpth - 2
                        If Math.Abs(sdat(iwf)) > sclmax Then sclmax = Math.Abs(sdat(iwf))
                    Next iwf
                ElseIf ipnt >= 5 Then
                    For iwf = 0 To ndpth - 2
                        If Math.Abs(snum(iwf, 0)) > sclmax Then sclmax = Math.Abs(snum(iwf, 0))
                        If Math.Abs(snum(iwf, 1)) > sclmax Then sclmax = Math.Abs(snum(iwf, 1))
                        If Math.Abs(snum(iwf, 1)) > datmax1 Then datmax1 = Math.Abs(snum(iwf, 1))
                    Next iwf
                End If

                '*** フラグによる最大値を求める，選択された値から計算する時は手で入力された最大値を求める ***
                Myobj.Font = New Font(fntstr, fntmin)
                ' sclmax here holds the largest absolute value of the panel. datmax1 holds the
                ' largest final value only, and for Vs and damping it is the value printed as MAX.
                If isclflg(ipnt) = 1 Then 'InitialもFinalも同一横軸
                    ' On the automatic scale, grp_sclcal turns the maximum into the axis end
                    ' datsetmax, the span denomi and the span count numset1. datset is pixels per
                    ' unit, with the axis taking 1/1.2 of the panel. Example: maximum 37 in a 120
                    ' px panel gives axis 40, span 20, 2 spans and 2.5 px per unit.
                    datsetmax = sclmax
                    If datsetmax < eps Then datsetmax = 0.9
                    Call grp_sclcal(datsetmax, denomi, numset1)
                    datset = pnlwidth / (datsetmax * 1.2)
                Else
                    ' On the manual scale, datsetmax is the range width, and grp_spncal splits it
                    ' while only reading scfct and sclmn. Values are shifted by the range minimum
                    ' sclval(ipnt, 0) when plotted.
                    datsetmax = sclval(ipnt, 1) - sclval(ipnt, 0)
                    scfct = sclval(ipnt, 1)
                    sclmn = sclval(ipnt, 0)
                    Call grp_spncal(scfct, sclmn, denomi, numset1)
                    datset = pnlwidth / (datsetmax * 1.2)
                End If
                Call grp_scltyp(denomi, numset1, ntyp)

                sclnum = "" : iwfcnt = 0 : sNumf = "" : numstr = 0
                If isclflg(ipnt) = 1 Then   '選択しない時
                    ' The first and last ticks are both formatted so the longer label can be kept;
                    ' in manual mode the ticks are offset by the range minimum.
                    Call grp_sclnum(denomi, ntyp, sclnum, iwfcnt)
                    Call grp_sclnum(denomi * numset1, ntyp, sNumf, numstr)
                Else          '選択し時は項目によらない
                    Call grp_sclnum(sclval(ipnt, 0) + denomi, ntyp, sclnum, iwfcnt)
                    Call grp_sclnum(sclval(ipnt, 0) + denomi * numset1, ntyp, sNumf, numstr)
                End If
                If numstr > iwfcnt Then iwfcnt = numstr : sclnum = sNumf   '大きい値をiwfcntに保存する。
                symsiz = Myimg.MeasureString(sclnum, Myobj.Font, 1000)
                ' Spans are merged while one span in pixels is narrower than 1.5 label widths
                ' minus 10 % of the panel, keeping at least one span. Example: a 30 px label, 100
                ' px panel and axis 40 give a 35 px threshold. Three spans of 13.3 units are 28
                ' px, so they become 2 spans of 20 units, 42 px each.
                rhel = (symsiz.Width * 1.5 - pnlwidth * 0.1) / symsiz.Width
                Do
                    If (denomi * datset < symsiz.Width * rhel) AndAlso (numset1 > 1) Then
                        numset1 = numset1 - 1
                        denomi = datsetmax / numset1
                    Else
                        Exit Do
                    End If
                Loop
                numstr = iwfcnt

                '目盛の縦の破線を描く
                Myimg.SetClip(New Rectangle(ix, scrnymin, frmwidth, scrnymax))
                ' A dotted gridline marks each tick, clipped to the frame. Axis zero, or the range
                ' minimum, sits 10 % of datsetmax in from the panel's left edge, leaving the same
                ' margin on the right.
                For numset2 = 0 To numset1
                    xposi = (ix + xstart + datset * (datsetmax * 0.1 + denomi * numset2))
                    yposi = scrnymin
                    xposi2 = xposi : yposi2 = scrnymin + scrnymax
                    pn_grp.DashStyle = Drawing2D.DashStyle.Dot
                    Myimg.DrawLine(pn_grp, xposi, yposi, xposi2, yposi2)
                Next
                Myimg.SetClip(New Rectangle(0, 0, zmax, zhgt))

                For numset2 = 0 To numset1
                    iwfcnt = 0
                    If isclflg(ipnt) = 1 Then   '選択しない時
                        Call grp_sclnum(denomi * numset2, ntyp, sclnum, iwfcnt)
                    Else          '選択し時は項目によらない
                        Call grp_sclnum(sclval(ipnt, 0) + denomi * numset2, ntyp, sclnum, iwfcnt)
                    End If
                    symsiz = Myimg.MeasureString(sclnum, Myobj.Font, 1000)
                    xsC = ix + xstart + datset * (datsetmax * 0.1 + denomi * numset2)
                    ' Tick labels are centred by estimating half their width from the character
                    ' count at 0.75 × font size per character. The first and last labels are
                    ' pushed back inside the panel's left and right edges.
                    xsC = xsC - iwfcnt * Myobj.Font.Size * 0.75 / 2
                    If numset2 = 0 Then
                        If xsC < (ix + xstart + 1) Then xsC = ix + pnlwidth * numset + 1
                    ElseIf numset2 = numset1 Then
                        If xsC + symsiz.Width > ix + pnlwidth + xstart Then xsC = ix + xstart + pnlwidth - symsiz.Width
                    End If
                    ysC = scrnymin - Myobj.Font.Size - 1
                    Myimg.DrawString(Trim(sclnum), Myobj.Font, Brushes.Black, xsC, ysC)
                Next

                If idptscl = 0 Then
                    ' In the full view, segments run from row 0 to maxspn: the last depth for
                    ' point quantities and the last interval for the others. Depths are measured
                    ' from dpth(0).
                    iponit = 0 : maxspn = ndpth - 1
                    If ipnt >= 3 Then maxspn = ndpth - 2
                    dpthd = dpth(0)
                Else
                    iponit = iloop
                    ' In the range view, drawing starts at iloop, or one row earlier when that row
                    ' lies on the range start. It ends at jloop + 1 for points and jloop for
                    ' intervals, one row less when the range end is the last depth. Depths are
                    ' measured from the range start, so the start maps to ymin.
                    If Math.Abs(dptpos(0) - dpth(iloop - 1)) < eps Then
                        iponit = iponit - 1
                    End If
                    maxspn = jloop + 1
                    If ipnt >= 3 Then maxspn = jloop
                    If Math.Abs(dptpos(1) - dpth(ndpth - 1)) < eps Then
                        maxspn = maxspn - 1
                    End If
                    dpthd = dptpos(0)
                End If
                ' Clipping to the frame hides whatever part of a segment falls outside it.
                Myimg.SetClip(New Rectangle(ix, scrnymin, frmwidth, scrnymax))

                ''*** データの作図 ***
                For ipnt1 = iponit To maxspn - 1
                    If isclflg(ipnt) = 1 Then 'InitialもFinalも同一横軸
                        If ipnt <= 4 Then
                            ' On the automatic scale, x is the value's offset from axis zero in
                            ' pixels and y is the depth's offset from dpthd. Point quantities join
                            ' consecutive points with straight lines.
                            xsC = ix + xstart + datset * (datsetmax * 0.1 + sdat(ipnt1))
                            ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                            dpthdx = ix + xstart + datset * (datsetmax * 0.1 + sdat(ipnt1 + 1))
                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 1) - dpthd)
                            If ipnt <= 2 Then
                                Myimg.DrawLine(Pens.Blue, xsC, ysC, dpthdx, dpthdy)
                            Else
                                ' Interval quantities are drawn as steps: a vertical at this
                                ' interval's value from its top depth to its bottom depth, then a
                                ' horizontal to the next interval's value. Each following pass
                                ' draws the next vertical, so the last pass adds it itself, down
                                ' to dpth(ipnt1 + 2).
                                Myimg.DrawLine(Pens.Blue, xsC, ysC, xsC, dpthdy)
                                Myimg.DrawLine(Pens.Blue, xsC, dpthdy, dpthdx, dpthdy)
                                If ipnt1 = (maxspn - 1) Then
                                    ysC = dpthdy
                                    dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                    Myimg.DrawLine(Pens.Blue, dpthdx, ysC, dpthdx, dpthdy)
                                End If
                            End If
                        Else
                            ' Vs and damping draw two step lines the same way, green from the
                            ' initial column snum(, 0) and blue from the final column snum(, 1),
                            ' matching the legend.
                            xsC = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1, 0))
                            ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                            dpthdx = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1 + 1, 0))
                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 1) - dpthd)
                            Myimg.DrawLine(Pens.Green, xsC, ysC, xsC, dpthdy)
                            Myimg.DrawLine(Pens.Green, xsC, dpthdy, dpthdx, dpthdy)
                            If ipnt1 = (maxspn - 1) Then
                                ysC = dpthdy
                                dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                Myimg.DrawLine(Pens.Green, dpthdx, ysC, dpthdx, dpthdy)
                            End If

                            xsC = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1, 1))
                            ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                            dpthdx = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1 + 1, 1))
                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 1) - dpthd)
                            Myimg.DrawLine(Pens.Blue, xsC, ysC, xsC, dpthdy)
                            Myimg.DrawLine(Pens.Blue, xsC, dpthdy, dpthdx, dpthdy)
                            If ipnt1 = (maxspn - 1) Then
                                ysC = dpthdy
                                dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                Myimg.DrawLine(Pens.Blue, dpthdx, ysC, dpthdx, dpthdy)
                            End If
                        End If
                    Else
                        ' On the manual scale, x_min1 and x_max1 are the pixel ends of the entered
                        ' range, and values are shifted by its minimum. clspnt_cal decides which
                        ' part of each segment lies between them, and a result of -1 draws
                        ' nothing.
                        x_min1 = ix + xstart + datset * datsetmax * 0.1
                        x_max1 = ix + xstart + datset * datsetmax * 1.1 'Lay=Xscalemin, Right=(datsetmax+Xscalemn)
                        sclmin1 = sclval(ipnt, 0)
                        If ipnt <= 4 Then
                            xsC = (ix + xstart + datset * (datsetmax * 0.1 + sdat(ipnt1) - sclmin1))
                            ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                            dpthdx = (ix + xstart + datset * (datsetmax * 0.1 + sdat(ipnt1 + 1) - sclmin1))
                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 1) - dpthd)
                            Call clspnt_cal(xsC, ysC, dpthdx, dpthdy, x_min1, x_max1, icalc, xptmp, ytmp)

                            If ipnt <= 2 Then
                                ' A point segment is drawn whole (0), from the first point to the
                                ' edge crossing (1), or from the crossing to the second point (2).
                                If icalc = 0 Then
                                    Myimg.DrawLine(Pens.Blue, xsC, ysC, dpthdx, dpthdy)
                                ElseIf icalc = 1 Then
                                    Myimg.DrawLine(Pens.Blue, xsC, ysC, xptmp, ytmp)
                                ElseIf icalc = 2 Then
                                    Myimg.DrawLine(Pens.Blue, xptmp, ytmp, dpthdx, dpthdy)
                                End If
                            Else
                                ' For steps only the horizontal part is cut. With 1 the vertical
                                ' is kept and the horizontal stops at the crossing x; with 2 the
                                ' vertical is dropped and the horizontal starts at the crossing.
                                ' The closing vertical on the last pass is added for results 0 and
                                ' 2 only.
                                If icalc = 0 Then
                                    Myimg.DrawLine(Pens.Blue, xsC, ysC, xsC, dpthdy)
                                    Myimg.DrawLine(Pens.Blue, xsC, dpthdy, dpthdx, dpthdy)
                                    If ipnt1 = (maxspn - 1) Then
                                        ysC = dpthdy
                                        dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                        Myimg.DrawLine(Pens.Blue, dpthdx, ysC, dpthdx, dpthdy)
                                    End If
                                Else
                                    If icalc = 1 Then
                                        Myimg.DrawLine(Pens.Blue, xsC, ysC, xsC, dpthdy)
                                        Myimg.DrawLine(Pens.Blue, xsC, dpthdy, xptmp, dpthdy)
                                    Else
                                        If icalc = 2 Then
                                            Myimg.DrawLine(Pens.Blue, xptmp, dpthdy, dpthdx, dpthdy)
                                            If ipnt1 = (maxspn - 1) Then
                                                ysC = dpthdy
                                                dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                                Myimg.DrawLine(Pens.Blue, dpthdx, ysC, dpthdx, dpthdy)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' The initial (green) and final (blue) Vs or damping steps are cut
                            ' separately, each with its own clspnt_cal result.
                            xsC = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1, 0) - sclmin1)
                            ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                            dpthdx = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1 + 1, 0) - sclmin1)
                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 1) - dpthd)
                            Call clspnt_cal(xsC, ysC, dpthdx, dpthdy, x_min1, x_max1, icalc, xptmp, ytmp)
                            If icalc = 0 Then
                                Myimg.DrawLine(Pens.Green, xsC, ysC, xsC, dpthdy)
                                Myimg.DrawLine(Pens.Green, xsC, dpthdy, dpthdx, dpthdy)
                                If ipnt1 = (maxspn - 1) Then
                                    ysC = dpthdy
                                    dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                    Myimg.DrawLine(Pens.Green, dpthdx, ysC, dpthdx, dpthdy)
                                End If
                            Else
                                If icalc = 1 Then
                                    Myimg.DrawLine(Pens.Green, xsC, ysC, xsC, dpthdy)
                                    Myimg.DrawLine(Pens.Green, xsC, dpthdy, xptmp, dpthdy)
                                Else
                                    If icalc = 2 Then
                                        Myimg.DrawLine(Pens.Green, xptmp, dpthdy, dpthdx, dpthdy)
                                        If ipnt1 = (maxspn - 1) Then
                                            ysC = dpthdy
                                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                            Myimg.DrawLine(Pens.Green, dpthdx, ysC, dpthdx, dpthdy)
                                        End If
                                    End If
                                End If
                            End If

                            xsC = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1, 1) - sclmin1)
                            ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                            dpthdx = ix + xstart + datset * (datsetmax * 0.1 + snum(ipnt1 + 1, 1) - sclmin1)
                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 1) - dpthd)
                            Call clspnt_cal(xsC, ysC, dpthdx, dpthdy, x_min1, x_max1, icalc, xptmp, ytmp)
                            If icalc = 0 Then
                                Myimg.DrawLine(Pens.Blue, xsC, ysC, xsC, dpthdy)
                                Myimg.DrawLine(Pens.Blue, xsC, dpthdy, dpthdx, dpthdy)
                                If ipnt1 = (maxspn - 1) Then
                                    ysC = dpthdy
                                    dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                    Myimg.DrawLine(Pens.Blue, dpthdx, ysC, dpthdx, dpthdy)
                                End If
                            Else
                                If icalc = 1 Then
                                    Myimg.DrawLine(Pens.Blue, xsC, ysC, xsC, dpthdy)
                                    Myimg.DrawLine(Pens.Blue, xsC, dpthdy, xptmp, dpthdy)
                                Else
                                    If icalc = 2 Then
                                        Myimg.DrawLine(Pens.Blue, xptmp, dpthdy, dpthdx, dpthdy)
                                        If ipnt1 = (maxspn - 1) Then
                                            ysC = dpthdy
                                            dpthdy = ymin - scrn_spn * (dpth(ipnt1 + 2) - dpthd)
                                            Myimg.DrawLine(Pens.Blue, dpthdx, ysC, dpthdx, dpthdy)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next ipnt1

                ' When the range end lies more than 0.05 from dpth(jloop), maxspn drops by one, so
                ' the markers, widths and printed values below stop one row earlier than the drawn
                ' lines.
                If idptscl = 1 AndAlso Math.Abs(dptpos(1) - dpth(jloop)) > 0.05 Then
                    maxspn = maxspn - 1 ' 一番下は表示範囲でない場合には含まない
                End If

                'Myobjに分布を描く
                For ipnt1 = iponit To maxspn
                    ' Markers (3 by 3 px dots) are drawn only for point quantities, one per row.
                    ' With a manual scale, points outside the entered range are skipped.
                    If ipnt <= 2 Then
                        If isclflg(ipnt) = 1 Then 'InitialもFinalも同一横軸
                            xsC = ix + xstart + datset * (datsetmax * 0.1 + sdat(ipnt1))
                            ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                            rectload.X = CInt(xsC - 2.0F)
                            rectload.Y = CInt(ysC - 2.0F)
                            rectload.Width = 3 : rectload.Height = 3
                            Myimg.FillEllipse(Brushes.Blue, rectload)
                        Else
                            xsC = ix + xstart + datset * (datsetmax * 0.1 + sdat(ipnt1) - sclval(ipnt, 0))
                            x_min1 = ix + xstart + datset * datsetmax * 0.1
                            x_max1 = ix + xstart + datset * datsetmax * 1.1
                            If (xsC >= x_min1) AndAlso (xsC <= x_max1) Then
                                ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd)
                                rectload.X = CInt(xsC - 2.0F)
                                rectload.Y = CInt(ysC - 2.0F)
                                rectload.Width = 3 : rectload.Height = 3
                                Myimg.FillEllipse(Brushes.Blue, rectload)
                            End If
                        End If
                    End If
                Next ipnt1

                '表示する数値の最大文字数
                numstr = 0
                ' numstr becomes the longest default string among the values in the shown rows,
                ' using the final column for Vs and damping. dat_valset uses it as the target
                ' width for each number printed in this panel.
                For ipnt1 = iponit To maxspn
                    dsclnum = ""
                    If ipnt <= 4 Then
                        iwfcnt = Len(Trim(CStr(sdat(ipnt1))))
                    Else
                        iwfcnt = Len(Trim(CStr(snum(ipnt1, 1))))
                    End If
                    If iwfcnt > numstr Then numstr = iwfcnt
                Next

                '*** 数値データ作成 * 表示する場合 ***
                If idtshw(ipnt) = 1 Then
                    Dim dpthdave, datave As Single, datpntd As Single
                    datave = 0 : datpntd = 0
                    For ipnt1 = iponit To maxspn
                        'ave = 単層での物性値, datave = 単層内の重みを考慮した物性値:要素積分
                        If (ipnt1 = iponit And ipnt <= 2) Or nlygrp = 0 Then
                            ' Without layer groups every row's value is printed as it is. Point
                            ' quantities with groups print the first row and then each
                            ' group-boundary row.
                            If ipnt <= 4 Then
                                datave = sdat(ipnt1)
                            Else
                                datave = snum(ipnt1, 1)
                            End If
                            jrun = 1
                        Else
                            jrun = 0
                            ' Interval quantities with groups build a thickness-weighted sum and a
                            ' total thickness, then print their mean at the interval whose bottom
                            ' row (ipnt1 + 1) closes a group. Example: thicknesses 1 and 2 with
                            ' strains 10 and 40 give (10 × 1 + 40 × 2) / 3 = 30.
                            For ilay = 0 To nlygrp - 1
                                If (ipnt <= 2 And ipnt1 = laygrp(ilay)) OrElse _
                                   (ipnt >= 3 And (ipnt1 + 1) = laygrp(ilay)) Then
                                    jrun = 1 : Exit For
                                End If
                            Next
                            If ipnt >= 3 Then dpthdave = Math.Abs(dpth(ipnt1 + 1) - dpth(ipnt1))
                            If jrun = 0 Then
                                If (ipnt = 3 OrElse ipnt = 4) Then datave = datave + sdat(ipnt1) * dpthdave
                                If (ipnt = 5 OrElse ipnt = 6) Then datave = datave + snum(ipnt1, 1) * dpthdave
                                If ipnt >= 3 Then datpntd = datpntd + dpthdave
                            Else
                                If ipnt <= 2 Then
                                    datave = sdat(ipnt1)
                                Else
                                    If (ipnt = 3 OrElse ipnt = 4) Then datave = datave + sdat(ipnt1) * dpthdave
                                    If (ipnt = 5 OrElse ipnt = 6) Then datave = datave + snum(ipnt1, 1) * dpthdave
                                    If ipnt >= 3 Then datpntd = datpntd + dpthdave
                                    datave = datave / datpntd
                                End If
                            End If
                        End If

                        If jrun = 1 Then
                            dsclnum = ""
                            Call dat_valset(datave, dsclnum, numstr)
                            symsiz = Myimg.MeasureString(dsclnum, Myobj.Font, 1000)
                            ' Each printed value is right-aligned to the panel's right edge. Point
                            ' values sit just above their depth line. Interval values are centred
                            ' on their interval or, with groups, on the group, whose middle is its
                            ' bottom depth plus half the accumulated thickness.
                            xsC = ix + pnlwidth + xstart - symsiz.Width
                            If ipnt <= 2 Then
                                If ipnt1 = 0 Then
                                    ysC = ymin - Myobj.Font.Size - 1.0
                                Else
                                    ysC = ymin - scrn_spn * (dpth(ipnt1) - dpthd) - Myobj.Font.Size - 1.0
                                End If
                            Else
                                If nlygrp = 0 Then
                                    ysC = ymin - scrn_spn * ((dpth(ipnt1) + dpth(ipnt1 + 1)) / 2 - dpthd) - Myobj.Font.Size / 2
                                Else
                                    ysC = ymin - scrn_spn * (dpth(ipnt1 + 1) + datpntd / 2 - dpthd) - Myobj.Font.Size / 2
                                End If
                            End If
                            Myimg.DrawString(dsclnum, Myobj.Font, Brushes.Black, xsC, ysC)
                            ' Both accumulators restart after each print, so the next group
                            ' averages only its own intervals.
                            datave = 0 : datpntd = 0
                        End If
                    Next ipnt1
                End If

                'Display available value to right under of outside frame.
                Myimg.SetClip(New Rectangle(0, 0, zmax, zhgt))
                ' Below the frame, with the clip reset so the text shows, each panel prints MAX.=
                ' with the largest absolute value for acceleration to strain. For Vs and damping
                ' it prints the largest final value, formatted to the width numstr.
                If ipnt <= 4 Then
                    Call dat_valset(sclmax, dsclnum, numstr)
                Else
                    Call dat_valset(datmax1, dsclnum, numstr)
                End If

                'Insert into highest measurement value.
                ttllab = strcap & dsclnum
                'Set the valuable printing font.
                Myobj.Font = New Font(fntstr, nsclfnt)
                ' The caption starts 10 % into the panel in the value font, and the saved size
                ' numcap is restored afterwards.
                xsC = ix + xstart + pnlwidth * 0.1
                ysC = scrnymin + scrnymax + Myobj.Font.Size
                Myimg.DrawString(ttllab, Myobj.Font, Brushes.Black, xsC, ysC)
                'Return to inch adjuster front value when below been changed.
                Myobj.Font = New Font(fntstr, numcap)

            Next numset

            '*** メモリの開放 ***
            strfmt.Dispose() : pn_grp.Dispose() : Myimg.Dispose()
        Catch ex As Exception
            MsgBox("There was error drawing distribution diagram." & ControlChars.NewLine & ex.Message)
            irtn = 1
            strfmt.Dispose() : pn_grp.Dispose() : If Not Myimg Is Nothing Then Myimg.Dispose()
        End Try
    End Sub
End Module
