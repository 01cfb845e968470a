' Computes and plots how stress changes with depth, either the vertical stress increase below a
' rectangular footing or the lateral pressure on a retaining wall from a line or strip surcharge
' plus Rankine active pressure. The public flag blnIsFootingStress picks the mode and must be set
' before Load, which shows the matching input group and prepares the chart. DoCalculate validates
' the inputs, rebuilds the details grid header and clears the chart, then steps down the depth,
' filling chart series and grid rows together. DoPrint and DoExport later read that chart, the
' grid and strNotes, so they reflect the most recent calculation.
Imports C1.Win.C1Chart
Imports System.ComponentModel
Public Class frmDeltaP
    ''' <summary>
    ''' Text printed under the results. It starts with "{", and DoPrint blanks any notes that start
    ''' that way, so only the strip-load summary written by DoCalculate gets printed.
    ''' </summary>
    Public strNotes As String = "{no notes}"
    ''' <summary>
    ''' A grid that is built in code and never placed on the form; it holds one row per depth step
    ''' for the printed report.
    ''' </summary>
    Public dgDetails As New C1.Win.C1FlexGrid.C1FlexGrid
    Private thisProject As New NovoTools.Project(False)                     'a project object
    ''' <summary>
    ''' Starts True so that events raised while Load sets up controls (such as
    ''' cmbMethods.SelectedIndex) reach DoCalculate and return at once.
    ''' </summary>
    Public blnIsloading As Boolean = True
    ''' <summary>
    ''' Read in Load, ClearChart, DoCalculate, DoPrint and the help handler, so changing it after
    ''' Load leaves the visible inputs and the calculation out of step.
    ''' </summary>
    Public blnIsFootingStress As Boolean            '-- if false, is wall pressure 

    ''' <summary>
    ''' Turns on the main form's commands this form supports; Delete, Save and Copy stay off because
    ''' this form has no handler for them.
    ''' </summary>
    Private Sub frmDeltaP_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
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

    Private Sub frmDeltaP_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Returns early when another MDI child has already become active, so that child's
        ' Activated settings are not overwritten; the buttons are cleared only when no child, or
        ' this one, is still active.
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
    ''' <summary>
    ''' Refreshes unit labels for the current unit system. In linear mode the wall surcharge is a
    ''' force per length; in strip mode it is a stress.
    ''' </summary>
    Private Sub refreshUnits()
        uL1.Text = getUnitStr_Length()
        uL2.Text = getUnitStr_Length()
        uL3.Text = getUnitStr_Length()
        uL4.Text = getUnitStr_Length()
        uL5.Text = getUnitStr_Length()
        uS2.Text = getUnitStr_Stress(False)
        Label6.Text = getUnitStr_UnitWeight()

        txtGamma.Enabled = True
        txtFi.Enabled = True
        If optWallLinear.Checked Then
            imgWall.Image = My.Resources.linear
            uSL1.Text = getUnitStr_Force() & "/" & getUnitStr_Length()
        Else
            imgWall.Image = My.Resources.strip
            uSL1.Text = getUnitStr_Stress(False)
        End If
        ' Stretches the sketch to fill its group box below its top edge, with small margins.
        imgWall.SizeMode = PictureBoxSizeMode.StretchImage
        imgWall.Width = grpWall.Width - 15
        imgWall.Height = grpWall.Height - imgWall.Top - 5
    End Sub

    Private Sub frmDeltaP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnIsloading = True
        Me.Cursor = Cursors.WaitCursor

        ' Raises SelectedIndexChanged, which calls DoCalculate; that call returns at once because
        ' blnIsloading is still True.
        cmbMethods.SelectedIndex = 0
        ' Both input groups share one position, and only the group for the current mode is shown.
        grpFooting.Location = grpWall.Location
        grpFooting.Visible = blnIsFootingStress
        grpWall.Visible = Not blnIsFootingStress
        With c1chartDP.ChartGroups(0)
            .ChartData(0).X.Clear()
            .ChartData(0).Y.Clear()
            .ChartData(1).X.Clear()
            .ChartData(1).Y.Clear()
            .ChartData(2).X.Clear()
            .ChartData(2).Y.Clear()
            c1chartDP.ChartArea.AxisX.Text = "Stress (" & getUnitStr_Stress(False) & ")"
            c1chartDP.ChartArea.AxisY.Text = getResourceString("depth") & " (" & getUnitStr_Length() & ")"
        End With

        ' ClearChart must run after the series are set up, because in footing mode it deletes
        ' series 1 and 2 for good.
        SetChartAppearance(c1chartDP)
        ClearChart()
        refreshUnits()

        ' The project's job title filled in here is needed later, because ValidateData rejects a
        ' calculation while it is empty.
        getProjectInfoFromPublic(thisProject)
        UpdateFormCaption()
        Me.Cursor = Cursors.Default
        blnIsloading = False
    End Sub

    Private Sub ClearChart()
        With c1chartDP
            ' Empties every series, keeping the series themselves and their styling.
            For intIndex As Byte = 0 To .ChartGroups(0).ChartData.SeriesList.Count - 1
                .ChartGroups(0).ChartData(intIndex).X.Clear()
                .ChartGroups(0).ChartData(intIndex).Y.Clear()
            Next
            ' Reduces the chart to one series in footing mode. Series are removed from the highest
            ' index down so the second RemoveAt still finds index 1. The count test stops this
            ' from running again after the first time.
            If blnIsFootingStress And .ChartGroups(0).ChartData.SeriesList.Count > 1 Then
                .ChartGroups(0).ChartData.SeriesList(0).Label = "Stress Increase"
                .ChartGroups(0).ChartData.SeriesList.RemoveAt(2)
                .ChartGroups(0).ChartData.SeriesList.RemoveAt(1)
            End If
            .Legend.Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Each depth z adds one point to series 0 and one grid row. Footing mode plots the stress
    ''' increase from DeltaP in series 0. Wall mode plots the surcharge pressure in series 1, the
    ''' Rankine pressure in series 2 and their sum in series 0.
    ''' </summary>
    Public Sub DoCalculate()
        Dim sngDepth As Single              '-- depth of calculation, convert to length unit
        Dim sngDelta As Single

        Dim sngZ As Single

        Dim sngStep As Single
        Dim strProcess As String
        ' Returns silently during loading, and shows a message and returns when the inputs fail
        ' validation.
        If blnIsloading Then Exit Sub
        If ValidateData() = False Then Exit Sub

        If blnIsFootingStress Then      '-- footing pressures
            MakeupDetailsGrid_Footing()
        Else
            MakeupDetailsGrid_Wall()
        End If
        Me.Cursor = Cursors.WaitCursor
        ClearChart()

        With c1chartDP
            Dim udttFoundation As Foundation   '-- foundation information

            ' Inputs are converted with ConvTo_cm and ConvTo_kgcm2 for the calculation, and
            ' results are converted back with ConvCm_To and ConvKgcm2_To for display.
            udttFoundation.B = ConvTo_cm(Val(txtB.Text))
            udttFoundation.L = ConvTo_cm(Val(txtL.Text))
            udttFoundation.Stress = ConvTo_kgcm2(Val(txtQ.Text))
            ' Footing mode plots down to five footing widths; wall mode plots down to the wall
            ' height. Example: B = 200 cm gives a depth of 1000 cm and a step of 50 cm.
            sngDepth = IIf(blnIsFootingStress, 5 * udttFoundation.B, ConvTo_cm(Val(txtWallH.Text)))
            If sngDepth = 0 Then Exit Sub

            ' The step is one twentieth of the depth, starting at z = 0.
            sngStep = sngDepth / 20
            For sngZ = 0 To sngDepth Step sngStep
                .ChartGroups(0).ChartData(0).Y.Add(ConvCm_To(sngZ))
                With dgDetails
                    .Rows.Count = .Rows.Count + 1
                    .SetData(.Rows.Count - 1, 0, Math.Round(ConvCm_To(sngZ), 2))
                End With

                If blnIsFootingStress Then
                    .Legend.Visible = False
                    ' The method number passed is the combo index plus one. strProcess receives
                    ' the working text that goes in the grid's Notes column.
                    sngDelta = DeltaP(udttFoundation, cmbMethods.SelectedIndex + 1, sngZ, strProcess)
                    .ChartGroups(0).ChartData(0).X.Add(ConvKgcm2_To(sngDelta, False))
                    With dgDetails
                        '-- print info here
                        .SetData(.Rows.Count - 1, 1, strProcess)
                        .SetData(.Rows.Count - 1, 2, Math.Round(ConvKgcm2_To(sngDelta, False), 2))
                    End With
                Else            '-- walls pressure
                    Dim sngPagh As Single               '-- Rankin active pressure

                    .Legend.Visible = True
                    If optWallLinear.Checked Then       '-- linear
                        ' Line load: the first ratio is X/H in user units and the second is z/H in
                        ' cm. The surcharge force is divided by 30.48 (Imperial) or 100, the
                        ' centimetres in a foot or a metre, to get it per cm of wall.
                        sngDelta = DeltaPWall(1, ConvTo_cm(Val(txtWallH.Text)), Val(txtX.Text) / Val(txtWallH.Text), sngZ / ConvTo_cm(Val(txtWallH.Text)), ConvTo_kgf(Val(txtWallQ.Text)) / IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 30.48, 100), 0, strProcess)
                    Else
                        ' Strip load: distances, depth and surcharge are all passed in cm and
                        ' kg/cm² units.
                        sngDelta = DeltaPWall(2, ConvTo_cm(Val(txtWallH.Text)), ConvTo_cm(Val(txtX.Text)), sngZ, ConvTo_kgcm2(Val(txtWallQ.Text)), ConvTo_cm(Val(txtWallB.Text)), strProcess)
                    End If
                    ' Rankine active pressure Ka·γ·z, with Ka = tan²(45° − φ/2). Example: φ = 30°
                    ' gives Ka = tan²(30°) ≈ 0.333.
                    sngPagh = Math.Tan(Math.PI / 4 - Val(txtFi.Text) * Math.PI / 180 / 2) ^ 2 * sngZ * ConvTo_kgcm3(Val(txtGamma.Text))
                    .ChartGroups(0).ChartData(1).X.Add(ConvKgcm2_To(sngDelta, False))
                    .ChartGroups(0).ChartData(2).X.Add(ConvKgcm2_To(sngPagh, False))
                    .ChartGroups(0).ChartData(1).Y.Add(ConvCm_To(sngZ))
                    .ChartGroups(0).ChartData(2).Y.Add(ConvCm_To(sngZ))

                    ' Series 0 carries the total lateral pressure, the sum of the surcharge and
                    ' Rankine values added to series 1 and 2 just above.
                    .ChartGroups(0).ChartData(0).X.Add(ConvKgcm2_To(sngDelta + sngPagh, False))
                    With dgDetails
                        .SetData(.Rows.Count - 1, 1, strProcess)
                        .SetData(.Rows.Count - 1, 2, Math.Round(ConvKgcm2_To(sngPagh, False), 3))
                        .SetData(.Rows.Count - 1, 3, Math.Round(ConvKgcm2_To(sngDelta, False), 3))
                        .SetData(.Rows.Count - 1, 4, Math.Round(ConvKgcm2_To(sngPagh + sngDelta, False), 3))
                    End With

                End If
            Next
            '-- add resultant load of spread load
            If Not blnIsFootingStress And optWallSpread.Checked Then
                ' After the loop, strip mode also gets its resultant surcharge force and the
                ' height at which it acts, worked in degrees and metres. These are written to
                ' strNotes rather than plotted.
                Dim sngTheta1 As Single         '-- in deg
                Dim sngTheta2 As Single
                Dim sngQ As Single              '-- converted surcharge
                Dim sngx1 As Single             '-- converted to m
                Dim sngB As Single              '-- converted to m
                Dim sngZ0 As Single
                Dim sngPs As Single
                Dim MT1 As Single               '-- A1*m^2
                Dim MT2 As Single               '-- A2*m^2
                Dim NT As Single                '-- A3*n
                Dim sngH As Single              '-- wall height

                ' Example: X = 2, H = 4, B = 2 gives θ1 = atan(0.5) ≈ 26.57° and θ2 = atan(1) =
                ' 45°.
                sngTheta1 = Math.Atan(Val(txtX.Text) / Val(txtWallH.Text)) * 180 / Math.PI
                sngTheta2 = Math.Atan((Val(txtX.Text) + Val(txtWallB.Text)) / Val(txtWallH.Text)) * 180 / Math.PI
                ' Multiplying by 10000 (the square centimetres in a square metre) turns the
                ' per-cm² value into a per-m² surcharge to match the lengths in metres.
                sngQ = ConvTo_kgcm2(Val(txtWallQ.Text)) * 10000
                ' Imperial lengths are multiplied by 0.3048 to turn feet into metres.
                sngH = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, Val(txtWallH.Text) * 0.3048, Val(txtWallH.Text))
                sngx1 = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, Val(txtX.Text) * 0.3048, Val(txtX.Text))
                sngB = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, Val(txtWallB.Text) * 0.3048, Val(txtWallB.Text))

                ' Ps = q·H·(θ2 − θ1)/90. With the example angles it comes to q·4·18.43/90 ≈
                ' 0.82·q.
                sngPs = sngQ * sngH * (sngTheta2 - sngTheta1) / 90
                MT1 = (sngx1 + sngB) ^ 2 * (90 - sngTheta2)
                MT2 = (sngx1) ^ 2 * (90 - sngTheta1)
                NT = sngH ^ 2 * (sngTheta2 - sngTheta1) - (MT1 - MT2) + 57.3 * sngB * sngH
                ' Zs is measured up from the base of the wall. It is multiplied by 100 below to
                ' give centimetres before ConvCm_To.
                sngZ0 = sngH - NT / (2 * sngH * (sngTheta2 - sngTheta1))

                strNotes = "Total lateral load behind the wall due to surcharge (without Rankin effect)" & vbCrLf
                strNotes &= "theta1 = " & Math.Round(sngTheta1, 1) & " deg." & vbTab & vbTab & "theta2 = " & Math.Round(sngTheta2, 1) & " deg." & vbCrLf
                ' The force per metre is multiplied by 0.3048 in Imperial to give it per foot of
                ' wall.
                strNotes &= "Ps = " & Math.Round(ConvKgf_To(sngPs) * IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 0.3048, 1), 1) & " " & getUnitStr_Force() & " (per linear " & getUnitStr_Length() & " of the wall)" & vbCrLf
                strNotes &= "@ Zs = " & Math.Round(ConvCm_To(sngZ0 * 100), 2) & " " & getUnitStr_Length() & " (from the bottom of the wall)"
            End If
        End With

        Me.Cursor = Cursors.Default
        SetChartAppearance(c1chartDP)
        c1chartDP.Visible = True

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        DoCalculate()
    End Sub

    Private Sub cmbMethods_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMethods.SelectedIndexChanged
        DoCalculate()
    End Sub

    ''' <summary>
    ''' Checks the inputs in order and stops at the first failure. Val reads blank or non-numeric
    ''' text as 0, so such fields fail the "&lt;= 0" tests.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = True

        ' A missing job title opens the job editor, but the result is still False, so the user has
        ' to calculate again afterwards.
        If thisProject.JobTitle = "" Then
            MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical)
            DoEditJobInfo()
            ValidateData = False
            Exit Function
        End If


        If blnIsFootingStress Then
            If Val(txtB.Text) <= 0 Or Val(txtL.Text) <= 0 Then
                MsgBox(getResourceString("footing_info"), MsgBoxStyle.Critical)
                ValidateData = False
                Exit Function
            End If
            If Val(txtQ.Text) <= 0 Then
                MsgBox(getResourceString("stress_info"), MsgBoxStyle.Critical)
                ValidateData = False
                Exit Function
            End If

        Else
            ' Wall height must be positive because DoCalculate divides by it.
            If Val(txtWallH.Text) <= 0 Or Val(txtWallQ.Text) <= 0 Then
                MsgBox(getResourceString("retwall_info"), MsgBoxStyle.Critical)
                ValidateData = False
                Exit Function
            End If
            If Val(txtFi.Text) <= 0 Then
                MsgBox(getResourceString("retwall_info"), MsgBoxStyle.Critical)
                txtFi.Focus()
                ValidateData = False
                Exit Function
            End If
            If Val(txtGamma.Text) <= 0 Then
                MsgBox(getResourceString("retwall_info"), MsgBoxStyle.Critical)
                txtGamma.Focus()
                ValidateData = False
                Exit Function
            End If
        End If
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub cmbDisplay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoCalculate()
    End Sub

    ''' <summary>
    ''' Builds a print document in frmPreview: an input table, a formula image in wall mode, the
    ''' notes, the details grid and a chart image. Each item is added to the body in that order.
    ''' </summary>
    Public Sub DoPrint()
        Dim textParagraph As New C1.C1Preview.RenderText("")
        Dim tableParams As New C1.C1Preview.RenderTable(3, 2)
        Dim rImg As New C1.C1Preview.RenderImage
        Dim mdoc As C1.C1Preview.C1PrintDocument = frmPreview.c1PrnDoc
        If blnIsFootingStress Then
            frmPreview.InitPrintDoc("Stress Distribution Below Footing", thisProject)
        Else
            frmPreview.InitPrintDoc("Lateral Stress Distribution Analysis", thisProject)
        End If

        If blnIsFootingStress Then
            ' Length and stress units come from the on-screen unit labels, so the report matches
            ' what the user saw.
            tableParams.Rows(0).Item(0).Text = "B = " & txtB.Text & " " & uL1.Text
            tableParams.Rows(0).Item(1).Text = "L = " & txtL.Text & " " & uL1.Text
            tableParams.Rows(1).Item(0).Text = "Q = " & txtQ.Text & " " & uS2.Text
            tableParams.Rows(1).Item(1).Text = "Calculation method : " & cmbMethods.Text
            tableParams.BreakAfter = C1.C1Preview.BreakEnum.Column

        Else
            tableParams.Rows(0).Item(0).Text = "Wall height = " & txtWallH.Text & " " & uL1.Text
            tableParams.Rows(0).Item(1).Text = "X = " & txtX.Text & " " & uL1.Text
            tableParams.Rows(1).Item(0).Text = "Q = " & txtWallQ.Text & " " & uSL1.Text
            ' In strip mode the strip width is printed next to the load type.
            tableParams.Rows(1).Item(1).Text = IIf(optWallLinear.Checked, optWallLinear.Text, optWallSpread.Text & " : B=" & txtWallB.Text & " " & uL3.Text)
            tableParams.Rows(2).Item(0).Text = "Friction Angle = " & txtFi.Text & " deg" & vbCrLf & "Note: Rankin active pressure is added"
            tableParams.Rows(2).Item(1).Text = "Soil unit weight = " & txtGamma.Text & " " & getUnitStr_UnitWeight()
            tableParams.BreakAfter = C1.C1Preview.BreakEnum.Page
            ' The formula image is added before the table, so it is printed first in wall mode.
            rImg.Image = IIf(optWallLinear.Checked, My.Resources.linear_formula, My.Resources.strip_formula)
            rImg.X = 4
            rImg.Y = 8
            rImg.Width = 13
            rImg.BreakBefore = C1.C1Preview.BreakEnum.Page
            mdoc.Body.Children.Add(rImg)

        End If
        tableParams.BreakBefore = C1.C1Preview.BreakEnum.Page
        mdoc.Body.Children.Add(tableParams)
        '-- add in the notes
        textParagraph = New C1.C1Preview.RenderText(strNotes)
        ' Wall notes are written only for a strip load; otherwise, and for a footing, the
        ' placeholder is blanked before printing.
        If strNotes.StartsWith("{") Then
            textParagraph.Text = ""
        End If
        ' The reference line is always added, even when the notes were blanked above.
        With textParagraph
            .Text &= vbCrLf & ".:. Please visit www.ejge.com/iGEM/Articles/FactorOf2/FactorOf2.htm for a discussion on this formula"
        End With

        textParagraph.BreakBefore = C1.C1Preview.BreakEnum.Page
        textParagraph.BreakAfter = C1.C1Preview.BreakEnum.Column
        textParagraph.Style.Font = New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Pixel)
        mdoc.Body.Children.Add(textParagraph)

        '-- add in details
        tableParams = CreatTableFromFlexgrid(dgDetails, 2, 5.5, 17)
        tableParams.BreakAfter = C1.C1Preview.BreakEnum.Page
        mdoc.Body.Children.Add(tableParams)

        ' The chart is captured as an image at the time of printing, so it shows the most recent
        ' calculation.
        Dim rImageGr As New C1.C1Preview.RenderImage(myProject.GenerateImageFromChart(c1chartDP, 1.5, False))
        rImageGr.BreakBefore = C1.C1Preview.BreakEnum.Page
        rImageGr.BreakAfter = C1.C1Preview.BreakEnum.Column
        rImageGr.X = 2.3
        rImageGr.Y = 3.3
        mdoc.Body.Children.Add(rImageGr)

        ' Any error from here on is skipped and the preview is still shown.
        On Error Resume Next
        mdoc.Generate()
        mdoc = Nothing
        frmPreview.Show()
    End Sub

    Private Sub c1chartDP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c1chartDP.MouseUp
        ShowChartTool(c1chartDP)
    End Sub

    ''' <summary>
    ''' Returns the lateral pressure at one depth. Type 1 is a line load, where sngPar1 and sngPar2
    ''' are the ratios X/H and z/H. Type 2 is a strip of width sngB, where sngPar1 is the distance X
    ''' and sngPar2 is the depth z. The working values are written to ProcessText.
    ''' </summary>
    Private Function DeltaPWall(ByVal intLoadType As Integer, ByVal sngH As Single, ByVal sngPar1 As Single, ByVal sngPar2 As Single, ByVal sngQ As Single, Optional ByVal sngB As Single = 0, Optional ByRef ProcessText As String = "") As Single
        If intLoadType = 1 Then
            ' The formula changes at a = 0.4; the other branch uses 0.16, which is 0.4 squared.
            ' Example: X/H = 0.25 takes the second branch.
            If sngPar1 > 2 / 5 Then
                DeltaPWall = 4 * sngQ / Math.PI / sngH * (sngPar1 ^ 2) * sngPar2 / (sngPar1 ^ 2 + sngPar2 ^ 2) ^ 2
            Else
                DeltaPWall = 0.203 * sngQ * sngPar2 / (sngH * (0.16 + sngPar2 ^ 2) ^ 2)
            End If
            ' a and b are the ratios X/H and z/H, so they are shown as they are.
            ProcessText = "a=" & Math.Round(sngPar1, 2) & vbCrLf & "b=" & Math.Round(sngPar2, 2)

        Else
            Dim sngAlpha As Single
            Dim sngBeta As Single
            ' α runs to the strip centre and β is the angle the strip subtends at depth z. At z =
            ' 0 with X > 0 both arctangents tend to π/2, so β = 0 and the pressure is zero; with
            ' X = 0, Atan2 gives the limit down the wall (β = π/2) instead of 0/0.
            sngAlpha = Math.Atan2(sngPar1 + sngB / 2, sngPar2)
            sngBeta = Math.Atan2(sngPar1 + sngB, sngPar2) - Math.Atan2(sngPar1, sngPar2)
            ' Strip-load pressure 2q(β − sinβ·cos2α)/π, with the angles in radians.
            DeltaPWall = 2 * sngQ * (sngBeta - Math.Sin(sngBeta) * Math.Cos(2 * sngAlpha)) / Math.PI
            ProcessText = "alpha=" & Math.Round(sngAlpha * 180 / Math.PI, 2) & " deg." & vbCrLf & "beta=" & Math.Round(sngBeta * 180 / Math.PI, 2) & " deg."
        End If
        Return (DeltaPWall)

    End Function
   
    ''' <summary>
    ''' Handles both option buttons, so one switch can run it twice; the strip width inputs are
    ''' shown only in strip mode.
    ''' </summary>
    Private Sub optWall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWallSpread.CheckedChanged, optWallLinear.CheckedChanged
        txtWallB.Visible = Not optWallLinear.Checked
        lblWallB.Visible = Not optWallLinear.Checked
        uL3.Visible = Not optWallLinear.Checked
        refreshUnits()
    End Sub

    ''' <summary>
    ''' Converts the mouse position to chart data coordinates and shows the series label with the
    ''' rounded X and Y values. sender is used late-bound, and any error leaves the tooltip
    ''' unchanged.
    ''' </summary>
    Private Sub c1chartDP_ShowTooltip(ByVal sender As Object, ByVal e As C1.Win.C1Chart.ShowTooltipEventArgs) Handles c1chartDP.ShowTooltip
        On Error Resume Next
        Dim pt As Point = Me.c1chartDP.PointToClient(MousePosition)
        Dim dblX, dblY As Double
        If sender.Group.CoordToDataCoord(pt.X, pt.Y, dblX, dblY) Then
            e.TooltipText = sender.label & vbCrLf & _
                "X=" & Math.Round(dblX, 2) & vbCrLf & _
                "Y=" & Math.Round(dblY, 2)
        End If
    End Sub

    ''' <summary>
    ''' Asks the user to confirm and cancels the close on No.
    ''' </summary>
    Private Sub ThisFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MsgBox(getResourceString("close_form"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ShowCHMhelp(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        On Error Resume Next
        ' Opens a different help topic for each mode.
        ShowPeysanjHelp(Me, IIf(blnIsFootingStress, "60", "62"))
    End Sub

    Public Sub DoEditJobInfo()                          'edit the job info
        ' The third argument is True for any unit system other than Imperial. The caption is then
        ' refreshed to show any new job title.
        thisProject.EditProjectInfo(False, False, Units.CurrentUnitSystem <> enUnitSystems.Imperial, False, True)
        UpdateFormCaption()

    End Sub
    Private Sub UpdateFormCaption()
        On Error Resume Next
        ' Keeps the caption text before the first colon, so a new job title replaces the old one
        ' instead of being appended.
        Me.Text = Me.Text.Split(":"c)(0) & " :: " & thisProject.JobTitle
    End Sub

    ''' <summary>
    ''' Clears the project's export list first so only this form's chart is offered.
    ''' </summary>
    Public Sub DoExport()               'send out data to an excel sheet
        With thisProject.Export
            .Clear()                                               'clean up the export list
            .AddExportOption(c1chartDP, "Stress distribution chart", NovoTools.Project.enExportObject.Chart)    '-- send manually
            .ShowExportDialog(Me.BackColor, False)
        End With
    End Sub

    ''' <summary>
    ''' Resets strNotes and writes the three header cells in row 0. Data rows are appended later by
    ''' DoCalculate.
    ''' </summary>
    Private Sub MakeupDetailsGrid_Footing()

        With dgDetails
            strNotes = "{no notes}"
            .Cols.Count = 3
            .SetData(0, 0, getResourceString("depth") & " (" & getUnitStr_Length() & ")")
            .SetData(0, 1, "Notes")
            .SetData(0, 2, "delta P (" & getUnitStr_Stress(False) & ")")
            DecorateDetailsGrid(dgDetails)
        End With
    End Sub
    Private Sub MakeupDetailsGrid_Wall()

        With dgDetails
            ' Resets the notes, which strip mode rewrites after the loop. The five columns match
            ' the five values DoCalculate writes in wall mode.
            strNotes = "{no notes}"
            .Cols.Count = 5
            .SetData(0, 0, getResourceString("depth") & " (" & getUnitStr_Length() & ")")
            .SetData(0, 1, "Notes")
            .SetData(0, 2, "Rankin Active P (" & getUnitStr_Stress(False) & ")")
            .SetData(0, 3, "Surcharge P (" & getUnitStr_Stress(False) & ")")
            .SetData(0, 4, "Total Lateral P (" & getUnitStr_Stress(False) & ")")
            DecorateDetailsGrid(dgDetails)
        End With
    End Sub

End Class
