' Works out a slope angle beta for a cut in soil with friction and cohesion. DoCalculate checks
' the boxes and forms a stability number Ns. It reads four SlopeNs chart rows through getBeta, one
' for each pair of 5-degree bounds around phi and the backslope angle alpha, and interpolates
' between them. The result stays in sngBeta and sngAlpha, which DrawMAP reads to sketch the slope
' on paint and in the report. DoPrint builds the report from labels that DoCalculate fills, so a
' calculation must come before printing.
Imports NovoTools
Imports NovoTools.Project
Imports System.Data.OleDb
Imports System.ComponentModel
Imports C1.C1Preview


Public Class frmSlope
    Private strMessage As String
    ''' <summary>
    ''' Backslope angle in degrees from the last calculation; DrawMAP draws the ground behind the
    ''' crest at this angle.
    ''' </summary>
    Private sngAlpha As Single
    ''' <summary>
    ''' Slope angle in degrees from the last calculation, or -2 when the chart had no row. Before
    ''' any calculation it is 0, so the picture shows flat ground.
    ''' </summary>
    Private sngBeta As Single
    ' The drawing's fonts, made once rather than on every paint.
    Private Shared ReadOnly fntSymbol As New Font("Symbol", 12, FontStyle.Bold, GraphicsUnit.Pixel), fntVerdana As New Font("Verdana", 10, FontStyle.Bold, GraphicsUnit.Pixel)
    ''' <summary>
    ''' Holds the job information; ValidateData refuses to calculate while its JobTitle is empty.
    ''' </summary>
    Dim thisProject As New Project(False)

    Private Sub frmSlope_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        ' Turns on the main form's toolbar actions this form supports; Delete, Save and Copy stay
        ' off.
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

    Private Sub frmSlope_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        ' Another child form sets the buttons in its own Activated handler, so they are reset only
        ' when no child, or this one, is still active.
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


    Private Sub frmSlope_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Unit labels follow the current unit system; the boxes are read in these units and
        ' converted in DoCalculate.
        uW4.Text = getUnitStr_UnitWeight()
        uL1.Text = getUnitStr_Length()
        uS0.Text = getUnitStr_Stress(False)

        '> Get project's information and apply
        getProjectInfoFromPublic(thisProject)
        UpdateFormCaption()
    End Sub

    Private Function ValidateData() As Boolean
        Dim fi, Alpha As Single
        ' Without a job title the user is sent to the job info dialog and the calculation is
        ' abandoned; pressing Calculate again retries.
        If thisProject.JobTitle = "" Then
            MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical)
            DoEditJobInfo()
            Return False
        End If

        fi = Val(txtSoilFi.Text)
        Alpha = Val(txtBackslopeAlpha.Text)
        ' Phi must lie above 0 and at most 45 degrees.
        If fi > 45 Or fi <= 0 Then
            MsgBox(getResourceString("phi_invalid"), MsgBoxStyle.Exclamation)
            Return False
        End If
        ' A backslope steeper than phi is cut down to phi in the box, but the call still fails, so
        ' the user sees the corrected value and must calculate again.
        If Alpha > fi Then
            Alpha = fi
            txtBackslopeAlpha.Text = Alpha
            MsgBox(getResourceString("backslope_invalid"), MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Val reads empty or non-numeric text as 0, so such boxes fail these checks too.
        If Val(txtSoilDensity.Text) <= 0 Then
            MsgBox(getResourceString("density_invalid"), MsgBoxStyle.Exclamation)
            txtSoilDensity.Select()
            Return False
        End If
        If Val(txtSoilCoh.Text) <= 0 Then
            MsgBox(getResourceString("coh_invalid"), MsgBoxStyle.Exclamation)
            txtSoilCoh.Select()
            Return False
        End If
        If Val(txtSlopeH.Text) <= 0 Then
            MsgBox(getResourceString("slopeH_invalid"), MsgBoxStyle.Exclamation)
            txtSlopeH.Select()
            Return False
        End If
        If Val(txtSafetyFactor.Text) <= 0 Then
            MsgBox(getResourceString("fos_invalid"), MsgBoxStyle.Exclamation)
            txtSafetyFactor.Select()
            Return False
        End If

        Return True
    End Function

    Public Sub DoEditJobInfo()
        thisProject.EditProjectInfo(False, False, Not Units.CurrentUnitSystem = enUnitSystems.Imperial, False, True)
        ' The caption carries the job title, so it is refreshed after the dialog.
        UpdateFormCaption()
    End Sub

    Public Sub DoCalculate()
        Dim fiUP, fiDn, AlphaUP, AlphaDn As Single
        Dim sngBetaFiUp, sngBetaFiDn, v3, v4 As Single
        Dim fi, Alpha As Single
        fi = Val(txtSoilFi.Text)
        sngAlpha = Val(txtBackslopeAlpha.Text)
        If Not ValidateData() Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Brackets phi and alpha by the 5-degree chart steps; e.g. phi = 32 gives fiUP = 30 and
        ' fiDn = 35, and alpha = 12 gives 10 and 15. Each pair is 5 apart, so the interpolation
        ' below never divides by zero.
        fiUP = (fi \ 5) * 5
        fiDn = fiUP + 5
        AlphaUP = (sngAlpha \ 5) * 5
        AlphaDn = AlphaUP + 5
        Dim Ns As Single
        Dim HSlope As Single = ConvTo_cm(Val(txtSlopeH.Text))
        Dim Gamma As Single = ConvTo_kgcm3(Val(txtSoilDensity.Text))
        Dim Cohesion As Single = ConvTo_kgcm2(Val(txtSoilCoh.Text))
        ' Converting to cm, kg/cm3 and kg/cm2 makes Ns dimensionless; e.g. H = 500 cm, gamma =
        ' 0.0018 kg/cm3 and c = 0.1 kg/cm2 give Ns = 9.
        Ns = HSlope * Gamma / Cohesion
        ' The safety factor scales Ns up. ValidateData refuses an empty or zero box.
        Ns *= Val(txtSafetyFactor.Text)
        ' NOTE> At first read 4 data for 4 different points (right and left side of condition beta>fi)
        Dim sngBetaFiUpAlphaUp, sngBetaFiUpAlphaDn, sngBetaFiDnAlphaDn, sngBetaFiDnAlphaUp As Single
        sngBetaFiUpAlphaUp = getBeta(Ns, fiUP, AlphaUP)
        sngBetaFiUpAlphaDn = getBeta(Ns, fiUP, AlphaDn)
        sngBetaFiDnAlphaUp = getBeta(Ns, fiDn, AlphaUP)
        sngBetaFiDnAlphaDn = getBeta(Ns, fiDn, AlphaDn)
        ' -1000 means a chart row could not be read (getBeta has shown why), so no angle is given.
        If sngBetaFiUpAlphaUp = -1000 Or sngBetaFiUpAlphaDn = -1000 Or sngBetaFiDnAlphaUp = -1000 Or sngBetaFiDnAlphaDn = -1000 Then Me.Cursor = Cursors.Default : Exit Sub

        ' -2 means no chart row for that phi and alpha; a missing upper-phi corner takes the
        ' lower-phi value, so when both are missing the phi step adds nothing.
        If sngBetaFiDnAlphaUp = -2 Then sngBetaFiDnAlphaUp = sngBetaFiUpAlphaUp
        If sngBetaFiDnAlphaDn = -2 Then sngBetaFiDnAlphaDn = sngBetaFiUpAlphaDn

        ' NOTE>> interpolating -- first interpolate coupling for alpha, second for fi
        sngBetaFiUp = sngBetaFiUpAlphaUp + (sngBetaFiUpAlphaDn - sngBetaFiUpAlphaUp) * (sngAlpha - AlphaUP) / (AlphaDn - AlphaUP)
        sngBetaFiDn = sngBetaFiDnAlphaUp + (sngBetaFiDnAlphaDn - sngBetaFiDnAlphaUp) * (sngAlpha - AlphaUP) / (AlphaDn - AlphaUP)
        sngBeta = sngBetaFiUp + (sngBetaFiDn - sngBetaFiUp) * (fi - fiUP) / (fiDn - fiUP)

        lblNs.Text = "Ns = " & Math.Round(Ns, 2) & " (see ref.)"
        ' The label shows "?" when the chart had no rows; DoPrint later splits this text at "~".
        lblBeta.Text = "b ~ " & IIf(sngBeta = -2, "?", Math.Round(sngBeta, 1))
        ' At 90 degrees the tangent has no useful value, so a vertical cut is named instead; e.g.
        ' beta = 45 prints 1V : 1H.
        If sngBeta = 90 Then
            lblVH.Text = "Vertical!"
        Else
            lblVH.Text = Math.Round(Math.Tan(sngBeta * Math.PI / 180), 1) & "V : 1H"
        End If
        DrawMAP()
        Me.Cursor = Cursors.Default
    End Sub


    Private Function getBeta(Ns As Single, fi As Single, Alpha As Single) As Single
        ' Alpha is held to phi here as well; e.g. a phi bound of 30 with an alpha bound of 35
        ' reads the alpha = 30 row.
        If Alpha > fi Then Alpha = fi
        Dim Beta As Single
        Dim iRange As Integer
        Dim rsBeta As OleDbDataReader
        ' As the formula below reads them, fields from 3 on hold Ns values for slope angles of 90,
        ' 85, 80 degrees and so on, and -1 ends a row's data.
        rsBeta = DB_GetRecords("SELECT * FROM SlopeNs WHERE fi=" & fi & " AND alpha=" & Alpha)
        ' No row gives -2, which DoCalculate and DrawMAP treat as no answer.
        If Not rsBeta.Read() Then
            Beta = -2
            rsBeta.Close()
            Peysanj4_CNN.Close()
        Else
            ' Column iRange is taken as the largest Ns checked for this phi; e.g. phi = 30 gives
            ' 60 / 5 + 2 = 14, and the cap keeps it at 18 for small phi.
            iRange = (90 - fi) / 5 + 2
            If iRange > 18 Then iRange = 18 'maximum

            ' Below the first column's Ns even a vertical face is given, so beta is 90.
            If Ns < Val(rsBeta(3)) Then  'less than minimal Ns
                Beta = 90
                ' NOTE> Shouldn(t be verticall cutting is never safe!? 
                rsBeta.Close()
                Peysanj4_CNN.Close()
            ElseIf Ns > rsBeta(iRange) Then 'more than maximum Ns
                Beta = fi
                rsBeta.Close()
                Peysanj4_CNN.Close()
            Else 'interpolate
                Try
                    ' Walks adjacent column pairs until one brackets Ns; e.g. columns 4 and 5
                    ' holding 6 and 8 with Ns = 7 give 90 - 5 - 0.5 * 5 = 82.5.
                    For iRange = 3 To rsBeta.FieldCount - 2
                        ' -1 in the next column means no more data, so beta is phi.
                        If rsBeta(iRange + 1) = -1 Then
                            Beta = fi
                            Exit For
                        ElseIf rsBeta(iRange) <= Ns And rsBeta(iRange + 1) >= Ns Then
                            Beta = 90 - ((iRange - 3) * 5) - (((Ns - rsBeta(iRange)) / (rsBeta(iRange + 1) - rsBeta(iRange))) * 5)
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' -1000 flags a failed read, and DoCalculate then stops.
                    Beta = -1000
                    MsgBox(ex.Message & vbCrLf & "fi=" & fi & vbCrLf & "alpha=" & Alpha)
                Finally
                    ' Every path of this method closes the reader and the shared connection before
                    ' returning.
                    rsBeta.Close()
                    Peysanj4_CNN.Close()
                End Try
            End If
        End If
        Return Beta
    End Function

    Private Sub picMAPslope_Paint(sender As Object, e As PaintEventArgs) Handles picMAPslope.Paint
        ' Drawing onto the paint Graphics keeps the sketch through repaints.
        DrawMAP(e.Graphics)
    End Sub

    Private Sub DrawMAP(Optional e As Graphics = Nothing)
        Dim sngSlopeHight, SlopeLen, H, W As Single
        Dim Pic_X0, Pic_Y0 As Integer
        Dim graSlope As Drawing2D.GraphicsPath
        With picMAPslope
            ' Without a Graphics from Paint or from the report, the method draws straight onto the
            ' picture box, through a Graphics it disposes afterwards.
            If e Is Nothing Then
                Using g As Graphics = .CreateGraphics()
                    DrawMAP(g)
                End Using
                Exit Sub
            End If
            ' The 100 pixels leave a 50-pixel margin on each side; e.g. a 400 by 300 box gives W =
            ' 300 and H = 200, and at beta = 45 the slope is 200 high and 200 long, since 300
            ' exceeds 200.
            H = .Height - 100
            W = .Width - 100

            ' The slope spans the full width where its height then fits. Otherwise it spans the full
            ' height, so it stays inside the 50-pixel margins.
            If W * Math.Tan(sngBeta * Math.PI / 180) <= H Then
                SlopeLen = W
                sngSlopeHight = SlopeLen * Math.Tan(sngBeta * Math.PI / 180)
            Else
                sngSlopeHight = H
                SlopeLen = sngSlopeHight / Math.Tan(sngBeta * Math.PI / 180)
            End If

            graSlope = New Drawing2D.GraphicsPath
            ' The drawing below reads the path by index: 0 left ground, 1 toe at x = 50, 2 crest,
            ' 3 backslope end at the right edge.
            graSlope.AddLine(0, .Height - 50, 50, .Height - 50)
            graSlope.AddLine(50, .Height - 50, SlopeLen + 50, .Height - 50 - sngSlopeHight)
            ' The backslope rises at alpha over the remaining width, so its right end is higher by
            ' that width times tan(alpha); a smaller Y is higher on screen.
            Dim sngHeigntLine1 As Single = graSlope.PathPoints(2).Y - (.Width - SlopeLen - 50) * Math.Tan(sngAlpha * Math.PI / 180)
            graSlope.AddLine(SlopeLen + 50, (.Height - 50) - sngSlopeHight, .Width, sngHeigntLine1)
            ' These closing lines run down the right edge and along the bottom so the Region
            ' covers the soil body.
            graSlope.AddLine(.Width, (.Height - 50) - sngSlopeHight, .Width, .Height)
            graSlope.AddLine(.Width, .Height, 0, .Height)

            Dim sloRegion As Region = New Region(graSlope)
            ' Clearing comes before the -2 test, so a case with no answer leaves a blank picture.
            e.Clear(Color.White)

            If sngBeta = -2 Then
                Exit Sub
            End If

            e.FillRegion(Brushes.Khaki, sloRegion)

            ' Draw the original segments
            e.DrawLine(Pens.DarkGray, graSlope.PathPoints(0).X, graSlope.PathPoints(0).Y, graSlope.PathPoints(1).X, graSlope.PathPoints(1).Y)
            e.DrawLine(Pens.DarkGray, graSlope.PathPoints(1).X, graSlope.PathPoints(1).Y, graSlope.PathPoints(2).X, graSlope.PathPoints(2).Y)
            e.DrawLine(Pens.DarkGray, graSlope.PathPoints(2).X, graSlope.PathPoints(2).Y, graSlope.PathPoints(3).X, graSlope.PathPoints(3).Y)


            ' In the Symbol font, "b" and "a" show as the Greek letters beta and alpha.
            e.DrawString(IIf(sngBeta = 35, "b<", "b=") & Math.Round(sngBeta, 1), fntSymbol, Brushes.Green, graSlope.PathPoints(1).X + 15, graSlope.PathPoints(1).Y - 15)
            e.DrawString("a=" & Math.Round(sngAlpha, 1), fntSymbol, Brushes.Green, graSlope.PathPoints(2).X + 5, graSlope.PathPoints(2).Y)
            ' A height dimension at x = 25, midway between points 0 and 1, runs from toe level to
            ' crest level, with short slashes as end ticks.
            e.DrawLine(Pens.Blue, (graSlope.PathPoints(0).X + graSlope.PathPoints(1).X) / 2, graSlope.PathPoints(1).Y, (graSlope.PathPoints(0).X + graSlope.PathPoints(1).X) / 2, graSlope.PathPoints(2).Y)
            e.DrawLine(Pens.Blue, (graSlope.PathPoints(0).X + graSlope.PathPoints(1).X) / 2 - 4, graSlope.PathPoints(1).Y + 4, (graSlope.PathPoints(0).X + graSlope.PathPoints(1).X) / 2 + 4, graSlope.PathPoints(1).Y - 4)
            e.DrawLine(Pens.Blue, (graSlope.PathPoints(0).X + graSlope.PathPoints(1).X) / 2 - 4, graSlope.PathPoints(2).Y + 4, (graSlope.PathPoints(0).X + graSlope.PathPoints(1).X) / 2 + 4, graSlope.PathPoints(2).Y - 4)
            e.DrawString("H=" & Math.Round(Val(txtSlopeH.Text), 2) & " " & getUnitStr_Length(), fntVerdana, Brushes.Blue, (graSlope.PathPoints(0).X + graSlope.PathPoints(1).X) / 2, (graSlope.PathPoints(1).Y + graSlope.PathPoints(2).Y) / 2 - 10, New Drawing.StringFormat(StringFormatFlags.DirectionVertical))
            ' A vertical face has no horizontal run, so the width dimension is drawn only below
            ' 90; W = H / tan(beta) in the user's length unit, e.g. H = 10 at 45 degrees gives 10.
            If sngBeta < 90 Then
                e.DrawLine(Pens.Blue, graSlope.PathPoints(1).X, graSlope.PathPoints(1).Y + 20, graSlope.PathPoints(2).X, graSlope.PathPoints(1).Y + 20)
                e.DrawLine(Pens.Blue, graSlope.PathPoints(1).X - 3, graSlope.PathPoints(1).Y + 23, graSlope.PathPoints(1).X + 3, graSlope.PathPoints(1).Y + 17)
                e.DrawLine(Pens.Blue, graSlope.PathPoints(2).X - 3, graSlope.PathPoints(1).Y + 23, graSlope.PathPoints(2).X + 3, graSlope.PathPoints(1).Y + 17)
                e.DrawString(IIf(sngBeta = 35, "W>", "W=") & Math.Round(Val(txtSlopeH.Text) / Math.Tan(sngBeta * Math.PI / 180), 2) & " " & getUnitStr_Length, fntVerdana, Brushes.Blue, (graSlope.PathPoints(1).X + graSlope.PathPoints(2).X) / 2 - 20, graSlope.PathPoints(0).Y + 24)
            End If
        End With
    End Sub

    Private Sub btnCalculate_Click(sender As System.Object, e As System.EventArgs) Handles btnCalculate.Click
        DoCalculate()
    End Sub

    Public Sub DoPrint()
        Me.Cursor = Cursors.WaitCursor
        Dim rndText As RenderText
        Dim rndTable As RenderTable
        Dim rndImage As RenderImage
        Dim rndGrahic As RenderGraphics
        Dim rndPageBreak As RenderPageBreak
        With frmPreview.c1PrnDoc
            Call frmPreview.InitPrintDoc("Simplified Slope Analysis Report" & vbCrLf & _
                                         "(approximate linear interpolation)", thisProject)

            rndTable = New RenderTable(8, 2)
            rndTable.BreakBefore = BreakEnum.Page
            rndTable.Rows(0)(0).Text = ".:. Soil parameters :"
            rndTable.Rows(0)(0).Style.FontUnderline = True
            rndTable.Rows(0)(0).Style.FontBold = True
            rndTable.Rows(1)(0).Text = "Phi (deg.) = " & txtSoilFi.Text
            rndTable.Rows(1)(1).Text = "Backslope Alpha (deg.) = " & txtBackslopeAlpha.Text
            rndTable.Rows(2)(0).Text = lblSoilDensity.Text & txtSoilDensity.Text & " " & getUnitStr_UnitWeight()
            rndTable.Rows(2)(1).Text = lblSoilCoh.Text & txtSoilCoh.Text & " " & getUnitStr_Stress(False)
            rndTable.Rows(3)(0).Text = lblSlopeHeigth.Text & txtSlopeH.Text & " " & getUnitStr_Length()
            rndTable.Rows(3)(1).Text = lblNs.Text
            rndTable.Rows(4)(0).Text = " "
            ' Reads beta back from lblBeta's "b ~ value" text, so this needs a prior DoCalculate
            ' that got past the chart reads.
            rndTable.Rows(5)(0).Text = "Slope Angle beta (deg.) = " & lblBeta.Text.Split("~")(1).Trim & " ~ " & lblVH.Text
            rndTable.Rows(5)(0).Style.FontBold = True
            .Body.Children.Add(rndTable)

            rndGrahic = New RenderGraphics
            ' The same sketch as on screen, drawn onto the report's graphics from sngBeta and
            ' sngAlpha.
            Call DrawMAP(rndGrahic.Graphics)
            rndGrahic.BreakAfter = BreakEnum.Line
            rndGrahic.X = 6 : rndGrahic.Y = 17
            rndGrahic.Width = 8 : rndGrahic.Height = 8
            .Body.Children.Add(rndGrahic)

            rndImage = New RenderImage(My.Resources.Resources.SlopeFigure)
            rndImage.BreakAfter = BreakEnum.Line
            rndImage.X = 6 : rndImage.Y = 8.5
            rndImage.Width = 8
            .Body.Children.Add(rndImage)

            Dim rndRefText As New RenderText(vbCrLf & "Based on limit equilibrium analysis solution; Fang handbook, page 396")
            .Body.Children.Add(rndRefText)
            ' Errors during generation are passed over, and the preview is still shown.
            On Error Resume Next
            .Generate()
        End With
        Me.Cursor = Cursors.Default
        frmPreview.Show()
    End Sub


    Private Sub ThisFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No keeps the form open.
        If MsgBox(getResourceString("close_form"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmSlope_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ShowPeysanjHelp(Me, "20")
    End Sub


    Private Sub UpdateFormCaption()
        On Error Resume Next
        ' Keeps the caption up to the first colon and appends the job title, so repeated calls
        ' don't pile titles up; any error leaves the caption as it was.
        Text = Text.Split(":")(0) & " :: " & thisProject.JobTitle
    End Sub
End Class
