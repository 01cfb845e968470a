' Stand-in for ComponentOne's print document and preview (C1.C1Preview, C1.Win.C1Preview): lays out pages with GDI+, shows them in a WinForms panel, prints through PrintDocument.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace C1.C1Preview

    Public Enum UnitTypeEnum
        Cm
        Mm
        Inch
        Point
        Pixel
    End Enum

    Public Enum BreakEnum
        None
        Line
        Column
        Page
    End Enum

    Public Enum AlignHorzEnum
        Left
        Center
    End Enum

    Public Enum AlignVertEnum
        Top
        Center
        Bottom
    End Enum

    ''' <summary>A length; without a unit suffix it is in the document's DefaultUnit.</summary>
    Public Class Unit
        Friend Value As Double, Type As UnitTypeEnum?
        Public Sub New(value As Double)
            Me.Value = value
        End Sub
        ''' <summary>
        ''' Only a number with an optional cm, mm, in, pt or px suffix is read here. The library
        ''' also accepts text such as "auto" or a percentage, which makes Double.Parse throw in this
        ''' stub.
        ''' </summary>
        Public Sub New(text As String)
            Dim m = Regex.Match(text.Trim.ToLowerInvariant, "^([-0-9.]+)\s*(cm|mm|in|pt|px)?$")
            Value = Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
            Select Case m.Groups(2).Value
                Case "cm" : Type = UnitTypeEnum.Cm
                Case "mm" : Type = UnitTypeEnum.Mm
                Case "in" : Type = UnitTypeEnum.Inch
                Case "pt" : Type = UnitTypeEnum.Point
                Case "px" : Type = UnitTypeEnum.Pixel
            End Select
        End Sub
        Public Shared Widening Operator CType(value As Double) As Unit
            Return New Unit(value)
        End Operator
        Public Shared Widening Operator CType(text As String) As Unit
            Return New Unit(text)
        End Operator
        Friend Function ToPoints(defaultUnit As UnitTypeEnum) As Single
            Select Case If(Type, defaultUnit)
                Case UnitTypeEnum.Cm : Return CSng(Value * 72 / 2.54)
                Case UnitTypeEnum.Mm : Return CSng(Value * 72 / 25.4)
                Case UnitTypeEnum.Inch : Return CSng(Value * 72)
                Case UnitTypeEnum.Pixel : Return CSng(Value * 0.75)
                Case Else : Return CSng(Value)
            End Select
        End Function
    End Class

    Public Class LineDef
        Friend ReadOnly Width As Unit, Color As Color
        Public Sub New(width As Unit, color As Color)
            Me.Width = width : Me.Color = color
        End Sub
        Public Shared ReadOnly Property [Default] As New LineDef("0.5pt", Color.Black)
        Public Shared ReadOnly Property Empty As New LineDef("0pt", Color.Empty)
    End Class

    Public Class Borders
        Friend ReadOnly Sides(3) As LineDef ' left, top, right, bottom; Nothing = not set
        Public Property Left As LineDef
            Get
                Return Sides(0)
            End Get
            Set(value As LineDef)
                Sides(0) = value
            End Set
        End Property
        Public Property Top As LineDef
            Get
                Return Sides(1)
            End Get
            Set(value As LineDef)
                Sides(1) = value
            End Set
        End Property
        Public Property Right As LineDef
            Get
                Return Sides(2)
            End Get
            Set(value As LineDef)
                Sides(2) = value
            End Set
        End Property
        Public Property Bottom As LineDef
            Get
                Return Sides(3)
            End Get
            Set(value As LineDef)
                Sides(3) = value
            End Set
        End Property
        Public WriteOnly Property All As LineDef
            Set(value As LineDef)
                For i = 0 To 3 : Sides(i) = value : Next
            End Set
        End Property
    End Class

    Public Structure Offsets
        Public Left, Top, Right, Bottom As Unit
        Public WriteOnly Property All As Unit
            Set(value As Unit)
                Left = value : Top = value : Right = value : Bottom = value
            End Set
        End Property
    End Structure

    ''' <summary>Style values set on an object; a value not set here is taken from the next style out.</summary>
    Public Class Style
        Friend ReadOnly Values As New Dictionary(Of String, Object)
        Public ReadOnly Property Borders As New Borders
        Private Function GetV(key As String) As Object
            Dim o As Object = Nothing
            Values.TryGetValue(key, o)
            Return o
        End Function
        Public Property Font As Font
            Get
                Return GetV("Font")
            End Get
            Set(value As Font)
                Values("Font") = value
            End Set
        End Property
        Public Property FontBold As Boolean
            Get
                Return GetV("FontBold")
            End Get
            Set(value As Boolean)
                Values("FontBold") = value
            End Set
        End Property
        Public Property FontUnderline As Boolean
            Get
                Return GetV("FontUnderline")
            End Get
            Set(value As Boolean)
                Values("FontUnderline") = value
            End Set
        End Property
        Public Property TextColor As Color
            Get
                Return GetV("TextColor")
            End Get
            Set(value As Color)
                Values("TextColor") = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return GetV("BackColor")
            End Get
            Set(value As Color)
                Values("BackColor") = value
            End Set
        End Property
        Public Property BackgroundImage As Image
            Get
                Return GetV("BackgroundImage")
            End Get
            Set(value As Image)
                Values("BackgroundImage") = value
            End Set
        End Property
        Public Property TextAlignHorz As AlignHorzEnum
            Get
                Return GetV("TextAlignHorz")
            End Get
            Set(value As AlignHorzEnum)
                Values("TextAlignHorz") = value
            End Set
        End Property
        Public Property TextAlignVert As AlignVertEnum
            Get
                Return GetV("TextAlignVert")
            End Get
            Set(value As AlignVertEnum)
                Values("TextAlignVert") = value
            End Set
        End Property
        Public Property Padding As Offsets
            Get
                Return GetV("Padding")
            End Get
            Set(value As Offsets)
                Values("Padding") = value
            End Set
        End Property
        Public Property WordWrap As Boolean
            Get
                Return If(GetV("WordWrap"), True)
            End Get
            Set(value As Boolean)
                Values("WordWrap") = value
            End Set
        End Property
        Public Property TextAngle As Double
            Get
                Return GetV("TextAngle")
            End Get
            Set(value As Double)
                Values("TextAngle") = value
            End Set
        End Property
    End Class

    Public MustInherit Class RenderObject
        Public Property X As Unit
        Public Property Y As Unit
        Public Property Width As Unit
        Public Property Height As Unit
        Public Property BreakBefore As BreakEnum
        Public Property BreakAfter As BreakEnum
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property Children As New List(Of RenderObject)
    End Class

    ''' <summary>
    ''' Lay gives an area no content of its own and never walks its Children, so anything nested in
    ''' an area, including an area used as a page header or footer, is not drawn here; the library
    ''' lays out an area's children inside it.
    ''' </summary>
    Public Class RenderArea
        Inherits RenderObject
    End Class

    ''' <summary>
    ''' This object starts no new page here, because Lay treats it as empty, unlike the library's
    ''' page break. Only BreakBefore or BreakAfter set to Page makes Generate move to a new page.
    ''' </summary>
    Public Class RenderPageBreak
        Inherits RenderObject
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String
        Public Sub New()
            Me.New("")
        End Sub
        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Friend Class TextRun
        Friend Text As String, Font As Font, Color As Color
    End Class

    Public Class ParagraphContent
        Friend ReadOnly Runs As New List(Of TextRun)
        Public Sub AddText(text As String, font As Font, textColor As Color)
            Runs.Add(New TextRun With {.Text = text, .Font = font, .Color = textColor})
        End Sub
    End Class

    Public Class RenderParagraph
        Inherits RenderObject
        Public ReadOnly Property Content As New ParagraphContent
    End Class

    Public Class RenderImage
        Inherits RenderObject
        Public Property Image As Image
        Public Sub New()
        End Sub
        Public Sub New(image As Image)
            Me.Image = image
        End Sub
    End Class

    ''' <summary>A drawing surface placed in the document as a picture.</summary>
    Public Class RenderGraphics
        Inherits RenderImage
        Private g As System.Drawing.Graphics
        Public ReadOnly Property Graphics As System.Drawing.Graphics
            Get
                If g Is Nothing Then
                    Image = New Bitmap(600, 600)
                    g = System.Drawing.Graphics.FromImage(Image)
                End If
                Return g
            End Get
        End Property
    End Class

    Public Class TableCell
        Public Property Text As String
        Public ReadOnly Property Style As New Style
    End Class

    Public Class TableRow
        Private ReadOnly table As RenderTable, cells As New List(Of TableCell)
        Public Property Visible As Boolean = True
        Public Property Height As Unit
        Public ReadOnly Property Style As New Style
        Friend Sub New(t As RenderTable)
            table = t
        End Sub
        Default Public ReadOnly Property Item(col As Integer) As TableCell
            Get
                table.Cols.Grow(col + 1)
                While cells.Count <= col : cells.Add(New TableCell) : End While
                Return cells(col)
            End Get
        End Property
    End Class

    Public Class TableCol
        Public Property Visible As Boolean = True
        Public Property Width As Unit
        Public ReadOnly Property Style As New Style
    End Class

    ''' <summary>Rows or columns of a table; reading an index past the end adds the missing ones.</summary>
    Public Class TableVectors(Of T)
        Private ReadOnly items As New List(Of T), make As Func(Of T)
        Friend Sub New(make As Func(Of T), n As Integer)
            Me.make = make
            Grow(n)
        End Sub
        Friend Sub Grow(n As Integer)
            While items.Count < n : items.Add(make()) : End While
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Grow(index + 1)
                Return items(index)
            End Get
        End Property
    End Class

    ''' <summary>The program groups single cells only, which leaves the layout as it is.</summary>
    Public Class UserCellGroup
        Public Sub New(cell As Point)
        End Sub
    End Class

    Public Class RenderTable
        Inherits RenderObject
        Public ReadOnly Property Rows As TableVectors(Of TableRow)
        Public ReadOnly Property Cols As TableVectors(Of TableCol)
        Public ReadOnly Property UserCellGroups As New List(Of UserCellGroup)
        Public Sub New()
            Me.New(0, 0)
        End Sub
        Public Sub New(rowCount As Integer, colCount As Integer)
            Cols = New TableVectors(Of TableCol)(Function() New TableCol, colCount)
            Rows = New TableVectors(Of TableRow)(Function() New TableRow(Me), rowCount)
        End Sub
    End Class

    Public Class DocumentInfo
        Public Property Author As String
        Public Property Comment As String
        Public Property Company As String
        Public Property Creator As String
        Public Property Producer As String
        Public Property Title As String
    End Class

    Public Class C1PageSettings
        Public Property PaperKind As PaperKind = PaperKind.A4
        Public Property LeftMargin As Unit = "1in"
        Public Property RightMargin As Unit = "1in"
        Public Property TopMargin As Unit = "1in"
        Public Property BottomMargin As Unit = "1in"
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Only the paper kind and the four margins are kept; landscape, colour, paper source,
        ''' printer and resolution are ignored, so pages are always laid out portrait, unlike the
        ''' library, which turns the page for landscape.
        ''' </summary>
        Public Sub New(landscape As Boolean, paperKind As PaperKind, color As Boolean, leftMargin As Unit, rightMargin As Unit, topMargin As Unit, bottomMargin As Unit,
                       paperSource As PaperSourceKind, rawPaperSource As Integer, printerName As String, resolution As PrinterResolutionKind, xResolution As Integer, yResolution As Integer)
            Me.PaperKind = paperKind
            Me.LeftMargin = leftMargin : Me.RightMargin = rightMargin : Me.TopMargin = topMargin : Me.BottomMargin = bottomMargin
        End Sub
    End Class

    Public Class PageLayout
        Public Property PageSettings As C1PageSettings
        Public Property PageHeader As RenderObject
        Public Property PageFooter As RenderObject
    End Class

    Public Class PageLayouts
        Public Property [Default] As New PageLayout With {.PageSettings = New C1PageSettings}
        Public Property FirstPage As PageLayout
        Public Property PrintHeaderOnFirstPage As Boolean = True
        Public Property PrintFooterOnFirstPage As Boolean = True
    End Class

    ''' <summary>Where a page is drawn: pixels per point K and the paper's top left (X0, Y0) in pixels.</summary>
    Friend Class Canvas
        Friend G As Graphics, K, X0, Y0 As Single
        Private ReadOnly fonts As New Dictionary(Of Font, Font)
        Friend Function P(x As Single, y As Single) As PointF
            Return New PointF(X0 + x * K, Y0 + y * K)
        End Function
        Friend Function R(box As RectangleF) As RectangleF
            Return New RectangleF(X0 + box.X * K, Y0 + box.Y * K, box.Width * K, box.Height * K)
        End Function
        Friend Function F(font As Font) As Font
            If Not fonts.ContainsKey(font) Then fonts(font) = New Font(font.FontFamily, font.Size * K, font.Style, GraphicsUnit.Pixel)
            Return fonts(font)
        End Function
    End Class

    ''' <summary>A generated page: drawing steps in points from the paper's top left, and the text drawn.</summary>
    Public Class Page
        Friend ReadOnly Ops As New List(Of Action(Of Canvas))
        Friend ReadOnly Texts As New List(Of String)
        Friend Size As SizeF
        Public ReadOnly Property Text As String
            Get
                Return String.Join(vbLf, Texts)
            End Get
        End Property
        Friend Sub Draw(g As Graphics, k As Single, x0 As Single, y0 As Single)
            Dim c As New Canvas With {.G = g, .K = k, .X0 = x0, .Y0 = y0}
            For Each op In Ops : op(c) : Next
        End Sub
    End Class

    Friend Class TextLine
        Friend ReadOnly Runs As New List(Of TextRun), Widths As New List(Of Single)
        Friend W, H As Single
    End Class

    Public Class C1PrintDocument
        Inherits PrintDocument

        Public Property DefaultUnit As UnitTypeEnum = UnitTypeEnum.Cm
        Public ReadOnly Property DocumentInfo As New DocumentInfo
        Public ReadOnly Property PageLayouts As New PageLayouts
        Public ReadOnly Property Style As New Style
        Public ReadOnly Property Body As New RenderArea
        Public Property TagsInputDialogClass As Type
        Public ReadOnly Property Pages As New List(Of Page)

        Private Shared ReadOnly Fmt As StringFormat = MakeFormat()
        Private mg As Graphics, cur As Page, bodyStart As Integer
        Private pLeft, pRight, pTop, pBottom, cy As Single
        Private printIndex As Integer

        Private Shared Function MakeFormat() As StringFormat
            Dim f = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
            f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Return f
        End Function

        ''' <summary>Lays the body's children out on pages, in order.</summary>
        Public Sub Generate()
            Pages.Clear()
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                mg = g
                NewPage()
                Dim pending = False
                For Each o In Body.Children
                    ' Only BreakEnum.Page has an effect; Line and Column act like None here, while
                    ' the library moves on to a new line or column.
                    If (pending OrElse o.BreakBefore = BreakEnum.Page) AndAlso Used() Then NewPage()
                    cy = Lay(o, pLeft, cy, pRight, True)
                    pending = (o.BreakAfter = BreakEnum.Page)
                Next
            End Using
        End Sub

        Private Function Pt(u As Unit) As Single
            Return If(u Is Nothing, 0, u.ToPoints(DefaultUnit))
        End Function

        Private Function Used() As Boolean
            Return cur.Ops.Count > bodyStart
        End Function

        Private Sub NewPage()
            cur = New Page
            Pages.Add(cur)
            Dim first = (Pages.Count = 1)
            Dim layout = If(first AndAlso PageLayouts.FirstPage IsNot Nothing, PageLayouts.FirstPage, PageLayouts.Default)
            Dim ps = If(If(layout.PageSettings, PageLayouts.Default.PageSettings), New C1PageSettings)
            ' Letter gets its own size; every other PaperKind is laid out at A4 size here, unlike
            ' the library, which sizes each paper kind.
            cur.Size = If(ps.PaperKind = PaperKind.Letter, New SizeF(612, 792), New SizeF(595.28F, 841.89F))
            pLeft = Pt(ps.LeftMargin) : pRight = cur.Size.Width - Pt(ps.RightMargin)
            pTop = Pt(ps.TopMargin) : pBottom = cur.Size.Height - Pt(ps.BottomMargin)
            Dim header = If(first AndAlso Not PageLayouts.PrintHeaderOnFirstPage, Nothing, layout.PageHeader)
            Dim footer = If(first AndAlso Not PageLayouts.PrintFooterOnFirstPage, Nothing, layout.PageFooter)
            If header IsNot Nothing Then pTop = Lay(header, pLeft, pTop, pRight, False)
            If footer IsNot Nothing Then
                Dim keep = cur
                cur = New Page
                Dim h = Lay(footer, pLeft, 0, pRight, False)
                cur = keep
                pBottom -= h
                Lay(footer, pLeft, pBottom, pRight, False)
            End If
            bodyStart = cur.Ops.Count
            cy = pTop
        End Sub

        ''' <summary>Places o at (x, y) or at its own X/Y; returns the y below it. With split, what passes the page bottom goes on to new pages.</summary>
        Private Function Lay(o As RenderObject, x As Single, y As Single, right As Single, split As Boolean) As Single
            If o.X IsNot Nothing Then x = Pt(o.X)
            If o.Y IsNot Nothing Then y = Pt(o.Y)
            Dim w = If(o.Width IsNot Nothing, Pt(o.Width), right - x), y0 = y
            If TypeOf o Is RenderTable Then
                y = LayTable(o, x, y, w, split, y0)
            ElseIf TypeOf o Is RenderImage Then
                Dim img As Image = CType(o, RenderImage).Image
                If img Is Nothing Then Return y
                Dim nw = img.Width * 72.0F / If(img.HorizontalResolution > 0, img.HorizontalResolution, 96), nh = nw * img.Height / img.Width
                Dim iw = nw, ih = nh
                If o.Width IsNot Nothing Then
                    iw = w : ih = If(o.Height IsNot Nothing, Pt(o.Height), nh * iw / nw)
                ElseIf o.Height IsNot Nothing Then
                    ih = Pt(o.Height) : iw = nw * ih / nh
                ElseIf iw > w Then
                    ih *= w / iw : iw = w
                End If
                If split AndAlso o.Y Is Nothing AndAlso y + ih > pBottom AndAlso Used() Then NewPage() : y = pTop
                Dim r As New RectangleF(x, y, iw, ih)
                cur.Ops.Add(Sub(cv) cv.G.DrawImage(img, cv.R(r)))
                y0 = y : y += ih : w = iw
            Else
                Dim runs As List(Of TextRun) = Nothing
                If TypeOf o Is RenderText Then
                    runs = New List(Of TextRun) From {New TextRun With {.Text = CType(o, RenderText).Text, .Font = FontOf(o.Style, Style), .Color = ColorOf(o.Style, Style)}}
                ElseIf TypeOf o Is RenderParagraph Then
                    runs = CType(o, RenderParagraph).Content.Runs
                End If
                If runs IsNot Nothing Then
                    Dim ha = CInt(If(Pick("TextAlignHorz", o.Style, Style), 0))
                    For Each ln In Wrap(runs, If(o.Style.WordWrap, w, Single.MaxValue))
                        If split AndAlso y + ln.H > pBottom AndAlso Used() Then NewPage() : y = pTop : y0 = y
                        DrawLine(ln, x + (w - ln.W) * ha / 2, y, False)
                        y += ln.H
                    Next
                End If
            End If
            DrawBorders(New RectangleF(x, y0, w, y - y0), True, o.Style.Borders)
            Return y
        End Function

        Private Function LayTable(t As RenderTable, x As Single, y As Single, ByRef w As Single, split As Boolean, ByRef y0 As Single) As Single
            Dim nc = t.Cols.Count, cw(nc) As Single, fixedW As Single = 0, nAuto = 0
            For c = 0 To nc - 1
                If Not t.Cols(c).Visible Then Continue For
                If t.Cols(c).Width Is Nothing Then nAuto += 1 Else cw(c) = Pt(t.Cols(c).Width) : fixedW += cw(c)
            Next
            For c = 0 To nc - 1
                If t.Cols(c).Visible AndAlso t.Cols(c).Width Is Nothing Then cw(c) = Math.Max(0, (w - fixedW) / nAuto)
            Next
            w = cw.Sum()
            y0 = y
            For r = 0 To t.Rows.Count - 1
                Dim row = t.Rows(r)
                If Not row.Visible Then Continue For
                Dim lines(nc) As List(Of TextLine), pads(nc) As RectangleF, rot(nc) As Boolean, rh As Single = 0
                For c = 0 To nc - 1
                    If Not t.Cols(c).Visible Then Continue For
                    Dim col = t.Cols(c), cell = row(c)
                    Dim pad = CType(If(Pick("Padding", cell.Style, row.Style, col.Style), New Offsets), Offsets)
                    pads(c) = RectangleF.FromLTRB(Pt(pad.Left), Pt(pad.Top), Pt(pad.Right), Pt(pad.Bottom))
                    rot(c) = (CDbl(If(Pick("TextAngle", cell.Style, row.Style, col.Style), 0.0)) = 90)
                    Dim wrapW = If(rot(c) OrElse Not CBool(If(Pick("WordWrap", cell.Style, row.Style, col.Style, t.Style), True)), Single.MaxValue, cw(c) - pads(c).Left - pads(c).Width)
                    Dim st = {cell.Style, row.Style, col.Style, t.Style, Style}
                    lines(c) = Wrap({New TextRun With {.Text = cell.Text, .Font = FontOf(st), .Color = ColorOf(st)}}, wrapW)
                    Dim need = If(rot(c), lines(c).Max(Function(l) l.W), lines(c).Sum(Function(l) l.H))
                    rh = Math.Max(rh, need + pads(c).Top + pads(c).Height)
                Next
                If row.Height IsNot Nothing Then rh = Pt(row.Height)
                If split AndAlso y + rh > pBottom AndAlso Used() Then
                    DrawBorders(New RectangleF(x, y0, w, y - y0), True, t.Style.Borders)
                    NewPage() : y = pTop : y0 = y
                End If
                Dim cx = x
                For c = 0 To nc - 1
                    If Not t.Cols(c).Visible Then Continue For
                    Dim col = t.Cols(c), cell = row(c), st = {cell.Style, row.Style, col.Style, t.Style, Style}
                    Dim box As New RectangleF(cx, y, cw(c), rh)
                    Dim back = Pick("BackColor", cell.Style, row.Style, col.Style, t.Style)
                    If back IsNot Nothing AndAlso CType(back, Color).A > 0 Then cur.Ops.Add(Sub(cv) cv.G.FillRectangle(New SolidBrush(back), cv.R(box)))
                    Dim bimg As Image = Pick("BackgroundImage", cell.Style, row.Style, col.Style)
                    If bimg IsNot Nothing Then
                        Dim k = Math.Min(box.Width / bimg.Width, box.Height / bimg.Height)
                        Dim ir As New RectangleF(box.X, box.Y, bimg.Width * k, bimg.Height * k)
                        cur.Ops.Add(Sub(cv) cv.G.DrawImage(bimg, cv.R(ir)))
                    End If
                    Dim inner = RectangleF.FromLTRB(box.Left + pads(c).Left, box.Top + pads(c).Top, box.Right - pads(c).Width, box.Bottom - pads(c).Height)
                    Dim ha = CInt(If(Pick("TextAlignHorz", st), 0)), va = CInt(If(Pick("TextAlignVert", st), 0))
                    If rot(c) Then
                        Dim lx = inner.Left
                        For Each ln In lines(c)
                            DrawLine(ln, lx, inner.Bottom, True)
                            lx += ln.H
                        Next
                    Else
                        Dim ly = inner.Top + (inner.Height - lines(c).Sum(Function(l) l.H)) * va / 2
                        For Each ln In lines(c)
                            DrawLine(ln, inner.Left + (inner.Width - ln.W) * ha / 2, ly, False)
                            ly += ln.H
                        Next
                    End If
                    DrawBorders(box, False, cell.Style.Borders, row.Style.Borders, col.Style.Borders)
                    cx += cw(c)
                Next
                y += rh
            Next
            Return y
        End Function

        Private Shared Function Pick(key As String, ParamArray styles() As Style) As Object
            For Each s In styles
                If s IsNot Nothing AndAlso s.Values.ContainsKey(key) Then Return s.Values(key)
            Next
            Return Nothing
        End Function

        Private Shared Function FontOf(ParamArray st() As Style) As Font
            Dim f As Font = If(Pick("Font", st), New Font("Arial", 10))
            Dim fs = f.Style
            If CBool(If(Pick("FontBold", st), False)) Then fs = fs Or FontStyle.Bold
            If CBool(If(Pick("FontUnderline", st), False)) Then fs = fs Or FontStyle.Underline
            Return New Font(f.FontFamily, If(f.Unit = GraphicsUnit.Pixel, f.Size * 0.75F, f.SizeInPoints), fs, GraphicsUnit.Point)
        End Function

        Private Shared Function ColorOf(ParamArray st() As Style) As Color
            Return If(Pick("TextColor", st), Color.Black)
        End Function

        ''' <summary>Breaks runs into lines at line feeds and, past maxW, between words.</summary>
        Private Function Wrap(runs As IEnumerable(Of TextRun), maxW As Single) As List(Of TextLine)
            Dim lines As New List(Of TextLine) From {New TextLine}
            For Each r In runs
                Dim f = If(r.Font.Unit = GraphicsUnit.Point, r.Font, FontOf(New Style With {.Font = r.Font}))
                Dim parts = If(r.Text, "").Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                For i = 0 To parts.Length - 1
                    If i > 0 Then lines.Add(New TextLine)
                    For Each word In Regex.Split(parts(i), "(?<= )")
                        If word = "" Then Continue For
                        Dim ww = mg.MeasureString(word, f, PointF.Empty, Fmt).Width * 72 / mg.DpiX
                        If lines.Last.W + ww > maxW AndAlso lines.Last.W > 0 Then lines.Add(New TextLine)
                        Dim ln = lines.Last, n = ln.Runs.Count - 1
                        If n >= 0 AndAlso ln.Runs(n).Font Is f AndAlso ln.Runs(n).Color = r.Color Then
                            ln.Runs(n).Text &= word : ln.Widths(n) += ww
                        Else
                            ln.Runs.Add(New TextRun With {.Text = word, .Font = f, .Color = r.Color}) : ln.Widths.Add(ww)
                        End If
                        lines.Last.W += ww
                        lines.Last.H = Math.Max(lines.Last.H, f.GetHeight(72))
                    Next
                    lines.Last.H = Math.Max(lines.Last.H, f.GetHeight(72))
                Next
            Next
            Return lines
        End Function

        ''' <summary>Draws a line of text at its top left (x, y), or turned upward from its bottom left when rotated.</summary>
        Private Sub DrawLine(ln As TextLine, x As Single, y As Single, rotated As Boolean)
            Dim lx As Single = If(rotated, 0, x)
            For i = 0 To ln.Runs.Count - 1
                Dim run = ln.Runs(i), sx = lx
                cur.Ops.Add(Sub(cv)
                                Using b As New SolidBrush(run.Color)
                                    If Not rotated Then cv.G.DrawString(run.Text, cv.F(run.Font), b, cv.P(sx, y), Fmt) : Return
                                    Dim state = cv.G.Save()
                                    cv.G.TranslateTransform(cv.P(x, y).X, cv.P(x, y).Y)
                                    cv.G.RotateTransform(-90)
                                    cv.G.DrawString(run.Text, cv.F(run.Font), b, sx * cv.K, 0, Fmt)
                                    cv.G.Restore(state)
                                End Using
                            End Sub)
                lx += ln.Widths(i)
            Next
            If ln.Runs.Count > 0 Then cur.Texts.Add(String.Concat(ln.Runs.Select(Function(r) r.Text)).TrimEnd())
        End Sub

        Private Sub DrawBorders(r As RectangleF, outside As Boolean, ParamArray b() As Borders)
            For i = 0 To 3
                Dim ld As LineDef = Nothing
                For Each bs In b
                    If ld Is Nothing Then ld = bs.Sides(i)
                Next
                If ld Is Nothing OrElse Pt(ld.Width) <= 0 OrElse ld.Color.A = 0 Then Continue For
                Dim pw = Pt(ld.Width), c = ld.Color
                Dim o = If(outside, RectangleF.Inflate(r, pw / 2, pw / 2), r) ' an object's line lies outside its edge, a cell's on it
                Dim p1 = If(i = 2, New PointF(o.Right, o.Top), New PointF(o.Left, If(i = 3, o.Bottom, o.Top)))
                Dim p2 = If(i = 0, New PointF(o.Left, o.Bottom), New PointF(o.Right, If(i = 1, o.Top, o.Bottom)))
                cur.Ops.Add(Sub(cv)
                                Using p As New Pen(c, pw * cv.K)
                                    cv.G.DrawLine(p, cv.P(p1.X, p1.Y), cv.P(p2.X, p2.Y))
                                End Using
                            End Sub)
            Next
        End Sub

        ''' <summary>Draws a generated page at k pixels per point with the paper's top left at (x0, y0) pixels.</summary>
        Friend Sub DrawPage(g As Graphics, index As Integer, k As Single, x0 As Single, y0 As Single)
            g.PageUnit = GraphicsUnit.Pixel
            Pages(index).Draw(g, k, x0, y0)
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            printIndex = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If printIndex < Pages.Count Then DrawPage(e.Graphics, printIndex, e.Graphics.DpiX / 72, 0, 0)
            printIndex += 1
            e.HasMorePages = printIndex < Pages.Count
        End Sub
    End Class

End Namespace

Namespace C1.Win.C1Preview

    Public Enum ImageSetEnum
        Office2007Black
    End Enum

    Public Class FileTools
        Public ReadOnly Open, PageSetup, Print, Reflow, Save As New ToolStripButton
    End Class

    Public Class NavigationTools
        Public ReadOnly GoFirst, GoPrev, GoNext, GoLast, HistoryPrev, HistoryNext As New ToolStripButton
        Public ToolTipPageNo As String
    End Class

    Public Class PageTools
        Public ReadOnly [Single], Continuous, Facing, FacingContinuous As New ToolStripButton
    End Class

    Public Class TextTools
        Public ReadOnly Hand, SelectText, Find As New ToolStripButton
    End Class

    Public Class ZoomTools
        Public ReadOnly ZoomOut, ZoomIn As New ToolStripButton
        Public ReadOnly ZoomTool As New ToolStripDropDownButton
        Public ReadOnly ZoomInTool, ZoomOutTool As New ToolStripMenuItem
        Public ToolTipZoomFactor As String
    End Class

    Public Class PreviewToolBars
        Public ReadOnly File As New FileTools, Navigation As New NavigationTools, Page As New PageTools, Text As New TextTools, Zoom As New ZoomTools
        Friend Function Items() As ToolStripItem()
            Return {File.Open, File.Save, File.PageSetup, File.Print, File.Reflow, New ToolStripSeparator,
                    Navigation.GoFirst, Navigation.GoPrev, Navigation.GoNext, Navigation.GoLast, Navigation.HistoryPrev, Navigation.HistoryNext, New ToolStripSeparator,
                    Page.Single, Page.Continuous, Page.Facing, Page.FacingContinuous, New ToolStripSeparator,
                    Zoom.ZoomOut, Zoom.ZoomIn, Zoom.ZoomTool, New ToolStripSeparator, Text.Hand, Text.SelectText, Text.Find}
        End Function
    End Class

    Public Class C1PreviewThumbnailView
        Inherits Panel
        Public Property UseImageAsThumbnail As Boolean
    End Class

    ''' <summary>Shows the document's generated pages one below the other, scaled by Zoom.</summary>
    Public Class C1PreviewPane
        Inherits Panel
        Private Const Gap = 12
        Private doc As C1.C1Preview.C1PrintDocument
        Public Property IntegrateExternalTools As Boolean
        Public Property TrackMousePosition As Boolean
        Public Property Zoom As Single = 1

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property Document As C1.C1Preview.C1PrintDocument
            Get
                Return doc
            End Get
            Set(value As C1.C1Preview.C1PrintDocument)
                doc = value
                UpdateView()
            End Set
        End Property

        Private Function PagePixels(i As Integer) As Size
            Dim s = doc.Pages(i).Size
            Return New Size(CInt(s.Width * Zoom * 96 / 72), CInt(s.Height * Zoom * 96 / 72))
        End Function

        Private Function PageTop(i As Integer) As Integer
            Dim top = Gap
            For j = 0 To i - 1 : top += PagePixels(j).Height + Gap : Next
            Return top
        End Function

        Friend Sub UpdateView()
            If doc IsNot Nothing AndAlso doc.Pages.Count > 0 Then
                AutoScrollMinSize = New Size(Enumerable.Range(0, doc.Pages.Count).Max(Function(i) PagePixels(i).Width) + 2 * Gap, PageTop(doc.Pages.Count))
            End If
            Invalidate()
        End Sub

        Friend ReadOnly Property CurrentPage As Integer
            Get
                Dim n = 0
                While doc IsNot Nothing AndAlso n + 1 < doc.Pages.Count AndAlso PageTop(n + 1) <= -AutoScrollPosition.Y + Gap : n += 1 : End While
                Return n
            End Get
        End Property

        Friend Sub ShowPage(i As Integer)
            If doc Is Nothing OrElse doc.Pages.Count = 0 Then Return
            AutoScrollPosition = New Point(-AutoScrollPosition.X, PageTop(Math.Max(0, Math.Min(i, doc.Pages.Count - 1))) - Gap)
            Invalidate()
        End Sub

        Friend Sub ZoomBy(factor As Single)
            Zoom *= factor
            UpdateView()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If doc Is Nothing Then Return
            Dim g = e.Graphics
            For i = 0 To doc.Pages.Count - 1
                Dim sz = PagePixels(i), top = PageTop(i) + AutoScrollPosition.Y
                Dim left = Math.Max(Gap, (ClientSize.Width - sz.Width) \ 2) + AutoScrollPosition.X
                If top > ClientSize.Height OrElse top + sz.Height < 0 Then Continue For
                g.FillRectangle(Brushes.White, left, top, sz.Width, sz.Height)
                g.DrawRectangle(Pens.DimGray, left, top, sz.Width, sz.Height)
                Dim state = g.Save()
                g.SetClip(New Rectangle(left, top, sz.Width, sz.Height))
                doc.DrawPage(g, i, Zoom * 96 / 72, left, top)
                g.Restore(state)
            Next
        End Sub

        Friend Sub PrintDocument()
            If doc Is Nothing Then Return
            Using dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
            End Using
        End Sub

        Friend Sub PageSetup()
            If doc Is Nothing Then Return
            Using dlg As New PageSetupDialog With {.Document = doc}
                dlg.ShowDialog(Me)
            End Using
        End Sub

        ''' <summary>Saves each page as a PNG picture: name.png, name_2.png, …</summary>
        Friend Sub SavePages()
            If doc Is Nothing OrElse doc.Pages.Count = 0 Then Return
            Using dlg As New SaveFileDialog With {.Filter = "PNG (*.png)|*.png", .DefaultExt = "png"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                For i = 0 To doc.Pages.Count - 1
                    Dim s = doc.Pages(i).Size
                    Using bmp As New Bitmap(CInt(s.Width * 150 / 72), CInt(s.Height * 150 / 72))
                        bmp.SetResolution(150, 150)
                        Using g = Graphics.FromImage(bmp)
                            g.Clear(Color.White)
                            doc.DrawPage(g, i, 150 / 72, 0, 0)
                        End Using
                        bmp.Save(If(i = 0, dlg.FileName, IO.Path.ChangeExtension(dlg.FileName, Nothing) & "_" & (i + 1) & ".png"), Imaging.ImageFormat.Png)
                    End Using
                Next
            End Using
        End Sub
    End Class

    ''' <summary>The preview: a tool strip on top (TopToolStripPanel) and the page pane below.</summary>
    Public Class C1PrintPreviewControl
        Inherits ToolStripContainer
        Implements ISupportInitialize

        Public ReadOnly Property PreviewPane As New C1PreviewPane
        Public ReadOnly Property ToolBars As New PreviewToolBars
        ''' <summary>
        ''' The outline view, the text search panel and the thumbnail view are created but never
        ''' added to the control, so none of them is shown here; the library shows them beside the
        ''' pages.
        ''' </summary>
        Public ReadOnly Property PreviewOutlineView As New TreeView
        Public ReadOnly Property PreviewTextSearchPanel As New Panel
        Public ReadOnly Property PreviewThumbnailView As New C1PreviewThumbnailView
        Public Property ImageSet As ImageSetEnum

        Public Sub New()
            PreviewPane.Dock = DockStyle.Fill
            ContentPanel.Controls.Add(PreviewPane)
            Dim strip As New ToolStrip
            strip.Items.AddRange(ToolBars.Items())
            TopToolStripPanel.Controls.Add(strip)
            ToolBars.Zoom.ZoomInTool.Text = "Zoom In"
            ToolBars.Zoom.ZoomOutTool.Text = "Zoom Out"
            ' Open, HistoryPrev, HistoryNext, the four page view buttons, Hand, SelectText, Find
            ' and ZoomTool get no Click handler, so they do nothing here and pages always show one
            ' below the other; in the library these open files, change the page view and find
            ' text.
            With ToolBars
                AddHandler .File.Print.Click, Sub() PreviewPane.PrintDocument()
                AddHandler .File.PageSetup.Click, Sub() PreviewPane.PageSetup()
                ' The library's Save writes the document in document formats such as PDF; this
                ' stub saves each page as a PNG picture.
                AddHandler .File.Save.Click, Sub() PreviewPane.SavePages()
                AddHandler .File.Reflow.Click, Sub()
                                                    If Document IsNot Nothing Then Document.Generate() : PreviewPane.UpdateView()
                                                End Sub
                AddHandler .Navigation.GoFirst.Click, Sub() PreviewPane.ShowPage(0)
                AddHandler .Navigation.GoPrev.Click, Sub() PreviewPane.ShowPage(PreviewPane.CurrentPage - 1)
                AddHandler .Navigation.GoNext.Click, Sub() PreviewPane.ShowPage(PreviewPane.CurrentPage + 1)
                AddHandler .Navigation.GoLast.Click, Sub() PreviewPane.ShowPage(Integer.MaxValue)
                AddHandler .Zoom.ZoomIn.Click, Sub() PreviewPane.ZoomBy(1.25)
                AddHandler .Zoom.ZoomInTool.Click, Sub() PreviewPane.ZoomBy(1.25)
                AddHandler .Zoom.ZoomOut.Click, Sub() PreviewPane.ZoomBy(0.8)
                AddHandler .Zoom.ZoomOutTool.Click, Sub() PreviewPane.ZoomBy(0.8)
            End With
        End Sub

        Public Property Document As C1.C1Preview.C1PrintDocument
            Get
                Return PreviewPane.Document
            End Get
            Set(value As C1.C1Preview.C1PrintDocument)
                PreviewPane.Document = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
