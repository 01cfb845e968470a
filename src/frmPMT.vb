' Analyses a pressuremeter test for one stored project and saves, prints, exports or deletes it.
' LoadProjectData reads the probe list, the project row, the test P-V readings and the calibration
' readings into cmbProbeType, the text boxes, dgPV and dgCal. DoCalculate copies both grids into
' one working array, which CorrectData and then SelectElasticPhase fill in turn. Their results go
' to the chart chPMT, the details grid dgDetails and lblResult. blnIsLoading is held True during
' form load so that validation is skipped and the points handler does not recalculate. The form
' turns frmMain's action buttons on and off as it gains and loses focus.
Imports System.Math
Imports NovoTools

Public Class frmPMT


    ''' <summary>
    ''' Key of the PMTproj row. frmPMT_Load replaces 0 with MAX+1 for a new project, and save-as
    ''' sets -1 so that DoSave takes its insert path.
    ''' </summary>
    Public ProjectID As Long
    ''' <summary>
    ''' Set by DoDelete so that the closing handler skips its save prompt.
    ''' </summary>
    Public blnDeleted As Boolean
    ''' <summary>
    ''' Replaced by the result text after each calculation that reaches the end.
    ''' </summary>
    Public strNotes As String = "{no notes}"
    '-----------------------------------------------(Report details section)
    Public dgDetails As New C1.Win.C1FlexGrid.C1FlexGrid

    '+++++++++++++++++++++++++++++++++++++++++++++++++(Project database variables)
    Dim thisProject As New Project(False)
    ''' <summary>
    ''' Built by LoadProjectData from ProjectID. The detail and calibration queries sort by P, and
    ''' CorrectData's segment search relies on that order.
    ''' </summary>
    Dim strMaster, strDetail, strCalibr As String
    Dim strProbes As String
    ''' <summary>
    ''' Parallel to cmbProbeType's items by index and filled as the probes are read, so each probe's
    ''' V0 and diameter share its list index. The arrays cover indices 0 to 50.
    ''' </summary>
    Private ProbesV0(50), ProbesDia(50) As Single
    '-----------------------------------------------------------------------------------
    Public blnIsLoading As Boolean
    '-----------------------------------------------------------------------------------
    Dim P1, P2, V1, V2 As Single
    ''' <summary>
    ''' Set by SelectElasticPhase. P1,V1 and P2,V2 are the corrected start and end of the chosen
    ''' elastic range, Vm is their mean volume and Em is the modulus.
    ''' </summary>
    Dim Em, Vm As Single
    '-----------------------------------------------------------------------------------


    Private Sub frmPMT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Enables frmMain's action buttons and selects its commands tab, so that the buttons act
        ' on this form.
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

    Private Sub frmPMT_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' When another child form has become active, its own Activated handler sets the buttons,
        ' so they are left alone. Otherwise no child is left to act on, so they are disabled and
        ' the projects tab is selected.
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
    ''' Runs its steps in order: probes, project row, test readings, calibration readings, then
    ''' calculation. Each reader is closed together with Peysanj4_CNN before the next query. Only
    ''' OleDb errors are caught here.
    ''' </summary>
    Private Sub LoadProjectData()
        Try
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++(1)
            strMaster = "SELECT * FROM PMTproj Where ProjectID=" & ProjectID
            strDetail = "SELECT ID,ProjectID,P,V FROM PMTdetail Where ProjectID=" & ProjectID & " Order By P"
            strCalibr = "SELECT * FROM PMTcalibr Where ProjectID=" & ProjectID & " Order By P"
            strProbes = "SELECT * FROM PMTprobes"
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++(2)
            Dim probeR As OleDb.OleDbDataReader
            probeR = DB_GetRecords(strProbes)
            ' Each name is added first, so Items.Count - 1 is the new item's index and the V0 and
            ' diameter land at the same position.
            While probeR.Read()
                cmbProbeType.Items.Add(probeR("Name"))
                ProbesV0(cmbProbeType.Items.Count - 1) = probeR("V0")
                ProbesDia(cmbProbeType.Items.Count - 1) = probeR("D")
            End While
            ' Selecting index 0 raises SelectedIndexChanged, which gives a new project the first
            ' probe's catalogue V0 and diameter.
            If cmbProbeType.Items.Count > 0 Then cmbProbeType.SelectedIndex = 0
            probeR.Close() : Peysanj4_CNN.Close()
            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++(3)
            Dim rsMain As OleDb.OleDbDataReader
            rsMain = DB_GetRecords(strMaster)
            If rsMain.Read() Then
                'load project info
                With thisProject
                    .JobTitle = rsMain("Title")
                    .JobCode = rsMain("Code")
                    .Client = rsMain("Client")
                    .Address = rsMain("Location")
                    ' The optional fields turn a database null into an empty string. The required
                    ' fields are read directly.
                    .CalculatedBy = IIf(IsDBNull(rsMain("calcBy")), "", rsMain("calcBy"))
                    .CheckedBy = IIf(IsDBNull(rsMain("chkBy")), "", rsMain("chkBy"))
                    .Remarks = IIf(IsDBNull(rsMain("Remarks")), "", rsMain("Remarks"))
                End With

                'load Test data and parameters
                ' Setting the index raises SelectedIndexChanged, whose handler writes the probe's
                ' catalogue V0 into txtV0, so the saved V0 is loaded after it.
                cmbProbeType.SelectedIndex = rsMain("ProbeType")
                txtV0.Text = rsMain("ProbeV0")
                txtDepth.Text = rsMain("Depth")
                txtMu.Text = rsMain("SoilMu")
                txtPoints.Text = rsMain("Points")
                ' Tag keeps the saved point count, because the calculation below overwrites
                ' txtPoints with its own choice.
                txtPoints.Tag = txtPoints.Text
                ' Both a null and a stored -1 display as "-". DoSave turns "-" or an empty box
                ' back into -1.
                txtGWL.Text = IIf(IsDBNull(rsMain("GWL")), "-", rsMain("GWL"))
                If txtGWL.Text = "-1" Then txtGWL.Text = "-"
            End If
            rsMain.Close() : Peysanj4_CNN.Close()

            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++(4)
            'load PV data
            rsMain = DB_GetRecords(strDetail)
            With dgPV
                ' Each record is written at row Count-2 and the count then grows by one. With N
                ' records the count ends at 3+N, and removing 2 leaves a header plus N rows; for
                ' example, 5 records leave 6 rows.
                .Rows.Count = 3
                While rsMain.Read
                    .SetData(.Rows.Count - 2, "p", rsMain.Item("p"))
                    .SetData(.Rows.Count - 2, "v", rsMain.Item("v"))
                    .Rows.Count += 1
                End While
                .Rows.Count -= 2
            End With
            rsMain.Close() : Peysanj4_CNN.Close()


            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++(5)
            'load calibration data
            rsMain = DB_GetRecords(strCalibr)
            With dgCal
                ' Loads the calibration readings the same way and leaves the same row layout.
                .Rows.Count = 3
                While rsMain.Read
                    .SetData(.Rows.Count - 2, "p", rsMain.Item("p"))
                    .SetData(.Rows.Count - 2, "v", rsMain.Item("v"))
                    .Rows.Count += 1
                End While
                .Rows.Count -= 2
            End With
            rsMain.Close() : Peysanj4_CNN.Close()


            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++(6)

            If ProjectID > 0 And dgPV.Rows.Count > 3 Then DoCalculate()

            ' When the saved count differs from the automatic one, the saved count is reapplied as
            ' a forced count and calculated again. For example, saved 5 against an automatic 4
            ' turns force on, restores 5 and recalculates. Validation is still skipped, because
            ' blnIsLoading is still True from frmPMT_Load.
            If Val(txtPoints.Text) <> Val(txtPoints.Tag) Then
                chkForce.Checked = True
                txtPoints.Text = txtPoints.Tag
                DoCalculate()
            End If

        Catch exDB As OleDb.OleDbException
            ' Other exception types are not caught here and pass to the caller.
            MsgBox(exDB.Message)
        End Try
        ' Sits after the Try, so the caption is updated even when a database error stopped the
        ' loading.
        UpdateFormCaption()
    End Sub

    ''' <summary>
    ''' Returns True at once while loading. Otherwise the checks run in order and stop at the first
    ''' failure, and the first two also reopen the job info dialog. DoCalculate and DoSave both
    ''' abort on False.
    ''' </summary>
    Private Function ValidateData() As Boolean
        '-----------------------------------------------------------------------------------
        If blnIsLoading Then Return True
        '-----------------------------------------------------------------------------------
        If thisProject.JobTitle = "" Then
            MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical)
            DoEditJobInfo()
            Return False
        End If
        '-----------------------------------------------------------------------------------
        If thisProject.Address = "" Or thisProject.JobCode = "" Then 'job address and code...
            MsgBox("Project address and code should be entered!", MsgBoxStyle.Exclamation)
            DoEditJobInfo()
            Return False
        End If
        '-----------------------------------------------------------------------------------
        With dgPV
            ' Each grid needs a row count above 3, which with the loading layout means at least
            ' three readings.
            If .Rows.Count <= 3 Or dgCal.Rows.Count <= 3 Then
                Cursor = Cursors.Default
                MsgBox(getResourceString("calibr_invalid"), MsgBoxStyle.Exclamation)
                Return False
            End If
        End With
        '--------------------------------------------------------------
        If thisProject.Client.Length = 0 Or thisProject.JobCode.Length = 0 Or _
            thisProject.Address.Length = 0 Or thisProject.JobTitle.Length = 0 Then
            Cursor = Cursors.Default
            MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Exclamation)
            Return False
        End If
        '--------------------------------------------------------------
        If Val(txtDepth.Text) = 0.0# Then
            Cursor = Cursors.Default
            MsgBox(getResourceString("testdepth"), MsgBoxStyle.Exclamation)
            Return False
        End If
        '--------------------------------------------------------------
        Return True
    End Function

    ''' <summary>
    ''' Validates, clears the charts and copies both grids into one array. CorrectData and then
    ''' SelectElasticPhase fill that array, and the result text is kept in strNotes. Any exception
    ''' is shown in a message box and the cursor is reset.
    ''' </summary>
    Public Sub DoCalculate()
        If Not ValidateData() Then Exit Sub
        Cursor = Cursors.WaitCursor
        ClearCharts()
        '--------------------------------------------------------------
        'points order in output array :
        'P,V : corrected P, corrected V, Pc, Vc,modified Pc
        '--------------------------------------------------------------
        Dim i As Integer
        ' Rows cover the longer of the two grids' data ranges. Columns 0-1 hold raw P and V, 2-3
        ' corrected P and V, 4-5 calibration P and V, and 6-7 the elastic range's end points in
        ' rows 0 and 1.
        Dim arrData(System.Math.Max(dgPV.Rows.Count - 2, dgCal.Rows.Count - 2), 7) As Object
        Try
            '------------------------------------------------------------------------------------------

            For i = 1 To dgPV.Rows.Count - 2
                ' Series 0 is the raw test curve and series 3 the calibration curve. CorrectData
                ' adds series 1 and SelectElasticPhase adds series 2.
                chPMT.ChartGroups(0).ChartData(0).X.Add(dgPV.GetData(i, "p"))
                chPMT.ChartGroups(0).ChartData(0).Y.Add(dgPV.GetData(i, "v"))
                arrData(i - 1, 0) = dgPV.GetData(i, "p")
                arrData(i - 1, 1) = dgPV.GetData(i, "v")
                ' Columns 2 and 3 start as copies. Only the pressure is corrected later, so column
                ' 3 keeps the raw volume.
                arrData(i - 1, 2) = dgPV.GetData(i, "p")
                arrData(i - 1, 3) = dgPV.GetData(i, "v")
            Next i
            '------------------------------------------------------------------------------------------

            For i = 1 To dgCal.Rows.Count - 2
                arrData(i - 1, 4) = dgCal.GetData(i, "p")
                arrData(i - 1, 5) = dgCal.GetData(i, "v")
                chPMT.ChartGroups(0).ChartData(3).X.Add(dgCal.GetData(i, "p"))
                chPMT.ChartGroups(0).ChartData(3).Y.Add(dgCal.GetData(i, "v"))
            Next i
            '------------------------------------------------------------------------------------------
            CorrectData(arrData)

            ' Must follow CorrectData, because it fits lines to the corrected pressures in column
            ' 2.
            SelectElasticPhase(arrData)

            '------------------------------------------------------------------------------------------
            'draw charts...
            SetChartAppearance(chPMT)
            '------------------------------------------------------------------------------------------
            strNotes = lblResult.Text
            chPMT.ChartArea.AxisX.Compass = C1.Win.C1Chart.CompassEnum.South

        Catch ex As Exception
            Cursor = Cursors.Default
            ' The loop index is appended so that a failure inside a loop shows which row was being
            ' handled.
            MsgBox(ex.Message & i)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For each test reading, interpolates the calibration pressure at the same volume and
    ''' subtracts it, then adds a depth term. The result is written to column 2, to chart series 1
    ''' and to the grid's pcorr column.
    ''' </summary>
    Private Sub CorrectData(ByRef arrData(,) As Object)
        '-----------------------------------------------------------------
        'points order :
        'P,V : corrected P, corrected V, Pc, Vc,modified Pc(Pmod)
        '1-Correct P values to remove membrane stiffness error...
        '-----------------------------------------------------------------
        On Error GoTo L0
        Dim i, j As Integer : Dim Dp, corrCal As Single : Dim found As Boolean
        For i = 1 To dgPV.Rows.Count - 2
            Dp = 0.0#
            found = False
            For j = 1 To dgCal.Rows.Count - 2
                ' Takes the first calibration segment whose volume range contains the test volume
                ' and interpolates linearly. Example: a segment from (0.4, 200) to (0.6, 400) and
                ' a test V of 300 give Dp = 0.4 + (100/200)*0.2 = 0.5.
                If arrData(i - 1, 1) >= arrData(j - 1, 5) And arrData(i - 1, 1) <= arrData(j, 5) Then
                    Dp = (arrData(j - 1, 4) + _
                        ((arrData(i - 1, 1) - arrData(j - 1, 5)) / _
                        (arrData(j, 5) - arrData(j - 1, 5))) * _
                    (arrData(j, 4) - arrData(j - 1, 4)))
                    found = True : Exit For
                End If
            Next
            If Not found Then 'the measured volume is beyound calibration range, extend the last segment
                '**********************************************************************************
                j = dgCal.Rows.Count - 3
                Dp = arrData(j - 1, 4) + _
                    ((arrData(i - 1, 1) - arrData(j - 1, 5)) / _
                    (arrData(j, 5) - arrData(j - 1, 5))) * _
                (arrData(j, 4) - arrData(j - 1, 4))
                '**********************************************************************************
            End If
            ' The depth term is the depth times two fixed factors. A metric depth of 10 gives
            ' 10*9.807*0.102 ≈ 10.00, and an imperial depth of 10 gives 10*62.4*0.000488 ≈ 0.305.
            If Units.CurrentUnitSystem = enUnitSystems.Imperial Then
                corrCal = Val(txtDepth.Text) * 62.4
                corrCal = corrCal * 0.000488
            Else
                corrCal = Val(txtDepth.Text) * 9.807
                corrCal = corrCal * 0.102
            End If
            ' The first reading's corrected pressure is fixed at 0, and each other reading gets
            ' raw P - Dp + depth term. Example: raw 3, Dp 0.5 and term 10.00 give 12.5.
            arrData(i - 1, 2) = IIf(i > 1, arrData(i - 1, 0) - Dp + corrCal, 0)
            chPMT.ChartGroups(0).ChartData(1).Y.Add(arrData(i - 1, 3))
            chPMT.ChartGroups(0).ChartData(1).X.Add(arrData(i - 1, 2))
            ' Rounded to two decimals for display only, while the array keeps the full value.
            dgPV.SetData(i, "pcorr", Math.Round(arrData(i - 1, 2), 2))
        Next
        Exit Sub
L0:
        ' Pauses an attached debugger before the error is rethrown.
        Debugger.Break()
        ' The error goes on to DoCalculate, which shows it.
        Throw Err.GetException()
    End Sub

    ''' <summary>
    ''' Tries each window length m and slides each window along the readings. Each window is judged
    ''' against the chord joining its two end points in (corrected P, V). Its error is the sum of
    ''' absolute volume deviations divided by m-1. The best window for each m goes to dgDetails. The
    ''' overall choice then sets P1, P2, V1, V2, Em and the limit pressure shown in lblResult.
    ''' </summary>
    Private Sub SelectElasticPhase(ByRef arrData(,) As Object)
        ' Starts at the largest Single, so the first recorded window always qualifies.
        Dim cMinError As Single = Single.MaxValue
        Dim m, n, nstr, k, mstr, kstr, kEnd As Integer
        Dim avgM, mError, mSlope, mDeflection As Single
        '
        'from each point to point m, fit a line and find 
        'its avg error with each point.
        'find the line with min avg error
        '
        '-----------------------------------------------------------------------------------------------
        If dgPV.Rows.Count - 3 > 0 Then
            ' maxPoints is the array index of the last test point. The window loop only runs when
            ' maxPoints is 6 or more, that is, with at least seven test points. With fewer, mstr
            ' and kEnd stay 0 and both ends of the range are point 0. A forced count above data
            ' rows - 4, the longest window, is cut to it; with 10 test points a request of 7 becomes 6.
            With dgDetails
                ' Keeps only the header row that MakeupDetailsGrid wrote.
                .Rows.Count = 1 ''remove previously listed values
            End With
            '-------------------------------------------------------------------------------------------
            If chkForce.Checked And Val(txtPoints.Text) > (dgPV.Rows.Count - 6) Then txtPoints.Text = dgPV.Rows.Count - 6
            '-------------------------------------------------------------------------------------------
            Dim maxPoints As Integer = dgPV.Rows.Count - 3
            '-------------------------------------------------------------------------------------------
            For m = 3 To maxPoints - 3
                dgDetails.Rows.Count += 1
                avgM = Single.MaxValue
                ' Windows start at index 2 and end no later than maxPoints-2, so the first two and
                ' last two readings never enter a window. With maxPoints 9 and m 3, starts run
                ' from 2 to 5 and the last window spans 5 to 7.
                Dim maxStart As Integer = maxPoints - m - 1
                For n = 2 To maxStart
                    mError = 0
                    For k = n To n + m - 1
                        ' The chord slope is the same for every k in the window. The end points
                        ' deviate by zero, so only interior readings add error.
                        mSlope = (arrData(n, 3) - arrData(n + m - 1, 3)) / (arrData(n, 2) - arrData(n + m - 1, 2))
                        mDeflection = arrData(n, 3) + mSlope * (arrData(k, 2) - arrData(n, 2))
                        ' Example with m=3 and readings V 100, 130, 200 at P 1, 2, 3: the slope is
                        ' 50, the line at P 2 gives 150, and the error is |130-150|/2 = 10.
                        mError += Math.Abs(arrData(k, 3) - mDeflection) / (m - 1)
                    Next k
                    ' The strict comparison keeps the earliest start when errors tie.
                    If mError < avgM Then
                        avgM = mError
                        nstr = n
                        kstr = n + m - 1
                    End If
                Next n
                dgDetails.SetData(dgDetails.Rows.Count - 1, 0, m)
                ' Point numbers are stored 1-based to match the grid rows.
                dgDetails.SetData(dgDetails.Rows.Count - 1, 1, nstr + 1)
                dgDetails.SetData(dgDetails.Rows.Count - 1, 2, kstr + 1)
                dgDetails.SetData(dgDetails.Rows.Count - 1, 3, avgM)
                ' With <=, a longer window with an equal error replaces a shorter one. Under
                ' force, cMinError stays at its start value until the m that matches the requested
                ' count, so that window is always taken. A requested count outside the tried range
                ' leaves both ends at 0.
                If avgM <= cMinError Then
                    If chkForce.Checked Then
                        If m = Val(txtPoints.Text) Then
                            cMinError = avgM
                            mstr = nstr
                            kEnd = kstr
                        End If
                    Else
                        cMinError = avgM
                        mstr = nstr
                        kEnd = kstr
                    End If
                End If
                '---------------------------------------
            Next m

            ' The chosen end points are stored in rows 0 and 1 of columns 6-7 and plotted as
            ' series 2.
            arrData(0, 6) = arrData(mstr, 2)
            arrData(0, 7) = arrData(mstr, 3)
            arrData(1, 6) = arrData(kEnd, 2)
            arrData(1, 7) = arrData(kEnd, 3)
            chPMT.ChartGroups(0).ChartData(2).X.Add(arrData(mstr, 2))
            chPMT.ChartGroups(0).ChartData(2).Y.Add(arrData(mstr, 3))
            chPMT.ChartGroups(0).ChartData(2).X.Add(arrData(kEnd, 2))
            chPMT.ChartGroups(0).ChartData(2).Y.Add(arrData(kEnd, 3))
            '--------------------------------------------------------------
            P1 = arrData(0, 6)
            P2 = arrData(1, 6)
            V1 = arrData(0, 7)
            V2 = arrData(1, 7)
            ' Example: mu 0.33, V0 535, V1 100, V2 200 and P1 2, P2 4 give Vm = 150 and Em =
            ' 2*1.33*685*2/100 ≈ 36.44.
            Vm = (V1 + V2) / 2.0#
            '--------------------------------------------------------------
            'Em = 2(1+mu)(V0+Vm)*(p2-p1)/(v2-v1)
            Em = 2 * (1 + Val(txtMu.Text)) * (Val(txtV0.Text) + Vm) * (P2 - P1) / (V2 - V1)
            '--------------------------------------------------------------

            txtPoints.Text = kEnd - mstr + 1 'auto select # of points

            '--------------------------------------------------------------
            Dim InvVSlope, VLimit, PoLim As Single
            ' VLimit is twice the sum of the probe volume and the volume at the start of the
            ' elastic range; PoLim is the pressure the extended 1/V line reaches at that volume.
            VLimit = 2 * (Val(txtV0.Text) + V1)
            ' InvVSlope is the slope of 1/V against corrected P over the last two test points;
            ' PoLim extends that line to 1/VLimit. Example: V0=535 and V1=100 give VLimit=1270;
            ' last points (9, 350) and (10, 400) give a slope of about -0.000357, so
            ' PoLim = 10 + (1/1270 - 1/400) / -0.000357 ≈ 14.80.
            InvVSlope = ((1 / arrData(maxPoints, 3)) - (1 / arrData(maxPoints - 1, 3))) / (arrData(maxPoints, 2) - arrData(maxPoints - 1, 2))
            PoLim = Math.Round(arrData(maxPoints, 2) + ((1 / VLimit - 1 / arrData(maxPoints, 3)) / InvVSlope), 2)

            ' Two lines of text, which DoCalculate copies to strNotes and DoPrint prints.
            lblResult.Text = "Menard Modulus (Em) = " & Math.Round(Em, 2) _
                & " " & getUnitStr_Stress(False)

            lblResult.Text = lblResult.Text & vbCrLf & "Limit Pressure (Pl) = " & Math.Round(PoLim, 2) _
                & " " & getUnitStr_Stress(False)
            '--------------------------------------------------------------
        End If
        '-----------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Doubles each apostrophe so the text can sit inside a single-quoted SQL literal; site 'A'
    ''' becomes site ''A''.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns False when validation fails, because Exit Function gives the default, and also on an
    ''' exception. It returns True after all three tables are written. ThisFormClosing uses the
    ''' result to decide whether to cancel closing.
    ''' </summary>
    Public Function DoSave(Optional ByVal blnSaveAs As Boolean = False) As Boolean
        If Not ValidateData() Then Exit Function
        Cursor = Cursors.WaitCursor
        Dim strSQL As String
        ' All three statements run only for save-as. The -1 makes the lookup below miss, so a new
        ' record with a new ID is inserted, and the job info dialog opens for the copy.
        If blnSaveAs Then ProjectID = -1 : MsgBox(getResourceString("saveas"), MsgBoxStyle.Exclamation) : DoEditJobInfo()
        Dim rsMain As OleDb.OleDbDataReader
        Try
            rsMain = DB_GetRecords("Select * FROM PMTproj where ProjectID=" & ProjectID)
            ' Whether a row already exists for ProjectID decides between update and insert.
            If rsMain.Read() Then 'update current record
                rsMain.Close() : Peysanj4_CNN.Close()
                '----------------------------------------------project info
                strSQL = "UPDATE PMTproj SET Title='" & SqlText(thisProject.JobTitle) & _
                    "',Client='" & SqlText(thisProject.Client)
                strSQL = strSQL & "',Location='" & SqlText(thisProject.Address) & _
                    "',Code='" & SqlText(thisProject.JobCode)
                strSQL = strSQL & "',chkBy='" & SqlText(thisProject.CheckedBy) & _
                    "',calcBy='" & SqlText(thisProject.CalculatedBy)
                strSQL = strSQL & "',Remarks='" & SqlText(thisProject.Remarks)
                ' The unit system is stored as its numeric value.
                strSQL = strSQL & "',units=" & Units.CurrentUnitSystem
                '---------------------------------------------- other info
                strSQL = strSQL & ",ProbeType=" & cmbProbeType.SelectedIndex & ",ProbeV0=" & Val(txtV0.Text)
                strSQL = strSQL & ",Depth=" & Val(txtDepth.Text) & ",SoilMu=" & Val(txtMu.Text) & _
                    ",GWL=" & IIf(txtGWL.Text = "-" Or txtGWL.Text = "", -1, Val(txtGWL.Text))
                strSQL = strSQL & ",Points=" & Val(txtPoints.Text) & " WHERE ProjectID=" & ProjectID
            Else 'make new record
                rsMain.Close() : Peysanj4_CNN.Close()
                ' The new key is one above the current maximum.
                ProjectID = CLng(DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PMTproj"))
                strSQL = "INSERT INTO PMTproj (ProjectID,Title,Client,Location,Code,chkBy,calcBy,Remarks,ProbeType,ProbeV0,Depth,SoilMu,Points,GWL,Units) VALUES("
                strSQL = strSQL & ProjectID & ",'" & SqlText(thisProject.JobTitle) & "','" & SqlText(thisProject.Client) & "','" & SqlText(thisProject.Address) & "','" & SqlText(thisProject.JobCode) & "','" & _
                    SqlText(thisProject.CheckedBy) & "','" & SqlText(thisProject.CalculatedBy) & "','" & SqlText(thisProject.Remarks)
                strSQL = strSQL & "'," & cmbProbeType.SelectedIndex & "," & Val(txtV0.Text)
                strSQL = strSQL & "," & Val(txtDepth.Text) & "," & _
                    Val(txtMu.Text) & "," & Val(txtPoints.Text) & "," & IIf(txtGWL.Text = "-" Or txtGWL.Text = "", -1, Val(txtGWL.Text)) & "," & Units.CurrentUnitSystem & ")"
            End If

            ' The master row is written before the detail rows, so they use the final ProjectID
            ' that the insert branch may have just assigned.
            DB_ExecuteCommand(strSQL)


            ' Detail and calibration rows are deleted and re-inserted under the saved project's ID,
            ' so save-as writes them to the new project and leaves the old one as it was. Cells go
            ' in as parameters through Val, so an empty or text cell is stored as 0.
            DB_ExecuteCommand("DELETE * FROM PMTdetail Where ProjectID=" & ProjectID)
            ' Covers the same rows, 1 to Count-2, that DoCalculate reads.
            For i As Integer = 1 To dgPV.Rows.Count - 2
                Dim cmd As New OleDb.OleDbCommand("INSERT INTO PMTdetail(ProjectID,P,V) VALUES(?,?,?)", Peysanj4_CNN)
                cmd.Parameters.AddWithValue("?", ProjectID) : cmd.Parameters.AddWithValue("?", Val(dgPV.GetData(i, "p"))) : cmd.Parameters.AddWithValue("?", Val(dgPV.GetData(i, "v")))
                cmd.ExecuteNonQuery()
            Next
            DB_ExecuteCommand("DELETE * FROM PMTcalibr Where ProjectID=" & ProjectID)
            For i As Integer = 1 To dgCal.Rows.Count - 2
                Dim cmd As New OleDb.OleDbCommand("INSERT INTO PMTcalibr(ProjectID,P,V) VALUES(?,?,?)", Peysanj4_CNN)
                cmd.Parameters.AddWithValue("?", ProjectID) : cmd.Parameters.AddWithValue("?", Val(dgCal.GetData(i, "p"))) : cmd.Parameters.AddWithValue("?", Val(dgCal.GetData(i, "v")))
                cmd.ExecuteNonQuery()
            Next
            Cursor = Cursors.Default : Return True

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Empties the X and Y values of all four series and reapplies the chart appearance. On Error
    ''' Resume Next lets the remaining clears run if one fails.
    ''' </summary>
    Private Sub ClearCharts()
        On Error Resume Next
        chPMT.ChartGroups(0).ChartData(0).X.Clear()
        chPMT.ChartGroups(0).ChartData(1).X.Clear()
        chPMT.ChartGroups(0).ChartData(2).X.Clear()
        chPMT.ChartGroups(0).ChartData(3).X.Clear()

        chPMT.ChartGroups(0).ChartData(0).Y.Clear()
        chPMT.ChartGroups(0).ChartData(1).Y.Clear()
        chPMT.ChartGroups(0).ChartData(2).Y.Clear()
        chPMT.ChartGroups(0).ChartData(3).Y.Clear()

        SetChartAppearance(chPMT)
    End Sub

    Private Sub frmPMT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        ' Stays True through LoadProjectData and the grid setup, so the handlers fired by setting
        ' values there skip validation and recalculation.
        blnIsLoading = True
        ClearCharts()
        '-----------------------------------------------------------------------------------
        'add drop down points
        '-----------------------------------------------------------------------------------
        Dim i As Integer = 1
        ' Offers point counts from 1 to 20 in the points list.
        Do While i <= 20
            txtPoints.Items.Add(i.ToString)
            i += 1
        Loop
        '-----------------------------------------------------------------------------------
        If ProjectID = 0 Then ProjectID = CLng(DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PMTproj"))
        ' For a new ID no master row exists, so the fields keep their defaults and the grids stay
        ' empty.
        LoadProjectData()
        '-----------------------------------------------------------------------------------
        uL1.Text = getUnitStr_Length()
        uL2.Text = getUnitStr_Length()
        ' The volume unit label is reused in the grid headers and in the printed report.
        uV1.Text = IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, "in3", "cm3")
        '-----------------------------------------------------------------------------------
        dgPV.RightToLeft = RightToLeft.No
        dgCal.RightToLeft = RightToLeft.No
        '-----------------------------------------------------------------------------------
        dgCal.SetData(0, "p", "P (" & getUnitStr_Stress(False) & ")")
        dgCal.SetData(0, "v", "V (" & uV1.Text & ")")
        dgPV.SetData(0, "p", "P (" & getUnitStr_Stress(False) & ")")
        dgPV.SetData(0, "v", "V (" & uV1.Text & ")")
        dgPV.SetData(0, "pcorr", "Corr. P (" & getUnitStr_Stress(False) & ")")
        '-----------------------------------------------------------------------------------
        MakeupDetailsGrid()
        '-----------------------------------------------------------------------------------
        DecorateFlexGrid(dgPV)
        DecorateFlexGrid(dgCal)
        ' Enter moves across, so a P and then a V can be typed row by row.
        dgPV.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        dgCal.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        '----------------------------------------------------
        blnIsLoading = False
        '----------------------------------------------------
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Overwrites V0 with the catalogue value each time the probe changes. The diameter label
    ''' always reads mm.
    ''' </summary>
    Private Sub cmbProbeType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProbeType.SelectedIndexChanged
        'set default values for the probe
        txtV0.Text = ProbesV0(cmbProbeType.SelectedIndex)
        lblDia.Text = "Diameter (mm) =" & ProbesDia(cmbProbeType.SelectedIndex)
    End Sub

    Private Sub AddProbes()
        ' Opens the options dialog modally on its third tab.
        Dim frmNew As New frmOptions
        frmNew.TabControl1.SelectedIndex = 2
        frmNew.ShowDialog()
    End Sub


    ''' <summary>
    ''' Builds the report in frmPreview's document. It holds a parameter page, the test and
    ''' calibration tables with an image, then a page with the results text, the details table and
    ''' the chart image. It then generates the document and shows the preview.
    ''' </summary>
    Public Sub DoPrint()
        Cursor = Cursors.WaitCursor
        Dim rText As New C1.C1Preview.RenderText("")
        Dim rText1 As C1.C1Preview.RenderText
        Dim rTable As New C1.C1Preview.RenderTable(dgPV.Rows.Count + 5, 4)
        Dim rImage As C1.C1Preview.RenderImage
        With frmPreview.c1PrnDoc
            frmPreview.InitPrintDoc("Pressure-Meter Test Analysis Report" & vbCrLf & "(ASTM D4719)", thisProject)
            rText = New C1.C1Preview.RenderText("Test Depth = " & txtDepth.Text & " " & uL1.Text & vbCrLf)

            With rText
                .Text &= "Water Level = " & txtGWL.Text & " " & uL2.Text & vbCrLf
            End With
            With rText
                .Text &= "Poisson Ratio = " & txtMu.Text & vbCrLf
            End With

            With rText
                .Text &= "Probe Type : " & cmbProbeType.Text & vbCrLf
            End With
            With rText
                .Text &= "Probe Vo = " & txtV0.Text & " " & uV1.Text & vbCrLf & vbCrLf & vbCrLf
            End With
            With rText
                ' The spacing places each heading over one of the two tables, which are placed at
                ' different horizontal positions.
                .Text &= "Feild test data                         Calibration test data"
            End With
            rText.BreakBefore = C1.C1Preview.BreakEnum.Page
            .Body.Children.Add(rText)
            '
            'add data grids
            '
            rTable = CreatTableFromFlexgrid(dgPV, 2, 6.5, 4)
            .Body.Children.Add(rTable)
            '
            rTable = CreatTableFromFlexgrid(dgCal, 7, 6.5, 4)
            .Body.Children.Add(rTable)

            rImage = New C1.C1Preview.RenderImage(Label1.Image)
            rImage.X = 13 : rImage.Y = 5.5
            .Body.Children.Add(rImage)
            rText1 = New C1.C1Preview.RenderText("")
            rText1.BreakAfter = C1.C1Preview.BreakEnum.Page
            .Body.Children.Add(rText1)

            rText1 = New C1.C1Preview.RenderText(lblResult.Text)
            rText1.BreakBefore = C1.C1Preview.BreakEnum.Page
            .Body.Children.Add(rText1)

            rTable = CreatTableFromFlexgrid(dgDetails, 2, 4.5, 17)
            .Body.Children.Add(rTable)


            rImage = New C1.C1Preview.RenderImage(myProject.GenerateImageFromChart(chPMT, 1.2, False))
            rImage.X = 1.5 : rImage.Y = 11 : rImage.Width = 17.5 : rImage.Height = 8
            .Body.Children.Add(rImage)


            ' Errors while generating are ignored, so the preview is still shown.
            On Error Resume Next
            .Generate()
        End With
        Cursor = Cursors.Default
        frmPreview.Show()
    End Sub
    '--------------------------------------------------------------
    Private Sub chPMT_MouseUp(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles chPMT.MouseUp
        ShowChartTool(chPMT)
    End Sub

    Private Sub chPMT_ShowTooltip(ByVal sender As Object, _
        ByVal e As C1.Win.C1Chart.ShowTooltipEventArgs) _
        Handles chPMT.ShowTooltip
        '////////////////////////////////////////////////////////////////////////////
        'translates coordinate to values
        '////////////////////////////////////////////////////////////////////////////
        Dim pt As Point = chPMT.PointToClient(Control.MousePosition)
        On Error Resume Next
        Dim x As Double
        Dim y As Double
        ' sender is used late-bound. The mouse position is converted to chart data coordinates,
        ' and the tooltip shows the series label and both values rounded to two decimals.
        If sender.Group.CoordToDataCoord(pt.X, pt.Y, x, y) Then
            e.TooltipText = _
                sender.label & Chr(13) & Chr(10) & _
                "X=" & Math.Round(x, 2) & Chr(13) & Chr(10) & _
                "Y=" & Math.Round(y, 2)
        End If
    End Sub
    '////////////////////////////////////////////////////////////////////////////
    Private Sub ThisFormClosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles MyBase.FormClosing
        ' A deleted project has already left the database, so there is nothing to save.
        If blnDeleted Then Exit Sub
        Dim ans As Integer = MsgBox(getResourceString("save_close") _
            & vbCrLf & vbCrLf & "YES : Save data and then close" _
            & vbCrLf & "NO : Close without saving" & vbCrLf & _
            "CANCEL : Do not close the form", _
            MsgBoxStyle.YesNoCancel Or _
            MsgBoxStyle.Question, "Close")
        If ans = MsgBoxResult.Yes Then
            ' A failed or rejected save keeps the form open.
            e.Cancel = Not DoSave()
        ElseIf ans = MsgBoxResult.Cancel Then
            e.Cancel = True
        End If
        Cursor = Cursors.Default
    End Sub
    '////////////////////////////////////////////////////////////////////////////
    Private Sub ShowCHMhelp(ByVal sender As Object, _
            ByVal e As System.ComponentModel.CancelEventArgs) _
            Handles Me.HelpButtonClicked
        ShowPeysanjHelp(Me, "40")
    End Sub
    '--------------------------------------------------------------
    Private Sub txtPoints_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoints.SelectedItemChanged
        ' Does nothing until the project has a client and at least 3 points are chosen.
        If thisProject.Client = "" Or Val(txtPoints.Text) < 3 Then Exit Sub
        If Not blnIsLoading Then DoCalculate()
    End Sub

    Private Sub chkForce_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkForce.CheckedChanged
        ' The points list is editable only when the count is forced.
        txtPoints.Enabled = chkForce.Checked
    End Sub

    Private Sub lnkProbes_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkProbes.LinkClicked
        AddProbes()
    End Sub

    Public Sub DoEditJobInfo()
        ' Refreshes the caption afterwards so that a changed title shows.
        thisProject.EditProjectInfo(False, False, Not (Units.CurrentUnitSystem = enUnitSystems.Imperial), False, True)
        UpdateFormCaption()
    End Sub

    Public Sub DoExport()
        ' The export list is rebuilt on each call so that entries do not repeat.
        With thisProject.Export
            .Clear()
            .AddExportOption(dgPV, "Test Data", Project.enExportObject.FlexGrid)
            .AddExportOption(dgCal, "Calibration Data", Project.enExportObject.FlexGrid)
            .AddExportOption(chPMT, "Pressuremeter Test Plot", Project.enExportObject.C1Chart)
            .ShowExportDialog(Me.BackColor, False)
        End With
    End Sub

    Private Sub MakeupDetailsGrid()
        With dgDetails
            ' The four columns match what SelectElasticPhase writes for each window length.
            .Cols.Count = 4

            .SetData(0, 0, "# points in elastic zone")
            .SetData(0, 1, "From point #")
            .SetData(0, 2, "To point #")
            .SetData(0, 3, "Minimum Error")
            DecorateDetailsGrid(dgDetails)
        End With
    End Sub

    Public Sub DoDelete()
        ''-----------------------------------------------------------------------------
        Try
            ' Answering No cancels. Otherwise the rows for ProjectID are removed from all three
            ' tables.
            If MsgBox(getResourceString("proj_del") & vbCrLf & vbCrLf & thisProject.JobTitle, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            DB_ExecuteCommand("DELETE FROM PMTproj WHERE ProjectID=" & ProjectID)
            DB_ExecuteCommand("DELETE FROM PMTdetail WHERE ProjectID=" & ProjectID)
            DB_ExecuteCommand("DELETE FROM PMTcalibr WHERE ProjectID=" & ProjectID)
            ' Set before Close so that the closing handler skips its save prompt.
            blnDeleted = True
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub UpdateFormCaption()
        On Error Resume Next
        ' Keeps the text before the first colon, so repeated calls replace the title instead of
        ' adding another one.
        Me.Text = Me.Text.Split(":")(0) & " :: " & thisProject.JobTitle
        updatePublicProjectInfo(thisProject)
    End Sub

    Private Sub dgCal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgCal.KeyDown
        '-----------------------------------------------------------------------------
        If e.Shift And e.KeyCode = Keys.Delete Then
            If MsgBox(getResourceString("proj_del"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            dgCal.Rows.Remove(dgCal.Row) : Exit Sub
        End If
    End Sub

    Private Sub dgPV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPV.KeyDown
        '-----------------------------------------------------------------------------
        If e.Shift And e.KeyCode = Keys.Delete Then
            If MsgBox(getResourceString("proj_del"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ' Works the same way as the calibration grid handler, for the test readings.
            dgPV.Rows.Remove(dgPV.Row) : Exit Sub
        End If
    End Sub
End Class
