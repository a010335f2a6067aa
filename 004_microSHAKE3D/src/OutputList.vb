' Builds a fixed-width text listing of per-layer results, shows it in the form and lets the user
' save or print it. The Load handler walks the layers in order. For each layer it emits a dashed
' separator with the layer's top depth cut into it, then one data row that puts input values
' beside computed ones. The Friend fields gtt, op02, op03 and mat are read only in Load and its
' helpers, so they must be assigned before the form is shown. Save and Print both work from the
' text box contents, not from the source data.
Imports System.Text
Imports System.IO

Public Class OutputList
    Friend gtt As Single
    Friend op02 As DefinitionInputData.Option02
    Friend op03 As DefinitionInputData.Option03
    Friend mat As DefinitionOutput.U07Mat

    ' 書式
    Const Fmt2Dec As String = "0.00"         ' デフォルトの書式
    Const FmtExp3 As String = "0.000E+00"
    ' 幅
    Const LenOutInputPos As Integer = 7
    Const LenOutI As Integer = 4
    Const LenOutH As Integer = 7
    Const LenOutDepth As Integer = 8
    Const LenOutWl As Integer = 21
    Const LenOutJcarv As Integer = 10
    Const LenOutVs As Integer = 8
    Const LenOutB As Integer = 7
    Const LenOutEmx As Integer = 14
    Const LenOutStra As Integer = 16
    Const LenOutGer As Integer = 11
    Const LenOutBer As Integer = 11

    ''' <summary>
    ''' The dash count is the header's Shift-JIS byte count, so a full-width character takes two
    ''' columns and the separator matches the header's printed width.
    ''' </summary>
    Dim outLstSep As String = RepeatChr("-", System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(My.Resources.outLstHeader))

    Const txtInputPosition As String = " -> "

#Region "Form"

    Private Sub DialogOutputList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fname As String = Path.GetFileName(DefinitionOutput.outputFile)
        Me.Text = String.Format(My.Resources.frmTextOutList, fname)

        Dim outLstHead As String
        ' Japanese uses a single header line indented by 7 spaces, while other languages use two
        ' header lines indented by 6.
        If MS3DMain.selLang.Substring(0, 2) = "ja" Then
            outLstHead = Space(7) + My.Resources.outLstHeader
        Else
            outLstHead = Space(6) + My.Resources.outLstHeader + vbCrLf + Space(6) + My.Resources.outLstHeader2
        End If
        Dim outLst As String = outLstHead + vbCrLf + Space(7) + My.Resources.outLstHeaderUnit

        ' Layers run from 1 to mat.ml, and sum_h adds the thicknesses of all layers above layer i,
        ' so the separator shows the layer's top depth. For example, with h = 2.0 and 3.0 for
        ' layers 1 and 2, layer 3's line shows 5.00.
        For i As Integer = 1 To mat.ml
            Dim sum_h As Single = 0
            For j As Integer = 1 To i - 1
                sum_h += mat.layer(j).h
            Next

            Dim strH As String = Space(LenOutInputPos)
            ' Only the input layer op03.IN_ gets a marker. op03.INT_ must be 0 or 1 because it
            ' indexes the two-element label array.
            If i = op03.IN_ Then
                Dim astr() As String = {Space(1) + "2E", "E+F"}
                strH = astr(op03.INT_) + txtInputPosition
            End If

            Dim strP As String = Space(LenOutInputPos)
            ' The last layer is labelled with txtBaseLayer, right-aligned in the 7-column prefix
            ' using its Shift-JIS byte width.
            If i = mat.ml Then
                strP = Space(LenOutInputPos - System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(My.Resources.txtBaseLayer)) + My.Resources.txtBaseLayer
            End If

            outLst += vbCrLf + strH + SetLineOfDepth(sum_h) + vbCrLf + strP + SetLastMatOfLayer(mat.layer(i), op02.Layer(i))
        Next
        Me.TextOutList.Text = outLst
    End Sub

    ' 深さの行を設定
    Private Function SetLineOfDepth(ByVal depth As Single) As String
        ' The depth text ends at index 19 of the separator. For depth 5, " 5.00 " has length 6, so
        ' startIndex = 14 and it replaces characters 14 to 19. Remove followed by Insert keeps the
        ' separator's length unchanged, and the separator must be at least 20 characters long.
        Dim depthText As String = Space(1) + Format(depth, Fmt2Dec) + Space(1)
        Dim startIndex As Integer = 19 - depthText.Length + 1
        Return outLstSep.Remove(startIndex, depthText.Length).Insert(startIndex, depthText)
    End Function

    ' 指定層の最下端の情報をリストの設定
    Private Function SetLastMatOfLayer(ByVal layer As DefinitionOutput.U07MatLayer, ByVal orglayer As DefinitionInputData.Option02LayerCard) As String
        ' Val returns 0 for a blank or non-numeric VS, and then the speed is computed from the
        ' card as Sqrt(GMOD / (W / gtt)). For example, GMOD = 1800, W = 18 and gtt = 9.8 give
        ' Sqrt(1800 / 1.837) ≈ 31.30.
        Dim gs As Single = CSng(Val(orglayer.VS))
        If gs = 0 Then gs = Math.Sqrt(CDbl(orglayer.GMOD) / (CDbl(orglayer.W) / gtt))

        ' Each field is left-padded to a fixed width. The depth column is left blank because depth
        ' appears on the separator line. wl is padded one short and followed by a space so the
        ' total stays LenOutWl. The input speed gs and input B sit immediately before their
        ' computed counterparts vs and bl.
        Dim str As String = String.Concat(layer.i_.ToString().PadLeft(LenOutI), _
                                          Format(layer.h, Fmt2Dec).PadLeft(LenOutH), _
                                          Space(LenOutDepth), _
                                          Format(layer.wl, Fmt2Dec).PadLeft(LenOutWl - 1), _
                                          Space(1), _
                                          layer.jcarv.ToString().PadLeft(LenOutJcarv), _
                                          Format(gs, Fmt2Dec).PadLeft(LenOutVs), _
                                          Format(layer.vs, Fmt2Dec).PadLeft(LenOutVs), _
                                          Format(Val(orglayer.B), Fmt2Dec).PadLeft(LenOutB), _
                                          Format(layer.bl, Fmt2Dec).PadLeft(LenOutB), _
                                          Format(layer.emx, FmtExp3).PadLeft(LenOutEmx), _
                                          Format(layer.stra, FmtExp3).PadLeft(LenOutStra), _
                                          Format(layer.ger, Fmt2Dec).PadLeft(LenOutGer), _
                                          Format(layer.ber, Fmt2Dec).PadLeft(LenOutBer))

        Return str
    End Function

#End Region
#Region "File Save"

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim fname As String = Path.GetFileNameWithoutExtension(DefinitionOutput.outputFile)

        ' The dialog opens in the output file's folder with its base name, and AddExtension
        ' appends the selected filter's extension.
        Dim savdlg = New SaveFileDialog With {
            .FileName = fname,
            .InitialDirectory = Path.GetDirectoryName(DefinitionOutput.outputFile),
            .Title = String.Format(My.Resources.strSaveOutListTitle, My.Application.Info.Title),
            .Filter = My.Resources.strSaveOutListFilter,
            .FilterIndex = 1,
            .AddExtension = True
        }
        If savdlg.ShowDialog() = DialogResult.OK Then
            File.WriteAllText(savdlg.FileName, Me.TextOutList.Text)
        End If
        ' The dialog is disposed whether or not the user confirmed.
        savdlg.Dispose()
    End Sub

#End Region
#Region "Print"

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        PrintText(Me.TextOutList.Text, Me)
    End Sub

#End Region

End Class
