Imports C1.C1Preview
Imports C1.Win.C1Preview

Public Class PreviewTests

    ''' <summary>
    ''' Print on the footing stress screen: DoPrint fills frmPreview's document, generates it and
    ''' shows the preview; in the trial frmPreview_Load tells so in a message (closed here) and
    ''' disables the print and save tools, while the pages still show.
    ''' </summary>
    <Fact>
    Public Sub FootingPrintHoldsInputsAndTrialDisablesTools()
        myProject.JobTitle = "Preview job"
        Dim f As frmDeltaP = CalculatedFootingStress("2.5", "4.5", "1.75")
        Assert.True(IsTrialVersion)
        Dim messages As Integer = CloseDialogs(Sub() f.DoPrint())
        Dim prev = Application.OpenForms.OfType(Of frmPreview).Single()
        Dim pc = CType(prev.Controls.Find("c1Prev", True)(0), C1PrintPreviewControl)
        Dim text = String.Join(vbLf, pc.Document.Pages.Select(Function(p) p.Text))
        Assert.Contains("B = 2.5", text)
        Assert.Contains("L = 4.5", text)
        Assert.Contains("Q = 1.75", text)
        Assert.Contains("Preview job", text)
        Assert.Equal(1, messages)
        Assert.False(pc.ToolBars.File.Print.Enabled)
        Assert.False(pc.ToolBars.File.Save.Enabled)
        Assert.True(pc.PreviewPane.Visible AndAlso pc.PreviewPane.Enabled AndAlso pc.PreviewPane.Document Is pc.Document)
        prev.Close()
        f.Hide()
        f.Dispose()
    End Sub

    ''' <summary>A grid printed with the table width left at its default keeps its columns' text on one line.</summary>
    <Fact>
    Public Sub GridTableWithDefaultWidthShowsItsColumns()
        Dim g As New C1.Win.C1FlexGrid.C1FlexGrid With {.Width = 300}
        g.Cols.Count = 2 : g.Rows.Count = 2
        g.SetData(0, 0, "Depth (m)") : g.SetData(0, 1, "delta P (kPa)")
        g.SetData(1, 0, "1.5") : g.SetData(1, 1, "68.57")
        Dim doc As New C1PrintDocument
        doc.Body.Children.Add(CreatTableFromFlexgrid(g, 2, 3))
        doc.Generate()
        Dim lines = doc.Pages(0).Text.Split(CChar(vbLf))
        Assert.Contains("Depth (m)", lines)
        Assert.Contains("delta P (kPa)", lines)
    End Sub

    ''' <summary>
    ''' Page rules of Generate: breaks after one object and before the next ones (an empty text
    ''' between, as frmLiquefaction adds) make one page break,
    ''' the first page has no header when the layouts say so, and a table longer than a page goes
    ''' on below the next page's header with the rows that did not fit.
    ''' </summary>
    <Fact>
    Public Sub GenerateBreaksPagesAndContinuesLongTables()
        Dim doc As New C1PrintDocument
        Dim header As New RenderText("HEADER")
        doc.PageLayouts.Default = New PageLayout With {.PageSettings = New C1PageSettings, .PageHeader = header}
        doc.PageLayouts.PrintHeaderOnFirstPage = False
        doc.Body.Children.Add(New RenderText("Title") With {.BreakAfter = BreakEnum.Page})
        doc.Body.Children.Add(New RenderText("") With {.BreakBefore = BreakEnum.Page})
        Dim t As New RenderTable(120, 2) With {.BreakBefore = BreakEnum.Page}
        For r = 0 To 119
            t.Rows(r)(0).Text = "row" & r
        Next
        doc.Body.Children.Add(t)
        doc.Generate()
        Dim pages = doc.Pages.Select(Function(p) p.Text.Split(CChar(vbLf))).ToList()
        Assert.Equal({"Title"}, pages(0))
        Assert.True(pages.Count > 2)
        Assert.Equal({"HEADER", "row0"}, pages(1).Take(2))
        Dim rows = pages.Skip(1).SelectMany(Function(p) p.Skip(1)).ToList()
        Assert.Equal(Enumerable.Range(0, 120).Select(Function(r) "row" & r), rows)
        Assert.All(pages.Skip(1), Sub(p) Assert.Equal("HEADER", p(0)))
    End Sub
End Class
