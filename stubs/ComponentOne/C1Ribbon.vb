' Stand-in for ComponentOne's C1.Win.C1Ribbon (ribbon and status bar), handing on to WinForms TabControl/ToolStrip/StatusStrip.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace C1.Win.C1Ribbon

    ''' <summary>
    ''' Only Office2010Blue is defined in this stub, while the library's VisualStyle enum offers
    ''' several Office and Windows looks.
    ''' </summary>
    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Enum TextImageRelation
        ImageBeforeText
        ImageAboveText
        Overlay
    End Enum

    ''' <summary>A list that tells its owner of each element added.</summary>
    Public Class RibbonCollection(Of T)
        Inherits Collection(Of T)
        Private ReadOnly added As Action(Of T)
        Friend Sub New(added As Action(Of T))
            Me.added = added
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            added(item)
        End Sub
    End Class

    ''' <summary>A command; it shows as one ToolStripItem in each strip that holds it (group, bar, status bar).</summary>
    Public MustInherit Class RibbonItem
        Inherits Component
        Private _name, _text, _toolTip As String
        Private _enabled As Boolean = True, _visible As Boolean = True
        Private _small, _large As Image
        Private _relation As TextImageRelation
        Protected ReadOnly Views As New List(Of ToolStripItem)
        Friend Group As RibbonGroup
        Public Event Click As EventHandler
        Friend Event Changed As EventHandler

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value : Refresh()
            End Set
        End Property
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : Refresh()
            End Set
        End Property
        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value : Refresh()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Refresh()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Refresh()
            End Set
        End Property
        Public Property SmallImage As Image
            Get
                Return _small
            End Get
            Set(value As Image)
                _small = value : Refresh()
            End Set
        End Property
        Public Property LargeImage As Image
            Get
                Return _large
            End Get
            Set(value As Image)
                _large = value : Refresh()
            End Set
        End Property
        Public Property TextImageRelation As TextImageRelation
            Get
                Return _relation
            End Get
            Set(value As TextImageRelation)
                _relation = value : Refresh()
            End Set
        End Property

        ''' <summary>True when the item, its group and the group's tab are all enabled.</summary>
        Friend ReadOnly Property CanAct As Boolean
            Get
                Return _enabled AndAlso (Group Is Nothing OrElse Group.CanAct)
            End Get
        End Property

        Protected MustOverride Function NewView() As ToolStripItem

        ''' <summary>A new WinForms view of this item; a view tagged with a RibbonQat shows only while that toolbar is visible.</summary>
        Friend Function MakeView(Optional qat As RibbonQat = Nothing) As ToolStripItem
            Dim v As ToolStripItem = NewView()
            v.Tag = qat
            Views.Add(v)
            AddHandler v.Click, AddressOf ViewClick
            Refresh()
            Return v
        End Function

        Friend Overridable Sub Refresh()
            For Each v As ToolStripItem In Views
                v.Name = _name
                If Not TypeOf v Is ToolStripSeparator Then v.Text = _text
                v.ToolTipText = _toolTip
                v.Enabled = CanAct
                v.Visible = _visible AndAlso (v.Tag Is Nothing OrElse CType(v.Tag, RibbonQat).Visible)
                v.Image = If(_relation = TextImageRelation.ImageAboveText AndAlso _large IsNot Nothing, _large, _small)
                v.TextImageRelation = If(_relation = TextImageRelation.ImageAboveText, Windows.Forms.TextImageRelation.ImageAboveText,
                    If(_relation = TextImageRelation.Overlay, Windows.Forms.TextImageRelation.Overlay, Windows.Forms.TextImageRelation.ImageBeforeText))
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Private Sub ViewClick(sender As Object, e As EventArgs)
            If CanAct Then OnClick(e)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonItem
        Protected Overrides Function NewView() As ToolStripItem
            Return New ToolStripButton()
        End Function
    End Class

    ''' <summary>A button that keeps its Pressed state; a click turns it over before Click is raised.</summary>
    Public Class RibbonToggleButton
        Inherits RibbonButton
        Private _pressed As Boolean
        Public Property Pressed As Boolean
            Get
                Return _pressed
            End Get
            Set(value As Boolean)
                _pressed = value : Refresh()
            End Set
        End Property
        Friend Overrides Sub Refresh()
            For Each v As ToolStripButton In Views
                v.Checked = _pressed
            Next
            MyBase.Refresh()
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            Pressed = Not Pressed
            MyBase.OnClick(e)
        End Sub
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem
        Protected Overrides Function NewView() As ToolStripItem
            Return New ToolStripSeparator()
        End Function
    End Class

    Public Class RibbonLabel
        Inherits RibbonItem
        Protected Overrides Function NewView() As ToolStripItem
            Return New ToolStripLabel()
        End Function
    End Class

    ''' <summary>
    ''' This progress bar has no Minimum, Maximum or Value, unlike the library's RibbonProgressBar,
    ''' so its ToolStripProgressBar view keeps its own default range and position.
    ''' </summary>
    Public Class RibbonProgressBar
        Inherits RibbonItem
        Protected Overrides Function NewView() As ToolStripItem
            Return New ToolStripProgressBar()
        End Function
    End Class

    Public Class RibbonEditBox
        Inherits RibbonItem
        Protected Overrides Function NewView() As ToolStripItem
            Return New ToolStripTextBox()
        End Function
    End Class

    Public Class RibbonApplicationMenu
        Inherits RibbonItem
        ''' <summary>
        ''' Win7Look is only stored in this stub. The menu is always a plain
        ''' ToolStripDropDownButton, whereas in the library the flag switches the application button
        ''' to the Windows 7 style.
        ''' </summary>
        Public Property Win7Look As Boolean
        Protected Overrides Function NewView() As ToolStripItem
            Return New ToolStripDropDownButton()
        End Function
    End Class

    ''' <summary>A group: a captioned box holding one ToolStrip with its items.</summary>
    Public Class RibbonGroup
        Inherits Component
        Friend ReadOnly Box As New GroupBox With {.Dock = DockStyle.Left}
        Private ReadOnly strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .RenderMode = ToolStripRenderMode.System}
        Private _enabled As Boolean = True
        Friend Tab As RibbonTab
        Public ReadOnly Property Items As RibbonCollection(Of RibbonItem)
        Public Property Name As String
        Public Property ToolTip As String
        ''' <summary>
        ''' HasLauncherButton is only stored in this stub. Unlike the library's group, no launcher
        ''' button is drawn in the group box and no launcher click is raised.
        ''' </summary>
        Public Property HasLauncherButton As Boolean

        Public Sub New()
            Items = New RibbonCollection(Of RibbonItem)(Sub(i)
                                                            i.Group = Me
                                                            AddHandler i.Changed, Sub() FitBox()
                                                            strip.Items.Add(i.MakeView())
                                                            FitBox()
                                                        End Sub)
            strip.Font = Box.Font
            Box.Controls.Add(strip)
        End Sub
        ''' <summary>The box is as wide as its items or its caption.</summary>
        Private Sub FitBox()
            Dim w As Integer = 0
            For Each v As ToolStripItem In strip.Items
                If v.Available Then w += v.GetPreferredSize(Size.Empty).Width + v.Margin.Horizontal
            Next
            Box.Width = Math.Max(w, TextRenderer.MeasureText(Box.Text, Box.Font).Width) + 16
        End Sub
        Public Property Text As String
            Get
                Return Box.Text
            End Get
            Set(value As String)
                Box.Text = value
                FitBox()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Refresh()
            End Set
        End Property
        Friend ReadOnly Property CanAct As Boolean
            Get
                Return _enabled AndAlso (Tab Is Nothing OrElse Tab.Enabled)
            End Get
        End Property
        Friend Sub Refresh()
            For Each item As RibbonItem In Items
                item.Refresh()
            Next
            FitBox()
        End Sub
    End Class

    ''' <summary>A tab: one TabPage of the ribbon, its groups side by side.</summary>
    Public Class RibbonTab
        Inherits Component
        Friend ReadOnly Page As New TabPage With {.AutoScroll = True}
        Private _enabled As Boolean = True
        Public ReadOnly Property Groups As RibbonCollection(Of RibbonGroup)
        Public Property Name As String
        Public Property ToolTip As String
        Public Property Image As Image

        Public Sub New()
            Groups = New RibbonCollection(Of RibbonGroup)(Sub(g)
                                                              g.Tab = Me
                                                              Page.Controls.Add(g.Box)
                                                              g.Box.BringToFront()
                                                          End Sub)
        End Sub
        Public Property Text As String
            Get
                Return Page.Text
            End Get
            Set(value As String)
                Page.Text = value
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each g As RibbonGroup In Groups
                    g.Refresh()
                Next
            End Set
        End Property
        Public Property Selected As Boolean
            Get
                Return Page.Parent IsNot Nothing AndAlso CType(Page.Parent, TabControl).SelectedTab Is Page
            End Get
            Set(value As Boolean)
                If value AndAlso Page.Parent IsNot Nothing Then CType(Page.Parent, TabControl).SelectedTab = Page
            End Set
        End Property
    End Class

    Public Class RibbonQat
        Inherits Component
        Private _visible As Boolean = True
        Friend Event ItemAdded As Action(Of RibbonItem)
        Public ReadOnly Property ItemLinks As New RibbonCollection(Of RibbonItem)(Sub(i) RaiseEvent ItemAdded(i))
        Public Property Name As String
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                For Each i As RibbonItem In ItemLinks
                    i.Refresh()
                Next
            End Set
        End Property
    End Class

    Public Class RibbonConfigToolBar
        Inherits Component
        Friend Event ItemAdded As Action(Of RibbonItem)
        Public ReadOnly Property Items As New RibbonCollection(Of RibbonItem)(Sub(i) RaiseEvent ItemAdded(i))
        Public Property Name As String
    End Class

    ''' <summary>The ribbon's TabControl; a click on a tab leaves the keyboard focus with the screen.</summary>
    Friend Class RibbonPages
        Inherits TabControl
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    ''' <summary>The ribbon, docked at the top: a bar (application menu, quick access links, config toolbar) above a TabControl of the tabs.</summary>
    Public Class C1Ribbon
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly bar As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
        Private ReadOnly pages As New RibbonPages With {.Dock = DockStyle.Fill}
        Private _config As RibbonConfigToolBar
        Public ReadOnly Property Tabs As RibbonCollection(Of RibbonTab)
        ''' <summary>
        ''' VisualStyle is stored but never read in this stub, so the ribbon keeps the system
        ''' ToolStrip and TabControl look instead of the chosen theme.
        ''' </summary>
        Public Property VisualStyle As VisualStyle

        Public Sub New()
            Dock = DockStyle.Top
            Controls.Add(pages)
            Controls.Add(bar)
            Tabs = New RibbonCollection(Of RibbonTab)(Sub(t) pages.TabPages.Add(t.Page))
        End Sub

        ''' <summary>The bar shows only while it holds a visible item.</summary>
        Private Sub AddToBar(item As RibbonItem, Optional qat As RibbonQat = Nothing, Optional right As Boolean = False)
            AddHandler item.Changed, Sub() bar.Visible = bar.Items.Cast(Of ToolStripItem).Any(Function(v) v.Available)
            Dim view As ToolStripItem = item.MakeView(qat)
            If right Then view.Alignment = ToolStripItemAlignment.Right
            bar.Items.Add(view)
            item.Refresh()
        End Sub

        Public WriteOnly Property ApplicationMenuHolder As RibbonApplicationMenu
            Set(value As RibbonApplicationMenu)
                AddToBar(value)
            End Set
        End Property
        Public WriteOnly Property QatHolder As RibbonQat
            Set(value As RibbonQat)
                AddHandler value.ItemAdded, Sub(i) AddToBar(i, value)
            End Set
        End Property
        Public WriteOnly Property ConfigToolBarHolder As RibbonConfigToolBar
            Set(value As RibbonConfigToolBar)
                _config = value
                AddHandler value.ItemAdded, Sub(i) AddToBar(i, Nothing, True)
            End Set
        End Property
        Public ReadOnly Property ConfigToolBar As RibbonConfigToolBar
            Get
                Return _config
            End Get
        End Property

        ''' <summary>
        ''' In the library these calls bracket designer setup. In this stub they do nothing, and
        ''' every property setter refreshes the views at once.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The status bar: a StatusStrip, left pane items first, right pane items after a spring.</summary>
    Public Class C1StatusBar
        Inherits StatusStrip
        Implements ISupportInitialize
        Private ReadOnly spring As New ToolStripStatusLabel With {.Spring = True}
        Public ReadOnly Property LeftPaneItems As RibbonCollection(Of RibbonItem)
        Public ReadOnly Property RightPaneItems As RibbonCollection(Of RibbonItem)
        ''' <summary>
        ''' VisualStyle is only stored in this stub; the StatusStrip draws with its own renderer
        ''' whatever value is set.
        ''' </summary>
        Public Property VisualStyle As VisualStyle

        Public Sub New()
            Items.Add(spring)
            LeftPaneItems = New RibbonCollection(Of RibbonItem)(Sub(i) Items.Insert(Items.IndexOf(spring), i.MakeView()))
            RightPaneItems = New RibbonCollection(Of RibbonItem)(Sub(i) Items.Add(i.MakeView()))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
