' Stand-in for the maker's library NovoTools: the export of a screen's grids (spreadsheet file) and charts (image file).
Imports System.Drawing.Imaging

Namespace NovoTools

    Public Class Export

        Private ReadOnly _objects As New List(Of Object)
        Private ReadOnly _captions As New List(Of String)
        Private ReadOnly _kinds As New List(Of Project.enExportObject)

        Public Sub Clear()
            _objects.Clear() : _captions.Clear() : _kinds.Clear()
        End Sub

        Public Sub AddExportOption(ByVal obj As Object, ByVal caption As String, ByVal kind As Project.enExportObject)
            _objects.Add(obj) : _captions.Add(caption) : _kinds.Add(kind)
        End Sub

        ''' <summary>The user picks one of the added objects and a file; SaveTo then writes it.</summary>
        Public Sub ShowExportDialog(ByVal backColor As Color, ByVal flag As Boolean)
            If _objects.Count = 0 Then Return
            Using f As Form = FieldsDialog.NewDialog("Export")
                f.Name = "frmExport"
                f.BackColor = backColor
                Dim lst As New ListBox With {.Name = "lstObjects", .Location = New Point(12, 12), .Size = New Size(416, 100)}
                lst.Items.AddRange(_captions.ToArray()) : lst.SelectedIndex = 0
                Dim txt As New TextBox With {.Name = "txtFile", .Location = New Point(12, 122), .Width = 380}
                Dim browse As New Button With {.Text = "...", .Location = New Point(398, 121), .Width = 30}
                AddHandler browse.Click, Sub()
                                             Using d As New SaveFileDialog With {.Filter = FileFilter(_kinds(lst.SelectedIndex)), .FileName = txt.Text}
                                                 If d.ShowDialog(f) = DialogResult.OK Then txt.Text = d.FileName
                                             End Using
                                         End Sub
                f.Controls.AddRange({lst, txt, browse})
                FieldsDialog.AddButtons(f, 155)
                If f.ShowDialog() <> DialogResult.OK OrElse txt.Text.Trim = "" Then Return
                Try
                    SaveTo(lst.SelectedIndex, txt.Text.Trim)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Export", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End Using
        End Sub

        ''' <summary>Writes added object number index: a grid through its SaveExcel (fixed cells included), a chart as an image.</summary>
        Public Sub SaveTo(ByVal index As Integer, ByVal fileName As String)
            Dim obj As Object = _objects(index)
            If _kinds(index) = Project.enExportObject.FlexGrid Then
                CType(obj, C1.Win.C1FlexGrid.C1FlexGrid).SaveExcel(fileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            Else
                Using img As Image = New Project(False).GenerateImageFromChart(obj, 1, False)
                    img.Save(fileName, ImageFormatOf(fileName))
                End Using
            End If
        End Sub

        Private Shared Function FileFilter(ByVal kind As Project.enExportObject) As String
            If kind = Project.enExportObject.FlexGrid Then Return "Spreadsheet (*.xls)|*.xls|All files (*.*)|*.*"
            Return "PNG image (*.png)|*.png|JPEG image (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp"
        End Function

        Private Shared Function ImageFormatOf(ByVal fileName As String) As ImageFormat
            Select Case IO.Path.GetExtension(fileName).ToLowerInvariant()
                Case ".jpg", ".jpeg" : Return ImageFormat.Jpeg
                Case ".bmp" : Return ImageFormat.Bmp
                Case Else : Return ImageFormat.Png
            End Select
        End Function

    End Class

End Namespace
