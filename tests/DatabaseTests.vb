' The database the program ships (peysanj4.mdb, SQLite) reached through the program's own DB functions.
Public Class DatabaseTests
    Implements IDisposable

    Private ReadOnly dbFile As String

    ' Each test gets a fresh copy of the built database where GetConnectionString looks for it.
    Public Sub New()
        Dim built As String = Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "peysanj4.mdb")
        Peysanj4_CNN.Close()
        dbFile = Path.Combine(FileIO.SpecialDirectories.CurrentUserApplicationData, "PEYSANJ4.mdb")
        File.Copy(built, dbFile, True)
        DBtype = enDBtype.Access
        ' As the program's first run stores it: with a backslash, which the stand-in turns into "/".
        SaveSetting(strSoftwareName, "CP", "Access_FilePath", FileIO.SpecialDirectories.CurrentUserApplicationData & "\PEYSANJ4.mdb")
        Peysanj4_CNN.ConnectionString = ""
    End Sub

    ' Later tests find the program's connection as the start leaves it.
    Public Sub Dispose() Implements IDisposable.Dispose
        Peysanj4_CNN.Close()
        Peysanj4_CNN.ConnectionString = GetConnectionString()
    End Sub

    ' A command that runs reports True.
    Private Shared Sub Exec(ByVal sql As String)
        Dim ok As Boolean
        Assert.Equal(0, CloseDialogs(Sub() ok = DB_ExecuteCommand(sql)))
        Assert.True(ok)
    End Sub

    Private Shared Function Scalar(ByVal sql As String) As String
        Dim v As String = Nothing
        Assert.Equal(0, CloseDialogs(Sub() v = DB_GetScalar(sql)))
        Return v
    End Function

    <Fact>
    Public Sub TestConnectionOpensTheShippedDatabase()
        Dim ok As Boolean
        Assert.Equal(0, CloseDialogs(Sub() ok = TestConnection(True, True)))
        Assert.True(ok)
        Assert.Equal(ConnectionState.Closed, Peysanj4_CNN.State)
        Assert.Equal("55", Scalar("SELECT COUNT(*) FROM SlopeNs"))
    End Sub

    <Fact>
    Public Sub MissingDatabaseFailsAndIsNotCreated()
        Dim missing As String = dbFile & ".gone"
        Peysanj4_CNN.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & missing.Replace("/", "\")
        Assert.ThrowsAny(Of System.Data.Common.DbException)(Sub() Peysanj4_CNN.Open())
        Assert.False(File.Exists(missing))
    End Sub

    <Fact>
    Public Sub ProjectRowWrittenAndReadBack()
        Peysanj4_CNN.ConnectionString = GetConnectionString()
        Exec("INSERT INTO PMTproj (ProjectID,Title,Client,Location,Code,Remarks,Units) VALUES(4,'Joe''s site','C','L','K','R',1)")
        Dim r As Object = Nothing
        Assert.Equal(0, CloseDialogs(Sub() r = DB_GetRecords("SELECT ID,ProjectID,Title,Client,Location,Code,Remarks,Units FROM PMTproj ORDER BY ID DESC")))
        Assert.True(r.HasRows)
        Assert.True(r.Read())
        Assert.Equal("Joe's site|L|1|4", r("title") & "|" & r("location") & "|" & r("units") & "|" & r(1))
        r.Close() : Peysanj4_CNN.Close()
    End Sub

    <Fact>
    Public Sub JetDeleteStarRemovesOnlyThatProject()
        Peysanj4_CNN.ConnectionString = GetConnectionString()
        Exec("INSERT INTO PLTdetail (ProjectID,P,S1) VALUES(3,1,0.5)")
        Exec("INSERT INTO PLTdetail (ProjectID,P,S1) VALUES(8,1,0.5)")
        Exec("DELETE * FROM PLTdetail Where ProjectID=3")
        Assert.Equal("0|1", Scalar("SELECT COUNT(*) FROM PLTdetail WHERE ProjectID=3") & "|" & Scalar("SELECT COUNT(*) FROM PLTdetail WHERE ProjectID=8"))
    End Sub

    ' Save as: CopyDetailsTable binds its "?" markers by position although it names them "@p2", "@p3", ...
    <Fact>
    Public Sub SaveAsCopiesDetailRowsToTheNewProject()
        Peysanj4_CNN.ConnectionString = GetConnectionString()
        Exec("INSERT INTO PMTdetail (ProjectID,P,V) VALUES(2,1.5,40)")
        Dim ok As Boolean
        Assert.Equal(0, CloseDialogs(Sub() ok = CopyDetailsTable(6, 2, "PMTdetail")))
        Assert.True(ok)
        Assert.Equal("1.5|40.0", Scalar("SELECT P || '|' || V FROM PMTdetail WHERE ProjectID=6"))
    End Sub

    ' A new project on an empty table: MAX(ProjectID)+1 is Null, and the first ID must not be 0 (0 means "new").
    <Fact>
    Public Sub FirstProjectIdOnEmptyTableIsOne()
        Peysanj4_CNN.ConnectionString = GetConnectionString()
        Assert.Equal("1", Scalar("SELECT MAX(ProjectID)+1 FROM PLTproj"))
    End Sub

    ' frmSlope reads the slope angle from the SlopeNs chart rows around fi and alpha and interpolates.
    <Fact>
    Public Sub SlopeAngleFromTheNsChart()
        Peysanj4_CNN.ConnectionString = GetConnectionString()
        Dim oldUnits As String = GetSetting(strSoftwareName, "CP", "UnitSystem", "-1")
        SaveSetting(strSoftwareName, "CP", "ShowWelcomeMSG", "False")
        SaveSetting(strSoftwareName, "CP", "UnitSystem", "0") ' m, g/cm3, kg/cm2
        Units.Init()
        myProject.JobTitle = "Slope test"
        Dim f As New frmSlope
        Try
            Assert.Equal(0, CloseDialogs(Sub() f.Show()))
            Application.DoEvents()
            ' fi, alpha, unit weight, cohesion, height, safety factor -> label
            For Each c In {"30,0,1.8,0.2,10,1,b ~ 81.9", "32,7,2,0.1,5,1,b ~ 80.4"}
                Dim v() As String = c.Split(","c)
                Dim boxes() As String = {"txtSoilFi", "txtBackslopeAlpha", "txtSoilDensity", "txtSoilCoh", "txtSlopeH", "txtSafetyFactor"}
                For i As Integer = 0 To 5
                    f.Controls.Find(boxes(i), True)(0).Text = v(i)
                Next
                Assert.Equal(0, CloseDialogs(Sub() f.DoCalculate()))
                Assert.Equal(v(6), f.Controls.Find("lblBeta", True)(0).Text)
            Next
        Finally
            f.Hide() : f.Dispose()
            SaveSetting(strSoftwareName, "CP", "UnitSystem", oldUnits) : Units.Init()
        End Try
    End Sub

End Class
