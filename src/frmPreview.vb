' Builds and shows a print preview of a project report using the preview library's print document
' (c1PrnDoc) and viewer (c1Prev). InitPrintDoc fills c1PrnDoc with a centred title page, then a
' repeating page header table and footer table. The Load handler attaches that same document to
' the viewer. Escape closes the form, and the help button opens the help topic for this screen.
Imports C1.C1Preview
Imports C1.Win.C1Preview
Imports NovoTools
Imports System.ComponentModel

Public Class frmPreview

    Private Sub frmPreview_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Escape is handled on KeyUp, so the form closes when the key is released.
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPreview_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The viewer and InitPrintDoc share the same c1PrnDoc instance, so content built by
        ' InitPrintDoc is what the viewer displays.
        Me.c1Prev.Document = Me.c1PrnDoc

        ' When IsTrialVersion is set, the preview still renders, but the viewer's top tool strip
        ' panel is disabled after the user sees the notice.
        If IsTrialVersion Then
            MsgBox(getResourceString("print_disabled"), MsgBoxStyle.Information)
            Me.c1Prev.TopToolStripPanel.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Fills c1PrnDoc from strTitle and the header fields of objProject (job title, client,
    ''' address, job code), showing a wait cursor while the document is built.
    ''' </summary>
    Public Sub InitPrintDoc(strTitle As String, objProject As NovoTools.Project)

        Cursor = Cursors.WaitCursor

        'the print document
        Dim strJobTitle = objProject.JobTitle
        Dim strClient = objProject.Client
        Dim strAddress = objProject.Address
        Dim strJobCode = objProject.JobCode

        ' The font follows the stored UI culture, defaulting to "en-CA" when no setting exists.
        ' For example, "en-CA" or no setting gives Arial, while any other culture such as "fr-FR"
        ' gives Tahoma.
        Dim strFontName As String = IIf(GetSetting(strSoftwareName, "Language", "UIculture", "en-CA") = "en-CA", "Arial", "Tahoma")

        'define the print doc = ourDoc
        With c1PrnDoc
            .DocumentInfo.Title = strTitle
            .Style.Font = New Font(strFontName, 10)

            'title page
            Dim rndTitle As New C1.C1Preview.RenderParagraph

            ' The title page is one centred paragraph: the title in blue, six blank lines, then
            ' two brown lines with the software name and a subtitle.
            rndTitle.Content.AddText(strTitle & vbCrLf, New Font(strFontName, 20, FontStyle.Bold, GraphicsUnit.Pixel), Color.Blue)

            rndTitle.Content.AddText(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & strSoftwareName & vbCrLf & "Geotechnical Engineering Software", New Font("Verdana", 15, FontStyle.Bold, GraphicsUnit.Pixel), Color.Brown)
            rndTitle.Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
            rndTitle.Style.Borders.Bottom = New C1.C1Preview.LineDef(New C1.C1Preview.Unit("2mm"), Color.DarkBlue)
            ' BreakAfter = Page puts everything added after the title paragraph onto a new page.
            rndTitle.Y = New C1.C1Preview.Unit(7)
            rndTitle.BreakAfter = C1.C1Preview.BreakEnum.Page

            .Body.Children.Add(rndTitle)

            'layouts
            Dim pgLay As New C1.C1Preview.PageLayout, firstLay As New C1.C1Preview.PageLayout
            ' The first page gets its own A4 layout with no footer, so the title page stays plain.
            firstLay.PageSettings = New C1.C1Preview.C1PageSettings
            firstLay.PageSettings.PaperKind = Printing.PaperKind.A4
            firstLay.PageFooter = Nothing

            .PageLayouts.FirstPage = firstLay

            pgLay.PageSettings = New C1.C1Preview.C1PageSettings
            pgLay.PageSettings.PaperKind = Printing.PaperKind.A4

            'the table
            Dim t As New RenderTable

            'the text
            Dim rt As New C1.C1Preview.RenderText

            'template
            With t
                'header
                With t
                    .Style.Font = New Font(strFontName, 9, FontStyle.Regular, GraphicsUnit.Pixel)
                    .Style.TextColor = Color.Black

                    ' Only columns 0, 2 and 3 get fixed widths, and column 1 takes whatever width
                    ' the table has left.
                    .Cols.Item(0).Width = "2.4cm"

                    .Cols.Item(2).Width = "6cm"
                    .Cols.Item(3).Width = "1.8cm"


                    'column 0
                    .Rows.Item(0).Item(0).Text = "Project Title: " & vbNewLine & "Client: "
                    .Rows.Item(1).Item(0).Text = "Address: " & vbNewLine & "Job Code: "
                    .Cols.Item(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                    .Cols.Item(0).Style.Font = New Font(strFontName, 9, FontStyle.Bold, GraphicsUnit.Pixel)

                    'column 1
                    .Rows.Item(0).Item(1).Text = strJobTitle & vbNewLine & strClient
                    .Rows.Item(1).Item(1).Text = strAddress & vbNewLine & strJobCode
                    .Cols.Item(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left

                    'define cell group
                    'cell group 1: company name and description
                    Dim cellGroup1 As New C1.C1Preview.UserCellGroup(New Point(3, 0))
                    Dim cellGroup2 As New C1.C1Preview.UserCellGroup(New Point(3, 1))
                    .UserCellGroups.Add(cellGroup1)
                    .UserCellGroups.Add(cellGroup2)

                    'column 2
                    .Rows.Item(0).Item(2).Text = myProject.CompanyName
                    .Rows.Item(0).Item(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
                    .Rows.Item(1).Item(2).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Bottom
                    .Rows.Item(0).Item(2).Style.TextColor = Color.Navy
                    .Rows.Item(0).Item(2).Style.Font = New Font(strFontName, 9, FontStyle.Bold, GraphicsUnit.Pixel)

                    .Rows.Item(1).Item(2).Text = myProject.CompanyDescr
                    .Rows.Item(1).Item(2).Style.Font = New Font(strFontName, 7, FontStyle.Bold, GraphicsUnit.Pixel)
                    .Rows.Item(1).Item(2).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top

                    'column 3
                    If IO.File.Exists(myProject.CompanyLogoPath) Then
                        ' The logo bytes are read into memory first, so the image is built from a
                        ' MemoryStream rather than from the file on disk.
                        .Cols.Item(3).Style.BackgroundImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(myProject.CompanyLogoPath)))
                    End If

                    'ROWS
                    .Rows.Item(0).Height = New C1.C1Preview.Unit("0.8cm")
                    .Rows.Item(1).Height = New C1.C1Preview.Unit("1.0cm")
                    .Rows.Item(2).Height = New C1.C1Preview.Unit("0.1cm")

                    'add bottom border
                    .Style.Borders.Bottom = New C1.C1Preview.LineDef(New C1.C1Preview.Unit("0.35mm"), Color.Black)
                End With

                pgLay.PageHeader = t


                'logo
                If System.IO.File.Exists(objProject.CompanyLogoPath) Then
                    ' This logo image is added as a child of rt.
                    Dim im As New RenderImage()
                    im.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(objProject.CompanyLogoPath)))
                    im.Style.Borders.All = New C1.C1Preview.LineDef(New C1.C1Preview.Unit("0.1mm"), Color.DarkGray)
                    im.Height = New C1.C1Preview.Unit("1.8cm")
                    im.X = 14.5
                    im.Y = 0.15
                    rt.Children.Add(im)
                End If

                'footer
                Dim t2 As New RenderTable
                With t2
                    .Style.Font = New Font(strFontName, 7, FontStyle.Regular, GraphicsUnit.Pixel)
                    .Rows.Item(0).Height = New C1.C1Preview.Unit("1.2cm")
                    .Rows.Item(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center

                    ' The zero-width first column leaves the footer text visible only in column 1.
                    .Cols.Item(0).Width = New C1.C1Preview.Unit("0cm")

                    ' The time parts are not zero-padded, so 09:05:07 prints as "9:5:7".
                    .Rows.Item(0).Item(1).Text = "PEYSANJ Geotechnical Software Ver. " & My.Application.Info.Version.ToString & "; Printed On " & Now.Date.ToShortDateString & " at " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & vbNewLine & "Licensed to: " & LicenseHolder

                    .Style.Borders.Top = C1.C1Preview.LineDef.Default

                End With

                pgLay.PageFooter = t2

                pgLay.PageSettings.BottomMargin = 1.4
                pgLay.PageSettings.TopMargin = 1.2
                pgLay.PageSettings.LeftMargin = 2
                pgLay.PageSettings.RightMargin = 2

                ' pgLay applies to every page after the first, and the two flags below keep its
                ' header and footer off page one.
                c1PrnDoc.PageLayouts.Default = pgLay
                c1PrnDoc.PageLayouts.PrintFooterOnFirstPage = False
                c1PrnDoc.PageLayouts.PrintHeaderOnFirstPage = False


            End With

        End With


        'change cursor
        Cursor = Cursors.Default

    End Sub

    Private Sub ShowCHMhelp(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Opens the help for this form with topic id "65".
        ShowPeysanjHelp(Me, "65")
    End Sub

End Class
