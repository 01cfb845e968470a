' Stand-in for ComponentOne's grid (C1.Win.C1FlexGrid), built on WinForms' DataGridView; fixed rows/columns are ordinary read-only cells.
Imports System.Drawing.Printing

Namespace C1.Win.C1FlexGrid

    Public Enum AllowMergingEnum : None : Free : End Enum
    Public Enum AllowResizingEnum : None = 0 : Columns = 1 : Rows = 2 : End Enum
    Public Enum AllowSortingEnum : None : End Enum
    Public Enum ScrollFlags : None = 0 : DelayedScroll = 1 : End Enum
    Public Enum SelectionModeEnum : [Default] : Row : ListBox : End Enum
    Public Enum ShowSortPositionEnum : None : End Enum
    Public Enum KeyActionEnum : MoveDown : MoveAcross : End Enum
    <Flags> Public Enum FileFlags : IncludeFixedCells = 1 : End Enum
    <Flags> Public Enum PrintGridFlags : FitToPageWidth = 2 : ShowPreviewDialog = 8 : End Enum

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Row As Integer
        Public Sub New(row As Integer)
            Me.Row = row
        End Sub
    End Class
    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)

    Public Class CellStyle
        Friend ReadOnly S As DataGridViewCellStyle
        Friend Sub New(s As DataGridViewCellStyle)
            Me.S = s
        End Sub
        Public Property BackColor As Color
            Get
                Return S.BackColor
            End Get
            Set(value As Color)
                S.BackColor = value
            End Set
        End Property
        Public Property WordWrap As Boolean
            Get
                Return S.WrapMode = DataGridViewTriState.True
            End Get
            Set(value As Boolean)
                S.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property
    End Class

    Public Class CellStyleCollection
        Private ReadOnly g As C1FlexGrid
        Friend Sub New(g As C1FlexGrid)
            Me.g = g
        End Sub
        Public ReadOnly Property Normal As CellStyle
            Get
                Return New CellStyle(g.DefaultCellStyle)
            End Get
        End Property
        Public ReadOnly Property Alternate As CellStyle
            Get
                Return New CellStyle(g.AlternatingRowsDefaultCellStyle)
            End Get
        End Property
        Public ReadOnly Property Fixed As CellStyle
            Get
                Return New CellStyle(g.FixedStyle)
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly c As DataGridViewColumn
        Friend Sub New(c As DataGridViewColumn)
            Me.c = c
        End Sub
        Public Property Name As String
            Get
                Return c.Name
            End Get
            Set(value As String)
                c.Name = value
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return c.Width
            End Get
            Set(value As Integer)
                c.Width = value
                ' Mono leaves a set width on the filling (extended) last column until the next resize.
                If c.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill Then c.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet : c.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End Set
        End Property
        Public ReadOnly Property WidthDisplay As Integer
            Get
                Return If(c.Visible, c.Width, 0)
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return c.Visible
            End Get
            Set(value As Boolean)
                c.Visible = value
            End Set
        End Property
        Public ReadOnly Property StyleDisplay As CellStyle
            Get
                Return New CellStyle(c.DefaultCellStyle)
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly g As C1FlexGrid
        Public Fixed As Integer = 1
        Friend Sub New(g As C1FlexGrid)
            Me.g = g
        End Sub
        Public Property Count As Integer
            Get
                Return g.ColumnCount
            End Get
            Set(value As Integer)
                g.ColumnCount = Math.Max(value, 0)
                g.ApplyExtendLastCol()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(g.Columns(index))
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return New Column(g.Columns(g.ColIndex(name)))
            End Get
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly g As C1FlexGrid
        Public Fixed As Integer = 1
        Friend Sub New(g As C1FlexGrid)
            Me.g = g
        End Sub
        ''' <summary>Rows at the end are added or dropped; the fixed rows always stay.</summary>
        Public Property Count As Integer
            Get
                Return g.RowCount
            End Get
            Set(value As Integer)
                g.RowCount = Math.Max(value, Fixed)
                g.KeepNewRow()
            End Set
        End Property
        Public Property DefaultSize As Integer
            Get
                Return g.RowTemplate.Height
            End Get
            Set(value As Integer)
                g.RowTemplate.Height = value
                For Each r As DataGridViewRow In g.BaseRows
                    r.Height = value
                Next
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As DataGridViewRow
            Get
                Return g.BaseRows(index)
            End Get
        End Property
        Public Sub Remove(index As Integer)
            g.BaseRows.RemoveAt(index)
            g.KeepNewRow()
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits DataGridView

        Public ReadOnly Shadows Rows As RowCollection
        Public ReadOnly Cols As ColumnCollection
        Public ReadOnly Styles As CellStyleCollection
        Friend ReadOnly FixedStyle As New DataGridViewCellStyle With {.BackColor = SystemColors.Control, .ForeColor = SystemColors.ControlText}
        Public AllowEditing As Boolean = True
        Public AllowMerging As AllowMergingEnum
        Public AllowSorting As AllowSortingEnum
        Public ShowSortPosition As ShowSortPositionEnum
        Public ScrollOptions As ScrollFlags
        Public KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown
        ''' <summary>
        ''' StyleInfo is only a field here, so setting it applies no style and reading it does not
        ''' describe the grid's styles; in the library, StyleInfo holds the grid's style definitions
        ''' as text.
        ''' </summary>
        Public StyleInfo As String
        Public Event AfterAddRow As RowColEventHandler
        Public Event CellChanged As RowColEventHandler
        Private _addNew, _extend As Boolean, _sel As SelectionModeEnum, _resize As AllowResizingEnum, _border As Util.BaseControls.BorderStyleEnum
        Private _settingData As Boolean
        Private _printRow As Integer

        Public Sub New()
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            Styles = New CellStyleCollection(Me)
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            ColumnHeadersVisible = False
            RowHeadersVisible = False
            ColumnCount = 10
            RowCount = 50
        End Sub

        Friend ReadOnly Property BaseRows As DataGridViewRowCollection
            Get
                Return MyBase.Rows
            End Get
        End Property

        Friend Function ColIndex(name As String) As Integer
            For Each c As DataGridViewColumn In Columns
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c.Index
            Next
            Throw New ArgumentException("No column named '" & name & "'.")
        End Function

        ''' <summary>Columns as "name|caption|width|type;..." from column 0; the caption goes into row 0, the type (e.g. Double) is what a user's edit in the column is stored as.</summary>
        Public Property ColumnInfo As String
            Get
                Return String.Join(";", Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name & "|" & CStr(If(RowCount > 0, GetData(0, c.Index), "")) & "|" & c.Width))
            End Get
            Set(value As String)
                Dim entries = If(value, "").Split(";"c).Where(Function(s) s <> "").ToArray()
                Cols.Count = entries.Length
                For i As Integer = 0 To entries.Length - 1
                    Dim p = entries(i).Split("|"c)
                    Columns(i).Name = p(0)
                    If p.Length > 1 AndAlso RowCount > 0 Then SetData(0, i, p(1))
                    If p.Length > 2 AndAlso p(2).Trim <> "" Then Columns(i).Width = CInt(p(2))
                    Columns(i).Tag = If(p.Length > 3, Type.GetType("System." & p(3)), Nothing)
                Next
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            Dim v = MyBase.Rows(row).Cells(col).Value
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Function
        Public Function GetData(row As Integer, colName As String) As Object
            Return GetData(row, ColIndex(colName))
        End Function
        Public Sub SetData(row As Integer, col As Integer, value As Object)
            _settingData = True
            Try
                MyBase.Rows(row).Cells(col).Value = If(TypeOf value Is DBNull, Nothing, value)
            Finally
                _settingData = False
            End Try
        End Sub
        Public Sub SetData(row As Integer, colName As String, value As Object)
            SetData(row, ColIndex(colName), value)
        End Sub

        ''' <summary>The current row, -1 when there is none.</summary>
        Public ReadOnly Property Row As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            End Get
        End Property

        ''' <summary>With AllowAddNew the grid keeps an empty last row (counted in Rows.Count); typing into it adds the next one.</summary>
        Public Property AllowAddNew As Boolean
            Get
                Return _addNew
            End Get
            Set(value As Boolean)
                If _addNew AndAlso Not value AndAlso RowCount > Rows.Fixed AndAlso RowIsEmpty(RowCount - 1) Then MyBase.Rows.RemoveAt(RowCount - 1)
                _addNew = value
                KeepNewRow()
            End Set
        End Property
        Friend Sub KeepNewRow()
            If _addNew AndAlso ColumnCount > 0 AndAlso (RowCount <= Rows.Fixed OrElse Not RowIsEmpty(RowCount - 1)) Then RowCount += 1
        End Sub
        Private Function RowIsEmpty(r As Integer) As Boolean
            For Each c As DataGridViewCell In MyBase.Rows(r).Cells
                If c.Value IsNot Nothing AndAlso Not TypeOf c.Value Is DBNull AndAlso CStr(c.Value) <> "" Then Return False
            Next
            Return True
        End Function

        Public Property AllowDelete As Boolean
            Get
                Return AllowUserToDeleteRows
            End Get
            Set(value As Boolean)
                AllowUserToDeleteRows = value
            End Set
        End Property

        Public Property AllowResizing As AllowResizingEnum
            Get
                Return _resize
            End Get
            Set(value As AllowResizingEnum)
                _resize = value
                AllowUserToResizeColumns = (value And AllowResizingEnum.Columns) <> 0
                AllowUserToResizeRows = (value And AllowResizingEnum.Rows) <> 0
            End Set
        End Property

        Public Property AutoClipboard As Boolean
            Get
                Return ClipboardCopyMode <> DataGridViewClipboardCopyMode.Disable
            End Get
            Set(value As Boolean)
                ClipboardCopyMode = If(value, DataGridViewClipboardCopyMode.EnableWithoutHeaderText, DataGridViewClipboardCopyMode.Disable)
            End Set
        End Property

        Public Property AutoResize As Boolean
            Get
                Return AutoSizeRowsMode <> DataGridViewAutoSizeRowsMode.None
            End Get
            Set(value As Boolean)
                AutoSizeRowsMode = If(value, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
            End Set
        End Property

        Public Shadows Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return _border
            End Get
            Set(value As Util.BaseControls.BorderStyleEnum)
                _border = value
                MyBase.BorderStyle = If(value = Util.BaseControls.BorderStyleEnum.None, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property

        Public Shadows Property SelectionMode As SelectionModeEnum
            Get
                Return _sel
            End Get
            Set(value As SelectionModeEnum)
                _sel = value
                MyBase.SelectionMode = If(value = SelectionModeEnum.Row OrElse value = SelectionModeEnum.ListBox, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
                MultiSelect = value <> SelectionModeEnum.Row
            End Set
        End Property

        ''' <summary>The last column fills the rest of the grid's width.</summary>
        Public Property ExtendLastCol As Boolean
            Get
                Return _extend
            End Get
            Set(value As Boolean)
                _extend = value
                ApplyExtendLastCol()
            End Set
        End Property
        Friend Sub ApplyExtendLastCol()
            For Each c As DataGridViewColumn In Columns
                c.AutoSizeMode = If(_extend AndAlso c.Index = ColumnCount - 1, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
            Next
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse (e.RowIndex >= Rows.Fixed AndAlso e.ColumnIndex >= Cols.Fixed) Then Exit Sub
            e.CellStyle.ApplyStyle(FixedStyle)
            e.CellStyle.SelectionBackColor = e.CellStyle.BackColor : e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
        End Sub

        ''' <summary>Mono's cells leave out text a little taller than the row's room (rows of 17 px); the text is drawn here instead.</summary>
        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
            Dim sel = (e.State And DataGridViewElementStates.Selected) <> 0
            Using b As New SolidBrush(If(sel, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)), fmt As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                If e.CellStyle.WrapMode <> DataGridViewTriState.True AndAlso e.CellBounds.Height < 2 * e.CellStyle.Font.Height Then fmt.FormatFlags = StringFormatFlags.NoWrap
                Dim r = Rectangle.Inflate(e.CellBounds, -2, 0)
                e.Graphics.DrawString(CStr(e.FormattedValue), e.CellStyle.Font, b, New RectangleF(r.X, r.Y, r.Width, r.Height), fmt)
            End Using
            e.Handled = True
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            If Not AllowEditing OrElse e.RowIndex < Rows.Fixed OrElse e.ColumnIndex < Cols.Fixed Then e.Cancel = True
            MyBase.OnCellBeginEdit(e)
        End Sub

        ''' <summary>A user's edit raises CellChanged; an edit in the new-row line first adds a row and raises AfterAddRow.
        ''' In a column with a type, edited text that is a number is stored in that type first (Mono's grid neither parses it nor raises CellParsing); other text stays as typed.</summary>
        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If _settingData OrElse e.RowIndex < 0 Then Exit Sub
            Dim t = TryCast(Columns(e.ColumnIndex).Tag, Type), d As Double
            If t IsNot Nothing AndAlso Double.TryParse(TryCast(GetData(e.RowIndex, e.ColumnIndex), String), d) Then SetData(e.RowIndex, e.ColumnIndex, Convert.ChangeType(d, t))
            If _addNew AndAlso e.RowIndex = RowCount - 1 AndAlso Not RowIsEmpty(e.RowIndex) Then
                RowCount += 1
                RaiseEvent AfterAddRow(Me, New RowColEventArgs(e.RowIndex))
            End If
            RaiseEvent CellChanged(Me, New RowColEventArgs(e.RowIndex))
        End Sub

        Protected Overrides Sub OnUserDeletedRow(e As DataGridViewRowEventArgs)
            MyBase.OnUserDeletedRow(e)
            KeepNewRow()
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso MoveAcross() Then Return True
            Return MyBase.ProcessDialogKey(keyData)
        End Function
        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.KeyData = Keys.Enter AndAlso MoveAcross() Then Return True
            Return MyBase.ProcessDataGridViewKey(e)
        End Function
        ''' <summary>With KeyActionEnter = MoveAcross, Enter goes to the next visible cell of the row, then to the next row.</summary>
        Private Function MoveAcross() As Boolean
            If KeyActionEnter <> KeyActionEnum.MoveAcross OrElse CurrentCell Is Nothing Then Return False
            EndEdit()
            Dim r = CurrentCell.RowIndex, c = CurrentCell.ColumnIndex
            Do
                c += 1
                If c >= ColumnCount Then c = Cols.Fixed : r += 1
                If r >= RowCount Then Return True
            Loop Until Columns(c).Visible
            CurrentCell = MyBase.Rows(r).Cells(c)
            Return True
        End Function

        ''' <summary>Writes the cells as tab-separated text (a spreadsheet program opens it); fixed cells only with IncludeFixedCells.</summary>
        Public Sub SaveExcel(fileName As String, flags As FileFlags)
            Dim all = (flags And FileFlags.IncludeFixedCells) <> 0
            Using w As New IO.StreamWriter(fileName, False, System.Text.Encoding.UTF8)
                For r As Integer = If(all, 0, Rows.Fixed) To RowCount - 1
                    Dim line As New List(Of String)
                    For c As Integer = If(all, 0, Cols.Fixed) To ColumnCount - 1
                        line.Add(CellText(r, c).Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))
                    Next
                    w.WriteLine(String.Join(vbTab, line))
                Next
            End Using
        End Sub
        Private Function CellText(r As Integer, c As Integer) As String
            Dim v = GetData(r, c)
            Return If(v Is Nothing, "", v.ToString)
        End Function

        ''' <summary>Prints the grid under a title line; ShowPreviewDialog instead shows the pages (drawn to bitmaps) in a window that is not modal, with a Print button.</summary>
        Public Sub PrintGrid(title As String, flags As PrintGridFlags)
            Dim doc As New PrintDocument With {.DocumentName = title}
            AddHandler doc.BeginPrint, Sub() _printRow = 0
            AddHandler doc.PrintPage, Sub(s, e) PrintPage(e, title, flags)
            If (flags And PrintGridFlags.ShowPreviewDialog) = 0 Then doc.Print() : Return
            Dim f As New Form With {.Text = title, .Width = 900, .Height = 700}
            Dim pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
            Dim bar As New ToolStrip
            bar.Items.Add("Print", Nothing, Sub() doc.Print())
            f.Controls.Add(pages) : f.Controls.Add(bar)
            _printRow = 0
            Dim more = True
            While more
                Dim bmp As New Bitmap(850, 1100)
                Using gr = Graphics.FromImage(bmp)
                    gr.Clear(Color.White)
                    Dim e As New PrintPageEventArgs(gr, New Rectangle(75, 75, 700, 950), New Rectangle(0, 0, 850, 1100), Nothing)
                    PrintPage(e, title, flags)
                    more = e.HasMorePages
                End Using
                pages.Controls.Add(New PictureBox With {.Image = bmp, .SizeMode = PictureBoxSizeMode.AutoSize, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle})
            End While
            f.Show()
        End Sub
        Private Sub PrintPage(e As PrintPageEventArgs, title As String, flags As PrintGridFlags)
            Dim m = e.MarginBounds, y As Single = m.Top
            Dim vis = Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
            Dim total = vis.Sum(Function(c) c.Width)
            Dim scale As Single = If((flags And PrintGridFlags.FitToPageWidth) <> 0 AndAlso total > 0, m.Width / total, 1)
            Using f As New Font(Font.FontFamily, Font.Size + 2, FontStyle.Bold)
                e.Graphics.DrawString(title, f, Brushes.Black, m.Left, y)
                y += f.GetHeight(e.Graphics) * 1.5F
            End Using
            Using fmt As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center}
                While _printRow < RowCount
                    Dim h = MyBase.Rows(_printRow).Height
                    If y + h > m.Bottom AndAlso y > m.Top + h * 3 Then e.HasMorePages = True : Return
                    If MyBase.Rows(_printRow).Visible Then
                        Dim x As Single = m.Left
                        For Each c In vis
                            Dim rc As New RectangleF(x, y, c.Width * scale, h)
                            If _printRow < Rows.Fixed OrElse c.Index < Cols.Fixed Then e.Graphics.FillRectangle(Brushes.Gainsboro, rc)
                            e.Graphics.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height)
                            e.Graphics.DrawString(CellText(_printRow, c.Index), Font, Brushes.Black, rc, fmt)
                            x += rc.Width
                        Next
                        y += h
                    End If
                    _printRow += 1
                End While
            End Using
        End Sub
    End Class

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum : None : Light3D : End Enum
    End Namespace

End Namespace
