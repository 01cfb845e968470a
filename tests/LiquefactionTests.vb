Public Class LiquefactionTests
    ''' <summary>The screen as btnLIQ opens it, with a job, two sand layers (0-3, 3-10) and two SPT readings below the water, all typed.
    ''' A layer row is typed across its visible columns, a description ("sand") last where a column is left for it.</summary>
    Private Shared Function OpenWithProfile(pga As String, Optional id As Long = 0) As frmLiquefaction
        PrepareProgram()
        Dim f As New frmLiquefaction With {.ProjectID = id}
        CloseDialogs(Sub() f.Show())  ' the hidden queries of LoadProjectData cannot run here
        Dim job As NovoTools.Project = ScreenJob(f)
        job.JobTitle = "Liquefaction job" : job.Address = "Site" : job.JobCode = "L-1"
        Dim cols = f.dgSoilLayers.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso c.Index > 0)
        For Each layer In {(1, {"0", "3", "3", "18", "5", "0.3", "sand"}), (2, {"3", "10", "7", "18", "5", "0.3", "sand"})}
            For Each cv In cols.Zip(layer.Item2, Function(c, v) (c.Name, v))
                UserTypes(f.dgSoilLayers, layer.Item1, cv.Item1, cv.Item2)
            Next
        Next
        For Each reading In {(1, "3", "15"), (2, "6", "20")}
            UserTypes(f.dgSPT, reading.Item1, "N(Field)", reading.Item2) : UserTypes(f.dgSPT, reading.Item1, "Unit", reading.Item3)
        Next
        f.txtGWL.Text = "1" : f.txtM.Text = "7.5" : f.txtPGA.Text = pga
        Return f
    End Function

    <Fact>
    Public Sub SafetyFactorFallsBelowOneUnderStrongShaking()
        For Each c In {("0.5", True), ("0.05", False)}
            Dim f As frmLiquefaction = OpenWithProfile(c.Item1)
            Assert.Equal(0, CloseDialogs(Sub() f.DoCalculate()))
            Assert.Equal(3, f.dgDetails.Rows.Count)
            For r As Integer = 1 To 2
                Assert.Equal(c.Item2, CSng(f.dgDetails.GetData(r, 10)) < 1)
            Next
            Assert.Equal(2, f.C1ChartLR.ChartGroups(0).ChartData(1).X.Length)
            f.blnDeleted = True : f.Close()
        Next
    End Sub

    ' Shear wave velocities (120 and 150 m/s, fines 5%): CRR = SF x CSR follows 0.03 (Vs1/100)^2 + 0.9/(210 - Vs1) - 0.9/210,
    ' Vs1 being Vs over the fourth root of the listed effective stress in kg/cm2.
    <Fact>
    Public Sub ShearWaveResistanceFollowsTheCorrectedVelocity()
        Dim f As frmLiquefaction = OpenWithProfile("0.35")
        CloseDialogs(Sub() f.optVs.Checked = True)
        UserTypes(f.dgSPT, 1, "Unit", "120") : UserTypes(f.dgSPT, 2, "Unit", "150")
        Assert.Equal(0, CloseDialogs(Sub() f.DoCalculate()))
        For r As Integer = 1 To 2
            Dim vs1 As Double = {120, 150}(r - 1) / (CDbl(f.dgDetails.GetData(r, 2)) / 98.0665) ^ 0.25
            Dim crr As Double = CDbl(f.dgDetails.GetData(r, 10)) * CDbl(f.dgDetails.GetData(r, 9))
            Assert.Equal(0.03 * (vs1 / 100) ^ 2 + 0.9 / (210 - vs1) - 0.9 / 210, crr, 0.005)
        Next
        f.blnDeleted = True : f.Close()
    End Sub

    ' In US Customary units (feet, pcf) each CSR is 0.65 PGA rd times the total over the effective stress the screen lists,
    ' and an SPT reading at 6 ft takes the D50 of the layer from 3 to 10 ft.
    <Fact>
    Public Sub CsrInFeetFollowsTheListedStresses()
        Dim before = GetSetting(strSoftwareName, "CP", "UnitSystem", "1")
        SaveSetting(strSoftwareName, "CP", "UnitSystem", "2")
        Try
            Dim f As frmLiquefaction = OpenWithProfile("0.35")
            UserTypes(f.dgSoilLayers, 1, "Density", "115") : UserTypes(f.dgSoilLayers, 2, "Density", "115") : UserTypes(f.dgSoilLayers, 2, "D50", "0.5")
            Assert.Equal(0, CloseDialogs(Sub() f.DoCalculate()))
            Assert.Equal({0.3, 0.5}, {Math.Round(CDbl(f.dgDetails.GetData(1, 3)), 2), Math.Round(CDbl(f.dgDetails.GetData(2, 3)), 2)})
            For r As Integer = 1 To 2
                Dim z As Double = CDbl(f.dgDetails.GetData(r, 0)) * 0.3048
                Dim ratio As Double = CDbl(f.dgDetails.GetData(r, 1)) / CDbl(f.dgDetails.GetData(r, 2))
                Assert.Equal(0.65 * 0.35 * ratio * (1 - 0.00765 * z), CDbl(f.dgDetails.GetData(r, 9)), 0.003)
            Next
            f.blnDeleted = True : f.Close()
        Finally
            SaveSetting(strSoftwareName, "CP", "UnitSystem", before) : Units.Init()
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheInputs()
        Dim f As frmLiquefaction = OpenWithProfile("0.35")
        Dim saved As Boolean
        Assert.Equal(0, CloseDialogs(Sub() saved = f.DoSave()))
        Assert.True(saved)
        Dim r = DB_GetRecords("SELECT ProjectTitle, PGA, M, Method FROM Liquefaction WHERE ProjectID=" & f.ProjectID)
        Assert.True(r.Read())
        Assert.Equal("Liquefaction job|0.35|7.5|0", r(0) & "|" & r(1) & "|" & r(2) & "|" & r(3))
        r.Close() : Peysanj4_CNN.Close()
        ' one detail row for each of the two layers
        Assert.Equal("2", DB_GetScalar("SELECT COUNT(*) FROM LiquefactionDetails WHERE ProjectID=" & f.ProjectID))
        f.blnDeleted = True : f.Close()
    End Sub

    ' A screen opened for a project with no stored record (as Open hands over an ID) saves it as a new one, layers too.
    <Fact>
    Public Sub SaveOfAnUnstoredProjectKeepsItsLayers()
        Dim f As frmLiquefaction = OpenWithProfile("0.35", CLng(DB_GetScalar("SELECT MAX(ProjectID)+1 FROM Liquefaction")) + 100)
        Assert.Equal(0, CloseDialogs(Sub() f.DoSave()))
        Assert.Equal("2", DB_GetScalar("SELECT COUNT(*) FROM LiquefactionDetails WHERE ProjectID=" & f.ProjectID))
        f.blnDeleted = True : f.Close()
    End Sub

    ' Save as on a new screen (the save-as message and job info closed as they come) stores the project once, with its two layers;
    ' a layer then edited and saved as another project leaves the first one's layers as they were.
    <Fact>
    Public Sub SaveAsOfANewProjectStoresItsLayersOnce()
        Dim f As frmLiquefaction = OpenWithProfile("0.35")
        Dim saved As Boolean
        CloseDialogs(Sub() saved = f.DoSave(True))
        Assert.True(saved)
        Assert.Equal("2", DB_GetScalar("SELECT COUNT(*) FROM LiquefactionDetails WHERE ProjectID=" & f.ProjectID))
        Dim first As Long = f.ProjectID, layers As String = "SELECT group_concat(Z) FROM LiquefactionDetails WHERE ProjectID="
        f.dgSoilLayers.SetData(1, frmLiquefaction.enmSoilLayers.gama, 19)
        CloseDialogs(Sub() saved = f.DoSave(True))
        Assert.True(saved)
        Assert.Equal({"18.0,18.0", "19.0,18.0"}, {DB_GetScalar(layers & first), DB_GetScalar(layers & f.ProjectID)})
        f.blnDeleted = True : f.Close()
    End Sub
End Class
