Imports C1.Win.C1FlexGrid

Public Class GridTests

    ' Details: frmKdyn fills its details grid; the grid saved with its fixed (header) cells reads back as tab-separated rows.
    <Fact>
    Public Sub DetailsGridSavedWithSaveExcelReadsBack()
        PrepareProgram()
        myProject.JobTitle = "Grid test"
        Dim f As New frmKdyn
        f.Show()
        f.txtA.Text = "0" : f.txtB.Text = "90" : f.txtFi.Text = "30" : f.txtDelta.Text = "0.5"
        f.DoCalculate()
        Dim file = Path.GetTempFileName()
        f.dgDetails.SaveExcel(file, FileFlags.IncludeFixedCells)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal(f.dgDetails.Rows.Count, lines.Length)
        f.Dispose()
        Assert.Equal("Kv (g)" & vbTab & "Kh (g)" & vbTab & "Kae" & vbTab & "Kpe", lines(0))
        Dim row2 = lines(2).Split(vbTab(0))
        Assert.Equal({"0", "0.1"}, row2.Take(2).ToArray())
        Assert.InRange(CDbl(row2(2)), 0.35, 0.4)
    End Sub

    ' PLT: typing the three gauge readings of a row raises CellChanged, and frmPLT puts their average settlement in "s".
    <Fact>
    Public Sub PltGridEditRecalculatesAverageSettlement()
        PrepareProgram()
        Dim f As New frmPLT
        f.Show()
        Dim g = f.dgTest
        For Each kv In {"s1=120", "s2=130", "s3=140"}
            UserTypes(g, 1, kv.Split("="c)(0), kv.Split("="c)(1))
        Next
        Dim s = g.GetData(1, "s"), rows = g.Rows.Count
        f.Dispose()
        ' Metric units: gauge factor 0.01 mm, so the 130 average is 1.3 mm = 0.13 cm; a new empty row follows the edited one.
        Assert.Equal(0.13, CDbl(s), 4)
        Assert.Equal(3, rows)
    End Sub

    ' Open projects: two saved bearing projects are listed newest first, right below the header, and read back by column name.
    <Fact>
    Public Sub OpenListsSavedProjectsByColumnName()
        PrepareProgram()
        Dim titles = {"Grid A " & Guid.NewGuid.ToString("N"), "Grid B " & Guid.NewGuid.ToString("N")}
        For Each t In titles
            Insert("INSERT INTO Allowable (ProjectID, Title, Client, Location, Code, Units) VALUES ((SELECT IFNULL(MAX(ProjectID), 0) + 1 FROM Allowable), ?, ?, ?, ?, ?)", t, "Client", "Street 1", "C-1", 1)
        Next
        Dim f As New frmOpen
        f.Show()
        Dim g = f.dgInfo1
        Dim got = {g.GetData(1, "title"), g.GetData(2, "title"), g.GetData(1, "address")}
        f.Dispose()
        Assert.Equal({titles(1), titles(0), "Street 1"}, got)
    End Sub

    ' Open projects: a bearing project's remarks are listed as stored, and saving the list keeps them.
    <Fact>
    Public Sub OpenListsAndSavesTheStoredRemarks()
        PrepareProgram()
        Dim title = "Remarks " & Guid.NewGuid.ToString("N")
        Insert("INSERT INTO Allowable (ProjectID, Title, Client, Location, Code, Remarks, Units) VALUES ((SELECT IFNULL(MAX(ProjectID), 0) + 1 FROM Allowable), ?, 'Client', 'Street 1', 'C-1', 'Dense sand', 1)", title)
        Dim f As New frmOpen
        f.Show()
        Dim listed = f.dgInfo1.GetData(1, "rem")
        f.btnSave.PerformClick()
        f.Dispose()
        Assert.Equal("Dense sand", listed)
        Assert.Equal("Dense sand", DB_GetScalar("SELECT Remarks FROM Allowable WHERE Title='" & title & "'"))
    End Sub

    ' PLT: a saved project's readings all come back into the grid, below the header and above the new-row line.
    <Fact>
    Public Sub PltLoadsEverySavedReading()
        PrepareProgram()
        Dim id As Integer = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PLTproj")
        Insert("INSERT INTO PLTproj (ProjectID, Title, Client, Location, Code, Depth, Diameter, Cond, GaugeFactor, PartsString) VALUES (?, 'T', 'C', 'L', 'K', 1, 30, 0, 0.01, '1')", id)
        For Each p In {10, 20, 30}
            Insert("INSERT INTO PLTdetail (ProjectID, P, S1, S2, S3) VALUES (?, ?, 1, 2, 3)", id, p)
        Next
        Dim f As New frmPLT With {.ProjectID = id}
        f.Show()
        Dim got = Enumerable.Range(1, f.dgTest.Rows.Count - 1).Select(Function(r) f.dgTest.GetData(r, "f")).ToArray()
        f.Dispose()
        Assert.Equal({"10", "20", "30", Nothing}, got.Select(Function(v) CStr(v)))
    End Sub

    ' PLT: a project whose Ks columns are null (none saved) loads its readings, with modification off.
    <Fact>
    Public Sub PltLoadsAProjectWithoutSavedKs()
        PrepareProgram()
        Dim id As Integer = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PLTproj")
        Insert("INSERT INTO PLTproj (ProjectID, Title, Client, Location, Code, Depth, Diameter, Cond, GaugeFactor, PartsString, Ks, KsModified) VALUES (?, 'T', 'C', 'L', 'K', 1, 30, 0, 0.01, '1', NULL, NULL)", id)
        Insert("INSERT INTO PLTdetail (ProjectID, P, S1, S2, S3) VALUES (?, 10, 1, 2, 3)", id)
        Dim f As New frmPLT With {.ProjectID = id}
        f.Show()
        Dim got = {CStr(f.dgTest.GetData(1, "f")), CStr(f.chkModify.Checked)}
        f.Dispose()
        Assert.Equal({"10", "False"}, got)
    End Sub

    ' PLT: a project opened with 'modify' on and saved again without a new calculation still opens with it on.
    <Fact>
    Public Sub PltSavedAgainKeepsModify()
        PrepareProgram()
        Dim id As Integer = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PLTproj")
        Insert("INSERT INTO PLTproj (ProjectID, Title, Client, Location, Code, Depth, Diameter, Cond, GaugeFactor, PartsString, Ks, KsModified) VALUES (?, 'T', 'C', 'L', 'K', 1, 0.3, 0, 0.01, '1', 1, 2)", id)
        Dim loads = {0, 7, 14, 7, 14, 21, 10}, reads = {0, 100, 300, 250, 320, 500, 450}
        For i = 0 To loads.Length - 1
            Insert("INSERT INTO PLTdetail (ProjectID, P, S1, S2, S3) VALUES (?, ?, ?, ?, ?)", id, loads(i), reads(i), reads(i), reads(i))
        Next
        Dim f As New frmPLT With {.ProjectID = id}
        f.Show()
        Assert.True(f.DoSave())
        f.Dispose()
        Dim g As New frmPLT With {.ProjectID = id}
        g.Show()
        Dim modify = g.chkModify.Checked
        g.Dispose()
        Assert.True(modify)
    End Sub

    ' PLT: in imperial units a project saved without a gauge factor takes the imperial default, 0.001 in.
    <Fact>
    Public Sub PltLoadsTheImperialGaugeFactorWhenNoneIsSaved()
        PrepareProgram()
        Dim oldUnits As String = GetSetting(strSoftwareName, "CP", "UnitSystem", "1")
        SaveSetting(strSoftwareName, "CP", "UnitSystem", "2") : Units.Init()
        Try
            Dim id As Integer = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PLTproj")
            Insert("INSERT INTO PLTproj (ProjectID, Title, Client, Location, Code, Depth, Diameter, Cond, GaugeFactor, PartsString) VALUES (?, 'T', 'C', 'L', 'K', 1, 12, 0, NULL, '1')", id)
            Dim f As New frmPLT With {.ProjectID = id}
            f.Show()
            Dim factor = f.txtGaugeFactor.Text
            f.Dispose()
            Assert.Equal("0.001", factor)
        Finally
            SaveSetting(strSoftwareName, "CP", "UnitSystem", oldUnits) : Units.Init()
        End Try
    End Sub

    ' PLT: save as writes the edited readings to the new project and leaves the original's as saved.
    <Fact>
    Public Sub PltSaveAsLeavesTheOriginalReadings()
        PrepareProgram()
        Dim id As Integer = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM PLTproj")
        Insert("INSERT INTO PLTproj (ProjectID, Title, Client, Location, Code, Depth, Diameter, Cond, GaugeFactor, PartsString) VALUES (?, 'T', 'C', 'L', 'K', 1, 30, 0, 0.01, '1')", id)
        For Each p In {10, 20}
            Insert("INSERT INTO PLTdetail (ProjectID, P, S1, S2, S3) VALUES (?, ?, 1, 2, 3)", id, p)
        Next
        Dim f As New frmPLT With {.ProjectID = id}
        f.Show()
        f.dgTest.SetData(2, "f", 25)
        Dim saved As Boolean
        Assert.Equal(2, CloseDialogs(Sub() saved = f.DoSave(True)))
        f.Dispose()
        Assert.True(saved)
        Assert.Equal({"10.0,20.0", "10.0,25.0"}, {id, f.ProjectID}.Select(Function(i) DB_GetScalar("SELECT group_concat(P) FROM PLTdetail WHERE ProjectID=" & i)))
    End Sub

    ' Open projects: on a fresh database holding only a saved plate load test, Open shows the dialog, lists the
    ' project on its tab (an empty tab lists nothing) and loads it ticked as saved, to the same Es.
    <Fact>
    Public Sub OpenLoadsAPlateLoadProjectAsSaved()
        Dim main As frmMain = OpenMain()
        Peysanj4_CNN.Close()
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "peysanj4.mdb"), GetSetting(strSoftwareName, "CP", "Access_FilePath"), True)
        RibbonItem(main, "btnPLT").PerformClick()
        Dim f As frmPLT = main.MdiChildren.OfType(Of frmPLT).Last()
        With ScreenJob(f)
            .JobTitle = "PLT" : .Client = "Client" : .Address = "Here" : .JobCode = "1"
        End With
        f.txtDepth.Text = "1.5" : f.txtPLTdia.Text = "0.3" : f.txtGaugeFactor.Text = "0.01" : f.chkModify.Checked = True
        Dim readings = {0, 0, 0, 0, 707, 100, 110, 120, 1414, 250, 260, 270, 0, 150, 150, 150, 1414, 280, 290, 300, 2828, 600, 630, 660, 0, 300, 300, 300}
        f.dgTest.Rows.Count = readings.Length \ 4 + 2
        For i = 0 To readings.Length - 1
            f.dgTest.SetData(i \ 4 + 1, {"f", "s1", "s2", "s3"}(i Mod 4), readings(i))
        Next
        f.DoCalculate()
        Dim before = Es(f)
        Assert.True(f.DoSave())
        f.Dispose()
        Dim rows As New List(Of Integer)
        Assert.Equal(1, CloseDialogs(Sub() RibbonItem(main, "btnLoad").PerformClick(),
                                     Sub(d)
                                         Dim o As frmOpen = d
                                         For Each b In {o.btnPLT, o.btnPMT, o.btnPLT}
                                             b.PerformClick() : rows.Add(o.dgInfo1.Rows.Count)
                                         Next
                                         o.dgInfo1.CurrentCell = o.dgInfo1(o.dgInfo1.Columns("title").Index, 1)
                                         o.btnLoadProject.PerformClick()
                                     End Sub))
        Assert.Equal({2, 1, 2}, rows)
        Dim g As frmPLT = main.MdiChildren.OfType(Of frmPLT).Last()
        Assert.True(g.chkModify.Checked)
        Assert.Equal(readings.Length \ 4 + 2, g.dgTest.Rows.Count)
        g.DoCalculate()
        Assert.Equal(before, Es(g))
        g.Dispose()
    End Sub

    ' Open projects: a project listed on the liquefaction tab opens in the liquefaction screen, under its ID
    ' (the screen's hidden load queries report that they failed; that message is closed here).
    <Fact>
    Public Sub OpenLoadsALiquefactionProject()
        Dim main As frmMain = OpenMain()
        Dim id As Integer = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM LEQUIproj")
        Insert("INSERT INTO LEQUIproj (ProjectID, Title, Client, Location, Code, Units) VALUES (?, 'Liquefaction', 'Client', 'Here', 'L-1', ?)", id, CInt(Units.CurrentUnitSystem))
        Dim o As New frmOpen
        o.Show()
        o.btnLIQ.PerformClick()
        o.dgInfo1.CurrentCell = o.dgInfo1(o.dgInfo1.Columns("title").Index, 1)
        CloseDialogs(Sub() o.btnLoadProject.PerformClick())
        o.Dispose()
        Dim opened = main.MdiChildren.OfType(Of frmLiquefaction).Where(Function(l) l.ProjectID = id).ToList()
        opened.ForEach(Sub(l) l.Dispose())
        Assert.Single(opened)
    End Sub

    ' Open projects: a liquefaction project deleted from its tab, once confirmed, leaves the list and the database
    ' with the liquefaction screen's rows under its ID.
    <Fact>
    Public Sub OpenDeletesALiquefactionProject()
        PrepareProgram()
        Dim id As Integer = DB_GetScalar("SELECT MAX(ProjectID)+1 FROM (SELECT ProjectID FROM LEQUIproj UNION ALL SELECT ProjectID FROM Liquefaction)")
        Insert("INSERT INTO LEQUIproj (ProjectID, Title, Client, Location, Code, Units) VALUES (?, 'Liquefaction', 'Client', 'Here', 'L-1', 1)", id)
        Insert("INSERT INTO Liquefaction (ProjectID, ProjectTitle, Address, JobCode) VALUES (?, 'Liquefaction', 'Here', 'L-1')", id)
        Insert("INSERT INTO LiquefactionDetails (ProjectID, Z, N_60) VALUES (?, 3, 18)", id)
        Dim o As New frmOpen
        o.Show()
        o.btnLIQ.PerformClick()
        Dim before = o.dgInfo1.Rows.Count
        o.dgInfo1.CurrentCell = o.dgInfo1(o.dgInfo1.Columns("title").Index, 1)
        Dim clicked = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        CloseDialogs(Sub() clicked.Invoke(o.lnkDelete, {New LinkLabelLinkClickedEventArgs(o.lnkDelete.Links(0))}),
                     Sub(d) d.Controls.OfType(Of Button)().Where(Function(b) b.Text.Replace("&", "") = "Yes").ToList().ForEach(Sub(b) b.PerformClick()))
        Dim after = o.dgInfo1.Rows.Count
        o.Dispose()
        Assert.Equal(before - 1, after)
        For Each t In {"LEQUIproj", "Liquefaction", "LiquefactionDetails"}
            Assert.Equal("0", DB_GetScalar("SELECT COUNT(*) FROM " & t & " WHERE ProjectID=" & id))
        Next
    End Sub

    Private Shared Function Es(f As frmPLT) As String
        Return String.Join("|", Enumerable.Range(1, f.dgResults.Rows.Count - 1).Select(Function(r) f.dgResults.GetData(r, "es")))
    End Function

    ' PMT: a V0 typed over the probe's catalogue value comes back from the database as saved.
    <Fact>
    Public Sub PmtReopensWithTheSavedV0()
        PrepareProgram()
        Dim f As New frmPMT
        f.Show()
        With ScreenJob(f)
            .JobTitle = "V0" : .Client = "Client" : .Address = "Here" : .JobCode = "1"
        End With
        f.cmbProbeType.SelectedIndex = 1
        f.txtV0.Text = "560" : f.txtDepth.Text = "1.5"
        Dim p = {0, 0.5, 1, 2, 3, 4, 5, 6, 7, 8}, v = {0, 40, 80, 120, 160, 200, 240, 300, 380, 480}
        f.dgPV.Rows.Count = p.Length + 2
        For i = 0 To p.Length - 1 : f.dgPV.SetData(i + 1, "p", p(i)) : f.dgPV.SetData(i + 1, "v", v(i)) : Next
        f.dgCal.Rows.Count = 5
        For i = 0 To 2 : f.dgCal.SetData(i + 1, "p", i * 0.1) : f.dgCal.SetData(i + 1, "v", i * 300) : Next
        f.DoCalculate()
        Assert.True(f.DoSave())
        Dim g As New frmPMT With {.ProjectID = f.ProjectID}
        g.Show()
        Dim v0 = g.txtV0.Text
        g.DoCalculate()
        Assert.Equal(f.lblResult.Text, g.lblResult.Text)
        f.Dispose() : g.Dispose()
        Assert.Equal("560", v0)
    End Sub

    ''' <summary>A pressuremeter project saved with ten test points and three calibration points.</summary>
    Private Shared Function SavedPmt() As frmPMT
        PrepareProgram()
        Dim f As New frmPMT
        f.Show()
        With ScreenJob(f)
            .JobTitle = "PMT" : .Client = "Client" : .Address = "Here" : .JobCode = "1"
        End With
        f.txtDepth.Text = "1.5"
        Dim p = {0, 0.5, 1, 2, 3, 4, 5, 6, 7, 8}, v = {0, 40, 80, 120, 160, 200, 240, 300, 380, 480}
        f.dgPV.Rows.Count = p.Length + 2
        For i = 0 To p.Length - 1 : f.dgPV.SetData(i + 1, "p", p(i)) : f.dgPV.SetData(i + 1, "v", v(i)) : Next
        f.dgCal.Rows.Count = 5
        For i = 0 To 2 : f.dgCal.SetData(i + 1, "p", i * 0.1) : f.dgCal.SetData(i + 1, "v", i * 300) : Next
        Assert.True(f.DoSave())
        Return f
    End Function

    ''' <summary>A project's saved rows of PMTdetail or PMTcalibr as "P:V,P:V,...".</summary>
    Private Shared Function SavedRows(table As String, id As Long) As String
        Return DB_GetScalar("SELECT group_concat(P || ':' || V) FROM " & table & " WHERE ProjectID=" & id)
    End Function

    ' PMT: save as writes the edited points to the new project and leaves the original's as saved.
    <Fact>
    Public Sub PmtSaveAsLeavesTheOriginalPoints()
        Dim f = SavedPmt(), id = f.ProjectID
        Dim before = {SavedRows("PMTdetail", id), SavedRows("PMTcalibr", id)}
        f.dgPV.SetData(2, "v", 45) : f.dgCal.SetData(2, "v", 320)
        Dim saved As Boolean
        Assert.Equal(2, CloseDialogs(Sub() saved = f.DoSave(True)))
        f.Dispose()
        Assert.True(saved)
        Assert.Equal(before, {SavedRows("PMTdetail", id), SavedRows("PMTcalibr", id)})
        Assert.Equal({before(0).Replace("0.5:40.0", "0.5:45.0"), before(1).Replace("0.1:300.0", "0.1:320.0")}, {SavedRows("PMTdetail", f.ProjectID), SavedRows("PMTcalibr", f.ProjectID)})
    End Sub

    ' PMT: a point whose volume cell is left empty is saved with the others, its volume as 0.
    <Fact>
    Public Sub PmtSavesAPointWithAnEmptyCell()
        Dim f = SavedPmt()
        f.dgPV.SetData(3, "v", Nothing)
        Dim saved As Boolean
        Assert.Equal(0, CloseDialogs(Sub() saved = f.DoSave()))
        f.Dispose()
        Assert.True(saved)
        Assert.Equal("0.0:0.0,0.5:40.0,1.0:0.0,2.0:120.0,3.0:160.0,4.0:200.0,5.0:240.0,6.0:300.0,7.0:380.0,8.0:480.0", SavedRows("PMTdetail", f.ProjectID))
    End Sub

    ' PMT: a deleted project stays deleted when the screen closes (no save prompt).
    <Fact>
    Public Sub PmtDeletedProjectStaysDeleted()
        Dim f = SavedPmt()
        Assert.Equal(1, CloseDialogs(Sub() f.DoDelete(), Sub(d) d.DialogResult = DialogResult.Yes))
        f.Dispose()
        Assert.Equal("0", DB_GetScalar("SELECT COUNT(*) FROM PMTproj WHERE ProjectID=" & f.ProjectID))
    End Sub

    ' The program's OleDb types (not System.Data's) do the work; both are in reach here, hence the late binding.
    Private Sub Insert(sql As String, ParamArray values() As Object)
        If Peysanj4_CNN.ConnectionString = "" Then Peysanj4_CNN.ConnectionString = GetConnectionString()
        Dim cmd As Object = Activator.CreateInstance(GetType(frmMain).Assembly.GetType("System.Data.OleDb.OleDbCommand"), sql, Peysanj4_CNN)
        For Each v In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        If Peysanj4_CNN.State <> Data.ConnectionState.Open Then Peysanj4_CNN.Open()
        cmd.ExecuteNonQuery()
        Peysanj4_CNN.Close()
    End Sub

End Class
