' Form that converts a plate-load test modulus (Ks30) into a foundation Ks for a B×L footing, and
' corrects an entered plate-load Ks through ModifyKs. Both calculations convert inputs into kg/cm³
' and metres for the formulas, and the first converts its result back to the user's unit system.
' The thisProject job info gates both calculations and feeds the caption and printed report.
' Activation and deactivation switch the main window's toolbar buttons to match this form.
' DoCalculate, DoPrint and DoEditJobInfo are the public entry points.
Imports C1.Win.C1Chart

Public Class frmKsTools

	Private thisProject As New NovoTools.Project(False)
	Public strNotes As String = "{no notes}"

	Private Sub frmKsTools_Activated(sender As Object, e As EventArgs) Handles Me.Activated
		' Only export, calculate, print, job info and exit are offered; delete, detail, save and
		' copy stay off for this form.
		With frmMain
			.grpActions.Enabled = True
			.tbCommands.Selected = True
			.btnDelete.Enabled = False
			.btnDetail.Enabled = False
			.btnExport.Enabled = True
			.btnSave.Enabled = False
			.btnCopy.Enabled = False
			.btnCalc.Enabled = True
			.btnPrint.Enabled = True
			.btnJobInfo.Enabled = True
			.btnExit.Enabled = True
		End With

	End Sub
	Private Sub frmKsTools_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
		' Leaves the toolbar alone when focus moves to another MDI child, so that child's own
		' Activated settings are not overwritten.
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
	Private Sub frmKsTools_Load(sender As Object, e As EventArgs) Handles Me.Load
		On Error Resume Next

		' Index 0 selects the first soil formula in btnCalc1_Click.
		cmbSoiltype.SelectedIndex = 0

		uL1.Text = getUnitStr_Length()
		uL2.Text = getUnitStr_Length()
		uW1.Text = getUnitStr_Ks()

		lblKsCalc.Text = "Plate Load Ks (" & getUnitStr_Ks() & "):"

		lblKs30.Text = "Ks30:"

		lblKsMod.Text = "Corrected Ks30="
		lblKs.Text = "Foundation Ks="

		lblB.Text = "B:"
		lblL.Text = "L:"

		' Seeds the chart series with five fixed (X, Y) points; any previous points are cleared
		' first.
		With c1chartKs
			.ChartGroups(0).ChartData(0).X.Clear()
			.ChartGroups(0).ChartData(0).Y.Clear()
			.ChartGroups(0).ChartData(0).X.Add(0)
			.ChartGroups(0).ChartData(0).Y.Add(0)
			.ChartGroups(0).ChartData(0).X.Add(3.5)
			.ChartGroups(0).ChartData(0).Y.Add(4)
			.ChartGroups(0).ChartData(0).X.Add(6.5)
			.ChartGroups(0).ChartData(0).Y.Add(8)
			.ChartGroups(0).ChartData(0).X.Add(8.75)
			.ChartGroups(0).ChartData(0).Y.Add(12)
			.ChartGroups(0).ChartData(0).X.Add(15.25)
			.ChartGroups(0).ChartData(0).Y.Add(25)
		End With

		SetChartAppearance(c1chartKs)
		getProjectInfoFromPublic(thisProject)
		UpdateFormCaption()
	End Sub

	Private Sub btnOK_Click(sender As Object, e As EventArgs)
		Me.Close()
	End Sub

	Private Function ValidateData1() As Boolean
		Dim isValid As Boolean = True

		' Checks run in order and only the first failure is reported. Val returns 0 for
		' non-numeric text, so blank or non-numeric sizes and moduli fail the "<= 0" tests.
		If thisProject.JobTitle = "" Then
			MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical)
			DoEditJobInfo()
			isValid = False

		ElseIf Val(txtB.Text) <= 0 Or Val(txtL.Text) <= 0 Then
			MsgBox(getResourceString("footingsize_invalid"), MsgBoxStyle.Critical)
			txtB.Select()
			isValid = False

		ElseIf Val(txtKs30.Text) <= 0 Then
			MsgBox(getResourceString("ks_invalid"), MsgBoxStyle.Critical)
			txtKs30.Select()
			isValid = False

		Else

		End If

		Return isValid
	End Function

	Private Function ValidateData2() As Boolean
		Dim isValid As Boolean = True

		If thisProject.JobTitle = "" Then
			MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical)
			DoEditJobInfo()
			isValid = False

		ElseIf Val(txtKs.Text) <= 0 Then
			MsgBox(getResourceString("ks_invalid"), MsgBoxStyle.Critical)
			isValid = False

		Else

		End If

		Return isValid
	End Function

	Private Sub btnCalc1_Click(sender As Object, e As EventArgs) Handles btnCalc1.Click
		On Error Resume Next

		' Errors after validation are skipped by On Error Resume Next, so a failed conversion
		' leaves the label unchanged or computed from zeros.
		If Not ValidateData1() Then Exit Sub

		Dim Ks As Single, Ks30_kgcm3 As Single

		Select Case Units.CurrentUnitSystem
			Case enUnitSystems.Metric_Asia
				Ks30_kgcm3 = Val(txtKs30.Text)
			Case enUnitSystems.Metric_America
				Ks30_kgcm3 = ConvTo_kgcm3(Val(txtKs30.Text))
			Case enUnitSystems.Imperial
				Ks30_kgcm3 = ConvTo_kgcm3(Val(txtKs30.Text) * 1000)
		End Select
		' Footing sizes end up in metres: ConvTo_cm gives centimetres and /100 gives metres.
		Dim B As Single = ConvTo_cm(Val(txtB.Text)) / 100
		Dim L As Single = ConvTo_cm(Val(txtL.Text)) / 100

		' Example with Ks30 = 10 kg/cm³, B = 1 m, L = 2 m: (1.3048/2)² = 0.4256, ×10 = 4.256, ×(1
		' + 0.25) = 5.32, /1.5 ≈ 3.55. The other soil type gives 10×0.3048/1 = 3.048.
		If cmbSoiltype.SelectedIndex = 0 Then
			Ks = (Ks30_kgcm3 * ((B + 0.3048) / (2 * B)) ^ 2) * (1 + B / L / 2) / 1.5
		Else
			Ks = Ks30_kgcm3 * 0.3048 / B
		End If

		' Ks is already in kg/cm³ for Metric_Asia; the other systems get it converted back for
		' display.
		If Units.CurrentUnitSystem <> enUnitSystems.Metric_Asia Then
			Ks = ConvKgcm3_To(Ks, True)
		End If

		lblKs.Text = "Foundation Ks = " & Math.Round(Ks, 2) & " (" & getUnitStr_Ks() & ")"

	End Sub

	''' <summary>
	''' Runs both calculations; each validates on its own, so invalid input can raise two messages.
	''' </summary>
	Sub DoCalculate()
		Cursor = Cursors.WaitCursor
		Me.btnCalc1_Click(New Object, New EventArgs)
		Me.btnCalc2_Click(New Object, New EventArgs)
		Cursor = Cursors.Default

	End Sub

	Private Sub btnCalc2_Click(sender As Object, e As EventArgs) Handles btnCalc2.Click
		If Not ValidateData2() Then Exit Sub

		Dim KsMod As Single

		' The entered Ks is scaled into the Metric_Asia unit before ModifyKs.
		Select Case Units.CurrentUnitSystem
			Case enUnitSystems.Imperial
				KsMod = ModifyKs(Val(txtKs.Text) * 0.0160185)

			Case enUnitSystems.Metric_America
				KsMod = ModifyKs(Val(txtKs.Text) * 101.9717683773 / 1000000)

			Case enUnitSystems.Metric_Asia
				KsMod = ModifyKs(Val(txtKs.Text))

		End Select

		lblKsMod.Text = "Modified Ks30 = " & KsMod & " " & getUnitStr_Ks()

	End Sub

	Private Sub c1chartKs_MouseUp(sender As Object, e As MouseEventArgs) Handles c1chartKs.MouseUp
		ShowChartTool(c1chartKs)
	End Sub


	Sub DoPrint()

		Cursor = Cursors.WaitCursor
		Application.DoEvents()

		frmPreview.InitPrintDoc("Subgrade Reaction Modulus (Ks) Report", thisProject)

		Dim RnderTxt As New C1.C1Preview.RenderText("")
		' Eight rows by two columns; rows 3 (left), 4 and 5 (right) stay empty as spacing. Results
		' come from the labels, so the report shows the last calculated values or the load-time
		' label text.
		Dim RnderTable As New C1.C1Preview.RenderTable(8, 2)

		With frmPreview.c1PrnDoc

			RnderTable.BreakBefore = C1.C1Preview.BreakEnum.Page

			RnderTable.Rows(0)(0).Text = ".:. Ks30 Conversion to Footing Ks"
			RnderTable.Rows(1)(0).Text = lblB.Text & txtB.Text & " " & uL2.Text
			RnderTable.Rows(1)(1).Text = lblL.Text & txtL.Text & " " & uL1.Text
			RnderTable.Rows(2)(0).Text = lblKs30.Text & txtKs30.Text & " " & uW1.Text
			RnderTable.Rows(2)(1).Text = "Soil Type : " & cmbSoiltype.Text
			RnderTable.Rows(3)(1).Text = lblKs.Text
			RnderTable.Rows(5)(0).Text = " "
			RnderTable.Rows(6)(0).Text = ".:. Ks Correction for Plate Thickness"
			RnderTable.Rows(7)(0).Text = lblKsCalc.Text & txtKs.Text
			RnderTable.Rows(7)(1).Text = lblKsMod.Text

			.Body.Children.Add(RnderTable)

			' The chart image is placed at a fixed position after the table.
			Dim Rimg As New C1.C1Preview.RenderImage(thisProject.GenerateImageFromChart(c1chartKs, 1.75!, False))
			Rimg.BreakAfter = C1.C1Preview.BreakEnum.Line
			Rimg.X = 2.3
			Rimg.Y = 6.5
			Rimg.Width = 15
			Rimg.Height = 15

			.Body.Children.Add(Rimg)

			On Error Resume Next
			.Generate()
		End With

		Cursor = Cursors.Default

		frmPreview.Show()
	End Sub

	Private Sub c1chartKs_ShowTooltip(sender As Object, e As C1.Win.C1Chart.ShowTooltipEventArgs) Handles c1chartKs.ShowTooltip
		Dim mousePos As Point = c1chartKs.PointToClient(Control.MousePosition)

		Dim dataX, dataY As Double

		On Error Resume Next

		' sender is late-bound; if the mouse position cannot be mapped to data coordinates, no
		' tooltip text is set.
		If sender.Group.CoordToDataCoord(mousePos.X, mousePos.Y, dataX, dataY) Then
			e.TooltipText = sender.label & vbCrLf & "X=" & Math.Round(dataX, 2) & vbCrLf & "Y=" & Math.Round(dataY, 2)
		End If

	End Sub

	Private Sub ThisFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		' Answering No cancels the close.
		Dim answer As MsgBoxResult = MsgBox(getResourceString("close_form"), vbQuestion + vbYesNo, "Close")

		If answer = vbNo Then
			e.Cancel = True
		End If

	End Sub

	Private Sub ShowCHMhelp(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
		ShowPeysanjHelp(Me, "32")
	End Sub

	Sub DoEditJobInfo()
		thisProject.EditProjectInfo(False, False, (Units.CurrentUnitSystem <> enUnitSystems.Imperial), False, True)
		UpdateFormCaption()
	End Sub
	Private Sub UpdateFormCaption()
		On Error Resume Next
		' Keeps the caption text before the first colon and replaces what follows with the current
		' job title.
		Me.Text = Me.Text.Split(":"c)(0) & " :: " & thisProject.JobTitle
	End Sub

End Class
