Public Class RibbonTests
    ''' <summary>The program's own frmMain (the default instance the screens talk to), loaded without the welcome dialog.</summary>
    Private Shared Function MainForm() As frmMain
        PrepareProgram()
        Dim main As frmMain = Global.Peysanj.My.MyProject.Forms.frmMain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>The WinForms item the ribbon shows for a command, found by the command's name.</summary>
    Private Shared Function View(c As Control, name As String) As ToolStripItem
        If TypeOf c Is ToolStrip Then
            For Each i As ToolStripItem In CType(c, ToolStrip).Items
                If i.Name = name Then Return i
            Next
        End If
        For Each child As Control In c.Controls
            Dim found As ToolStripItem = View(child, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub StressCommandOpensDeltaPAsMdiChild()
        Dim main As frmMain = MainForm()
        Dim before As Integer = main.MdiChildren.OfType(Of frmDeltaP).Count
        main.tbProjects.Selected = True
        Assert.False(main.tbCommands.Selected)
        View(main.c1R1, "btnStress").PerformClick()
        Application.DoEvents()
        Dim opened As frmDeltaP() = main.MdiChildren.OfType(Of frmDeltaP).ToArray
        Assert.Equal(before + 1, opened.Length)
        Assert.True(opened.Last.blnIsFootingStress)
        ' The screen's Activated handler switches the ribbon to its commands.
        Assert.True(main.tbCommands.Selected)
        Assert.True(View(main.c1R1, "btnCalc").Enabled)
        opened.Last.Dispose()
    End Sub

    <Fact>
    Public Sub DisabledCommandOrGroupRaisesNothing()
        Dim main As frmMain = MainForm()
        Dim before As Integer = main.MdiChildren.Length
        main.btnStress.Enabled = False
        View(main.c1R1, "btnStress").PerformClick()
        main.btnStress.Enabled = True
        main.RibbonGroup3.Enabled = False
        View(main.c1R1, "btnStress").PerformClick()
        main.RibbonGroup3.Enabled = True
        Application.DoEvents()
        Assert.Equal(before, main.MdiChildren.Length)
    End Sub

    <Fact>
    Public Sub WelcomeToggleTurnsOverBeforeItsHandlerSavesIt()
        Dim main As frmMain = MainForm()
        main.btnWelcomMSG.Pressed = True
        ' A toggle left pressed would open the modal welcome dialog: close it so the test fails instead of waiting.
        Dim guard As New Timer With {.Interval = 2000}
        AddHandler guard.Tick, Sub() Application.OpenForms.OfType(Of frmWelcome).ToList.ForEach(Sub(f) f.Close())
        guard.Start()
        View(main.c1R1, "btnWelcomMSG").PerformClick()
        guard.Stop()
        Assert.False(main.btnWelcomMSG.Pressed)
        Assert.Equal("False", GetSetting(strSoftwareName, "CP", "ShowWelcomeMSG", ""))
    End Sub
End Class
