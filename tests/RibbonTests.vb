''' <summary>
''' Tests the main form's ribbon: a command opening the footing stress screen as an MDI child and
''' switching to the commands tab, disabled commands or groups opening nothing, and the welcome
''' toggle's saved setting. Each test works on the shared frmMain from OpenMain, and Dispose
''' disposes its screens afterwards.
''' </summary>
Public Class RibbonTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeScreens()
    End Sub

    <Fact>
    Public Sub StressCommandOpensDeltaPAsMdiChild()
        Dim main As frmMain = OpenMain()
        ' frmMain is shared across tests and may already hold screens, so only the change in count
        ' is checked.
        Dim before As Integer = main.MdiChildren.OfType(Of frmDeltaP).Count
        main.tbProjects.Selected = True
        Assert.False(main.tbCommands.Selected)
        RibbonItem(main.c1R1, "btnStress").PerformClick()
        ' Lets pending window messages, such as the new screen's activation, run before the
        ' checks.
        Application.DoEvents()
        Dim opened As frmDeltaP() = main.MdiChildren.OfType(Of frmDeltaP).ToArray
        Assert.Equal(before + 1, opened.Length)
        Assert.True(opened.Last.blnIsFootingStress)
        ' The screen's Activated handler switches the ribbon to its commands.
        Assert.True(main.tbCommands.Selected)
        Assert.True(RibbonItem(main.c1R1, "btnCalc").Enabled)
        opened.Last.Dispose()
    End Sub

    <Fact>
    Public Sub DisabledCommandOrGroupRaisesNothing()
        Dim main As frmMain = OpenMain()
        Dim before As Integer = main.MdiChildren.Length
        main.btnStress.Enabled = False
        RibbonItem(main.c1R1, "btnStress").PerformClick()
        ' Each disable is undone at once so the second click tests only the group.
        main.btnStress.Enabled = True
        main.RibbonGroup3.Enabled = False
        RibbonItem(main.c1R1, "btnStress").PerformClick()
        main.RibbonGroup3.Enabled = True
        Application.DoEvents()
        Assert.Equal(before, main.MdiChildren.Length)
    End Sub

    <Fact>
    Public Sub WelcomeToggleTurnsOverBeforeItsHandlerSavesIt()
        Dim main As frmMain = OpenMain()
        main.btnWelcomMSG.Pressed = True
        ' A toggle left pressed would open the modal welcome dialog: close it so the test fails instead of waiting.
        Dim guard As New Timer With {.Interval = 2000}
        AddHandler guard.Tick, Sub() Application.OpenForms.OfType(Of frmWelcome).ToList.ForEach(Sub(f) f.Close())
        guard.Start()
        RibbonItem(main.c1R1, "btnWelcomMSG").PerformClick()
        ' Stopped so the guard closes no dialogs after this test.
        guard.Stop()
        Assert.False(main.btnWelcomMSG.Pressed)
        Assert.Equal("False", GetSetting(strSoftwareName, "CP", "ShowWelcomeMSG", ""))
    End Sub
End Class
