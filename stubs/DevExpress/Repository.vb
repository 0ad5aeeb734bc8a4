' Stands in for the DevExpress WinForms controls (editor settings: DevExpress.XtraEditors.Repository
' and .Controls), which can't be had here: a small replacement written from the project's callers,
' built on System.Windows.Forms. A RepositoryItem is an editor's Properties or a grid column's editor.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Ellipsis
        Delete
        OK
        Plus
        Minus
        Redo
        Undo
        Down
        Up
        Left
        Right
        Combo
        Close
        Clear
        Search
        DropDown
        Glyph
    End Enum
    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum
    Public Enum StyleIndeterminate
        Unchecked
        Checked
        Grayed
        Inactive
    End Enum
    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        Squeeze
        StretchHorizontal
        StretchVertical
    End Enum
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
    End Class

    Public Class EditorButton
        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageOptions As EditorButtonImageOptions
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As AppearanceObject, appearanceHovered As AppearanceObject,
                       appearancePressed As AppearanceObject, appearanceDisabled As AppearanceObject, toolTip As String, tag As Object, superTip As Object, toolTipAnchor As ToolTipAnchor)
            ' The four appearance arguments, superTip and toolTipAnchor are accepted and dropped
            ' in this stub. DevExpress applies them to the button's normal, hovered, pressed and
            ' disabled looks and to its tooltip.
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : Me.Enabled = enabled : Me.Visible = visible : Me.IsLeft = isLeft
            Me.ImageOptions = imageOptions : Me.Shortcut = shortcut : Me.ToolTip = toolTip : Me.Tag = tag
        End Sub
    End Class
    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Visible As Boolean = True
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As Data.ColumnSortOrder
        Public Property AllowSort As DefaultBoolean
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName : Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean,
                       alignment As HorzAlignment, sortOrder As Data.ColumnSortOrder, allowSort As DefaultBoolean)
            Me.New(fieldName, caption)
            Me.Width = width : Me.FormatType = formatType : Me.FormatString = formatString : Me.Visible = visible
            Me.Alignment = alignment : Me.SortOrder = sortOrder : Me.AllowSort = allowSort
        End Sub
    End Class
    Public Class LookUpColumnInfoCollection
        Inherits List(Of LookUpColumnInfo)
    End Class

    ''' <summary>A combo editor's items; tells its owner when it changes.</summary>
    Public Class ComboBoxItemCollection
        Inherits ObjectModel.Collection(Of Object)
        Friend Event Changed As EventHandler
        Public Sub AddRange(values As Object())
            For Each i In values
                Items.Add(i)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    ''' <summary>Mask settings, only kept.</summary>
    Public Class MaskSettings
        Public ReadOnly Property Values As New Dictionary(Of String, Object)
        Public Sub [Set](name As String, value As Object)
            Values(name) = value
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum ExpressionEditorMode
        [Default]
        Standard
        AutoComplete
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Editor settings shared by a standalone editor (its Properties) and grid columns.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Private _readOnly As Boolean
        ''' <summary>Raised when a setting that a live editor shows changes.</summary>
        Friend Event Changed As EventHandler
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property Tag As Object
        Public Property UseReadOnlyAppearance As Boolean = True
        Public Property AllowHtmlDraw As DefaultBoolean
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property
        Public Sub New()
            AddHandler Appearance.Changed, Sub() OnChanged()
        End Sub
        Protected Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _maxLength As Integer
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property MaskSettings As New Mask.MaskSettings
        Public Property NullValuePrompt As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value : OnChanged()
            End Set
        End Property
    End Class
    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property TextEditStyle As TextEditStyles
        Public Event ButtonClick As ButtonPressedEventHandler
        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    ''' <summary>A list to pick from: ValueMember is stored, DisplayMember is shown.</summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private _dataSource As Object, _valueMember As String = "", _displayMember As String = "", _nullText As String = "[EditValue is null]"
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property ShowHeader As Boolean = True
        Public Property PopupWidth As Integer
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value : OnChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "") : OnChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "") : OnChanged()
            End Set
        End Property
        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                _nullText = If(value, "") : OnChanged()
            End Set
        End Property
        ''' <summary>The rows of the data source (DataTable/DataView/list), in order.</summary>
        Friend Function Rows() As IList
            Dim ds = DataSource
            If TypeOf ds Is DataTable Then Return DirectCast(ds, DataTable).DefaultView
            If TypeOf ds Is DataSet AndAlso DirectCast(ds, DataSet).Tables.Count > 0 Then Return DirectCast(ds, DataSet).Tables(0).DefaultView
            If TypeOf ds Is IListSource Then Return DirectCast(ds, IListSource).GetList()
            Return If(TryCast(ds, IList), New ArrayList)
        End Function
        Friend Shared Function Field(row As Object, member As String) As Object
            If row Is Nothing Then Return Nothing
            If member = "" Then Return row
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then Return If(drv.Row.Table.Columns.Contains(member), drv(member), Nothing)
            Dim p = TypeDescriptor.GetProperties(row).Find(member, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function
        Friend Shared Function SameValue(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing OrElse a Is DBNull.Value OrElse b Is DBNull.Value Then Return False
            Return a.Equals(b) OrElse String.Equals(a.ToString().Trim(), b.ToString().Trim(), StringComparison.OrdinalIgnoreCase)
        End Function
        Friend Function IndexOfValue(value As Object) As Integer
            Dim rs = Rows()
            For i = 0 To rs.Count - 1
                If SameValue(Field(rs(i), ValueMember), value) Then Return i
            Next
            Return -1
        End Function
        ''' <summary>The row (a DataRowView for tables) whose value member equals value.</summary>
        Public Function GetDataSourceRowByKeyValue(value As Object) As Object
            Dim i = IndexOfValue(value)
            Return If(i < 0, Nothing, Rows()(i))
        End Function
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            Dim row = GetDataSourceRowByKeyValue(value)
            If row Is Nothing Then Return ""
            Return If(Field(row, If(DisplayMember = "", ValueMember, DisplayMember)), "").ToString()
        End Function
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Sub New()
            AddHandler Items.Changed, Sub() OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        ''' <summary>
        ''' Here this is a plain button-edit item, so it has no time-specific settings. In
        ''' DevExpress this property holds a time editor's settings.
        ''' </summary>
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property IsFloatValue As Boolean = True
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property NullStyle As StyleIndeterminate
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property SizeMode As PictureSizeMode
    End Class

    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemButtonEdit
        Public Property SizeMode As PictureSizeMode
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class
End Namespace
