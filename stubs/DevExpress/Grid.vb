' Stand-in for the DevExpress WinForms suite (XtraGrid: grid control, grid view, columns), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

    ''' <summary>
    ''' The grid: a DataGridView (with the group band and find box above, a new-row line and a summary footer below) that its MainView
    ''' (a GridView) drives over a DataView of DataSource.
    ''' </summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        Friend ReadOnly Dgv As New DataGridView()
        Friend ReadOnly FindPanel As New Panel With {.Dock = DockStyle.Top, .Height = 28, .Visible = False}
        Friend ReadOnly FindBox As New TextBox With {.Left = 40, .Top = 4, .Width = 220}
        Friend ReadOnly Footer As New Panel With {.Dock = DockStyle.Bottom, .Height = 22, .Visible = False, .BackColor = SystemColors.Control}
        Friend ReadOnly GroupPanel As New Panel With {.Dock = DockStyle.Top, .Height = 40, .BackColor = SystemColors.ControlDark}
        Friend ReadOnly NewRowLink As New LinkLabel With {.Dock = DockStyle.Bottom, .Height = 20, .Text = "Click here to add a new row", .Visible = False, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.Window}
        Private _mainView As BaseView, _source As Object
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection

        Public Sub New()
            Dgv.Dock = DockStyle.Fill
            Dgv.AutoGenerateColumns = False
            Dgv.RowHeadersVisible = False
            Dgv.AllowUserToDeleteRows = False
            Dgv.AllowUserToResizeRows = False
            Dgv.AllowUserToAddRows = False
            Dgv.BackgroundColor = SystemColors.Window
            Dim clear As New Button With {.Text = "Clear", .Left = 266, .Top = 3, .Width = 60, .TabStop = False}
            AddHandler clear.Click, Sub() FindBox.Text = ""
            FindPanel.Controls.AddRange(New Control() {New Label With {.Text = "Find", .Left = 6, .Top = 7, .AutoSize = True}, FindBox, clear})
            Controls.Add(Dgv)
            Controls.Add(FindPanel)
            Controls.Add(NewRowLink)
            Controls.Add(Footer)
            Controls.Add(GroupPanel)
            AddHandler Dgv.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.GridControl = Me
                End If
            End Set
        End Property

        Public ReadOnly Property Views As ViewRepositoryCollection
            Get
                Return ViewCollection
            End Get
        End Property

        ''' <summary>A DataTable, DataView or DataSet (its first table). Returned as set.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                Dim gv = TryCast(_mainView, GridView)
                If gv IsNot Nothing Then gv.BindSource()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)

        Public Sub AddRange(views() As BaseView)
            For Each v In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub
    End Class

    Public Class GridColumnSummaryItem
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""

        ''' <summary>The value written with DisplayFormat ("{0:n2}", "Sum={0}" or a plain format like "n2").</summary>
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return If(DisplayFormat = "", Convert.ToString(value), FormatInfo.Format(DisplayFormat, value))
        End Function
    End Class

    Public Class GridGroupSummaryItem
        Inherits GridColumnSummaryItem
        Public Property ShowInGroupColumnFooter As GridColumn

        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, showInColumn As GridColumn, displayFormat As String)
            Me.SummaryType = summaryType : Me.FieldName = fieldName : ShowInGroupColumnFooter = showInColumn : Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridGroupSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridGroupSummaryItem)

        Public Overloads Function Add(summaryType As SummaryItemType, fieldName As String, showInColumn As GridColumn, displayFormat As String) As GridGroupSummaryItem
            Dim item As New GridGroupSummaryItem(summaryType, fieldName, showInColumn, displayFormat)
            Add(item)
            Return item
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None
        Left
        Right
    End Enum

    ''' <summary>
    ''' This stub reads only AllowEdit, ReadOnly and AllowSort. AllowFocus, AllowMove and AllowSize
    ''' are stored with no effect, whereas the vendor's grid uses them to keep the column from being
    ''' focused, dragged or resized.
    ''' </summary>
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowSort As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
    End Class

    ''' <summary>A column of a GridView, bound to the field FieldName. A new column is hidden until made visible.</summary>
    Public Class GridColumn
        Private _fieldName As String = "", _caption As String = "", _width As Integer = 75
        Private _visible As Boolean, _visibleIndex As Integer = -1, _groupIndex As Integer = -1, _sortIndex As Integer = -1
        Private _sortOrder As ColumnSortOrder, _edit As RepositoryItem
        Friend View As GridView
        Friend DgvColumn As DataGridViewColumn
        Public Property Name As String = ""
        Public Property Tag As Object
        ''' <summary>
        ''' SortMode is stored but never read here, so rows always sort by field value and
        ''' CustomColumnSort is never raised. In the vendor's grid, DisplayText sorts by the shown
        ''' text and Custom raises CustomColumnSort.
        ''' </summary>
        Public Property SortMode As ColumnSortMode
        Private _fixed As FixedStyle

        ''' <summary>Left keeps the column at the left edge while the rows scroll sideways.</summary>
        Public Property Fixed As FixedStyle
            Get
                Return _fixed
            End Get
            Set(value As FixedStyle)
                _fixed = value : Refresh(False)
            End Set
        End Property

        ''' <summary>
        ''' ShowButtonMode is stored only in this stub. The vendor's grid uses it to decide when a
        ''' cell's editor buttons are shown.
        ''' </summary>
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property UnboundType As UnboundColumnType
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property SummaryItem As New GridColumnSummaryItem

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "") : Refresh(False)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Refresh(False)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Refresh(False)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return If(View Is Nothing, _visible, View.VisibleOrder.Contains(Me))
            End Get
            Set(value As Boolean)
                _visible = value
                If View IsNot Nothing Then View.SetVisibleIndex(Me, If(value, If(Visible, VisibleIndex, Integer.MaxValue), -1))
            End Set
        End Property

        ''' <summary>Position among the visible columns; setting it moves the column there, -1 hides it.</summary>
        Public Property VisibleIndex As Integer
            Get
                Return If(View Is Nothing, If(_visible, _visibleIndex, -1), View.VisibleOrder.IndexOf(Me))
            End Get
            Set(value As Integer)
                _visibleIndex = value : _visible = value >= 0
                If View IsNot Nothing Then View.SetVisibleIndex(Me, value)
            End Set
        End Property

        Friend ReadOnly Property PendingVisibleIndex As Integer
            Get
                Return If(_visible, If(_visibleIndex < 0, Integer.MaxValue, _visibleIndex), -1)
            End Get
        End Property

        Public Property GroupIndex As Integer
            Get
                Return _groupIndex
            End Get
            Set(value As Integer)
                _groupIndex = value : Refresh(True)
            End Set
        End Property

        Public Property SortIndex As Integer
            Get
                Return _sortIndex
            End Get
            Set(value As Integer)
                _sortIndex = value : Refresh(True)
            End Set
        End Property

        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As ColumnSortOrder)
                _sortOrder = value : Refresh(True)
            End Set
        End Property

        Friend Sub SetSortOrderSilently(value As ColumnSortOrder)
            _sortOrder = value
        End Sub

        ''' <summary>The in-place editor; lookup and combo items become a drop-down list in the cells.</summary>
        Public Property ColumnEdit As RepositoryItem
            Get
                Return _edit
            End Get
            Set(value As RepositoryItem)
                If _edit IsNot Nothing Then RemoveHandler _edit.Changed, AddressOf EditChanged
                _edit = value
                If _edit IsNot Nothing Then AddHandler _edit.Changed, AddressOf EditChanged
                If View IsNot Nothing Then View.RebuildColumns()
            End Set
        End Property

        Private Sub EditChanged(sender As Object, e As EventArgs)
            If View IsNot Nothing Then View.RebuildColumns()
        End Sub

        Private Sub Refresh(sorting As Boolean)
            If View Is Nothing Then Return
            If sorting Then View.ApplySort() Else View.ApplyColumns()
        End Sub

        Public ReadOnly Property VisibleWidth As Integer
            Get
                If Not Visible Then Return 0
                Return If(DgvColumn IsNot Nothing, DgvColumn.Width, _width)
            End Get
        End Property


        Public Function GetCaption() As String
            If _caption <> "" Then Return _caption
            Return Text.RegularExpressions.Regex.Replace(_fieldName, "(?<=[a-z0-9])(?=[A-Z])|(?<=[A-Z])(?=[A-Z][a-z])", " ")
        End Function

        ''' <summary>Sets Width to what the column's header and cells need.</summary>
        Public Sub BestFit()
            If View Is Nothing Then Return
            Dim font = If(DgvColumn IsNot Nothing AndAlso DgvColumn.DataGridView IsNot Nothing, DgvColumn.DataGridView.Font, Control.DefaultFont)
            Dim w = TextRenderer.MeasureText(GetCaption(), font).Width
            For i As Integer = 0 To View.RowCount - 1
                w = Math.Max(w, TextRenderer.MeasureText(TextOf(View.GetRowCellValue(i, _fieldName)), font).Width)
            Next
            Width = w + 16
        End Sub

        ''' <summary>A cell value as the column shows it (lookup text, DisplayFormat).</summary>
        Friend Function TextOf(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If _edit IsNot Nothing Then Return _edit.GetDisplayText(value)
            If DisplayFormat.FormatString <> "" Then Return DisplayFormat.GetDisplayText(value)
            Return Convert.ToString(value)
        End Function
    End Class

    Public Class GridColumnCollection
        Implements IEnumerable
        Private ReadOnly _list As New List(Of GridColumn)
        Private ReadOnly _view As GridView

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridColumn
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return _list.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function


        Public Function IndexOf(column As GridColumn) As Integer
            Return _list.IndexOf(column)
        End Function

        Public Sub Add(column As GridColumn)
            AddCore(column)
            _view.RebuildColumns()
        End Sub


        Public Function AddVisible(fieldName As String) As GridColumn
            Return AddVisible(fieldName, "")
        End Function

        Public Function AddVisible(fieldName As String, caption As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName, .Caption = caption, .Visible = True}
            Add(c)
            Return c
        End Function

        Friend Sub AddCore(column As GridColumn)
            Dim at = column.PendingVisibleIndex
            column.View = _view
            _list.Add(column)
            If at >= 0 Then _view.VisibleOrder.Insert(Math.Min(at, _view.VisibleOrder.Count), column)
        End Sub

        Public Sub Remove(column As GridColumn)
            _list.Remove(column)
            _view.VisibleOrder.Remove(column)
            column.View = Nothing
            _view.RebuildColumns()
        End Sub

        Public Sub Clear()
            ClearCore()
            _view.RebuildColumns()
        End Sub

        Friend Sub ClearCore()
            For Each c In _list
                c.View = Nothing
            Next
            _list.Clear()
            _view.VisibleOrder.Clear()
        End Sub

        Friend Function ToList() As List(Of GridColumn)
            Return New List(Of GridColumn)(_list)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedCell
        ShowForFocusedRow
        ShowOnlyInEditor
    End Enum

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private _grid As GridControl
        Public Property Name As String = ""

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If _grid Is value Then Return
                _grid = value
                If value IsNot Nothing Then OnGridAttached()
            End Set
        End Property

        Protected Overridable Sub OnGridAttached()
        End Sub

        Public Overridable Sub PopulateColumns()
        End Sub

        Public Overridable Sub RefreshData()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
    End Class

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
        Public Sub New(prev As GridColumn, focused As GridColumn)
            PrevFocusedColumn = prev : FocusedColumn = focused
        End Sub
    End Class


    Public Class CustomColumnSortEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Drawing of a group header band: Bounds starts at the first column's left edge.</summary>
    Public Class RowObjectCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property RowHandle As Integer
        Public Property Handled As Boolean
        Public Sub New(graphics As Graphics, bounds As Rectangle, appearance As AppearanceObject, rowHandle As Integer)
            Me.Graphics = graphics : Me.Bounds = bounds : Me.Appearance = appearance : Me.RowHandle = rowHandle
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

    Public Class RowClickEventArgs
        Inherits MouseEventArgs
        Public ReadOnly Property RowHandle As Integer
        Public Property Handled As Boolean
        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Class ViewOptionsBase
        Friend Notify As Action
        Protected Sub Changed()
            If Notify IsNot Nothing Then Notify()
        End Sub
    End Class

    Public Class GridOptionsView
        Inherits ViewOptionsBase
        Private _footer As Boolean, _autoWidth As Boolean = True, _newRow As NewItemRowPosition
        Private _groupPanel As Boolean = True
        ''' <summary>
        ''' ShowAutoFilterRow is stored only, and no filter row appears here. The vendor's grid
        ''' shows a row of filter editors under the column headers.
        ''' </summary>
        Public Property ShowAutoFilterRow As Boolean

        ''' <summary>The band above the column headers (the vendor's group panel; here it only takes its room).</summary>
        Public Property ShowGroupPanel As Boolean
            Get
                Return _groupPanel
            End Get
            Set(value As Boolean)
                _groupPanel = value : Changed()
            End Set
        End Property

        Public Property ShowFooter As Boolean
            Get
                Return _footer
            End Get
            Set(value As Boolean)
                _footer = value : Changed()
            End Set
        End Property

        Public Property ColumnAutoWidth As Boolean
            Get
                Return _autoWidth
            End Get
            Set(value As Boolean)
                _autoWidth = value : Changed()
            End Set
        End Property

        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return _newRow
            End Get
            Set(value As NewItemRowPosition)
                _newRow = value : Changed()
            End Set
        End Property
    End Class

    Public Class GridOptionsBehavior
        Inherits ViewOptionsBase
        Private _editable As Boolean = True, _readOnly As Boolean

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value : Changed()
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : Changed()
            End Set
        End Property
    End Class

    Public Class GridOptionsSelection
        Inherits ViewOptionsBase
        Private _multi As Boolean
        ''' <summary>
        ''' EnableAppearanceFocusedCell is stored only and changes nothing in this stub. The
        ''' vendor's grid uses it to paint the focused cell differently from the rest of the focused
        ''' row.
        ''' </summary>
        Public Property EnableAppearanceFocusedCell As Boolean = True

        Public Property MultiSelect As Boolean
            Get
                Return _multi
            End Get
            Set(value As Boolean)
                _multi = value : Changed()
            End Set
        End Property
    End Class

    Public Class ColumnViewOptionsFind
        Public Property AllowFindPanel As Boolean = True
        Public Property FindFilterColumns As String = "*"
    End Class

    ''' <summary>
    ''' AllowFilter is stored only, and no column filter buttons exist here. The vendor's grid uses
    ''' it to show or hide filtering in the column headers.
    ''' </summary>
    Public Class GridOptionsCustomization
        Public Property AllowFilter As Boolean = True
    End Class

    ''' <summary>
    ''' These filter options are stored only, and this stub has no filter editor or recent-filter
    ''' lists for them to switch on or off.
    ''' </summary>
    Public Class ColumnViewOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property AllowMRUFilterList As Boolean = True
        Public Property AllowColumnMRUFilterList As Boolean = True
    End Class

    ''' <summary>
    ''' The grid view: rows are the rows of a DataView over the GridControl's DataSource, in display order
    ''' (row handle = position); group rows have negative handles. Grouped columns sort first and each group
    ''' gets a header band above its first row.
    ''' </summary>
    Public Class GridView
        Inherits BaseView
        Private Const GroupBand As Integer = 22
        Private _dgv As DataGridView
        Private _view As DataView
        Private _baseFilter As String = ""
        Private _focused As Integer = 0
        Private _prevRow As Integer = GridControl.InvalidRowHandle
        Private _prevCol As GridColumn
        Private _busy As Boolean, _hadGroups As Boolean, _sizing As Boolean
        Private _inplace As XtraEditors.BaseEdit, _pendingRow As DataRow
        Private ReadOnly _groups As New List(Of GroupInfo)
        Friend ReadOnly VisibleOrder As New List(Of GridColumn)
        Friend OwnerItem As RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property GroupSummary As New GridGroupSummaryItemCollection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsFilter As New ColumnViewOptionsFilter
        ''' <summary>
        ''' FocusRectStyle is stored only in this stub. The vendor's grid draws its focus rectangle
        ''' around the cell or the row according to this value.
        ''' </summary>
        Public Property FocusRectStyle As DrawFocusRectStyle

        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs)
        Public Event RowClick(sender As Object, e As RowClickEventArgs)
        Public Event DoubleClick As EventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event CustomColumnSort(sender As Object, e As CustomColumnSortEventArgs)
        Public Event CustomDrawGroupRow(sender As Object, e As RowObjectCustomDrawEventArgs)

        Private Class GroupInfo
            Public Level As Integer, Column As GridColumn, Value As Object, FirstRow As Integer, LastRow As Integer
        End Class

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            OptionsView.Notify = AddressOf ApplyOptions
            OptionsBehavior.Notify = AddressOf ApplyOptions
            OptionsSelection.Notify = AddressOf ApplyOptions
        End Sub

        Protected Overrides Sub OnGridAttached()
            _dgv = GridControl.Dgv
            If GridControl.MainView Is Nothing Then GridControl.MainView = Me
            AddHandler _dgv.CellValueChanged, AddressOf DgvCellValueChanged
            AddHandler _dgv.CurrentCellDirtyStateChanged, AddressOf DgvDirtyStateChanged
            AddHandler _dgv.CurrentCellChanged, AddressOf DgvCurrentCellChanged
            AddHandler _dgv.CellMouseClick, Sub(s, e) If e.RowIndex >= 0 AndAlso Not _dgv.Rows(e.RowIndex).IsNewRow Then RaiseEvent RowClick(Me, New RowClickEventArgs(e, e.RowIndex))
            AddHandler _dgv.DoubleClick, Sub(s, e) RaiseEvent DoubleClick(Me, e)
            AddHandler _dgv.KeyUp, Sub(s, e) RaiseEvent KeyUp(Me, e)
            AddHandler _dgv.DataError, Sub(s, e) e.ThrowException = False
            AddHandler _dgv.CellBeginEdit, AddressOf DgvCellBeginEdit
            AddHandler _dgv.CellClick, Sub(s, e) If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso Not _dgv.ReadOnly Then _dgv.BeginEdit(True)
            AddHandler _dgv.Resize, Sub() FitColumns()
            AddHandler _dgv.CellFormatting, AddressOf DgvCellFormatting
            AddHandler _dgv.ColumnHeaderMouseClick, AddressOf DgvHeaderClick
            AddHandler _dgv.DataBindingComplete, Sub() ApplyGroupLayout()
            AddHandler _dgv.RowPostPaint, AddressOf DgvRowPostPaint
            AddHandler _dgv.Scroll, Sub()
                                        HideInplaceEditor()
                                        GridControl.Footer.Invalidate()
                                    End Sub
            AddHandler _dgv.ColumnWidthChanged, Sub()
                                                    HideInplaceEditor()
                                                    GridControl.Footer.Invalidate()
                                                    ' A border the user dragged: each visible column keeps the width it shows.
                                                    If _sizing Then Return
                                                    For Each shown In VisibleOrder.Where(Function(c) c.DgvColumn IsNot Nothing).ToDictionary(Function(c) c, Function(c) c.DgvColumn.Width)
                                                        shown.Key.Width = shown.Value
                                                    Next
                                                End Sub
            AddHandler GridControl.Footer.Paint, AddressOf FooterPaint
            AddHandler GridControl.FindBox.TextChanged, Sub() ApplyFind()
            AddHandler GridControl.NewRowLink.LinkClicked, Sub() AddNewRow()
            AddHandler _dgv.Leave, Sub()
                                       PostEditor()
                                       DropPendingRow()
                                   End Sub
            ApplyOptions()
            BindSource()
        End Sub

        ' ---------------------------------------------------------------- binding and columns

        Private Shared Function TableOf(source As Object) As DataTable
            If TypeOf source Is DataTable Then Return CType(source, DataTable)
            If TypeOf source Is DataView Then Return CType(source, DataView).Table
            If TypeOf source Is DataSet AndAlso CType(source, DataSet).Tables.Count > 0 Then Return CType(source, DataSet).Tables(0)
            Return Nothing
        End Function

        Friend Sub BindSource()
            If _dgv Is Nothing Then Return
            If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf ViewListChanged
            Dim src = GridControl.DataSource
            Dim table = TableOf(src)
            _view = Nothing
            _baseFilter = ""
            If table IsNot Nothing Then
                Dim dv = TryCast(src, DataView)
                _view = If(dv Is Nothing, New DataView(table), New DataView(table, dv.RowFilter, dv.Sort, dv.RowStateFilter))
                _baseFilter = _view.RowFilter
                AddHandler _view.ListChanged, AddressOf ViewListChanged
                If Columns.Count = 0 Then AddColumnsFrom(table)
            End If
            _busy = True
            Try
                _dgv.DataSource = Nothing
                RebuildColumns()
                If _view IsNot Nothing Then
                    _dgv.DataSource = _view
                ElseIf TypeOf src Is IList OrElse TypeOf src Is IListSource Then
                    _dgv.DataSource = src
                End If
                ApplyGroupLayout()
            Finally
                _busy = False
            End Try
            _focused = 0
            ApplyFind()
            ApplySort()
        End Sub

        Private Sub ViewListChanged(sender As Object, e As ListChangedEventArgs)
            If GridControl IsNot Nothing Then GridControl.Footer.Invalidate()
            If _groups.Count > 0 AndAlso e.ListChangedType <> ListChangedType.ItemChanged Then
                If _dgv.IsHandleCreated Then _dgv.BeginInvoke(New MethodInvoker(AddressOf RebuildGroups)) Else RebuildGroups()
            End If
        End Sub

        Private Sub AddColumnsFrom(table As DataTable)
            For Each dc As DataColumn In table.Columns
                Columns.AddCore(New GridColumn With {.FieldName = dc.ColumnName, .Name = "col" & dc.ColumnName, .Visible = True})
            Next
        End Sub

        ''' <summary>Rebuilds all columns from the data source: one visible column per field, in field order.</summary>
        Public Overrides Sub PopulateColumns()
            PopulateColumns(If(GridControl IsNot Nothing, GridControl.DataSource, If(OwnerItem IsNot Nothing, OwnerItem.DataSource, Nothing)))
        End Sub

        Public Overloads Sub PopulateColumns(dataSource As Object)
            Columns.ClearCore()
            Dim table = TableOf(dataSource)
            If table IsNot Nothing Then AddColumnsFrom(table)
            RebuildColumns()
            ApplySort()
        End Sub

        Friend Sub SetVisibleIndex(column As GridColumn, index As Integer)
            VisibleOrder.Remove(column)
            If index >= 0 Then VisibleOrder.Insert(Math.Min(index, VisibleOrder.Count), column)
            ApplyColumns()
        End Sub

        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return New List(Of GridColumn)(VisibleOrder)
            End Get
        End Property

        Friend Sub RebuildColumns()
            If _dgv Is Nothing Then Return
            Dim wasBusy = _busy
            _busy = True
            HideInplaceEditor()
            Try
                Dim row = If(_dgv.CurrentCell IsNot Nothing, _dgv.CurrentCell.RowIndex, -1)
                Dim source = _dgv.DataSource
                _dgv.DataSource = Nothing
                _dgv.Columns.Clear()
                For Each c In Columns.ToList()
                    c.DgvColumn = MakeDgvColumn(c)
                    _dgv.Columns.Add(c.DgvColumn)
                Next
                ApplyColumns()
                _dgv.DataSource = source
                If row >= 0 Then FocusedRowHandle = row
            Finally
                _busy = wasBusy
            End Try
        End Sub

        Private Function FieldType(field As String) As Type
            If _view IsNot Nothing AndAlso _view.Table.Columns.Contains(field) Then Return _view.Table.Columns(field).DataType
            Return GetType(Object)
        End Function

        Private Function MakeDgvColumn(c As GridColumn) As DataGridViewColumn
            Dim dc As DataGridViewColumn
            If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit OrElse (c.ColumnEdit Is Nothing AndAlso FieldType(c.FieldName) Is GetType(Boolean)) Then
                dc = New DataGridViewCheckBoxColumn()
            Else
                dc = New DataGridViewTextBoxColumn()
            End If
            dc.DataPropertyName = c.FieldName
            dc.Name = c.FieldName
            dc.Tag = c
            dc.SortMode = DataGridViewColumnSortMode.Programmatic
            Return dc
        End Function

        Friend Sub ApplyColumns()
            If _dgv Is Nothing Then Return
            Dim auto = OptionsView.ColumnAutoWidth
            For Each c In Columns.ToList()
                Dim dc = c.DgvColumn
                If dc Is Nothing OrElse dc.DataGridView Is Nothing Then Continue For
                dc.DataPropertyName = c.FieldName
                dc.HeaderText = c.GetCaption()
                dc.Visible = VisibleOrder.Contains(c)
                dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                If Not auto Then _sizing = True : dc.Width = Math.Max(5, c.Width) : _sizing = False
            Next
            If auto Then FitColumns()
            If _dgv.CurrentCell IsNot Nothing AndAlso Not _dgv.Columns(_dgv.CurrentCell.ColumnIndex).Visible Then
                Dim first = _dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
                Try
                    _dgv.CurrentCell = If(first Is Nothing, Nothing, _dgv.Rows(_dgv.CurrentCell.RowIndex).Cells(first.Index))
                Catch ex As InvalidOperationException
                End Try
            End If
            Dim i = 0
            Dim order = VisibleOrder.OrderBy(Function(x) If(x.Fixed = FixedStyle.Left, 0, 1)).Concat(Columns.ToList().Where(Function(x) Not VisibleOrder.Contains(x))).ToList()
            For Each c In order
                If c.DgvColumn IsNot Nothing AndAlso c.DgvColumn.DataGridView IsNot Nothing Then c.DgvColumn.DisplayIndex = i : i += 1
            Next
            For Each c In order
                ' Only Left freezes a column here, so a column fixed to the Right scrolls like any
                ' other. The vendor's grid anchors such a column at the right edge.
                If c.DgvColumn IsNot Nothing AndAlso c.DgvColumn.DataGridView IsNot Nothing Then c.DgvColumn.Frozen = c.Fixed = FixedStyle.Left AndAlso c.Visible
            Next
            GridControl.Footer.Invalidate()
        End Sub

        ''' <summary>ColumnAutoWidth: the visible columns share the grid's width in proportion to their Width.</summary>
        Private Sub FitColumns()
            If _dgv Is Nothing OrElse Not OptionsView.ColumnAutoWidth Then Return
            Dim cols = VisibleOrder.Where(Function(c) c.DgvColumn IsNot Nothing AndAlso c.DgvColumn.DataGridView IsNot Nothing).ToList()
            Dim total = cols.Sum(Function(c) Math.Max(1, c.Width))
            Dim bar = If(_dgv.Controls.OfType(Of VScrollBar)().Any(Function(v) v.Visible), SystemInformation.VerticalScrollBarWidth, 0)
            Dim avail = _dgv.ClientSize.Width - bar - 3
            If total = 0 OrElse avail <= 0 Then Return
            For Each c In cols
                _sizing = True : c.DgvColumn.Width = Math.Max(10, CInt(avail * Math.Max(1, c.Width) / total)) : _sizing = False
            Next
        End Sub

        Private Sub ApplyOptions()
            If _dgv Is Nothing Then Return
            Dim editable = OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            _dgv.ReadOnly = Not editable
            ' Top and Bottom both show the same link docked below the rows in this stub. The
            ' vendor's grid puts an editable new-item row at the top or bottom of the rows
            ' instead.
            GridControl.NewRowLink.Visible = editable AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None
            _dgv.SelectionMode = If(editable, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            _dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            _dgv.MultiSelect = OptionsSelection.MultiSelect
            GridControl.Footer.Visible = OptionsView.ShowFooter
            GridControl.GroupPanel.Visible = OptionsView.ShowGroupPanel
            ApplyColumns()
        End Sub

        ' ---------------------------------------------------------------- sorting, grouping, finding

        Private Shared Function Bracket(field As String) As String
            Return "[" & field.Replace("\", "\\").Replace("]", "\]") & "]"
        End Function

        Private Function GroupedColumns() As List(Of GridColumn)
            Return Columns.ToList().Where(Function(c) c.GroupIndex >= 0 AndAlso _view IsNot Nothing AndAlso _view.Table.Columns.Contains(c.FieldName)).OrderBy(Function(c) c.GroupIndex).ToList()
        End Function

        ''' <summary>Sorts by the grouped columns (in GroupIndex order), then by the sorted ones.</summary>
        Friend Sub ApplySort()
            If _view IsNot Nothing Then
                Dim keys As New List(Of String)
                For Each c In GroupedColumns()
                    keys.Add(Bracket(c.FieldName) & If(c.SortOrder = ColumnSortOrder.Descending, " DESC", " ASC"))
                Next
                For Each c In Columns.ToList().Where(Function(x) x.GroupIndex < 0 AndAlso x.SortOrder <> ColumnSortOrder.None AndAlso _view.Table.Columns.Contains(x.FieldName)).OrderBy(Function(x) If(x.SortIndex < 0, Integer.MaxValue, x.SortIndex))
                    keys.Add(Bracket(c.FieldName) & If(c.SortOrder = ColumnSortOrder.Descending, " DESC", " ASC"))
                Next
                Dim s = String.Join(", ", keys)
                If _view.Sort <> s Then _view.Sort = s
            End If
            If _dgv IsNot Nothing Then
                For Each c In Columns.ToList()
                    If c.DgvColumn IsNot Nothing Then c.DgvColumn.HeaderCell.SortGlyphDirection = If(c.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, If(c.SortOrder = ColumnSortOrder.Descending, SortOrder.Descending, SortOrder.None))
                Next
            End If
            RebuildGroups()
        End Sub

        Private Sub DgvHeaderClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            Dim c = TryCast(_dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing OrElse Not c.OptionsColumn.AllowSort OrElse e.Button <> MouseButtons.Left Then Return
            Dim nextOrder = If(c.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            For Each o In Columns.ToList()
                If o.GroupIndex < 0 Then o.SetSortOrderSilently(ColumnSortOrder.None)
            Next
            c.SetSortOrderSilently(nextOrder)
            ApplySort()
        End Sub



        Private Sub RebuildGroups()
            _groups.Clear()
            Dim gcols = GroupedColumns()
            If gcols.Count > 0 Then
                Dim open(gcols.Count - 1) As GroupInfo
                For i As Integer = 0 To _view.Count - 1
                    Dim changed As Boolean = False
                    For level As Integer = 0 To gcols.Count - 1
                        Dim v = _view(i)(gcols(level).FieldName)
                        If Not changed AndAlso (open(level) Is Nothing OrElse Not Object.Equals(open(level).Value, v)) Then changed = True
                        If changed Then
                            If open(level) IsNot Nothing Then open(level).LastRow = i - 1
                            open(level) = New GroupInfo With {.Level = level, .Column = gcols(level), .Value = v, .FirstRow = i, .LastRow = _view.Count - 1}
                            _groups.Add(open(level))
                        End If
                    Next
                Next
            End If
            ApplyGroupLayout()
        End Sub

        ''' <summary>Makes room above the first row of each group for its header band(s).</summary>
        Private Sub ApplyGroupLayout()
            If _dgv Is Nothing OrElse (_groups.Count = 0 AndAlso Not _hadGroups) Then Return
            _hadGroups = _groups.Count > 0
            Dim baseHeight = _dgv.RowTemplate.Height
            Dim starts = _groups.GroupBy(Function(g) g.FirstRow).ToDictionary(Function(x) x.Key, Function(x) x.Count())
            For i As Integer = 0 To _dgv.Rows.Count - 1
                Dim row = _dgv.Rows(i)
                If row.IsNewRow Then Continue For
                Dim n As Integer = 0
                starts.TryGetValue(i, n)
                If row.Height <> baseHeight + n * GroupBand Then
                    row.Height = baseHeight + n * GroupBand
                    row.DefaultCellStyle.Alignment = If(n > 0, DataGridViewContentAlignment.BottomLeft, DataGridViewContentAlignment.NotSet)
                End If
            Next
            _dgv.Invalidate()
        End Sub

        Private Sub DgvRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            If _groups.Count = 0 Then Return
            Dim k = 0
            For gi As Integer = 0 To _groups.Count - 1
                Dim g = _groups(gi)
                If g.FirstRow <> e.RowIndex Then Continue For
                Dim x = e.RowBounds.X + If(_dgv.RowHeadersVisible, _dgv.RowHeadersWidth, 0) - _dgv.HorizontalScrollingOffset
                Dim w = Math.Max(VisibleOrder.Sum(Function(c) c.VisibleWidth), e.RowBounds.Width)
                Dim a As New AppearanceObject With {.BackColor = Color.FromArgb(232, 236, 242), .ForeColor = SystemColors.ControlText, .Font = _dgv.Font}
                Dim args As New RowObjectCustomDrawEventArgs(e.Graphics, New Rectangle(x, e.RowBounds.Y + k * GroupBand, w, GroupBand), a, -(gi + 1))
                RaiseEvent CustomDrawGroupRow(Me, args)
                If Not args.Handled Then
                    Using b As New SolidBrush(a.BackColor)
                        e.Graphics.FillRectangle(b, args.Bounds)
                    End Using
                    Dim text = "- " & GetGroupRowDisplayText(args.RowHandle)
                    Dim sums = GetGroupSummaryValues(args.RowHandle)
                    If sums.Count > 0 Then text &= " (" & String.Join(", ", GroupSummary.Where(Function(s) sums.ContainsKey(s)).Select(Function(s) s.GetDisplayText(sums(s)))) & ")"
                    Dim r = args.Bounds
                    r.X += 4 + g.Level * 14
                    TextRenderer.DrawText(e.Graphics, text, a.Font, r, a.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                End If
                k += 1
            Next
        End Sub

        Private Function GroupOf(rowHandle As Integer) As GroupInfo
            Dim i = -rowHandle - 1
            Return If(rowHandle < 0 AndAlso i >= 0 AndAlso i < _groups.Count, _groups(i), Nothing)
        End Function

        Public Function GetGroupRowDisplayText(rowHandle As Integer) As String
            Dim g = GroupOf(rowHandle)
            Return If(g Is Nothing, "", g.Column.GetCaption() & ": " & g.Column.TextOf(g.Value))
        End Function



        ''' <summary>The value of each GroupSummary item over the group's rows, keyed by the item.</summary>
        Public Function GetGroupSummaryValues(rowHandle As Integer) As Hashtable
            Dim result As New Hashtable()
            Dim g = GroupOf(rowHandle)
            If g Is Nothing Then Return result
            For Each s In GroupSummary
                If s.SummaryType <> SummaryItemType.None Then result(s) = Summarize(s.SummaryType, s.FieldName, g.FirstRow, g.LastRow)
            Next
            Return result
        End Function

        Private Function Summarize(type As SummaryItemType, field As String, first As Integer, last As Integer) As Object
            If type = SummaryItemType.Count Then Return Math.Max(0, last - first + 1)
            Dim sum As Decimal = 0, n As Integer = 0, best As Object = Nothing
            For i As Integer = first To last
                Dim v = GetRowCellValue(i, field)
                If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                If type = SummaryItemType.Min OrElse type = SummaryItemType.Max Then
                    Dim cmp = If(best Is Nothing, 0, Comparer.Default.Compare(v, best))
                    If best Is Nothing OrElse (type = SummaryItemType.Min AndAlso cmp < 0) OrElse (type = SummaryItemType.Max AndAlso cmp > 0) Then best = v
                Else
                    Dim d As Decimal
                    If Decimal.TryParse(Convert.ToString(v), d) Then sum += d : n += 1
                End If
            Next
            Select Case type
                Case SummaryItemType.Min, SummaryItemType.Max : Return best
                Case SummaryItemType.Average : Return If(n = 0, CObj(Nothing), sum / n)
                Case SummaryItemType.Sum : Return sum
                Case Else : Return Nothing
            End Select
        End Function

        Private Sub FooterPaint(sender As Object, e As PaintEventArgs)
            For Each c In VisibleOrder
                If c.SummaryItem.SummaryType = SummaryItemType.None OrElse c.DgvColumn Is Nothing Then Continue For
                Dim v = Summarize(c.SummaryItem.SummaryType, If(c.SummaryItem.FieldName <> "", c.SummaryItem.FieldName, c.FieldName), 0, RowCount - 1)
                Dim r = _dgv.GetColumnDisplayRectangle(c.DgvColumn.Index, False)
                If r.Width > 0 Then TextRenderer.DrawText(e.Graphics, c.SummaryItem.GetDisplayText(v), _dgv.Font, New Rectangle(r.X, 0, r.Width - 4, GridControl.Footer.Height), SystemColors.ControlText, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        ''' <summary>Shows the find box above the rows; its text filters the rows on the visible (or FindFilterColumns) fields.</summary>
        Public Sub ShowFindPanel()
            If GridControl Is Nothing OrElse Not OptionsFind.AllowFindPanel Then Return
            GridControl.FindPanel.Visible = True
            GridControl.FindBox.Focus()
        End Sub

        Public Sub HideFindPanel()
            If GridControl Is Nothing Then Return
            GridControl.FindPanel.Visible = False
            GridControl.FindBox.Text = ""
            ApplyFind()
        End Sub

        Private Sub ApplyFind()
            If _view Is Nothing Then Return
            Dim txt = If(GridControl.FindPanel.Visible, GridControl.FindBox.Text.Trim(), "")
            Dim filter = _baseFilter
            If txt <> "" Then
                Dim fields = If(OptionsFind.FindFilterColumns = "" OrElse OptionsFind.FindFilterColumns = "*", VisibleOrder.Select(Function(c) c.FieldName), OptionsFind.FindFilterColumns.Split(";"c).Select(Function(s) s.Trim()))
                Dim pattern = String.Concat(txt.Select(Function(ch) If("[]*%".Contains(ch), "[" & ch & "]", If(ch = "'"c, "''", ch.ToString()))))
                Dim parts = fields.Where(Function(f) _view.Table.Columns.Contains(f)).Select(Function(f) "CONVERT(" & Bracket(f) & ", 'System.String') LIKE '%" & pattern & "%'").ToList()
                If parts.Count > 0 Then
                    Dim cond = "(" & String.Join(" OR ", parts) & ")"
                    filter = If(filter = "", cond, "(" & filter & ") AND " & cond)
                End If
            End If
            If _view.RowFilter <> filter Then _view.RowFilter = filter
            RebuildGroups()
        End Sub

        ' ---------------------------------------------------------------- rows

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(_view Is Nothing, 0, _view.Count)
            End Get
        End Property

        Private Function RowView(rowHandle As Integer) As DataRowView
            If _view Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= _view.Count Then Return Nothing
            Return _view(rowHandle)
        End Function

        Public Property FocusedRowHandle As Integer
            Get
                If _dgv IsNot Nothing AndAlso _dgv.CurrentCell IsNot Nothing Then
                    Dim r = _dgv.CurrentCell.RowIndex
                    Return If(_dgv.Rows(r).IsNewRow, GridControl.NewItemRowHandle, r)
                End If
                If RowCount = 0 Then Return GridControl.InvalidRowHandle
                Return Math.Max(0, Math.Min(_focused, RowCount - 1))
            End Get
            Set(value As Integer)
                _focused = value
                If _dgv Is Nothing OrElse value < 0 OrElse value >= _dgv.Rows.Count Then Return
                Dim col = If(_dgv.CurrentCell IsNot Nothing, _dgv.CurrentCell.ColumnIndex, -1)
                If col < 0 OrElse Not _dgv.Columns(col).Visible Then col = If(_dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible) Is Nothing, -1, _dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index)
                If col < 0 Then Return
                Try
                    _dgv.CurrentCell = _dgv.Rows(value).Cells(col)
                Catch ex As InvalidOperationException
                End Try
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                If _dgv IsNot Nothing AndAlso _dgv.CurrentCell IsNot Nothing Then Return TryCast(_dgv.Columns(_dgv.CurrentCell.ColumnIndex).Tag, GridColumn)
                Return _prevCol
            End Get
            Set(value As GridColumn)
                _prevCol = value
                If _dgv Is Nothing OrElse value Is Nothing OrElse value.DgvColumn Is Nothing OrElse Not value.DgvColumn.Visible Then Return
                Dim r = If(_dgv.CurrentCell IsNot Nothing, _dgv.CurrentCell.RowIndex, If(_dgv.Rows.Count > 0, 0, -1))
                If r < 0 Then Return
                Try
                    _dgv.CurrentCell = _dgv.Rows(r).Cells(value.DgvColumn.Index)
                Catch ex As InvalidOperationException
                End Try
            End Set
        End Property

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim r = RowView(rowHandle)
            If r Is Nothing OrElse Not _view.Table.Columns.Contains(fieldName) Then Return Nothing
            Return r(fieldName)
        End Function




        ''' <summary>Writes a cell of the bound row (Nothing or "" in a non-text field becomes DBNull) and raises CellValueChanged.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim r = RowView(rowHandle)
            If r Is Nothing OrElse Not _view.Table.Columns.Contains(fieldName) Then Return
            Dim v = If(value, DBNull.Value)
            If TypeOf v Is String AndAlso CStr(v) = "" AndAlso _view.Table.Columns(fieldName).DataType IsNot GetType(String) Then v = DBNull.Value
            _busy = True
            Try
                r.Row(fieldName) = v
            Finally
                _busy = False
            End Try
            Dim c = Columns(fieldName)
            If c IsNot Nothing Then RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, c, value))
        End Sub


        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim r = RowView(rowHandle)
            Return If(r Is Nothing, Nothing, r.Row)
        End Function

        ''' <summary>Deletes the row (a row loaded from the database is marked Deleted, a new one is removed).</summary>
        Public Sub DeleteRow(rowHandle As Integer)
            Dim r = RowView(rowHandle)
            If r Is Nothing Then Return
            PostEditor()
            r.Delete()
        End Sub

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return GroupOf(rowHandle) IsNot Nothing
        End Function

        Private Function IsDataRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        Public Function GetVisibleRowHandle(rowVisibleIndex As Integer) As Integer
            Return If(IsDataRow(rowVisibleIndex), rowVisibleIndex, GridControl.InvalidRowHandle)
        End Function

        ''' <summary>The selected data rows in display order; without MultiSelect, the focused row.</summary>
        Public Function GetSelectedRows() As Integer()
            If OptionsSelection.MultiSelect AndAlso _dgv IsNot Nothing Then
                Dim rows As New SortedSet(Of Integer)
                For Each cell As DataGridViewCell In _dgv.SelectedCells
                    If IsDataRow(cell.RowIndex) Then rows.Add(cell.RowIndex)
                Next
                For Each row As DataGridViewRow In _dgv.SelectedRows
                    If IsDataRow(row.Index) Then rows.Add(row.Index)
                Next
                Return rows.ToArray()
            End If
            Dim h = FocusedRowHandle
            Return If(IsDataRow(h), New Integer() {h}, New Integer() {})
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        ''' <summary>
        ''' Groups are never collapsed here: every data row stays a grid line, with header bands
        ''' painted above a group's first row, so expanding only recomputes the bands. The vendor's
        ''' grid shows group rows as separate rows that collapse and expand.
        ''' </summary>
        Public Sub ExpandAllGroups()
            RebuildGroups()
        End Sub

        Public Overrides Sub RefreshData()
            RebuildGroups()
            If _dgv IsNot Nothing Then _dgv.Invalidate()
            If GridControl IsNot Nothing Then GridControl.Footer.Invalidate()
        End Sub

        Public Sub PostEditor()
            If _dgv IsNot Nothing AndAlso _dgv.IsCurrentCellInEditMode Then _dgv.EndEdit()
        End Sub



        ' ---------------------------------------------------------------- grid events

        Private Sub DgvCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If _busy OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c = TryCast(_dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c IsNot Nothing Then RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(e.RowIndex, c, GetRowCellValue(e.RowIndex, c.FieldName)))
        End Sub

        Private Sub DgvDirtyStateChanged(sender As Object, e As EventArgs)
            If _dgv.IsCurrentCellDirty AndAlso (TypeOf _dgv.CurrentCell Is DataGridViewComboBoxCell OrElse TypeOf _dgv.CurrentCell Is DataGridViewCheckBoxCell) Then
                _dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Private Sub DgvCurrentCellChanged(sender As Object, e As EventArgs)
            HideInplaceEditor()
            Dim cell = _dgv.CurrentCell
            If cell Is Nothing Then Return
            Dim row = If(_dgv.Rows(cell.RowIndex).IsNewRow, GridControl.NewItemRowHandle, cell.RowIndex)
            Dim col = TryCast(_dgv.Columns(cell.ColumnIndex).Tag, GridColumn)
            If row >= 0 Then _focused = row
            Dim oldRow = _prevRow, oldCol = _prevCol
            _prevRow = row : _prevCol = col
            If _busy Then Return
            If col IsNot oldCol Then RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(oldCol, col))
        End Sub

        Private Sub DgvCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim c = TryCast(_dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing Then Return
            If Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly Then
                e.Cancel = True
            ElseIf UsesInplaceEditor(c.ColumnEdit) Then
                e.Cancel = True
                ShowInplaceEditor(e.RowIndex, c)
            End If
        End Sub

        ' ---------------------------------------------------------------- in-place editors over a cell

        Private Shared Function UsesInplaceEditor(item As RepositoryItem) As Boolean
            Return TypeOf item Is RepositoryItemLookUpEditBase OrElse TypeOf item Is RepositoryItemComboBox OrElse TypeOf item Is RepositoryItemDateEdit OrElse
                (item IsNot Nothing AndAlso item.GetType() Is GetType(RepositoryItemButtonEdit))
        End Function

        ''' <summary>
        ''' Puts an editor made from the column's ColumnEdit (with its buttons; Tag = the item) over the cell.
        ''' What the user picks is written to the row at once.
        ''' </summary>
        Private Sub ShowInplaceEditor(rowIndex As Integer, c As GridColumn)
            HideInplaceEditor()
            Dim ed = c.ColumnEdit.CreateEditor()
            ed.Tag = c.ColumnEdit
            ed.EditValue = GetRowCellValue(rowIndex, c.FieldName)
            Dim r = _dgv.GetCellDisplayRectangle(c.DgvColumn.Index, rowIndex, False)
            Dim h = Math.Min(r.Height, _dgv.RowTemplate.Height + 1)
            ed.SetBounds(r.X, r.Bottom - h, Math.Max(r.Width, 60), h)
            AddHandler ed.EditValueChanged, Sub() SetRowCellValue(rowIndex, c.FieldName, ed.EditValue)
            _inplace = ed
            _dgv.Controls.Add(ed)
            ed.Focus()
        End Sub

        ''' <summary>Adds an empty row and focuses it; it is dropped again if the grid is left with nothing entered in it.</summary>
        Public Sub AddNewRow()
            If _view Is Nothing Then Return
            PostEditor()
            DropPendingRow()
            Dim row = _view.Table.NewRow()
            _view.Table.Rows.Add(row)
            _pendingRow = row
            Dim h = Enumerable.Range(0, _view.Count).FirstOrDefault(Function(i) _view(i).Row Is row)
            FocusedRowHandle = h
            If _dgv IsNot Nothing Then _dgv.Focus()
        End Sub

        Private Sub DropPendingRow()
            Dim p = _pendingRow
            _pendingRow = Nothing
            If p IsNot Nothing AndAlso p.RowState = DataRowState.Added AndAlso p.Table.Columns.Cast(Of DataColumn)().All(Function(c) Object.Equals(p(c), c.DefaultValue)) Then p.Delete()
        End Sub

        Private Sub HideInplaceEditor()
            If _inplace Is Nothing Then Return
            Dim ed = _inplace
            _inplace = Nothing
            If _dgv IsNot Nothing Then _dgv.Controls.Remove(ed)
            ed.Dispose()
        End Sub

        Private Sub DgvCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.Value Is Nothing OrElse TypeOf e.Value Is DBNull Then Return
            Dim c = TryCast(_dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing OrElse Not TypeOf c.DgvColumn Is DataGridViewTextBoxColumn Then Return
            If c.DisplayFormat.FormatString <> "" OrElse c.ColumnEdit IsNot Nothing Then
                e.Value = c.TextOf(e.Value)
                e.FormattingApplied = True
            End If
        End Sub
    End Class

End Namespace
