' Stands in for the DevExpress WinForms controls (DevExpress.Utils and DevExpress.Data), which
' can't be had here: a small replacement written from the project's callers, built on
' System.Windows.Forms. Appearance and option objects only keep their values.
Imports System.ComponentModel

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum
    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum
    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum
    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum
    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum
    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum

    Public Class AppearanceOptions
        Friend Owner As AppearanceObject
        Private f, fc, bc As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseFont As Boolean
            Get
                Return f
            End Get
            Set(v As Boolean)
                f = v : Owner?.OnChanged()
            End Set
        End Property
        Public Property UseForeColor As Boolean
            Get
                Return fc
            End Get
            Set(v As Boolean)
                fc = v : Owner?.OnChanged()
            End Set
        End Property
        Public Property UseBackColor As Boolean
            Get
                Return bc
            End Get
            Set(v As Boolean)
                bc = v : Owner?.OnChanged()
            End Set
        End Property
    End Class
    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class
    ''' <summary>Colours, font and text options; kept, and applied by the controls that show them.</summary>
    Public Class AppearanceObject
        Private _font As Font, _fore As Color = Color.Empty, _back As Color = Color.Empty
        Public Event Changed As EventHandler
        Public ReadOnly Property Options As New AppearanceOptions With {.Owner = Me}
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(v As Font)
                _font = v : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(v As Color)
                _fore = v : OnChanged()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(v As Color)
                _back = v : OnChanged()
            End Set
        End Property
        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        ''' <summary>Puts the colours and font this appearance uses on a control.</summary>
        Public Sub ApplyTo(c As Control)
            If Options.UseFont AndAlso Font IsNot Nothing Then c.Font = Font
            If Options.UseForeColor AndAlso Not ForeColor.IsEmpty Then c.ForeColor = ForeColor
            If Options.UseBackColor AndAlso Not BackColor.IsEmpty Then c.BackColor = BackColor
        End Sub
    End Class
    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
        ''' <summary>
        ''' FormatType is never read here: a non-empty FormatString is applied to any IFormattable
        ''' value. In DevExpress, FormatType None leaves the value unformatted whatever the
        ''' FormatString holds.
        ''' </summary>
        Public Function Format(v As Object) As String
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            If FormatString <> "" AndAlso TypeOf v Is IFormattable Then
                Try
                    Return If(FormatString.Contains("{"), String.Format(FormatString, v), DirectCast(v, IFormattable).ToString(FormatString, Nothing))
                Catch ex As FormatException
                End Try
            End If
            Return v.ToString()
        End Function
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>The designer's serialized image stream; never decoded (resources give Nothing).</summary>
    Public Class ImageCollectionStreamer
    End Class

    ''' <summary>Images by index, kept in step with a WinForms ImageList for tree/list controls.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Images As Images
        Public ReadOnly Property ImageList As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}
        Public Property ImageStream As ImageCollectionStreamer
        Public Sub New()
            Images = New Images(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A list that hands each item added to its owner (bars, header buttons, pages, links).</summary>
    Public Class NotifyingList(Of T)
        Inherits ObjectModel.Collection(Of T)
        Private ReadOnly added As Action(Of T)
        Friend Sub New(added As Action(Of T))
            Me.added = added
        End Sub
        Public Sub AddRange(items As IEnumerable(Of T))
            For Each value In items
                Add(value)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            added(item)
        End Sub
    End Class

    Public Class Images
        Inherits ObjectModel.Collection(Of Image)
        Private ReadOnly owner As ImageCollection
        Friend Sub New(owner As ImageCollection)
            Me.owner = owner
        End Sub
        ''' <summary>Names an image; a missing index is filled with blank placeholders first.</summary>
        Public Sub SetKeyName(index As Integer, key As String)
            While Count <= index
                Add(New Bitmap(16, 16))
            End While
            owner.ImageList.Images.SetKeyName(index, key)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Image)
            If item Is Nothing Then item = New Bitmap(16, 16)
            MyBase.InsertItem(index, item)
            Resync()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As Image)
            MyBase.SetItem(index, item)
            Resync()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Resync()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Resync()
        End Sub
        Private Sub Resync()
            Dim il = owner.ImageList.Images
            If il.Count = Count - 1 AndAlso Count > 0 Then
                il.Add(Me(Count - 1))
                Return
            End If
            Dim keys = Enumerable.Range(0, il.Count).Select(Function(i) il.Keys(i)).ToList()
            il.Clear()
            For i = 0 To Count - 1
                il.Add(Me(i))
                If i < keys.Count AndAlso keys(i) <> "" Then il.SetKeyName(i, keys(i))
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Behaviors
    ''' <summary>
    ''' This class only joins the container: it holds no behaviours and attaches nothing to
    ''' controls. DevExpress's BehaviorManager attaches behaviours such as drag and drop to
    ''' controls.
    ''' </summary>
    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum
End Namespace
