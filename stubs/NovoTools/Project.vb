' Stand-in for the maker's library NovoTools: project and company info, chart tool, about, and licence calls that always refuse.
Imports System.Globalization

Namespace NovoTools

    Public Class Project

        Public Enum enExportObject As Integer
            Chart = 1 : C1Chart = 2 : FlexGrid = 3
        End Enum

        Private Const SettingsApp As String = "NovoTools"

        Public Property JobTitle As String = ""
        Public Property Client As String = ""
        Public Property Address As String = ""
        Public Property JobCode As String = ""
        Public Property CalculatedBy As String = ""
        Public Property CheckedBy As String = ""
        Public Property Remarks As String = ""

        Public ReadOnly Property Export As New Export
        Public ReadOnly Property Security As New Security

        Public Sub New(ByVal flag As Boolean)
        End Sub

        ''' <summary>Edits the seven job fields in a dialog; the flags are accepted as the callers pass them.</summary>
        Public Sub EditProjectInfo(ByVal flag1 As Boolean, ByVal flag2 As Boolean, ByVal metric As Boolean, ByVal flag4 As Boolean, ByVal flag5 As Boolean)
            Dim v As String() = {JobTitle, Client, Address, JobCode, CalculatedBy, CheckedBy, Remarks}
            If Not FieldsDialog.Edit("Job info", {"Job title", "Client", "Address", "Job code", "Calculated by", "Checked by", "Remarks"}, v) Then Return
            JobTitle = v(0) : Client = v(1) : Address = v(2) : JobCode = v(3)
            CalculatedBy = v(4) : CheckedBy = v(5) : Remarks = v(6)
        End Sub

        ' Company info lives in the settings, so every Project and every run sees the same values.
        Public ReadOnly Property CompanyName As String
            Get
                Return GetSetting(SettingsApp, "Company", "Name", "")
            End Get
        End Property
        Public ReadOnly Property CompanyDescr As String
            Get
                Return GetSetting(SettingsApp, "Company", "Description", "")
            End Get
        End Property
        Public ReadOnly Property CompanyLogoPath As String
            Get
                Return GetSetting(SettingsApp, "Company", "LogoPath", "")
            End Get
        End Property

        Public Sub EditCompanyInfo()
            Dim v As String() = {CompanyName, CompanyDescr, CompanyLogoPath}
            If Not FieldsDialog.Edit("Company info", {"Company name", "Description", "Logo file"}, v) Then Return
            SaveSetting(SettingsApp, "Company", "Name", v(0))
            SaveSetting(SettingsApp, "Company", "Description", v(1))
            SaveSetting(SettingsApp, "Company", "LogoPath", v(2))
        End Sub

        ''' <summary>Shows the chart filling a modal window; the caller puts it back on its form.</summary>
        Public Sub ShowChart(ByVal chart As Control, ByVal flag As Boolean)
            ' A click on the chart inside the window calls this again: it is already shown.
            If chart.FindForm() IsNot Nothing AndAlso chart.FindForm().Name = "frmChartTool" Then Return
            Dim oldDock As DockStyle = chart.Dock
            Dim title As String = If(chart.FindForm()?.Text, chart.Name)
            Using f As New Form With {.Name = "frmChartTool", .Text = title, .BackColor = Color.White, .Size = New Size(1000, 720), .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False}
                chart.Parent = f
                chart.Dock = DockStyle.Fill
                f.ShowDialog()
                chart.Dock = oldDock
                f.Controls.Remove(chart)
            End Using
        End Sub

        ''' <summary>Returns the chart drawn into a bitmap, enlarged by scale.</summary>
        Public Function GenerateImageFromChart(ByVal chart As Control, ByVal scale As Single, ByVal flag As Boolean) As Image
            Dim src As New Bitmap(Math.Max(chart.Width, 1), Math.Max(chart.Height, 1))
            chart.DrawToBitmap(src, New Rectangle(0, 0, src.Width, src.Height))
            If scale = 1 OrElse scale <= 0 Then Return src
            Dim img As New Bitmap(Math.Max(CInt(src.Width * scale), 1), Math.Max(CInt(src.Height * scale), 1))
            Using g As Graphics = Graphics.FromImage(img)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(src, 0, 0, img.Width, img.Height)
            End Using
            src.Dispose()
            Return img
        End Function

        ''' <summary>Gives a grid the common look: font and reading order of the culture, shaded fixed cells and alternate rows.</summary>
        Public Shared Sub DecorateFlexGrid(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal culture As String)
            Dim rtl As Boolean = New CultureInfo(culture).TextInfo.IsRightToLeft
            grid.RightToLeft = If(rtl, RightToLeft.Yes, RightToLeft.No)
            grid.Font = New Font(If(rtl, "Tahoma", "Arial"), 8.25!)
            grid.Styles.Normal.BackColor = Color.White
            grid.Styles.Alternate.BackColor = Color.FromArgb(242, 242, 247)
            grid.Styles.Fixed.BackColor = Color.FromArgb(220, 225, 235)
        End Sub

        Public Sub ShowAbout(ByVal name As String, ByVal version As String, ByVal copyright As String)
            MessageBox.Show(name & vbCrLf & "Version " & version & vbCrLf & copyright, "About " & name, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        ' Licence calls: no licence server can be reached, so every call refuses and unlocks nothing.

        ''' <summary>True means trial: this stand-in never finds a licence.</summary>
        Public Function QLM_CheckLicenseStartUp(ByVal appName As String, ByVal version As String, ByVal description As String, ByVal owner As Object) As Boolean
            Return True
        End Function

        Public Function getCustomer() As String
            Return ""
        End Function

        Public Function getCustomerCompany() As String
            Return ""
        End Function

        ''' <summary>
        ''' Grants nothing. Its labels/values are the start's unit system choice: unless a unit system is
        ''' already set, the user picks one and the value is stored under "options"/"Units", where the
        ''' program's unit setup reads it when its own "CP"/"UnitSystem" setting is absent.
        ''' </summary>
        Public Sub CheckTrialRun(ByVal appName As String, ByVal labels As String, ByVal values As String)
            If GetSetting(appName, "CP", "UnitSystem", "") <> "" OrElse GetSetting(appName, "options", "Units", "") <> "" Then Return
            Dim i As Integer = FieldsDialog.Choose(appName, "Unit system", labels.Split("|"c))
            If i >= 0 Then SaveSetting(appName, "options", "Units", values.Split("|"c)(i))
        End Sub

        Public Sub QLM_ShowLicenseInfo()
            MessageBox.Show("This copy is not licensed: it runs as a trial.", "License", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        Public Sub QLM_LicenseUpdatesCheck(ByVal flag As Boolean)
            MessageBox.Show("No license server is reachable: updates cannot be checked.", "License", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub

        Public Sub QLM_OpenLicenseManager(ByVal flag As Boolean)
            MessageBox.Show("No license server is reachable: the license manager cannot open.", "License", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub

    End Class

    ''' <summary>Hardware key checks: there is no key, so they always fail.</summary>
    Public Class Security
        Public ReadOnly Property LicenseRequiresDongle As Boolean
            Get
                Return False
            End Get
        End Property
        Public Function _CheckKey(ByVal appName As String, ByVal code As Long) As Boolean
            Return False
        End Function
    End Class

End Namespace
