' Analysis screens opened from the main form's ribbon, laid out by their .resx and calculated from typed input.
Public Class ScreensTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeScreens()
    End Sub


    Private Shared Function Main() As frmMain
        SaveSetting(strSoftwareName, "CP", "UnitSystem", "1")
        With myProject
            .JobTitle = "Job" : .Client = "Client" : .Address = "Here" : .JobCode = "1"
        End With
        Dim m As frmMain = OpenMain()
        m.RefreshUnits()
        Application.DoEvents()
        Return m
    End Function

    ''' <summary>Clicks a ribbon command, returns the screen it opened and checks its layout.</summary>
    Private Shared Function Open(Of T As Form)(name As String) As T
        Dim m As frmMain = Main()
        RibbonItem(m, name).PerformClick()
        Application.DoEvents()
        Dim f As T = m.MdiChildren.OfType(Of T).Last()
        Assert.True(f.Visible)
        AssertLaidOut(f)
        Return f
    End Function

    Private Shared Function IsInput(c As Control) As Boolean
        Return TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox OrElse TypeOf c Is UpDownBase OrElse
            TypeOf c Is ButtonBase OrElse c.GetType().Name = "C1FlexGrid"
    End Function

    ''' <summary>Every visible control lies inside its container; no two visible inputs overlap.</summary>
    Private Shared Sub AssertLaidOut(f As Form)
        Dim inputs As New List(Of Control)
        Dim walk As Action(Of Control) = Sub(p)
                                             For Each c As Control In p.Controls
                                                 If Not c.Visible Then Continue For
                                                 Assert.True(p.ClientRectangle.Contains(c.Bounds), c.Name & " outside " & p.Name)
                                                 If IsInput(c) Then inputs.Add(c) Else walk(c)
                                             Next
                                         End Sub
        walk(f)
        Assert.True(inputs.Count > 2, f.Name)
        For i = 0 To inputs.Count - 1
            For j = i + 1 To inputs.Count - 1
                Dim a = inputs(i).RectangleToScreen(inputs(i).ClientRectangle), b = inputs(j).RectangleToScreen(inputs(j).ClientRectangle)
                Assert.False(a.IntersectsWith(b), inputs(i).Name & " overlaps " & inputs(j).Name)
            Next
        Next
    End Sub

    <Fact>
    Public Sub StressBelowFooting()
        Dim f = Open(Of frmDeltaP)("btnStress")
        f.txtB.Text = "2" : f.txtL.Text = "3" : f.txtQ.Text = "100"
        f.cmbMethods.SelectedIndex = 1
        Assert.Contains("2:1", f.cmbMethods.Text)
        ' 2:1 spread at z = 0.5 m: 100 kPa * 2 * 3 / (2.5 * 3.5)
        With f.c1chartDP.ChartGroups(0).ChartData(0)
            Assert.Equal(21, .X.Length)
            Assert.Equal(68.57, .X(1), 2)
        End With
    End Sub

    <Fact>
    Public Sub LateralStressOnWall()
        Dim f = Open(Of frmDeltaP)("btnWallStress")
        f.txtWallH.Text = "6" : f.txtX.Text = "2" : f.txtWallQ.Text = "10" : f.txtFi.Text = "30" : f.txtGamma.Text = "18"
        f.btnCalc.PerformClick()
        With f.c1chartDP.ChartGroups(0).ChartData
            ' Rankine at the base: tan²(30°) * 18 kN/m³ * 6 m, through kg/cm² (1 kPa = 0.0102 kg/cm²)
            Assert.Equal(18 / 9806.65 * 200 / 0.0102, .Item(2).X(20), 2)
            Assert.Equal(.Item(1).X(10) + .Item(2).X(10), .Item(0).X(10), 4)
        End With
        ' A strip load that starts at the wall (X = 0): at the top, the limit down the wall, q (1 + 2/pi).
        f.optWallSpread.Checked = True : f.txtWallB.Text = "2" : f.txtX.Text = "0"
        f.btnCalc.PerformClick()
        Assert.Equal(10 * (1 + 2 / Math.PI), f.c1chartDP.ChartGroups(0).ChartData(1).X(0), 2)
        Assert.Equal(Math.Round(10 * (1 + 2 / Math.PI), 2), CDbl(f.dgDetails.GetData(1, 3)), 2)
    End Sub

    <Fact>
    Public Sub PlateLoadTest()
        Dim f = Open(Of frmPLT)("btnPLT")
        f.txtDepth.Text = "1" : f.txtPLTdia.Text = "0.3"
        Dim loads = {0, 7, 14, 7, 14, 21, 10}, reads = {0, 100, 300, 250, 320, 500, 450}
        f.dgTest.Rows.Count = loads.Length + 2
        For i = 0 To loads.Length - 1
            f.dgTest.SetData(i + 1, "f", loads(i))
            For Each g In {"s1", "s2", "s3"} : f.dgTest.SetData(i + 1, g, reads(i)) : Next
        Next
        f.DoCalculate()
        ' cycle peaks at 14 kN / 0.3 cm and 21 kN / 0.5 cm on a 30 cm plate; Ks from kg/cm³ to kN/m³
        Dim kg = 1000 / 9.807 / (Math.PI / 4 * 900), ks = 14 * kg / 0.3
        Assert.Equal(3, f.dgResults.Rows.Count)
        Assert.InRange(CDbl(f.dgResults.GetData(1, "ks")) / (ks * 9806.65), 0.999, 1.001)
        Assert.InRange(CDbl(f.dgResults.GetData(2, "ks")) / (7 * kg / 0.2 * 9806.65), 0.999, 1.001)
        Assert.InRange(CDbl(f.dgResults.GetData(1, "ks_mod")) / ((0.5 + 0.75 * ks) * 9806.65), 0.999, 1.001)
    End Sub

    ''' <summary>The pressuremeter screen with a job, a BX probe at 1.5 m, and its readings and calibration typed as P:V.</summary>
    Private Shared Function TypedPmt(Optional readings As String = "0:0 0.5:32 1:47 1.5:56 2:64 2.5:73 3:83 3.5:94 4:118 4.5:165 5:255 5.5:410",
                                     Optional calibration As String = "0:0 0.2:100 0.35:200 0.45:300 0.5:400 0.55:500 0.6:600 0.65:700") As frmPMT
        Dim f = Open(Of frmPMT)("btnPMT")
        With ScreenJob(f)
            .JobTitle = "Job" : .Client = "Client" : .Address = "Here" : .JobCode = "1"
        End With
        f.cmbProbeType.SelectedIndex = 1 : f.txtDepth.Text = "1.5" : f.txtMu.Text = "0.33"
        For Each g In {(f.dgPV, readings), (f.dgCal, calibration)}
            Dim pv = g.Item2.Split(" "c)
            For i = 0 To pv.Length - 1
                UserTypes(g.Item1, i + 1, "p", pv(i).Split(":"c)(0)) : UserTypes(g.Item1, i + 1, "v", pv(i).Split(":"c)(1))
            Next
        Next
        Return f
    End Function

    <Fact>
    Public Sub PressuremeterTest()
        Dim f = TypedPmt()
        f.DoCalculate()
        Assert.Matches("Menard Modulus \(Em\) = [0-9.]+ ", f.lblResult.Text)
        Assert.Equal(2, f.chPMT.ChartGroups(0).ChartData(2).X.Length)
        ' 2nd reading: 0.5 - 0.064 (membrane, from the calibration at V 32) + 1.5005 (water column of 1.5 m)
        Assert.Equal(1.94, CDbl(f.dgPV.GetData(2, "pcorr")), 2)
    End Sub

    ' PMT: a test volume above the last calibration volume takes its membrane pressure from the last calibration segment, extended.
    <Fact>
    Public Sub PressuremeterTestBeyondTheCalibration()
        Dim f = TypedPmt(calibration:="0:0 0.2:100 0.35:200")
        f.DoCalculate()
        ' 11th reading: 5 - (0.2 + (255 - 100) / (200 - 100) * (0.35 - 0.2)) + 1.5005
        Assert.Equal(6.07, CDbl(f.dgPV.GetData(11, "pcorr")), 2)
    End Sub

    ' PMT: a reading typed with a letter stops the calculation with a message; the screen goes on.
    <Fact>
    Public Sub PressuremeterTestWithALetterInAReading()
        Dim f = TypedPmt("0:0 0.5:32 1:4o 1.5:56 2:64 2.5:73 3:83 3.5:94", "0:0 0.2:100 0.35:200 0.45:300")
        Assert.Equal(1, CloseDialogs(Sub() f.DoCalculate()))
    End Sub

    ' PMT: a forced elastic range one point longer than the longest window is cut to that window, as a longer one is.
    <Fact>
    Public Sub PressuremeterTestWithForcedPoints()
        Dim f = TypedPmt()
        f.chkForce.Checked = True
        f.txtPoints.Text = "9"
        f.DoCalculate()
        ' 12 test points: windows of 3 to 8 points
        Assert.Equal("8", f.txtPoints.Text)
        Assert.Matches("Menard Modulus \(Em\) = [0-9.]+ ", f.lblResult.Text)
    End Sub

    <Fact>
    Public Sub SeismicEarthPressure()
        Dim f = Open(Of frmKdyn)("btnK")
        f.txtFi.Text = "30" : f.txtA.Text = "0" : f.txtB.Text = "90" : f.txtDelta.Text = "0"
        f.btnCalculate.PerformClick()
        Assert.Contains("Ka=0.333", f.lblKrankin.Text)
        Assert.Contains("Kp=3", f.lblKcolumb.Text)
        Assert.Equal(0.333, f.c1chartKae.ChartGroups(0).ChartData(0).Y(0), 3)
        Assert.True(f.C1ChartKpe.ChartGroups(0).ChartData(5).Y.Length > 0)
        ' 6 Kv x 11 Kh (0 to 1) detail rows below the header
        Assert.Equal(67, f.dgDetails.Rows.Count)
        For r = 11 To 66 Step 11 : Assert.Equal(1.0, CDbl(f.dgDetails.GetData(r, 1))) : Next
    End Sub

    ' Seismic: a wall batter angle left at 0 is refused with a message; no coefficient is shown or charted.
    <Fact>
    Public Sub SeismicEarthPressureWithoutWallBatter()
        Dim f = Open(Of frmKdyn)("btnK")
        f.txtFi.Text = "30" : f.txtA.Text = "0" : f.txtB.Text = "0" : f.txtDelta.Text = "0"
        Assert.Equal(1, CloseDialogs(Sub() f.btnCalculate.PerformClick()))
        Assert.Equal("", f.lblKcolumb.Text)
        Assert.Equal(0, f.c1chartKae.ChartGroups(0).ChartData(0).Y.Length)
    End Sub

    <Fact>
    Public Sub SubgradeModulusTools()
        Dim f = Open(Of frmKsTools)("RibbonButton1")
        f.cmbSoiltype.SelectedIndex = 0
        f.txtB.Text = "1" : f.txtL.Text = "2" : f.txtKs30.Text = "30000" : f.txtKs.Text = "98066.5"
        f.btnCalc1.PerformClick() : f.btnCalc2.PerformClick()
        ' sand: Ks30 * (1.3048 / 2)² * 1.25 / 1.5; plate 10 kg/cm³ -> 2 + 0.5625 * 10
        Assert.InRange(Val(f.lblKs.Text.Split("="c)(1)), 10640.5, 10640.8)
        Assert.InRange(Val(f.lblKsMod.Text.Split("="c)(1)), 7.625 * 9806.6, 7.625 * 9806.7)
    End Sub

    <Fact>
    Public Sub SlopeAngle()
        Dim f = Open(Of frmSlope)("btnSlope")
        f.txtSoilFi.Text = "30" : f.txtBackslopeAlpha.Text = "0" : f.txtSoilDensity.Text = "18"
        f.txtSoilCoh.Text = "20" : f.txtSlopeH.Text = "10" : f.txtSafetyFactor.Text = "1"
        f.btnCalculate.PerformClick()
        Assert.Equal("Ns = 9 (see ref.)", f.lblNs.Text)
        Assert.Matches("^b ~ [0-9.]+$", f.lblBeta.Text)
    End Sub

    ' Slope: an empty safety factor is refused with a message instead of giving a vertical cut.
    <Fact>
    Public Sub SlopeAngleWithoutSafetyFactor()
        Dim f = Open(Of frmSlope)("btnSlope")
        f.txtSoilFi.Text = "30" : f.txtBackslopeAlpha.Text = "0" : f.txtSoilDensity.Text = "18"
        f.txtSoilCoh.Text = "20" : f.txtSlopeH.Text = "10" : f.txtSafetyFactor.Text = ""
        Assert.Equal(1, CloseDialogs(Sub() f.btnCalculate.PerformClick()))
        Assert.Equal("V : 1H", f.lblVH.Text)
    End Sub
End Class
