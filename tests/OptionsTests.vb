' frmOptions as frmMain, frmOpen, frmPMT and frmWelcome open it, and the strings of getResourceString.
' Each test puts back the settings, CP and the language it found, so other classes see them unchanged.
Public Class OptionsTests
    Implements IDisposable

    ''' <summary>
    ''' The global CP and Units are kept as found before any test changes them; Dispose assigns them
    ''' back.
    ''' </summary>
    Private ReadOnly savedCP As CalcParams, savedUnits As stPEYSANJ_UNITS
    Private ReadOnly savedSettings As String(,), savedLanguage As String

    Public Sub New()
        PrepareProgram()
        ' The constructor, and so the test, fails here if no database connection can be made,
        ' before any setting is touched.
        Assert.True(TestConnection(True, True))
        savedCP = CP : savedUnits = Units
        ' GetAllSettings gives names in column 0 and values in column 1, which Dispose writes back
        ' pair by pair.
        savedSettings = GetAllSettings(strSoftwareName, "CP")
        savedLanguage = GetSetting(strSoftwareName, "Language", "UIculture", "en-CA")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The whole CP section is deleted first so that keys a test added disappear, and then only
        ' the saved pairs are rewritten.
        DeleteSetting(strSoftwareName, "CP")
        For i As Integer = 0 To savedSettings.GetUpperBound(0)
            SaveSetting(strSoftwareName, "CP", savedSettings(i, 0), savedSettings(i, 1))
        Next
        SetLanguage(savedLanguage)
        CP = savedCP : Units = savedUnits
    End Sub

    Private Shared Sub SetLanguage(culture As String)
        SaveSetting(strSoftwareName, "Language", "UIculture", culture)
        ' The culture is stored before LoadLanguageUI runs, because the loader reads it from that
        ' setting.
        LoadLanguageUI()
    End Sub

    ''' <summary>
    ''' This sets a fixed baseline (English, unit system 1, stress ratio 0.25, chosen methods) that
    ''' the index assertions in the tests depend on.
    ''' </summary>
    Private Shared Sub SetSettings()
        SetLanguage("en-CA")
        SaveSetting(strSoftwareName, "CP", "UnitSystem", "1")
        Units.Init()
        CP.StressRatioForDeltaP = 0.25 : CP.PercentOfTarget = 1
        CP.DeltaP_for_H = calcMethods.Dp_2_1 : CP.DeltaP_for_Se = calcMethods.Dp_Uniform : CP.DeltaP_for_Sc = calcMethods.Dp_2_1
        CP.Settl_Elastic = calcMethods.S_Rigid : CP.Settl_Consol = calcMethods.S_Consol_DAS
        CP.SPT_Corr_Depth = calcMethods.L_DepthCorSPT_Method2 : CP.SPT_Corr_Rod = calcMethods.L_RodCorSPT_Method3
        CP.SPT_Corr_Sampling = calcMethods.L_SamplingCorSPT_Method2 : CP.SPT_Corr_Borehole = calcMethods.L_BoreholeCorSPT_Method3
    End Sub

    Private Shared Function OpenOptions(tab As Integer) As frmOptions
        Dim f As New frmOptions
        ' The tab is chosen before Show so that the form opens on it.
        f.TabControl1.SelectedIndex = tab
        f.Show()
        ' DoEvents lets the form's load handling run, so the lists are filled before the
        ' assertions read them.
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub OpensOnEachTabWithListsFilledAndSettingsSelected()
        SetSettings()
        For tab As Integer = 0 To 3
            Dim f As frmOptions = OpenOptions(tab)
            Try
                Assert.Equal(tab, f.TabControl1.SelectedIndex)
                Assert.True(f.TabControl1.SelectedTab.Visible)
                ' These are the expected item counts of each list in order; for example, cmbH has
                ' 10 choices and cmbUnits has 2.
                Assert.Equal(New Integer() {10, 2, 2, 2, 3, 1, 2, 3, 2, 2, 4, 2, 3},
                    {f.cmbH, f.cmbTarget, f.cmbcalcHdeltap, f.cmbcalcSe_deltap, f.cmbcalcSe, f.cmbcalcSc, f.cmbCalc_QuSingle,
                     f.cmbUnits, f.cmbLang, f.cmbSPT_DepthCorr, f.cmbSPT_RodCorr, f.cmbSPT_SamplingCorr, f.cmbSPT_BoreholeCorr}.Select(Function(c) c.Items.Count).ToArray())
                Assert.Equal("0.25", f.cmbH.Text)
                Assert.Equal(New Integer() {1, 1, 0, 1, 1, 0, 0, 1, 2, 1, 2},
                    {f.cmbTarget, f.cmbcalcHdeltap, f.cmbcalcSe_deltap, f.cmbcalcSc_deltap, f.cmbcalcSe, f.cmbcalcSc, f.cmbLang,
                     f.cmbSPT_DepthCorr, f.cmbSPT_RodCorr, f.cmbSPT_SamplingCorr, f.cmbSPT_BoreholeCorr}.Select(Function(c) c.SelectedIndex).ToArray())
                ' Unit system 1, stored by SetSettings, appears as Metric_America because cmbUnits
                ' indexes equal the enum values.
                Assert.Equal(CInt(enUnitSystems.Metric_America), f.cmbUnits.SelectedIndex)
                Assert.Equal("kPa", f.uS1.Text)
                Assert.Equal("type", f.dgProbes.Cols(2).Name)
            Finally
                f.Close()
            End Try
        Next
    End Sub

    <Fact>
    Public Sub OkSavesTheChoicesAsTheCodeReadsThem()
        SetSettings()
        Dim f As frmOptions = OpenOptions(1)
        ' Index 9 is the last of cmbH's ten items and reads back as a stress ratio of 0.5.
        f.cmbH.SelectedIndex = 9
        f.cmbcalcSe.SelectedIndex = 2
        ' Because cmbUnits indexes match enUnitSystems, the enum value can be assigned directly as
        ' the index.
        f.cmbUnits.SelectedIndex = enUnitSystems.Imperial
        f.btnOK.PerformClick()
        Assert.Equal(0.5!, CP.StressRatioForDeltaP)
        Assert.Equal(calcMethods.S_Stein, CP.Settl_Elastic)
        Assert.Equal(enUnitSystems.Imperial, Units.CurrentUnitSystem)
        Assert.Equal("ft", getUnitStr_Length())
    End Sub

    ' With SQL Server chosen, OK keeps the Access database path: choosing Access again shows it.
    <Fact>
    Public Sub OkWithSqlServerKeepsTheAccessPath()
        SetSettings()
        ' The Access path is read before OK so it can be compared after the shared text box has
        ' held the server name.
        Dim accessPath As String = GetSetting(strSoftwareName, "CP", "Access_FilePath", "")
        Dim oldServer As String = strSQL_ServerName
        Try
            Dim f As frmOptions = OpenOptions(2)
            f.optDBSQL2000.Checked = True
            ' txtServer serves both database kinds: it holds the server name with SQL Server
            ' chosen and the file path with Access chosen.
            f.txtServer.Text = "SERVER1"
            f.btnOK.PerformClick()
            Assert.Equal("SERVER1", GetSetting(strSoftwareName, "CP", "ServerName", ""))
            Assert.Equal(accessPath, GetSetting(strSoftwareName, "CP", "Access_FilePath", ""))
            f = OpenOptions(2)
            f.optDB_Access.Checked = True
            Assert.Equal(accessPath, f.txtServer.Text)
            f.Close()
        Finally
            ' The module-level database type and server name changed by OK are reset so that later
            ' tests use Access again.
            DBtype = enDBtype.Access : strSQL_ServerName = oldServer
        End Try
    End Sub

    ' In kg/cm2 the default stress steps keep their value through OK; Config.txt counts the L/B values given.
    <Fact>
    Public Sub OkKeepsSmallStressStepsAndCountsTheLBValues()
        SetSettings()
        ' Unit system 0 is stored and loaded before the steps are set, so the form shows and reads
        ' them back in that system.
        SaveSetting(strSoftwareName, "CP", "UnitSystem", "0")
        Units.Init()
        ' Steps this small could change through display rounding on the round trip; the
        ' single-precision equality check below shows they come back exactly.
        CP.StripStressStep = 0.02441 : CP.SpreadStressStep = 0.04882
        Dim config As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "Config.txt")
        ' Config.txt is kept whole and written back in Finally, because OK rewrites it.
        Dim saved As String = File.ReadAllText(config)
        Try
            Dim f As frmOptions = OpenOptions(0)
            f.txtXLS.Text = "1,2,4"
            f.btnOK.PerformClick()
            Assert.Equal({0.02441!, 0.04882!}, {CP.StripStressStep, CP.SpreadStressStep})
            ' The three comma-separated values typed into txtXLS become N=3 in Config.txt.
            Assert.Contains("N=3", File.ReadAllLines(config))
            f = OpenOptions(0)
            Assert.Equal("1,2,4", f.txtXLS.Text)
            f.Close()
        Finally
            File.WriteAllText(config, saved)
        End Try
    End Sub

    <Fact>
    Public Sub ResourceStringsFollowTheLanguage()
        SetLanguage("en-CA")
        Dim en As String = getResourceString("exit")
        Assert.Contains("exit", en)
        SetLanguage("fa-IR")
        Dim fa As String = getResourceString("exit")
        ' Together these two checks show fa-IR gives its own text, which is neither the English
        ' text nor the raw key.
        Assert.NotEqual(en, fa)
        Assert.NotEqual("exit", fa)
        ' any other culture falls back to English
        SetLanguage("de-DE")
        Assert.Equal(en, getResourceString("exit"))
    End Sub

    <Fact>
    Public Sub HiddenAndUnknownIdsGetNoText()
        SetLanguage("en-CA")
        ' A numeric ID with no visible text comes back as its own digits, and an unknown key comes
        ' back unchanged.
        Assert.Equal("7814", getResourceString(7814))
        Assert.Equal("no_such_id", getResourceString("no_such_id"))
    End Sub
End Class
