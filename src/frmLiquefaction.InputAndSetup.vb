' Sets up the liquefaction screen: it looks up soil-layer properties by depth, checks the inputs
' before a calculation, and switches the main form's toolbar buttons as this window gains or loses
' focus. Load picks the project ID, loads the project data and styles the charts and grids.
' ClearCharts empties the result charts and rewrites the grid and axis headers in the current
' units.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1Chart

Partial Public Class frmLiquefaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the D50 of the soil layer whose z1 to "to" range contains depth Z (in metres, as
    ''' DoCalculate passes it; the layer depths are in the screen's length unit).
    ''' </summary>
    Private Function getD50(Z As Single) As Single
        ' Row 0 is the grid header, so the scan starts at row 1. Layer bounds go through ConvTo_cm
        ' and then /100 to become metres, matching Z. If no layer contains Z, the function returns
        ' 0, the Single default. Where two layers share a boundary, the first row wins because of
        ' Exit For.
        Dim sngBottom, sngTop As Single
        For i As Integer = 1 To dgSoilLayers.Rows.Count - 1
            sngTop = ConvTo_cm(Val(dgSoilLayers.GetData(i, enmSoilLayers.z1))) / 100
            sngBottom = ConvTo_cm(Val(dgSoilLayers.GetData(i, enmSoilLayers.to))) / 100
            If Z >= sngTop And Z <= sngBottom Then
                getD50 = Val(dgSoilLayers.GetData(i, enmSoilLayers.d50))
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Same depth-to-layer lookup as getD50, but it returns the fines content. Example: layers 0–3
    ''' and 3–8 with Z = 3 match the first row, so that layer's FC is returned; a Z below every
    ''' layer returns 0.
    ''' </summary>
    Private Function getFC(Z As Single) As Single
        Dim sngBottom, sngTop As Single
        For i As Integer = 1 To dgSoilLayers.Rows.Count - 1
            sngTop = ConvTo_cm(Val(dgSoilLayers.GetData(i, enmSoilLayers.z1))) / 100
            sngBottom = ConvTo_cm(Val(dgSoilLayers.GetData(i, enmSoilLayers.to))) / 100
            If Z >= sngTop And Z <= sngBottom Then
                getFC = Val(dgSoilLayers.GetData(i, enmSoilLayers.fc))
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns False at the first failed check after showing a message; the job-information checks
    ''' also open the job editor. Assigning 0 converts to False.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim mnD, mxD As Single
        ValidateData = True
        If thisProject.JobTitle = "" Then
            MsgBox(getResourceString(rsStrings.msgInvalidJobTitle), MsgBoxStyle.Critical)
            DoEditJobInfo()
            ValidateData = 0
            Exit Function
        ElseIf thisProject.Address = "" Or thisProject.JobCode = "" Then
            MsgBox(getResourceString(rsStrings.msgMissingJobData), MsgBoxStyle.Exclamation)
            DoEditJobInfo()
            ValidateData = False
            Exit Function
        End If
        ' PGA, groundwater level and magnitude must all be above zero, so a zero groundwater level
        ' is rejected too.
        If Val(txtPGA.Text) <= 0 Then
            MsgBox(getResourceString(rsStrings.PgAMissing), MsgBoxStyle.Critical)
            ValidateData = 0
            Exit Function
        ElseIf Val(txtGWL.Text) <= 0 Then
            MsgBox(getResourceString(rsStrings.msgGWLMissing), MsgBoxStyle.Critical)
            ValidateData = 0
            Exit Function
        ElseIf Val(txtM.Text) <= 0 Then
            MsgBox(getResourceString(rsStrings.mMissing), MsgBoxStyle.Critical)
            ValidateData = 0
            Exit Function
        End If
        ' mxD ends as the "to" depth of the last soil row whose "from" cell is filled. mnD ends as
        ' the depth of the last filled SPT row. Both are raw grid values in the screen's length
        ' unit, so they compare directly.
        For i As Integer = 1 To dgSoilLayers.Rows.Count - 1
            If dgSoilLayers.GetData(i, enmSoilLayers.from) IsNot Nothing Then
                mxD = CSng(dgSoilLayers.GetData(i, enmSoilLayers.to))
            End If
        Next
        For i As Integer = 1 To dgSPT.Rows.Count - 1
            If dgSPT.GetData(i, enmSPT.z) IsNot Nothing Then
                mnD = CSng(dgSPT.GetData(i, enmSPT.z))
            End If
        Next
        ' Fails when the last SPT depth lies below the bottom of the soil profile. Example: last
        ' layer ends at 12 and last SPT depth is 15, so 15 > 12 and the message shows both depths.
        If mnD > mxD Then
            MsgBox(getResourceString(rsStrings.msgDepthSPTMismatch) & (ControlChars.CrLf & _
                   getResourceString(rsStrings.lblDepth) & ": ") & mxD & (ControlChars.CrLf & _
                   getResourceString(rsStrings.lblDepth) & " SPT : ") & mnD, MsgBoxStyle.Critical)
            ValidateData = False
            Exit Function
        Else
        End If
    End Function


    ''' <summary>
    ''' Turns on the main form's action buttons and selects its commands tab while this screen is
    ''' active.
    ''' </summary>
    Private Sub frmLiquefaction_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        With frmMain
            .grpActions.Enabled = True
            .tbCommands.Selected = True
            .btnDelete.Enabled = True
            .btnDetail.Enabled = True
            .btnExport.Enabled = True
            .btnSave.Enabled = True
            .btnCopy.Enabled = True
            .btnCalc.Enabled = True
            .btnPrint.Enabled = True
            .btnJobInfo.Enabled = True
            .btnExit.Enabled = True
        End With
    End Sub

    Private Sub frmLiquefaction_Deactivate(sender As System.Object, e As System.EventArgs) Handles Me.Deactivate
        ' Leaves the buttons unchanged when a different MDI child is now active. They are turned
        ' off only when no child is active or this one still is.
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
    ''' When the license needs a dongle, the key check runs before any project data is loaded.
    ''' </summary>
    Private Sub frmLEQUI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If myProject.Security.LicenseRequiresDongle Then
            myProject.Security._CheckKey(strSoftwareName, 39744L)
        End If
        Cursor = Cursors.WaitCursor


        ' The method and MSF lists start at their first entries before LoadProjectData runs.
        cmbMethod.SelectedIndex = 0
        cmbMSF.SelectedIndex = 0

        ' A zero ProjectID means none was passed in, so the screen opens as a new project under
        ' the next free ID.
        If ProjectID = 0 Then ProjectID = DB_GetScalar(enmSQL.GetNextLiquefactionID)

        LoadProjectData()

        Me.Location = New Point(10, 5)
        SetChartAppearance(C1ChartLD)
        SetChartAppearance(C1ChartLR)
        SetChartAppearance(c1ChartSF)
        SetChartAppearance(C1ChartSPT)
        SetChartAppearance(C1ChartSr)
        ' blnLoading is cleared only after the project data and charts are set up.
        blnLoading = False
        dgSPT.RightToLeft = False
        dgSoilLayers.RightToLeft = False
        tabResult.RightToLeft = False
        ' The unit label, the details grid and the grid styling are applied after loading.
        uL1.Text = getUnitStr_Length()
        MakeupDetailsGrid()

        DecorateFlexGrid(dgSoilLayers)
        DecorateFlexGrid(dgSPT)
        Cursor = Cursors.Default
    End Sub

    Private Sub ClearCharts()
        ' Any failing statement is skipped and the remaining resets still run.
        On Error Resume Next
        ' Header row 0 is rewritten so the column titles show the current length and unit-weight
        ' units.
        dgSPT.SetData(0, enmSPT.z, getResourceString(rsStrings.lbldepth) & "  " & getUnitStr_Length & " ")
        dgSoilLayers.SetData(0, enmSoilLayers.from, getResourceString(rsStrings.lblfrom) & " " & getUnitStr_Length)
        dgSoilLayers.SetData(0, enmSoilLayers.to, getResourceString(rsStrings.lblto) & "    " & getUnitStr_Length)
        dgSoilLayers.SetData(0, enmSoilLayers.gama, getResourceString(rsStrings.gama) & " " & getUnitStr_UnitWeight)
        ' Series 0 and 1 of each chart are emptied, and the depth axis is relabelled and pinned to
        ' start at 0.
        C1ChartLR.ChartGroups(0).ChartData(0).X.Clear()
        C1ChartLR.ChartGroups(0).ChartData(0).Y.Clear()
        C1ChartLR.ChartGroups(0).ChartData(1).X.Clear()
        C1ChartLR.ChartGroups(0).ChartData(1).Y.Clear()
        C1ChartLR.ChartArea.AxisY.Text = getResourceString(rsStrings.lblDepth) & " " & getUnitStr_Length
        C1ChartLR.ChartArea.AxisY.Min = 0

        c1ChartSF.ChartGroups(0).ChartData(0).X.Clear()
        c1ChartSF.ChartGroups(0).ChartData(0).Y.Clear()
        c1ChartSF.ChartGroups(0).ChartData(1).X.Clear()
        c1ChartSF.ChartGroups(0).ChartData(1).Y.Clear()
        c1ChartSF.ChartArea.AxisY.Text = getResourceString(rsStrings.lblDepth) & " " & getUnitStr_Length
        c1ChartSF.ChartArea.AxisY.Min = 0

        C1ChartSPT.ChartGroups(0).ChartData(0).X.Clear()
        C1ChartSPT.ChartGroups(0).ChartData(0).Y.Clear()
        C1ChartSPT.ChartGroups(0).ChartData(1).X.Clear()
        C1ChartSPT.ChartGroups(0).ChartData(1).Y.Clear()
        C1ChartSPT.ChartArea.AxisY.Text = getResourceString(rsStrings.lblDepth) & " " & getUnitStr_Length
        C1ChartSPT.ChartArea.AxisY.Min = 0

        ' The liquefaction-depth chart clears only series 0.
        C1ChartLD.ChartGroups(0).ChartData(0).X.Clear()
        C1ChartLD.ChartGroups(0).ChartData(0).Y.Clear()
        C1ChartLD.ChartArea.AxisY.Text = getResourceString(rsStrings.lblDepth) & " " & getUnitStr_Length
        C1ChartLD.ChartArea.AxisX.Text = "Liquefaction Potential"
        C1ChartLD.ChartArea.AxisY.Min = 0

        C1ChartSr.ChartGroups(0).ChartData(0).X.Clear()
        C1ChartSr.ChartGroups(0).ChartData(0).Y.Clear()
        C1ChartSr.ChartGroups(0).ChartData(1).X.Clear()
        C1ChartSr.ChartGroups(0).ChartData(1).Y.Clear()
        C1ChartSr.ChartArea.AxisY.Text = getResourceString(rsStrings.lblDepth) & " " & getUnitStr_Length
        C1ChartSr.ChartArea.AxisX.Text = "Cyclic Shear" & getUnitStr_Stress
        C1ChartSr.ChartArea.AxisY.Min = 0
    End Sub

End Class
