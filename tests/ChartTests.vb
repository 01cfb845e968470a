Imports C1.Win.C1Chart

Public Class ChartTests

    ''' <summary>
    ''' Opens the footing stress screen for a 2 by 3 footing under 1.5. It then checks the first
    ''' series of the chart point by point against DeltaP, recomputed from the same three inputs
    ''' converted to internal units.
    ''' </summary>
    <Fact>
    Public Sub FootingStressFillsSeriesZeroWithDeltaP()
        myProject.JobTitle = "Chart test"
        Dim f As frmDeltaP = CalculatedFootingStress("2", "3", "1.5")
        Dim chart = CType(f.Controls.Find("c1chartDP", True)(0), C1Chart)
        Dim s = chart.ChartGroups(0).ChartData(0)
        ' The method number passed to DeltaP is the combo box's zero-based position plus one.
        Dim method = CType(f.Controls.Find("cmbMethods", True)(0), ComboBox).SelectedIndex + 1
        Dim fnd As Foundation
        fnd.B = ConvTo_cm(2) : fnd.L = ConvTo_cm(3) : fnd.Stress = ConvTo_kgcm2(1.5)
        ' Depths run from 0 to five widths in steps of one twentieth, which gives 21 points. Y
        ' holds each depth and X the stress change, both in display units, compared to three
        ' decimals.
        Dim depth As Single = 5 * fnd.B, n As Integer = 0
        For z As Single = 0 To depth Step depth / 20
            Assert.Equal(CDbl(ConvCm_To(z)), s.Y(n), 3)
            Assert.Equal(CDbl(ConvKgcm2_To(DeltaP(fnd, method, z), False)), s.X(n), 3)
            n += 1
        Next
        Assert.Equal(21, n)
        Assert.Equal(n, s.X.Length)
        Assert.Equal(1, chart.ChartGroups(0).ChartData.SeriesList.Count)
        f.Hide()
        f.Dispose()
    End Sub

    ' A spline through points on a line, with end slopes the end secants, is that line.
    <Fact>
    Public Sub SplineThroughPointsOnALineFollowsTheLine()
        ' The points (1,3) to (4,9) lie on y = 2x + 1, so x = 1.5, 2.5 and 3.8 must give 4, 6 and
        ' 8.6.
        Dim x() As Single = {1, 2, 3, 4, 0}, y() As Single = {3, 5, 7, 9, 0}
        Func4Spline(x, y)
        Assert.Equal(4.0, GetSPLINEy(x, y, 1.5), 3)
        Assert.Equal(6.0, GetSPLINEy(x, y, 2.5), 3)
        Assert.Equal(8.6, GetSPLINEy(x, y, 3.8), 3)
    End Sub

    <Fact>
    Public Sub ChartImageIsNotBlankWhereTheSeriesRuns()
        ' Eleven points of y = x² on a 400 by 300 line chart are styled by SetChartAppearance and
        ' then drawn to a PNG bitmap.
        Dim c As New C1Chart With {.Size = New Size(400, 300), .PropBag = "Line;#X|Y"}
        For i = 0 To 10
            c.ChartGroups(0).ChartData(0).X.Add(i)
            c.ChartGroups(0).ChartData(0).Y.Add(i * i)
        Next
        SetChartAppearance(c)
        Using bmp = CType(c.GetImage(Imaging.ImageFormat.Png, c.Size), Bitmap)
            ' The pixel at the left edge, half way down, is taken as background. A pixel counts as
            ' series when it differs from that and is strongly blue: B above 150, with R and G
            ' below 120.
            Dim back = bmp.GetPixel(1, bmp.Height \ 2), seriesPixels = 0
            For x = 0 To bmp.Width - 1
                For y = 0 To bmp.Height - 1
                    Dim p = bmp.GetPixel(x, y)
                    If p <> back AndAlso p.B > 150 AndAlso p.R < 120 AndAlso p.G < 120 Then seriesPixels += 1
                Next
            Next
            ' The curve crosses most of the plot: a few hundred pixels in the series' own colour.
            Assert.True(seriesPixels > 300, "series pixels: " & seriesPixels)
        End Using
    End Sub
End Class
