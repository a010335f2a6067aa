Imports System.Drawing.Printing

''' <summary>
''' Copies a chart panel to the clipboard as an image and prints a panel or a text list.
''' </summary>
Module CaptureCopyPrintRoutines

    Private printImage As Image
    Private copyImage As Image
    Private printLines() As String
    Private printLineNo As Integer

    ''' <summary>
    ''' パネルの画像（子コントロールを含む、画面からコピー）
    ''' </summary>
    Private Function CapturePanel(ByVal panel As Panel) As Bitmap
        ' Mono's DrawToBitmap leaves out the child controls, so the part of the panel that the
        ' window shows is copied from the screen.
        Dim rect As Rectangle = Rectangle.Intersect(panel.Bounds, panel.Parent.ClientRectangle)
        Dim bmp As New Bitmap(rect.Width, rect.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(panel.Parent.PointToScreen(rect.Location), Point.Empty, rect.Size)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' パネルの画像をクリップボードへコピー（画像は次のコピーまで保持）
    ''' </summary>
    Friend Sub CopyPanel(ByVal panel As Panel)
        ' Mono's clipboard hands the image over only when another program asks for it.
        If copyImage IsNot Nothing Then copyImage.Dispose()
        copyImage = CapturePanel(panel)
        Clipboard.SetImage(copyImage)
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
        ' Mono's printing draws text larger than MeasureString says, so the page's lines are drawn
        ' into a white image of the margin size (three times finer) that is printed like the charts.
        Using bmp As New Bitmap(e.MarginBounds.Width * 3, e.MarginBounds.Height * 3)
            bmp.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.ScaleTransform(3, 3)
                ' A fixed-pitch font keeps the columns of the list aligned; 9 pt or smaller, so that
                ' the widest line fits the margin width.
                Dim size As Single = 9
                Using font0 As New Font(FontFamily.GenericMonospace, 9)
                    For Each line As String In printLines
                        size = Math.Min(size, 9 * e.MarginBounds.Width / g.MeasureString(line, font0).Width)
                    Next
                End Using
                Using font1 As New Font(FontFamily.GenericMonospace, size)
                    Dim Y As Single = 0
                    Do While printLineNo < printLines.Length AndAlso Y + font1.Height <= e.MarginBounds.Height
                        g.DrawString(printLines(printLineNo), font1, Brushes.Black, 0, Y)
                        Y += font1.Height
                        printLineNo += 1
                    Loop
                End Using
            End Using
            e.Graphics.DrawImage(bmp, e.MarginBounds)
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
