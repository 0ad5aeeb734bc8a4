' Stands in for the DevExpress WinForms controls (DevExpress.XtraLayout), which can't be had here:
' a small replacement written from the project's callers, built on System.Windows.Forms.
' A layout control places each item's caption label and control in the rectangle the designer
' gave the item, scaled to the control's width (and to its height when it is taller); groups are
' painted with a border and their caption. Appearance and size constraints only keep their value.
Imports System.ComponentModel
Imports Appearance = DevExpress.Utils.AppearanceObject

Namespace DevExpress.XtraLayout.Utils
    Public Structure Padding
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Sub New(all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
    End Structure
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    ''' <summary>
    ''' Only stores the image; nothing in this stub draws it, for items or for group captions.
    ''' DevExpress shows it beside the caption.
    ''' </summary>
    Public Class LayoutImageOptions
        Public Property Image As Image
    End Class

    ''' <summary>What items and groups share: the designer's rectangle, caption and padding.</summary>
    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Private _text As String = ""
        Friend OwnerControl As LayoutControl
        Friend HasPadding As Boolean
        Private _padding As Utils.Padding
        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        Public Property Visibility As Utils.LayoutVisibility
        Public ReadOnly Property AppearanceItemCaption As New Appearance
        Public Sub New()
            AddHandler AppearanceItemCaption.Changed, Sub() Changed()
        End Sub
        Public Property Padding As Utils.Padding
            Get
                Return _padding
            End Get
            Set(value As Utils.Padding)
                _padding = value : HasPadding = True
            End Set
        End Property
        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property
        Friend Overridable Sub Changed()
            OwnerControl?.Invalidate()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A caption beside (or above) a control.</summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Private _control As Control, _enabled As Boolean = True
        Friend Caption As Label
        Friend DesignHeight As Integer = -1
        Public ReadOnly Property ImageOptions As New LayoutImageOptions
        Public Property MaxSize As Size
        Public Property MinSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property TextLocation As Global.DevExpress.Utils.Locations
        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                If value IsNot Nothing AndAlso Not _enabled Then value.Enabled = False
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If _control IsNot Nothing Then _control.Enabled = value
            End Set
        End Property
        Friend Overrides Sub Changed()
            If Caption IsNot Nothing Then
                Caption.Text = Text
                Caption.Font = If(AppearanceItemCaption.Options.UseFont AndAlso AppearanceItemCaption.Font IsNot Nothing, AppearanceItemCaption.Font, Nothing)
                Caption.ForeColor = If(AppearanceItemCaption.Options.UseForeColor, AppearanceItemCaption.ForeColor, Color.Empty)
            End If
            MyBase.Changed()
        End Sub
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
        Public Property AllowHotTrack As Boolean
    End Class

    Public Class LayoutItems
        Inherits List(Of BaseLayoutItem)
        Public Shadows Sub AddRange(items As IEnumerable(Of BaseLayoutItem))
            MyBase.AddRange(items)
        End Sub
    End Class

    ''' <summary>Items placed in the group's rectangle, under a border and caption when shown.</summary>
    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Friend Bounds As Rectangle
        Public ReadOnly Property Items As New LayoutItems
        Public ReadOnly Property AppearanceGroup As New Appearance
        Public ReadOnly Property CaptionImageOptions As New LayoutImageOptions
        Public Property GroupBordersVisible As Boolean = True
        ''' <summary>
        ''' Kept but never read: PlaceGroup pads a borderless group the same whatever this holds. In
        ''' DevExpress this setting decides whether a group without borders keeps its indents.
        ''' </summary>
        Public Property EnableIndentsWithoutBorders As Global.DevExpress.Utils.DefaultBoolean = Global.DevExpress.Utils.DefaultBoolean.Default
        Friend ReadOnly Property ShowsCaption As Boolean
            Get
                Return GroupBordersVisible AndAlso TextVisible
            End Get
        End Property
    End Class

    Public Class LayoutAppearances
        Public ReadOnly Property Control As New Appearance
        Public ReadOnly Property ControlDropDown As New Appearance
    End Class
    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    ''' <summary>Lays out the controls of its Root group's items, each with its caption label.</summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Private _root As LayoutControlGroup, busy As Boolean
        Private Const CaptionHeight = 22
        Public ReadOnly Property HiddenItems As New LayoutItems
        Public ReadOnly Property Appearance As New LayoutAppearances
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
        End Sub
        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value : PerformLayout()
            End Set
        End Property
        Public Overrides Sub Refresh()
            PerformLayout()
            MyBase.Refresh()
        End Sub
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If busy OrElse _root Is Nothing Then Return
            busy = True
            Try
                Dim design = Extent(_root)
                Dim pad = PaddingOf(_root)
                design.Width += pad.Left + pad.Right : design.Height += pad.Top + pad.Bottom
                Dim r = New Rectangle(AutoScrollPosition, New Size(ClientSize.Width, Math.Max(ClientSize.Height, design.Height)))
                PlaceGroup(_root, r, True)
                For Each h In HiddenItems
                    Hide(h)
                Next
            Finally
                busy = False
            End Try
            Invalidate()
        End Sub

        Private Shared Function Extent(g As LayoutControlGroup) As Size
            Dim w = 1, h = 1
            For Each i In g.Items
                w = Math.Max(w, i.Location.X + i.Size.Width) : h = Math.Max(h, i.Location.Y + i.Size.Height)
            Next
            Return New Size(w, h)
        End Function
        Private Shared Function PaddingOf(i As BaseLayoutItem) As Utils.Padding
            If i.HasPadding Then Return i.Padding
            Return New Utils.Padding(If(TypeOf i Is LayoutControlGroup, 4, 2))
        End Function

        Private Sub PlaceGroup(g As LayoutControlGroup, r As Rectangle, isRoot As Boolean)
            g.OwnerControl = Me
            g.Bounds = If(g.GroupBordersVisible AndAlso Not isRoot, r, Rectangle.Empty)
            Dim c = r
            If g.GroupBordersVisible AndAlso Not isRoot Then
                c.Inflate(-2, -2)
                If g.ShowsCaption Then c.Y += CaptionHeight : c.Height -= CaptionHeight
            End If
            Dim pad = PaddingOf(g)
            c = New Rectangle(c.X + pad.Left, c.Y + pad.Top, Math.Max(0, c.Width - pad.Left - pad.Right), Math.Max(0, c.Height - pad.Top - pad.Bottom))
            Dim design = Extent(g)
            Dim sx = c.Width / design.Width, sy = Math.Max(1.0, c.Height / design.Height)
            ' Captions the designer measured narrower than this font draws them widen every
            ' caption of the group alike, so that its controls stay aligned.
            Dim extra = 0
            For Each it In g.Items.OfType(Of LayoutControlItem)()
                If it.TextVisible AndAlso it.Text <> "" AndAlso it.TextSize.Width > 0 AndAlso it.TextLocation <> Global.DevExpress.Utils.Locations.Top AndAlso it.TextLocation <> Global.DevExpress.Utils.Locations.Bottom Then extra = Math.Max(extra, TextRenderer.MeasureText(it.Text, If(it.Caption?.Font, Font)).Width - it.TextSize.Width)
            Next
            For Each i In g.Items
                ' Only Never and membership in HiddenItems hide an item here. An item set to
                ' OnlyInCustomization is therefore laid out and shown at run time, whereas
                ' DevExpress shows such items only while the layout is being customized.
                If i.Visibility = Utils.LayoutVisibility.Never OrElse HiddenItems.Contains(i) Then Hide(i) : Continue For
                Dim x1 = c.X + CInt(i.Location.X * sx), x2 = c.X + CInt((i.Location.X + i.Size.Width) * sx)
                Dim y1 = c.Y + CInt(i.Location.Y * sy), y2 = c.Y + CInt((i.Location.Y + i.Size.Height) * sy)
                Dim cell = New Rectangle(x1, y1, x2 - x1, y2 - y1)
                If TypeOf i Is LayoutControlGroup Then
                    PlaceGroup(DirectCast(i, LayoutControlGroup), cell, False)
                ElseIf TypeOf i Is LayoutControlItem Then
                    PlaceItem(DirectCast(i, LayoutControlItem), cell, extra)
                End If
                i.OwnerControl = Me
            Next
        End Sub

        Private Sub PlaceItem(it As LayoutControlItem, cell As Rectangle, extra As Integer)
            Dim pad = PaddingOf(it)
            Dim r = New Rectangle(cell.X + pad.Left, cell.Y + pad.Top, Math.Max(0, cell.Width - pad.Left - pad.Right), Math.Max(0, cell.Height - pad.Top - pad.Bottom))
            Dim ctl = it.Control
            If ctl IsNot Nothing AndAlso it.DesignHeight < 0 Then it.DesignHeight = ctl.Height
            Dim showText = it.TextVisible AndAlso it.Text <> ""
            If showText AndAlso it.Caption Is Nothing Then
                it.Caption = New Label With {.AutoSize = False, .AutoEllipsis = True, .BackColor = Color.Transparent}
                Controls.Add(it.Caption)
                it.Changed()
            End If
            If it.Caption IsNot Nothing Then it.Caption.Visible = showText
            Dim top = it.TextLocation = Global.DevExpress.Utils.Locations.Top OrElse it.TextLocation = Global.DevExpress.Utils.Locations.Bottom
            Dim cr = r
            If showText Then
                If top Then
                    Dim th = Math.Max(it.TextSize.Height, it.Caption.Font.Height) + 3
                    it.Caption.Bounds = New Rectangle(r.X, r.Y, r.Width, th)
                    it.Caption.TextAlign = ContentAlignment.BottomLeft
                    cr = New Rectangle(r.X, r.Y + th, r.Width, Math.Max(0, r.Height - th))
                Else
                    Dim tw = If(it.TextSize.Width > 0, it.TextSize.Width + extra, TextRenderer.MeasureText(it.Text, it.Caption.Font).Width) + 4
                    tw = Math.Min(tw, r.Width \ 2)
                    Dim lh = If(ctl IsNot Nothing AndAlso it.DesignHeight > 30, it.Caption.Font.Height + 6, If(ctl Is Nothing, r.Height, Math.Min(r.Height, Math.Max(it.DesignHeight, 20))))
                    it.Caption.Bounds = New Rectangle(r.X, r.Y, tw, lh)
                    it.Caption.TextAlign = If(lh > 30, ContentAlignment.TopLeft, ContentAlignment.MiddleLeft)
                    cr = New Rectangle(r.X + tw + 2, r.Y, Math.Max(0, r.Width - tw - 2), r.Height)
                End If
            End If
            If ctl Is Nothing Then Return
            ' A single-line control keeps its own height; a taller one fills its cell.
            Dim h = If(it.DesignHeight <= 30, Math.Min(Math.Max(it.DesignHeight, 1), Math.Max(cr.Height, 1)), cr.Height)
            If ctl.Parent IsNot Me Then Controls.Add(ctl)
            ctl.Dock = DockStyle.None
            ctl.Bounds = New Rectangle(cr.X, cr.Y, cr.Width, h)
        End Sub

        Private Sub Hide(i As BaseLayoutItem)
            Dim it = TryCast(i, LayoutControlItem)
            If it IsNot Nothing Then
                If it.Control IsNot Nothing Then it.Control.Visible = False
                If it.Caption IsNot Nothing Then it.Caption.Visible = False
            End If
            Dim g = TryCast(i, LayoutControlGroup)
            If g IsNot Nothing Then
                g.Bounds = Rectangle.Empty
                For Each c In g.Items
                    Hide(c)
                Next
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _root IsNot Nothing Then PaintGroup(_root, e.Graphics)
        End Sub
        Private Sub PaintGroup(g As LayoutControlGroup, gr As Graphics)
            If Not g.Bounds.IsEmpty Then
                Dim b = g.Bounds
                gr.DrawRectangle(SystemPens.ControlDark, b.X, b.Y, b.Width - 1, b.Height - 1)
                If g.ShowsCaption Then
                    Dim cap = New Rectangle(b.X + 1, b.Y + 1, b.Width - 2, CaptionHeight)
                    gr.FillRectangle(SystemBrushes.ControlLight, cap)
                    Dim f = If(g.AppearanceGroup.Options.UseFont AndAlso g.AppearanceGroup.Font IsNot Nothing, g.AppearanceGroup.Font, Font)
                    TextRenderer.DrawText(gr, g.Text, f, New Rectangle(cap.X + 6, cap.Y, cap.Width - 8, cap.Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                End If
            End If
            For Each c In g.Items.OfType(Of LayoutControlGroup)()
                PaintGroup(c, gr)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PerformLayout()
        End Sub
    End Class
End Namespace
