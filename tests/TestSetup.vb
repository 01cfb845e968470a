''' <summary>
''' What the program's first run does beside its exe, done for the test run: the runner is not
''' Peysanj.exe, so Application.StartupPath is the runner's folder. Copies the database,
''' config.txt and custom.txt to the user's application data and turns the welcome dialog off.
''' </summary>
Public Module TestSetup
    Public Sub PrepareProgram()
        SaveSetting(strSoftwareName, "CP", "ShowWelcomeMSG", "False")
        If GetSetting(strSoftwareName, "CP", "UnitSystem", "") = "" Then SaveSetting(strSoftwareName, "CP", "UnitSystem", "1")
        Dim data As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        Dim built As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        For Each f As String() In {({"peysanj4.mdb", "PEYSANJ4.mdb"}), ({"config.txt", "Config.txt"}), ({"custom.txt", "Custom.txt"})}
            If Not File.Exists(Path.Combine(data, f(1))) Then File.Copy(Path.Combine(built, f(0)), Path.Combine(data, f(1)))
        Next
        SaveSetting(strSoftwareName, "CP", "Access_FilePath", Path.Combine(data, "PEYSANJ4.mdb"))
        TestConnection(True, True)
        Units.Init()
    End Sub

    ''' <summary>The program's own frmMain (the default instance the screens talk to), shown after PrepareProgram.</summary>
    Public Function OpenMain() As frmMain
        PrepareProgram()
        Dim main As frmMain = Global.Peysanj.My.MyProject.Forms.frmMain
        If Not main.Visible Then main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>The WinForms item the ribbon shows for a command, found by the command's name.</summary>
    Public Function RibbonItem(c As Control, name As String) As ToolStripItem
        If TypeOf c Is ToolStrip Then
            For Each i As ToolStripItem In CType(c, ToolStrip).Items
                If i.Name = name Then Return i
            Next
        End If
        For Each child As Control In c.Controls
            Dim found As ToolStripItem = RibbonItem(child, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Disposes the screens open in frmMain (closing them would ask to save).</summary>
    Public Sub DisposeScreens()
        For Each f As Form In Application.OpenForms.OfType(Of frmMain).SelectMany(Function(m) m.MdiChildren).ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>The footing stress screen calculated for a B x L footing under Q, in display units.</summary>
    Public Function CalculatedFootingStress(b As String, l As String, q As String) As frmDeltaP
        PrepareProgram()
        Dim f As New frmDeltaP With {.blnIsFootingStress = True}
        f.Show()
        Application.DoEvents()
        f.txtB.Text = b : f.txtL.Text = l : f.txtQ.Text = q
        f.DoCalculate()
        Return f
    End Function

    ''' <summary>A screen's own job info (its private thisProject), which its save and calculate check.</summary>
    Public Function ScreenJob(screen As Form) As NovoTools.Project
        Return screen.GetType().GetField("thisProject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(screen)
    End Function

    ''' <summary>Types text into a grid cell the way a user does: through the cell's editor.</summary>
    Public Sub UserTypes(g As DataGridView, row As Integer, col As String, text As String)
        g.CurrentCell = g.Rows(row).Cells(g.Columns(col).Index)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.EndEdit()
    End Sub

    ''' <summary>Runs an action while a timer closes each modal dialog it opens (after look has seen it); returns how many it closed.</summary>
    Public Function CloseDialogs(action As Action, Optional look As Action(Of Form) = Nothing) As Integer
        Dim closed As Integer = 0
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each m As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                        closed += 1
                                        If look IsNot Nothing Then look(m)
                                        m.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
        End Try
        Return closed
    End Function
End Module
