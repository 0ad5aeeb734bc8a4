' Stands in for the DevExpress WinForms controls (DevExpress.XtraGrid), which can't be had here:
' a small replacement written from the project's callers, built on System.Windows.Forms.
' GridControl hosts a DataGridView bound (through a BindingSource) to its DataSource; the GridView
' decides which columns it shows. A row handle is the row's index in the grid's current order.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    Public Class GridSummaryItem
        Public Property SummaryType As Data.SummaryItemType
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
    End Class
    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType : Me.FieldName = fieldName : Me.DisplayFormat = displayFormat
        End Sub
    End Class
    Public Class GridColumnSummaryItemCollection
        Inherits List(Of GridSummaryItem)
    End Class

    Public Class EmbeddedNavigator
        Public Property Margin As Padding
    End Class

    ''' <summary>The grid: a DataGridView showing DataSource with the columns of MainView.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Private _view As GridView
        Private _source As Object
        Friend ReadOnly Grid As New DataGridView
        Friend ReadOnly Binding As New BindingSource
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property EmbeddedNavigator As New EmbeddedNavigator
        Public Property MenuManager As Object

        Public Sub New()
            With Grid
                .Dock = DockStyle.Fill
                .AutoGenerateColumns = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .RowHeadersVisible = False
                .BackgroundColor = SystemColors.Window
                .EditMode = DataGridViewEditMode.EditOnEnter
            End With
            Controls.Add(Grid)
            AddHandler Grid.DoubleClick, Sub(s, e)
                                             OnDoubleClick(e)
                                             _view?.RaiseDoubleClick(e)
                                         End Sub
            AddHandler Grid.Click, Sub(s, e) OnClick(e)
            ' A click takes the keyboard through a real focus change: after a modal dialog Mono keeps the
            ' grid as the form's active control but gives it no keys, and a click alone changes nothing.
            AddHandler Grid.MouseDown, Sub(s, e)
                                           If Grid.Focused OrElse FindForm() Is Nothing Then Return
                                           FindForm().ActiveControl = Nothing
                                           Grid.Focus()
                                       End Sub
            AddHandler Grid.KeyDown, Sub(s, e) _view?.RaiseKeyDown(e)
            AddHandler Grid.DataError, Sub(s, e) e.ThrowException = False
        End Sub

        Public Property MainView As BaseView
            Get
                Return _view
            End Get
            Set(v As BaseView)
                If _view Is v Then Return
                If _view IsNot Nothing Then _view.Detach()
                ' A view that is not a GridView leaves MainView as Nothing in this stub, while
                ' DevExpress accepts any BaseView, such as a card view.
                _view = TryCast(v, GridView)
                If _view IsNot Nothing Then _view.Attach(Me)
            End Set
        End Property

        ''' <summary>A DataTable, DataView, DataSet or list; anything else (Nothing, a string) shows no rows.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(v As Object)
                _source = v
                Dim list As Object = v
                If TypeOf v Is DataSet Then list = If(DirectCast(v, DataSet).Tables.Count > 0, DirectCast(v, DataSet).Tables(0), Nothing)
                If Not (TypeOf list Is IList OrElse TypeOf list Is IListSource) Then list = Nothing
                If _view IsNot Nothing Then _view.Rebind(list) Else Binding.DataSource = list
            End Set
        End Property


        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _view?.Rebuild()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Enum FilterPopupMode
        [Default]
        List
        CheckedList
        Excel
    End Enum
    Public Enum AutoFilterCondition
        [Default]
        [Like]
        Equals
        Contains
        BeginsWith
    End Enum
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        ''' <summary>
        ''' Ignored in this stub, so cells of a column set to False can still become current; in
        ''' DevExpress such cells can't be focused.
        ''' </summary>
        Public Property AllowFocus As Boolean = True
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMerge As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowIncrementalSearch As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property ShowInExpressionEditor As Boolean = True
    End Class
    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AutoFilterCondition As AutoFilterCondition
        Public Property FilterPopupMode As FilterPopupMode
    End Class

    ''' <summary>A view column; changes to what it shows reach the grid at once.</summary>
    Public Class GridColumn
        Inherits Component
        Private _caption As String = "", _field As String = "", _visible As Boolean, _index As Integer = -1, _width As Integer = 75
        Private _minW As Integer = 20, _maxW As Integer, _edit As RepositoryItem
        Friend View As GridView
        Public Property Name As String = ""
        Public Property Tag As Object
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection

        Private Sub Changed(Optional structural As Boolean = True)
            View?.ColumnChanged(Me, structural)
        End Sub
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(v As String)
                _caption = If(v, "") : Changed(False)
            End Set
        End Property
        Public Property FieldName As String
            Get
                Return _field
            End Get
            Set(v As String)
                _field = If(v, "") : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                If _visible = v Then Return
                _visible = v
                If Not v Then _index = -1 Else If _index < 0 AndAlso View IsNot Nothing Then _index = View.VisibleColumns.Count - 1
                Changed()
            End Set
        End Property
        Public Property VisibleIndex As Integer
            Get
                Return If(_visible, _index, -1)
            End Get
            Set(v As Integer)
                ' Only this column's index changes in this stub, so two columns may share one and
                ' then show in their Columns order. In DevExpress, the other visible columns shift
                ' to make room.
                _index = v : _visible = v >= 0 : Changed()
            End Set
        End Property
        Public Property ColumnEdit As RepositoryItem
            Get
                Return _edit
            End Get
            Set(v As RepositoryItem)
                _edit = v : Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(v As Integer)
                _width = v : Changed(False)
            End Set
        End Property
        Public Property MinWidth As Integer
            Get
                Return _minW
            End Get
            Set(v As Integer)
                _minW = v : Changed(False)
            End Set
        End Property
        Public Property MaxWidth As Integer
            Get
                Return _maxW
            End Get
            Set(v As Integer)
                _maxW = v : Changed(False)
            End Set
        End Property
        Friend Sub SetWidth(w As Integer)
            _width = w
        End Sub
        Public Overrides Function ToString() As String
            Return If(_caption <> "", _caption, _field)
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)
        Private ReadOnly owner As GridView
        Friend Sub New(owner As GridView)
            Me.owner = owner
        End Sub
        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Items.Add(c) : c.View = owner
            Next
            owner.Rebuild()
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = owner : owner.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Items(index).View = Nothing
            MyBase.RemoveItem(index)
            owner.Rebuild()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each c In Items
                c.View = Nothing
            Next
            MyBase.ClearItems()
            owner.Rebuild()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ScrollVisibility
        Never
        Always
        Auto
    End Enum

    Public Class FocusedRowObjectChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property FocusedRowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Sub New(focusedRowHandle As Integer, row As Object)
            Me.FocusedRowHandle = focusedRowHandle : Me.Row = row
        End Sub
    End Class
    Public Delegate Sub FocusedRowObjectChangedEventHandler(sender As Object, e As FocusedRowObjectChangedEventArgs)

    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean = True
        Public Sub New(rowHandle As Integer, allow As Boolean)
            Me.RowHandle = rowHandle : Me.Allow = allow
        End Sub
    End Class
    Public Delegate Sub RowAllowEventHandler(sender As Object, e As RowAllowEventArgs)

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum
    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        ''' <summary>
        ''' Never read in this stub. Of these appearances, only HeaderPanel's font and FocusedRow's
        ''' colors reach the grid, whereas DevExpress applies Row to every row.
        ''' </summary>
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
    End Class
    Public Class GridOptionsBehavior
        Friend View As GridView
        Private _editable As Boolean = True
        Public Property UnboundColumnExpressionEditorMode As XtraEditors.ExpressionEditorMode
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(v As Boolean)
                _editable = v : View?.Rebuild()
            End Set
        End Property
    End Class
    Public Class GridOptionsView
        Friend View As GridView
        Private _preview As Boolean, _autoWidth As Boolean = True, _headers As Boolean = True
        ''' <summary>
        ''' Stored only: this stub has no group panel and no grouping, whereas DevExpress shows the
        ''' group panel while this keeps its default of True.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        ''' <summary>
        ''' Stored only: no row indicator is ever drawn here, since ApplyLook always hides the row
        ''' headers. DevExpress shows the indicator column while this is True, its default.
        ''' </summary>
        Public Property ShowIndicator As Boolean = True
        ''' <summary>
        ''' Never read in this stub, so column Summary items are neither computed nor shown. In
        ''' DevExpress, True shows the footer with those summaries.
        ''' </summary>
        Public Property ShowFooter As Boolean
        ''' <summary>
        ''' Ignored here: no auto filter row appears, and the columns' filter options are not read
        ''' either. DevExpress shows the row when this is True.
        ''' </summary>
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowColumns As Boolean = True
        ''' <summary>
        ''' Ignored here: every row takes the one height set in ApplyLook, whereas DevExpress sizes
        ''' each row to its content when this is True.
        ''' </summary>
        Public Property RowAutoHeight As Boolean
        Public Property ColumnHeaderAutoHeight As DefaultBoolean
        Public Property ShowPreviewRowLines As DefaultBoolean
        ''' <summary>
        ''' Ignored in this stub, which never lets users add rows. In DevExpress, Top or Bottom
        ''' shows a new item row.
        ''' </summary>
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property BestFitMaxRowCount As Integer = -1
        ''' <summary>Shows PreviewFieldName as a description line under each row.</summary>
        Public Property ShowPreview As Boolean
            Get
                Return _preview
            End Get
            Set(v As Boolean)
                _preview = v : View?.ApplyLook()
            End Set
        End Property
        Public Property ColumnAutoWidth As Boolean
            Get
                Return _autoWidth
            End Get
            Set(v As Boolean)
                _autoWidth = v : View?.ApplyLook()
            End Set
        End Property
        Public Property ShowColumnHeaders As Boolean
            Get
                Return _headers
            End Get
            Set(v As Boolean)
                _headers = v : View?.ApplyLook()
            End Set
        End Property
    End Class
    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class
    Public Class GridOptionsEditForm
        Public Property PopupEditFormWidth As Integer
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Appearance = appearance
        End Sub
    End Class
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    ''' <summary>The table view: columns, focused row, selection and row events over its GridControl.</summary>
    Public Class GridView
        Inherits BaseView
        Private _grid As GridControl
        Private _lastRow As Integer = -1, _quiet As Boolean, _rowHeight As Integer = -1
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsEditForm As New GridOptionsEditForm
        Public Property PreviewFieldName As String = ""
        Public Property PreviewIndent As Integer
        ''' <summary>
        ''' Stored only, like the other sizes down to ViewCaptionHeight. This stub has no such
        ''' header, detail, footer, group or caption areas to size, while DevExpress sizes them with
        ''' these.
        ''' </summary>
        Public Property ColumnPanelRowHeight As Integer
        Public Property DetailHeight As Integer
        Public Property FooterPanelHeight As Integer
        Public Property GroupRowHeight As Integer
        Public Property LevelIndent As Integer
        Public Property ViewCaptionHeight As Integer
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property VertScrollVisibility As ScrollVisibility

        Public Event FocusedRowObjectChanged As FocusedRowObjectChangedEventHandler
        Public Event BeforeLeaveRow As RowAllowEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            OptionsView.View = Me : OptionsBehavior.View = Me
        End Sub

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(v As GridControl)
                If v IsNot Nothing AndAlso v.MainView IsNot Me Then v.MainView = Me Else _grid = v
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return _rowHeight
            End Get
            Set(v As Integer)
                _rowHeight = v : ApplyLook()
            End Set
        End Property

        Private ReadOnly Property Dgv As DataGridView
            Get
                Return _grid?.Grid
            End Get
        End Property

        Friend Sub Attach(g As GridControl)
            _grid = g
            AddHandler g.Grid.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler g.Grid.CellFormatting, AddressOf OnCellFormatting
            AddHandler g.Grid.CellContentClick, AddressOf OnCellContentClick
            AddHandler g.Grid.CurrentCellDirtyStateChanged, AddressOf OnDirty
            AddHandler g.Grid.RowPostPaint, AddressOf OnRowPostPaint
            AddHandler g.Grid.ColumnWidthChanged, AddressOf OnWidthChanged
            AddHandler g.Binding.ListChanged, AddressOf OnListChanged
            AddHandler g.Grid.CellPainting, AddressOf OnCellPainting
            Rebuild()
        End Sub
        Friend Sub Detach()
            RemoveHandler _grid.Grid.CurrentCellChanged, AddressOf OnCurrentCellChanged
            RemoveHandler _grid.Grid.CellFormatting, AddressOf OnCellFormatting
            RemoveHandler _grid.Grid.CellContentClick, AddressOf OnCellContentClick
            RemoveHandler _grid.Grid.CurrentCellDirtyStateChanged, AddressOf OnDirty
            RemoveHandler _grid.Grid.RowPostPaint, AddressOf OnRowPostPaint
            RemoveHandler _grid.Grid.ColumnWidthChanged, AddressOf OnWidthChanged
            RemoveHandler _grid.Binding.ListChanged, AddressOf OnListChanged
            RemoveHandler _grid.Grid.CellPainting, AddressOf OnCellPainting
            _grid = Nothing
        End Sub
        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        ' ---- binding and columns ----

        Private ReadOnly Property Table As DataTable
            Get
                Dim ds = _grid?.Binding.DataSource
                If TypeOf ds Is DataTable Then Return DirectCast(ds, DataTable)
                If TypeOf ds Is DataView Then Return DirectCast(ds, DataView).Table
                Return Nothing
            End Get
        End Property

        ''' <summary>The source column name a FieldName stands for (matched as DataTable does), or "".</summary>
        Private Function SourceName(fieldName As String) As String
            If String.IsNullOrEmpty(fieldName) Then Return ""
            Dim t = Table
            If t IsNot Nothing Then Return If(t.Columns.Contains(fieldName), t.Columns(fieldName).ColumnName, "")
            Dim props = _grid?.Binding.GetItemProperties(Nothing)
            Dim p = props?.Find(fieldName, True)
            Return If(p Is Nothing, "", p.Name)
        End Function

        Friend Sub Rebind(list As Object)
            _quiet = True
            Try
                _grid.Grid.DataSource = Nothing
                _grid.Binding.DataSource = list
                BuildColumns()
                _grid.Grid.DataSource = _grid.Binding
            Finally
                _quiet = False
            End Try
            _lastRow = FocusedRowHandle
            RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(_lastRow, GetRow(_lastRow)))
        End Sub

        ''' <summary>A field added to (or removed from) the bound table after binding reaches its column.</summary>
        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ListChangedType.PropertyDescriptorDeleted OrElse
               e.ListChangedType = ListChangedType.PropertyDescriptorChanged Then Rebuild()
        End Sub

        Friend Sub ColumnChanged(c As GridColumn, structural As Boolean)
            If _grid Is Nothing Then Return
            If structural Then Rebuild() : Return
            Dim dc = _grid.Grid.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(x) x.Tag Is c)
            If dc IsNot Nothing Then StyleColumn(dc, c)
        End Sub

        ''' <summary>Recreates the grid's columns from the view's visible columns, keeping the focused row.</summary>
        Friend Sub Rebuild()
            If _grid Is Nothing Then Return
            Dim keep = FocusedRowHandle
            Dim wasQuiet = _quiet
            _quiet = True
            Try
                BuildColumns()
                If keep >= 0 Then FocusedRowHandle = keep
            Finally
                _quiet = wasQuiet
            End Try
        End Sub

        Private Sub BuildColumns()
            Dim g = _grid.Grid
            g.Columns.Clear()
            ' Columns come only from the view's own Columns in this stub. DevExpress fills an
            ' empty view with a column per source field when data is bound, but here that view
            ' shows no columns.
            For Each c In VisibleColumns
                Dim src = SourceName(c.FieldName)
                Dim dc As DataGridViewColumn
                Dim editable = OptionsBehavior.Editable AndAlso c.OptionsColumn.AllowEdit AndAlso
                               (c.ColumnEdit Is Nothing OrElse Not c.ColumnEdit.ReadOnly)
                If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit Then
                    dc = New DataGridViewCheckBoxColumn With {.ThreeState = False, .FalseValue = False, .TrueValue = True}
                ElseIf TypeOf c.ColumnEdit Is RepositoryItemButtonEdit AndAlso Not TypeOf c.ColumnEdit Is RepositoryItemLookUpEdit AndAlso Not TypeOf c.ColumnEdit Is RepositoryItemImageEdit AndAlso
                       Not TypeOf c.ColumnEdit Is RepositoryItemComboBox AndAlso DirectCast(c.ColumnEdit, RepositoryItemButtonEdit).TextEditStyle = TextEditStyles.HideTextEditor Then
                    ' Only the first button of the editor is shown and clicked in this stub.
                    ' DevExpress draws every button in Buttons and reports the one pressed.
                    Dim b = DirectCast(c.ColumnEdit, RepositoryItemButtonEdit).Buttons.FirstOrDefault()
                    Dim text = If(b IsNot Nothing AndAlso b.Caption <> "", b.Caption, If(c.Caption <> "", c.Caption, If(b IsNot Nothing AndAlso b.Kind = ButtonPredefines.Delete, "X", "...")))
                    dc = New DataGridViewButtonColumn With {.Text = text, .UseColumnTextForButtonValue = True}
                    src = ""
                    editable = True
                ElseIf (TypeOf c.ColumnEdit Is RepositoryItemPictureEdit OrElse TypeOf c.ColumnEdit Is RepositoryItemImageEdit) AndAlso
                       src <> "" AndAlso Table IsNot Nothing AndAlso GetType(Image).IsAssignableFrom(Table.Columns(src).DataType) Then
                    dc = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                    DirectCast(dc, DataGridViewImageColumn).DefaultCellStyle.NullValue = Nothing
                Else
                    dc = New DataGridViewTextBoxColumn
                    ' Lookup columns become read-only text showing GetDisplayText here, where
                    ' DevExpress edits them through a drop-down list.
                    If TypeOf c.ColumnEdit Is RepositoryItemLookUpEdit OrElse TypeOf c.ColumnEdit Is RepositoryItemPictureEdit OrElse TypeOf c.ColumnEdit Is RepositoryItemImageEdit Then editable = False
                End If
                dc.Tag = c
                dc.Name = If(c.Name <> "", c.Name, c.FieldName)
                dc.DataPropertyName = src
                dc.ReadOnly = Not editable
                dc.SortMode = If(c.OptionsColumn.AllowSort = DefaultBoolean.False OrElse TypeOf dc Is DataGridViewButtonColumn, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
                StyleColumn(dc, c)
                g.Columns.Add(dc)
            Next
            ApplyLook()
        End Sub

        Private Sub StyleColumn(dc As DataGridViewColumn, c As GridColumn)
            dc.HeaderText = If(c.OptionsColumn.ShowCaption, If(c.Caption <> "", c.Caption, c.FieldName), "")
            dc.MinimumWidth = Math.Max(2, c.MinWidth)
            dc.Width = Math.Max(dc.MinimumWidth, If(c.MaxWidth > 0, Math.Min(c.Width, c.MaxWidth), c.Width))
            dc.FillWeight = Math.Max(1, dc.Width)
            dc.Resizable = If(c.OptionsColumn.AllowSize, DataGridViewTriState.True, DataGridViewTriState.False)
            Dim a = c.AppearanceCell
            If a.Options.UseTextOptions Then
                dc.DefaultCellStyle.Alignment = If(a.TextOptions.HAlignment = HorzAlignment.Far, DataGridViewContentAlignment.TopRight,
                                                   If(a.TextOptions.HAlignment = HorzAlignment.Center, DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.TopLeft))
            End If
        End Sub

        ''' <summary>Applies the view options that change the grid's look (headers, widths, row height, preview line).</summary>
        Friend Sub ApplyLook()
            Dim g = Dgv
            If g Is Nothing Then Return
            g.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            g.RowHeadersVisible = False
            g.ReadOnly = False
            g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            Dim h = If(_rowHeight > 0, _rowHeight, 22) + PreviewHeight()
            g.RowTemplate.Height = h
            For Each r As DataGridViewRow In g.Rows
                r.Height = h
            Next
            g.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            g.DefaultCellStyle.Padding = New Padding(0, 3, 0, PreviewHeight())
            If Appearance.HeaderPanel.Options.UseFont AndAlso Appearance.HeaderPanel.Font IsNot Nothing Then g.ColumnHeadersDefaultCellStyle.Font = Appearance.HeaderPanel.Font
            Dim fr = Appearance.FocusedRow
            If fr.Options.UseBackColor AndAlso Not fr.BackColor.IsEmpty Then g.DefaultCellStyle.SelectionBackColor = fr.BackColor
            If fr.Options.UseForeColor AndAlso Not fr.ForeColor.IsEmpty Then g.DefaultCellStyle.SelectionForeColor = fr.ForeColor
            g.Invalidate()
        End Sub

        Private Function PreviewHeight() As Integer
            Return If(OptionsView.ShowPreview AndAlso PreviewFieldName <> "", 18, 0)
        End Function

        ' ---- grid events ----

        Private Sub OnCurrentCellChanged(sender As Object, e As EventArgs)
            If _quiet Then Return
            Dim now = FocusedRowHandle
            If now = _lastRow Then Return
            If _lastRow >= 0 AndAlso _lastRow < DataRowCount Then
                Dim a As New RowAllowEventArgs(_lastRow, True)
                ' Raised only after the current cell has already moved, so a handler reading
                ' FocusedRowHandle gets the new row, and a refusal moves focus back afterwards. In
                ' DevExpress, the event comes before focus leaves and the old row is still
                ' focused.
                RaiseEvent BeforeLeaveRow(Me, a)
                If Not a.Allow Then
                    Dim back = _lastRow
                    _quiet = True
                    _grid.BeginInvoke(New Action(Sub()
                                                     Try
                                                         FocusCell(back)
                                                     Finally
                                                         _quiet = False
                                                     End Try
                                                 End Sub))
                    Return
                End If
            End If
            _lastRow = now
            RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(now, GetRow(now)))
        End Sub

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c = TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing Then Return
            Dim look = TryCast(c.ColumnEdit, RepositoryItemLookUpEdit)
            If look IsNot Nothing Then
                e.Value = look.GetDisplayText(e.Value) : e.FormattingApplied = True
            ElseIf TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn AndAlso c.DisplayFormat.FormatString <> "" Then
                e.Value = c.DisplayFormat.Format(e.Value) : e.FormattingApplied = True
            ElseIf TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn AndAlso (e.Value Is Nothing OrElse e.Value Is DBNull.Value) Then
                e.Value = False : e.FormattingApplied = True
            ElseIf TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn AndAlso TypeOf e.Value Is Date Then
                e.Value = DirectCast(e.Value, Date).ToString("d") : e.FormattingApplied = True
            ElseIf TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn AndAlso TypeOf e.Value Is Image Then
                e.Value = "" : e.FormattingApplied = True
            End If
            Dim a As New AppearanceObject
            ' Handlers get a fresh AppearanceObject, so e.Appearance shows none of the cell's
            ' current settings, and only its back color, fore color and font are applied.
            ' DevExpress passes the cell's current appearance.
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(e.RowIndex, c, a))
            If a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty Then e.CellStyle.BackColor = a.BackColor
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then e.CellStyle.ForeColor = a.ForeColor
            If a.Options.UseFont AndAlso a.Font IsNot Nothing Then e.CellStyle.Font = a.Font
        End Sub

        Private Sub OnCellContentClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c = TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            Dim be = TryCast(c?.ColumnEdit, RepositoryItemButtonEdit)
            If be Is Nothing OrElse Not TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return
            If FocusedRowHandle <> e.RowIndex Then FocusedRowHandle = e.RowIndex
            If FocusedRowHandle <> e.RowIndex Then Return
            be.RaiseButtonClick(be, New ButtonPressedEventArgs(be.Buttons.FirstOrDefault()))
        End Sub

        ''' <summary>A width the user drags is kept in the column (fixed-width layouts only).</summary>
        Private Sub OnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
            Dim c = TryCast(e.Column.Tag, GridColumn)
            If c IsNot Nothing AndAlso Not OptionsView.ColumnAutoWidth Then c.SetWidth(e.Column.Width)
        End Sub

        Private Sub OnDirty(sender As Object, e As EventArgs)
            If Dgv.IsCurrentCellDirty AndAlso TypeOf Dgv.CurrentCell Is DataGridViewCheckBoxCell Then Dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        ''' <summary>With a description line, a picture cell draws its picture above the line only.</summary>
        Private Sub OnCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            Dim ph = PreviewHeight()
            If ph = 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then Return
            e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
            Dim img = TryCast(e.FormattedValue, Image)
            If img Is Nothing Then img = TryCast(e.Value, Image)
            Dim area = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - ph - 2)
            If img IsNot Nothing AndAlso area.Width > 0 AndAlso area.Height > 0 AndAlso img.Width > 0 AndAlso img.Height > 0 Then
                Dim k = Math.Min(area.Width / img.Width, area.Height / img.Height)
                Dim w = CInt(img.Width * k), h = CInt(img.Height * k)
                e.Graphics.DrawImage(img, area.X + (area.Width - w) \ 2, area.Y + (area.Height - h) \ 2, w, h)
            End If
            e.Handled = True
        End Sub

        Private Sub OnRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            Dim ph = PreviewHeight()
            If ph = 0 Then Return
            Dim text = If(GetRowCellValue(e.RowIndex, PreviewFieldName), "").ToString()
            Dim r = New Rectangle(e.RowBounds.Left + 4 + PreviewIndent, e.RowBounds.Bottom - ph - 1, e.RowBounds.Width - 8, ph)
            Dim sel = (e.State And DataGridViewElementStates.Selected) <> 0
            TextRenderer.DrawText(e.Graphics, text, Dgv.Font, r, If(sel, SystemColors.HighlightText, Color.SteelBlue),
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
        End Sub

        ' ---- rows ----

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return If(_grid Is Nothing OrElse _grid.Binding.DataSource Is Nothing, 0, _grid.Binding.Count)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                If DataRowCount = 0 Then Return GridControl.InvalidRowHandle
                Dim cc = Dgv.CurrentCellAddress
                If cc.Y >= 0 AndAlso Dgv.Rows.Count = DataRowCount Then Return cc.Y
                Return _grid.Binding.Position
            End Get
            Set(v As Integer)
                If _grid Is Nothing OrElse v < 0 OrElse v >= DataRowCount Then Return
                FocusCell(v)
            End Set
        End Property

        Private Sub FocusCell(row As Integer)
            If row >= 0 AndAlso row < Dgv.Rows.Count Then
                Dim col = Dgv.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Visible)
                If col IsNot Nothing Then
                    Try
                        Dgv.CurrentCell = Dgv(col.Index, row)
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End If
            If row < DataRowCount AndAlso _grid.Binding.Position <> row Then _grid.Binding.Position = row
        End Sub

        ''' <summary>The bound row object (a DataRowView for tables) at a row handle, or Nothing.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= DataRowCount Then Return Nothing
            Return _grid.Binding(rowHandle)
        End Function
        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Return TryCast(GetRow(rowHandle), DataRowView)?.Row
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return Nothing
            Dim src = SourceName(fieldName)
            If src = "" Then Return Nothing
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then Return drv(src)
            Return TypeDescriptor.GetProperties(row).Find(src, True)?.GetValue(row)
        End Function
        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return If(column Is Nothing, Nothing, GetRowCellValue(rowHandle, column.FieldName))
        End Function
        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function
        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Sub DeleteRow(rowHandle As Integer)
            If rowHandle < 0 OrElse rowHandle >= DataRowCount Then Return
            _quiet = True
            Try
                _grid.Binding.RemoveAt(rowHandle)
            Finally
                _quiet = False
            End Try
            _lastRow = FocusedRowHandle
            RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(_lastRow, GetRow(_lastRow)))
        End Sub

        Public Sub ClearSelection()
            Dgv?.ClearSelection()
        End Sub
        Public Sub SelectRow(rowHandle As Integer)
            If Dgv IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < Dgv.Rows.Count Then Dgv.Rows(rowHandle).Selected = True
        End Sub
        Public Sub MakeRowVisible(rowHandle As Integer)
            If Dgv Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= Dgv.Rows.Count Then Return
            Try
                If Not Dgv.Rows(rowHandle).Displayed Then Dgv.FirstDisplayedScrollingRowIndex = rowHandle
            Catch ex As Exception
            End Try
        End Sub

        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property

        Public Sub BestFitColumns()
            If Dgv Is Nothing Then Return
            If OptionsView.ColumnAutoWidth Then Return
            Dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        Public Sub CloseEditor()
            If Dgv IsNot Nothing AndAlso Dgv.IsCurrentCellInEditMode Then Dgv.EndEdit()
        End Sub
        Public Function UpdateCurrentRow() As Boolean
            Try
                CloseEditor()
                _grid?.Binding.EndEdit()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        Public Sub RefreshData()
            If _grid Is Nothing Then Return
            _grid.Binding.ResetBindings(False)
            Dgv.Invalidate()
        End Sub

        Public Overrides Sub EndInit()
            Rebuild()
        End Sub
    End Class
End Namespace
