' Stand-in for the maker's library NovoTools: the small dialogs its project info, company info and unit choice use.
Namespace NovoTools

    Friend Module FieldsDialog

        ''' <summary>Edits values (one text box per label) in a modal dialog; True and the new values on OK.</summary>
        Friend Function Edit(ByVal title As String, ByVal labels As String(), ByVal values As String()) As Boolean
            Using f As Form = NewDialog(title)
                Dim boxes As New List(Of TextBox)
                For i As Integer = 0 To labels.Length - 1
                    f.Controls.Add(New Label With {.Text = labels(i), .Location = New Point(12, 15 + i * 30), .AutoSize = True})
                    Dim t As New TextBox With {.Name = "txt" & i, .Text = values(i), .Location = New Point(120, 12 + i * 30), .Width = 300}
                    boxes.Add(t) : f.Controls.Add(t)
                Next
                AddButtons(f, 20 + labels.Length * 30)
                If f.ShowDialog() <> DialogResult.OK Then Return False
                For i As Integer = 0 To labels.Length - 1 : values(i) = boxes(i).Text : Next
                Return True
            End Using
        End Function

        ''' <summary>Lets the user pick one of the items; returns its index, or -1 when cancelled.</summary>
        Friend Function Choose(ByVal title As String, ByVal caption As String, ByVal items As String()) As Integer
            Using f As Form = NewDialog(title)
                f.Name = "frmChoice"
                f.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, 15), .AutoSize = True})
                Dim c As New ComboBox With {.Name = "cmbChoice", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(120, 12), .Width = 300}
                c.Items.AddRange(items) : c.SelectedIndex = 0
                f.Controls.Add(c)
                AddButtons(f, 50)
                If f.ShowDialog() <> DialogResult.OK Then Return -1
                Return c.SelectedIndex
            End Using
        End Function

        Friend Function NewDialog(ByVal title As String) As Form
            Return New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False, .ClientSize = New Size(440, 100)}
        End Function

        Friend Sub AddButtons(ByVal f As Form, ByVal top As Integer)
            Dim ok As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(264, top)}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(345, top)}
            f.Controls.Add(ok) : f.Controls.Add(cancel)
            f.AcceptButton = ok : f.CancelButton = cancel
            f.ClientSize = New Size(440, top + 35)
        End Sub

    End Module

End Namespace
