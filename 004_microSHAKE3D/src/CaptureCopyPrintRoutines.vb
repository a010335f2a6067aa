Imports System.Drawing.Printing

''' <summary>
''' Copies a chart panel to the clipboard as an image and prints a panel or a text list.
''' </summary>
Module CaptureCopyPrintRoutines

    Private printImage As Image
    Private printLines() As String
    Private printLineNo As Integer

    ''' <summary>
    ''' パネルの画像（子コントロールを含む）
    ''' </summary>
    Private Function CapturePanel(ByVal panel As Panel) As Bitmap
        Dim bmp As New Bitmap(panel.Width, panel.Height)
        panel.DrawToBitmap(bmp, New Rectangle(0, 0, panel.Width, panel.Height))
        Return bmp
    End Function

    ''' <summary>
    ''' パネルの画像をクリップボードへコピー
    ''' </summary>
    Friend Sub CopyPanel(ByVal panel As Panel)
        Using bmp As Bitmap = CapturePanel(panel)
            Clipboard.SetImage(bmp)
        End Using
    End Sub

    ''' <summary>
    ''' パネルの画像を印刷（横向き、余白の幅に合わせる）
    ''' </summary>
    Friend Sub PrintPanel(ByVal panel As Panel, ByVal owner As IWin32Window)
        Dim pd As New PrintDocument()
        pd.DefaultPageSettings.Landscape = True
        AddHandler pd.PrintPage, AddressOf pd_PrintPanelPage
        printImage = CapturePanel(panel)
        ShowPrintDialog(pd, owner)
        printImage.Dispose()
    End Sub

    Private Sub pd_PrintPanelPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' The image is scaled to the margin width with its aspect ratio kept.
        Dim swRate As Single = e.MarginBounds.Width / CSng(printImage.Width)
        e.Graphics.DrawImage(printImage, e.MarginBounds.X, e.MarginBounds.Y, e.MarginBounds.Width, printImage.Height * swRate)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' テキスト（結果リスト）を印刷。ページに入らない行は次のページへ。
    ''' </summary>
    Friend Sub PrintText(ByVal text As String, ByVal owner As IWin32Window)
        Dim pd As New PrintDocument()
        AddHandler pd.PrintPage, AddressOf pd_PrintTextPage
        printLines = Split(text, vbCrLf)
        printLineNo = 0
        ShowPrintDialog(pd, owner)
    End Sub

    Private Sub pd_PrintTextPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' A fixed-pitch font keeps the columns of the list aligned.
        Using font1 As New Font(FontFamily.GenericMonospace, 9)
            Dim Y As Single = e.MarginBounds.Y
            Do While printLineNo < printLines.Length AndAlso Y + font1.Height <= e.MarginBounds.Bottom
                e.Graphics.DrawString(printLines(printLineNo), font1, Brushes.Black, e.MarginBounds.X, Y)
                Y += font1.Height
                printLineNo += 1
            Loop
        End Using
        e.HasMorePages = printLineNo < printLines.Length
    End Sub

    Private Sub ShowPrintDialog(ByVal pd As PrintDocument, ByVal owner As IWin32Window)
        Dim pdiag As New PrintDialog()
        With pdiag
            .Document = pd
            .UseEXDialog = True
            If .ShowDialog(owner) = DialogResult.OK Then
                pd.Print()
            End If
        End With
    End Sub

End Module
