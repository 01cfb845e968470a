''' <summary>
''' Startup form whose load saves the executable path, runs the license check, sets the
''' license-holder text, loads the UI language and trial check, then opens the main form and closes
''' itself; any exception is shown in a message box.
''' </summary>
Public Class _StartPeysanj

    Private Sub _start_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            SaveSetting(strSoftwareName, "Installation", "ExePath", Application.ExecutablePath)

            IsTrialVersion = myProject.QLM_CheckLicenseStartUp(strSoftwareName, My.Application.Info.Version.ToString, My.Application.Info.Description, Nothing)

            LicenseHolder = "{Trial Version}"
            If Not IsTrialVersion Then LicenseHolder = myProject.getCustomer()
            LoadLanguageUI()

            ' Unit labels and the codes 0|1|2 are parallel pipe-separated lists, so position n in
            ' one pairs with position n in the other.
            myProject.CheckTrialRun(strSoftwareName, "Metric Asia (kg, m)|Metric (kN, m)|US Customary (lb, ft)", "0|1|2" _
            )

            Call frmMain.Show()
            Me.Close()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Information, "InitiateLicense")

        End Try

    End Sub

End Class
