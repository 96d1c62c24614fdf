' Stand-in for ComponentOne C1Ribbon (C1.Win.C1Ribbon), written from its callers (ExecutionManager2013 MainForm,
' CFSelectFieldForm). The ribbon is a tab strip over a row of group boxes holding plain buttons and
' labels; the status bar lays its left and right pane items in one row.
Imports System.ComponentModel

Namespace C1.Framework
    Public Enum AutoSizeElement
        None
        Width
    End Enum
End Namespace

Namespace C1.Win.C1Ribbon

    Public Enum VisualStyle
        Office2007Blue
        Office2007Black
        Office2007Silver
        Office2010Blue
        Office2010Black
        Office2010Silver
    End Enum

    Public Enum TextImageRelation
        ImageBeforeText
        ImageAboveText
    End Enum

    Friend Module RibbonLook
        Friend ReadOnly Tip As New ToolTip
        Friend Const SmallHeight As Integer = 22
        Friend Const LargeHeight As Integer = 66
        Friend Const GroupHeight As Integer = 92

        Friend Function BackColorOf(ByVal style As VisualStyle) As Color
            Select Case style
                Case VisualStyle.Office2007Blue : Return Color.FromArgb(191, 219, 255)
                Case VisualStyle.Office2007Black : Return Color.FromArgb(150, 150, 150)
                Case VisualStyle.Office2007Silver : Return Color.FromArgb(208, 212, 221)
                Case VisualStyle.Office2010Blue : Return Color.FromArgb(207, 221, 238)
                Case VisualStyle.Office2010Black : Return Color.FromArgb(170, 170, 170)
                Case Else : Return Color.FromArgb(233, 237, 241)
            End Select
        End Function

        Friend Function ItemOf(ByVal c As Control) As RibbonItem
            Return TryCast(c.Tag, RibbonItem)
        End Function

        ''' <summary>Wanted visibility, read from the item rather than from the control (whose Visible follows its parent's).</summary>
        Friend Function Shows(ByVal c As Control) As Boolean
            Dim item = ItemOf(c)
            Return If(item Is Nothing, True, item.Visible)
        End Function
    End Module

    ''' <summary>A collection that hands each added element to its owner.</summary>
    Public Class RibbonCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly _added As Action(Of T)

        Friend Sub New(ByVal added As Action(Of T))
            _added = added
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If _added IsNot Nothing Then _added(item)
        End Sub
    End Class

    ''' <summary>Base of every ribbon element. Each control or menu item made for it (its views) follows its properties.</summary>
    Public Class RibbonItem
        Private _text As String = ""
        Private _toolTip As String = ""
        Private _visible As Boolean = True
        Private _small, _large As Image
        Friend ReadOnly Views As New List(Of Object)

        Public Property Name As String

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(ByVal value As String)
                _toolTip = If(value, "") : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value : Changed()
            End Set
        End Property

        Public Property SmallImage As Image
            Get
                Return _small
            End Get
            Set(ByVal value As Image)
                _small = value : Changed()
            End Set
        End Property

        Public Property LargeImage As Image
            Get
                Return _large
            End Get
            Set(ByVal value As Image)
                _large = value : Changed()
            End Set
        End Property

        Protected Sub Changed()
            For Each v In Views
                Apply(v)
            Next
        End Sub

        ''' <summary>Makes a control showing this item; inBar is True in the status bar.</summary>
        Friend Function MakeView(ByVal inBar As Boolean) As Control
            Dim c = CreateView(inBar)
            c.Tag = Me
            Views.Add(c)
            Apply(c)
            Return c
        End Function

        Friend Function MakeMenuItem() As ToolStripItem
            Dim m = CreateMenuItem()
            Views.Add(m)
            Apply(m)
            Return m
        End Function

        Protected Overridable Function CreateView(ByVal inBar As Boolean) As Control
            Return New Label With {.AutoSize = True, .Height = SmallHeight, .TextAlign = ContentAlignment.MiddleLeft}
        End Function

        Protected Overridable Function CreateMenuItem() As ToolStripItem
            Return New ToolStripLabel
        End Function

        Protected Overridable Sub Apply(ByVal view As Object)
            Dim c = TryCast(view, Control)
            If c IsNot Nothing Then
                c.Text = _text
                c.Visible = _visible
                Tip.SetToolTip(c, If(_toolTip = "", Nothing, _toolTip))
                If c.Parent IsNot Nothing Then c.Parent.PerformLayout()
            Else
                Dim m = DirectCast(view, ToolStripItem)
                m.Text = _text
                m.Visible = _visible
                m.ToolTipText = _toolTip
                If _small IsNot Nothing Then m.Image = _small
            End If
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonItem
        Private _relation As TextImageRelation = TextImageRelation.ImageBeforeText

        Public Event Click As EventHandler

        Public Property TextImageRelation As TextImageRelation
            Get
                Return _relation
            End Get
            Set(ByVal value As TextImageRelation)
                _relation = value : Changed()
            End Set
        End Property

        Protected Overridable Sub OnClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Protected Overrides Function CreateView(ByVal inBar As Boolean) As Control
            Dim b As New Button With {.FlatStyle = FlatStyle.Standard}
            AddHandler b.Click, Sub() OnClick(EventArgs.Empty)
            Return b
        End Function

        Protected Overrides Function CreateMenuItem() As ToolStripItem
            Dim m As New ToolStripMenuItem With {.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText}
            AddHandler m.Click, Sub() OnClick(EventArgs.Empty)
            Return m
        End Function

        Protected Overrides Sub Apply(ByVal view As Object)
            Dim b = TryCast(view, Button)
            If b IsNot Nothing Then
                Dim large = _relation = TextImageRelation.ImageAboveText
                b.Image = If(large, LargeImage, SmallImage)
                b.TextImageRelation = If(large, Windows.Forms.TextImageRelation.ImageAboveText, Windows.Forms.TextImageRelation.ImageBeforeText)
                b.ImageAlign = If(large, ContentAlignment.TopCenter, ContentAlignment.MiddleLeft)
                b.TextAlign = If(large, ContentAlignment.BottomCenter, ContentAlignment.MiddleLeft)
                Dim tw = TextRenderer.MeasureText(If(Text = "", " ", Text), b.Font).Width
                If large Then
                    b.Size = New Size(Math.Max(56, tw + 10), LargeHeight)
                Else
                    b.Size = New Size(tw + 12 + If(SmallImage Is Nothing, 0, SmallImage.Width + 4), SmallHeight)
                End If
            End If
            MyBase.Apply(view)
        End Sub
    End Class

    Public Class RibbonLabel
        Inherits RibbonItem
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem

        Protected Overrides Function CreateView(ByVal inBar As Boolean) As Control
            Return New Label With {.BorderStyle = BorderStyle.Fixed3D, .Size = New Size(2, If(inBar, 18, LargeHeight))}
        End Function

        Protected Overrides Function CreateMenuItem() As ToolStripItem
            Return New ToolStripSeparator
        End Function

        Protected Overrides Sub Apply(ByVal view As Object)
            If TypeOf view Is Control Then DirectCast(view, Control).Visible = Visible Else DirectCast(view, ToolStripItem).Visible = Visible
        End Sub
    End Class

    Public Class RibbonProgressBar
        Inherits RibbonItem
        Private _min As Integer = 0
        Private _max As Integer = 100
        Private _value As Integer = 0

        Public Property Minimum As Integer
            Get
                Return _min
            End Get
            Set(ByVal v As Integer)
                _min = v : Changed()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(ByVal v As Integer)
                _max = v : Changed()
            End Set
        End Property

        ''' <summary>Kept as set; the bar shows it within Minimum..Maximum.</summary>
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(ByVal v As Integer)
                _value = v : Changed()
            End Set
        End Property

        Protected Overrides Function CreateView(ByVal inBar As Boolean) As Control
            Return New ProgressBar With {.Size = New Size(120, 16)}
        End Function

        Protected Overrides Sub Apply(ByVal view As Object)
            Dim p = TryCast(view, ProgressBar)
            If p IsNot Nothing Then
                p.Minimum = Math.Min(_min, _max)
                p.Maximum = Math.Max(_min, _max)
                p.Value = Math.Max(p.Minimum, Math.Min(p.Maximum, _value))
                p.Visible = Visible
                If p.Parent IsNot Nothing Then p.Parent.PerformLayout()
            End If
        End Sub
    End Class

    Public Class RibbonGroup
        Inherits RibbonItem
        Friend ReadOnly Box As New GroupView
        Public ReadOnly Property Items As New RibbonCollection(Of RibbonItem)(Sub(i) Box.Controls.Add(i.MakeView(False)))

        Public Sub New()
            Box.Tag = Me
            Views.Add(Box)
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonItem
        Friend ReadOnly Page As New PageView
        Public ReadOnly Property Groups As New RibbonCollection(Of RibbonGroup)(Sub(g) Page.Controls.Add(g.Box))

        Public Sub New()
            Views.Add(Page)
        End Sub

        Protected Overrides Sub Apply(ByVal view As Object)
            Page.Text = Text
        End Sub
    End Class

    Public Class RibbonApplicationMenu
        Inherits RibbonItem
        ''' <summary>
        ''' Items added here are read only when EndInit builds the top strip, so any added later
        ''' never appear, unlike C1Ribbon, whose application menu shows them.
        ''' </summary>
        Public ReadOnly Property BottomPaneItems As New RibbonCollection(Of RibbonItem)(Nothing)

        Protected Overrides Function CreateMenuItem() As ToolStripItem
            Dim d As New ToolStripDropDownButton With {.ShowDropDownArrow = True}
            For Each i In BottomPaneItems
                d.DropDownItems.Add(i.MakeMenuItem())
            Next
            Return d
        End Function

        Protected Overrides Sub Apply(ByVal view As Object)
            MyBase.Apply(view)
            DirectCast(view, ToolStripItem).Text = If(Text = "", "ファイル", Text)
        End Sub
    End Class

    Public Class RibbonQat
        Inherits RibbonItem
        ''' <summary>
        ''' These links are likewise read only once, when EndInit builds the top strip, whereas
        ''' C1Ribbon's quick-access toolbar updates as links are added.
        ''' </summary>
        Public ReadOnly Property ItemLinks As New RibbonCollection(Of RibbonItem)(Nothing)
    End Class

    ''' <summary>
    ''' This class and the top and bottom toolbar classes hold no items and show nothing here,
    ''' whereas in C1Ribbon each of these toolbars has an Items collection that it displays.
    ''' </summary>
    Public Class RibbonConfigToolBar
        Inherits RibbonItem
    End Class

    Public Class RibbonTopToolBar
        Inherits RibbonItem
    End Class

    Public Class RibbonBottomToolBar
        Inherits RibbonItem
    End Class

    ''' <summary>A group: its items in columns, large ones a column each, small ones three to a column.</summary>
    Friend Class GroupView
        Inherits GroupBox

        Public Sub New()
            Height = GroupHeight
        End Sub

        Friend Function Arrange() As Integer
            Dim x = 6, row = 0, colW = 0
            For Each c As Control In Controls
                If Not Shows(c) Then Continue For
                If c.Height > SmallHeight Then
                    If row > 0 Then x += colW + 2 : row = 0 : colW = 0
                    c.Location = New Point(x, 18)
                    x += c.Width + 2
                Else
                    c.Location = New Point(x, 18 + row * (SmallHeight + 1))
                    colW = Math.Max(colW, c.Width)
                    row += 1
                    If row = 3 Then x += colW + 2 : row = 0 : colW = 0
                End If
            Next
            Return Math.Max(Math.Max(40, x + If(row > 0, colW + 2, 0) + 4), TextRenderer.MeasureText(Text, Font).Width + 16)
        End Function

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim w = Arrange()
            If w <> Width Then
                Width = w
                Parent?.PerformLayout()
            End If
        End Sub
    End Class

    ''' <summary>A ribbon tab's page: its groups left to right.</summary>
    Friend Class PageView
        Inherits TabPage

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim x = 3
            For Each c As Control In Controls
                Dim g = TryCast(c, GroupView)
                If g Is Nothing OrElse Not Shows(g) Then Continue For
                g.SetBounds(x, 2, g.Arrange(), GroupHeight)
                x += g.Width + 3
            Next
        End Sub
    End Class

    ''' <summary>The ribbon: quick-access bar and application menu on top, then the tabs with their groups.</summary>
    Public Class C1Ribbon
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _top As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .Visible = False}
        Private ReadOnly _strip As New TabControl With {.Dock = DockStyle.Fill}
        Private _minimized, _topShown, _popped As Boolean

        Public ReadOnly Property Tabs As RibbonCollection(Of RibbonTab)
        Public Property ApplicationMenuHolder As RibbonApplicationMenu
        Public Property QatHolder As RibbonQat
        Public Property ConfigToolBarHolder As RibbonConfigToolBar
        Public Property TopToolBarHolder As RibbonTopToolBar
        Public Property BottomToolBarHolder As RibbonBottomToolBar
        ''' <summary>
        ''' AutoSizeElement and RestrictedGroupSizing are only stored here. Height comes from
        ''' FitHeight and group widths from GroupView.Arrange whatever they say, whereas C1Ribbon
        ''' sizes itself by them.
        ''' </summary>
        Public Property AutoSizeElement As C1.Framework.AutoSizeElement
        Public Property RestrictedGroupSizing As Boolean

        Public Sub New()
            Tabs = New RibbonCollection(Of RibbonTab)(Sub(t)
                                                          t.Page.BackColor = BackColor
                                                          _strip.TabPages.Add(t.Page)
                                                      End Sub)
            Controls.Add(_strip)
            Controls.Add(_top)
            Dock = DockStyle.Top
            BackColor = BackColorOf(VisualStyle.Office2010Silver)
            AddHandler _strip.MouseDoubleClick, Sub() Minimized = Not Minimized
            AddHandler _strip.MouseClick, Sub() If _minimized AndAlso Not _popped Then PopUp(True)
            AddHandler Leave, Sub() If _popped Then PopUp(False)
            FitHeight()
        End Sub

        ''' <summary>Only the tab headers show while minimized; a click shows the groups until the ribbon
        ''' loses the focus, and a double click switches.</summary>
        Public Property Minimized As Boolean
            Get
                Return _minimized
            End Get
            Set(ByVal value As Boolean)
                _minimized = value
                _popped = False
                FitHeight()
            End Set
        End Property

        Friend Sub ApplyStyle(ByVal style As VisualStyle)
            BackColor = BackColorOf(style)
            For Each p As TabPage In _strip.TabPages
                p.BackColor = BackColor
            Next
        End Sub

        Private Sub PopUp(ByVal shown As Boolean)
            _popped = shown
            FitHeight()
        End Sub

        Private Sub FitHeight()
            Dim header = If(_strip.TabCount > 0 AndAlso _strip.IsHandleCreated, _strip.GetTabRect(0).Bottom + 2, 24)
            Height = If(_topShown, _top.Height, 0) + header + If(_minimized AndAlso Not _popped, 0, GroupHeight + 10)
        End Sub

        Private Sub BuildTop()
            _top.Items.Clear()
            If ApplicationMenuHolder IsNot Nothing AndAlso ApplicationMenuHolder.Visible Then _top.Items.Add(ApplicationMenuHolder.MakeMenuItem())
            If QatHolder IsNot Nothing Then
                For Each i In QatHolder.ItemLinks
                    _top.Items.Add(i.MakeMenuItem())
                Next
            End If
            _topShown = _top.Items.Count > 0
            _top.Visible = _topShown
            FitHeight()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            BuildTop()
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            FitHeight()
        End Sub
    End Class

    ''' <summary>A status bar: left pane items from the left edge, right pane items from the right edge.</summary>
    Public Class C1StatusBar
        Inherits Control
        Implements ISupportInitialize
        Private _style As VisualStyle = VisualStyle.Office2010Silver

        Public ReadOnly Property LeftPaneItems As RibbonCollection(Of RibbonItem)
        Public ReadOnly Property RightPaneItems As RibbonCollection(Of RibbonItem)
        Public Property AutoSizeElement As C1.Framework.AutoSizeElement

        Public Sub New()
            LeftPaneItems = New RibbonCollection(Of RibbonItem)(Sub(i) Controls.Add(i.MakeView(True)))
            RightPaneItems = New RibbonCollection(Of RibbonItem)(Sub(i) Controls.Add(i.MakeView(True)))
            Dock = DockStyle.Bottom
            Height = 23
            BackColor = BackColorOf(_style)
        End Sub

        Public Property VisualStyle As VisualStyle
            Get
                Return _style
            End Get
            Set(ByVal value As VisualStyle)
                _style = value
                BackColor = BackColorOf(value)
            End Set
        End Property

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim x = 2
            For Each i In LeftPaneItems
                For Each c In i.Views.OfType(Of Control)().Where(Function(v) v.Parent Is Me AndAlso Shows(v))
                    c.Location = New Point(x, (Height - c.Height) \ 2)
                    x += c.Width + 4
                Next
            Next
            x = Width - 2
            For Each i In RightPaneItems.Reverse()
                For Each c In i.Views.OfType(Of Control)().Where(Function(v) v.Parent Is Me AndAlso Shows(v))
                    x -= c.Width
                    c.Location = New Point(x, (Height - c.Height) \ 2)
                    x -= 4
                Next
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A form whose ribbons and status bars take its visual style.</summary>
    Public Class C1RibbonForm
        Inherits Form
        Private _style As VisualStyle = VisualStyle.Office2010Silver

        Public Property VisualStyleHolder As VisualStyle
            Get
                Return _style
            End Get
            Set(ByVal value As VisualStyle)
                _style = value
                For Each c As Control In Controls
                    ApplyStyle(c)
                Next
            End Set
        End Property

        Private Sub ApplyStyle(ByVal c As Control)
            If TypeOf c Is C1Ribbon Then DirectCast(c, C1Ribbon).ApplyStyle(_style)
            If TypeOf c Is C1StatusBar Then DirectCast(c, C1StatusBar).VisualStyle = _style
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ApplyStyle(e.Control)
        End Sub
    End Class

End Namespace
