' Computes lateral earth pressure coefficients: static Rankine and Coulomb values go into two
' labels, then seismic active and passive coefficients over a grid of vertical (Kv) and horizontal
' (Kh) seismic coefficients. These fill a detail grid and two charts with one series per Kv.
' DoCalculate drives the work: it validates the inputs, converts angles to radians and calls
' CalculateKe for each point, where -1 means no real solution. strNotes, the labels and dgDetails
' are filled by DoCalculate and read by DoPrint, so printing before a calculation prints the
' defaults. The Activated and Deactivate handlers switch the shared toolbar buttons on frmMain.
Imports C1.Win.C1FlexGrid
Imports C1.C1Preview
Imports C1.Win.C1Chart
Imports NovoTools

Public Class frmKdyn
    ''' <summary>
    ''' Rebuilt by DoCalculate from the inputs and placed at the top of the printed report; keeps
    ''' this placeholder until the first calculation.
    ''' </summary>
    Public strNotes As String = "{no notes}"
    ''' <summary>
    ''' Holds one header row plus one row per (Kv, Kh) pair; DoPrint turns it into the report table.
    ''' </summary>
    Public dgDetails As C1FlexGrid = New C1FlexGrid
    Private thisProject As Project = New Project(False)
    ''' <summary>
    ''' Stays True until Form_Load finishes, and DoCalculate exits while it is set, so no
    ''' calculation runs during form setup.
    ''' </summary>
    Private blnIsLoading As Boolean = True

    Private Sub frmKdyn_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        With frmMain
            .grpActions.Enabled = True
            .tbCommands.Selected = True
            .btnDelete.Enabled = False
            .btnDetail.Enabled = True
            .btnExport.Enabled = True
            .btnSave.Enabled = False
            .btnCopy.Enabled = False
            .btnCalc.Enabled = True
            .btnPrint.Enabled = True
            .btnJobInfo.Enabled = True
            .btnExit.Enabled = True
        End With
    End Sub

    Private Sub frmKdyn_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Returns early when another child form has become active, so its own Activated settings
        ' are not overwritten; buttons are reset only when this form is still the active child or
        ' none is.
        If frmMain.ActiveMdiChild IsNot Nothing AndAlso frmMain.ActiveMdiChild IsNot Me Then Exit Sub
        With frmMain
            .btnDelete.Enabled = False
            .btnDetail.Enabled = False
            .btnExport.Enabled = False
            .btnSave.Enabled = False
            .btnCopy.Enabled = False
            .btnCalc.Enabled = False
            .btnPrint.Enabled = False
            .btnJobInfo.Enabled = False
            .btnExit.Enabled = False
            .tbProjects.Selected = True
        End With
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        blnIsLoading = True
        ' Order matters: grid headers first, then empty chart series, then project data, which the
        ' caption needs.
        Call MakeupDetailsGrid()
        Call ClearCharts()
        Call getProjectInfoFromPublic(thisProject)
        Call UpdateFormCaption()
        lblKcolumb.Text = ""
        lblKrankin.Text = ""
        blnIsLoading = False
    End Sub

    Private Sub ClearCharts()
        Try
            ' Uses the Kae chart's series count as the index for both charts, so the Kpe chart
            ' must have at least as many series; an out-of-range index ends in the message box.
            For intCount As Integer = 0 To c1chartKae.ChartGroups(0).ChartData.SeriesList.Count - 1
                c1chartKae.ChartGroups(0).ChartData(intCount).X.Clear()
                c1chartKae.ChartGroups(0).ChartData(intCount).Y.Clear()
                C1ChartKpe.ChartGroups(0).ChartData(intCount).X.Clear()
                C1ChartKpe.ChartGroups(0).ChartData(intCount).Y.Clear()
            Next intCount
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ClearCharts")
        End Try
    End Sub

    Public Sub DoCalculate()
        Try
            If blnIsLoading Then Exit Sub
            If Not ValidateData() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Dim delta As Single, KR As Single, KA As Single, KP As Single
            Dim Kae As Single, Kpe As Single
            Dim dblAlphaQ As Single, dblFiQ As Single
            Dim dblTetha As Single, dblBeta As Single
            ' All angles become radians; delta is entered as a ratio of fi (ValidateData keeps it
            ' in 0 to below 1), so ratio 0.5 with fi = 30 deg gives delta = 15 deg.
            dblBeta = Val(txtB.Text) * Math.PI / 180
            dblAlphaQ = Val(txtA.Text) * Math.PI / 180
            dblFiQ = Val(txtFi.Text) * Math.PI / 180
            delta = Val(txtDelta.Text) * dblFiQ

            '---calculate Rankine Ka, Kp
            KR = 1 - Math.Sin(dblFiQ)
            ' The square root stays real because validation keeps alpha at or below fi; e.g. alpha
            ' = 0, fi = 30: sqrt(1 - 0.75) = 0.5, so KA = 0.5/1.5 = 0.333 and KP = 1.5/0.5 = 3.
            KA = Math.Cos(dblAlphaQ) * (Math.Cos(dblAlphaQ) - Math.Sqrt(Math.Pow(Math.Cos(dblAlphaQ), 2) - Math.Pow(Math.Cos(dblFiQ), 2))) / (Math.Cos(dblAlphaQ) + Math.Sqrt(Math.Pow(Math.Cos(dblAlphaQ), 2) - Math.Pow(Math.Cos(dblFiQ), 2)))
            KP = Math.Cos(dblAlphaQ) * (Math.Cos(dblAlphaQ) + Math.Sqrt(Math.Pow(Math.Cos(dblAlphaQ), 2) - Math.Pow(Math.Cos(dblFiQ), 2))) / (Math.Cos(dblAlphaQ) - Math.Sqrt(Math.Pow(Math.Cos(dblAlphaQ), 2) - Math.Pow(Math.Cos(dblFiQ), 2)))

            lblKrankin.Text = "Rankine Lateral Earth Pressure (static)" & vbNewLine & _
                    "Ka=" & Math.Round(KA, 3) & vbNewLine & _
                    "Kp=" & Math.Round(KP, 3)

            '---calculate static Ka, Kp by coulomb
            Kae = Math.Pow(Math.Sin(dblBeta + dblFiQ), 2) / Math.Pow(Math.Sin(dblBeta), 2) / Math.Sin(dblBeta - delta) / _
                    Math.Pow((1 + Math.Sqrt(Math.Sin(dblFiQ + delta) * Math.Sin(dblFiQ - dblAlphaQ) / Math.Sin(dblBeta - delta) / Math.Sin(dblAlphaQ + dblBeta))), 2)
            ' These static Coulomb expressions equal the CalculateKe formulas with tetha = 0, i.e.
            ' the Kh = Kv = 0 grid row, but here there is no check for a negative square-root
            ' argument.
            Kpe = Math.Pow(Math.Sin(dblBeta - dblFiQ), 2) / Math.Pow(Math.Sin(dblBeta), 2) / Math.Sin(dblBeta + delta) / _
                    Math.Pow((1 - Math.Sqrt(Math.Sin(dblFiQ + delta) * Math.Sin(dblFiQ + dblAlphaQ) / Math.Sin(dblBeta + delta) / Math.Sin(dblAlphaQ + dblBeta))), 2)

            lblKcolumb.Text = "Coulomb Lateral Earth Pressure (static)" & vbNewLine & _
                    "Ka=" & Math.Round(Kae, 3) & vbNewLine & _
                    "Kp=" & Math.Round(Kpe, 3)

            strNotes = "Backslope angle (alpha) = " & txtA.Text & " deg." & vbTab & "Wall batter angle (beta) = " & txtB.Text & " deg." & vbNewLine
            strNotes &= "Soil-wall friction angle (delta) = " & Math.Round((delta * 180 / Math.PI), 1) & " deg." & vbTab & "Backfill friction angle Fi = " & txtFi.Text & " deg."
            ' Drops every data row and keeps only the header, so each run refills the grid from
            ' scratch.
            dgDetails.Rows.Count = 1
            Call ClearCharts()
            ' Six Kv values, 0 to 0.5; the conversion of Kv/0.1 to Integer rounds, so each Kv maps
            ' to chart series 0 to 5 even when Single steps drift slightly.
            For dblKv As Single = 0 To 0.5 Step 0.1
                Dim intChartIndex As Integer = dblKv / 0.1
                Dim dblKh As Single
                ' The 1.05 bound lets Kh reach 1.0 despite Single drift, giving eleven Kh values
                ' per Kv; tetha is the seismic angle atan(Kh/(1 - Kv)), e.g. Kh = 0.2, Kv = 0
                ' gives about 11.3 deg.
                For dblKh = 0 To 1.05 Step 0.1
                    'calculate
                    dblTetha = Math.Atan(dblKh / (1 - dblKv))
                    'calculate KaE
                    Kae = CalculateKe(dblKh, dblKv, delta, dblFiQ, dblTetha, dblAlphaQ, dblBeta, "Kae")
                    Kpe = CalculateKe(dblKh, dblKv, delta, dblFiQ, dblTetha, dblAlphaQ, dblBeta, "Kpe")
                    'add to grid
                    dgDetails.Rows.Count += 1
                    dgDetails.SetData(dgDetails.Rows.Count - 1, 0, Math.Round(dblKv, 2))
                    dgDetails.SetData(dgDetails.Rows.Count - 1, 1, Math.Round(dblKh, 2))
                    ' The -1 sentinel from CalculateKe is shown as "*" rather than as a number.
                    dgDetails.SetData(dgDetails.Rows.Count - 1, 2, IIf(Kae <> -1, Math.Round(Kae, 3), "*"))
                    dgDetails.SetData(dgDetails.Rows.Count - 1, 3, IIf(Kpe <> -1, Math.Round(Kpe, 3), "*"))
                    ' Points without a solution are left off the chart, and each series' tooltip
                    ' is overwritten per point, so it keeps the text of the last plotted point.
                    If Kae <> -1 Then
                        c1chartKae.ChartGroups(0).ChartData(intChartIndex).X.Add(dblKh)
                        c1chartKae.ChartGroups(0).ChartData(intChartIndex).Y.Add(Kae)
                        c1chartKae.ChartGroups(0).ChartData(intChartIndex).TooltipText = "Kh=" & dblKh & " , Kv=" & dblKv & vbNewLine & "Kae=" & Math.Round(Kae, 3)
                    End If
                    If Kpe <> -1 Then
                        C1ChartKpe.ChartGroups(0).ChartData(intChartIndex).X.Add(dblKh)
                        C1ChartKpe.ChartGroups(0).ChartData(intChartIndex).Y.Add(Kpe)
                        C1ChartKpe.ChartGroups(0).ChartData(intChartIndex).TooltipText = "Kh=" & dblKh & " , Kv=" & dblKv & vbNewLine & "Kpe=" & Math.Round(Kpe, 3)
                    End If
                Next dblKh
            Next dblKv
            ' Appearance is applied only after every series has been filled.
            Call SetChartAppearance(c1chartKae)
            Call SetChartAppearance(C1ChartKpe)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DoCalculate")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Function CalculateKe(ByVal Kh As Single, ByVal Kv As Single, ByVal delta As Single, ByVal fi As Single, _
                                 ByVal tetha As Single, ByVal alpha As Single, ByVal beta As Single, ByVal K_type As String) As Single
        ' Runtime errors skip the failing statement instead of leaving the function.
        On Error Resume Next
        Dim K As Single, A As Single, B As Single, C As Single
        ' Any K_type other than "Kae" takes the passive branch.
        If K_type = "Kae" Then
            'For active Kae
            'calculate Part A)
            A = Math.Pow(Math.Sin(fi + beta - tetha), 2)
            'calculate Part B)
            B = Math.Cos(tetha) * Math.Pow(Math.Sin(beta), 2) * Math.Sin(beta - tetha - delta)
            'calculate Part C)
            C = Math.Sin(fi + delta) * Math.Sin(fi - alpha - tetha) / (Math.Sin(beta - delta - tetha) * Math.Sin(alpha + beta))
            ' A negative square-root argument means no real solution, reported as -1. E.g. fi =
            ' 30, alpha = 0, Kh = 0.7, Kv = 0 gives tetha of about 35 deg, so sin(fi - alpha -
            ' tetha) is negative.
            If C < 0 Then
                CalculateKe = -1
                Exit Function
            End If
            C = Math.Pow((1 + Math.Sqrt(C)), 2)
        Else
            'For passive Kpe
            A = Math.Pow(Math.Sin(beta + tetha - fi), 2)
            'calculate Part B)
            B = Math.Cos(tetha) * Math.Pow(Math.Sin(beta), 2) * Math.Sin(delta + beta + tetha)
            'calculate Part C)
            C = Math.Sin(fi + delta) * Math.Sin(fi + alpha - tetha) / (Math.Sin(beta + delta + tetha) * Math.Sin(alpha + beta))
            If C < 0 Then
                CalculateKe = -1
                Exit Function
            End If
            ' The passive form squares (1 - sqrt(C)) where the active form squares (1 + sqrt(C)).
            C = Math.Pow((1 - Math.Sqrt(C)), 2)
        End If
        K = A / B / C
        ' A negative result is also mapped to the -1 sentinel, so callers need to test only that
        ' one value.
        If K < 0 Then K = -1
        CalculateKe = K
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message, focuses the field
    ''' and returns False. Accepted ranges are: delta ratio 0 to below 1, fi above 0 and below 45,
    ''' alpha from 0 up to fi, beta above 0 up to 90. A missing job title opens the job info editor
    ''' first.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Try
            If thisProject.JobTitle = "" Then
                MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical)
                Call DoEditJobInfo()
                Return False
            End If
            'Check delta
            If Val(txtDelta.Text) < 0 Or Val(txtDelta.Text) >= 1 Then
                MsgBox(getResourceString("delta_invalid"), MsgBoxStyle.Critical)
                txtDelta.Select()
                Return False
            End If
            'Check fi
            If Val(txtFi.Text) <= 0 Or Val(txtFi.Text) >= 45 Then
                MsgBox("Soil friction angle invalid", MsgBoxStyle.Critical)
                txtFi.Select()
                Return False
            End If
            'Check backslope angle
            If Val(txtA.Text) < 0 Or Val(txtA.Text) > Val(txtFi.Text) Then
                MsgBox("Backslope angle invalid", MsgBoxStyle.Critical)
                txtA.Select()
                Return False
            End If
            'Check beta
            If Val(txtB.Text) <= 0 Or Val(txtB.Text) > 90 Then
                MsgBox("Wall batter angle invalid", MsgBoxStyle.Critical)
                txtB.Select()
                Return False
            End If
            Return True
        Catch ex As Exception
            ' After an exception the function ends without a Return, so it yields False and
            ' DoCalculate stops.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
        End Try
    End Function

    ''' <summary>
    ''' A mouse-up on either chart opens ShowChartTool for that chart.
    ''' </summary>
    Private Sub c1chartKae_MouseUp(sender As Object, e As MouseEventArgs) Handles c1chartKae.MouseUp
        Call ShowChartTool(c1chartKae)
    End Sub
    Private Sub C1ChartKpe_MouseUp(sender As Object, e As MouseEventArgs) Handles C1ChartKpe.MouseUp
        Call ShowChartTool(C1ChartKpe)
    End Sub

    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        Call DoCalculate()
    End Sub

    ''' <summary>
    ''' Builds the report in frmPreview's shared print document: a blank line, then the notes and
    ''' both label texts, then the detail table, the Kae chart, a page break and the Kpe chart at
    ''' fixed positions.
    ''' </summary>
    Public Sub DoPrint()
        Try
            Me.Cursor = Cursors.WaitCursor
            'create printing objects
            Dim txt As New RenderText(""), tbl As New RenderTable, objImage As RenderImage
            Dim c1DocPrn As C1PrintDocument = frmPreview.c1PrnDoc
            'set title and project info
            frmPreview.InitPrintDoc("Lateral Earth Pressure Coef. Report", thisProject)
            'add Ranikne Results
            txt.Text = ""
            txt.BreakAfter = BreakEnum.Line
            c1DocPrn.Body.Children.Add(txt)
            'add Kr, Kp data
            txt = New RenderText(strNotes & vbNewLine & vbNewLine & lblKrankin.Text & vbNewLine & lblKcolumb.Text)
            txt.BreakBefore = BreakEnum.Line
            c1DocPrn.Body.Children.Add(txt)
            'create Kae,Kpe table
            tbl = CreatTableFromFlexgrid(dgDetails, 2, 7, 17)
            tbl.BreakAfter = BreakEnum.Line
            c1DocPrn.Body.Children.Add(tbl)
            objImage = New RenderImage(c1chartKae.GetImage(Drawing.Imaging.ImageFormat.Jpeg, New Size(575, 380)))
            objImage.BreakBefore = BreakEnum.Line
            objImage.BreakAfter = BreakEnum.Page
            objImage.X = 2.3
            objImage.Y = 6.4
            c1DocPrn.Body.Children.Add(objImage)
            'add Kpe chart
            objImage = New RenderImage(C1ChartKpe.GetImage(Drawing.Imaging.ImageFormat.Jpeg, New Size(575, 380)))
            objImage.BreakBefore = BreakEnum.Line
            objImage.X = 2.3
            objImage.Y = 16.4
            c1DocPrn.Body.Children.Add(objImage)

            'complete document
            Try
                ' Errors from Generate are ignored so the preview form still opens.
                c1DocPrn.Generate()
            Catch ex As Exception
            End Try
            ' Clears only this local reference; the document itself stays with frmPreview.
            c1DocPrn = Nothing
            'show print preview form
            frmPreview.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Converts the mouse's screen position to chart client coordinates, then to data coordinates.
    ''' The sender is typed Object, so Group and label are resolved at run time, and any failure is
    ''' ignored.
    ''' </summary>
    Private Sub c1chartKae_ShowTooltip(sender As Object, e As ShowTooltipEventArgs) Handles c1chartKae.ShowTooltip
        On Error Resume Next
        Dim pnt As Point = Me.c1chartKae.PointToClient(MousePosition)
        Dim XValue As Double, YValue As Double
        If sender.Group.CoordToDataCoord(pnt.X, pnt.Y, XValue, YValue) Then
            e.TooltipText = sender.label & vbNewLine & "X=" & Math.Round(XValue, 2) & vbNewLine & "Y=" & Math.Round(YValue, 2)
        End If
    End Sub

    Private Sub C1ChartKpe_ShowTooltip(sender As Object, e As ShowTooltipEventArgs) Handles C1ChartKpe.ShowTooltip
        On Error Resume Next
        Dim pnt As Point = Me.C1ChartKpe.PointToClient(MousePosition)
        Dim XValue As Double, YValue As Double
        If sender.Group.CoordToDataCoord(pnt.X, pnt.Y, XValue, YValue) Then
            e.TooltipText = sender.label & vbNewLine & "X=" & Math.Round(XValue, 2) & vbNewLine & "Y=" & Math.Round(YValue, 2)
        End If
    End Sub

    Private Sub ThisFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' Answering No cancels the close.
        If MsgBox(getResourceString("close_form"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Close") = MsgBoxResult.No Then e.Cancel = True
    End Sub

    Private Sub ShowCHMhelp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowPeysanjHelp(Me, "25")
    End Sub

    Private Sub optActive_CheckedChanged_1(sender As Object, e As EventArgs)
        Call DoCalculate()
    End Sub

    Public Sub DoEditJobInfo()
        ' The metric flag is passed as true whenever the current unit system is not Imperial; the
        ' caption is refreshed because the job title may have changed.
        Call thisProject.EditProjectInfo(False, False, Not Units.CurrentUnitSystem = enUnitSystems.Imperial, False, True)
        Call UpdateFormCaption()
    End Sub

    ''' <summary>
    ''' The export dialog lists only the two charts, and the options are cleared first so repeated
    ''' exports do not duplicate them.
    ''' </summary>
    Public Sub DoExport()
        With thisProject.Export
            .Clear()
            .AddExportOption(c1chartKae, "Seismic active Ka chart", Project.enExportObject.C1Chart)
            .AddExportOption(C1ChartKpe, "Seismic passive Ka chart", Project.enExportObject.C1Chart)
            .ShowExportDialog(Me.BackColor, False)
        End With
    End Sub

    Private Sub MakeupDetailsGrid()
        With dgDetails
            ' Four columns, with row 0 as the header; DoCalculate writes Kv, Kh, Kae and Kpe in
            ' that column order.
            .Cols.Count = 4
            .SetData(0, 0, "Kv (g)")
            .SetData(0, 1, "Kh (g)")
            .SetData(0, 2, "Kae")
            .SetData(0, 3, "Kpe")
            DecorateDetailsGrid(dgDetails)
        End With
    End Sub

    Private Sub UpdateFormCaption()
        On Error Resume Next
        ' Keeps the caption text before the first colon and appends the job title, so repeated
        ' calls replace the title instead of stacking it.
        Me.Text = Me.Text.Split(New Char() {":"c})(0) & " :: " & thisProject.JobTitle
    End Sub

End Class
