''' <summary>
''' Welcome form that shows the current unit system, opens help topics or the options dialog, saves
''' the welcome-message flag at once and saves the chosen unit system on close.
''' </summary>
Public Class frmWelcome

    Private Sub frmWelcome_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The combo index is used directly as the unit system value, so the item order must match
        ' that numbering.
        cmbUnits.SelectedIndex = Units.CurrentUnitSystem

    End Sub

    Private Sub lblHELPicon1_Click(sender As Object, e As EventArgs) Handles lblHELPicon1.Click

        ShowPeysanjHelp(Me, "1")

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click

        ShowPeysanjHelp(Me, "1")

    End Sub

    Private Sub btn4_Click(sender As Object, e As EventArgs) Handles btn4.Click

        ShowPeysanjHelp(Me, "280")

    End Sub

    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles btn1.Click

        Dim f As New frmOptions
        f.TabControl1.SelectedIndex = 0
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()

    End Sub

    Private Sub chkShow_CheckedChanged(sender As Object, e As EventArgs) Handles chkShow.CheckedChanged

        CP.ShowWelcomeMSG = chkShow.Checked
        SaveSetting(strSoftwareName, "CP", "ShowWelcomeMSG", CStr(chkShow.Checked))

    End Sub

    Private Sub frmWelcome_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        SaveSetting(strSoftwareName, "CP", "UnitSystem", CStr(cmbUnits.SelectedIndex))

    End Sub

End Class
