Imports C1.Win.C1Chart

' The ribbon's commands on the active screen, the chart tool and the licence commands, as frmMain joins them.
Public Class CommandsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so the screens a test
    ''' opened are closed before the next test runs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeScreens()
    End Sub

    ''' <summary>
    ''' The job fields go into the shared myProject before btnK is clicked. Last() throws if no
    ''' frmKdyn is among the MDI children.
    ''' </summary>
    Private Shared Function OpenKdyn(main As frmMain) As frmKdyn
        With myProject
            .JobTitle = "Job" : .Client = "Client" : .Address = "Here" : .JobCode = "1"
        End With
        RibbonItem(main, "btnK").PerformClick()
        Application.DoEvents()
        Dim f As frmKdyn = main.MdiChildren.OfType(Of frmKdyn).Last()
        f.txtFi.Text = "30" : f.txtA.Text = "0" : f.txtB.Text = "90" : f.txtDelta.Text = "0"
        Return f
    End Function

    <Fact>
    Public Sub CalculateThenDetailsShowTheScreensNotesAndGrid()
        Dim main As frmMain = OpenMain()
        Dim f As frmKdyn = OpenKdyn(main)
        ' The count CloseDialogs returns is the number of dialogs that appeared while the action
        ' ran. A calculation with these inputs must raise none.
        Assert.Equal(0, CloseDialogs(Sub() RibbonItem(main, "btnCalc").PerformClick()))
        Assert.Equal(0, f.dgDetails.Cols.Fixed)
        Dim notes As String = Nothing, grid As Object = Nothing, notesBottom As Integer
        ' The second delegate gets the details dialog before it is closed. This lets the test read
        ' its text, the text box's bottom edge and the grid it holds while it is shown.
        Assert.Equal(1, CloseDialogs(Sub() RibbonItem(main, "btnDetail").PerformClick(),
                                     Sub(d)
                                         notes = CType(d, frmDetails).txtDeatils.Text
                                         notesBottom = CType(d, frmDetails).txtDeatils.Bottom
                                         grid = CType(d, frmDetails).tmp_dg
                                     End Sub))
        ' It is the same instance: the dialog shows the screen's own details grid, placed below
        ' the notes.
        Assert.Same(f.dgDetails, grid)
        Assert.True(f.dgDetails.Top > notesBottom)
        ' The dialog collapses each doubled line break of strNotes. details.txt in the user's
        ' application data holds strNotes unchanged.
        Assert.Equal(f.strNotes.Replace(vbCrLf & vbCrLf, vbCrLf), notes)
        Assert.Equal(f.strNotes, File.ReadAllText(Path.Combine(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "details.txt")))
    End Sub

    <Fact>
    Public Sub ChartClickOpensTheChartToolAndPutsTheChartBack()
        Dim main As frmMain = OpenMain()
        Dim f As frmKdyn = OpenKdyn(main)
        Dim chart As C1Chart = f.Controls.Find("c1chartKae", True)(0)
        Dim parent As Control = chart.Parent, place As Rectangle = chart.Bounds
        Dim shownIn As Form = Nothing
        ' The protected OnMouseUp is invoked through reflection with a left click at (5, 5), so no
        ' real input is needed. The one dialog this opens is the chart tool, and the chart's form
        ' is recorded while it is up.
        Assert.Equal(1, CloseDialogs(Sub() GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(chart, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)}),
                                     Sub(d) shownIn = chart.FindForm()))
        ' Once the tool closes, the chart must be back in its own parent at its old bounds, after
        ' having been shown in another form.
        Assert.Same(parent, chart.Parent)
        Assert.Equal(place, chart.Bounds)
        Assert.NotSame(f, shownIn)
    End Sub

    <Fact>
    Public Sub LicenceCommandsRefuseAndUnlockNothing()
        Dim main As frmMain = OpenMain()
        For Each cmd In {"mnuLicenseInfo", "mnuLicenseManager", "btnCheckUpdates"}
            Assert.Equal(1, CloseDialogs(Sub() RibbonItem(main, cmd).PerformClick()))
        Next
        Assert.True(IsTrialVersion)
        Assert.Equal("", myProject.getCustomer())
    End Sub

    ''' <summary>A real click (xdotool) at a point of the screen, then the events it raises.</summary>
    Private Shared Sub ClickAt(p As Point)
        ' This needs the xdotool program and a display. WaitForExit only waits until the click is
        ' sent, so the loop then pumps messages for about 400 ms (20 × 20 ms) to let the raised
        ' events run.
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        For i As Integer = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(20) : Next
    End Sub

    <Fact>
    Public Sub WithTwoScreensTheCommandsActOnTheOneInFront()
        Dim main As frmMain = OpenMain()
        ' The pressuremeter screen is opened first and the slope screen second. With the slope
        ' screen in front, Calculate is on and Save is off.
        main.Activate()
        RibbonItem(main, "btnPMT").PerformClick()
        Application.DoEvents()
        Dim pmt As frmPMT = main.MdiChildren.OfType(Of frmPMT).Last()
        RibbonItem(main, "btnSlope").PerformClick()
        Application.DoEvents()
        Dim slope As frmSlope = main.MdiChildren.OfType(Of frmSlope).Last()
        Assert.True(main.tbCommands.Selected)
        Assert.True(main.btnCalc.Enabled)
        Assert.False(main.btnSave.Enabled)
        ' Clicks on the ribbon's Commands tab leave the keyboard with the screen.
        Dim tabs As TabControl = main.c1R1.Controls.OfType(Of TabControl).First()
        ' The header rectangle of the Commands tab, moved 10 by 5 pixels inside it and converted
        ' to screen coordinates.
        Dim commandsTab As Point = tabs.PointToScreen(tabs.GetTabRect(main.c1R1.Tabs.IndexOf(main.tbCommands)).Location + New Size(10, 5))
        ClickAt(commandsTab)
        ' A click on the pressuremeter window's title bar, beside the slope screen.
        ClickAt(pmt.RectangleToScreen(pmt.ClientRectangle).Location + New Size(pmt.ClientSize.Width - 40, -8))
        Assert.True(main.btnSave.Enabled)
        ClickAt(commandsTab)
        ' The job dialog's first text box is set and confirmed. Only the screen in front takes the
        ' new title; the slope screen's title stays empty.
        Assert.Equal(1, CloseDialogs(Sub() RibbonItem(main, "btnJobInfo").PerformClick(),
                                     Sub(d)
                                         d.Controls("txt0").Text = "In front"
                                         d.DialogResult = DialogResult.OK
                                     End Sub))
        Assert.Equal("In front", ScreenJob(pmt).JobTitle)
        Assert.Equal("", ScreenJob(slope).JobTitle)
        ' Closing it (without saving) hands the commands to the slope screen.
        Assert.Equal(1, CloseDialogs(Sub() RibbonItem(main, "btnClosePage").PerformClick(), Sub(d) d.DialogResult = DialogResult.No))
        Application.DoEvents()
        Assert.True(pmt.IsDisposed)
        Assert.True(main.btnCalc.Enabled)
        Assert.False(main.btnSave.Enabled)
        Assert.Same(slope, xChildForm)
    End Sub
End Class
