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

    Private Sub UserTypes(g As DataGridView, row As Integer, col As String, text As String)
        g.CurrentCell = g.Rows(row).Cells(g.Columns(col).Index)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.EndEdit()
    End Sub

End Class
