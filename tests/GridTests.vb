Imports C1.Win.C1FlexGrid

Public Class GridTests

    ' Details: frmKdyn fills its details grid; the grid saved with its fixed (header) cells reads back as tab-separated rows.
    <Fact>
    Public Sub DetailsGridSavedWithSaveExcelReadsBack()
        PrepareProgram()
        myProject.JobTitle = "Grid test"
        Dim f As New frmKdyn
        f.Show()
        For Each kv In {"txtA=0", "txtB=90", "txtFi=30", "txtDelta=0.5"}
            f.Controls.Find(kv.Split("="c)(0), True)(0).Text = kv.Split("="c)(1)
        Next
        f.DoCalculate()
        Dim file = Path.GetTempFileName()
        f.dgDetails.SaveExcel(file, FileFlags.IncludeFixedCells)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal(f.dgDetails.Rows.Count, lines.Length)
        f.Dispose()
        Assert.Equal("Kv (g)" & vbTab & "Kh (g)" & vbTab & "Kae" & vbTab & "Kpe", lines(0))
        Dim row2 = lines(2).Split(vbTab(0))
        Assert.Equal({"0", "0.1"}, row2.Take(2).ToArray())
        Assert.InRange(CDbl(row2(2)), 0.35, 0.4)
    End Sub

End Class
