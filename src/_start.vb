''' <summary>
''' Reads licence key values at startup, settles the displayed software name and the trial state in
''' shared fields, shows a splash, then opens the main form. The Load handler calls InitiateLicense
''' before LoadLanguageUI and frmMain.Show, so strSoftwareName, LicenseHolder, IsTrialVersion and
''' ForceExit are set first. Registry settings are stored under the final software name, so that
''' name is settled before any SaveSetting call. If licensing throws, the message is shown and
''' startup goes on.
''' </summary>
Public Class _start


    Private Sub _start_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call InitiateLicense()
        Call LoadLanguageUI()
        frmMain.Show()
        Me.Close()
    End Sub

    Private Sub InitiateLicense()
        Try
            ' Holder and name suffixes are read only when the licence carries key values;
            ' otherwise the code goes straight to the name checks.
            If Licensing.LicenseStatus.GetKeyValues().Count > 0 Then
                LicenseHolder = Licensing.LicenseStatus.GetKeyValues().Item("LicenseHolder").ToString
                If Licensing.LicenseStatus.GetKeyValues().Contains("APPEND_SWNAME1") Then
                    ' Each optional suffix is added in parentheses, so name "App" with
                    ' APPEND_SWNAME1 "Pro" becomes "App(Pro)".
                    strSoftwareName = strSoftwareName & "(" & Licensing.LicenseStatus.GetKeyValues().Item("APPEND_SWNAME1").ToString & ")"
                End If
                If Licensing.LicenseStatus.GetKeyValues().Contains("APPEND_SWNAME2") Then
                    strSoftwareName = strSoftwareName & "(" & Licensing.LicenseStatus.GetKeyValues().Item("APPEND_SWNAME2").ToString & ")"
                End If
                If Not strSoftwareName.ToLower.Contains("trial") Then
                    ' Unless the name mentions trial, everything from the first "(" is cut off, so
                    ' "App(Pro)" becomes "App" again and suffixes stay only on trial names.
                    strSoftwareName = strSoftwareName.Split("("c)(0).Trim()
                End If
                ' A trial holder is stored as an empty registration name.
                SaveSetting(strSoftwareName, "Registration", "LicenseHolder", IIf(LicenseHolder.ToLower.Contains("trial"), "", LicenseHolder))
                myProject.CheckSubscription(Licensing.LicenseStatus.GetHardwareId(True, True, False, False), Licensing.LicenseStatus.GetKeyValues().GetKeyList, Licensing.LicenseStatus.GetKeyValues().Values, strSoftwareName, Application.ProductVersion.ToString)
            End If
            ' The name is checked against two fixed markers. The first ends the process at once.
            ' The second needs a dongle and a startup key check, and a failed check shows a
            ' message and ends the process. Any other name takes its trial state from the licence.
            If strSoftwareName.ToLower.Contains("مشتری") Then
                End
            ElseIf strSoftwareName.ToLower.Contains("تست") Then
                myProject.Security.LicenseRequiresDongle = True
                ForceExit = Not myProject.Security._StartupKey(strSoftwareName, "", 39744)
                IsTrialVersion = ForceExit
                If IsTrialVersion Then
                    MsgBox(getResourceString("DemoVersionExpired"), MsgBoxStyle.Exclamation)
                    End
                End If
            Else
                ForceExit = False
                IsTrialVersion = Not Licensing.LicenseStatus.IsLicensed()
            End If

            myProject = New NovoTools.Project(False)
            ' A trial run shows the remaining and total trial days on the splash, and a licensed
            ' run shows the holder.
            myProject.ShowSplash(strSoftwareName, My.Application.Info.Description, My.Application.Info.Version.ToString, IIf(IsTrialVersion, "Trial (" & Licensing.LicenseStatus.GetRemainingDays() & " day(s) remaining out of " & Licensing.LicenseStatus.GetTrialDays(), LicenseHolder))

            Try
                ' The hardware id is saved under Settings, and a failure here only shows a
                ' message.
                SaveSetting(strSoftwareName, "Settings", "Enabled", Licensing.LicenseStatus.GetHardwareId(True, True, False, False))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.OkOnly, "خطا")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "خطا")
        End Try
    End Sub
End Class
