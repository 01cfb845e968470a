' Main MDI window of the application. On load it reads calculation preferences from the per-user
' settings store into the shared CP object, shows the unit system and tests the database
' connection, and it may show a welcome dialog. Tool buttons open new MDI child forms. Command
' buttons (calculate, save, export, print, delete, job info, details) act on xChildForm, which
' MdiChildActivate keeps pointing at the active child. After each options dialog, RefreshUnits
' updates the unit label; on closing, the user confirms, some CP values are written back and the
' process ends.
Imports System.ComponentModel
Public Class frmMain

	''' <summary>
	''' Re-initialises Units and shows the current unit system on the status label. An enum value
	''' outside the three cases leaves the label text unchanged.
	''' </summary>
	Public Sub RefreshUnits()
		Units.Init()
		Select Case Units.CurrentUnitSystem
			Case enUnitSystems.Metric_Asia
				lblUnitsSystem.Text = "Metric (kgf,cm)"
			Case enUnitSystems.Metric_America
				lblUnitsSystem.Text = "Metric (kN, m)"
			Case enUnitSystems.Imperial
				lblUnitsSystem.Text = "Imperial (lb, ft)"
		End Select
	End Sub

	''' <summary>
	''' Runs in three guarded stages. A missing or bad icon file is ignored. Any failure in the UI,
	''' language, database or welcome-flag setup, or later while reading stored preferences, shows a
	''' message box titled Main1 or Main2 and then ends the whole program with End.
	''' </summary>
	Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
		Try
			Me.Icon = New Icon(Application.StartupPath & "\peysanj.ico")
		Catch ex As Exception
		End Try
		Try
			lblLicenseHolder.Text = "Licensed To : " & myProject.getCustomer
			' Drops any "[]" pair left in the customer text and trims the result.
			lblLicenseHolder.Text = lblLicenseHolder.Text.Replace("[]", "").Trim
			lblPeysanj.Text = strSoftwareName & " " & My.Application.Info.Version.ToString
			Me.Text = lblPeysanj.Text
			prgBAR.Visible = False
			Me.tbProjects.Selected = True
			RefreshUnits()


			Me.Cursor = Cursors.WaitCursor
			Me.Opacity = 100

			LoadLanguageUI()
			' Stored settings come back as strings, and Val turns them into numbers. Text that Val
			' cannot parse gives 0.
			DBtype = Val(GetSetting(strSoftwareName, "CP", "DBtype", enDBtype.Access))
			strSQL_ServerName = GetSetting(strSoftwareName, "CP", "ServerName", "(local)")
			TestConnection(True, True)


			' CBool accepts the stored "True"/"False" text. Any other stored value throws, and the
			' handler below then ends the program.
			CP.ShowWelcomeMSG = CBool(GetSetting(strSoftwareName, "CP", "ShowWelcomeMSG", True))
			btnWelcomMSG.Pressed = CP.ShowWelcomeMSG

		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical, "Main1")
			End
		End Try

		Try
			'load last used settings 
			CP.FoundationMinWidth = Val(GetSetting(strSoftwareName, "CP", "FoundationMinWidth", 91.44))
			' Each zero read here falls back to its built-in default, whether the stored value was
			' 0 or was text Val could not parse. For example, a stored "abc" gives Val 0, so
			' FoundationMinWidth becomes 91.44 rather than a zero width.
			If CP.FoundationMinWidth = 0 Then CP.FoundationMinWidth = 91.44
			CP.FoundationMaxWidth = Val(GetSetting(strSoftwareName, "CP", "FoundationMaxWidth", 304.8))
			If CP.FoundationMaxWidth = 0 Then CP.FoundationMaxWidth = 304.8
			CP.FoundationStep = Val(GetSetting(strSoftwareName, "CP", "FoundationStep", 30.48))
			If CP.FoundationStep = 0 Then CP.FoundationStep = 30.48
			CP.StripStressStep = Val(GetSetting(strSoftwareName, "CP", "StripStressStep", 0.02441))
			If CP.StripStressStep = 0 Then CP.StripStressStep = 0.02441
			CP.SpreadStressStep = Val(GetSetting(strSoftwareName, "CP", "SpreadStressStep", 0.04882))
			If CP.SpreadStressStep = 0 Then CP.SpreadStressStep = 0.04882
			CP.SpreadMaxStress = Val(GetSetting(strSoftwareName, "CP", "SpreadMaxStress", 2.92946))
			If CP.SpreadMaxStress = 0 Then CP.SpreadMaxStress = 2.92946

			' Unlike its neighbours, the minimum stress may be zero. Only a negative value is
			' clamped, to 0.
			CP.SpreadMinStress = Val(GetSetting(strSoftwareName, "CP", "SpreadMinStress", 0))
			If CP.SpreadMinStress < 0 Then CP.SpreadMinStress = 0
			CP.StressRatioForDeltaP = Val(GetSetting(strSoftwareName, "CP", "StressRatioForDeltaP", 0.15))
			If CP.StressRatioForDeltaP = 0 Then CP.StressRatioForDeltaP = 0.15

			' Method choices use the same rule: a zero falls back to the calcMethods default for
			' that setting.
			CP.DeltaP_for_H = Val(GetSetting(strSoftwareName, "CP", "DeltaP_for_H", calcMethods.Dp_Uniform))
			If CP.DeltaP_for_H = 0 Then CP.DeltaP_for_H = calcMethods.Dp_Uniform
			CP.DeltaP_for_Se = Val(GetSetting(strSoftwareName, "CP", "DeltaP_for_Se", calcMethods.Dp_Uniform))
			If CP.DeltaP_for_Se = 0 Then CP.DeltaP_for_Se = calcMethods.Dp_Uniform
			CP.DeltaP_for_Sc = Val(GetSetting(strSoftwareName, "CP", "DeltaP_for_Sc", calcMethods.Dp_2_1))
			If CP.DeltaP_for_Sc = 0 Then CP.DeltaP_for_Sc = calcMethods.Dp_2_1

			CP.Settl_Elastic = Val(GetSetting(strSoftwareName, "CP", "Settl_Elastic", calcMethods.S_Stein))
			If CP.Settl_Elastic = 0 Then CP.Settl_Elastic = calcMethods.S_Stein
			' The SPT correction choices and the methods that follow have no zero fallback, so a
			' stored 0 stays 0.
			blnApplySPTcorrections = CBool(GetSetting(strSoftwareName, "CP", "blnApplySPTcorrections", True.ToString))
			CP.SPT_Corr_Depth = Val(GetSetting(strSoftwareName, "CP", "SPT_Corr_Depth", calcMethods.L_DepthCorSPT_Method1))
			CP.SPT_Corr_Borehole = Val(GetSetting(strSoftwareName, "CP", "SPT_Corr_Borehole", calcMethods.L_BoreholeCorSPT_Method1))
			CP.SPT_Corr_Rod = Val(GetSetting(strSoftwareName, "CP", "SPT_Corr_Rod", calcMethods.L_RodCorSPT_Method1))
			CP.SPT_Corr_Sampling = Val(GetSetting(strSoftwareName, "CP", "SPT_Corr_Sampling", calcMethods.L_SamplingCorSPT_Method1))


			CP.Settl_Consol = Val(GetSetting(strSoftwareName, "CP", "Settl_Consol", calcMethods.S_Consol_DAS))
			CP.Bearing_SingleLayer = Val(GetSetting(strSoftwareName, "CP", "Bearing_SingleLayer", calcMethods.B_Hansen))
			CP.Bearing_MultiLayer = Val(GetSetting(strSoftwareName, "CP", "Bearing_MultiLayer", calcMethods.B_Hansen))
			CP.ApplyRbForHansen = CBool(GetSetting(strSoftwareName, "CP", "ApplyRbForHansen", False.ToString))
			CP.IgnoreSeWhenConsolidation = CBool(GetSetting(strSoftwareName, "CP", "IgnoreSeWhenConsolidation", False.ToString))

			' CSng, unlike Val, follows the current culture and throws on text it cannot parse.
			' That throw ends the program through the handler below.
			CP.PercentOfTarget = CSng(GetSetting(strSoftwareName, "CP", "PercentOfTarget", 1.ToString))
			Application.DoEvents()
			WindowState = FormWindowState.Maximized 'important
			ShowWelcomeMessage()

			' ReadCustomOptions and VerifyCP run only after the welcome dialog closes, because
			' ShowDialog blocks until then.
			ReadCustomOptions()

			VerifyCP()

		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical, "Main2")
			End
		End Try
		' Reached only when neither stage failed, since a failure ends the program first.
		Me.Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' Asks first. Confirming then calls Close, which raises the closing handlers below.
	''' </summary>
	Private Sub tlbClose_Click(sender As Object, e As EventArgs) Handles tlbClose.Click
		If MsgBox("Are you sure you want to exit the program?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
		Me.Close()
	End Sub

	Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
		frmOpen.ShowDialog()
		Me.Refresh()
	End Sub
	Private Sub btnAB_Click(sender As Object, e As EventArgs) Handles btnAB.Click
		On Error Resume Next
		ShowPeysanjHelp(Me, "13")

	End Sub

	Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
		' Appends an action line to a log file in the user's application data folder. Only the
		' time of day is written, not the date.
		System.IO.File.AppendAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\peysanj.lg2", " ACTION :: Print Preview @ " & Now.TimeOfDay.ToString & vbCrLf)
		' Printing goes to whichever child xChildForm holds. With no child open, only the log line
		' is written.
		If xChildForm IsNot Nothing Then xChildForm.doprint()
		Me.Refresh()
	End Sub

	''' <summary>
	''' Writes the current widths, steps, stresses and method choices back under the CP key, so the
	''' next load starts from them. The SPT, Hansen, consolidation, target and welcome options read
	''' at load are not written here.
	''' </summary>
	Private Sub FormIsClosing(sender As Object, e As CancelEventArgs) Handles Me.Closing
		'save the latest selection's parameters
		SaveSetting(strSoftwareName, "CP", "FoundationMinWidth", CP.FoundationMinWidth)
		SaveSetting(strSoftwareName, "CP", "FoundationMaxWidth", CP.FoundationMaxWidth)
		SaveSetting(strSoftwareName, "CP", "FoundationStep", CP.FoundationStep)
		SaveSetting(strSoftwareName, "CP", "StressRatioForDeltaP", CP.StressRatioForDeltaP)
		SaveSetting(strSoftwareName, "CP", "StripStressStep", CP.StripStressStep)
		SaveSetting(strSoftwareName, "CP", "SpreadStressStep", CP.SpreadStressStep)
		SaveSetting(strSoftwareName, "CP", "SpreadMinStress", CP.SpreadMinStress)
		SaveSetting(strSoftwareName, "CP", "SpreadMaxStress", CP.SpreadMaxStress)

		SaveSetting(strSoftwareName, "CP", "DeltaP_for_H", CP.DeltaP_for_H)
		SaveSetting(strSoftwareName, "CP", "DeltaP_for_Se", CP.DeltaP_for_Se)
		SaveSetting(strSoftwareName, "CP", "DeltaP_for_Sc", CP.DeltaP_for_Sc)

		SaveSetting(strSoftwareName, "CP", "Settl_Elastic", CP.Settl_Elastic)
		SaveSetting(strSoftwareName, "CP", "Settl_Consol", CP.Settl_Consol)
		SaveSetting(strSoftwareName, "CP", "Bearing_SingleLayer", CP.Bearing_SingleLayer)
		SaveSetting(strSoftwareName, "CP", "Bearing_MultiLayer", CP.Bearing_MultiLayer)

	End Sub
	Private Sub btnAboutGallaRa_Click(sender As Object, e As EventArgs) Handles btnAboutGallaRa.Click
		' Picks the website by the stored UI culture: fa-IR gets the regional site, and any other
		' or missing value gets the main site.
		If GetSetting(strSoftwareName, "Language", "UIculture", "") = "fa-IR" Then
			Process.Start("http://www.vendor-regional.example")
		Else
			Process.Start("http://www.vendor-site.example/")
		End If

	End Sub

	Private Sub btnAboutPeysanj_Click(sender As Object, e As EventArgs) Handles btnAboutPeysanj.Click
		myProject.ShowAbout(strSoftwareName, My.Application.Info.Version.ToString, My.Application.Info.Copyright)
		Me.Refresh()
	End Sub
	Private Sub btnUserManual_Click(sender As Object, e As EventArgs) Handles btnUserManual.Click
		Try
			' Opens the User Manuals folder under the program folder in the shell. A failure, such
			' as a missing folder, is reported in a message box.
			Process.Start(Application.StartupPath + "\User Manuals\")

		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical)
		End Try
	End Sub

	Private Sub frmMain_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
		' With no active child, ActiveMdiChild is Nothing; the handler calls below then fail and
		' are skipped, which leaves xChildForm Nothing.
		On Error Resume Next
		' Every ribbon command acts on xChildForm, so it follows the active MDI child here, and on the
		' child's own Activated too: Mono raises no MdiChildActivate for a click on another child or a close.
		xChildForm = Me.ActiveMdiChild
		' Removing before adding keeps exactly one Activated subscription per child, however often
		' that child is activated.
		RemoveHandler Me.ActiveMdiChild.Activated, AddressOf frmMain_MdiChildActivate
		AddHandler Me.ActiveMdiChild.Activated, AddressOf frmMain_MdiChildActivate
	End Sub

	Private Sub btnCalc_Click(sender As Object, e As EventArgs) Handles btnCalc.Click
		If xChildForm Is Nothing Then Exit Sub
		Me.Cursor = Cursors.WaitCursor
		' Disabling the commands tab stops a second command from starting while DoCalculate runs.
		' Finally restores the tab and the cursor even if the calculation throws.
		Me.tbCommands.Enabled = False
		Try
			xChildForm.DoCalculate()
		Finally
			Me.tbCommands.Enabled = True
			Me.Cursor = Cursors.Default
		End Try
	End Sub

	Private Sub btnClosePage_Click(sender As Object, e As EventArgs) Handles btnClosePage.Click
		' Errors are skipped. With no child open the close fails quietly, but the log line is
		' still written.
		On Error Resume Next
		xChildForm.close()
		System.IO.File.AppendAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\peysanj.lg2", " ACTION :: Close @ " & Now.TimeOfDay.ToString & vbCrLf)
	End Sub

	Private Sub btnDetail_Click(sender As Object, e As EventArgs) Handles btnDetail.Click
		If xChildForm Is Nothing Then Exit Sub
		Try
			' A non-zero fixed column count is taken to mean the analysis has not finished. A screen
			' without a details grid goes on to show its notes alone; any failure while reading the
			' grid leaves without a message.
			If xChildForm.dgDetails IsNot Nothing AndAlso xChildForm.dgDetails.cols.fixed <> 0 Then
				MsgBox("Please complete the analysis and try again!", MsgBoxStyle.Exclamation)
				Exit Sub
			End If
		Catch ex As Exception
			Exit Sub
		End Try

		' The same dialog instance serves up to two modal passes, first for the notes and the
		' first grid, then for a second grid.
		Dim fDetail As New frmDetails
		With fDetail
			.txtDeatils.Text = xChildForm.strNotes.ToString
			' frmDetails shows and saves the notes from details.txt.
			System.IO.File.WriteAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\details.txt", xChildForm.strNotes.ToString)
			If .txtDeatils.Text = "{no notes}" Then
				.txtDeatils.Visible = False
				.btnSave.Visible = False
			End If
			' Save is disabled for any notes text that begins with "{", such as the "{no notes}"
			' marker.
			.btnSave.Enabled = Not xChildForm.strNotes.ToString.StartsWith("{")
			.txtDeatils.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
			.StartPosition = FormStartPosition.CenterScreen
			' Sizes the dialog to two-thirds of the working area. For example, a working area 1000
			' pixels high gives a dialog 670 pixels high.
			.Height = My.Computer.Screen.WorkingArea.Height * 0.67
			.Width = My.Computer.Screen.WorkingArea.Width * 0.67
			.BackColor = Color.WhiteSmoke
			.Text = "Caluclation Details"

			If xChildForm.dgDetails IsNot Nothing Then
				.btnSaveGrid.Visible = True
				' Adding the child's grid here makes this dialog its parent, which takes it out of
				' the child form's own controls.
				.Controls.Add(xChildForm.dgDetails)
				' The grid just added is the last entry in the collection, so Count - 1 addresses
				' it.
				With .Controls(.Controls.Count - 1)
					.Left = fDetail.txtDeatils.Left
					' Without notes (the text box hidden) the grid starts at the top. For example,
					' notes in a box with bottom 200 put the grid at 205; no notes put it at 5.
					.Top = fDetail.txtDeatils.Bottom * IIf(fDetail.txtDeatils.Text <> "{no notes}", 1, 0) + 5
					.Width = fDetail.txtDeatils.Width
					' Leaves 100 pixels below the grid. For example, a dialog height of 670 and a
					' top of 205 give a grid height of 365.
					.Height = fDetail.Height - .Top - 100
					.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Right
				End With
				' frmDetails receives the grid it is showing through tmp_dg.
				.tmp_dg = xChildForm.dgDetails
			Else
				.btnSaveGrid.Visible = False
				.txtDeatils.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Right
				' Without a grid, the notes box stretches on all sides and takes the dialog height
				' less 80 pixels.
				.txtDeatils.Height = .Height - 80
			End If
			' Blocks until the user closes the dialog; only after that is any second grid
			' considered.
			fDetail.ShowDialog()
			'now grid2 if any
			Try
				' A second grid, if the child has one, is shown in another modal pass. The
				' previous last control (the first grid, when one was added) is hidden during this
				' pass and made visible again afterwards. Any error in this pass is swallowed.
				If xChildForm.dgDetails2 IsNot Nothing Then
					.btnSaveGrid.Visible = True
					.Controls.Add(xChildForm.dgDetails2)
					.Controls(.Controls.Count - 2).Visible = False
					With .Controls(.Controls.Count - 1)
						.Left = fDetail.txtDeatils.Left
						' Unlike the first grid, this one always sits below the notes box, even
						' when that box is hidden.
						.Top = fDetail.txtDeatils.Bottom + 5
						.Width = fDetail.txtDeatils.Width
						.Height = fDetail.Height - .Top - 80
						.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Right
					End With
					.tmp_dg = xChildForm.dgDetails2
					fDetail.ShowDialog()
					.Controls(.Controls.Count - 2).Visible = True
				End If
			Catch ex As Exception

			End Try
		End With
	End Sub

	''' <summary>
	''' Each options button opens the same dialog on a different tab (0, 1, 2 or 3), then refreshes
	''' the unit label once the dialog closes.
	''' </summary>
	Private Sub btnOptions1_Click(sender As Object, e As EventArgs) Handles btnOptions1.Click
		Dim xfrm As New frmOptions
		xfrm.TabControl1.SelectedIndex = 0
		xfrm.ShowDialog()
		Me.RefreshUnits()
	End Sub

	Private Sub btnOptions2_Click(sender As Object, e As EventArgs) Handles btnOptions2.Click

		Dim xfrm As New frmOptions
		xfrm.TabControl1.SelectedIndex = 2
		xfrm.ShowDialog()
		Me.RefreshUnits()
	End Sub

	Private Sub btnQall_Click(sender As Object, e As EventArgs) Handles btnQall.Click
		' Each click creates a new MDI child, so several copies of a tool can be open at once. The
		' active one becomes xChildForm through MdiChildActivate.
		Dim fQall As New frmAllowable
		fQall.MdiParent = Me
		fQall.Show()
	End Sub

	Private Sub btnPLT_Click(sender As Object, e As EventArgs) Handles btnPLT.Click
		Dim xfrm As New frmPLT
		xfrm.MdiParent = Me
		xfrm.Show()
	End Sub

	Private Sub btnLIQ_Click(sender As Object, e As EventArgs) Handles btnLIQ.Click
		Dim xfrm As New frmLiquefaction
		xfrm.MdiParent = Me
		xfrm.Show()
	End Sub

	Private Sub btnPMT_Click(sender As Object, e As EventArgs) Handles btnPMT.Click
		Dim frm_PMT As New frmPMT
		frm_PMT.MdiParent = Me
		frm_PMT.Show()
	End Sub

	Private Sub btnTubes_Click(sender As Object, e As EventArgs) Handles btnTubes.Click
		Dim xfrm As New frmOptions
		xfrm.TabControl1.SelectedIndex = 3
		xfrm.ShowDialog()
		Me.RefreshUnits()
	End Sub
	Private Sub btnK_Click(sender As Object, e As EventArgs) Handles btnK.Click
		Dim xfrm As New frmKdyn
		xfrm.MdiParent = Me
		xfrm.Show()
	End Sub

	Private Sub btnHELP_Click(sender As Object, e As EventArgs) Handles btnHELP.Click
		On Error Resume Next
		ShowPeysanjHelp(Me, "30")

	End Sub
	''' <summary>
	''' Walks every ribbon tab, each tab's groups and each group's items, then the config toolbar
	''' items, and swaps each element's text with its tooltip. Running it a second time swaps them
	''' back.
	''' </summary>
	Private Sub ChangeLanguage()
		Dim ind, ind2, ind3, ind4, ind5 As Integer
		For ind = 0 To Me.c1R1.Tabs.Count - 1
			ChangeControlText(Me.c1R1.Tabs(ind))
			For ind2 = 0 To Me.c1R1.Tabs(ind).Groups.Count - 1
				ChangeControlText(Me.c1R1.Tabs(ind).Groups(ind2))
				For ind3 = 0 To Me.c1R1.Tabs(ind).Groups(ind2).Items.Count - 1
					ChangeControlText(Me.c1R1.Tabs(ind).Groups(ind2).Items(ind3))
				Next
			Next
		Next
		For ind = 0 To Me.c1R1.ConfigToolBar.Items.Count - 1
			ChangeControlText(Me.c1R1.ConfigToolBar.Items(ind))
		Next
	End Sub
	Private Sub ChangeControlText(obj As Object)
		' Edit boxes are skipped, so their typed text is never swapped.
		If TypeOf obj Is C1.Win.C1Ribbon.RibbonEditBox Then
			Exit Sub
		End If
		' Text and ToolTip are late bound. An object without them raises an error, which is
		' skipped here.
		On Error Resume Next
		' An element with an empty tooltip, or with the text Logo, keeps its text. For example,
		' Text "Calc" with ToolTip "X" becomes Text "X" and ToolTip "Calc".
		If obj.ToolTip <> "" And obj.text <> "Logo" Then
			Dim tmp As String = obj.Text
			obj.Text = obj.ToolTip
			obj.ToolTip = tmp
		End If
	End Sub

	''' <summary>
	''' frmDeltaP serves both footing and wall stress. blnIsFootingStress chooses between them: True
	''' here, False in btnWallStress.
	''' </summary>
	Private Sub btnStress_Click(sender As Object, e As EventArgs) Handles btnStress.Click
		Dim xfrm As New frmDeltaP
		xfrm.MdiParent = Me
		xfrm.blnIsFootingStress = True
		xfrm.blnIsloading = True
		xfrm.Show()
	End Sub

	Private Sub RibbonButton1_Click(sender As Object, e As EventArgs) Handles RibbonButton1.Click
		' frmKsTools is the default instance, so repeated clicks reuse one form rather than
		' creating new ones.
		frmKsTools.MdiParent = Me
		frmKsTools.Show()
	End Sub

	Private Sub btnSupport_Click(sender As Object, e As EventArgs) Handles btnSupport.Click
		' With the default en-CA, an unset culture gets the main contact page; every other culture
		' gets the alternate support page.
		If GetSetting(strSoftwareName, "Language", "UIculture", "en-CA") = "en-CA" Then
			Process.Start("http://www.vendor-site.example/contact-us/")
		Else
			Process.Start("http://www.product-site.example/fa/support.html")
		End If
	End Sub

	''' <summary>
	''' Answering No cancels the close. Otherwise a logout line and a blank separator line go to the
	''' action log, myProject is cleared, and End stops the process at once.
	''' </summary>
	Private Sub ThisFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
		If MsgBox(getResourceString("exit"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
			e.Cancel = True
		Else
			On Error Resume Next
			System.IO.File.AppendAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\peysanj.lg2", "User logged out at " & Now & vbCrLf)
			System.IO.File.AppendAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\peysanj.lg2", "                                    " & vbCrLf)
			myProject = Nothing


			End
		End If
	End Sub

	Private Sub btnWallStress_Click(sender As Object, e As EventArgs) Handles btnWallStress.Click
		Dim xfrm As New frmDeltaP
		xfrm.MdiParent = Me
		xfrm.blnIsFootingStress = False
		xfrm.blnIsloading = True
		xfrm.Show()
	End Sub

	Private Sub btnDB_Click(sender As Object, e As EventArgs) Handles btnDB.Click
		Try
			' Errors from the company information editor are reported, and the main form stays
			' open.
			myProject.EditCompanyInfo()
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub btnProps_Click(sender As Object, e As EventArgs)
		On Error Resume Next
		' c1EditChart may be Nothing, in which case the call is skipped.
		c1EditChart.ShowProperties()
	End Sub

	''' <summary>
	''' Reads key=value lines from Custom.txt in application data. Keys match case-insensitively
	''' after trimming, values go through CBool, and unknown keys are ignored. For example,
	''' "Ignore_Depth_Factors = TRUE" sets blnIgnore_AllDepthfacors_BearingCapacity to True. A
	''' missing file or a failing known line stops reading and sets that flag False, and Finally
	''' closes the reader in every case.
	''' </summary>
	Private Sub ReadCustomOptions()
		Dim sr As System.IO.StreamReader = Nothing
		Try
			' The True argument lets the reader detect the encoding from a byte order mark.
			sr = New System.IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Custom.txt", True)
			Dim st As String
			Do Until sr.EndOfStream
				st = sr.ReadLine
				Select Case st.Split("=")(0).ToLower.Trim
					Case "ignore_depth_factors"
						blnIgnore_AllDepthfacors_BearingCapacity = CBool(st.Split("=")(1).ToLower.Trim)
					Case "ignore_fox_index_if"
						blnIgnore_FoxIndex_IF = CBool(st.Split("=")(1).ToLower.Trim)
				End Select
			Loop
		Catch ex As Exception
			blnIgnore_AllDepthfacors_BearingCapacity = False
		Finally
			If sr IsNot Nothing Then sr.Close()
		End Try

	End Sub

	Private Sub btnUpdates_Click(sender As Object, e As EventArgs)
		On Error Resume Next
		If GetSetting(strSoftwareName, "Language", "UIculture", "en-CA") = "en-CA" Then
			Process.Start("http://www.vendor-site.example/geotechnical-software/peysanj-bearing-capacity-software/")
		Else
			' Shell is told to wait for explorer.exe to finish, and the -1 timeout sets no limit
			' on that wait.
			Shell("explorer.exe " & """" & "http://www.product-site.example/fa/updates.html" & """", AppWinStyle.NormalFocus, True, -1)
		End If
	End Sub

	''' <summary>
	''' Writes every series of the first chart group as text. The file holds the chart header and a
	''' blank line, then for each series its label, the axis titles and one X,Y line per point, then
	''' a closing credit line. The file is opened in Notepad afterwards.
	''' </summary>
	Private Sub btnChartSaveText_Click(sender As Object, e As EventArgs)
		If c1EditChart Is Nothing Then MsgBox(getResourceString("select_chart"), MsgBoxStyle.Information) : Exit Sub
		With dlgSavef
			' FilterIndex is 1-based, so 8 selects the dialog's eighth filter.
			.FilterIndex = 8
			If .ShowDialog() <> DialogResult.OK Then Exit Sub
			If .FileName <> "" Then
				Dim sr As New System.IO.StreamWriter(dlgSavef.FileName)
				Dim grp As C1.Win.C1Chart.ChartGroup = c1EditChart.ChartGroups(0)
				sr.WriteLine(c1EditChart.Header.Text)
				sr.WriteLine(" ")
				'loop through all series
				For Each ds As C1.Win.C1Chart.ChartDataSeries In grp.ChartData.SeriesList
					sr.WriteLine(ds.Label)
					sr.WriteLine(c1EditChart.ChartArea.AxisX.Text & "," & c1EditChart.ChartArea.AxisY.Text)
					' The point count comes from X, and each line pairs the X and Y values at the
					' same index.
					For ind As Integer = 0 To ds.X.Length - 1
						sr.WriteLine(ds.X(ind) & "," & ds.Y(ind))
					Next
					sr.WriteLine(" ")
				Next
				grp = Nothing
				sr.WriteLine("Data processed by PEYSANJ " & My.Application.Info.Version.ToString & " www.vendor-site.example")
				sr.Close()
			End If
			Process.Start("Notepad.exe", """" & .FileName & """")
		End With
	End Sub

	Private Sub btnSlope_Click(sender As Object, e As EventArgs) Handles btnSlope.Click
		Dim xfrm As New frmSlope
		xfrm.MdiParent = Me
		xfrm.Show()
	End Sub

	Private Sub mnuLicenseManager_Click(sender As Object, e As EventArgs) Handles lblLicenseHolder.Click
		myProject.QLM_ShowLicenseInfo()
	End Sub

	Private Sub tlbHELP_Click(sender As Object, e As EventArgs)
		ShowPeysanjHelp(Me, "5")
	End Sub

	Private Sub RibbonButton3_Click(sender As Object, e As EventArgs) Handles RibbonButton3.Click
		On Error Resume Next
		Me.WindowState = FormWindowState.Minimized
	End Sub
	''' <summary>
	''' Shared by Save (IsSaveAs False) and Copy (True). Errors, including having no child open, are
	''' skipped, so the cursor is still reset.
	''' </summary>
	Private Sub SaveChildForm(Optional ByVal IsSaveAs As Boolean = False)
		On Error Resume Next
		System.IO.File.AppendAllText(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\peysanj.lg2", " ACTION :: Save @ " & Now.TimeOfDay.ToString & vbCrLf)
		Me.Cursor = Cursors.WaitCursor
		xChildForm.DoSave(IsSaveAs)
		Me.Cursor = Cursors.Default
	End Sub
	''' <summary>
	''' Errors are skipped, and Refresh repaints the main window after the child's action.
	''' </summary>
	Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
		On Error Resume Next
		If xChildForm IsNot Nothing Then
			xChildForm.doExport()
		End If
		Me.Refresh()
	End Sub

	Private Sub btnJobInfo_Click(sender As Object, e As EventArgs) Handles btnJobInfo.Click
		Try
			If xChildForm IsNot Nothing Then xChildForm.DoEditJobInfo()
			Me.Refresh()
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
		On Error Resume Next
		If xChildForm IsNot Nothing Then
			xChildForm.DoDelete()
		End If
		Me.Refresh()
	End Sub

	Private Sub lblUnitsSystem_Click(sender As Object, e As EventArgs) Handles lblUnitsSystem.Click
		Try
			Dim xfrm As New frmOptions
			xfrm.TabControl1.SelectedIndex = 3
			xfrm.ShowDialog()
			Me.RefreshUnits()
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub
	Private Sub btnCheckUpdates_Click(sender As Object, e As EventArgs) Handles btnCheckUpdates.Click
		Try
			myProject.QLM_LicenseUpdatesCheck(False)
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	''' <summary>
	''' Saves the pressed state at once as "True"/"False", the text CBool reads back at load. If the
	''' toggle was turned on, the welcome dialog then shows immediately.
	''' </summary>
	Private Sub btnWelcomMSG_Click(sender As Object, e As EventArgs) Handles btnWelcomMSG.Click
		CP.ShowWelcomeMSG = btnWelcomMSG.Pressed
		SaveSetting(strSoftwareName, "CP", "ShowWelcomeMSG", btnWelcomMSG.Pressed.ToString)
		ShowWelcomeMessage()
	End Sub
	''' <summary>
	''' Shows the welcome dialog modally only when the flag is set, and refreshes the unit label
	''' after it closes. Any error is reported rather than raised.
	''' </summary>
	Private Sub ShowWelcomeMessage()
		Try
			If CP.ShowWelcomeMSG Then
				Dim xfrm As New frmWelcome
				xfrm.ShowDialog()
				Me.RefreshUnits()
			End If
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
		SaveChildForm()
	End Sub

	Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
		SaveChildForm(True)
	End Sub

	Private Sub mnuLicenseInfo_Click(sender As Object, e As EventArgs) Handles mnuLicenseInfo.Click
		Try
			myProject.QLM_ShowLicenseInfo()
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub btnOptions11_Click(sender As Object, e As EventArgs) Handles btnOptions11.Click
		Dim xfrm As New frmOptions
		xfrm.TabControl1.SelectedIndex = 1
		xfrm.ShowDialog()
		Me.RefreshUnits()
	End Sub

	Private Sub mnuLicenseManager_Click_1(sender As Object, e As EventArgs) Handles mnuLicenseManager.Click
		myProject.QLM_OpenLicenseManager(False)
	End Sub

	''' <summary>
	''' Close goes through the same confirmation in ThisFormClosing as the window's own close box.
	''' </summary>
	Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub
End Class
