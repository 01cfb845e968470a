Imports System.Reflection

Public Class LiquefactionTests
    ''' <summary>The screen as btnLIQ opens it, with a job, one sand layer and two SPT readings below the water.</summary>
    Private Shared Function OpenWithProfile(pga As String) As frmLiquefaction
        PrepareProgram()
        Dim f As New frmLiquefaction
        CloseDialogs(Sub() f.Show())  ' the hidden queries of LoadProjectData cannot run here
        Dim job As NovoTools.Project = GetType(frmLiquefaction).GetField("thisProject", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        job.JobTitle = "Liquefaction job" : job.Address = "Site" : job.JobCode = "L-1"
        With f.dgSoilLayers
            .Rows.Count = 3
            .SetData(1, "Z1", 0) : .SetData(1, "Z2", 10) : .SetData(1, "Density", 18) : .SetData(1, "FC", 5) : .SetData(1, "D50", 0.3)
        End With
        With f.dgSPT
            .Rows.Count = 4
            .SetData(1, "N(Field)", 3) : .SetData(1, "Unit", 15)
            .SetData(2, "N(Field)", 6) : .SetData(2, "Unit", 20)
        End With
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

    <Fact>
    Public Sub SaveWritesTheInputs()
        Dim f As frmLiquefaction = OpenWithProfile("0.35")
        Assert.True(f.DoSave())
        Dim r = DB_GetRecords("SELECT ProjectTitle, PGA, M, Method FROM Liquefaction WHERE ProjectID=" & f.ProjectID)
        Assert.True(r.Read())
        Assert.Equal("Liquefaction job|0.35|7.5|0", r(0) & "|" & r(1) & "|" & r(2) & "|" & r(3))
        r.Close() : Peysanj4_CNN.Close()
        f.blnDeleted = True : f.Close()
    End Sub
End Class
