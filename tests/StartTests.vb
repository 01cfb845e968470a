Imports System.Reflection

Public Class StartTests
    ''' <summary>
    ''' The program's start as My.Application joins it: its main form is _StartPeysanj, which runs the
    ''' licence check (refused: trial) and opens frmMain maximised, then closes itself.
    ''' </summary>
    <Fact>
    Public Sub StartOpensMainFormAsTrial()
        PrepareProgram()
        Dim app As New Global.Peysanj.My.MyApplication
        Dim hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(Global.Peysanj.My.MyApplication).GetMethod("OnCreateMainForm", hidden).Invoke(app, Nothing)
        Dim start As Form = GetType(Global.Peysanj.My.MyApplication).GetProperty("MainForm", hidden).GetValue(app)
        Assert.IsType(Of _StartPeysanj)(start)
        start.Show()
        Application.DoEvents()
        Dim main As frmMain = Application.OpenForms.OfType(Of frmMain).Single()
        Assert.True(main.Visible)
        Assert.True(start.IsDisposed)
        Assert.True(IsTrialVersion)
        Assert.Equal("Licensed To :", main.lblLicenseHolder.Text)
    End Sub
End Class
