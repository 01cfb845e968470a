Imports NovoTools.Project

Public Class frmAllowable

    ''' <summary>
    ''' ProjectID 0 marks a project that has never been saved. Load then fills defaults instead of
    ''' reading the database, and DoSave takes the next free ID.
    ''' </summary>
    Public ProjectID As Long
    ''' <summary>
    ''' DoDelete sets this before closing, so FormClosing skips its save prompt for a project that
    ''' no longer exists.
    ''' </summary>
    Public blnDeleted As Boolean
    ''' <summary>
    ''' DoCalculate rebuilds this with one settlement note per width and L/B. It falls back to "{no
    ''' notes}" when a run writes nothing.
    ''' </summary>
    Public strNotes As String = "{no notes}"
    ''' <summary>
    ''' These details grids are created in code, not placed on the form. DoCalculate sets their
    ''' columns and adds one row per width and L/B: bearing terms here, elastic settlement terms in
    ''' dgDetails2.
    ''' </summary>
    Public dgDetails As New C1.Win.C1FlexGrid.C1FlexGrid
    Public dgDetails2 As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Holds the job info. A new project copies the last-used public info into it, and a saved one
    ''' reads it from its Allowable row.
    ''' </summary>
    Private thisProject As New NovoTools.Project(False)

    ''' <summary>The footing inputs in the order of the table's columns (Fields).</summary>
    Private Function Boxes() As TextBox()
        ' The order here must match Fields, the label and unit arrays in Load, the defaults and
        ' the v() indexes in ReadInputs. Each box name starts with a three-letter prefix that Load
        ' and DoPrint strip to find the matching "lbl" and "u" labels.
        Return {txtDf, txtGWL, txtSF, txtAllowS, txtV, txtMB, txtML, txtHB, txtEta, txtBeta, txtErEs, txtRig, txtGammaA, txtABcons}
    End Function
    ''' <summary>
    ''' LoadProjectData reads these Allowable columns by position into Boxes, and DoSave writes
    ''' Boxes back in the same order.
    ''' </summary>
    Private Const Fields As String = "Df,GWL,SF,AllowSettl,V,MB,ML,HB,Eta,Beta,ErEs,Rigidity,GammaAbove,ABcons"
    ''' <summary>
    ''' These Soil columns follow dgSoil's column order. The load fills grid column j from field j,
    ''' and the save writes column 0 as text and the rest as numbers.
    ''' </summary>
    Private Const SoilFields As String = "Description,Z1,Z2,Density,C,Fi,Su,Es,Mu,Cc,Cs,Pc,e,PreConsolidated"
    ' Settlement is shown in cm, or in inches in the Imperial system, as mdlFuncs reports it.
    Private Function SettlUnit() As Single
        ' For example, an Imperial allowable settlement of 1 becomes 2.54 cm internally, and a
        ' computed 5.08 cm is shown as 2.
        Return IIf(Units.CurrentUnitSystem = enUnitSystems.Imperial, 2.54, 1)
    End Function

    Private Sub frmAllowable_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        frmMain.grpActions.Enabled = True
        frmMain.tbCommands.Selected = True
        EnableCommands(True)
    End Sub

    Private Sub frmAllowable_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        ' If another MDI child has just become active, this returns early so that child's
        ' Activated handler keeps the command buttons enabled. The buttons are switched off only
        ' when this form is still the active child or none remains.
        If frmMain.ActiveMdiChild IsNot Nothing AndAlso frmMain.ActiveMdiChild IsNot Me Then Exit Sub
        EnableCommands(False)
        frmMain.tbProjects.Selected = True
    End Sub

    ''' <summary>
    ''' Toggles the main form's buttons that act on the active calculation form.
    ''' </summary>
    Private Sub EnableCommands(ByVal v As Boolean)
        With frmMain
            .btnDelete.Enabled = v
            .btnDetail.Enabled = v
            .btnExport.Enabled = v
            .btnSave.Enabled = v
            .btnCopy.Enabled = v
            .btnCalc.Enabled = v
            .btnPrint.Enabled = v
            .btnJobInfo.Enabled = v
            .btnExit.Enabled = v
        End With
    End Sub

    Private Sub frmAllowable_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        Dim uL As String = getUnitStr_Length(), uS As String = getUnitStr_Stress(), uW As String = getUnitStr_UnitWeight()
        ' uSe follows SettlUnit. Moments are shown as force and length joined by a dot.
        Dim uSe As String = IIf(SettlUnit() = 1, "cm", "in"), uM As String = getUnitStr_Force() & "." & uL
        Dim lt() As String = {"Df", getResourceString("gwlfooting"), getResourceString("fos"), getResourceString("allowsettl"),
            getResourceString("vertload") & " V", getResourceString("moment") & " MB", getResourceString("moment") & " ML",
            getResourceString("horload") & " HB", "Base inclination", "Ground inclination", getResourceString("eres"),
            getResourceString("rig"), getResourceString("gamma_above_footing"), "Unsaturated Sc multiplier"}
        ' Dimensionless inputs (factor of safety, Er/Es, rigidity, multiplier) get an empty unit
        ' caption.
        Dim ut() As String = {uL, uL, "", uSe, getUnitStr_Force(), uM, uM, getUnitStr_Force(), "deg", "deg", "", "", uW, ""}
        For i As Integer = 0 To Boxes.Length - 1
            ' For example, txtDf gives the suffix "Df", so its caption goes to lblDf and its unit
            ' to uDf.
            grpFooting.Controls("lbl" & Boxes(i).Name.Substring(3)).Text = lt(i)
            grpFooting.Controls("u" & Boxes(i).Name.Substring(3)).Text = ut(i)
        Next
        chkCircle.Text = "Circular footing (B = diameter)"
        ' Column order matches SoilFields. Z1 has no input meaning because ReadInputs overwrites
        ' it.
        Dim st() As String = {"Description", "Z1 (" & uL & ")", getResourceString("lyrbottom") & " (" & uL & ")", getResourceString("density") & " (" & uW & ")",
            "C (" & uS & ")", "Fi (deg)", "Su (" & uS & ")", "Es (" & uS & ")", "Mu", "Cc", "Cs", "Pc (" & uS & ")", "e", "Pre-cons. (1=yes)"}
        For i As Integer = 0 To st.Length - 1
            dgSoil.SetData(0, i, st(i))
        Next
        ' Z1 is shaded as read-only since each layer top is copied from the bottom of the layer
        ' above.
        dgSoil.Cols("z1").StyleDisplay.BackColor = ReadOnlyBackcolor
        ' The last, untitled column receives the governing mode ("settlement" or "shear failure")
        ' written by DoCalculate.
        Dim rt() As String = {getResourceString("footingwidth") & " (" & uL & ")", "L/B", "Qult (" & uS & ")", getResourceString("shear_failure") & " (" & uS & ")",
            getResourceString("settlement") & " (" & uS & ")", getResourceString("settl_elastic") & " (" & uSe & ")", getResourceString("settl_cons") & " (" & uSe & ")", getResourceString("allowbearing") & " (" & uS & ")", ""}
        For i As Integer = 0 To rt.Length - 1
            dgResults.SetData(0, i, rt(i))
        Next
        For Each dg As C1.Win.C1FlexGrid.C1FlexGrid In {dgSoil, dgResults}
            DecorateFlexGrid(dg)
            dg.Styles.Fixed.WordWrap = True
            ' The header row is taller so that the wrapped captions with units fit.
            dg.Rows(0).Height = 34
        Next

        ' A new project (ID 0 until its first save) takes the job info last used; defaults are
        ' given in internal units and shown in the display ones.
        If ProjectID = 0 Then
            getProjectInfoFromPublic(thisProject)
            ' Example values: Df 150 cm and GWL 1000 cm are shown in the current length unit. The
            ' allowable settlement of 2.5 cm shows as 2.5 in cm or about 0.98 in inches. Unit
            ' weight 0.0018 kg/cm3 is converted the same way.
            Dim dv() As Single = {Math.Round(ConvCm_To(150), 2), Math.Round(ConvCm_To(1000), 2), 3, Math.Round(2.5 / SettlUnit(), 2), 0, 0, 0, 0, 0, 0, 1, 1, Math.Round(ConvKgcm3_To(0.0018), 2), 1}
            For i As Integer = 0 To dv.Length - 1
                Boxes(i).Text = dv(i)
            Next
        Else
            LoadProjectData()
        End If
        UpdateFormCaption()
    End Sub

    ''' <summary>
    ''' Opens the shared connection when needed and adds the values as parameters in order. OleDb
    ''' binds "?" placeholders by position, not by name, so values must follow the order of the "?"
    ''' marks. Callers close the connection themselves.
    ''' </summary>
    Private Function DbCommand(ByVal sql As String, ByVal values() As Object) As OleDb.OleDbCommand
        If Peysanj4_CNN.State <> ConnectionState.Open Then Peysanj4_CNN.Open()
        DbCommand = New OleDb.OleDbCommand(sql, Peysanj4_CNN)
        For i As Integer = 0 To values.Length - 1
            DbCommand.Parameters.AddWithValue("@p" & i, values(i))
        Next
    End Function

    Private Sub LoadProjectData()
        Try
            ' The "& """ on each field turns a database null into an empty string, so null columns
            ' load as blank boxes.
            Dim rs As OleDb.OleDbDataReader = DbCommand("SELECT * FROM Allowable WHERE ProjectID=?", {ProjectID}).ExecuteReader
            If rs.Read Then
                With thisProject
                    .JobTitle = rs("Title") & "" : .Client = rs("Client") & "" : .Address = rs("Location") & ""
                    .JobCode = rs("Code") & "" : .Remarks = rs("Remarks") & ""
                    .CalculatedBy = rs("calcBy") & "" : .CheckedBy = rs("chkBy") & ""
                End With
                Dim f() As String = Fields.Split(","c)
                For i As Integer = 0 To f.Length - 1
                    Boxes(i).Text = rs(f(i)) & ""
                Next
                ' IsCircle is stored as 0 or 1, and any non-zero value checks the box.
                chkCircle.Checked = Val(rs("IsCircle") & "") <> 0
            End If
            ' The first reader must be closed before the same connection runs the Soil query.
            rs.Close()
            rs = DbCommand("SELECT " & SoilFields & " FROM Soil WHERE ProjectID=? ORDER BY ID", {ProjectID}).ExecuteReader
            ' Only the header row is kept before the stored layers are added.
            dgSoil.Rows.Count = 1
            While rs.Read
                dgSoil.Rows.Count += 1
                ' Field j goes to grid column j because SoilFields follows the grid's column
                ' order.
                For j As Integer = 0 To rs.FieldCount - 1
                    dgSoil.SetData(dgSoil.Rows.Count - 2, j, rs(j))
                Next
            End While
            rs.Close()
        Catch ex As Exception
            ' Load errors are shown, not rethrown. Finally still closes the connection.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            Peysanj4_CNN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the inputs with the messages the resources hold for them and turns them into the
    ''' internal units (cm, kg/cm2, kg/cm3, kgf). Layer tops follow the bottom of the layer above.
    ''' </summary>
    Private Function ReadInputs(ByRef F As Foundation, ByRef S() As Soil) As Boolean
        Dim msg As String = ""
        Dim v(13) As Single
        For i As Integer = 0 To 13
            ' Val yields 0 for blank or non-numeric text, so empty boxes are checked as zeros.
            v(i) = Val(Boxes(i).Text)
        Next
        ' Only the first failing check sets msg, and that resource key is the one message shown.
        If CP.FoundationMinWidth <= 0 Or CP.FoundationStep <= 0 Then
            msg = "footingsize_invalid"
        ElseIf CP.FoundationMaxWidth < CP.FoundationMinWidth Or ConvCm_To(CP.FoundationMaxWidth) > 600 Then
            msg = "width_invalid"
        ElseIf v(0) < 0 Then : msg = "ddf_invalid"
        ElseIf v(1) < -v(0) Then : msg = "gwl_invalid"
        ElseIf v(2) <= 1 Then : msg = "fos_invalid"
        ElseIf v(3) <= 0 Then : msg = "all_s_invalid"
        ElseIf v(4) < 0 Or (v(4) = 0 And (v(5) <> 0 Or v(6) <> 0 Or v(7) <> 0)) Then : msg = "vforce_invalid"
        ElseIf v(10) < 1 Then : msg = "eres_invalid"
        ElseIf v(11) <= 0 Or v(11) > 1 Then : msg = "rig_invalid"
        ElseIf v(12) <= 0 Then : msg = "gamma_invalid"
        End If
        If msg <> "" Then
            MsgBox(getResourceString(msg), MsgBoxStyle.Exclamation)
            Return False
        End If
        F = New Foundation
        With F
            ' D is set equal to Df. Allowable settlement is turned into cm through SettlUnit.
            .Df = ConvTo_cm(v(0)) : .D = .Df : .GWL = ConvTo_cm(v(1)) : .SafetyFactor = v(2) : .AllowSettl = v(3) * SettlUnit()
            ' A moment in force.length units becomes kgf times the cm in one display length unit.
            .V = ConvTo_kgf(v(4)) : .MB = ConvTo_kgf(v(5)) * ConvTo_cm(1) : .ML = ConvTo_kgf(v(6)) * ConvTo_cm(1) : .HB = ConvTo_kgf(v(7))
            .Eta = v(8) : .Beta = v(9) : .ErEs = v(10) : .Rigidity_coef = v(11) : .DensityAboveFoundation = ConvTo_kgcm3(v(12))
            .IsCircle = chkCircle.Checked
        End With
        ' The last input is kept in sngAB_cons rather than on the Foundation.
        sngAB_cons = v(13)

        Dim n As Integer = 0
        ' Index 0 stays unused and layers start at 1, so UBound(S) equals the layer count.
        ' DoCalculate relies on this to choose the single-layer method.
        ReDim S(0)
        For r As Integer = 1 To dgSoil.Rows.Count - 1
            ' Rows with no bottom depth are skipped here and in DoSave, so they are neither
            ' checked nor stored.
            If dgSoil.GetData(r, "z2") & "" = "" Then Continue For
            n += 1
            ReDim Preserve S(n)
            With S(n)
                .Description = dgSoil.GetData(r, "desc") & ""
                ' For example, bottoms of 3 and 7 give layers 0–3 and 3–7. The derived tops are
                ' written back into the grid in display units.
                .Z1 = IIf(n = 1, 0, S(n - 1).Z2)
                dgSoil.SetData(r, "z1", Math.Round(ConvCm_To(.Z1), 2))
                .Z2 = ConvTo_cm(Cell(r, "z2")) : .Density = ConvTo_kgcm3(Cell(r, "density"))
                .C = ConvTo_kgcm2(Cell(r, "c")) : .Fi = Cell(r, "fi") : .Su = ConvTo_kgcm2(Cell(r, "su"))
                .Es = ConvTo_kgcm2(Cell(r, "es")) : .Mu = Cell(r, "mu") : .Cc = Cell(r, "cc") : .Cs = Cell(r, "cs")
                .Pc = ConvTo_kgcm2(Cell(r, "pc")) : .e = Cell(r, "e") : .PreConsolidated = Cell(r, "pre") <> 0
                ' These messages are already text, unlike the resource keys used for the footing
                ' checks above.
                If .Z2 <= .Z1 Then
                    msg = "Layer bottom depths must increase downward."
                ElseIf .Density <= 0 Then : msg = getResourceString("density_invalid")
                ElseIf .Fi < 0 Or .Fi > 45 Then : msg = getResourceString("phi_invalid")
                ' C may not be negative. A layer with Fi 0 needs a positive C or Su.
                ElseIf .C < 0 Or (.Fi = 0 And .C <= 0 And .Su <= 0) Then : msg = getResourceString("coh_invalid")
                End If
            End With
            ' Checking stops at the first bad layer.
            If msg <> "" Then Exit For
        Next
        ' n stays 0 when no row has a bottom depth.
        If n = 0 Then msg = "Enter at least one soil layer."
        If msg <> "" Then
            MsgBox(msg, MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Function Cell(ByVal r As Integer, ByVal col As String) As Single
        ' An empty or missing cell reads as 0.
        Return Val(dgSoil.GetData(r, col) & "")
    End Function

    ''' <summary>The L/B list that frmOptions keeps in Config.txt ("N=" then "LBi=" after "[L/B FOR EXCEL]").</summary>
    Private Function ReadLBList() As List(Of Single)
        ReadLBList = New List(Of Single)
        ' The list follows the exact line "[L/B FOR EXCEL]". The next line holds "N=count",
        ' followed by count lines whose values come after "=". For example, "N=2", "LB1=1" and
        ' "LB2=2" give {1, 2}.
        Dim lines() As String = IO.File.ReadAllLines(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Config.txt")
        Dim k As Integer = Array.IndexOf(lines, "[L/B FOR EXCEL]")
        For i As Integer = 1 To Val(Split(lines(k + 1), "=")(1))
            ReadLBList.Add(Val(Split(lines(k + 1 + i), "=")(1)))
        Next
    End Function

    Private Sub AddRow(ByVal dg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal values() As Object)
        dg.Rows.Count += 1
        ' Values beyond the column count are dropped, and missing ones leave cells empty.
        For j As Integer = 0 To Math.Min(values.Length, dg.Cols.Count) - 1
            dg.SetData(dg.Rows.Count - 1, j, values(j))
        Next
    End Sub

    Private Sub SetupDetails(ByVal dg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal captions As String)
        ' The column count comes from the "|"-separated captions, which fill row 0 in order.
        dg.Cols.Count = Split(captions, "|").Length
        DecorateDetailsGrid(dg)
        For j As Integer = 0 To dg.Cols.Count - 1
            dg.SetData(0, j, Split(captions, "|")(j))
        Next
    End Sub

    ''' <summary>
    ''' For each width and L/B: the allowable pressure by shear (Bearing / factor of safety), by
    ''' settlement (the largest stepped pressure whose Se x rigidity factor + Sc stays within the allowable
    ''' settlement) and the smaller of the two.
    ''' </summary>
    Public Sub DoCalculate()
        Dim F As Foundation, S() As Soil = Nothing
        If Not ReadInputs(F, S) Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A circular footing uses only L/B 1, with no config file read.
            Dim LBs As List(Of Single) = IIf(F.IsCircle, New List(Of Single) From {1}, ReadLBList())
            Dim uL As String = " (" & getUnitStr_Length() & ")", uS As String = " (" & getUnitStr_Stress() & ")"
            Dim uSe As String = IIf(SettlUnit() = 1, " (cm)", " (in)")
            ' Bearing returns its working values as "|"-separated text in this column order, and
            ' AddRow splits that text across these columns.
            SetupDetails(dgDetails, "B" & uL & "|L" & uL & "|H" & uL & "|C" & uS & "|Fi (deg)|" & getResourceString("density") & " (" & getUnitStr_UnitWeight() & ")|eB (cm)|eL (cm)|B'" & uL & "|L'" & uL &
                "|Af (" & getUnitStr_Length() & "2)|Nc|Nq|Ng|Sc|Sq|Sg|Df/B|K|dc|dq|dg|Ca" & uS & "|q'" & uS & "|Qult" & uS)
            SetupDetails(dgDetails2, "B" & uL & "|L" & uL & "|Es" & uS & "|Mu|H" & uL & "|I1|I2|I|Fox|q" & uS & "|Se" & uSe & "|Se x " & getResourceString("rig") & uSe)
            dgResults.Rows.Count = 1
            strNotes = ""
            Dim names As String = ""
            For Each lb As Single In LBs
                names &= IIf(names = "", "", "|") & "L/B=" & lb
            Next
            ' One series name per L/B, in the order of LBs, so ChartData(k) below receives the
            ' points for LBs(k).
            chAllowable.PropBag = names & ";#" & getResourceString("footingwidth") & uL & "|" & getResourceString("allowbearing") & uS
            SetChartAppearance(chAllowable)
            chAllowable.ChartArea.AxisX.Compass = C1.Win.C1Chart.CompassEnum.South
            ' Exactly one layer (UBound 1, since index 0 is unused) selects the single-layer
            ' bearing method.
            Dim method As calcMethods = IIf(UBound(S) = 1, CP.Bearing_SingleLayer, CP.Bearing_MultiLayer)

            ' Widths run from min to max in steps, inclusive. For example, min 100, max 300 and
            ' step 50 give iB 0 to 4, five widths. The added 0.001 keeps float rounding from
            ' dropping the last width.
            For iB As Integer = 0 To Int((CP.FoundationMaxWidth - CP.FoundationMinWidth) / CP.FoundationStep + 0.001)
                For k As Integer = 0 To LBs.Count - 1
                    F.B = CP.FoundationMinWidth + iB * CP.FoundationStep
                    F.L = F.B * LBs(k)
                    F.Stress = 0
                    PrepareArrays(F, S)
                    Dim txtQ As String = ""
                    Dim qult As Single = Bearing(F, S, method, txtQ)
                    ' For example, qult 6 with a factor of safety of 3 gives qs 2.
                    Dim qs As Single = qult / F.SafetyFactor
                    AddRow(dgDetails, Split(txtQ, "|"))

                    ' The averages for settlement (not those for bearing); StressDepth divides by the stress.
                    F.Stress = IIf(qs > 0, qs, 1)
                    RecalculateAveSoil(F, S)
                    Dim qd As Single = 0, se As Single = 0, sc As Single = 0, txtSe As String = "", txtSc As String = ""
                    ' An L/B of 10 or more is treated as a strip and uses the strip stress step.
                    Dim stp As Single = IIf(LBs(k) >= 10, CP.StripStressStep, CP.SpreadStressStep)
                    ' Stresses rise from the minimum. The first one whose Se × rigidity + Sc
                    ' exceeds the allowable settlement ends the loop, so qd keeps the last passing
                    ' stress. For example, if 1.5 gives 2.3 cm and 2.0 gives 2.7 cm against 2.5
                    ' cm, qd is 1.5. If even the first step fails, qd and both settlements stay 0.
                    For iq As Integer = 0 To Int((CP.SpreadMaxStress - CP.SpreadMinStress) / stp + 0.001)
                        F.Stress = CP.SpreadMinStress + iq * stp
                        Dim t1 As String = "", t2 As String = ""
                        Dim s1 As Single = Settl_Elastic(F, S, CP.Settl_Elastic, t1)
                        Dim s2 As Single = Settl_Consol(F, S, CP.Settl_Consol, t2)
                        If s1 * F.Rigidity_coef + s2 > F.AllowSettl Then Exit For
                        qd = F.Stress : se = s1 : sc = s2 : txtSe = t1 : txtSc = t2
                    Next
                    ' If qd equals qs, the mode label below reports shear failure.
                    Dim qa As Single = Math.Min(qs, qd)

                    ' The extra last column is the rigidity-adjusted Se in cm or inches.
                    AddRow(dgDetails2, Split(txtSe & "|" & Math.Round(se * F.Rigidity_coef / SettlUnit(), 2), "|"))
                    strNotes &= "B=" & Math.Round(ConvCm_To(F.B), 2) & uL & " , L/B=" & LBs(k) & " , q=" & Math.Round(ConvKgcm2_To(qd), 2) & uS & vbNewLine
                    ' Only the first "|" field of the consolidation text goes into the notes,
                    ' followed by Sc.
                    strNotes &= Split(txtSc, "|")(0) & "Sc=" & Math.Round(sc / SettlUnit(), 2) & uSe & vbNewLine & vbNewLine
                    AddRow(dgResults, {Math.Round(ConvCm_To(F.B), 2), LBs(k), Math.Round(ConvKgcm2_To(qult), 2), Math.Round(ConvKgcm2_To(qs), 2),
                        Math.Round(ConvKgcm2_To(qd), 2), Math.Round(se * F.Rigidity_coef / SettlUnit(), 2), Math.Round(sc / SettlUnit(), 2),
                        Math.Round(ConvKgcm2_To(qa), 2), getResourceString(IIf(qd < qs, "settlement", "shear_failure"))})
                    chAllowable.ChartGroups(0).ChartData(k).X.Add(ConvCm_To(F.B))
                    chAllowable.ChartGroups(0).ChartData(k).Y.Add(ConvKgcm2_To(qa))
                Next
            Next
            If strNotes = "" Then strNotes = "{no notes}"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Function ValidateData() As Boolean
        If thisProject.JobTitle = "" Then
            MsgBox(getResourceString("jobinfo"), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            DoEditJobInfo()
            Return False
        End If
        If thisProject.Address = "" Or thisProject.JobCode = "" Then
            MsgBox("Project address and code should be entered!", MsgBoxStyle.Exclamation)
            DoEditJobInfo()
            Return False
        End If
        Return True
    End Function

    ''' <summary>Saves the job info, the inputs and the layers; a new project and Save As take the next free ID.</summary>
    Public Function DoSave(Optional ByVal blnSaveAs As Boolean = False) As Boolean
        ' A failed check returns the default False, which FormClosing uses to keep the form open.
        If ValidateData() = False Then Exit Function
        If blnSaveAs Then
            ' Save As first asks for edited job info, then stores the project under a new ID.
            MsgBox(getResourceString("saveas"), MsgBoxStyle.Exclamation)
            DoEditJobInfo()
        End If
        Dim isNew As Boolean = blnSaveAs Or ProjectID = 0
        If isNew Then ProjectID = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM Allowable")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Nine job and option columns come first, then Fields. vals follows the same order and
            ' ends with ProjectID, which fills the WHERE placeholder of the UPDATE or the last
            ' VALUES slot of the INSERT.
            Dim cols As String = "Title,Client,Location,Code,Remarks,Units,calcBy,chkBy,IsCircle," & Fields
            Dim vals As New List(Of Object)
            With thisProject
                vals.AddRange({.JobTitle, .Client, .Address, .JobCode, .Remarks, CInt(Units.CurrentUnitSystem), .CalculatedBy, .CheckedBy, IIf(chkCircle.Checked, 1, 0)})
            End With
            For Each tb As TextBox In Boxes()
                vals.Add(Val(tb.Text))
            Next
            vals.Add(ProjectID)
            If Not isNew Then
                ' Replace turns "Title,Client,…" into "Title=?,Client=?,…", and the trailing "=?"
                ' closes the last column.
                DbCommand("UPDATE Allowable SET " & Replace(cols, ",", "=?,") & "=? WHERE ProjectID=?", vals.ToArray).ExecuteNonQuery()
            Else
                ' One "?" plus vals.Count − 1 ",?" gives one placeholder per value, ProjectID
                ' included.
                DbCommand("INSERT INTO Allowable (" & cols & ",ProjectID) VALUES (?" & String.Concat(Enumerable.Repeat(",?", vals.Count - 1)) & ")", vals.ToArray).ExecuteNonQuery()
            End If
            ' Layers are replaced as a whole. The old rows are deleted, then each row with a
            ' bottom depth is inserted.
            DbCommand("DELETE FROM Soil WHERE ProjectID=?", {ProjectID}).ExecuteNonQuery()
            ' The placeholders are one for ProjectID plus one per grid column, matching
            ' SoilFields.
            Dim sql As String = "INSERT INTO Soil (ProjectID," & SoilFields & ") VALUES (?" & String.Concat(Enumerable.Repeat(",?", dgSoil.Cols.Count)) & ")"
            For r As Integer = 1 To dgSoil.Rows.Count - 1
                If dgSoil.GetData(r, "z2") & "" = "" Then Continue For
                Dim sv As New List(Of Object) From {ProjectID, dgSoil.GetData(r, "desc") & ""}
                For j As Integer = 1 To dgSoil.Cols.Count - 1
                    sv.Add(Val(dgSoil.GetData(r, j) & ""))
                Next
                DbCommand(sql, sv.ToArray).ExecuteNonQuery()
            Next
            DoSave = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed and the cursor restored whether or not the save succeeded.
            Peysanj4_CNN.Close()
            Me.Cursor = Cursors.Default
        End Try
        UpdateFormCaption()
    End Function

    Public Sub DoPrint()
        Me.Cursor = Cursors.WaitCursor
        Dim mdoc As C1.C1Preview.C1PrintDocument = frmPreview.c1PrnDoc
        frmPreview.InitPrintDoc("Bearing Capacity and Settlement Report", thisProject)
        Dim s As String = ""
        For Each tb As TextBox In Boxes()
            Dim n As String = tb.Name.Substring(3)
            ' Each input becomes a "caption = value unit" line, found through the same name suffix
            ' used in Load.
            s &= grpFooting.Controls("lbl" & n).Text & " = " & tb.Text & " " & grpFooting.Controls("u" & n).Text & vbNewLine
        Next
        If chkCircle.Checked Then s &= chkCircle.Text
        Dim txt As New C1.C1Preview.RenderText(s)
        txt.BreakBefore = C1.C1Preview.BreakEnum.Page
        txt.X = 2 : txt.Y = 3.5
        mdoc.Body.Children.Add(txt)
        mdoc.Body.Children.Add(CreatTableFromFlexgrid(dgSoil, 2, 12, 17))
        Dim tbl As C1.C1Preview.RenderTable = CreatTableFromFlexgrid(dgResults, 2, 3.5, 17)
        tbl.BreakBefore = C1.C1Preview.BreakEnum.Page
        mdoc.Body.Children.Add(tbl)
        Dim img As New C1.C1Preview.RenderImage(myProject.GenerateImageFromChart(chAllowable, 1.5, False))
        img.BreakBefore = C1.C1Preview.BreakEnum.Page
        img.X = 2 : img.Y = 3.5 : img.Width = 17 : img.Height = 12
        mdoc.Body.Children.Add(img)
        ' From here on, errors are skipped, so the cursor is still reset and the preview shown
        ' even if Generate raises.
        On Error Resume Next
        mdoc.Generate()
        Me.Cursor = Cursors.Default
        frmPreview.Show()
    End Sub

    Public Sub DoExport()
        With thisProject.Export
            .Clear()
            .AddExportOption(dgSoil, "Soil layers", enExportObject.FlexGrid)
            .AddExportOption(dgResults, "Allowable bearing pressure", enExportObject.FlexGrid)
            .AddExportOption(chAllowable, "Allowable bearing pressure chart", enExportObject.C1Chart)
            .ShowExportDialog(Me.BackColor, False)
        End With
    End Sub

    Public Sub DoEditJobInfo()
        thisProject.EditProjectInfo(False, False, Units.CurrentUnitSystem <> enUnitSystems.Imperial, False, True)
        UpdateFormCaption()
    End Sub

    Public Sub DoDelete()
        Try
            ' Answering No leaves both tables untouched.
            If MsgBox(getResourceString("proj_del") & vbCrLf & vbCrLf & thisProject.JobTitle, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ' The project row and its layers are removed together under the same ID.
            DbCommand("DELETE FROM Allowable WHERE ProjectID=?", {ProjectID}).ExecuteNonQuery()
            DbCommand("DELETE FROM Soil WHERE ProjectID=?", {ProjectID}).ExecuteNonQuery()
            Peysanj4_CNN.Close()
            blnDeleted = True
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ThisFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If blnDeleted Then Exit Sub
        Dim ans As Integer = MsgBox(getResourceString("save_close") & vbCrLf & vbCrLf &
        "YES : Save data and then close" & vbCrLf & "NO : Close without saving" & vbCrLf &
        "CANCEL : Do not close the form", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Close")
        If ans = MsgBoxResult.Yes Then
            ' Yes saves, and the form stays open if the save fails or validation stops it. No
            ' closes without saving.
            e.Cancel = Not DoSave()
        ElseIf ans = MsgBoxResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    Private Sub chAllowable_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles chAllowable.MouseUp
        ShowChartTool(chAllowable)
    End Sub

    Private Sub UpdateFormCaption()
        On Error Resume Next
        ' Only the text before the first ":" is kept before " :: title" is appended, so repeated
        ' calls replace the title instead of stacking it. For example, "Allowable :: Old" becomes
        ' "Allowable :: New".
        Me.Text = Me.Text.Split(":"c)(0).TrimEnd() & " :: " & thisProject.JobTitle
        ' The current job info is shared so a new project opened next starts from it.
        updatePublicProjectInfo(thisProject)
    End Sub

End Class
