Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart

Public Class NovoToolsTests

    ''' <summary>Runs act while a timer answers the modal dialog named dialogName with answer (no hand needed).</summary>
    Private Shared Sub Answering(dialogName As String, answer As Action(Of Form), act As Action)
        ' The timer's Tick runs on the UI message loop, so it can still fire while act is blocked
        ' inside the modal dialog; each tick polls the open forms for the named dialog.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Name = dialogName AndAlso x.Visible)
                               If d Is Nothing Then Return
                               ' The timer is stopped before answering, so a later tick cannot
                               ' answer the same dialog again while answer or the OK click is
                               ' still running.
                               t.Stop()
                               answer(d)
                               ' Only direct children are searched (False), so btnOK must sit on
                               ' the dialog itself and not inside a panel.
                               CType(d.Controls.Find("btnOK", False)(0), Button).PerformClick()
                           End Sub
        t.Start()
        Try
            act()
        Finally
            ' Disposing in Finally stops the timer even if act throws or the dialog never shows,
            ' so it cannot answer a dialog in a later test.
            t.Dispose()
        End Try
    End Sub

    ''' <summary>The program started as My.Application starts it (its start form opens frmMain).</summary>
    Private Shared Function StartProgram() As frmMain
        Dim start As New _StartPeysanj
        start.Show()
        Application.DoEvents()
        ' The non-public My.Forms property is read by reflection, so this returns the frmMain
        ' instance the start form opened rather than creating a new one.
        Dim forms As Object = GetType(frmMain).Assembly.GetType("Peysanj.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return forms.GetType().GetProperty("frmMain").GetValue(forms)
    End Function

    ''' <summary>A plate load test screen opened from frmMain, three load cycles typed in (load, gauges 1 to 3), calculated.</summary>
    Private Shared Function PlateLoadScreen() As frmPLT
        PrepareProgram()
        ' MdiParent needs the frmMain instance, so StartProgram must run before the screen is
        ' shown.
        Dim f As New frmPLT With {.MdiParent = StartProgram()}
        f.Show()
        Application.DoEvents()
        f.Controls.Find("txtPLTdia", True)(0).Text = "0.3"
        Dim g = CType(f.Controls.Find("dgTest", True)(0), C1FlexGrid)
        Dim rows = {{0, 0}, {100, 120}, {50, 100}, {200, 260}, {100, 230}, {300, 420}}
        ' The count is the six data rows plus two: header row 0 and one more row after the data.
        g.Rows.Count = rows.GetLength(0) + 2
        For r = 0 To rows.GetLength(0) - 1
            ' Each row puts its load in column "f" and the same reading in all three gauges; for
            ' example, data row 6 is load 300 with 420 on s1, s2 and s3.
            g.SetData(r + 1, "f", rows(r, 0))
            For Each c In {"s1", "s2", "s3"} : g.SetData(r + 1, c, rows(r, 1)) : Next
        Next
        f.DoCalculate()
        Return f
    End Function

    <Fact>
    Public Sub ExportWritesTheChosenGridOfTheScreen()
        Dim f = PlateLoadScreen()
        Dim file = Path.Combine(Path.GetTempPath(), "novotools-export.xls")
        IO.File.Delete(file)
        Answering("frmExport", Sub(d)
                                   CType(d.Controls.Find("lstObjects", False)(0), ListBox).SelectedItem = "Test Data"
                                   d.Controls.Find("txtFile", False)(0).Text = file
                               End Sub, AddressOf f.DoExport)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.StartsWith("Load (", lines(0).Split(vbTab(0))(1))
        ' lines(6) is the sixth data row after the header line, the 300 load step; the first field
        ' is skipped before load and the three gauges are compared.
        Assert.Equal({"300", "420", "420", "420"}, lines(6).Split(vbTab(0)).Skip(1).Take(4).ToArray())
        f.Hide() : f.Dispose()
    End Sub

    <Fact>
    Public Sub ReportImageOfAFilledChartIsNotBlank()
        Dim f = PlateLoadScreen()
        Dim chart = CType(f.Controls.Find("chPLT", True)(0), C1Chart)
        Using img = CType(myProject.GenerateImageFromChart(chart, 1.5, False), Bitmap)
            Assert.Equal(CInt(chart.Width * 1.5), img.Width)
            ' Pixel (1,1) is taken as the background colour, and every second pixel in each
            ' direction is sampled, which covers a quarter of the image.
            Dim back = img.GetPixel(1, 1), drawn = 0
            For x = 0 To img.Width - 1 Step 2
                For y = 0 To img.Height - 1 Step 2
                    If img.GetPixel(x, y) <> back Then drawn += 1
                Next
            Next
            ' The threshold is one pixel in 400 of the whole image, which is one in 100 of the
            ' sampled pixels; for a 600 x 450 image that means more than 675 changed samples.
            Assert.True(drawn > img.Width * img.Height \ 400, "drawn pixels: " & drawn)
        End Using
        f.Hide() : f.Dispose()
    End Sub

    ''' <summary>The start's trial-run call is its unit system choice: the pick is what Units.Init reads.</summary>
    <Fact>
    Public Sub StartWithoutUnitSettingStoresTheChosenUnitSystem()
        PrepareProgram()
        ' With the UnitSystem setting removed, the start asks for a unit system through frmChoice,
        ' which the timer answers with index 2.
        DeleteSetting(strSoftwareName, "CP", "UnitSystem")
        Try
            Answering("frmChoice", Sub(d) CType(d.Controls.Find("cmbChoice", False)(0), ComboBox).SelectedIndex = 2, AddressOf StartProgram)
            Units.Init()
            Assert.Equal(enUnitSystems.Imperial, Units.CurrentUnitSystem)
        Finally
            SaveSetting(strSoftwareName, "CP", "UnitSystem", "1")
            ' The options section is deleted only if a Units value was written there, so other
            ' stored options stay untouched when none was.
            If GetSetting(strSoftwareName, "options", "Units", "") <> "" Then DeleteSetting(strSoftwareName, "options")
            Units.Init()
        End Try
    End Sub
End Class
