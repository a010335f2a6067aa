''' <summary>
''' Fills option records with default values when the input left them empty, using the layer count
''' ml. Each routine has its own test for empty: a zero MAXDAT on the leading entries, a
''' single-element array, or, for option 16, the entry's position. The arrays are passed ByRef, so
''' ReDim Preserve replaces the caller's array. The default contents come from each record's
''' SetDefault and the DefinitionInputData index helpers.
''' </summary>
Module SetInputData
    ''' <summary>
    ''' オプション05，オプション17，18について地域名の初期値を設定する
    ''' </summary>
    ''' <param name="op05op17op18">オプション05，17，18（ポインタの配列）</param>
    ''' <param name="ml">層数</param>
    ''' <remarks>
    ''' 初期値は空白のため，読込で文字列がセットされない場合
    ''' 0桁目を""にセットする
    ''' </remarks>
    Friend Sub SetOp05Op17Op18DefaultValue(ByRef op05op17op18() As DefinitionInputData.Option05171819, ByVal ml As Integer)
        For ci As Integer = 1 To 2
            ' The default is applied only when entries 1 and 2 both have MAXDAT 0, because any
            ' nonzero MAXDAT ends the loop before ci reaches 2.
            If op05op17op18(ci).MAXDAT <> 0 Then Exit For
            '地域名
            If 2 = ci Then
                op05op17op18(DefinitionInputData.setIndex(1, 0)).SetDefault(ml)
            End If
        Next

    End Sub
    ''' <summary>
    ''' オプション05，18について初期値を設定する
    ''' </summary>
    ''' <param name="op05op18">オプション05，18（ポインタの配列）</param>
    ''' <param name="ml">層数</param>
    ''' <remarks>
    ''' オプション19以外でデフォルト値があるもの
    ''' データが入力されていない場合、デフォルト値を設定する
    ''' </remarks>
    Friend Sub SetOp05Op18DefaultValue(ByRef op05op18() As DefinitionInputData.Option05171819, ByVal ml As Integer)
        For ci As Integer = 1 To 4
            '05以外は
            If op05op18(ci).MAXDAT <> 0 Then Exit For
            ' Reached only when entries 1 to 4 all have MAXDAT 0. KIJUNL and KIJUNT are zeroed
            ' here but not in the option 19 routine.
            If ci = 4 Then '地域名
                With op05op18(DefinitionInputData.setIndexOp19(0, 1, 0)) '05.11
                    .SetDefault(ml)
                    .KIJUNL = 0
                    .KIJUNT = 0
                End With
            End If
        Next
    End Sub
    ''' <summary>
    ''' オプション09の配列にデータがないときに初期値を設定する
    ''' </summary>
    ''' <param name="op09">オプション09</param>
    Friend Sub SetOp09DefaultValue(ByRef op09() As DefinitionInputData.Option09)

        ' A one-element array gains index 1 filled with defaults, and element 0 is kept.
        If op09.Length = 1 Then
            ReDim Preserve op09(1)
            op09(1).SetDefault()
        End If
    End Sub
    ''' <summary>
    ''' オプション15について建物データについて初期化
    ''' </summary>
    Friend Sub SetOp15DefaultValue(ByRef op15() As DefinitionInputData.Option15, ByVal ml As Integer)
        If 1 < op15.Length Then Exit Sub
        ' With ml = 3 the array gets indexes 0 to 3, and layers 1 to 3 receive defaults. With ml =
        ' 0 no layer is set.
        ReDim Preserve op15(ml)
        For a_li As Integer = 1 To ml
            op15(a_li).SetDefault(ml, a_li)
        Next
    End Sub
    ''' <summary>
    ''' オプション16の各GR,TH,TVについて層数をセットする
    ''' </summary>
    Friend Sub SetOp16DefaultValue(ByRef op16() As DefinitionInputData.Option1621, ByVal ml As Integer)
        For kc As Integer = 1 To 4
            ' Entries 1 and 3 are always reset, with KEYMAX "1". Entries 2 and 4 keep their data
            ' but set MAXDAT to ml − 1 (5 layers give 4); otherwise they take defaults with KEYMAX
            ' "0".
            If kc Mod 2 = 1 Then '奇数の場合は
                op16(kc).SetDefault(ml, DefinitionInputData.op16LLGS(kc))
                op16(kc).KEYMAX = CStr(kc Mod 2)
                Continue For
            ElseIf kc Mod 2 = 0 Then '偶数の場合
                If op16(kc).MAXDAT <> 0 Then
                    op16(kc).MAXDAT = ml - 1 '層数に-1
                Else
                    op16(kc).SetDefault(ml, DefinitionInputData.op16LLGS(kc))
                    op16(kc).KEYMAX = CStr(kc Mod 2)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' オプション19のデフォルト
    ''' </summary>
    Friend Sub SetOp19DefaultValue(ByRef op19() As DefinitionInputData.Option05171819, ByVal ml As Integer)
        For ci As Integer = 1 To 4
            '05以外は
            If op19(ci).MAXDAT <> 0 Then Exit For
            '01,02は地域データ
            If ci = 4 Then '地域名
                op19(DefinitionInputData.setIndexOp19(0, 1, 0)).SetDefault(ml) '地域名
            End If
        Next
    End Sub
End Module
