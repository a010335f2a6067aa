Public Class DialogCurveChart

    'Items for standard picture size
    Const cx0 As Single = 0   'x shift(left lower edge to origin)
    Const cy0 As Single = 0   'y shift (left-lower edge to origin)
    Const cxw As Single = 1024  'picture width for 1000 Hz span
    Const cyh As Single = 100   'picture height for max-vals 1.00

    ''' <summary>
    ''' Must be set before the dialog is shown, because Load and Paint read it without a null check.
    ''' </summary>
    Friend curveData As DefinitionInputData.Option08CurveCard

    ''' <summary>
    ''' Natural logs of the decade marks from 0.0001 to 100, six decades in all. The first and last
    ''' entries set the ends of the frequency axis.
    ''' </summary>
    Dim sngX() As Single = {Math.Log(0.0001), Math.Log(0.001), Math.Log(0.01), _
             Math.Log(0.1), Math.Log(1), Math.Log(10), Math.Log(100)}
    Dim crvXMax As Single = Math.Log(100)
    Dim crvXMin As Single = Math.Log(0.0001)

    Private Sub DialogCurve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set line captions for key in new language
        Me.Text = String.Format(My.Resources.frmTextCurveChart, curveData.ID1)
        Me.StartPosition = FormStartPosition.CenterScreen
        AddHandler CurvePictureBox.Paint, AddressOf CurvePictureBox_Paint

    End Sub


    Private Sub CurvePictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CurvePictureBox.Paint

        Dim X_Factor, Y_Factor, Xdisp As Single
        Dim curve1Y, curve2Y As Single
        Dim Y1Max, Y1Min, Y2Max, XMax, XMin As Single
        Dim YOrdMax, YOrdMin, YMaxVal, YMinVal As Single

        Dim i As Integer
        Dim Xnew(), Y1new(), Y2new() As Single

        Dim NV, LauZahl As Integer
        Dim txtPos1 As Point
        Dim txtPos2 As Point
        Dim boxPos As Rectangle
        Dim textFont As Font
        Dim lineLength As Integer
        Dim hdrBoxPos As Point
        Dim hdrTxtPos As Point

        NV = curveData.NV1

        'get Data Field for magnitude curve
        Dim curveX(NV), curveY1(NV), curveY2(NV) As Single


        ' Index 0 of the local arrays is never filled and stays 0. Every X1 value must be
        ' positive, because Math.Log returns -Infinity for 0 and NaN below it.
        For i = 1 To NV
            curveX(i) = Math.Log(CSng(curveData.X1(i)))
            curveY1(i) = curveData.Y1(i)
            curveY2(i) = curveData.Y2(i)
        Next

        GetMaxMinSingleValue(curveY2, Y2Max, 0.0F)

        y2_max.Text = Format(Y2Max, "0.0")
        y2_mid.Text = Format(Y2Max / 2, "0.0")

        ' get scaling factors 1 m/s^2 1 m
        X_Factor = (CurvePictureBox.Width - 2) / (sngX(UBound(sngX)) - sngX(0))
        Y_Factor = (CurvePictureBox.Height - 2) / cyh

        XMax = crvXMax * X_Factor
        XMin = crvXMin * X_Factor

        Y1Max = cyh * Y_Factor
        Y1Min = 0 * Y_Factor

        'get min and max values
        'Scale is shifted to cut out 0 values of coarse spectrum

        Xdisp = XMin

        With e.Graphics
            .Clear(Color.White)

            'draw x-axis
            .DrawLine(Pens.Black, XMin - Xdisp, Y1Min, XMax - Xdisp, Y1Min)

            'draw y-axis
            .DrawLine(Pens.Black, XMin - Xdisp, Y1Min, XMin - Xdisp, Y1Max)
            .DrawLine(Pens.Black, XMax - Xdisp, Y1Min, XMax - Xdisp, Y1Max)

            'draw frame and decade lines
            .DrawLine(Pens.Black, XMin - Xdisp, Y1Max, XMin - Xdisp, 0.1F)
            Dim i1 As Integer
            For i1 = 0 To UBound(sngX)
                ' The strict comparison skips the first and last decade, since those fall on the
                ' frame edges.
                If (sngX(i1) < crvXMax And sngX(i1) > crvXMin) Then
                    .DrawLine(Pens.Gray, sngX(i1) * X_Factor - Xdisp, Y1Min, sngX(i1) * X_Factor - Xdisp, Y1Max)
                End If
            Next
            .DrawLine(Pens.Black, XMin - Xdisp, Y1Max, XMax - Xdisp, Y1Max)

            'draw coordinate system

            .DrawLine(Pens.Gray, XMin - Xdisp, Y1Max * 1 / 4, XMax - Xdisp, Y1Max * 1 / 4)
            .DrawLine(Pens.Gray, XMin - Xdisp, Y1Max * 1 / 2, XMax - Xdisp, Y1Max * 1 / 2)
            .DrawLine(Pens.Gray, XMin - Xdisp, Y1Max * 3 / 4, XMax - Xdisp, Y1Max * 3 / 4)

        End With


        'get Data Field for response curve
        'max and min values for both local arrays
        GetMaxMinSingleValue(curveX, XMax, XMin)
        GetMaxMinSingleValue(curveY1, YMaxVal, YMinVal)
        GetMaxMinSingleValue(curveY2, YOrdMax, YOrdMin)

        ' With no positive peak on curve 1, painting stops after the grid. This avoids dividing by
        ' zero, but it also leaves out the legend and captions.
        If YMaxVal = 0 Then Exit Sub

        curve1Y = cyh / YMaxVal
        curve2Y = cyh / YOrdMax

        'apply sx and sy on x and y fields
        XMax *= X_Factor
        XMin *= X_Factor

        YMaxVal *= Y_Factor
        YMinVal *= Y_Factor

        YOrdMax *= Y_Factor
        YOrdMin *= Y_Factor

        ' =======================
        'apply sx and sy on the whole  field
        ReDim Xnew(UBound(curveX))
        ReDim Y1new(UBound(curveY1))
        ReDim Y2new(UBound(curveY2))

        ' Shifting by Xdisp puts 0.0001 at x = 0. With 100 px per unit, 1 lands at about 921.
        For i = 1 To NV
            Xnew(i) = curveX(i) * X_Factor - Xdisp
            Y1new(i) = curveY1(i) * Y_Factor
            ' After multiplying by curve1Y, each curve is scaled to its own peak: y = (1 -
            ' value/peak) * (height - 2). Example: height 202, peak 4, value 1 gives y = 150. The
            ' peak sits at the top edge and zero at the bottom.
            Y1new(i) = YMaxVal - Y1new(i)

            Y2new(i) = curveY2(i) * Y_Factor
            Y2new(i) = YOrdMax - Y2new(i)
        Next


        ' ======================
        ' draw lines

        For LauZahl = 2 To NV
            e.Graphics.DrawLine(Pens.Blue, Xnew(LauZahl - 1), _
                                        Y1new(LauZahl - 1) * curve1Y, _
                                        Xnew(LauZahl), Y1new(LauZahl) * curve1Y)
            ' A curve 2 without a positive peak would lie on the bottom frame, and is not drawn.
            If YOrdMax > 0 Then e.Graphics.DrawLine(Pens.Red, Xnew(LauZahl - 1), _
                                        Y2new(LauZahl - 1) * curve2Y, _
                                        Xnew(LauZahl), Y2new(LauZahl) * curve2Y)
        Next LauZahl

        'draw key field
        boxPos = New Rectangle(252, 81, 110, 42)
        e.Graphics.FillRectangle(Brushes.White, boxPos)
        e.Graphics.DrawRectangle(Pens.Black, boxPos)

        hdrBoxPos = New Point(boxPos.X + 9, boxPos.Y + 14)
        hdrTxtPos = New Point(hdrBoxPos.X, hdrBoxPos.Y + 15)
        'set key length
        lineLength = 21

        'draw little line at actual position
        e.Graphics.DrawLine(Pens.Blue, hdrBoxPos, New Point(hdrBoxPos.X + lineLength, hdrBoxPos.Y))
        e.Graphics.DrawLine(Pens.Red, hdrTxtPos, New Point(hdrTxtPos.X + lineLength, hdrTxtPos.Y))
        'select Y texts
        textFont = New Font(LabelY1.Font.FontFamily, 8.25F)
        txtPos1 = New Point(hdrBoxPos.X + lineLength + 6, hdrBoxPos.Y - 4)
        txtPos2 = New Point(txtPos1.X, txtPos1.Y + 15)
        'draw key texts for both curves
        e.Graphics.DrawString(My.Resources.lblDlgCurveY1, textFont, Brushes.Black, txtPos1)
        e.Graphics.DrawString(My.Resources.lblDlgCurveY2, textFont, Brushes.Black, txtPos2)
        textFont.Dispose()

        'set labels
        LabelX.Text = My.Resources.lblDlgCurveX
        ' Captions are reset on every paint so they match the current resource language.
        LabelY1.Text = My.Resources.lblDlgCurveY1
        LabelY2.Text = My.Resources.lblDlgCurveY2

        ' selLang needs at least two characters. Japanese captions get shorter, wider boxes and
        ' their own positions.
        Select Case MS3DMain.selLang.Substring(0, 2)
            Case "ja"
                LabelX.Location = New Point(195, 250)
                LabelY1.Location = New Point(5, 70)
                LabelY1.Size = New Size(18, 84)
                LabelY2.Location = New Point(437, 95)
                LabelY2.Size = New Size(18, 41)
                LabelY2unit.Location = New Point(434, 135)
            Case Else
                LabelX.Location = New Point(150, 250)
                LabelY1.Location = New Point(9, 43)
                LabelY1.Size = New Size(8, 160)
                LabelY2.Location = New Point(441, 38)
                LabelY2.Size = New Size(9, 158)
                LabelY2unit.Location = New Point(434, 200)
        End Select

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        ' Copies the whole panel, so the tick labels and captions are included along with the
        ' picture.
        CopyPanel(PanelCurve)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        PrintPanel(PanelCurve, Me)
    End Sub
End Class
