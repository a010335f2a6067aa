''' <summary>
''' 歪依存特性グラフのメイン画面。入力ファイルを読み、歪依存特性・歪点を選んで τ/G0-γ 履歴ループと
''' G/G0-γ, h-γ 曲線を描く。ifrmfg が 0 以外の間はコンボ・ツリーの変更イベントを処理しない。
''' </summary>
Public Class sf_prpgrp_frm

    ''' <summary>
    ''' Each combo's SelectedIndex is what the handlers below store into intplno and iextplno, so
    ''' the order of the items in sitem and seitem fixes the stored numbers.
    ''' </summary>
    Private Sub sf_prpgrp_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbbox_intpl.Items.AddRange(sitem)
        cmbbox_extpl.Items.AddRange(seitem)
    End Sub

    '----- 入力ファイル選択 -----
    Private Sub btn_ref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ref.Click, 開くToolStripMenuItem.Click
        ' The reference button and the open menu item both use this handler; data_read runs only
        ' after a file is chosen, with its path already put in inpdt_txtbox.
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "入力ファイル(*.ms3)|*.ms3|すべてのファイル(*.*)|*.*"
        If ofd.ShowDialog(Me) = DialogResult.OK Then
            inpdt_txtbox.Text = ofd.FileName
            data_read()
        End If
        ofd.Dispose()
    End Sub

    ''' <summary>
    ''' Reloads through the same data_read path without asking for a file again.
    ''' </summary>
    Private Sub btn_read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_read.Click
        data_read()
    End Sub

    '----- 入力データ読込：成功時は出力メニューを有効にし、先頭の歪依存特性を選ぶ -----
    Private Sub data_read()
        Dim irtn As Integer
        ' ifrmfg is held at 1 while the lists are cleared, so the SelectedIndexChanged and
        ' AfterCheck handlers return early on the events these resets raise; it goes back to 0
        ' before grp_data_set.
        ifrmfg = 1
        cmbbox_data.Items.Clear()
        prp_TreeView.Nodes.Clear()
        cmbbox_intpl.SelectedIndex = -1
        cmbbox_extpl.SelectedIndex = -1
        ifrmfg = 0
        ' nintpl starts at 0 for each read; ipl_pctbox_Paint skips drawing while nintpl is 0 and
        ' igrpnum is above 0.
        nintpl = 0
        Call grp_data_set(irtn)
        ipl_pctbox.Invalidate()
        ' On a nonzero irtn or an empty data list the method stops here, so the output menus are
        ' not enabled by this read and nothing is selected.
        If irtn <> 0 Or cmbbox_data.Items.Count = 0 Then Return
        画像出力ToolStripMenuItem.Enabled = True
        CSV出力ToolStripMenuItem.Enabled = True
        ' After Clear the index is -1, so setting 0 raises cmbbox_data_SelectedIndexChanged with
        ' ifrmfg at 0, which fills the tree and interpolation data for the first item.
        cmbbox_data.SelectedIndex = 0
    End Sub

    '----- 歪依存特性選択：歪点一覧、補間・外挿方法、補間データ -----
    Private Sub cmbbox_data_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbox_data.SelectedIndexChanged
        Dim irtn As Integer
        ' The -1 index raised when the list is cleared, and any event while ifrmfg is set, do
        ' nothing.
        If ifrmfg <> 0 Or cmbbox_data.SelectedIndex < 0 Then Return
        ipl_no = cmbbox_data.SelectedIndex
        ' With the flag at 1, rebuilding the tree and setting both combos from the stored numbers
        ' does not run AfterCheck for each node, and cmbbox_ipl_SelectedIndexChanged does not
        ' write the values back or recompute.
        ifrmfg = 1
        Call treeview_set(prp_TreeView, irtn)
        cmbbox_intpl.SelectedIndex = intplno(ipl_no)
        cmbbox_extpl.SelectedIndex = iextplno(ipl_no)
        ifrmfg = 0
        ' One treeview_check after the flag is cleared stands in for the AfterCheck calls skipped
        ' during the rebuild.
        Call treeview_check(prp_TreeView, irtn)
        ' iplflg 0 marks a newly selected characteristic, as against 1 and 2 set for a changed
        ' interpolation or extrapolation method.
        iplflg = 0
        Call intpl_data_set(irtn)
        prp_pctbox.Invalidate()
        ipl_pctbox.Invalidate()
    End Sub

    '----- 補間方法 (iplflg 1)・外挿方法 (iplflg 2) の変更 -----
    Private Sub cmbbox_ipl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbox_intpl.SelectedIndexChanged, cmbbox_extpl.SelectedIndexChanged
        Dim irtn As Integer
        ' Example: choosing item 2 in cmbbox_intpl while ipl_no is 1 stores intplno(1) = 2 with
        ' iplflg 1, so selecting this characteristic again later sets the combo back to 2.
        If ifrmfg <> 0 Or cmbbox_data.SelectedIndex < 0 Then Return
        If sender Is cmbbox_intpl Then
            intplno(ipl_no) = cmbbox_intpl.SelectedIndex
            iplflg = 1
        Else
            iextplno(ipl_no) = cmbbox_extpl.SelectedIndex
            iplflg = 2
        End If
        Call intpl_data_set(irtn)
        ipl_pctbox.Invalidate()
    End Sub

    '----- 歪点のチェック変更 -----
    Private Sub prp_TreeView_AfterCheck(ByVal sender As System.Object, ByVal e As TreeViewEventArgs) Handles prp_TreeView.AfterCheck
        Dim irtn As Integer
        ' Skips the checks fired while treeview_set rebuilds the nodes under ifrmfg = 1.
        If ifrmfg <> 0 Then Return
        Call treeview_check(prp_TreeView, irtn)
        prp_pctbox.Invalidate()
        ipl_pctbox.Invalidate()
    End Sub

    '----- グラフ描画：描いた Bitmap をそのまま画面に出す -----
    Private Sub prp_pctbox_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs) Handles prp_pctbox.Paint
        Dim irtn As Integer
        ' prp_graph runs on every paint, then the box's Image is drawn at the origin; nothing is
        ' drawn when Image is Nothing.
        Call prp_graph(irtn)
        If prp_pctbox.Image IsNot Nothing Then e.Graphics.DrawImage(prp_pctbox.Image, 0, 0)
    End Sub

    Private Sub ipl_pctbox_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs) Handles ipl_pctbox.Paint
        Dim irtn As Integer
        ' Painting is skipped only when data is loaded (igrpnum above 0) but nintpl is 0; with
        ' igrpnum at 0 it still goes on to ipl_graph.
        If nintpl = 0 And igrpnum > 0 Then Return
        Call ipl_graph(e, irtn)
        If ipl_pctbox.Image IsNot Nothing Then e.Graphics.DrawImage(ipl_pctbox.Image, 0, 0)
    End Sub

    Private Sub pctbox_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prp_pctbox.Resize, ipl_pctbox.Resize
        ' A flag at 1 becomes 2 on a resize, and other values are left as they are; both boxes are
        ' then repainted.
        If imgflg = 1 Then imgflg = 2
        If imgipl = 1 Then imgipl = 2
        prp_pctbox.Invalidate()
        ipl_pctbox.Invalidate()
    End Sub

    Private Sub GG0γhγグラフ元データToolStripMenuItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GG0γhγグラフ元データToolStripMenuItem.CheckedChanged
        ' Toggling this item only repaints the G/G0-γ, h-γ box.
        ipl_pctbox.Invalidate()
    End Sub

    '----- 軸設定：igrpaxs 1 は τ/G0-γ、2 は G/G0-γ, h-γ -----
    Private Sub 軸設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles τG0γ軸設定ToolStripMenuItem.Click, GG0γhγ軸設定ToolStripMenuItem.Click
        ' igrpaxs records which axis pair the dialog is for; the dialog is filled with the current
        ' values before it is shown, and both graphs are repainted whatever its result.
        Dim dlg As New dlg_axis()
        If sender Is τG0γ軸設定ToolStripMenuItem Then
            igrpaxs = 1
            axis_preload(dlg, "縦軸 τ/G0", itgvert_axsflg, tgvert_max, tgvert_min, "横軸 γ", itghorz_axsflg, tghorz_max, tghorz_min)
        Else
            igrpaxs = 2
            axis_preload(dlg, "G/G0", igg0_axsflg, gg0_max, gg0_min, "h(%)", ih_axsflg, h_max, h_min)
        End If
        dlg.ShowDialog(Me)
        dlg.Dispose()
        prp_pctbox.Invalidate()
        ipl_pctbox.Invalidate()
    End Sub

    ''' <summary>
    ''' The flags and limits arrive ByVal and are only copied into the dialog; a flag of 2 checks
    ''' the manual button and any other value checks auto, so iflg1 = 1 gives rdobtn1_auto checked.
    ''' </summary>
    Private Sub axis_preload(ByVal dlg As dlg_axis, ByVal sttl1 As String, ByVal iflg1 As Integer, ByVal dmax1 As Double, ByVal dmin1 As Double, _
                             ByVal sttl2 As String, ByVal iflg2 As Integer, ByVal dmax2 As Double, ByVal dmin2 As Double)
        dlg.lbl_axs1.Text = sttl1
        dlg.rdobtn1_manual.Checked = (iflg1 = 2)
        dlg.rdobtn1_auto.Checked = (iflg1 <> 2)
        dlg.txt_max1.Text = dmax1.ToString()
        dlg.txt_min1.Text = dmin1.ToString()
        dlg.lbl_axs2.Text = sttl2
        dlg.rdobtn2_manual.Checked = (iflg2 = 2)
        dlg.rdobtn2_auto.Checked = (iflg2 <> 2)
        dlg.txt_max2.Text = dmax2.ToString()
        dlg.txt_min2.Text = dmin2.ToString()
    End Sub

    '----- 画像出力 -----
    Private Sub 画像ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles τG0γ画像ToolStripMenuItem.Click, GG0γhγ画像ToolStripMenuItem.Click
        ' The G/G0-γ, h-γ box is the default; only the τ/G0-γ item switches to prp_pctbox.
        Dim pctbox As PictureBox = ipl_pctbox
        If sender Is τG0γ画像ToolStripMenuItem Then pctbox = prp_pctbox
        Dim sfd As New SaveFileDialog()
        ' ifmt follows the filter order and FilterIndex starts at 1, so FilterIndex 3 (JPEG) picks
        ' ifmt(2); nothing is saved when the box has no image.
        Dim ifmt() As System.Drawing.Imaging.ImageFormat = {System.Drawing.Imaging.ImageFormat.Png, System.Drawing.Imaging.ImageFormat.Bmp, System.Drawing.Imaging.ImageFormat.Jpeg}
        sfd.Filter = "PNG(*.png)|*.png|BMP(*.bmp)|*.bmp|JPEG(*.jpg)|*.jpg"
        If sfd.ShowDialog(Me) = DialogResult.OK And pctbox.Image IsNot Nothing Then
            pctbox.Image.Save(sfd.FileName, ifmt(sfd.FilterIndex - 1))
        End If
        sfd.Dispose()
    End Sub

    '----- CSV出力 -----
    Private Sub CSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles τG0γCSVToolStripMenuItem.Click, 骨格曲線CSVToolStripMenuItem.Click, 補間CSVToolStripMenuItem.Click
        Dim sfd As New SaveFileDialog()
        Dim sfilname As String
        sfd.Filter = "CSV(*.csv)|*.csv"
        ' The sender picks the writer; any item other than the τ/G0-γ and 骨格曲線 items goes to
        ' intpl_csvfilput.
        If sfd.ShowDialog(Me) = DialogResult.OK Then
            sfilname = sfd.FileName
            If sender Is τG0γCSVToolStripMenuItem Then
                prp_csvfilput(sfilname, 0)
            ElseIf sender Is 骨格曲線CSVToolStripMenuItem Then
                skltn_csvfilput(sfilname, 0)
            Else
                intpl_csvfilput(sfilname, 0)
            End If
        End If
        sfd.Dispose()
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' The version dialog is modal and is disposed once it closes.
        Dim dlg As New Dlg_Version()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        ' Closing this form is the only action of the exit item.
        Me.Close()
    End Sub

End Class
