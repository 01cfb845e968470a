Imports Peysanj.mdlFuncs
Imports C1.Win.C1FlexGrid


Public Class frmOptions

    Private blnIsloading As Boolean

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        uL1.Text = getUnitStr_Length()
        uL2.Text = getUnitStr_Length()
        uL3.Text = getUnitStr_Length()

        uS1.Text = getUnitStr_Stress(False)
        uS2.Text = getUnitStr_Stress(False)
        uS3.Text = getUnitStr_Stress(False)
        uS4.Text = getUnitStr_Stress(False)


        cmbLang.SelectedIndex = 0

        cmbcalcSc.SelectedIndex = 0
        cmbUnits.SelectedIndex = Units.CurrentUnitSystem

        FillProbes()

        cmbH.SelectedIndex = (CP.StressRatioForDeltaP * 20) - 1
        cmbcalcHdeltap.SelectedIndex = CP.DeltaP_for_H - 1
        cmbcalcSe_deltap.SelectedIndex = CP.DeltaP_for_Se - 1
        cmbcalcSc_deltap.SelectedIndex = CP.DeltaP_for_Sc - 1

        cmbcalcSe.SelectedIndex = CP.Settl_Elastic - 101
        cmbcalcSc.SelectedIndex = CP.Settl_Consol - 105

        cmbCalc_QuSingle.SelectedIndex = 0
        cmbCalc_QuSingle.Enabled = False

        cmbH.SelectedIndex = Val(CP.StressRatioForDeltaP) / 0.05 - 1
        cmbTarget.SelectedIndex = CP.PercentOfTarget
        chkIgnoreSe.Checked = CP.IgnoreSeWhenConsolidation
        chkRb.Checked = CP.ApplyRbForHansen

        txtServer.Text = strSQL_ServerName

        chkSPTcorrection.Checked = blnApplySPTcorrections
        cmbSPT_DepthCorr.SelectedIndex = CP.SPT_Corr_Depth - 301
        cmbSPT_RodCorr.SelectedIndex = CP.SPT_Corr_Rod - 351
        cmbSPT_SamplingCorr.SelectedIndex = CP.SPT_Corr_Sampling - 401
        cmbSPT_BoreholeCorr.SelectedIndex = CP.SPT_Corr_Borehole - 451

        If GetSetting(strSoftwareName, "Language", "UIculture", "en-CA") = "en-CA" Then
            cmbLang.SelectedIndex = 0
        Else
            cmbLang.SelectedIndex = 1
        End If

        If DBtype = enDBtype.Access Then optDB_Access.Checked = True
        If DBtype = enDBtype.SQL2000 Then optDBSQL2000.Checked = True
        If DBtype = enDBtype.MySQL Then optDBMySQL.Checked = True
        SetPath()

        If CP.StressRatioForDeltaP = 0 Then
            CP.StressRatioForDeltaP = 0.15
            cmbH.SelectedIndex = 2
        End If

        txtWstep.Text = Math.Round(ConvCm_To(CP.FoundationStep), 1)
        txtWmin.Text = Math.Round(ConvCm_To(CP.FoundationMinWidth), 1)
        txtWmax.Text = Math.Round(ConvCm_To(CP.FoundationMaxWidth), 1)

        txtQstep1.Text = Math.Round(ConvKgcm2_To(CP.StripStressStep, False), 5)
        txtQstep2.Text = Math.Round(ConvKgcm2_To(CP.SpreadStressStep, False), 5)
        txtQmin.Text = Math.Round(ConvKgcm2_To(CP.SpreadMinStress, False), 5)
        txtQmax.Text = Math.Round(ConvKgcm2_To(CP.SpreadMaxStress, False), 5)

        cmbCalc_QuSingle.SelectedIndex = 0

        'L/B for Excel
        txtXLS.Text = ""
        Dim strl As String
        Dim ii As Integer, n As Integer
        Dim s As IO.StreamReader = New IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Config.txt")
        Do
            strl = s.ReadLine()
            If strl Is Nothing Then Exit Do
            If strl = "[L/B FOR EXCEL]" Then Exit Do
        Loop
        strl = s.ReadLine
        n = Split(strl, "=")(1)
        For ii = 1 To n
            strl = Split(s.ReadLine, "=")(1)
            txtXLS.Text = txtXLS.Text & strl & IIf(ii <> n, ",", "")
        Next
        s.Close()

        'custom settings
        On Error Resume Next
        txtCustom.Text = "ignore_depth_factors = " & blnIgnore_AllDepthfacors_BearingCapacity
        txtCustom.Text = txtCustom.Text & vbCrLf & "ignore_fox_index_if = " & blnIgnore_FoxIndex_IF

        DecorateFlexGrid(dgProbes)

        Cursor = Cursors.Default
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try
            With dgProbes
                For i As Integer = 1 To .Rows.Count - 1
                    If .GetData(i, "type") Is Nothing Then Continue For
                    If .GetData(i, "v0") Is Nothing Then Continue For

                    If .GetData(i, "id") Is Nothing Then
                        DB_ExecuteCommand("INSERT INTO PMTprobes(Name,V0,D) VALUES('" & Replace(.GetData(i, "type") & "", "'", "''") & "'," & Val(.GetData(i, "v0")) & "," & Val(.GetData(i, "dia")) & ")")
                    Else
                        DB_ExecuteCommand("UPDATE PMTprobes SET Name='" & Replace(.GetData(i, "type") & "", "'", "''") & "',V0=" & Val(.GetData(i, "v0")) & ", D=" & Val(.GetData(i, "dia")) & " WHERE ID=" & Val(.GetData(i, "id")))
                    End If
                Next
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        SaveOptions()

        blnIsloading = True

        Me.Close()
    End Sub

    Private Sub SaveOptions()

        Cursor = Cursors.WaitCursor

        SaveSetting(strSoftwareName, "CP", "UnitSystem", cmbUnits.SelectedIndex)
        If cmbLang.SelectedIndex = 0 Then
            SaveSetting(strSoftwareName, "Language", "UIculture", "en-CA")
        Else
            SaveSetting(strSoftwareName, "Language", "UIculture", "fa-IR")
        End If
        LoadLanguageUI()

        Units.Init()

        'DB : ------------------------------------------------------------------------

        strSQL_ServerName = IIf(optDB_Access.Checked = False, txtServer.Text, "(local)")
        SaveSetting(strSoftwareName, "CP", "ServerName", strSQL_ServerName)
        If optDB_Access.Checked Then SaveSetting(strSoftwareName, "CP", "Access_FilePath", txtServer.Text.Trim())
        If optDB_Access.Checked Then DBtype = enDBtype.Access
        If optDBSQL2000.Checked Then DBtype = enDBtype.SQL2000
        If optDBMySQL.Checked Then DBtype = enDBtype.MySQL

        SaveSetting(strSoftwareName, "CP", "DBtype", DBtype)

        'Par : ------------------------------------------------------------------------

        CP.StressRatioForDeltaP = (cmbH.SelectedIndex + 1) / 20
        SaveSetting(strSoftwareName, "CP", "StressRatioForDeltaP", CP.StressRatioForDeltaP)

        CP.DeltaP_for_H = cmbcalcHdeltap.SelectedIndex + 1
        SaveSetting(strSoftwareName, "CP", "DeltaP_for_H", CP.DeltaP_for_H)


        blnApplySPTcorrections = chkSPTcorrection.Checked
        CP.SPT_Corr_Depth = cmbSPT_DepthCorr.SelectedIndex + 301
        CP.SPT_Corr_Borehole = cmbSPT_BoreholeCorr.SelectedIndex + 451
        CP.SPT_Corr_Rod = cmbSPT_RodCorr.SelectedIndex + 351
        CP.SPT_Corr_Sampling = cmbSPT_SamplingCorr.SelectedIndex + 401

        SaveSetting(strSoftwareName, "CP", "blnApplySPTcorrections", blnApplySPTcorrections)
        SaveSetting(strSoftwareName, "CP", "SPT_Corr_Depth", CP.SPT_Corr_Depth)
        SaveSetting(strSoftwareName, "CP", "SPT_Corr_Borehole", CP.SPT_Corr_Borehole)
        SaveSetting(strSoftwareName, "CP", "SPT_Corr_Rod", CP.SPT_Corr_Rod)
        SaveSetting(strSoftwareName, "CP", "SPT_Corr_Sampling", CP.SPT_Corr_Sampling)

        CP.Bearing_SingleLayer = calcMethods.B_Hansen
        SaveSetting(strSoftwareName, "CP", "Bearing_SingleLayer", CP.Bearing_SingleLayer)

        CP.Bearing_MultiLayer = calcMethods.B_Hansen
        SaveSetting(strSoftwareName, "CP", "Bearing_MultiLayer", CP.Bearing_MultiLayer)

        CP.Settl_Elastic = cmbcalcSe.SelectedIndex + 101
        SaveSetting(strSoftwareName, "CP", "Settl_Elastic", CP.Settl_Elastic)

        CP.Settl_Consol = cmbcalcSc.SelectedIndex + 105
        SaveSetting(strSoftwareName, "CP", "Settl_Consol", CP.Settl_Consol)

        CP.DeltaP_for_Se = cmbcalcSe_deltap.SelectedIndex + 1
        SaveSetting(strSoftwareName, "CP", "DeltaP_for_Se", CP.DeltaP_for_Se)

        CP.DeltaP_for_Sc = cmbcalcSc_deltap.SelectedIndex + 1
        SaveSetting(strSoftwareName, "CP", "DeltaP_for_Sc", CP.DeltaP_for_Sc)

        'convert to cm!
        CP.FoundationMinWidth = ConvTo_cm(Val(txtWmin.Text))
        SaveSetting(strSoftwareName, "CP", "FoundationMinWidth", CP.FoundationMinWidth)
        CP.FoundationMaxWidth = ConvTo_cm(Val(txtWmax.Text))
        SaveSetting(strSoftwareName, "CP", "FoundationMaxWidth", CP.FoundationMaxWidth)
        CP.FoundationStep = ConvTo_cm(Val(txtWstep.Text))
        SaveSetting(strSoftwareName, "CP", "FoundationStep", CP.FoundationStep)

        SaveSetting(strSoftwareName, "CP", "StressRatioForDeltaP", CP.StressRatioForDeltaP)

        CP.PercentOfTarget = cmbTarget.SelectedIndex
        SaveSetting(strSoftwareName, "CP", "PercentOfTarget", CP.PercentOfTarget)

        CP.StripStressStep = ConvTo_kgcm2(Val(txtQstep1.Text))
        SaveSetting(strSoftwareName, "CP", "StripStressStep", CP.StripStressStep)

        CP.SpreadStressStep = ConvTo_kgcm2(Val(txtQstep2.Text))
        SaveSetting(strSoftwareName, "CP", "SpreadStressStep", CP.SpreadStressStep)

        CP.SpreadMinStress = ConvTo_kgcm2(Val(txtQmin.Text))
        SaveSetting(strSoftwareName, "CP", "SpreadMinStress", CP.SpreadMinStress)

        CP.SpreadMaxStress = ConvTo_kgcm2(Val(txtQmax.Text))
        SaveSetting(strSoftwareName, "CP", "SpreadMaxStress", CP.SpreadMaxStress)

        CP.IgnoreSeWhenConsolidation = chkIgnoreSe.Checked
        SaveSetting(strSoftwareName, "CP", "IgnoreSeWhenConsolidation", CP.IgnoreSeWhenConsolidation)

        CP.ApplyRbForHansen = chkRb.Checked
        SaveSetting(strSoftwareName, "CP", "ApplyRbForHansen", CP.ApplyRbForHansen)

        'L/B for Excel (Config.txt file in Roaming folder)
        Dim strl As Object
        Dim i As Integer
        Dim myWriter As IO.StreamWriter = New IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Config.txt")
        If txtXLS.Text = "" Then txtXLS.Text = "1,2,5,8,10"
        strl = Split(txtXLS.Text, ",")
        myWriter.WriteLine("** Peysanj " & Application.ProductVersion & " configuration file for Excel output")
        myWriter.WriteLine("** By : Example Author (www.vendor.example)")
        myWriter.WriteLine("** Please do not edit this file manually")
        myWriter.WriteLine("START")
        myWriter.WriteLine("[L/B FOR EXCEL]")
        If UBound(strl) > 4 Then MsgBox("Only 5 L/B values are allowed for Excel exporting.", MsgBoxStyle.Information)
        myWriter.WriteLine("N=" & Math.Min(UBound(strl) + 1, 5))
        For i = 0 To Math.Min(UBound(strl), 4)
            myWriter.WriteLine("LB" & (i + 1) & "=" & Val(Trim(strl(i))))
        Next
        myWriter.Close()

        Cursor = Cursors.Default
    End Sub

    Private Sub txtWmax_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWmax.Validating
        If Val(txtWmax.Text) > 600 Then
            MsgBox(getResourceString("width_invalid"), MsgBoxStyle.Critical, "Options")
            e.Cancel = True
        End If
    End Sub


    Private Sub ShowCHMhelp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowPeysanjHelp(Me, "70")
    End Sub

    Private Sub FillProbes()
        Try

            Dim rs As OleDb.OleDbDataReader = DB_GetRecords("SELECT * FROM PMTprobes")
            With dgProbes
                .AllowAddNew = False
                .Rows.Count = 2
                Do While rs.Read
                    .SetData(.Rows.Count - 1, "id", rs.Item("id"))
                    .SetData(.Rows.Count - 1, "type", rs.Item("name"))
                    .SetData(.Rows.Count - 1, "v0", rs.Item("v0"))
                    .SetData(.Rows.Count - 1, "dia", rs.Item("d"))
                    .Rows.Count += 1
                Loop
                .Rows.Count -= 1
                .AllowAddNew = True
            End With
            rs.Close()
            If Peysanj4_CNN.State = ConnectionState.Open Then Peysanj4_CNN.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub optDB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDBSQL2000.CheckedChanged, optDB_Access.CheckedChanged, optDBMySQL.CheckedChanged
        SetPath()
    End Sub

    Private Sub SetPath()
        'sets textbox server name and server label depending on DB usage
        Try
            If optDB_Access.Checked Then
                txtServer.ReadOnly = True
                btnBrowseDB.Enabled = True
                btnBackup.Enabled = True
                lblpath.Text = "Access database path :"
                txtServer.Text = GetSetting(strSoftwareName, "CP", "Access_FilePath", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\PEYSANJ4.MDB")
            Else
                txtServer.ReadOnly = False
                btnBrowseDB.Enabled = False
                btnBackup.Enabled = False
                lblpath.Text = "Computer name where database is located :"
                txtServer.Text = IIf(strSQL_ServerName = "", "(local)", strSQL_ServerName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SetPath")
        End Try
    End Sub

    Private Sub btnTestCnn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestCnn.Click
        If optDB_Access.Checked Then DBtype = enDBtype.Access
        If optDBSQL2000.Checked Then DBtype = enDBtype.SQL2000
        If optDBMySQL.Checked Then DBtype = enDBtype.MySQL

        TestConnection(True, False)
    End Sub

    Private Sub chkSPTcorrection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSPTcorrection.CheckedChanged
        cmbSPT_BoreholeCorr.Enabled = chkSPTcorrection.Checked
        cmbSPT_DepthCorr.Enabled = chkSPTcorrection.Checked
        cmbSPT_RodCorr.Enabled = chkSPTcorrection.Checked
        cmbSPT_SamplingCorr.Enabled = chkSPTcorrection.Checked
    End Sub

    Private Sub btnBrowseDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDB.Click
        Try
            If MsgBox(getResourceString("db_replace"), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

            Dim dlg As OpenFileDialog = New OpenFileDialog()

            With dlg
                .Title = "Select database file"
                .Filter = "Peysanj Database (*.mdb)|*.mdb"
                If .ShowDialog = DialogResult.Cancel Then Exit Sub
                txtServer.Text = .FileName

                MsgBox("Please restart the program for the changes to take effect.", MsgBoxStyle.Information)
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "btnBrowseDB_Click")
        End Try
    End Sub

    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Try

            MsgBox(getResourceString("db_backup"), MsgBoxStyle.Information)
            Dim fdlg As New FolderBrowserDialog
            With fdlg
                .Description = "Select database backup destination folder:"
                If .ShowDialog() = DialogResult.Cancel Then Exit Sub

                IO.File.Copy(txtServer.Text, .SelectedPath & "\PEYSANJ4.mdb", True)
                MsgBox("Backup created successfully!", MsgBoxStyle.Information)
                Process.Start(.SelectedPath & "\")
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub cmbUnits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnits.SelectedIndexChanged

        Select Case cmbUnits.SelectedIndex
            Case enUnitSystems.Metric_Asia
                txtWmin.Text = 0.3
                txtWmax.Text = 3
                txtWstep.Text = 0.3
                txtQstep1.Text = 0.01
                txtQmin.Text = 0
                txtQmax.Text = 3
                txtQstep2.Text = 0.1
            Case enUnitSystems.Metric_America
                txtWmin.Text = 0.3
                txtWmax.Text = 3
                txtWstep.Text = 0.3
                txtQstep1.Text = 1
                txtQmin.Text = 0
                txtQmax.Text = 300
                txtQstep2.Text = 10
            Case enUnitSystems.Imperial
                txtWmin.Text = 2
                txtWmax.Text = 8
                txtWstep.Text = 1
                txtQstep1.Text = 40
                txtQmin.Text = 0
                txtQmax.Text = 5000
                txtQstep2.Text = 100
        End Select
    End Sub

    Private Sub lnkLog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLog.LinkClicked
        Try
            IO.File.Copy(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Peysanj.LG2", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\_log.txt", True)
            Process.Start(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\_log.txt")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub lnkCompany_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCompany.LinkClicked
        On Error Resume Next
        myProject.EditCompanyInfo()
    End Sub

    Private Sub dgProbes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgProbes.KeyDown
        'delete
        If e.Shift And e.KeyCode = Keys.Delete Then
            If MsgBox(getResourceString("proj_del"), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            Try
                With dgProbes
                    If .GetData(.Row, "id") Is Nothing Then
                        .Rows.Remove(.Row)
                    Else
                        DB_ExecuteCommand("DELETE FROM PMTprobes WHERE ID=" & Val(.GetData(.Row, "id")))
                    End If
                End With
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                FillProbes()
            End Try
        End If
    End Sub

    Private Sub lblHELPicon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowPeysanjHelp(Me, "55")
    End Sub

    Private Sub lnkDBhelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDBhelp.LinkClicked
        ShowPeysanjHelp(Me, "75")
    End Sub

    Private Sub btnOpenDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDB.Click
        On Error Resume Next
        Process.Start(txtServer.Text.Substring(0, txtServer.Text.LastIndexOf("\")))
    End Sub
End Class
