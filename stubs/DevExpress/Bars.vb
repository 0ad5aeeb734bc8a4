' Stands in for the DevExpress WinForms controls (DevExpress.XtraBars), which can't be had here:
' a small replacement written from the project's callers, built on System.Windows.Forms.
' Bars are ToolStrips placed in their dock controls, sub items are drop-down menus, and every
' link of an item follows its Caption, Enabled, Hint and image. Other settings only keep their value.
Imports System.ComponentModel

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum
    Public Enum BarLinkUserDefines
        None
        PaintStyle
    End Enum
    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)
    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As Object
        Public Sub New(item As BarItem, link As Object)
            Me.Item = item : Me.Link = link
        End Sub
    End Class

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class BarItemImageOptions
        Friend Owner As BarItem
        Private _image As Image
        Public Property LargeImage As Image
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Owner?.Sync()
            End Set
        End Property
    End Class
    Public Class BarItemAppearances
        Public ReadOnly Property Normal As New Global.DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>One link of an item in a bar, sub menu or popup menu; the flags only keep their value.</summary>
    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property PaintStyle As BarItemPaintStyle
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item : Me.PaintStyle = paintStyle
        End Sub
        ''' <summary>
        ''' This stub drops visible and beginGroup, so a link made this way never starts a group,
        ''' while DevExpress's constructor sets the link's Visible and BeginGroup.
        ''' </summary>
        Public Sub New(userDefines As BarLinkUserDefines, visible As Boolean, item As BarItem, beginGroup As Boolean)
            Me.Item = item
        End Sub
        Public Sub New(userDefines As BarLinkUserDefines, item As BarItem, keyTip As String, beginGroup As Boolean, visible As Boolean, b As Boolean, width As Integer, obj As Object, paintStyle As BarItemPaintStyle)
            Me.Item = item : Me.BeginGroup = beginGroup : Me.PaintStyle = paintStyle
        End Sub
    End Class

    ''' <summary>Links of a bar, sub item or popup menu; each added link is shown at once.</summary>
    Public Class LinksInfo
        Inherits DevExpress.Utils.NotifyingList(Of LinkPersistInfo)
        Friend Sub New(added As Action(Of LinkPersistInfo))
            MyBase.New(added)
        End Sub
        ''' <summary>Adds the tool strip items of a link (a separator first when it begins a group).</summary>
        Friend Shared Sub AddLink(target As ToolStripItemCollection, l As LinkPersistInfo, inMenu As Boolean)
            If l.Item Is Nothing Then Return
            If l.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
            target.Add(l.Item.CreateLink(inMenu))
        End Sub
    End Class

    ''' <summary>An item of a bar manager; every tool strip item that shows it is kept in step.</summary>
    Public MustInherit Class BarItem
        Inherits Component
        Private _caption As String = "", _enabled As Boolean = True, _hint As String = ""
        Friend ReadOnly Links As New List(Of ToolStripItem)
        Public Event ItemClick As ItemClickEventHandler
        Public Property Id As Integer
        Public Property Name As String
        Public Property Tag As Object
        Public Property PaintStyle As BarItemPaintStyle
        Public Property ItemShortcut As BarShortcut
        Public ReadOnly Property ImageOptions As New BarItemImageOptions With {.Owner = Me}
        Public ReadOnly Property ItemAppearance As New BarItemAppearances
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Sync()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Sync()
            End Set
        End Property
        Public Property Hint As String
            Get
                Return _hint
            End Get
            Set(value As String)
                _hint = If(value, "") : Sync()
            End Set
        End Property
        Friend Sub Sync()
            For Each t In Links
                t.Text = _caption
                t.Enabled = _enabled
                t.ToolTipText = _hint
                t.Image = ImageOptions.Image
            Next
        End Sub
        Protected Overridable Function NewLink(inMenu As Boolean) As ToolStripItem
            Return If(inMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripButton)
        End Function
        Friend Function CreateLink(inMenu As Boolean) As ToolStripItem
            Dim t = NewLink(inMenu)
            t.Name = Name
            t.AutoToolTip = False
            Links.Add(t)
            ' A click here raises ItemClick with a null Link, while DevExpress passes the link
            ' that was clicked.
            AddHandler t.Click, Sub() If _enabled Then PerformClick()
            Sync()
            Return t
        End Function
        ''' <summary>Raises ItemClick as a click on the item does.</summary>
        Public Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, Nothing))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>
    ''' The checked state lives only on each tool strip item, where CheckOnClick toggles it;
    ''' DevExpress keeps one Checked value on the item, shared by all its links.
    ''' </summary>
    Public Class BarCheckItem
        Inherits BarItem
        Protected Overrides Function NewLink(inMenu As Boolean) As ToolStripItem
            Return If(inMenu, CType(New ToolStripMenuItem With {.CheckOnClick = True}, ToolStripItem), New ToolStripButton With {.CheckOnClick = True})
        End Function
    End Class

    ''' <summary>A caption shown as a label.</summary>
    Public Class BarHeaderItem
        Inherits BarItem
        Protected Overrides Function NewLink(inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel
        End Function
    End Class

    ''' <summary>A drop-down menu of its links.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Sub New()
            LinksPersistInfo = New LinksInfo(Sub(l)
                                                 For Each t In Links
                                                     LinksInfo.AddLink(DirectCast(t, ToolStripDropDownItem).DropDownItems, l, True)
                                                 Next
                                             End Sub)
        End Sub
        Protected Overrides Function NewLink(inMenu As Boolean) As ToolStripItem
            Dim t = If(inMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
            For Each l In LinksPersistInfo
                LinksInfo.AddLink(t.DropDownItems, l, True)
            Next
            Return t
        End Function
    End Class

    ''' <summary>A context menu of its links.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Menu As New ContextMenuStrip
        Public Property Manager As BarManager
        Public Property Name As String
        Public ReadOnly Property LinksPersistInfo As New LinksInfo(Sub(l) LinksInfo.AddLink(Menu.Items, l, True))
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Sub ShowPopup(screenPoint As Point)
            Menu.Show(screenPoint)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class OptionsBar
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawBorder As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A tool bar: a ToolStrip placed in the manager's dock control for its DockStyle
    ''' (or in its StandaloneBarDockControl).</summary>
    Public Class Bar
        Private _dock As BarDockStyle = BarDockStyle.Top, _visible As Boolean = True, _standalone As StandaloneBarDockControl
        Friend Manager As BarManager
        Public ReadOnly Property Strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = Global.System.Windows.Forms.DockStyle.Top, .CanOverflow = True}
        Public ReadOnly Property LinksPersistInfo As New LinksInfo(Sub(l) LinksInfo.AddLink(Strip.Items, l, False))
        Public ReadOnly Property OptionsBar As New OptionsBar
        Public Property BarName As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property Offset As Integer
        Public Property FloatLocation As Point
        Public Property Text As String
        Public Property DockStyle As BarDockStyle
            Get
                Return _dock
            End Get
            Set(value As BarDockStyle)
                _dock = value : Place()
            End Set
        End Property
        Public Property StandaloneBarDockControl As StandaloneBarDockControl
            Get
                Return _standalone
            End Get
            Set(value As StandaloneBarDockControl)
                _standalone = value : Place()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Place()
            End Set
        End Property
        ''' <summary>Puts the strip in its dock control, which takes the height of its visible bars.</summary>
        Friend Sub Place()
            Dim target As BarDockControl = Nothing
            If _dock = BarDockStyle.Standalone Then
                target = _standalone
            ElseIf Manager IsNot Nothing Then
                Dim want = CType([Enum].Parse(GetType(Global.System.Windows.Forms.DockStyle), _dock.ToString()), Global.System.Windows.Forms.DockStyle)
                target = Manager.DockControls.FirstOrDefault(Function(d) Not TypeOf d Is StandaloneBarDockControl AndAlso d.Dock = want)
            End If
            Dim old = TryCast(Strip.Parent, BarDockControl)
            If target IsNot Nothing AndAlso Strip.Parent IsNot target Then target.Controls.Add(Strip)
            Strip.Visible = _visible
            old?.Fit()
            target?.Fit()
        End Sub
    End Class

    ''' <summary>The area along a form side (or standalone) that holds bars.</summary>
    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
        Friend Sub Fit()
            Dim strips = Controls.OfType(Of ToolStrip)().Where(Function(s) Manager Is Nothing OrElse Manager.Bars.Any(Function(b) b.Strip Is s AndAlso b.Visible)).ToList()
            Dim total = strips.Sum(Function(s) If(Dock = DockStyle.Left OrElse Dock = DockStyle.Right, s.PreferredSize.Width, s.PreferredSize.Height))
            If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then Width = total Else Height = total
        End Sub
    End Class

    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    ''' <summary>Holds the bars and items of a form; item shortcuts are read from the form's keys.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As Control
        Public ReadOnly Property Bars As New DevExpress.Utils.NotifyingList(Of Bar)(Sub(b)
                                                                                       b.Manager = Me
                                                                                       b.Place()
                                                                                   End Sub)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property MaxItemId As Integer
        Public Property DockManager As Object
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                If _form IsNot Nothing Then RemoveHandler _form.KeyDown, AddressOf FormKeyDown
                _form = value
                If TypeOf value Is Form Then DirectCast(value, Form).KeyPreview = True
                If value IsNot Nothing Then AddHandler value.KeyDown, AddressOf FormKeyDown
            End Set
        End Property
        Private Sub FormKeyDown(sender As Object, e As KeyEventArgs)
            Dim item = Items.FirstOrDefault(Function(i) i.ItemShortcut IsNot Nothing AndAlso i.ItemShortcut.Key = e.KeyData AndAlso i.Enabled)
            If item Is Nothing Then Return
            e.Handled = True : e.SuppressKeyPress = True
            item.PerformClick()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each b In Bars
                b.Place()
            Next
        End Sub
    End Class

End Namespace
