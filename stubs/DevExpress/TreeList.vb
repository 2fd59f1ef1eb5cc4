' Stand-in for the DevExpress WinForms suite (XtraTreeList), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowMoveToCustomizationForm As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class TreeListColumn
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 100
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
    End Class

    Public Class TreeListColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeListColumn)

        Default Public Overloads ReadOnly Property Item(fieldName As String) As TreeListColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub AddRange(columns() As TreeListColumn)
            For Each c In columns
                Add(c)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    ''' <summary>A node: its column values, Tag and child Nodes; it shows the value of the first visible column.</summary>
    Public Class TreeListNode
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Node As New TreeNode()
        Public ReadOnly Property Id As Integer
        Public ReadOnly Property TreeList As TreeList
        Public ReadOnly Property ParentNode As TreeListNode
        Public ReadOnly Property Nodes As TreeListNodes
        Public Property Tag As Object

        Friend Sub New(tree As TreeList, parent As TreeListNode, id As Integer)
            TreeList = tree : ParentNode = parent : Me.Id = id
            Nodes = New TreeListNodes(tree, Node.Nodes)
            Node.Tag = Me
        End Sub

        Private Function Key(column As Object) As String
            If TypeOf column Is TreeListColumn Then Return CType(column, TreeListColumn).FieldName
            If TypeOf column Is Integer AndAlso CInt(column) >= 0 AndAlso CInt(column) < TreeList.Columns.Count Then Return TreeList.Columns(CInt(column)).FieldName
            Return Convert.ToString(column)
        End Function

        Public Sub SetValue(column As Object, value As Object)
            _values(Key(column)) = value
            Node.Text = GetDisplayText(TreeList.DisplayField())
            TreeList.ScheduleStyles()
        End Sub

        Public Function GetValue(column As Object) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(Key(column), v)
            Return v
        End Function

        Public Function GetDisplayText(column As Object) As String
            Dim v = GetValue(column)
            Return If(v Is Nothing OrElse TypeOf v Is DBNull, "", Convert.ToString(v))
        End Function

        Public ReadOnly Property Level As Integer
            Get
                Return Node.Level
            End Get
        End Property



        ''' <summary>Setting it makes this the focused (and only selected) node.</summary>
        Public Property Selected As Boolean
            Get
                Return TreeList.FocusedNode Is Me
            End Get
            Set(value As Boolean)
                If value Then TreeList.FocusedNode = Me
            End Set
        End Property
    End Class

    Public Class TreeListNodes
        Implements IEnumerable
        Private ReadOnly _tree As TreeList
        Private ReadOnly _nodes As TreeNodeCollection

        Friend Sub New(tree As TreeList, nodes As TreeNodeCollection)
            _tree = tree : _nodes = nodes
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _nodes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return CType(_nodes(index).Tag, TreeListNode)
            End Get
        End Property

        Friend Sub Add(node As TreeListNode)
            _nodes.Add(node.Node)
        End Sub

        Public Sub Clear()
            _nodes.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _nodes.Cast(Of TreeNode)().Select(Function(n) CType(n.Tag, TreeListNode)).ToList().GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList

    Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
    End Class

    Public Class TreeListMultiSelection
        Private ReadOnly _nodes As New List(Of TreeListNode)

        Friend Sub New(node As TreeListNode)
            If node IsNot Nothing Then _nodes.Add(node)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _nodes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return _nodes(index)
            End Get
        End Property
    End Class

    Public Class GetCustomNodeCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property Appearance As AppearanceObject
        Public Sub New(node As TreeListNode, column As TreeListColumn, appearance As AppearanceObject)
            Me.Node = node : Me.Column = column : Me.Appearance = appearance
        End Sub
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Property Node As TreeListNode
        Public Property Column As TreeListColumn
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' A tree of TreeListNodes on a TreeView. Clicking a node focuses it and raises Click; NodeCellStyle is
    ''' raised for every node after changes, and the font and colours it sets are given to the node.
    ''' </summary>
    Public Class TreeList
        Inherits UserControl
        Implements ISupportInitialize
        Private ReadOnly _tree As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Private _nextId As Integer, _stylePending As Boolean
        Public ReadOnly Property Columns As New TreeListColumnCollection
        Public ReadOnly Property Nodes As TreeListNodes
        ''' <summary>
        ''' OptionsBehavior.Editable is kept but read nowhere here, unlike DevExpress, where it
        ''' turns in-place editing on or off.
        ''' </summary>
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public Event NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs)
        ''' <summary>
        ''' DevExpress raises this while the user edits a cell; this stub never raises it, and its
        ''' TreeView allows no cell editing.
        ''' </summary>
        Public Event CellValueChanging(sender As Object, e As CellValueChangedEventArgs)

        Public Sub New()
            Nodes = New TreeListNodes(Me, _tree.Nodes)
            Controls.Add(_tree)
            AddHandler _tree.NodeMouseClick, Sub(s, e)
                                                 _tree.SelectedNode = e.Node
                                                 OnClick(EventArgs.Empty)
                                             End Sub
            AddHandler _tree.Paint, Sub(s, e) OnPaint(e)
            AddHandler HandleCreated, Sub() ScheduleStyles()
        End Sub

        Friend Function DisplayField() As String
            Dim c = Columns.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex).FirstOrDefault()
            If c Is Nothing AndAlso Columns.Count > 0 Then c = Columns(0)
            Return If(c Is Nothing, "", c.FieldName)
        End Function

        Public Function AppendNode(nodeData As Object, parentNodeId As Integer) As TreeListNode
            Return AppendNode(nodeData, FindNodeByID(parentNodeId))
        End Function

        ''' <summary>Adds a node under parentNode (Nothing = a root node); an Object() gives the column values.</summary>
        Public Function AppendNode(nodeData As Object, parentNode As TreeListNode) As TreeListNode
            Dim n As New TreeListNode(Me, parentNode, _nextId)
            _nextId += 1
            If parentNode Is Nothing Then Nodes.Add(n) Else parentNode.Nodes.Add(n)
            Dim values = TryCast(nodeData, Object())
            If values IsNot Nothing Then
                For i As Integer = 0 To Math.Min(values.Length, Columns.Count) - 1
                    n.SetValue(i, values(i))
                Next
            End If
            ScheduleStyles()
            Return n
        End Function

        Private Function AllNodes(list As TreeListNodes) As IEnumerable(Of TreeListNode)
            Dim result As New List(Of TreeListNode)
            For Each n As TreeListNode In list
                result.Add(n)
                result.AddRange(AllNodes(n.Nodes))
            Next
            Return result
        End Function

        Public Function FindNodeByID(id As Integer) As TreeListNode
            Return AllNodes(Nodes).FirstOrDefault(Function(n) n.Id = id)
        End Function


        Public Property FocusedNode As TreeListNode
            Get
                Return If(_tree.SelectedNode Is Nothing, Nothing, CType(_tree.SelectedNode.Tag, TreeListNode))
            End Get
            Set(value As TreeListNode)
                _tree.SelectedNode = If(value Is Nothing, Nothing, value.Node)
            End Set
        End Property

        Public ReadOnly Property Selection As TreeListMultiSelection
            Get
                ' DevExpress fills Selection with every selected node when multi-select is on;
                ' this stub always holds only the focused node, or none.
                Return New TreeListMultiSelection(FocusedNode)
            End Get
        End Property

        Public Sub ExpandAll()
            _tree.ExpandAll()
        End Sub

        Public Sub CollapseAll()
            _tree.CollapseAll()
        End Sub



        Friend Sub ScheduleStyles()
            If _stylePending OrElse Not IsHandleCreated Then Return
            _stylePending = True
            BeginInvoke(New MethodInvoker(AddressOf ApplyStyles))
        End Sub

        ''' <summary>Raises NodeCellStyle for each node and gives the node the font and colours set there.</summary>
        Private Sub ApplyStyles()
            _stylePending = False
            ' DevExpress raises NodeCellStyle for each visible cell as it paints; this stub raises
            ' it once per node, with only the display column, after a queued update, and copies
            ' only the font and colours back.
            Dim col = Columns.FirstOrDefault(Function(c) c.FieldName = DisplayField())
            For Each n In AllNodes(Nodes)
                Dim a As New AppearanceObject With {.Font = _tree.Font}
                a.Options.UseFont = False
                RaiseEvent NodeCellStyle(Me, New GetCustomNodeCellStyleEventArgs(n, col, a))
                If a.Font IsNot _tree.Font AndAlso Not Object.Equals(n.Node.NodeFont, a.Font) Then
                    n.Node.NodeFont = a.Font
                    n.Node.Text = n.Node.Text
                End If
                If Not a.ForeColor.IsEmpty Then n.Node.ForeColor = a.ForeColor
                If Not a.BackColor.IsEmpty Then n.Node.BackColor = a.BackColor
            Next
        End Sub

        ''' <summary>
        ''' Empty here; in DevExpress BeginInit and EndInit bracket designer setup and hold back
        ''' updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
