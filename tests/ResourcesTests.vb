Imports System.Globalization
Imports System.Text
Imports System.Threading
Imports Xunit
Imports Res = microSHAKE_3D.My.Resources.Resources

' The main program's (004_microSHAKE3D) texts: resources under both languages, the language switch
' and the grid edit menu.
Public Class ResourcesTests

    ' Keys passed to String.Format, with the number of arguments their callers pass.
    Const FormatKeys As String =
        "msgConfirmRun:2 msgRun:2 msgCancelRun:2 errMsgRun:2 msgConfirmList:2 msgGetDataMsk:3 msgOpNoFmt:2 strOpInit:1 " &
        "strMSFileFilter:2 strOpenMSFileTitle:1 strSaveMSFileTitle:1 strWaveFileTitle:1 strSaveOutListTitle:1 strVerIs:1 " &
        "strLay:1 frmTextCurveChart:1 frmTextOutList:1 frmTextOutputtingChart:1 frmTextRunError:1 frmTextRunning:1 " &
        "frmTextWaveChart:1 errMsgGetDataInitMAMAX2n:3 errMsgGetDataInitMAMAXmin:4 errMsgGetDataInitMAMAXmax:4 " &
        "errMsgGetDataInitGTT:3 errMsgGetDataInitKEYDAMPR:1 errMsgGetDataOp01NVmax:4 errMsgGetDataOp01NV:3 " &
        "errMsgGetDataOp01MAmax:4 errMsgGetDataOp01MA:3 errMsgGetDataOp01DT:2 errMsgGetDataOp01FMAX:2 " &
        "errMsgGetDataOp01INWFLG0:2 errMsgGetDataOp01INWFLG1:2 errMsgGetDataOp01NSKIP:2 errMsgGetDataOp02ML:3 " &
        "errMsgGetDataOp02JCARV0:2 errMsgGetDataOp02:1 errMsgGetDataOp03IN:2 errMsgGetDataOp03INT:2 errMsgGetDataOp04KS:2 " &
        "errMsgGetDataOp04ITMAX:3 errMsgGetDataOp04ERR:4 errMsgGetDataOp04PRMUL:4 errMsgGetDataOp05LL5A:2 " &
        "errMsgGetDataOp08NSOILT:2 errMsgGetDataOp08NV:2 errMsgGetDataOp08INTERP:4 errMsgGetDataOp08MEXTR:4 " &
        "errMsgGetDataOp08X1:2 errMsgGetDataOp08Y1:2 errMsgGetDataOp08Y2:2 errMsgGetDataOp09LL1:2 errMsgGetDataOp09LT1:2 " &
        "errMsgGetDataOp09ND:4 errMsgGetDataOp09KA:2 errMsgGetDataOp09KV:2 errMsgGetDataOp09KD:2 errMsgGetDataOp09Nmax:2 " &
        "errMsgGetDataOp09N:3 errMsgGetDataOp09T1:3 errMsgGetDataOp09TN:3 errMsgGetDataOp09ZLD:2 errMsgGetDataOp15LIN:2 " &
        "errMsgGetDataOp15LINT:2 errMsgGetDataOp15LOUT:2 errMsgGetDataOp15LOTP:2 errMsgGetDataOp15KP:2 " &
        "errMsgGetDataOp15DFA:2 errMsgGetDataOp16LLL:2 errMsgGetDataOp16LLGS:2 errMsgGetDataOp19KIJUNL:2 " &
        "errMsgGetDataOp20IFLGT7:2"
    ' Keys no line reads; they have no text.
    Shared ReadOnly Unused As String() = {"frmTextOp19_old", "MenuOp17_Text_old", "MenuOp19_Text_old", "strJKK"}

    ''' <summary>
    ''' The Shift-JIS byte count serves as a column width: ASCII characters take 1 byte and
    ''' full-width characters take 2, so "ab" measures 2.
    ''' </summary>
    Private Shared Function Sjis(s As String) As Integer
        Return Encoding.GetEncoding("shift-jis").GetByteCount(s)
    End Function

    <Theory>
    <InlineData("en-US")>
    <InlineData("ja-JP")>
    Public Sub Resources_ResolveAndFitTheirCallers(culture As String)
        ' CurrentUICulture picks the resource set that Res reads. The caller's culture is saved
        ' here and restored in the Finally, so other tests keep theirs.
        Dim saved As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Try
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(culture)
            ' The string properties of Res are Shared and non-public, so reflection needs exactly
            ' these flags. Each one except the Unused keys must resolve to a non-empty text under
            ' the culture being tested.
            For Each p In GetType(Res).GetProperties(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
                If p.PropertyType Is GetType(String) AndAlso Array.IndexOf(Unused, p.Name) < 0 Then
                    Assert.False(String.IsNullOrEmpty(CStr(p.GetValue(Nothing))), p.Name)
                End If
            Next
            Assert.NotNull(Res.filter)
            ' Each format key fills with its callers' arguments and uses the last of them.
            For Each entry In FormatKeys.Split(" "c)
                Dim key As String = entry.Split(":"c)(0)
                ' An entry such as "msgRun:2" gives key msgRun and n = 2, so the arguments are
                ' {"a0", "a1"}.
                Dim n As Integer = CInt(entry.Split(":"c)(1))
                Dim fmt As String = Res.ResourceManager.GetString(key)
                Dim args As Object() = Enumerable.Range(0, n).Select(Function(i) CObj("a" & i)).ToArray()
                ' The text must contain the last argument, so it uses {n-1}. A higher index would
                ' already throw here. If Format with n-1 arguments then throws, the highest index
                ' is exactly n-1. For strOpInit:1, this means {0} is used and Format with no
                ' arguments fails.
                Assert.Contains("a" & (n - 1), String.Format(fmt, args))
                Assert.Throws(Of FormatException)(Sub() String.Format(fmt, args.Take(n - 1).ToArray()))
            Next
            ' File dialog filters, before and after formatting.
            Using dlg As New OpenFileDialog()
                ' Setting Filter throws on a malformed filter string. The raw text must therefore
                ' be valid even with its placeholders unfilled, and so must the text filled with a
                ' name and "*.msk".
                dlg.Filter = Res.strMSFileFilter
                dlg.Filter = String.Format(Res.strMSFileFilter, "microSHAKE", "*.msk")
                dlg.Filter = Res.strWaveFileFilter
                dlg.Filter = Res.strSaveOutListFilter
            End Using
            ' Interpolation items carry their code before ":" in list order (op08_ip_ep_corresp is
            ' indexed by code).
            For i As Integer = 0 To 2
                ' redim_op08_ip and redim_op08_ep are called under each culture, so the items
                ' checked come from that culture's texts.
                Assert.StartsWith(i & ":", microSHAKE_3D.DefinitionInputData.redim_op08_ip()(i))
                Assert.StartsWith(i & ":", microSHAKE_3D.DefinitionInputData.redim_op08_ep()(i))
            Next
            ' The list header lines line up (OutputList pads them by 6 or 7) and the base layer
            ' label fits its 7 columns.
            Assert.InRange(Sjis(Res.txtBaseLayer), 1, 7)
            If culture = "ja-JP" Then
                ' A Japanese caption has to end with its access key in parentheses, as in
                ' "text(&E)". The English caption's access key is its first letter.
                Assert.Matches("^.+\(&.\)$", Res.MenuEdit_Text)
                ' In Japanese, the header and its unit line must have the same byte width.
                Assert.Equal(Sjis(Res.outLstHeader), Sjis(Res.outLstHeaderUnit))
            Else
                Assert.StartsWith("&", Res.MenuEdit_Text)
                ' Both lines are padded by 6, so this check reduces to equal widths.
                Assert.Equal(6 + Sjis(Res.outLstHeader), 6 + Sjis(Res.outLstHeader2))
                ' The unit line is padded by 7, so it must be one byte shorter than the header: a
                ' 79-byte header needs a 78-byte unit line.
                Assert.Equal(6 + Sjis(Res.outLstHeader), 7 + Sjis(Res.outLstHeaderUnit))
            End If
        Finally
            Thread.CurrentThread.CurrentUICulture = saved
        End Try
    End Sub

    <Fact>
    Public Sub LanguageMenu_SwitchesMenuCaptionsAndOptionItems()
        Dim saved As CultureInfo = Thread.CurrentThread.CurrentUICulture
        ' The test starts from English, so the switch to Japanese actually changes the texts.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        Using main As New microSHAKE_3D.MS3DMain()
            Try
                ' As at Load, which the licence check stops before a test can reach it.
                main.orgLang = "en-US"
                main.selLang = "en-US"
                Dim english As String = main.MenuFile.Text
                ' PerformClick runs the menu's own handler. The test expects it to change
                ' CurrentUICulture, check the item and rewrite the captions.
                main.MenuJapanese.PerformClick()
                Assert.Equal("ja-JP", Thread.CurrentThread.CurrentUICulture.Name)
                Assert.True(main.MenuJapanese.Checked)
                ' The NotEqual check fails if both cultures share one caption. Res, now read under
                ' ja-JP, gives the text the menu must show.
                Assert.NotEqual(english, main.MenuFile.Text)
                Assert.Equal(Res.MenuFile_Text, main.MenuFile.Text)
                ' The option 08 interpolation items are rebuilt in the new language as well.
                Assert.Equal(Res.op08_ip_0, microSHAKE_3D.DefinitionInputData.op08_ip_item(0))
                main.MenuEnglish.PerformClick()
                Assert.Equal("en-US", Thread.CurrentThread.CurrentUICulture.Name)
                ' Switching back restores the captions read before the first switch.
                Assert.Equal(english, main.MenuFile.Text)
                Assert.Equal(Res.MenuHelp_Text, main.MenuHelp.Text)
            Finally
                Thread.CurrentThread.CurrentUICulture = saved
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GridEditMenu_CutsCopiesPastesAndDeletesCells()
        Using main As New microSHAKE_3D.MS3DMain(), form As New Form(), grid As New DataGridView()
            ' With no new-row, RowCount 3 means exactly three rows that Paste and Select all can
            ' reach.
            grid.AllowUserToAddRows = False
            ' MaxInputLength 6 limits pasted values. "3.14159265" becomes "3.1416", which is
            ' rounded rather than simply truncated to "3.1415".
            grid.Columns.Add(New DataGridViewTextBoxColumn() With {.MaxInputLength = 6})
            grid.Columns.Add(New DataGridViewTextBoxColumn() With {.MaxInputLength = 6})
            grid.RowCount = 3
            grid(0, 0).Value = "1.5" : grid(1, 0).Value = "3.14159265"
            form.Controls.Add(grid)
            form.CreateControl()
            ' The handlers get no sender, so the grid they edit is taken from this shared field.
            ' It must be set before any of them runs.
            microSHAKE_3D.EditDataGridView.dgvc = grid

            ' Copy row 0 and paste it into row 1: the long value is cut to the column's width.
            grid.ClearSelection() : grid(0, 0).Selected = True : grid(1, 0).Selected = True
            ' The selection is two cells of one row. Pasting at the single cell (0,1) fills that
            ' row from the left.
            main.MenuItemCopy_Click(Nothing, EventArgs.Empty)
            grid.ClearSelection() : grid(0, 1).Selected = True
            main.MenuItemPaste_Click(Nothing, EventArgs.Empty)
            Assert.Equal("1.5", grid(0, 1).Value)
            Assert.Equal("3.1416", grid(1, 1).Value)

            ' Cut row 1 and paste it into row 2.
            grid.ClearSelection() : grid(0, 1).Selected = True : grid(1, 1).Selected = True
            ' Cut leaves empty strings in the cut cells, not Nothing, and still keeps their values
            ' for the next Paste.
            main.MenuItemCut_Click(Nothing, EventArgs.Empty)
            Assert.Equal("", grid(0, 1).Value)
            Assert.Equal("", grid(1, 1).Value)
            grid.ClearSelection() : grid(0, 2).Selected = True
            main.MenuItemPaste_Click(Nothing, EventArgs.Empty)
            Assert.Equal("1.5", grid(0, 2).Value)
            Assert.Equal("3.1416", grid(1, 2).Value)

            ' Copy rows 1 and 2 (blank, then 1.5) and paste them into rows 0 and 1: each row of the
            ' block lands in its own row.
            grid.ClearSelection()
            ' The copied block has two rows, the blank one first. Pasting at (0,0) therefore fills
            ' rows 0 and 1.
            For Each c As DataGridViewCell In {grid(0, 1), grid(1, 1), grid(0, 2), grid(1, 2)} : c.Selected = True : Next
            main.MenuItemCopy_Click(Nothing, EventArgs.Empty)
            grid.ClearSelection() : grid(0, 0).Selected = True
            main.MenuItemPaste_Click(Nothing, EventArgs.Empty)
            Assert.Equal({"", "", "1.5", "3.1416"}, {grid(0, 0).Value, grid(1, 0).Value, grid(0, 1).Value, grid(1, 1).Value})

            ' Text from a spreadsheet ends with a line break, which adds no blank row; with no cell
            ' selected, Paste does nothing.
            Clipboard.SetText("2.5" & vbTab & "7" & vbCrLf)
            ' The trailing CrLf gives an empty last line, which must not blank row 2. That row
            ' still holding "1.5" shows this.
            grid.ClearSelection() : grid(0, 1).Selected = True
            main.MenuItemPaste_Click(Nothing, EventArgs.Empty)
            grid.ClearSelection()
            ' With nothing selected this second Paste must not change the grid, so row 1 keeps 2.5
            ' and 7.
            main.MenuItemPaste_Click(Nothing, EventArgs.Empty)
            Assert.Equal({"2.5", "7", "1.5"}, {grid(0, 1).Value, grid(1, 1).Value, grid(0, 2).Value})

            ' Select all, then delete blanks every cell.
            main.MenuItemSelAll_Click(Nothing, EventArgs.Empty)
            ' Three rows of two columns, with no new-row, give 6 cells.
            Assert.Equal(6, grid.SelectedCells.Count)
            ' Delete writes an empty string into each selected cell.
            main.MenuItemDel_Click(Nothing, EventArgs.Empty)
            For Each row As DataGridViewRow In grid.Rows
                Assert.All(row.Cells.Cast(Of DataGridViewCell)(), Sub(c) Assert.Equal("", c.Value))
            Next
        End Using
    End Sub

End Class
