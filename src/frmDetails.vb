' Shows a details text file from the current user's application data folder, and lets the user
' save a copy of that file or export a grid to Excel. The grid is the public tmp_dg field, which
' the caller must fill before the grid is exported, since this form never fills it.
Imports C1.Win.C1FlexGrid
Imports System.IO

Public Class frmDetails
    Public tmp_dg As New C1FlexGrid

    Private Sub frmDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing or unreadable file leaves the text box empty with no message.
        On Error Resume Next
        Dim SR = New StreamReader(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\details.txt")
        ' Each doubled line break becomes one, so "a\r\n\r\nb" shows as "a\r\nb".
        txtDeatils.Text = SR.ReadToEnd.Replace(vbCrLf + vbCrLf, vbCrLf)
        SR.Close()
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim Save = New SaveFileDialog
            With Save
                .Title = "Select File Location"
                .Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
                If .ShowDialog = DialogResult.Cancel Then Exit Sub
                ' Copies the file on disk, not the text box, so doubled line breaks stay; an
                ' existing target is overwritten.
                File.Copy(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\details.txt", .FileName, True)
                MsgBox(getResourceString("filesaved") + vbCrLf + .FileName, MsgBoxStyle.Information)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnSaveGrid_Click(sender As Object, e As EventArgs) Handles btnSaveGrid.Click
        Try
            Dim Save = New SaveFileDialog
            With Save
                .Title = "Select File Location"
                .Filter = "Microsoft Excel Files (*.xls)|*.xls|All Files (*.*)|*.*"
                If .ShowDialog = DialogResult.Cancel Then Exit Sub
                tmp_dg.SaveExcel(.FileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                MsgBox("Table saved as:" + vbCrLf + .FileName, MsgBoxStyle.Information)
                ' The file is already saved if opening it fails and lands in Catch.
                Process.Start(.FileName)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
