' Lists the saved projects of one kind in a flex grid and lets the user open, delete, edit and
' save, or print them. The field strProjTypeTable holds the current project table's name. The four
' toolbar buttons set it and reload the grid, and deleting, saving and loading all branch on it or
' build their SQL from it. RefreshProjects rebuilds the grid from that table, and every other
' action works on the grid's current row. LoadProject checks the row's unit system against the
' current one before it opens the matching child window with the project's ID, and the form closes
' after a load or a unit change.
Imports C1.Win.C1FlexGrid

Public Class frmOpen

    Dim strProjTypeTable As String

#Region "Form Event(s)"

    ''' <summary>
    ''' Refresh Projects
    ''' </summary>
    Private Function RefreshProjects() As Boolean
        ' All four type buttons are unchecked here, so each caller must check its own button after
        ' the call returns, as the button handlers and frmOpen_Load do.
        Me.Cursor = Cursors.WaitCursor
        Me.btnBearing.CheckState = CheckState.Unchecked
        Me.btnPLT.CheckState = CheckState.Unchecked
        Me.btnPMT.CheckState = CheckState.Unchecked
        Me.btnLIQ.CheckState = CheckState.Unchecked
        Try
            'Fill Project Summary
            Dim DBReader As OleDb.OleDbDataReader
            DBReader = DB_GetRecords("SELECT ID,ProjectID,Title,Client,Location,Code,Remarks,Units FROM " & strProjTypeTable & " ORDER BY ID DESC")
            ' A failed query returns False before the grid is cleared, and frmOpen_Load closes
            ' the form in that case. An empty table leaves an empty list.
            If DBReader Is Nothing Then
                Return False
            End If
            With Me.dgInfo1
                ' Setting the row count to 1 keeps only the header row. Each record then appends
                ' one row and fills index Rows.Count - 1, so three records fill rows 1, 2 and 3.
                .Rows.Count = 1
                .AllowAddNew = False
                Do While DBReader.Read
                    .Rows.Count += 1
                    .SetData(.Rows.Count - 1, "id", DBReader.Item("id"))
                    .SetData(.Rows.Count - 1, "projectid", DBReader.Item("projectid"))
                    .SetData(.Rows.Count - 1, "title", DBReader.Item("title"))
                    .SetData(.Rows.Count - 1, "client", DBReader.Item("client"))
                    ' The Location field is shown in the grid's "address" column, and btnSave
                    ' writes that column back to Location.
                    .SetData(.Rows.Count - 1, "address", DBReader.Item("location"))
                    .SetData(.Rows.Count - 1, "code", DBReader.Item("code"))
                    Try
                        ' A DBNull unit value is shown as 2. Any exception while reading Units
                        ' shows the compatibility message, closes the reader and the shared
                        ' connection, and returns False with the list only partly filled.
                        .SetData(.Rows.Count - 1, "units", IIf(IsDBNull(DBReader.Item("units")), 2, DBReader.Item("units")))
                    Catch ex As Exception
                        MsgBox("Your current PEYSANJ database is not compatible with this version of PEYSANJ. Please contact us for upgrading your current database.", MsgBoxStyle.Exclamation)
                        DBReader.Close()
                        Peysanj4_CNN.Close()
                        Return False
                    End Try
                    ' The stored remarks go into the "rem" column, which btnSave writes back to
                    ' Remarks.
                    .SetData(.Rows.Count - 1, "rem", DBReader.Item("remarks"))
                Loop
            End With
            DBReader.Close()
            Peysanj4_CNN.Close()
            ' Row selection and focus make dgInfo1.Row point at a whole project, which
            ' DeleteProject, LoadProject and the delete prompt all read.
            Me.dgInfo1.SelectionMode = SelectionModeEnum.Row
            Me.dgInfo1.Select()
        Catch odbEx As OleDb.OleDbException
            MsgBox(odbEx.Message, MsgBoxStyle.Exclamation)
            frmOptions.TabControl1.SelectedIndex = 4
            frmOptions.ShowDialog()
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return True
    End Function

    Private Sub frmOpen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        ' The table is set before the first refresh, so the form opens on bearing capacity
        ' projects with that button checked.
        strProjTypeTable = "Allowable"

        If Not RefreshProjects() Then
            Me.Close()
        End If

        Me.btnBearing.Checked = True

        DecorateFlexGrid(dgInfo1)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub DeleteProject()

        ' The prompt shows the current row's title and runs before the Try block, so answering No
        ' exits without reloading the grid.
        If MsgBox(getResourceString("proj_del") & vbCrLf & "'" & Me.dgInfo1.GetData(Me.dgInfo1.Row, "title") & "'", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try

            If Me.dgInfo1.Row < 1 Then
                MsgBox("Select a project!")
                ' This Exit Sub is inside the Try block, so the Finally block still reloads the
                ' grid.
                Exit Sub
            End If

            ' ProjectID is held as a Long, as the projects' IDs are.
            Dim lngProjID As Long
            lngProjID = Me.dgInfo1.GetData(Me.dgInfo1.Row, "projectid")

            ' Bearing capacity projects also own rows in Soil, PMT projects rows in two detail
            ' tables, and a liquefaction project the liquefaction screen's rows under its ID.
            Select Case strProjTypeTable
                Case "Allowable"
                    DB_ExecuteCommand("DELETE * FROM Allowable WHERE ProjectID=" & lngProjID)
                    DB_ExecuteCommand("DELETE * FROM Soil WHERE ProjectID=" & lngProjID)
                Case "PMTproj"
                    DB_ExecuteCommand("DELETE * FROM PMTproj WHERE ProjectID=" & lngProjID)
                    DB_ExecuteCommand("DELETE * FROM PMTdetail WHERE ProjectID=" & lngProjID)
                    DB_ExecuteCommand("DELETE * FROM PMTcalibr WHERE ProjectID=" & lngProjID)

                Case "PLTproj"
                    DB_ExecuteCommand("DELETE * FROM PLTproj WHERE ProjectID=" & lngProjID)
                    DB_ExecuteCommand("DELETE * FROM PLTdetail WHERE ProjectID=" & lngProjID)
                Case "LEQUIproj"
                    For Each strTable As String In {"LEQUIproj", "Liquefaction", "LiquefactionDetails", "LiquefactionCorr"}
                        ' The shared connection is reopened whenever it is not open.
                        ' RefreshProjects in the Finally block closes it after it reads the list
                        ' again.
                        If Peysanj4_CNN.State <> ConnectionState.Open Then Peysanj4_CNN.Open()
                        Dim comm As New OleDb.OleDbCommand("DELETE * FROM " & strTable & " WHERE ProjectID=?", Peysanj4_CNN)
                        comm.Parameters.AddWithValue("@ProjectID", lngProjID)
                        comm.ExecuteNonQuery()
                    Next

            End Select

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Delete")
        Finally
            'refresh grid
            RefreshProjects()
        End Try

    End Sub

    Private Sub btnBearing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBearing.Click
        ' Each type button sets the table name and the toolbar's display tag, then reloads.
        ' Reloading unchecks every button, so this button is checked again afterwards.
        strProjTypeTable = "Allowable"
        ToolStrip1.Tag = "Bearing Capacity"
        RefreshProjects()
        btnBearing.Checked = True
    End Sub

    Private Sub btnPLT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPLT.Click
        strProjTypeTable = "PLTproj"
        ToolStrip1.Tag = "Plate Load Test"
        RefreshProjects()
        btnPLT.Checked = True
    End Sub

    Private Sub btnPMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPMT.Click
        strProjTypeTable = "PMTproj"
        ToolStrip1.Tag = "Pressuremeter Test "
        RefreshProjects()
        btnPMT.Checked = True
    End Sub

    Private Sub btnLIQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLIQ.Click
        strProjTypeTable = "LEQUIproj"
        ToolStrip1.Tag = "Liquefaction"
        RefreshProjects()
        btnLIQ.Checked = True
    End Sub

    ''' <summary>
    ''' A value that is not one of the three enum members returns Nothing, which adds no text to the
    ''' mismatch message.
    ''' </summary>
    Private Function getUnitsSystemText(ByVal int_Units As Byte) As String
        getUnitsSystemText = Nothing
        Select Case int_Units
            Case enUnitSystems.Metric_Asia
                getUnitsSystemText = "Metric (kg,cm)"
            Case enUnitSystems.Metric_America
                getUnitsSystemText = "Metric (kN,m)"
            Case enUnitSystems.Imperial
                getUnitsSystemText = "US Customary (lb,ft)"
        End Select
    End Function

    Private Sub LoadProject()

        ' With On Error Resume Next, a failing step is skipped. For example, if the row has no
        ' units value, calling ToString on Nothing fails, so int_Units stays 0 and the mismatch
        ' prompt appears.
        On Error Resume Next

        Dim int_Units As Byte
        int_Units = Val(Me.dgInfo1.GetData(Me.dgInfo1.Row, "units").ToString)

        If int_Units <> Units.CurrentUnitSystem Then
            If MsgBox("This project was saved with unit system of " & getUnitsSystemText(int_Units) & ", while your current unit system set to " & getUnitsSystemText(Units.CurrentUnitSystem) & "." & vbCrLf & vbCrLf & "If you want to load this project, you need to first change your current unit system.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                ' After a mismatch the user changes units on tab index 3, the main form refreshes
                ' its units, and this form closes without opening the project. The user has to
                ' open it again.
                Dim frmOpt As New frmOptions
                frmOpt.TabControl1.SelectedIndex = 3
                frmOpt.ShowDialog()
                frmMain.RefreshUnits()
                Me.Close()
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        ' NewMdiChild is late-bound, so MdiParent, ProjectID and Show are resolved at run time. If
        ' the table name matches no case, it stays a plain Object and those calls fail, and the
        ' failures are skipped by On Error Resume Next.
        Dim NewMdiChild As Object = New Object
        Select Case strProjTypeTable
            Case "Allowable"
                NewMdiChild = New frmAllowable
            Case "PMTproj"
                NewMdiChild = New frmPMT
            Case "PLTproj"
                NewMdiChild = New frmPLT
            Case "LEQUIproj"
                NewMdiChild = New frmLiquefaction
        End Select
        NewMdiChild.MdiParent = frmMain
        NewMdiChild.ProjectID = Me.dgInfo1.GetData(Me.dgInfo1.Row, "projectid")
        NewMdiChild.Show()
        frmMain.tbCommands.Selected = True
        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub

#End Region

    Private Sub ShowCHMhelp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowPeysanjHelp(Me, "50")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Me.Cursor = Cursors.WaitCursor
        Try

            With Me.dgInfo1
                ' Every data row from 1 to the last row is written back. It matches on ProjectID,
                ' and single quotes are doubled, so "O'Neil" is stored through the literal
                ' 'O''Neil'. Only the five text fields change.
                For i As Integer = 1 To .Rows.Count - 1
                    Dim lngID As Long = Val(.GetData(i, "id"))
                    Dim lngProjectID As Long = Val(.GetData(i, "projectid"))
                    Dim strTitle As String = .GetData(i, "title")
                    Dim strClient As String = .GetData(i, "client")
                    Dim strAddress As String = .GetData(i, "address")
                    Dim strCode As String = .GetData(i, "code")
                    Dim strRemarks As String = .GetData(i, "rem")

                    DB_ExecuteCommand("UPDATE " & strProjTypeTable & " SET Title='" & Replace(strTitle, "'", "''") & "' , Client='" & Replace(strClient, "'", "''") & "' , Location='" & Replace(strAddress, "'", "''") & "' , Code='" & Replace(strCode, "'", "''") & "' , Remarks='" & Replace(strRemarks, "'", "''") & "'  WHERE ProjectID=" & lngProjectID)
                Next
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        DeleteProject()
    End Sub

    Private Sub lnkPrint_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrint.LinkClicked
        Try
            ' Any printing failure is shown as a message, and the form stays open.
            dgInfo1.PrintGrid("PEYSANJ Projects", CType(26, PrintGridFlags))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgInfo1_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles dgInfo1.AfterAddRow
        ' A row added in the grid gets 0 in both ID columns, so btnSave sends UPDATE ... WHERE
        ' ProjectID=0 for it and does not insert a new record.
        Me.dgInfo1.SetData(e.Row, "id", 0)
        Me.dgInfo1.SetData(e.Row, "projectid", 0)
    End Sub

    Private Sub dgInfo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgInfo1.Click

    End Sub

    Private Sub btnLoadProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadProject.Click
        ' LoadProject uses the grid's current row and the current project table.
        LoadProject()
    End Sub
End Class
