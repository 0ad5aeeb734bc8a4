' Stands in for the DevExpress WinForms controls (DevExpress.XtraTreeList), which can't be had
' here: a small replacement written from the project's callers, built on System.Windows.Forms.
' A tree list is a TreeView whose nodes hold one value per column and show the first visible
' column's value. Appearance and option settings only keep their value.
Imports System.ComponentModel
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns

Namespace DevExpress.XtraTreeList.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class
    Public Class ColumnImageOptions
        Public Property Image As Image
    End Class
    Public Class TreeListColumn
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Name As String
        Public Property MinWidth As Integer
        Public Property Width As Integer
        ''' <summary>
        ''' Visible and VisibleIndex are kept apart here, so setting one leaves the other unchanged.
        ''' In DevExpress, a VisibleIndex of -1 hides the column and a value of 0 or more shows it.
        ''' ShownColumn picks only among columns with Visible set, and uses VisibleIndex just to
        ''' order them.
        ''' </summary>
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property ImageOptions As New ColumnImageOptions
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Nodes
    ''' <summary>A node: values by column index, a tag, images and child nodes.</summary>
    Public Class TreeListNode
        Friend ReadOnly Item As New TreeNode
        Friend Values As Object()
        Friend ReadOnly Tree As TreeList
        Friend Attached As Boolean = True
        Public ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property ParentNode As TreeListNode
        Public ReadOnly Property Id As Integer
        Public Property Tag As Object
        Public Property StateImageIndex As Integer = -1
        Friend Sub New(owner As TreeList, parent As TreeListNode, values As Object(), id As Integer)
            Tree = owner : ParentNode = parent : Me.Values = values : Me.Id = id
            Nodes = New TreeListNodes(owner, Me, Item.Nodes)
            Item.Tag = Me
        End Sub
        ''' <summary>The value of a column, given by index, column or field name.</summary>
        Public Function GetValue(column As Object) As Object
            Dim i = -1
            If TypeOf column Is TreeListColumn Then
                i = Tree.Columns.IndexOf(DirectCast(column, TreeListColumn))
            ElseIf TypeOf column Is String Then
                i = Tree.Columns.FindIndex(Function(c) String.Equals(c.FieldName, CStr(column), StringComparison.OrdinalIgnoreCase))
            ElseIf column IsNot Nothing Then
                i = Convert.ToInt32(column)
            End If
            Return If(i >= 0 AndAlso i < Values.Length, Values(i), Nothing)
        End Function
        Public Property ImageIndex As Integer
            Get
                Return Item.ImageIndex
            End Get
            Set(value As Integer)
                Item.ImageIndex = value
            End Set
        End Property
        Public Property SelectImageIndex As Integer
            Get
                Return Item.SelectedImageIndex
            End Get
            Set(value As Integer)
                Item.SelectedImageIndex = value
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return Item.IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Item.Expand() Else Item.Collapse()
            End Set
        End Property
        Friend Sub Detach()
            Attached = False
            For Each n In Nodes
                n.Detach()
            Next
        End Sub
    End Class

    ''' <summary>The child nodes of a node (or the tree's top nodes).</summary>
    Public Class TreeListNodes
        Implements IEnumerable(Of TreeListNode)
        Private ReadOnly list As New List(Of TreeListNode)
        Private ReadOnly tree As TreeList, parent As TreeListNode, items As TreeNodeCollection
        Friend Sub New(tree As TreeList, parent As TreeListNode, items As TreeNodeCollection)
            Me.tree = tree : Me.parent = parent : Me.items = items
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return list(index)
            End Get
        End Property
        Friend Sub Add(n As TreeListNode)
            list.Add(n)
            tree.Quiet(Sub() items.Add(n.Item))
        End Sub
        Public Sub Remove(node As TreeListNode)
            If Not list.Remove(node) Then Return
            tree.Quiet(Sub() items.Remove(node.Item))
            node.Detach()
            tree.CheckFocus()
        End Sub
        Public Sub Clear()
            Dim old = list.ToArray()
            list.Clear()
            tree.Quiet(Sub() items.Clear())
            For Each n In old
                n.Detach()
            Next
            tree.CheckFocus()
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of TreeListNode) Implements IEnumerable(Of TreeListNode).GetEnumerator
            Return list.ToList().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTreeList
    Public Class FocusedNodeChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property OldNode As TreeListNode
        Public Sub New(oldNode As TreeListNode, node As TreeListNode)
            Me.OldNode = oldNode : Me.Node = node
        End Sub
    End Class
    Public Delegate Sub FocusedNodeChangedEventHandler(sender As Object, e As FocusedNodeChangedEventArgs)
    Public Class BeforeFocusNodeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property OldNode As TreeListNode
        Public Property CanFocus As Boolean = True
        Public Sub New(oldNode As TreeListNode, node As TreeListNode)
            Me.OldNode = oldNode : Me.Node = node
        End Sub
    End Class
    Public Delegate Sub BeforeFocusNodeEventHandler(sender As Object, e As BeforeFocusNodeEventArgs)
    Public Class BeforeExpandEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As TreeListNode
        Public Property CanExpand As Boolean = True
        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub
    End Class
    Public Delegate Sub BeforeExpandEventHandler(sender As Object, e As BeforeExpandEventArgs)
    Public Class TreeListHitInfo
        Public ReadOnly Property Node As TreeListNode
        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub
    End Class

    Public Class TreeListAppearances
        Public ReadOnly Property FocusedRow As New Global.DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HeaderPanel As New Global.DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Row As New Global.DevExpress.Utils.AppearanceObject
    End Class
    Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
    End Class
    Public Class TreeListOptionsView
        Friend Owner As TreeList
        Private _showColumns As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowColumns As Boolean
            Get
                Return _showColumns
            End Get
            Set(value As Boolean)
                _showColumns = value : Owner?.Refill()
            End Set
        End Property
    End Class

    ''' <summary>A tree of nodes shown in a TreeView, with a caption line for the shown column.</summary>
    Public Class TreeList
        Inherits UserControl
        Implements ISupportInitialize
        Friend ReadOnly View As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False, .FullRowSelect = True}
        Private ReadOnly header As New Label With {.Dock = DockStyle.Top, .Height = 20, .BorderStyle = BorderStyle.FixedSingle, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.Control}
        Private _focused As TreeListNode, quietLevel, updateLevel, nextId As Integer
        Private _selectImages As Object
        Public ReadOnly Property Columns As New ColumnList(Me)
        Public ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property Appearance As New TreeListAppearances
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsView As New TreeListOptionsView With {.Owner = Me}
        ''' <summary>
        ''' StateImageList and ColumnsImageList are only kept: here nodes show no state image and
        ''' column headers show no image. DevExpress draws each node's StateImageIndex image from
        ''' StateImageList and column images from ColumnsImageList.
        ''' </summary>
        Public Property StateImageList As Object
        Public Property ColumnsImageList As Object
        Public Property MenuManager As Object
        Public Property FixedLineWidth As Integer
        Public Property HorzScrollStep As Integer
        Public Property MinWidth As Integer
        Public Property TreeLevelWidth As Integer
        ''' <summary>
        ''' KeyFieldName and ParentFieldName are only kept, since this tree has no data source.
        ''' DevExpress uses them to build the node hierarchy from a bound list.
        ''' </summary>
        Public Property KeyFieldName As String
        Public Property ParentFieldName As String
        Public Event FocusedNodeChanged As FocusedNodeChangedEventHandler
        Public Event BeforeFocusNode As BeforeFocusNodeEventHandler
        Public Event BeforeExpand As BeforeExpandEventHandler

        Public Sub New()
            Nodes = New TreeListNodes(Me, Nothing, View.Nodes)
            Controls.Add(View)
            Controls.Add(header)
            AddHandler View.BeforeSelect, Sub(s, e)
                                              If quietLevel > 0 Then Return
                                              Dim a As New BeforeFocusNodeEventArgs(_focused, TryCast(e.Node?.Tag, TreeListNode))
                                              RaiseEvent BeforeFocusNode(Me, a)
                                              e.Cancel = Not a.CanFocus
                                          End Sub
            AddHandler View.AfterSelect, Sub(s, e)
                                             If quietLevel > 0 Then Return
                                             Dim old = _focused
                                             _focused = TryCast(e.Node?.Tag, TreeListNode)
                                             If old IsNot _focused Then RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, _focused))
                                         End Sub
            AddHandler View.BeforeExpand, Sub(s, e)
                                              If quietLevel > 0 Then Return
                                              Dim a As New BeforeExpandEventArgs(TryCast(e.Node?.Tag, TreeListNode))
                                              RaiseEvent BeforeExpand(Me, a)
                                              e.Cancel = Not a.CanExpand
                                          End Sub
            AddHandler View.NodeMouseDoubleClick, Sub(s, e) OnDoubleClick(EventArgs.Empty)
            AddHandler View.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler View.MouseUp, Sub(s, e) OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + View.Left, e.Y + View.Top, e.Delta))
        End Sub

        Public Property SelectImageList As Object
            Get
                Return _selectImages
            End Get
            Set(value As Object)
                _selectImages = value
                View.ImageList = If(TryCast(value, ImageList), TryCast(value, Global.DevExpress.Utils.ImageCollection)?.ImageList)
            End Set
        End Property

        ''' <summary>Runs a change of the TreeView without raising the tree's events.</summary>
        Friend Sub Quiet(a As Action)
            quietLevel += 1
            Try
                a()
            Finally
                quietLevel -= 1
            End Try
        End Sub

        ''' <summary>Adds a node with these values (one per column) under parent, Nothing for the top.</summary>
        Public Function AppendNode(nodeData As Object, parentNode As TreeListNode, Optional tag As Object = Nothing) As TreeListNode
            Dim values = If(TryCast(nodeData, Object()), If(nodeData Is Nothing, New Object() {}, New Object() {nodeData}))
            Dim n As New TreeListNode(Me, parentNode, values, nextId) With {.Tag = tag}
            nextId += 1
            n.Item.Text = DisplayText(n)
            If parentNode Is Nothing Then Nodes.Add(n) Else parentNode.Nodes.Add(n)
            ' As a new tree gets its first node, that node takes the focus.
            If _focused Is Nothing AndAlso parentNode Is Nothing AndAlso Nodes.Count = 1 Then FocusedNode = n
            Return n
        End Function

        ''' <summary>Adds a node under the node with this id (the top when there is none).</summary>
        Public Function AppendNode(nodeData As Object, parentNodeId As Integer, tag As Object) As TreeListNode
            Return AppendNode(nodeData, FindNodeByID(parentNodeId), tag)
        End Function

        Public Function FindNodeByID(id As Integer) As TreeListNode
            Dim stack As New Stack(Of TreeListNode)(Nodes)
            While stack.Count > 0
                Dim n = stack.Pop()
                If n.Id = id Then Return n
                For Each c In n.Nodes
                    stack.Push(c)
                Next
            End While
            Return Nothing
        End Function

        Private Function ShownColumn() As Integer
            Dim c = Columns.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex).FirstOrDefault()
            Return If(c Is Nothing, 0, Columns.IndexOf(c))
        End Function
        Private Function DisplayText(n As TreeListNode) As String
            Return If(n.GetValue(ShownColumn()), "").ToString()
        End Function

        ''' <summary>Shows the caption line and node texts for the current columns.</summary>
        Friend Sub Refill()
            Dim c = If(ShownColumn() < Columns.Count, Columns(ShownColumn()), Nothing)
            header.Text = If(c?.Caption, "")
            header.Visible = OptionsView.ShowColumns AndAlso c IsNot Nothing
            Dim stack As New Stack(Of TreeListNode)(Nodes)
            While stack.Count > 0
                Dim n = stack.Pop()
                n.Item.Text = DisplayText(n)
                For Each x In n.Nodes
                    stack.Push(x)
                Next
            End While
        End Sub

        ''' <summary>The focused node; setting it raises BeforeFocusNode (which may refuse) and FocusedNodeChanged.</summary>
        Public Property FocusedNode As TreeListNode
            Get
                Return _focused
            End Get
            Set(value As TreeListNode)
                If value IsNot Nothing AndAlso Not (value.Attached AndAlso value.Tree Is Me) Then value = Nothing
                If value Is _focused Then Return
                Dim a As New BeforeFocusNodeEventArgs(_focused, value)
                RaiseEvent BeforeFocusNode(Me, a)
                If Not a.CanFocus Then Return
                SetFocus(value)
            End Set
        End Property
        Private Sub SetFocus(value As TreeListNode)
            Dim old = _focused
            _focused = value
            Quiet(Sub() View.SelectedNode = value?.Item)
            If old IsNot value Then RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, value))
        End Sub
        ''' <summary>After nodes are removed: a focused node that went with them loses the focus.</summary>
        Friend Sub CheckFocus()
            If _focused IsNot Nothing AndAlso Not _focused.Attached Then SetFocus(Nothing)
        End Sub

        Public Function CalcHitInfo(pt As Point) As TreeListHitInfo
            Dim tn = View.GetNodeAt(View.PointToClient(PointToScreen(pt)))
            Return New TreeListHitInfo(TryCast(tn?.Tag, TreeListNode))
        End Function

        Public Sub ExpandAll()
            Quiet(Sub() View.ExpandAll())
        End Sub
        Public Sub BeginUpdate()
            updateLevel += 1
            If updateLevel = 1 Then View.BeginUpdate()
        End Sub
        Public Sub EndUpdate()
            If updateLevel = 0 Then Return
            updateLevel -= 1
            If updateLevel = 0 Then View.EndUpdate()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Refill()
        End Sub
    End Class

    Public Class ColumnList
        Inherits List(Of TreeListColumn)
        Private ReadOnly owner As TreeList
        Friend Sub New(owner As TreeList)
            Me.owner = owner
        End Sub
        ''' <summary>
        ''' Only AddRange calls Refill. A column added with Add or Insert, or a later change to a
        ''' column's Caption, Visible or VisibleIndex, leaves the caption line and node texts as
        ''' they were until EndInit, a ShowColumns change or another AddRange. DevExpress redraws
        ''' the tree when its columns change.
        ''' </summary>
        Public Shadows Sub AddRange(columns As IEnumerable(Of TreeListColumn))
            MyBase.AddRange(columns)
            owner.Refill()
        End Sub
    End Class
End Namespace
