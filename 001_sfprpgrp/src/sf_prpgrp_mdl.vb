' Loads strain-dependent property data and interpolated curve data from binary files that two
' helper programs write next to the chosen input file, keeps them in module-level arrays, and
' draws and exports them. grp_data_set runs smpre.exe and reads its .grp output through
' prp_fileget, then fills the combo box and sizes the graph arrays with grp_data_ini.
' treeview_check copies the checked points of material ipl_no into the g_ arrays, which prp_graph
' and prp_csvfilput read. intpl_data_set runs sf_prp_intpl.exe and reads its .ipl output through
' prp_ipl_fileget for ipl_graph and the two curve CSV writers, while grp_sclcal, grp_spncal,
' grp_scltyp and grp_sclnum choose axis ranges, steps and label formats for both graphs.
Option Explicit On

Module sf_prpgrp_mdl

	''' <summary>
	''' Header record read first from the .grp file. FileGet fills a structure field by field in
	''' declaration order, so the order and types here must match the file's byte layout. matyp
	''' sizes the per-material arrays, max_prp the per-point rows and isepa the samples per loop.
	''' </summary>
	Structure PRP_INPUT
		Dim irst As Integer
		Dim matyp As Integer
		Dim kclxg As Integer
		Dim max_prp As Integer
		Dim isepa As Integer
		Dim ired As Integer
	End Structure
	''' <summary>
	''' Shared header: its matyp, max_prp and isepa size every array below and bound every loop over
	''' them, so those arrays only agree with it after prp_fileget has succeeded.
	''' </summary>
	Public prp_inp As PRP_INPUT

	''' <summary>
	''' Per-material record; nopch is the number of PRP_DATA records that follow it in the file.
	''' </summary>
	Structure PRP_INFO
		Dim irst As Integer
		Dim noprp As Integer
		Dim nopch As Integer
		Dim mpot As Integer
	End Structure
	''' <summary>
	''' Per-point record. Only strn, ginp, dinp, phi and ists are copied out, but every field is
	''' still read so that the file position stays aligned for the next read.
	''' </summary>
	Structure PRP_DATA
		Dim irst As Integer
		Dim strn As Double
		Dim ginp As Double
		Dim dinp As Double
		Dim gmax As Double
		Dim beta As Double
		Dim dang As Double
		Dim phi As Double
		Dim strain As Double
		Dim ists As Integer
		Dim ired As Integer
	End Structure

	Public sinpdat As String

	''' <summary>
	''' Per-material arrays, indexed 0 to matyp - 1 in file order.
	''' </summary>
	Public noprp() As Integer
	Public nopch() As Integer
	Public mpot() As Integer
	Public sttl() As String
	Public kprint() As Integer
	Public kprexp() As Integer
	''' <summary>
	''' Indexed (point, material). Rows are sized to max_prp, but only the first nopch(material)
	''' rows of each column are filled.
	''' </summary>
	Public strn(,) As Double
	Public ginp(,) As Double
	Public dinp(,) As Double
	Public phi(,) As Double
	Public ists(,) As Integer
	''' <summary>
	''' Indexed (sample, point, material), isepa samples per point: the γ and τ/G0 series that
	''' prp_graph draws as one loop.
	''' </summary>
	Public gam(,,) As Double
	Public tau(,,) As Double

	''' <summary>
	''' Copies of kprint and kprexp. intpl_data_set passes them to the interpolation program, and
	''' the CSV writers use them as indexes into sitem and seitem.
	''' </summary>
	Public intplno() As Integer
	Public iextplno() As Integer

	''' <summary>
	''' Flattened list of checked points. grp_data_ini sizes these arrays, treeview_check fills them
	''' from slot 0, and igrpnum says how many slots are valid.
	''' </summary>
	Public ig_prpno() As Integer
	Public ig_mpot() As Integer
	Public sg_ttl() As String
	Public ig_dtno() As Integer
	Public g_strn() As Double
	Public g_ginp() As Double
	Public g_dinp() As Double
	Public ig_sts() As Integer
	Public g_gam(,) As Double
	Public g_tau(,) As Double
	''' <summary>
	''' Number of valid entries in the g_ arrays. Both graph routines draw only a blank background
	''' while it is 0.
	''' </summary>
	Public igrpnum As Integer = 0

	''' <summary>
	''' Bitmap state for prp_pctbox: 0 means no bitmap, 1 means one exists, and 2 means prp_graph
	''' must dispose of it and build a new one at the current size.
	''' </summary>
	Public imgflg As Integer = 0
	''' <summary>
	''' Passed as the first command-line argument to both helper programs.
	''' </summary>
	Public inpdat As Integer = 0

	''' <summary>
	''' Zero-based index of the material shown in the tree and interpolation graph; the
	''' interpolation program receives ipl_no + 1.
	''' </summary>
	Public ipl_no As Integer
	''' <summary>
	''' Stride over the interpolation points, used both for the marker dots in ipl_graph and for the
	''' ranges intpl_data_set checks.
	''' </summary>
	Public iplsepa As Integer = 20
	Public nintpl As Integer
	Public gsitpl() As Double '骨格曲線数値
	Public ggitpl() As Double '骨格曲線せん断剛性率
	Public gditpl() As Double '骨格曲線減衰定数
	Public gtitpl() As Double '骨格曲線τ/G0
	''' <summary>
	''' Per-point status from the .ipl file; a nonzero value makes ipl_graph draw the touching
	''' segments red and makes intpl_data_set report a failure.
	''' </summary>
	Public igstat() As Integer
	''' <summary>
	''' Same 0/1/2 bitmap protocol as imgflg, for ipl_pctbox.
	''' </summary>
	Public imgipl As Integer = 0
	Public igrpaxs As Integer
	''' <summary>
	''' Value 1 gives an automatic axis symmetric about zero in prp_graph; any other value uses the
	''' matching _min and _max fields below.
	''' </summary>
	Public itgvert_axsflg As Integer = 1
	Public itghorz_axsflg As Integer = 1
	Public tgvert_max As Double
	Public tgvert_min As Double
	Public tghorz_max As Double
	Public tghorz_min As Double
	''' <summary>
	''' Value 1 gives an automatic axis from zero to a rounded data maximum in ipl_graph; any other
	''' value uses gg0_min/gg0_max or h_min/h_max.
	''' </summary>
	Public igg0_axsflg As Integer = 1
	Public ih_axsflg As Integer = 1
	Public gg0_max As Double
	Public gg0_min As Double
	Public h_max As Double
	Public h_min As Double

	''' <summary>
	''' The CSV writers index these with intplno and iextplno, so those values must lie within 0 to
	''' 2 and 0 to 3 respectively.
	''' </summary>
	Public sitem() As String = New String() {"0：G/G0-log(γ)線形補間", "1：τ-γ線形補間", "2：τ-γ Bezier補間"}
	Public seitem() As String = New String() {"0：G/G0-constant", "1：⊿τ-constant", "2：τ-constant", "3：双曲線補間"}

	Public ifrmfg As Integer = 0
	''' <summary>
	''' Selects which part of igstat intpl_data_set checks; it is set to 1 after a failure is
	''' reported.
	''' </summary>
	Public iplflg As Integer = 0

	''' <summary>
	''' Reads a .grp file in this order: the header, then for each material an info record, an
	''' 80-byte title, kprint, kprexp and one discarded integer, then nopch point records. Each
	''' point record is followed by an integer, isepa γ doubles, isepa τ doubles and another
	''' integer. The file is deleted only after a complete read. Any exception closes it, leaves it
	''' in place and returns irtn = 1.
	''' </summary>
	Public Sub prp_fileget(ByRef sinpdat As String, ByRef irtn As Integer)

		Dim prp_infrec As PRP_INFO
		Dim prp_datrec As PRP_DATA

		' An 80-byte buffer: FileGet on a byte array reads exactly as many bytes as the array
		' holds, which is what fixes the title width.
		Dim ichr(79) As Byte
		Dim ifile As Integer = FreeFile()
		Dim iopn As Integer
		Dim gtmp() As Double
		Dim gintmp() As Double

		irtn = 0

		Try

			'
			' ファイルオープン
			'
			FileOpen(ifile, sinpdat, OpenMode.Binary, OpenAccess.Read)

			'
			'	ファイルヘッダデータ取得
			'
			FileGet(ifile, prp_inp)

			'
			'	メモリ格納エリア設定
			'
			ReDim gtmp(prp_inp.isepa - 1)
			' ReDim with count - 1 as the upper bound; a count of 0 gives an empty array.
			ReDim gintmp(prp_inp.isepa - 1)
			ReDim noprp(prp_inp.matyp - 1)
			ReDim nopch(prp_inp.matyp - 1)
			ReDim mpot(prp_inp.matyp - 1)
			ReDim sttl(prp_inp.matyp - 1)
			ReDim kprint(prp_inp.matyp - 1)
			ReDim kprexp(prp_inp.matyp - 1)
			ReDim strn(prp_inp.max_prp - 1, prp_inp.matyp - 1)
			ReDim ginp(prp_inp.max_prp - 1, prp_inp.matyp - 1)
			ReDim dinp(prp_inp.max_prp - 1, prp_inp.matyp - 1)
			ReDim phi(prp_inp.max_prp - 1, prp_inp.matyp - 1)
			ReDim ists(prp_inp.max_prp - 1, prp_inp.matyp - 1)
			ReDim gam(prp_inp.isepa - 1, prp_inp.max_prp - 1, prp_inp.matyp - 1)
			ReDim tau(prp_inp.isepa - 1, prp_inp.max_prp - 1, prp_inp.matyp - 1)

			ReDim intplno(prp_inp.matyp - 1)
			ReDim iextplno(prp_inp.matyp - 1)

			For ityp As Integer = 0 To prp_inp.matyp - 1

				'
				'	材料歪依存特性情報取得
				'
				FileGet(ifile, prp_infrec)
				' Reads the title bytes; these must be read before kprint and kprexp to follow the
				' file order.
				FileGet(ifile, ichr)

				FileGet(ifile, kprint(ityp))
				FileGet(ifile, kprexp(ityp))
				FileGet(ifile, iopn)

				noprp(ityp) = prp_infrec.noprp
				nopch(ityp) = prp_infrec.nopch
				mpot(ityp) = prp_infrec.mpot
				' Code page 932 decodes the title. Trailing padding stays in the string and is
				' removed later by RTrim in cmbbox_data_set.
				sttl(ityp) = System.Text.Encoding.GetEncoding(932).GetString(ichr)

				intplno(ityp) = kprint(ityp)
				iextplno(ityp) = kprexp(ityp)

				'
				'	材料歪依存特性データ取得
				'
				For iptn As Integer = 0 To prp_infrec.nopch - 1

					' The point index is bounded by nopch but the arrays by max_prp, so an nopch
					' larger than max_prp raises an exception here, which ends in irtn = 1.
					FileGet(ifile, prp_datrec)
					strn(iptn, ityp) = prp_datrec.strn
					ginp(iptn, ityp) = prp_datrec.ginp
					dinp(iptn, ityp) = prp_datrec.dinp
					phi(iptn, ityp) = prp_datrec.phi
					ists(iptn, ityp) = prp_datrec.ists

					FileGet(ifile, iopn)
					' Each array read takes isepa doubles, because gtmp and gintmp were sized from
					' the header.
					FileGet(ifile, gtmp)
					FileGet(ifile, gintmp)
					FileGet(ifile, iopn)
					For isepa As Integer = 0 To prp_inp.isepa - 1
						gam(isepa, iptn, ityp) = gtmp(isepa)
						tau(isepa, iptn, ityp) = gintmp(isepa)
					Next

				Next

			Next

			'
			' ファイルクローズ
			'
			FileClose(ifile)

			'
			' 入力ファイルの削除
			'
			My.Computer.FileSystem.DeleteFile(sinpdat)

		Catch ex As Exception
			' The file is closed but not deleted on failure, so the .grp file is left for
			' inspection.
			FileClose(ifile)
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub


	''' <summary>
	''' Reads a .ipl file: one discarded integer, the point count nintpl, then five arrays of nintpl
	''' values in the order γ, G/G0, h, τ/G0, status, and a final integer. The file is deleted after
	''' a complete read; on an exception it is closed and irtn is set to 1.
	''' </summary>
	Public Sub prp_ipl_fileget(ByRef sinpdat As String, ByRef irtn As Integer)

		Dim ifile As Integer = FreeFile()
		Dim iopn As Integer

		irtn = 0

		Try

			'
			' ファイルオープン
			'
			FileOpen(ifile, sinpdat, OpenMode.Binary, OpenAccess.Read)

			FileGet(ifile, iopn)
			FileGet(ifile, nintpl)

			' The arrays are sized from the count just read, so each following FileGet reads
			' exactly nintpl values.
			ReDim gsitpl(nintpl - 1)
			ReDim ggitpl(nintpl - 1)
			ReDim gditpl(nintpl - 1)
			ReDim gtitpl(nintpl - 1)
			ReDim igstat(nintpl - 1)
			FileGet(ifile, gsitpl)
			FileGet(ifile, ggitpl)
			FileGet(ifile, gditpl)
			FileGet(ifile, gtitpl)
			FileGet(ifile, igstat)

			FileGet(ifile, iopn)

			'
			' ファイルクローズ
			'
			FileClose(ifile)

			'
			' 入力ファイルの削除
			'
			My.Computer.FileSystem.DeleteFile(sinpdat)

		Catch ex As Exception
			FileClose(ifile)
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Adds one item per material, in material order, as a right-aligned number and the trimmed
	''' title; noprp 5 with title "SAND" gives "  5:SAND".
	''' </summary>
	Public Sub cmbbox_data_set(ByRef cmbbox_data As ComboBox, ByRef irtn As Integer)

		Try

			Dim sitem As String

			cmbbox_data.Items.Clear()

			For ityp As Integer = 0 To prp_inp.matyp - 1
				sitem = String.Format("{0,3:##0}:", noprp(ityp)) & RTrim(sttl(ityp))
				cmbbox_data.Items.Add(sitem)
			Next

			cmbbox_data.Update()

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Rebuilds the tree with one node per point of material ipl_no, labelled with the 1-based
	''' point number and strn. Point 0 with strn 0.0123 gives "  1:  0.0123". Every node starts
	''' checked, so treeview_check selects all points until the user unchecks some.
	''' </summary>
	Public Sub treeview_set(ByRef prp_TreeView As TreeView, ByRef irtn As Integer)

		Try

			Dim ityp As Integer
			Dim sptn As String

			prp_TreeView.Nodes.Clear()

			ityp = ipl_no
			For iptn As Integer = 0 To nopch(ityp) - 1
				sptn = String.Format("{0,3:##0}:", iptn + 1) & String.Format("{0,8:##0.0000}", strn(iptn, ityp))
				prp_TreeView.Nodes.Add(sptn)
				' Node index equals point index here, and treeview_check depends on that order
				' when it maps nodes back to points.
				prp_TreeView.Nodes(iptn).Checked = True
			Next

			prp_TreeView.Update()

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Sizes the g_ arrays to the total point count over all materials. That is at least the number
	''' of points in any one material, which is the most treeview_check can copy.
	''' </summary>
	Public Sub grp_data_ini()

		'----- グラフ用データ配列定義 -----

		Dim iptncnt As Integer = 0
		For ityp As Integer = 0 To prp_inp.matyp - 1
			iptncnt += nopch(ityp)
		Next

		ReDim ig_prpno(iptncnt - 1)
		ReDim ig_mpot(iptncnt - 1)
		ReDim sg_ttl(iptncnt - 1)
		ReDim ig_dtno(iptncnt - 1)
		ReDim g_strn(iptncnt - 1)
		ReDim g_ginp(iptncnt - 1)
		ReDim g_dinp(iptncnt - 1)
		ReDim ig_sts(iptncnt - 1)
		ReDim g_gam(prp_inp.isepa - 1, iptncnt - 1)
		ReDim g_tau(prp_inp.isepa - 1, iptncnt - 1)

	End Sub

	''' <summary>
	''' Runs smpre.exe from the entry assembly's folder and blocks until it exits. On a nonzero exit
	''' code it clears the tree and graph state and disables the export menus. Otherwise it loads
	''' the .grp file, refills the combo box, resizes the graph arrays and asks for a fresh, empty
	''' graph.
	''' </summary>
	Public Sub grp_data_set(ByRef irtn As Integer)

		Dim psi As New Process()
		Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
		Dim sexefile As String
		Dim ipos As Integer
		Dim sinfile As String
		Dim irtninp As Integer

		Try

			irtn = 0

			' GetEntryAssembly can return Nothing; the path then becomes only "\smpre.exe".
			If asm Is Nothing Then
				sexefile = ""
			Else
				sexefile = System.IO.Path.GetDirectoryName(asm.Location)
			End If

			sexefile = sexefile + "\smpre.exe"
			psi.StartInfo.FileName = sexefile
			' Builds the argument line; inpdat 0 and the path C:\a b\x.inp give: 0 "C:\a b\x.inp".
			' The quotes keep paths with spaces as one argument.
			psi.StartInfo.Arguments = inpdat.ToString + " """ + sf_prpgrp_frm.inpdt_txtbox.Text + """"
			psi.StartInfo.ErrorDialog = True
			psi.StartInfo.ErrorDialogParentHandle = sf_prpgrp_frm.Handle
			psi.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

			'形状データ取得処理スタート
			psi.Start()

			'データ取得処理終了まで待機
			psi.WaitForExit()

			irtninp = psi.ExitCode()
			If psi.ExitCode() <> 0 Then
				MessageBox.Show("入力データの取得に失敗しました。", _
				"入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
				psi.Dispose()
				' Resets the graph state so no data from a previous load stays on screen after a
				' failed run.
				sf_prpgrp_frm.prp_TreeView.Nodes.Clear()
				If imgflg = 1 Then imgflg = 2
				igrpnum = 0
				sf_prpgrp_frm.prp_pctbox.Invalidate()
				sf_prpgrp_frm.画像出力ToolStripMenuItem.Enabled = False
				sf_prpgrp_frm.CSV出力ToolStripMenuItem.Enabled = False
				Return
			End If
			psi.Dispose()

			' The output name replaces everything after the last dot of the input path: C:\d\a.inp
			' becomes C:\d\a.grp, and a path without a dot gets .grp appended.
			ipos = sf_prpgrp_frm.inpdt_txtbox.Text.LastIndexOf(".")
			If ipos < 0 Then
				sinfile = sf_prpgrp_frm.inpdt_txtbox.Text + ".grp"
			Else
				sinfile = sf_prpgrp_frm.inpdt_txtbox.Text.Substring(0, ipos) + ".grp"
			End If

			'----- 歪依存特性データファイル取得 -----

			prp_fileget(sinfile, irtn)
			If irtn <> 0 Then
				Return
			End If

			'----- 歪依存特性データコンボボックスデータセット -----

			Call cmbbox_data_set(sf_prpgrp_frm.cmbbox_data, irtn)

			'----- グラフ用データ配列定義 -----

			grp_data_ini()

			'----- グラフ作成指示 -----

			If imgflg = 1 Then imgflg = 2
			igrpnum = 0
			sf_prpgrp_frm.prp_pctbox.Invalidate()

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Same sequence as grp_data_set, but it runs sf_prp_intpl.exe for the material ipl_no, reads
	''' the .ipl result, and then checks the status flags. The range it checks depends on iplflg.
	''' </summary>
	Public Sub intpl_data_set(ByRef irtn As Integer)

		Dim psi As New Process()
		Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
		Dim sexefile As String
		Dim ipos As Integer
		Dim sinfile As String
		Dim irtninp As Integer

		Try

			irtn = 0

			If asm Is Nothing Then
				sexefile = ""
			Else
				sexefile = System.IO.Path.GetDirectoryName(asm.Location)
			End If

			sexefile = sexefile + "\sf_prp_intpl.exe"
			psi.StartInfo.FileName = sexefile
			' Adds the 1-based material number and the two interpolation selectors; with inpdat 0,
			' ipl_no 2, intplno 1 and iextplno 3 the line is: 0 "path" 3 1 3.
			psi.StartInfo.Arguments = inpdat.ToString + " """ + sf_prpgrp_frm.inpdt_txtbox.Text + """ " + (ipl_no + 1).ToString + " " + intplno(ipl_no).ToString + " " + iextplno(ipl_no).ToString
			psi.StartInfo.ErrorDialog = True
			psi.StartInfo.ErrorDialogParentHandle = sf_prpgrp_frm.Handle
			psi.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

			'形状データ取得処理スタート
			psi.Start()

			'データ取得処理終了まで待機
			psi.WaitForExit()

			irtninp = psi.ExitCode()
			If psi.ExitCode() <> 0 Then
				MessageBox.Show("入力データの取得に失敗しました。", _
				"入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
				psi.Dispose()
				sf_prpgrp_frm.prp_TreeView.Nodes.Clear()
				If imgflg = 1 Then imgflg = 2
				igrpnum = 0
				sf_prpgrp_frm.prp_pctbox.Invalidate()
				sf_prpgrp_frm.画像出力ToolStripMenuItem.Enabled = False
				sf_prpgrp_frm.CSV出力ToolStripMenuItem.Enabled = False
				Return
			End If
			psi.Dispose()

			ipos = sf_prpgrp_frm.inpdt_txtbox.Text.LastIndexOf(".")
			If ipos < 0 Then
				sinfile = sf_prpgrp_frm.inpdt_txtbox.Text + ".ipl"
			Else
				sinfile = sf_prpgrp_frm.inpdt_txtbox.Text.Substring(0, ipos) + ".ipl"
			End If

			'----- 補間データファイル取得 -----

			prp_ipl_fileget(sinfile, irtn)
			If irtn <> 0 Then
				Return
			End If

			' Chooses the status range to check. With nintpl 100 and iplsepa 20, iplflg 0 checks
			' 0..99, iplflg 1 checks 0..79 (or 0..99 when intplno is 2 or 3), and iplflg 2 checks
			' 80..99. For any other non-negative iplflg, ist and ied stay 0 and only point 0 is
			' checked.
			Dim ist As Integer
			Dim ied As Integer
			If iplflg = 0 Then
				ist = 0
				ied = nintpl - 1
			ElseIf iplflg = 1 Then
				ist = 0
				ied = nintpl - 1 - iplsepa
				If intplno(ipl_no) = 2 Or intplno(ipl_no) = 3 Then
					ied = nintpl - 1
				End If
			ElseIf iplflg = 2 Then
				ist = nintpl - iplsepa
				ied = nintpl - 1
			End If
			If iplflg >= 0 Then
				For isepa As Integer = ist To ied
					' Reports the first nonzero status only, then stops the scan.
					If igstat(isepa) <> 0 Then
						MessageBox.Show("補間処理に失敗しました。", _
						"補間エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
						iplflg = 1
						Exit For
					End If
				Next
			End If

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Walks the nodes in order, with ipnt as the node and point index and icnt as the next output
	''' slot, and copies each checked point of material ipl_no into slot icnt. With four nodes of
	''' which 2 and 4 are checked, slots 0 and 1 get points 1 and 3, ig_dtno holds 2 and 4, and
	''' igrpnum becomes 2.
	''' </summary>
	Public Sub treeview_check(ByRef prp_TreeView As TreeView, ByRef irtn As Integer)

		Try

			Dim ityp As Integer
			Dim ipnt As Integer = -1
			Dim icnt As Integer = -1

			irtn = 0

			'----- グラフ用データ定義 -----

			ityp = ipl_no
			' igrpnum is cleared before copying and set only after the loop, so an exception
			' part-way leaves it 0 and both graphs blank.
			igrpnum = 0
			For Each ptnNode As TreeNode In prp_TreeView.Nodes()
				ipnt += 1
				If ptnNode.Checked Then
					icnt += 1
					ig_prpno(icnt) = noprp(ityp)
					ig_mpot(icnt) = mpot(ityp)
					sg_ttl(icnt) = sttl(ityp)
					ig_dtno(icnt) = ipnt + 1
					g_strn(icnt) = strn(ipnt, ityp)
					g_ginp(icnt) = ginp(ipnt, ityp)
					g_dinp(icnt) = dinp(ipnt, ityp)
					ig_sts(icnt) = ists(ipnt, ityp)
					For isepa As Integer = 0 To prp_inp.isepa - 1
						g_gam(isepa, icnt) = gam(isepa, ipnt, ityp)
						g_tau(isepa, icnt) = tau(isepa, ipnt, ityp)
					Next
				End If
			Next
			igrpnum = icnt + 1

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	'-------------------------------------------------------------------------
	'	グラフ最大軸上の点を計算する
	'
	'	入力	grpmax	:	指定グラフ最大値
	'
	'	入出力	spn     :	目盛間隔値
	'
	'	出力	nspn    :   グラフ分割数
	'-------------------------------------------------------------------------
	Public Sub grp_sclcal(ByRef grpmax As Double, _
												ByRef spn As Double, _
												ByRef nspn As Integer)
		' grpmax must be positive, because both steps take its logarithm. First grpmax is rounded
		' up to a multiple of its leading power of ten: 0.037 has power 0.01, so it steps 0.01,
		' 0.02, 0.03, 0.04 and dmr = 0.04. Then id, the leading digit of dmr, chooses padding and
		' divisions. The padding depends on whether grpmax already matched dmr, or fell more than
		' half a power-of-ten step below it.
		Dim EPS As Double = 1.0E-7
		Dim dl As Double, dlr As Double
		Dim dmr As Double
		Dim dd As Double
		Dim id As Integer
		Dim idm As Double, grptmp As Double
		Dim df As Double

		dl = Math.Log10(grpmax)
		' Int rounds toward negative infinity, so log10(0.037) = -1.43 gives -2 and the power
		' 0.01.
		idm = Int(dl)
		idm = 10 ^ idm
		grptmp = idm
		Do
			If grpmax <= (grptmp + EPS) Then
				Exit Do
			Else
				grptmp += idm
			End If
		Loop
		dmr = grptmp

		dlr = Math.Log10(dmr)
		' EPS keeps a ratio such as 3.9999999 from truncating to 3.
		idm = dmr / 10 ^ Int(dlr) + EPS
		dd = 10 ^ Int(dlr)
		id = Int(idm)
		If id = 0 Then
			id = 1
		End If
		df = Math.Abs(grpmax - dd * id)
		' Exact-hit branch: grpmax was already a whole multiple, so padding is added above it. For
		' grpmax 2, dd is 1 and id is 2, so the top becomes 2.1 with three steps of 0.7.
		If (df / (dd * id)) < EPS Then
			If id = 1 Then
				grpmax = dmr + (dd * 0.2)
				spn = grpmax / 3
				nspn = 3
			ElseIf id = 2 Then
				grpmax = dmr + (dd * 0.1)
				spn = grpmax / 3
				nspn = 3
			ElseIf id = 3 Then
				grpmax = dmr + (dd * 0.2)
				spn = grpmax / 4
				nspn = 4
			ElseIf id = 4 Then
				grpmax = dmr + (dd * 1.0)
				spn = grpmax / 5
				nspn = 5
			ElseIf id = 5 Then
				grpmax = dmr + (dd * 1.0)
				spn = grpmax / 3
				nspn = 3
			ElseIf id = 6 Then
				grpmax = dmr + (dd * 1.5)
				spn = grpmax / 3
				nspn = 3
			ElseIf id = 7 Then
				grpmax = dmr + (dd * 1.0)
				spn = grpmax / 4
				nspn = 4
			ElseIf id = 8 Then
				grpmax = dmr + (dd * 1.0)
				spn = grpmax / 3
				nspn = 3
			ElseIf id = 9 Then
				grpmax = dmr + (dd * 1.0)
				spn = grpmax / 4
				nspn = 4
			ElseIf id = 10 Then
				grpmax = dmr + (dd * 2.0)
				spn = grpmax / 3
				nspn = 3
			End If
		Else
			' Rounded up by more than half a step: for grpmax 3.3, dmr is 4 and df/dd is 0.7, so
			' id 4 pulls the top back to 3.5 with five steps of 0.7.
			If (df / dd) > 0.5 Then
				If id <= 4 Then
					grpmax = dmr - (dd * 0.5)
				ElseIf id = 7 Then
					grpmax = dmr + (dd * 0.2)
				Else
					grpmax = dmr
				End If
				If id = 1 Then
					spn = grpmax / 5
					nspn = 5
				ElseIf id = 2 Then
					spn = grpmax / 3
					nspn = 3
				ElseIf id = 3 Then
					spn = grpmax / 5
					nspn = 5
				ElseIf id = 4 Then
					spn = grpmax / 5
					nspn = 5
				ElseIf id = 5 Then
					spn = grpmax / 5
					nspn = 5
				ElseIf id = 6 Then
					spn = grpmax / 3
					nspn = 3
				ElseIf id = 7 Then
					spn = grpmax / 3
					nspn = 3
				ElseIf id = 8 Then
					spn = grpmax / 4
					nspn = 4
				ElseIf id = 9 Then
					spn = grpmax / 3
					nspn = 3
				ElseIf id = 10 Then
					spn = grpmax / 4
					nspn = 4
				End If
			Else
				' Close to the rounded value: for grpmax 0.037, df/dd is 0.3, so the top stays
				' 0.04 and id 4 gives four steps of 0.01. spn and nspn are set only when id lies
				' between 1 and 10.
				grpmax = dmr
				If id = 2 Or id = 4 Or id = 8 Then
					spn = grpmax / 4
					nspn = 4
				ElseIf id = 5 Then
					spn = grpmax / 5
					nspn = 5
				ElseIf id = 7 Then
					spn = grpmax / 2
					nspn = 2
				ElseIf id = 3 Or id = 6 Or id = 9 Then
					spn = grpmax / 3
					nspn = 3
				ElseIf id = 1 Or id = 10 Then
					spn = grpmax / 4
					nspn = 4
				End If

			End If
		End If

	End Sub

	'-------------------------------------------------------------------------
	'		グラフ最大最小軸上の点を計算する
	'
	'	<<入力>>	grpmax		:	指定グラフ最大値  
	'				grpmin		:	指定グラフ最小値 
	'
	'	<<入出力>>	spn	           :   目盛間隔値
	'
	'	<<出力>>	nspn	       :   グラフ分割数
	'-------------------------------------------------------------------------
	Public Sub grp_spncal(ByRef grpmax As Double, _
												ByRef grpmin As Double, _
												ByRef spn As Double, _
												ByRef nspn As Integer)
		' The range must be positive, because the scaling loop exits only on a value of at least
		' 10. The range is scaled by tens until it is a whole number of at least 10. The first
		' divisor among 7, 5, 4, 3 and 2 that divides it exactly sets the number of divisions. For
		' max 0.8 and min 0.2, 0.6 becomes 60, 7 fails and 5 gives five steps of 0.12. For a
		' scaled value of 11 nothing divides it, and the fallback is two steps.
		Dim EPS As Double = 1.0E-7
		Dim grpmp As Double
		Dim i As Integer, n As Integer, iw As Integer
		Dim ispn() As Integer = {7, 5, 4, 3, 2}
		Dim grp10 As Double

		grpmp = grpmax - grpmin
		n = -1
		grp10 = grpmp
		Do
			If (grp10 >= 10 - EPS And Math.Abs(grp10 - Int(grp10)) < EPS) Then
				Exit Do
			End If
			grp10 *= 10
		Loop
		For i = 0 To 4
			iw = Int(grp10) Mod ispn(i)
			If iw = 0 Then
				spn = grpmp / ispn(i)
				nspn = ispn(i)
				n = i
				Exit For
			End If
		Next
		If n < 0 Then
			spn = grpmp / ispn(4)
			nspn = ispn(4)
			Return
		End If

	End Sub


	'-------------------------------------------------------------------------
	'	グラフスケールの値の桁位置の区分値 nty を求める
	'-------------------------------------------------------------------------
	Public Sub grp_scltyp(ByVal scl As Double, ByRef ntyp As Integer)
		' Returns 0 (fixed-point labels) only when scl is a single significant digit times a power
		' of ten with exponent between -3 and 3. Otherwise it returns 1 (exponent labels). dchk is
		' the relative gap between scl and that digit times its power. For 0.2 the gap is 0,
		' giving 0; for 0.12 the digit is 1 and the gap 0.2, giving 1.
		Dim EPS As Double = 1.0E-7
		Dim sscl As Double, pscl As Double
		Dim dscl As Double
		Dim ipsn As Integer
		Dim dchk As Double

		' EPS is added before the logarithm so that an exact power such as 1 lands on the positive
		' side and cannot take the logarithm of zero.
		sscl = Math.Log10(Math.Abs(scl + EPS))
		pscl = scl / (10 ^ Int(sscl))
		dscl = 10 ^ Int(sscl)
		ipsn = Int(pscl + EPS)
		dchk = Math.Abs(scl - dscl * ipsn) / (dscl * ipsn)

		'スケール値の一番上の10位の値で判定
		'桁数が 9999 以下
		'0.1 ～     0.99
		'0.001 ～ 0.00999
		'なら型をFixed水とする
		If sscl > 0.0 Then
			If sscl <= 3.0 And dchk < EPS Then
				ntyp = 0
			Else
				ntyp = 1
			End If
		Else
			If sscl >= -3.0 And dchk < EPS Then
				ntyp = 0
			Else
				ntyp = 1
			End If
		End If

	End Sub

	''' <summary>
	''' Formats one tick value. Values from about 10 upward use one decimal ("20.0") or exponent
	''' form, and smaller ones use "0.00#" or exponent form, chosen by ntyp. numchr is a field width
	''' on input (0 or less means none) and the produced length on output, which callers use to
	''' centre or right-align the label.
	''' </summary>
	Public Sub grp_sclnum(ByVal scl As Double, ByRef ntyp As Integer, ByRef snum As String, ByRef numchr As Integer)
		Dim EPS As Double = 1.0E-7
		Dim sscl As Double
		Dim fmt As String


		' Tiny values become exactly 0. Log10(0) is negative infinity, which sends zero to the
		' small-value branch, so it prints as "0.00".
		If Math.Abs(scl) < EPS Then
			scl = 0.0
		End If

		sscl = Math.Log10(Math.Abs(scl))

		'
		'	グラフスケールノーマル表示
		'
		If sscl > (1.0 - 0.00001) Then
			If ntyp = 0 Then
				If numchr <= 0 Then
					snum = String.Format("{0:###0.0}", scl)
				Else
					fmt = "{0," + numchr.ToString + ":###0.0}"
					snum = String.Format(fmt, scl)
				End If
			Else
				If numchr <= 0 Then
					snum = String.Format("{0:0.0E+0}", scl)
				Else
					fmt = "{0," + numchr.ToString + ":0.0E+0}"
					snum = String.Format(fmt, scl)
				End If
			End If

			'
			'	グラフスケールオーダー表示
			'
		Else
			If ntyp = 0 Then
				If numchr <= 0 Then
					snum = String.Format("{0:0.00#}", scl)
				Else
					' Widths above 5 switch to a fixed three decimals, so a padded column keeps
					' the same number of decimal places.
					If numchr <= 5 Then
						fmt = "{0," + numchr.ToString + ":0.00#}"
					Else
						fmt = "{0," + numchr.ToString + ":0.000}"
					End If
					snum = String.Format(fmt, scl)
				End If
			Else
				If numchr <= 0 Then
					snum = String.Format("{0:0.0E+0}", scl)
				Else
					fmt = "{0," + numchr.ToString + ":0.0E+0}"
					snum = String.Format(fmt, scl)
				End If
			End If

		End If

		numchr = snum.Length

	End Sub


	'-------------------------------------------------------------------------
	'	τ/G0-γ グラフ作成
	'
	'	チェックされた歪点毎の履歴ループ (g_gam, g_tau) を prp_pctbox の Image に描く。
	'	軸は自動 (itgvert_axsflg, itghorz_axsflg = 1) なら 0 を中心に対称、手動 (2) なら
	'	tgvert_min～tgvert_max, tghorz_min～tghorz_max。ループの色は ipl_graph と同じ brgb
	'	で、状態 ig_sts が 0 以外の点は赤。
	'-------------------------------------------------------------------------
	Public Sub prp_graph(ByRef irtn As Integer)
		Dim ip As System.Drawing.Font
		Dim iw As Integer, ih As Integer
		Dim iscl As Integer, jscl As Integer, jw As Integer, jc As Integer
		Dim ivert As Integer, ihorz As Integer
		Dim idsc As Integer, jtxt As Integer
		Dim sptn As String
		Dim xtmp As Single, ytmp As Single
		Dim dvmax As Double, dvmin As Double, dvspn As Double
		Dim dhmax As Double, dhmin As Double, dhspn As Double
		Dim xwscl As Double, ywscl As Double
		' One point per loop sample, refilled for each selected entry before DrawLines.
		Dim spxy(prp_inp.isepa - 1) As PointF

		Dim gf10 As Font = New Font("ＭＳ 明朝", 9)
		Dim gf8 As Font = New Font("ＭＳ 明朝", 8)

		Try

			irtn = 0

			'----- グラフ Bitmap インスタンス生成 -----
			If imgflg > 1 Then
				If Not (sf_prpgrp_frm.prp_pctbox.Image Is Nothing) Then
					sf_prpgrp_frm.prp_pctbox.Image.Dispose()
					imgflg = 0
				End If
			End If
			iw = sf_prpgrp_frm.prp_pctbox.ClientSize.Width
			ih = sf_prpgrp_frm.prp_pctbox.ClientSize.Height
			If imgflg = 0 Then
				sf_prpgrp_frm.prp_pctbox.Image = New Bitmap(iw, ih)
				imgflg = 1
			End If
			Dim g As Graphics = Graphics.FromImage(sf_prpgrp_frm.prp_pctbox.Image)
			g.Clear(Color.White)

			'----- 描画点数が 0 なら Return -----
			If igrpnum = 0 Then
				gf10.Dispose()
				gf8.Dispose()
				g.Dispose()
				Return
			End If

			'----- グラフ領域（ipl_graph と同じ配置） -----
			iscl = CInt(iw * 0.12)
			jscl = CInt(ih * 0.05)
			jw = CInt(iw * 0.76)
			jc = CInt(ih * 0.8)

			g.DrawString("γ", gf10, Brushes.Black, CSng(iw * 0.5), CSng(ih * 0.92))
			' Moves the origin to the left edge and rotates it so the τ/G0 label is drawn
			' vertically.
			g.TranslateTransform(CSng(iw * 0.01), CSng(ih * 0.5))
			g.RotateTransform(270)
			g.DrawString("τ/G0", gf10, Brushes.Black, 0, 0)
			g.ResetTransform()
			g.DrawRectangle(Pens.Black, iscl, jscl, jw, jc)

			'----- グラフスケール -----
			For i As Integer = 0 To igrpnum - 1
				For j As Integer = 0 To prp_inp.isepa - 1
					dhmax = Math.Max(dhmax, Math.Abs(g_gam(j, i)))
					dvmax = Math.Max(dvmax, Math.Abs(g_tau(j, i)))
				Next
			Next
			' Automatic axis: the rounded maximum is mirrored and the divisions doubled. A peak
			' τ/G0 of 0.037 gives -0.04 to 0.04 in eight steps of 0.01.
			If itgvert_axsflg = 1 Then
				grp_sclcal(dvmax, dvspn, ivert)
				dvmin = -dvmax
				ivert *= 2
			Else
				dvmax = tgvert_max
				dvmin = tgvert_min
				grp_spncal(dvmax, dvmin, dvspn, ivert)
			End If
			If itghorz_axsflg = 1 Then
				grp_sclcal(dhmax, dhspn, ihorz)
				dhmin = -dhmax
				ihorz *= 2
			Else
				dhmax = tghorz_max
				dhmin = tghorz_min
				grp_spncal(dhmax, dhmin, dhspn, ihorz)
			End If
			' Pixels per data unit on each axis, taken from the full axis span.
			xwscl = jw / (dhmax - dhmin)
			ywscl = jc / (dvmax - dvmin)

			'----- グリッド線と目盛値 -----
			ip = gf8
			' The label format is chosen once from the step, so all ticks on an axis share one
			' style.
			Call grp_scltyp(dhspn, idsc)
			For i As Integer = 0 To ihorz
				xtmp = CSng(iscl + dhspn * i * xwscl)
				g.DrawLine(Pens.LightGray, xtmp, jscl, xtmp, jscl + jc)
				jtxt = 0
				Call grp_sclnum(dhmin + dhspn * i, idsc, sptn, jtxt)
				' Centres each label under its grid line, using 0.9 of the font size per character
				' as an approximate width.
				g.DrawString(sptn, ip, Brushes.Black, CSng(xtmp - jtxt * ip.Size * 0.9 / 2), CSng(ih * 0.87))
			Next
			Call grp_scltyp(dvspn, idsc)
			For i As Integer = 0 To ivert
				ytmp = CSng(jscl + jc - dvspn * i * ywscl)
				g.DrawLine(Pens.LightGray, iscl, ytmp, iscl + jw, ytmp)
				jtxt = 0
				Call grp_sclnum(dvmin + dvspn * i, idsc, sptn, jtxt)
				g.DrawString(sptn, ip, Brushes.Black, CSng(iscl - jtxt * ip.Size * 0.9 - 4), CSng(ytmp - ip.Height / 2))
			Next

			'----- 履歴ループ描画 -----
			g.SetClip(New Rectangle(iscl, jscl, jw, jc))
			' The pixel positions of zero on each axis, drawn as reference lines inside the clip
			' rectangle.
			g.DrawLine(Pens.Gray, CSng(iscl - dhmin * xwscl), jscl, CSng(iscl - dhmin * xwscl), jscl + jc)
			g.DrawLine(Pens.Gray, iscl, CSng(jscl + jc + dvmin * ywscl), iscl + jw, CSng(jscl + jc + dvmin * ywscl))
			For i As Integer = 0 To igrpnum - 1
				For j As Integer = 0 To prp_inp.isepa - 1
					spxy(j).X = CSng(iscl + (g_gam(j, i) - dhmin) * xwscl)
					spxy(j).Y = CSng(jscl + jc - (g_tau(j, i) - dvmin) * ywscl)
				Next
				' Pen 0 (red) is reserved for entries with a nonzero ig_sts; the others cycle
				' through pens 1 to 14, so entry 0 is blue and entry 14 is blue again.
				Dim pn As Pen = brgb(1 + i Mod (brgb.Length - 1))
				If ig_sts(i) <> 0 Then pn = brgb(0)
				g.DrawLines(pn, spxy)
				' Legend line per loop, stacked by font height in the upper-left corner, in the
				' loop's colour.
				g.DrawString(String.Format("{0,3:##0}:", ig_dtno(i)) & g_strn(i).ToString("0.0000"), ip, New SolidBrush(pn.Color), iscl + 4, CSng(jscl + 4 + i * ip.Height))
			Next

			gf10.Dispose()
			gf8.Dispose()
			g.Dispose()

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Index 0 (red) marks failed entries in both graphs; ipl_graph also uses index 1 for its G/G0
	''' curve and index 2 for its h curve.
	''' </summary>
	Private brgb() As Pen = {Pens.Red, Pens.Blue, Pens.Green, _
											 Pens.Orange, Pens.Violet, Pens.SteelBlue, _
											 Pens.DarkOliveGreen, Pens.Aqua, Pens.DeepPink, _
	 										 Pens.Navy, Pens.Purple, Pens.Gray, _
											 Pens.Chocolate, Pens.YellowGreen, Pens.DarkCyan}

	''' <summary>
	''' Draws G/G0 against the left axis and h against the right axis, over a logarithmic γ axis,
	''' from the interpolation arrays. It draws into ipl_pctbox.Image rather than onto e.Graphics.
	''' It stays blank while igrpnum is 0, so it shows nothing until treeview_check has selected
	''' points.
	''' </summary>
	Public Sub ipl_graph(ByVal e As System.Windows.Forms.PaintEventArgs, _
												ByRef irtn As Integer)
		Dim ip As System.Drawing.Font
		Dim i As Integer, j As Integer, jw As Integer, iycen As Integer, ixcen As Integer
		Dim jc As Integer
		Dim jcw As Integer
		Dim jtxt As Integer
		Dim iscl As Integer
		Dim jscl As Integer
		Dim nxspn As Integer
		Dim nyspn As Integer
		Dim nzspn As Integer
		Dim idsc As Integer
		Dim sptn As String
		Dim xtmp As Single, ytmp As Single, yptn As Single
		Dim xend As Single, yend As Single
		Dim bw As Double, cw As Double
		Dim dxscl As Double
		Dim dgmax As Double
		Dim dymax As Double
		Dim dzmax As Double
		Dim dwspn As Double
		Dim dzspn As Single
		Dim dxspn As Single
		Dim dyspn As Single
		Dim gbrush As Brush
		Dim ddtmp As Double
		Dim spxyz(prp_inp.isepa) As Point
		Dim xpos As Single, ypos As Single

		Dim drec As System.Drawing.Rectangle
		Dim xwscl As Double, ywscl As Double, zwscl As Double
		Dim xscl As Double

		Dim gf12 As Font
		Dim gf10 As Font
		Dim gf8 As Font

		gf12 = New Font("ＭＳ 明朝", 10)
		gf10 = New Font("ＭＳ 明朝", 9)
		gf8 = New Font("ＭＳ 明朝", 8)

		Try

			irtn = 0
			' 部分再描画の ClipRectangle ではなく PictureBox 全体の大きさで配置する
			e = New System.Windows.Forms.PaintEventArgs(e.Graphics, sf_prpgrp_frm.ipl_pctbox.ClientRectangle)

			'----- グラフ Bitmap インスタンス生成 -----
			If imgipl > 1 Then
				If Not (sf_prpgrp_frm.ipl_pctbox.Image Is Nothing) Then
					sf_prpgrp_frm.ipl_pctbox.Image.Dispose()
					imgipl = 0
				End If
			End If
			If imgipl = 0 Then
				sf_prpgrp_frm.ipl_pctbox.Image = New Bitmap( _
				  sf_prpgrp_frm.ipl_pctbox.ClientRectangle.Width, _
				  sf_prpgrp_frm.ipl_pctbox.ClientRectangle.Height)
				imgipl = 1
			End If
			Dim g As Graphics = Graphics.FromImage( _
			  sf_prpgrp_frm.ipl_pctbox.Image)
			g.Clear(Color.White)

			'----- 描画点数が 0 なら Return -----
			If igrpnum = 0 Then

				gf12.Dispose()
				gf10.Dispose()
				gf8.Dispose()
				g.Dispose()
				Return

			End If

			'----- PictureBox領域 X 方向中心位置 -----
			ixcen = CInt(e.ClipRectangle.Size.Width * 0.5)
			'----- PictureBox領域 Y 方向中心位置 -----
			iycen = CInt(e.ClipRectangle.Size.Height * 0.45)

			'----- X 軸ラベル表示 -----

			i = CInt(ixcen - gf12.Size / 2)
			j = CInt(e.ClipRectangle.Size.Height * 0.92)
			g.DrawString("γ(%)", gf12, Brushes.Black, i, j)

			'----- Y 軸（左）ラベル表示 -----

			sptn = "G/G0"
			jc = sptn.Length * gf12.Size
			' The rotated label sits left of the frame; if that falls too close to the edge it is
			' placed at 1% of the width instead.
			xtmp = CSng(e.ClipRectangle.Size.Width * 0.12 - gf12.Size * 8.5)
			If xtmp < (gf12.Size * 1.5) Then
				xtmp = CSng(e.ClipRectangle.Size.Width * 0.01)
			End If
			ytmp = iycen + jc / 2
			g.TranslateTransform(xtmp, ytmp)
			g.RotateTransform(270)
			g.DrawString(sptn, gf12, Brushes.Black, 0, 0)
			g.ResetTransform()

			'----- Y 軸（右）ラベル表示 -----

			sptn = "h(%)"
			jc = (sptn.Length * gf12.Size)

			xtmp = CSng(e.ClipRectangle.Size.Width * 0.88 + gf12.Size * 7.0)
			If xtmp > (e.ClipRectangle.Size.Width - gf12.Height) Then
				xtmp = CSng(e.ClipRectangle.Size.Width - gf12.Size * 1.8)
			End If
			ytmp = iycen + jc / 2
			g.TranslateTransform(xtmp, ytmp)
			g.RotateTransform(270)
			g.DrawString(sptn, gf12, Brushes.Black, 0, 0)
			g.ResetTransform()

			'----- PictureBox領域に対するグラフ領域定義 -----

			'----- Step 1 : グラフ領域 左上座標 -----

			iscl = CInt(ixcen - e.ClipRectangle.Size.Width * 0.76 / 2)
			jscl = CInt(iycen - e.ClipRectangle.Size.Height * 0.8 / 2)

			'----- Step 2 : グラフ領域 幅 枠内座標 -----

			jw = CInt(e.ClipRectangle.Size.Width * 0.76)

			'----- Step 3 : グラフ領域 高さ 枠内座標 -----

			jc = CInt(e.ClipRectangle.Size.Height * 0.8)

			'----- グラフ外枠表示 -----

			g.DrawRectangle(Pens.Black, iscl, jscl, jw, jc)

			'----- グラフスケール表示 -----

			dxscl = 0.0
			' The starting value 1e10 lets the first absolute γ become the minimum. Only positive
			' G/G0 values are used for the axis maximum.
			xscl = 1.0E+10
			dgmax = 0.0
			ddtmp = 0.0
			For iplt As Integer = 0 To nintpl - 1
				If Math.Abs(gsitpl(iplt)) > dxscl Then
					dxscl = Math.Abs(gsitpl(iplt))
				End If
				If Math.Abs(gsitpl(iplt)) < xscl Then
					xscl = Math.Abs(gsitpl(iplt))
				End If
				If ggitpl(iplt) > 0.0 And ggitpl(iplt) > dgmax Then
					dgmax = Math.Abs(ggitpl(iplt))
				End If
				If Math.Abs(gditpl(iplt)) > ddtmp Then
					ddtmp = Math.Abs(gditpl(iplt))
				End If
			Next
			' Decades spanned by γ. From 1e-4 to 10 that is 5, giving five one-decade steps. Above
			' 8 decades, each step covers two decades. The axis starts at the smallest γ itself,
			' not at a rounded decade.
			xwscl = Math.Log10(dxscl) - Math.Log10(xscl)
			If xwscl <= (8.0 + 0.00001) Then
				dxspn = 1.0
				nxspn = Int(xwscl + 0.0001)
			Else
				dxspn = 2.0
				nxspn = Int(xwscl / 2 + 0.0001)
			End If

			If igg0_axsflg = 1 Then
				dymax = dgmax
				' A largest G/G0 at or below 1 gets a fixed top of 1 and step of 0.2 with five
				' divisions instead of grp_sclcal.
				If (dgmax - 1.0) <= 1.0E-5 Then
					dymax = 1.0
					dyspn = 0.2
					nyspn = 5
				Else
					dwspn = dyspn
					' grp_sclcal rewrites its first argument to the rounded axis top, so the copy
					' dymax is passed, and that rounded top then sets ywscl.
					grp_sclcal(dymax, dwspn, nyspn)
					dyspn = dwspn
				End If
			Else
				dwspn = dyspn
				grp_spncal(gg0_max, gg0_min, dwspn, nyspn)
				dyspn = dwspn
			End If

			' For an automatic h axis, a peak of 23.4 rounds to 30 and is pulled back to 25,
			' giving five steps of 5.
			If ih_axsflg = 1 Then
				dzmax = ddtmp
				dwspn = dzspn
				grp_sclcal(dzmax, dwspn, nzspn)
				dzspn = dwspn
			Else
				dwspn = dzspn
				grp_spncal(h_max, h_min, dwspn, nzspn)
				dzspn = dwspn
			End If

			' xwscl changes meaning here, from decades spanned to pixels per decade.
			xwscl = e.ClipRectangle.Size.Width * 0.76 / xwscl
			If igg0_axsflg = 1 Then
				ywscl = e.ClipRectangle.Size.Height * 0.8 / dymax
			Else
				ywscl = e.ClipRectangle.Size.Height * 0.8 / (gg0_max - gg0_min)
			End If

			If ih_axsflg = 1 Then
				zwscl = e.ClipRectangle.Size.Height * 0.8 / dzmax
			Else
				zwscl = e.ClipRectangle.Size.Height * 0.8 / (h_max - h_min)
			End If

			'----- X 軸グリッド線表示 -----

			For i = 1 To nxspn - 1

				xtmp = CSng(iscl + xwscl * dxspn * i)
				yptn = CSng(e.ClipRectangle.Size.Height * 0.05)
				xend = xtmp
				yend = CSng(e.ClipRectangle.Size.Height * 0.85)

				g.DrawLine(Pens.Gray, xtmp, yptn, xend, yend)

			Next i

			'----- X 軸目盛値表示 -----

			idsc = 1
			ip = gf8
			If (ip.Size * 7.0) < xwscl * dxspn * 0.7 Then
				ip = gf12
			ElseIf (ip.Size * 7.0) < xwscl * dxspn * 0.8 Then
				ip = gf10
			End If

			sptn = ""
			jtxt = 0
			Call grp_sclnum(xscl, idsc, sptn, jtxt)
			xtmp = CInt(iscl - jtxt * ip.Size * 0.9 / 2)
			ytmp = CInt(e.ClipRectangle.Size.Height * 0.87)
			g.DrawString(sptn, ip, Brushes.Black, xtmp, ytmp)

			For i = 1 To nxspn

				jtxt = jcw
				' Each tick value is xscl times 10^(dxspn × i); an xscl of 2e-4 gives 2e-3 at the
				' first tick.
				Call grp_sclnum(10 ^ (Math.Log10(xscl) + dxspn * i), idsc, sptn, jtxt)
				xtmp = CSng(iscl + xwscl * dxspn * i)
				xtmp = CInt(xtmp - jtxt * ip.Size * 0.9 / 2)
				ytmp = CInt(e.ClipRectangle.Size.Height * 0.87)
				g.DrawString(sptn, ip, Brushes.Black, xtmp, ytmp)

			Next

			'----- Y 軸（左）グリッド線表示 -----

			For i = 1 To nyspn - 1

				xtmp = CSng(e.ClipRectangle.Size.Width * 0.12)
				ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - ywscl * dyspn * i)
				xend = CSng(e.ClipRectangle.Size.Width * 0.16)
				yend = ytmp

				g.DrawLine(Pens.Gray, xtmp, ytmp, xend, yend)

			Next i

			'----- Y 軸（右）グリッド線表示 -----

			For i = 1 To nzspn - 1

				xtmp = CSng(e.ClipRectangle.Size.Width * 0.84)
				ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - zwscl * dzspn * i)
				xend = CSng(e.ClipRectangle.Size.Width * 0.88)
				yend = ytmp

				g.DrawLine(Pens.Gray, xtmp, ytmp, xend, yend)

			Next i

			'----- Y 軸（左）目盛値表示 -----

			Call grp_scltyp(dyspn, idsc)

			jtxt = 0
			' The call with -dyspn only measures a width. The next call pads "0" or gg0_min to
			' that width, and because jtxt is not reset in the loop, each later label is padded to
			' the previous label's length for right alignment.
			Call grp_sclnum(-dyspn, idsc, sptn, jtxt)
			If igg0_axsflg = 1 Then
				Call grp_sclnum(0.0, idsc, sptn, jtxt)
			Else
				Call grp_sclnum(gg0_min, idsc, sptn, jtxt)
			End If
			xtmp = CInt(e.ClipRectangle.Size.Width * 0.12 - jtxt * ip.Size * 0.9)
			ytmp = CInt(jscl + e.ClipRectangle.Size.Height * 0.8 - ip.Height / 2)
			g.DrawString(sptn, ip, Brushes.Black, xtmp, ytmp)

			For i = 1 To nyspn

				' Automatic labels run from the step up to nyspn steps; with the fixed 1.0 top
				' this gives 0.2, 0.4 up to 1.0.
				If igg0_axsflg = 1 Then
					Call grp_sclnum(dyspn * i, idsc, sptn, jtxt)
					ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - ywscl * dyspn * i)
				ElseIf i < nyspn Then
					Call grp_sclnum(gg0_min + dyspn * i, idsc, sptn, jtxt)
					ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - ywscl * dyspn * i)
				Else
					' In manual mode the top label shows gg0_max itself rather than gg0_min +
					' dyspn * nyspn, which could differ by rounding.
					Call grp_sclnum(gg0_max, idsc, sptn, jtxt)
					ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - ywscl * (gg0_max - gg0_min))
				End If
				xtmp = CInt(e.ClipRectangle.Size.Width * 0.12 - jtxt * ip.Size * 0.9)
				ytmp = CInt(ytmp - ip.Height / 2)
				g.DrawString(sptn, ip, Brushes.Black, xtmp, ytmp)

			Next

			'----- Y 軸（右）目盛値表示 -----

			Call grp_scltyp(dzspn, idsc)

			jtxt = 0
			Call grp_sclnum(-dzspn, idsc, sptn, jtxt)
			If ih_axsflg = 1 Then
				Call grp_sclnum(0.0, idsc, sptn, jtxt)
			Else
				Call grp_sclnum(h_min, idsc, sptn, jtxt)
			End If
			xtmp = CInt(e.ClipRectangle.Size.Width * 0.88 + ip.Size * 0.5)
			ytmp = CInt(jscl + e.ClipRectangle.Size.Height * 0.8 - ip.Height / 2)
			g.DrawString(sptn, ip, Brushes.Black, xtmp, ytmp)

			For i = 1 To nzspn

				If ih_axsflg = 1 Then
					Call grp_sclnum(dzspn * i, idsc, sptn, jtxt)
					ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - zwscl * dzspn * i)
				ElseIf i < nzspn Then
					Call grp_sclnum(h_min + dzspn * i, idsc, sptn, jtxt)
					ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - zwscl * dzspn * i)
				Else
					Call grp_sclnum(h_max, idsc, sptn, jtxt)
					ytmp = CSng(jscl + e.ClipRectangle.Size.Height * 0.8 - zwscl * (h_max - h_min))
				End If
				xtmp = CInt(e.ClipRectangle.Size.Width * 0.88 + ip.Size * 0.5)
				ytmp = CInt(ytmp - ip.Height / 2)
				g.DrawString(sptn, ip, Brushes.Black, xtmp, ytmp)

			Next

			'----- グラフ描画クリッピング領域設定 -----

			g.SetClip(New Rectangle(iscl, jscl, jw, jc))

			' In manual mode the curve is shifted down by gg0_min × ywscl, so that gg0_min maps to
			' the frame bottom: y = bottom - (G - min) × scale. cw does the same for h.
			If igg0_axsflg = 1 Then
				bw = 0.0
			Else
				bw = gg0_min * ywscl
			End If
			If ih_axsflg = 1 Then
				cw = 0.0
			Else
				cw = h_min * zwscl
			End If

			' Draws segment i-1 to i of both curves at the same x. A segment is red when either of
			' its end points has a nonzero status.
			For i = 1 To nintpl - 1

				' The left edge at 0.12 of the width and the bottom at 0.85 of the height repeat
				' the frame from ixcen, iycen, jw and jc (0.5 - 0.38 and 0.45 + 0.40); a layout
				' change must also be made here and in the marker code.
				xtmp = CSng((Math.Log10(gsitpl(i - 1)) - Math.Log10(xscl)) * xwscl + e.ClipRectangle.Size.Width * 0.12)
				ytmp = CSng(-ggitpl(i - 1) * ywscl + e.ClipRectangle.Size.Height * 0.85 + bw)
				xend = CSng((Math.Log10(gsitpl(i)) - Math.Log10(xscl)) * xwscl + e.ClipRectangle.Size.Width * 0.12)
				yend = CSng(-ggitpl(i) * ywscl + e.ClipRectangle.Size.Height * 0.85 + bw)
				If igstat(i - 1) <> 0 Or igstat(i) <> 0 Then
					g.DrawLine(brgb(0), xtmp, ytmp, xend, yend)
				Else
					g.DrawLine(brgb(1), xtmp, ytmp, xend, yend)
				End If
				ytmp = CSng(-gditpl(i - 1) * zwscl + e.ClipRectangle.Size.Height * 0.85 + cw)
				yend = CSng(-gditpl(i) * zwscl + e.ClipRectangle.Size.Height * 0.85 + cw)
				If igstat(i - 1) <> 0 Or igstat(i) <> 0 Then
					g.DrawLine(brgb(0), xtmp, ytmp, xend, yend)
				Else
					g.DrawLine(brgb(2), xtmp, ytmp, xend, yend)
				End If
			Next

			If sf_prpgrp_frm.GG0γhγグラフ元データToolStripMenuItem.Checked Then
				' Marks every iplsepa-th point, up to nintpl - 2: with 101 points and a stride of
				' 20, these are points 0, 20, 40, 60 and 80.
				For i = 0 To nintpl - 2 Step iplsepa

					xpos = CSng((Math.Log10(gsitpl(i)) - Math.Log10(xscl)) * xwscl + e.ClipRectangle.Size.Width * 0.12)
					ypos = CSng(-ggitpl(i) * ywscl + e.ClipRectangle.Size.Height * 0.85 + bw)

					' A 4 × 4 pixel circle centred on the point, blue on the G/G0 curve and green
					' on the h curve.
					drec.X = CInt(xpos - 2)
					drec.Y = CInt(ypos - 2)
					drec.Width = 4
					drec.Height = 4
					gbrush = Brushes.Blue
					g.FillEllipse(gbrush, drec)

					ypos = CSng(-gditpl(i) * zwscl + e.ClipRectangle.Size.Height * 0.85 + cw)
					drec.Y = CInt(ypos - 2)
					gbrush = Brushes.Green
					g.FillEllipse(gbrush, drec)

				Next
			End If

			gf12.Dispose()
			gf10.Dispose()
			gf8.Dispose()
			g.Dispose()

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub


	''' <summary>
	''' Writes the selected loops as a CSV file encoded with code page shift_jis, replacing any
	''' existing file. It writes a header with the material count and a formula text chosen by
	''' kclxg. Then, for each selected entry, it writes its number and title, a column heading that
	''' depends on ig_mpot, one row of strn/ginp/dinp, and isepa rows of γ and τ/G0.
	''' </summary>
	Public Sub prp_csvfilput(ByRef sfilname As String, irtn As Integer)

		Dim ifile As Integer = FreeFile()
		Dim sbuf As String
		Dim ipos As Integer
		Dim sosfilname As String

		Try

			irtn = 0

			' ".csv" is appended unless the text after the last dot is exactly lowercase "csv", so
			' out.CSV becomes out.CSV.csv.
			ipos = sfilname.LastIndexOf(".")
			If ipos < 0 Then
				sosfilname = sfilname + ".csv"
			Else
				If sfilname.Substring(ipos + 1) <> "csv" Then
					sosfilname = sfilname + ".csv"
				Else
					sosfilname = sfilname
				End If
			End If

			Dim osfl As New System.IO.StreamWriter( _
			  sosfilname, False, _
			  System.Text.Encoding.GetEncoding("shift_jis"))

			sbuf = "歪依存特性数,複素剛性評価式"
			osfl.WriteLine(sbuf)
			Dim sfrce As String
			If prp_inp.kclxg = 0 Then
				sfrce = "0:G*=G(1-2β^2+2iβ*SQRT(1-β^2))"
			Else
				sfrce = "1:G*=G(1+2iβ)"
			End If
			sbuf = prp_inp.matyp.ToString("D") + "," + sfrce
			osfl.WriteLine(sbuf)
			sbuf = ""
			osfl.WriteLine(sbuf)

			For i As Integer = 0 To igrpnum - 1
				sbuf = "歪依存特性番号,タイトル"
				osfl.WriteLine(sbuf)
				sbuf = ig_prpno(i).ToString("D") + "," + sg_ttl(i)
				osfl.WriteLine(sbuf)
				If ig_mpot(i) = 0 Then
					sbuf = "No.,有効せん断歪の係数α(%),剛性低下率(G/G0),減衰定数(%)"
				Else
					sbuf = "No.,有効せん断歪の係数10^α(%),剛性低下率(G/G0),減衰定数(%)"
				End If
				osfl.WriteLine(sbuf)
				' Values are written as "0.0000E+00", so 0.0123 becomes 1.2300E-02.
				sbuf = ig_dtno(i).ToString("D") + _
					          "," + g_strn(i).ToString("0.0000E+00") + _
					          "," + g_ginp(i).ToString("0.0000E+00") + _
									      "," + g_dinp(i).ToString("0.0000E+00")
				osfl.WriteLine(sbuf)

				sbuf = ""
				osfl.WriteLine(sbuf)
				sbuf = "No.,γ,τ/G0"
				osfl.WriteLine(sbuf)

				For j As Integer = 0 To prp_inp.isepa - 1
					sbuf = String.Format("{0:D}", j + 1) + _
											"," + g_gam(j, i).ToString("0.0000E+00") + _
											"," + g_tau(j, i).ToString("0.0000E+00")
					osfl.WriteLine(sbuf)
				Next
				sbuf = ""
				osfl.WriteLine(sbuf)

			Next

			osfl.Close()

		Catch ex As Exception
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Writes the τ/G0–γ curve of material ipl_no as a CSV file. The header gives the point count
	''' and the sitem/seitem texts chosen by intplno and iextplno. The writer is closed in the Catch
	''' if it was opened.
	''' </summary>
	Public Sub skltn_csvfilput(ByRef sfilname As String, irtn As Integer)

		Dim ifile As Integer = FreeFile()
		Dim sbuf As String
		Dim ipos As Integer
		Dim sosfilname As String
		Dim osfl As System.IO.StreamWriter = Nothing

		Try

			irtn = 0

			ipos = sfilname.LastIndexOf(".")
			If ipos < 0 Then
				sosfilname = sfilname + ".csv"
			Else
				If sfilname.Substring(ipos + 1) <> "csv" Then
					sosfilname = sfilname + ".csv"
				Else
					sosfilname = sfilname
				End If
			End If

			osfl = New System.IO.StreamWriter( _
			  sosfilname, False, _
			  System.Text.Encoding.GetEncoding("shift_jis"))

			sbuf = "歪依存特性数"
			osfl.WriteLine(sbuf)
			sbuf = prp_inp.matyp.ToString("D")
			osfl.WriteLine(sbuf)
			sbuf = ""
			osfl.WriteLine(sbuf)

			sbuf = "歪依存特性番号,タイトル"
			osfl.WriteLine(sbuf)
			sbuf = noprp(ipl_no).ToString("D") + "," + sttl(ipl_no)
			osfl.WriteLine(sbuf)

			sbuf = "骨格曲線データ数,内挿,外挿"
			osfl.WriteLine(sbuf)
			sbuf = nintpl.ToString("D") + "," + sitem(intplno(ipl_no)) + "," + seitem(iextplno(ipl_no))
			osfl.WriteLine(sbuf)
			sbuf = ""
			osfl.WriteLine(sbuf)

			sbuf = "No.,γ,τ"
			osfl.WriteLine(sbuf)

			For i As Integer = 0 To nintpl - 1
				' γ is divided by 100 here, so a stored 0.5 is written as 5.0000E-03, while τ/G0
				' is written as stored.
				sbuf = String.Format("{0:D}", i + 1) + _
								"," + (gsitpl(i) / 100).ToString("0.0000E+00") + _
								"," + gtitpl(i).ToString("0.0000E+00")
				osfl.WriteLine(sbuf)
			Next

			osfl.Close()

		Catch ex As Exception
			If osfl IsNot Nothing Then osfl.Close()
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

	''' <summary>
	''' Same header as skltn_csvfilput, followed by γ, G/G0 and h for each interpolation point,
	''' written as stored without rescaling.
	''' </summary>
	Public Sub intpl_csvfilput(ByRef sfilname As String, irtn As Integer)

		Dim ifile As Integer = FreeFile()
		Dim sbuf As String
		Dim ipos As Integer
		Dim sosfilname As String
		Dim osfl As System.IO.StreamWriter = Nothing

		Try

			irtn = 0

			ipos = sfilname.LastIndexOf(".")
			If ipos < 0 Then
				sosfilname = sfilname + ".csv"
			Else
				If sfilname.Substring(ipos + 1) <> "csv" Then
					sosfilname = sfilname + ".csv"
				Else
					sosfilname = sfilname
				End If
			End If

			osfl = New System.IO.StreamWriter( _
			  sosfilname, False, _
			  System.Text.Encoding.GetEncoding("shift_jis"))

			sbuf = "歪依存特性数"
			osfl.WriteLine(sbuf)
			sbuf = prp_inp.matyp.ToString("D")
			osfl.WriteLine(sbuf)
			sbuf = ""
			osfl.WriteLine(sbuf)

			sbuf = "歪依存特性番号,タイトル"
			osfl.WriteLine(sbuf)
			sbuf = noprp(ipl_no).ToString("D") + "," + sttl(ipl_no)
			osfl.WriteLine(sbuf)

			sbuf = "補間データ数,内挿,外挿"
			osfl.WriteLine(sbuf)
			sbuf = nintpl.ToString("D") + "," + sitem(intplno(ipl_no)) + "," + seitem(iextplno(ipl_no))
			osfl.WriteLine(sbuf)
			sbuf = ""
			osfl.WriteLine(sbuf)

			sbuf = "No.,γ(%),G/G0,h(%)"
			osfl.WriteLine(sbuf)

			For i As Integer = 0 To nintpl - 1
				sbuf = String.Format("{0:D}", i + 1) + _
								"," + gsitpl(i).ToString("0.0000E+00") + _
								"," + ggitpl(i).ToString("0.0000E+00") + _
								"," + gditpl(i).ToString("0.0000E+00")
				osfl.WriteLine(sbuf)
			Next

			osfl.Close()

		Catch ex As Exception
			If osfl IsNot Nothing Then osfl.Close()
			MsgBox("例外が発生しました。" & vbCrLf & ex.Message)
			irtn = 1
		End Try

	End Sub

End Module
