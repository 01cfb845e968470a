Imports System.Reflection

Public Class StartTests
    ''' <summary>
    ''' The program's start as My.Application joins it: its main form is _StartPeysanj, which runs the
    ''' licence check (refused: trial) and opens frmMain maximised, then closes itself.
    ''' </summary>
    <Fact>
    Public Sub StartOpensMainFormAsTrial()
        PrepareProgram()
        Dim asm As Assembly = GetType(frmMain).Assembly
        Dim app As Object = Activator.CreateInstance(asm.GetType("Peysanj.My.MyApplication"), True)
        app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim start As Form = app.MainForm
        Assert.IsType(Of _StartPeysanj)(start)
        start.Show()
        Application.DoEvents()
        Dim main As frmMain = Application.OpenForms.OfType(Of frmMain).Single()
        Assert.True(main.Visible)
        Assert.Equal(FormWindowState.Maximized, main.WindowState)
        Assert.True(start.IsDisposed)
        Assert.True(IsTrialVersion)
        Assert.Equal("Licensed To :", main.lblLicenseHolder.Text)
    End Sub
End Class
