Public Class AllowableTests

    ' Two layers in display units (kN, m): description, bottom, unit weight, C, Fi, Su, Es, Mu, Cc, Cs, Pc, e, pre-consolidated.
    Private Shared ReadOnly Layers As Object()() = {
        New Object() {"Sand", 2, 18, 0, 30, 0, 30000, 0.3, 0, 0, 0, 0.6, 0},
        New Object() {"Clay", 12, 17, 25, 0, 50, 6000, 0.4, 0.3, 0.06, 0, 0.9, 0}}

    ''' <summary>A new screen with the metric (kN, m) units, one 2 m wide footing and the two layers.</summary>
    Private Shared Function NewScreen() As frmAllowable
        SaveSetting(strSoftwareName, "CP", "UnitSystem", "1")
        PrepareProgram()
        With CP
            .FoundationMinWidth = 200 : .FoundationMaxWidth = 200 : .FoundationStep = 30.48
            .SpreadMinStress = 0 : .SpreadMaxStress = 5 : .SpreadStressStep = 0.05 : .StripStressStep = 0.025
            .StressRatioForDeltaP = 0.15 : .PercentOfTarget = 1 : .DeltaP_for_H = calcMethods.Dp_Uniform : .DeltaP_for_Se = calcMethods.Dp_Uniform : .DeltaP_for_Sc = calcMethods.Dp_2_1
            .Settl_Elastic = calcMethods.S_Stein : .Settl_Consol = calcMethods.S_Consol_DAS : .Bearing_SingleLayer = calcMethods.B_Hansen : .Bearing_MultiLayer = calcMethods.B_Hansen
        End With
        Dim f As New frmAllowable
        f.Show()
        Application.DoEvents()
        f.txtDf.Text = "1"
        f.dgSoil.Rows.Count = 3
        For r As Integer = 1 To 2
            For j As Integer = 0 To 12
                f.dgSoil.SetData(r, If(j = 0, 0, j + 1), Layers(r - 1)(j))
            Next
        Next
        Return f
    End Function

    ''' <summary>The same footing and layers in internal units, as mdlFuncs takes them.</summary>
    Private Shared Sub Internal(ByRef F As Foundation, ByRef S() As Soil)
        F = New Foundation With {.B = 200, .L = 200, .Df = 100, .D = 100, .GWL = 1000, .SafetyFactor = 3, .ErEs = 1, .DensityAboveFoundation = ConvTo_kgcm3(17.65)}
        ReDim S(2)
        For i As Integer = 1 To 2
            Dim v = Layers(i - 1)
            S(i) = New Soil With {.Description = v(0), .Z1 = If(i = 1, 0, S(i - 1).Z2), .Z2 = ConvTo_cm(v(1)), .Density = ConvTo_kgcm3(v(2)),
                .C = ConvTo_kgcm2(v(3)), .Fi = v(4), .Su = ConvTo_kgcm2(v(5)), .Es = ConvTo_kgcm2(v(6)), .Mu = v(7), .Cc = v(8), .Cs = v(9), .e = v(11)}
        Next
        PrepareArrays(F, S)
    End Sub

    ''' <summary>
    ''' Calculate: with a loose settlement limit the allowable pressure of the 2 m square footing is
    ''' Bearing / factor of safety; with 1 cm it is the last pressure step whose Se + Sc stays
    ''' within 1 cm, and the grid says settlement governs.
    ''' </summary>
    <Fact>
    Public Sub AllowableIsShearOrSettlementAsMdlFuncsGivesIt()
        Dim f As frmAllowable = NewScreen()
        f.txtAllowS.Text = "100"
        f.DoCalculate()
        Dim F0 As Foundation, S() As Soil = Nothing
        Internal(F0, S)
        Dim qs As Single = Bearing(F0, S, calcMethods.B_Hansen) / 3
        Assert.Equal("1", f.dgResults.GetData(1, "lb").ToString)
        Assert.Equal(Math.Round(ConvKgcm2_To(qs), 2), CDbl(f.dgResults.GetData(1, "qa")))
        Assert.Equal(getResourceString("shear_failure"), f.dgResults.GetData(1, "gov"))
        Assert.Equal(0, f.dgDetails.Cols.Fixed)
        Assert.Equal(25, f.dgDetails.Cols.Count)

        f.txtAllowS.Text = "1"
        f.DoCalculate()
        Dim qa As Double = f.dgResults.GetData(1, "qa")
        Assert.Equal(getResourceString("settlement"), f.dgResults.GetData(1, "gov"))
        Assert.True(qa < ConvKgcm2_To(qs))
        Internal(F0, S)
        F0.Stress = 1
        RecalculateAveSoil(F0, S)
        Dim total = Function(q As Single)
                        F0.Stress = q
                        Return Settl_Elastic(F0, S, CP.Settl_Elastic) + Settl_Consol(F0, S, CP.Settl_Consol)
                    End Function
        Dim qd As Single = ConvTo_kgcm2(qa)
        Dim step0 As Integer = Math.Round(qd / CP.SpreadStressStep)
        Assert.True(total(step0 * CP.SpreadStressStep) <= 1)
        Assert.True(total((step0 + 1) * CP.SpreadStressStep) > 1)
        f.Dispose()
    End Sub

    ''' <summary>Save writes the inputs and layers, loading the ID gives them back, and a second save updates the same rows.</summary>
    <Fact>
    Public Sub SaveThenLoadGivesBackTheInputs()
        myProject.JobTitle = "Allowable test" : myProject.Address = "Site" : myProject.JobCode = "A-1"
        Dim f As frmAllowable = NewScreen()
        f.txtV.Text = "250" : f.txtMB.Text = "12.5" : f.txtGWL.Text = "-0.5" : f.chkCircle.Checked = True
        Assert.True(f.DoSave())
        Dim g As New frmAllowable With {.ProjectID = f.ProjectID}
        g.Show()
        Application.DoEvents()
        For Each n In {"txtDf", "txtGWL", "txtSF", "txtAllowS", "txtV", "txtMB", "txtML", "txtHB", "txtEta", "txtBeta", "txtErEs", "txtRig", "txtGammaA", "txtABcons"}
            Assert.Equal(Val(f.Controls.Find(n, True)(0).Text), Val(g.Controls.Find(n, True)(0).Text))
        Next
        Assert.True(g.chkCircle.Checked)
        Assert.Equal("Allowable test", g.Text.Split(":"c).Last.Trim)
        For r As Integer = 1 To 2
            Assert.Equal(Layers(r - 1)(0), g.dgSoil.GetData(r, 0))
            For j As Integer = 2 To 13
                Assert.Equal(Val(f.dgSoil.GetData(r, j) & ""), Val(g.dgSoil.GetData(r, j) & ""))
            Next
        Next
        g.txtDf.Text = "2"
        Assert.True(g.DoSave())
        Assert.Equal("1", DB_GetScalar("SELECT COUNT(*) FROM Allowable WHERE Df=2 AND ProjectID=" & f.ProjectID))
        Assert.Equal("2", DB_GetScalar("SELECT COUNT(*) FROM Soil WHERE ProjectID=" & f.ProjectID))
        Peysanj4_CNN.Close()
        f.Dispose()
        g.Dispose()
    End Sub

    ''' <summary>A water level above the ground (GWL below -Df) stops the calculation with its message.</summary>
    <Fact>
    Public Sub WaterAboveGroundIsRefused()
        Dim f As frmAllowable = NewScreen()
        f.txtGWL.Text = "-1.5"
        Assert.Equal(1, CloseDialogs(AddressOf f.DoCalculate))
        Assert.Equal(1, f.dgResults.Rows.Count)
        f.Dispose()
    End Sub
End Class
