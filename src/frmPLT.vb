' Plate loading test form: it loads a project row and its load/gauge readings, averages the
' readings into settlements, finds the load cycles, derives Ks and Es per cycle, plots settlement
' against stress, and saves, prints, exports or deletes the project. Loading goes frmPLT_Load →
' LoadProjectData while IsLoading is True, so checkbox events raised during the load do not start
' DoCalculate. Editing a reading recalculates that row through CalculateRow. DoCalculate reuses
' CalculateRow and fills dgResults. DoSave writes the master row first and then replaces every
' detail row under ProjectID. ProjectID, strParts and thisProject are shared by load, save, delete
' and print.
Imports NovoTools.Project
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart

Public Class frmPLT

    ''' <summary>
    ''' Key of the PLTproj and PLTdetail rows. Zero on entry means a new project, and the load
    ''' replaces it with MAX+1. Save As sets it to -1 so the save inserts a new row.
    ''' </summary>
    Public ProjectID As Long
    ''' <summary>
    ''' Set by DoDelete before closing, so ThisFormClosing does not offer to save a project that was
    ''' just deleted.
    ''' </summary>
    Public blnDeleted As Boolean
    Public strNotes As String = "{no notes}"
    Private thisProject As New NovoTools.Project(False)
    ''' <summary>
    ''' Stays True until frmPLT_Load has filled the controls. DoCalculate exits while it is set, so
    ''' CheckedChanged fired by the load does no work.
    ''' </summary>
    Private IsLoading As Boolean = True
    ''' <summary>
    ''' Read from the master row and written back unchanged on update. A new insert stores the
    ''' literal '1' instead.
    ''' </summary>
    Private strMaster, strDetail, strParts As String

    ''' <summary>
    ''' Fills thisProject, the input boxes and dgTest from the database. The shared Peysanj4_CNN is
    ''' closed after each reader. If no master row matches, the controls keep the defaults set in
    ''' frmPLT_Load.
    ''' </summary>
    Private Sub LoadProjectData()
        Try
            strMaster = "SELECT * FROM PLTproj Where ProjectID=" & ProjectID
            strDetail = "SELECT * FROM PLTdetail Where ProjectID=" & ProjectID & " ORDER BY ID"

            Dim rs As OleDb.OleDbDataReader = DB_GetRecords(strMaster)
            If rs.Read = True Then
                With thisProject
                    .JobTitle = rs("Title")
                    .JobCode = rs("Code")
                    .Client = rs("Client")
                    .Address = rs("Location")
                    ' Only calcBy, chkBy, Remarks and GaugeFactor are checked for null here. The
                    ' other columns are assigned directly.
                    .CalculatedBy = IIf(IsDBNull(rs("calcBy")), "", rs("calcBy"))
                    .CheckedBy = IIf(IsDBNull(rs("chkBy")), "", rs("chkBy"))
                    .Remarks = IIf(IsDBNull(rs("Remarks")), "", rs("Remarks"))
                End With
                txtDepth.Text = rs("Depth")
                txtPLTdia.Text = rs("Diameter")
                ' The stored Cond value is used as a list index, so it must fall within cmbCond's
                ' item range.
                cmbCond.SelectedIndex = rs("Cond")
                strParts = rs("PartsString")
                ' Projects saved without a gauge factor get the same unit default as a new form:
                ' 0.001 for Imperial and 0.01 otherwise.
                If IsDBNull(rs("GaugeFactor")) = True Then
                    txtGaugeFactor.Text = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, "0.001", "0.01")
                Else
                    txtGaugeFactor.Text = rs("GaugeFactor")
                End If
                ' No flag column is read. Modification is considered on when the stored Ks and
                ' modified Ks differ; with either one null (not saved) it is off.
                chkModify.Checked = Not IsDBNull(rs("Ks")) AndAlso Not IsDBNull(rs("KsModified")) AndAlso rs("KsModified") <> rs("Ks")
            End If
            rs.Close()
            Peysanj4_CNN.Close()

            rs = DB_GetRecords(strDetail)
            ' More than four columns marks the newer PLTdetail layout with separate S1..S3
            ' readings. Older layouts are refused and the form closes.
            If rs.FieldCount > 4 Then   ' New version of database
                With dgTest
                    ' Each record is written to row Rows.Count-2 and then a row is added. Starting
                    ' from 3, n records give 3+n rows, and removing 2 leaves the header plus n
                    ' data rows. With no records only the header remains.
                    .Rows.Count = 3
                    While rs.Read
                        .SetData(.Rows.Count - 2, "f", rs("p"))
                        .SetData(.Rows.Count - 2, "s1", rs("s1"))
                        .SetData(.Rows.Count - 2, "s2", rs("s2"))
                        .SetData(.Rows.Count - 2, "s3", rs("s3"))
                        .Rows.Count += 1
                    End While
                    .Rows.Count -= 2        'last empty row
                End With
            Else
                MsgBox("You are using an old PEYSANJ database. Please send this database to us in order to make it compatible with new version.", MsgBoxStyle.Exclamation)
                rs.Close()
                Peysanj4_CNN.Close()
                Me.Close()
            End If

            rs.Close()
            Peysanj4_CNN.Close()

        Catch ex As OleDb.OleDbException
            Peysanj4_CNN.Close()
            MsgBox(ex.Message)
        End Try

        ' Runs even after an OleDb error, so the caption and the shared project info always
        ' reflect thisProject.
        UpdateFormCaption()
    End Sub

    ''' <summary>
    ''' Recomputes the settlement and stress of every reading, plots them, picks the cycle peaks,
    ''' and fills dgResults with one row per cycle. Column 0 of stress holds the settlement in cm
    ''' and column 1 the stress in kgf/cm². Columns 2 and 3 hold the settlement and stress of the
    ''' chosen cycle points, with index jj counting those points.
    ''' </summary>
    Public Sub DoCalculate()

        ' Guards against calls raised while frmPLT_Load is still filling the controls.
        If IsLoading Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Dim ii As Integer, jj As Integer, plateArea As Single, pPrev As Single
        ' One row per processed reading. The loop below visits grid rows 1 to Rows.Count-2, so the
        ' final grid row is not included.
        Dim stress(dgTest.Rows.Count - 2, 3) As Object
        ClearCharts()

        ' Plate area in cm². Example: a 30 cm plate gives π/4·900 ≈ 706.9 cm², so a load of 7069
        ' kgf gives a stress of 10 kgf/cm².
        plateArea = Math.PI / 4 * (ConvTo_cm(Val(txtPLTdia.Text))) ^ 2

        dgResults.Rows.Count = 1

        Try
            Dim ks As Single, ksMod As Single, es As Single
            For ii = 1 To dgTest.Rows.Count - 2
                'stress and settlement calculations
                CalculateRow(ii)    'Calculate Avereage S
                ' Imperial settlements are in inches, so they are multiplied by 2.54 to keep the
                ' calculation in cm. The chart divides by 2.54 again and plots the value in the
                ' user's units.
                stress(ii - 1, 0) = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, Val(dgTest.GetData(ii, "s")) * 2.54, Val(dgTest.GetData(ii, "s")))
                stress(ii - 1, 1) = ConvTo_kgf(dgTest.GetData(ii, "f")) / plateArea

                'Plotting data points
                chPLT.ChartGroups(0).ChartData(0).X.Add(IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, stress(ii - 1, 0) / 2.54, stress(ii - 1, 0)))
                chPLT.ChartGroups(0).ChartData(0).Y.Add(ConvKgcm2_To(stress(ii - 1, 1), True))

                'Determining P1 And Corrseponding Settlement
                If ii = 1 Then  'changing first point to zero
                    ' The first reading always becomes cycle point 0 and supplies P1 of results
                    ' row 1, whatever its stress.
                    pPrev = 0
                    stress(0, 2) = stress(0, 0)    'changing first point to zero
                    stress(0, 3) = stress(0, 1)    'changing first point to zero

                    dgResults.Rows.Count += 1
                    dgResults.SetData(dgResults.Rows.Count - 1, "pb", String.Format(CStr(Math.Round(ConvKgcm2_To(stress(0, 3), True), 3)), "N2"))
                Else
                    ' The previous reading counts as a cycle peak when the stress then drops and
                    ' that peak is not below the last one found. Example: stresses 0,1,2,1,0,3,2
                    ' record the 2 at ii=4. The drop at ii=5 is skipped because 1 < 2. The 3 is
                    ' recorded at ii=7, which gives jj=2.
                    If (stress(ii - 1, 1) < stress(ii - 2, 1)) And (stress(ii - 2, 1) >= pPrev) Then
                        pPrev = stress(ii - 2, 1)
                        jj += 1
                        stress(jj, 2) = stress(ii - 2, 0)
                        stress(jj, 3) = stress(ii - 2, 1)

                        dgResults.Rows.Count += 1
                        dgResults.SetData(dgResults.Rows.Count - 1, "pb", Math.Round(ConvKgcm2_To(stress(jj, 3), True), 3))
                    End If
                End If
            Next

            'Calculating Ks
            For ii = 0 To jj - 1
                ' Secant slope between consecutive cycle points: the stress rise divided by the
                ' settlement rise, in kgf/cm³. Equal settlements give a zero divisor.
                ks = (stress(ii + 1, 3) - stress(ii, 3)) / (stress(ii + 1, 2) - stress(ii, 2))
                ' ModifyKs works on ks. Its result is divided by the display factor for one
                ' kgf/cm³ so that ConvKgcm3_To below gives the same scale for ks and ksMod.
                ksMod = ModifyKs(ks) / ConvKgcm3_To(1, True)

                ' Example: ks = 5 kgf/cm³ on a 30 cm plate gives 5·30·0.8775·0.85 ≈ 111.9 kgf/cm².
                ' The checkbox chooses the modified or the raw Ks.
                es = (IIf(chkModify.Checked, ksMod, ks) * ConvTo_cm(Val(txtPLTdia.Text))) * 0.8775000000000001 * 0.85

                ' Row k pairs P1 (point k-1, written when that point was found) with P2 (point k)
                ' and the Ks between them.
                dgResults.SetData(ii + 1, "cyc", "#" & (ii + 1))
                dgResults.SetData(ii + 1, "pt", Math.Round(ConvKgcm2_To(stress(ii + 1, 3), True), 3))
                dgResults.SetData(ii + 1, "ks", Math.Round(ConvKgcm3_To(ks, True), 2))
                dgResults.SetData(ii + 1, "ks_mod", Math.Round(ConvKgcm3_To(ksMod, True), 2))
                dgResults.SetData(ii + 1, "es", Math.Round(ConvKgcm2_To(es, True), 2))           'ES Terzaghi
            Next

            ' Removes the last row added, which holds only the final peak's P1 and no Ks. With no
            ' peaks found, only the header remains.
            dgResults.Rows.Count -= 1
            SetChartAppearance(chPLT)
            DecorateFlexGrid(dgTest)
            DecorateFlexGrid(dgResults)

            chPLT.ChartArea.AxisX.Compass = CompassEnum.South

        Catch ex As Exception
            MsgBox(ex.Message & ii)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns False, and opens the job info editor, when the title, address or code is empty.
    ''' DoSave stops in that case.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = True

        If thisProject.JobTitle = "" Then
            MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            DoEditJobInfo()
            ValidateData = False
            Exit Function
        End If
        If thisProject.Address = "" Or thisProject.JobCode = "" Then
            MsgBox("Project address and code should be entered!", MsgBoxStyle.Exclamation)
            DoEditJobInfo()
            ValidateData = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Doubles single quotes so text values can sit inside the quoted literals of the built SQL.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns True only when the master row and all detail rows are written. On a failed
    ''' validation or an exception it returns False, which ThisFormClosing uses to keep the form
    ''' open.
    ''' </summary>
    Public Function DoSave(Optional ByVal blnSaveAs As Boolean = False) As Boolean

        If ValidateData() = False Then Exit Function

        Dim str As String

        If blnSaveAs = True Then
            ' No row has ID -1, so the existence check below fails and a new ID is taken from
            ' MAX+1.
            ProjectID = -1
            MsgBox(getResourceString("saveas"), MsgBoxStyle.Exclamation)
            DoEditJobInfo()
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The first cycle's Ks and the Ks that Es uses: the load ticks chkModify when they differ.
            ' A loaded project shows no results until it is calculated, so they are worked out here.
            If dgResults.Rows.Count <= 1 Then DoCalculate()
            Dim ks As Double = 0, ksUsed As Double = 0
            ' Both values come from the rounded, display-unit figures in results row 1, not from
            ' the unrounded calculation.
            If dgResults.Rows.Count > 1 Then ks = Val(dgResults.GetData(1, "ks")) : ksUsed = Val(dgResults.GetData(1, IIf(chkModify.Checked, "ks_mod", "ks")))
            Dim rs As OleDb.OleDbDataReader = DB_GetRecords("SELECT * FROM PLTproj WHERE ProjectID=" & ProjectID)
            ' An existing row is updated in place. Otherwise a new row is inserted under a fresh
            ' ID.
            If rs.Read Then
                rs.Close()
                Peysanj4_CNN.Close()
                str = "UPDATE PLTproj SET Title='" & SqlText(thisProject.JobTitle) & "',Client='" & SqlText(thisProject.Client)
                str &= "',Location='" & SqlText(thisProject.Address) & "',Code='" & SqlText(thisProject.JobCode)
                str &= "',chkBy='" & SqlText(thisProject.CheckedBy) & "',calcBy='" & SqlText(thisProject.CalculatedBy)
                str &= "',Remarks='" & SqlText(thisProject.Remarks)
                str &= "',units=" & Units.CurrentUnitSystem

                str &= ",Depth=" & Val(txtDepth.Text) & ",Diameter=" & Val(txtPLTdia.Text)
                str &= ",Cond=" & cmbCond.SelectedIndex & ",GaugeFactor=" & Val(txtGaugeFactor.Text)
                str &= ",PartsString='" & SqlText(strParts) & "',Ks=" & ks & ",KsModified=" & ksUsed & " WHERE ProjectID=" & ProjectID
            Else    'new project
                rs.Close()
                Peysanj4_CNN.Close()

                ' The new ID replaces the one chosen on load, so the detail rows below follow the
                ' inserted row.
                ProjectID = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PLTproj") 'getNewID
                str = "INSERT INTO PLTproj (ProjectID,Title,Client,Location,Code,chkBy, calcBy,Remarks,Cond,Diameter,Depth,GaugeFactor,PartsString,Units,Ks,KsModified) VALUES("
                str &= ProjectID & ",'" & SqlText(thisProject.JobTitle) & "','" & SqlText(thisProject.Client) & "','" & SqlText(thisProject.Address) & "','" & SqlText(thisProject.JobCode) & "','" & SqlText(thisProject.CheckedBy) & "','" & SqlText(thisProject.CalculatedBy) & "','" & SqlText(thisProject.Remarks)
                str &= "'," & cmbCond.SelectedIndex & "," & Val(txtPLTdia.Text) & "," & Val(txtDepth.Text) & "," & Val(txtGaugeFactor.Text) & ",'1'," & Units.CurrentUnitSystem & "," & ks & "," & ksUsed & ")"
            End If
            DB_ExecuteCommand(str)

            'Delete preveous Test Data:
            DB_ExecuteCommand("DELETE * FROM PLTdetail Where ProjectID=" & ProjectID)

            ' Detail rows are deleted and reinserted, so removed grid rows do not survive a save.
            ' Blank gauge cells are stored as NULL.
            For ii = 1 To dgTest.Rows.Count - 2
                strDetail = "INSERT INTO PLTdetail(ProjectID,P,S1,S2,S3) VALUES(?,?,?,?,?)"
                ' Readings are rewritten under the saved project's ID, so Save As writes them to the
                ' new project and leaves the old one as it was. Values go in as parameters.
                Dim cmd As New OleDb.OleDbCommand(strDetail, Peysanj4_CNN)
                cmd.Parameters.AddWithValue("?", ProjectID) : cmd.Parameters.AddWithValue("?", Val(dgTest.GetData(ii, "f")))
                cmd.Parameters.AddWithValue("?", IIf(dgTest.GetData(ii, "s1") Is Nothing, DBNull.Value, Val(dgTest.GetData(ii, "s1"))))
                cmd.Parameters.AddWithValue("?", IIf(dgTest.GetData(ii, "s2") Is Nothing, DBNull.Value, Val(dgTest.GetData(ii, "s2"))))
                cmd.Parameters.AddWithValue("?", IIf(dgTest.GetData(ii, "s3") Is Nothing, DBNull.Value, Val(dgTest.GetData(ii, "s3"))))
                cmd.ExecuteNonQuery()
            Next


            Me.Cursor = Cursors.Default
            DoSave = True

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            DoSave = False
        End Try

    End Function


    ''' <summary>
    ''' Enables frmMain's project commands whenever this form is activated.
    ''' </summary>
    Private Sub frmPLT_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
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

    Private Sub frmPLT_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        ' When another MDI child has already become active, its own Activated handler owns the
        ' buttons, so they are left alone.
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
    ''' Defaults are set before LoadProjectData so that a new project, or a saved one with a null
    ''' gauge factor, shows unit-appropriate values.
    ''' </summary>
    Private Sub frmPLT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.Location = New Point(0, 0)
        cmbCond.SelectedIndex = 0
        uL1.Text = getUnitStr_Length()
        uL2.Text = getUnitStr_Length()
        txtGaugeFactor.Text = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, "0.001", "0.01")
        uL3.Text = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, "in", "mm")

        If ProjectID = 0 Then
            ProjectID = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PLTproj") 'getNewID
        End If
        LoadProjectData()
        ClearCharts()
        SetChartAppearance(chPLT)
        dgTest.Cols("s").StyleDisplay.BackColor = ReadOnlyBackcolor

        ' Cleared only after loading, so user changes from now on can recalculate.
        IsLoading = False

        dgTest.Rows(0).Height = 33
        dgTest.Cols("s").Width = 70
        dgTest.KeyActionEnter = KeyActionEnum.MoveAcross
        dgResults.Cols("es").Width = 50

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Empties the plotted data and rewrites the axis titles and grid headers in the current units.
    ''' The headers are not touched when the chart has no series.
    ''' </summary>
    Private Sub ClearCharts()
        If chPLT.ChartGroups(0).ChartData.SeriesList.Count = 0 Then Exit Sub
        chPLT.ChartGroups(0).ChartData(0).X.Clear()
        chPLT.ChartGroups(0).ChartData(0).Y.Clear()
        chPLT.ChartGroups(0).ChartData(1).X.Clear()
        chPLT.ChartGroups(0).ChartData(1).Y.Clear()

        chPLT.ChartArea.AxisX.Text = "Settlement (" & IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, "in)", "cm)")
        chPLT.ChartArea.AxisY.Text = "Stress (" & getUnitStr_Stress(True) & ")"

        With dgResults
            .SetData(0, "pb", "P1 (" & getUnitStr_Stress(True) & ")")
            .SetData(0, "pt", "P2 (" & getUnitStr_Stress(True) & ")")
            .SetData(0, "ks", "Ks (" & getUnitStr_Ks() & ")")
            .SetData(0, "ks_mod", "Mod. Ks (" & getUnitStr_Ks() & ")")
            .SetData(0, "es", "Es (" & getUnitStr_Stress(True) & ")")
        End With
        With dgTest
            .SetData(0, "f", "Load (" & getUnitStr_Force() & ")")
            ' Gauge headers show the factor and unit, for example "#1 (0.01mm)", and are refreshed
            ' only when ClearCharts runs.
            .SetData(0, "s1", "#1 (" & txtGaugeFactor.Text & uL3.Text & ")")
            .SetData(0, "s2", "#2 (" & txtGaugeFactor.Text & uL3.Text & ")")
            .SetData(0, "s3", "#3 (" & txtGaugeFactor.Text & uL3.Text & ")")
            .SetData(0, "s", "Ave. S (" & IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, "in)", "cm)"))
        End With
    End Sub

    ''' <summary>
    ''' Builds the report in frmPreview's shared print document. A page break comes before the test
    ''' parameters, then the readings table. A blank text with a break after it sends the results
    ''' table and the chart image to the following page.
    ''' </summary>
    Public Sub DoPrint()
        Me.Cursor = Cursors.WaitCursor
        Dim tmptable As New C1.C1Preview.RenderTable
        Dim tmpimage As C1.C1Preview.RenderImage
        Dim txt As C1.C1Preview.RenderText
        Dim mdoc As C1.C1Preview.C1PrintDocument = frmPreview.c1PrnDoc

        frmPreview.InitPrintDoc("Plate Loading Test Report", thisProject)
        txt = New C1.C1Preview.RenderText("Test Depth = " & txtDepth.Text & " " & uL1.Text & vbNewLine _
        & "Plate Diameter = " & txtPLTdia.Text & " " & uL2.Text & vbNewLine _
        & "Gauge Factor = " & txtGaugeFactor.Text & " " & uL3.Text & vbNewLine _
        & "Moisture Condition : " & cmbCond.Text)
        txt.BreakBefore = C1.C1Preview.BreakEnum.Page
        mdoc.Body.Children.Add(txt)

        tmptable = CreatTableFromFlexgrid(dgTest, 2, 5, 17)
        mdoc.Body.Children.Add(tmptable)
        txt = New C1.C1Preview.RenderText(" ")
        txt.BreakAfter = C1.C1Preview.BreakEnum.Page
        mdoc.Body.Children.Add(txt)

        tmptable = CreatTableFromFlexgrid(dgResults, 2, 3.5, 17)
        tmptable.BreakBefore = C1.C1Preview.BreakEnum.Page
        mdoc.Body.Children.Add(tmptable)

        tmpimage = New C1.C1Preview.RenderImage(myProject.GenerateImageFromChart(chPLT, 1.5, False))
        tmpimage.X = 2
        tmpimage.Y = 12
        tmpimage.Width = 17
        tmpimage.Height = 15
        mdoc.Body.Children.Add(tmpimage)

        ' Errors during generation are ignored, so the preview is still shown.
        On Error Resume Next
        mdoc.Generate()
        mdoc = Nothing
        Me.Cursor = Cursors.Default
        frmPreview.Show()
    End Sub

    Private Sub chPLT_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chPLT.MouseUp
        ShowChartTool(chPLT)
    End Sub
    Private Sub chPLT_ShowTooltip(ByVal sender As Object, ByVal e As C1.Win.C1Chart.ShowTooltipEventArgs) Handles chPLT.ShowTooltip
        Dim dp As Point
        Dim x As Double, y As Double
        dp = chPLT.PointToClient(MousePosition)        ' Keep track of the mouse location.

        On Error Resume Next
        ' Converts the mouse position to data coordinates and shows them rounded to two decimals.
        ' Late binding on sender relies on the Resume Next above.
        If sender.Group.CoordToDataCoord(dp.X, dp.Y, x, y) Then
            e.TooltipText = sender.label & vbCrLf & "X=" & Math.Round(x, 2) & vbCrLf _
               & "Y=" & Math.Round(y, 2)
        End If
    End Sub

#Region "Form Utilities: Export, Print, PrintPreview, Help, Exit, Save, and SaveAs"
    'Handeles Exit
    Private Sub ThisFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A deleted project closes without the save prompt.
        If blnDeleted Then Exit Sub
        Dim ans As Integer = MsgBox(getResourceString("save_close") & vbCrLf & vbCrLf & _
        "YES : Save data and then close" & vbCrLf & "NO : Close without saving" & vbCrLf & _
        "CANCEL : Do not close the form", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Close")
        If ans = MsgBoxResult.Yes Then
            ' The form stays open if the save fails or validation stops it.
            e.Cancel = Not DoSave()
        ElseIf ans = MsgBoxResult.Cancel Then
            e.Cancel = True
        End If
        Me.Cursor = Cursors.Default
    End Sub

    'Handles CHM Help
    Private Sub ShowCHMhelp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowPeysanjHelp(Me, "35")
    End Sub

#End Region

#Region "Form Utilities: Edit job details and Export"

    Private Sub dgTest_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles dgTest.CellChanged
        'computing average s
        CalculateRow(e.Row)
    End Sub

    ''' <summary>
    ''' Averages whichever of the three gauge readings are filled and multiplies by the gauge
    ''' factor. The metric result is divided by 10, taking mm to cm. Example: readings 120 and 130
    ''' with factor 0.01 give 125·0.01 = 1.25 mm, stored as 0.125 cm. A row with no readings keeps
    ''' its old average.
    ''' </summary>
    Private Sub CalculateRow(ByVal ii As Integer)
        If ii = 0 Then Exit Sub
        Dim count As Short, sum As Single
        ' An empty cell is skipped. A cell holding 0 still counts toward the average.
        If dgTest.GetData(ii, "s1") IsNot Nothing Then count += 1 : sum += Val(dgTest.GetData(ii, "s1"))
        If dgTest.GetData(ii, "s2") IsNot Nothing Then count += 1 : sum += Val(dgTest.GetData(ii, "s2"))
        If dgTest.GetData(ii, "s3") IsNot Nothing Then count += 1 : sum += Val(dgTest.GetData(ii, "s3"))
        If count > 0 Then
            If Units.CurrentUnitSystem = enUnitSystems.Imperial Then
                dgTest.SetData(ii, "s", sum / count * Val(txtGaugeFactor.Text))
            Else
                dgTest.SetData(ii, "s", sum / count * Val(txtGaugeFactor.Text) / 10)
            End If
        End If
    End Sub

    Public Sub DoEditJobInfo()
        thisProject.EditProjectInfo(False, False, IIf(Units.CurrentUnitSystem <> enUnitSystems.Imperial, True, False), False, True)
        UpdateFormCaption()
    End Sub

    Public Sub DoExport()
        With thisProject.Export
            .Clear()
            .AddExportOption(dgTest, "Test Data", enExportObject.FlexGrid)
            .AddExportOption(dgResults, "Resulted Ks and Es Table", enExportObject.FlexGrid)
            .AddExportOption(chPLT, "Plate Load Test Plot", enExportObject.C1Chart)
            .ShowExportDialog(Me.BackColor, False)
        End With
    End Sub

    ''' <summary>
    ''' Removes the project's master and detail rows after confirmation, then closes without the
    ''' save prompt.
    ''' </summary>
    Public Sub DoDelete()
        Try
            If MsgBox(getResourceString("proj_del") & vbCrLf & vbCrLf & _
            thisProject.JobTitle, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            DB_ExecuteCommand("DELETE FROM PLTproj WHERE ProjectID=" & ProjectID)
            DB_ExecuteCommand("DELETE FROM PLTdetail WHERE ProjectID=" & ProjectID)
            blnDeleted = True
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Changing the option reruns the whole calculation so that Es reflects the chosen Ks. During
    ''' the load this call is ignored.
    ''' </summary>
    Private Sub chkModify_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkModify.CheckedChanged
        DoCalculate()
    End Sub

    Private Sub UpdateFormCaption()
        On Error Resume Next
        ' Keeps the text before the first colon and appends the title, so repeated calls replace
        ' the title instead of adding to it.
        Me.Text = Me.Text.Split(":"c)(0).TrimEnd() & " :: " & thisProject.JobTitle
        updatePublicProjectInfo(thisProject)
    End Sub

    Private Sub dgTest_KeyDown(sender As Object, e As KeyEventArgs) Handles dgTest.KeyDown
        ' Shift+Delete removes the current reading row after a yes/no confirmation.
        If e.Shift And e.KeyCode = Keys.Delete Then
            If MsgBox(getResourceString("proj_del"), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then Exit Sub
            dgTest.Rows.Remove(dgTest.Row)
        End If
    End Sub

End Class
