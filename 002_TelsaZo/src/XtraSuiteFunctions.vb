Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

''' <summary>
''' Editor helpers shared by the screens: binding lookups to a table, the "Add" and "Refresh"
''' buttons the ButtonClick handlers dispatch on by caption, grid column setup and the custom
''' drawing of group rows with their sums.
''' </summary>
Public Module XtraSuiteFunctions

    ''' <summary>The table's rows as filtered and sorted for a lookup's list.</summary>
    Private Function ListSource(ByVal dt As DataTable, ByVal SortField As String, ByVal Filter As String) As DataView
        Return New DataView(dt, If(Filter, ""), If(SortField, ""), DataViewRowState.CurrentRows)
    End Function

    ''' <summary>
    ''' Binds a search lookup to a table: the key is ValueMember, the box shows DisplayMember, and
    ''' the drop-down shows the listed columns with the widths and captions at the same positions,
    ''' DropDownRows rows high and PopupWidth wide, sorted by SortColumn.
    ''' </summary>
    Public Sub SearchLookupEdit(ByVal Editor As SearchLookUpEdit, ByVal dt As DataTable, ByVal DropDownRows As Integer, ByVal PopupWidth As Integer, ByVal ValueMember As String, ByVal DisplayMember As String, ByVal Columns As String, ByVal Widths As String, ByVal Captions As String, ByVal SortColumn As String, Optional ByVal Filter As String = "")
        SearchLookupEdit_Load(Editor.Properties, dt, DropDownRows, PopupWidth, ValueMember, DisplayMember, Columns, Widths, Captions, SortColumn, Filter)
    End Sub

    Private Sub SearchLookupEdit_Load(ByVal Item As RepositoryItemSearchLookUpEdit, ByVal dt As DataTable, ByVal DropDownRows As Integer, ByVal PopupWidth As Integer, ByVal ValueMember As String, ByVal DisplayMember As String, ByVal Columns As String, ByVal Widths As String, ByVal Captions As String, ByVal SortColumn As String, ByVal Filter As String)
        Item.DataSource = ListSource(dt, SortColumn, Filter)
        Item.ValueMember = ValueMember
        Item.DisplayMember = DisplayMember
        Item.NullText = ""
        Item.DropDownRows = DropDownRows
        Item.PopupWidth = PopupWidth
        Item.View.Columns.Clear()
        Dim ColumnList() As String = SplitList(Columns), WidthList() As String = SplitList(Widths), CaptionList() As String = SplitList(Captions)
        For i As Integer = 0 To ColumnList.Length - 1
            Dim Column As GridColumn = Item.View.Columns.AddVisible(ColumnList(i), If(i < CaptionList.Length, CaptionList(i), ColumnList(i)))
            If i < WidthList.Length Then Column.Width = CInt(WidthList(i))
        Next
    End Sub

    ''' <summary>
    ''' Binds a lookup to a table; note the order here is fields, captions, widths.
    ''' </summary>
    Public Sub LookupEdit_Load(ByVal Editor As LookUpEdit, ByVal dt As DataTable, ByVal ValueMember As String, ByVal DisplayMember As String, ByVal Fields As String, ByVal Captions As String, ByVal Widths As String, ByVal PopupWidth As Integer, ByVal DropDownRows As Integer, ByVal SortField As String, ByVal Filter As String)
        RepositoryItemLookupEdit_Load(Editor.Properties, dt, ValueMember, DisplayMember, Fields, Captions, Widths, PopupWidth, DropDownRows, SortField, Filter)
    End Sub

    Public Sub RepositoryItemLookupEdit_Load(ByVal Item As RepositoryItemLookUpEdit, ByVal dt As DataTable, ByVal ValueMember As String, ByVal DisplayMember As String, ByVal Fields As String, ByVal Captions As String, ByVal Widths As String, ByVal PopupWidth As Integer, ByVal DropDownRows As Integer, ByVal SortField As String, ByVal Filter As String)
        Item.DataSource = ListSource(dt, SortField, Filter)
        Item.ValueMember = ValueMember
        Item.DisplayMember = DisplayMember
        Item.NullText = ""
        Item.DropDownRows = DropDownRows
        If PopupWidth > 0 Then Item.PopupWidth = PopupWidth
        Item.Columns.Clear()
        Dim FieldList() As String = SplitList(Fields), WidthList() As String = SplitList(Widths), CaptionList() As String = SplitList(Captions)
        For i As Integer = 0 To FieldList.Length - 1
            Dim Column As New LookUpColumnInfo(FieldList(i), If(i < CaptionList.Length, CaptionList(i), FieldList(i)))
            If i < WidthList.Length Then Column.Width = CInt(WidthList(i))
            Item.Columns.Add(Column)
        Next
    End Sub

    ''' <summary>A button that shows its caption; the screens' ButtonClick handlers test that caption.</summary>
    Private Function CaptionButton(ByVal Caption As String) As EditorButton
        Return New EditorButton(ButtonPredefines.Glyph, Caption)
    End Function

    ''' <summary>Adds the "Add" and "Refresh" buttons to a LookUpEdit or SearchLookUpEdit.</summary>
    Public Sub LookupEdit_AddNewAndRefreshButtons(ByVal Editor As ButtonEdit)
        RepositryItemLookupEdit_AddNewAndRefreshButtons(Editor.Properties)
    End Sub

    Public Sub LookupEdit_AddRefreshButton(ByVal Editor As ButtonEdit)
        RepositryItemLookupEdit_AddRefreshButton(Editor.Properties)
    End Sub

    Public Sub RepositryItemLookupEdit_AddNewAndRefreshButtons(ByVal Item As RepositoryItemButtonEdit)
        Item.Buttons.Add(CaptionButton("Add"))
        Item.Buttons.Add(CaptionButton("Refresh"))
    End Sub

    Public Sub RepositryItemLookupEdit_AddRefreshButton(ByVal Item As RepositoryItem)
        CType(Item, RepositoryItemButtonEdit).Buttons.Add(CaptionButton("Refresh"))
    End Sub

    ''' <summary>
    ''' Sets up one grid column by field name: Width (-1 keeps it and fits the column to its
    ''' contents when bBestFit), whether its cells can be edited, sorted and focused, whether it is
    ''' shown, and its position.
    ''' </summary>
    Public Sub GridView_Column_Setup(ByVal View As GridView, ByVal FieldName As String, ByVal Width As Integer, ByVal bBestFit As Boolean, ByVal bAllowEdit As Boolean, ByVal bAllowSort As Boolean, ByVal bVisible As Boolean, ByVal bAllowFocus As Boolean, ByVal VisibleIndex As Integer)
        Dim Column As GridColumn = View.Columns(FieldName)
        If Column Is Nothing Then Exit Sub
        If Width >= 0 Then Column.Width = Width
        If bBestFit Then Column.BestFit()
        Column.OptionsColumn.AllowEdit = bAllowEdit
        Column.OptionsColumn.AllowSort = bAllowSort
        Column.OptionsColumn.AllowFocus = bAllowFocus
        Column.Visible = bVisible
        If bVisible Then Column.VisibleIndex = VisibleIndex
    End Sub

    ''' <summary>The same set-up for a column that can always take the focus.</summary>
    Public Sub GridView_Column_Setup(ByVal View As GridView, ByVal FieldName As String, ByVal Width As Integer, ByVal bBestFit As Boolean, ByVal bAllowEdit As Boolean, ByVal bAllowSort As Boolean, ByVal bVisible As Boolean, ByVal VisibleIndex As Integer)
        GridView_Column_Setup(View, FieldName, Width, bBestFit, bAllowEdit, bAllowSort, bVisible, True, VisibleIndex)
    End Sub

    ''' <summary>An entry grid: an empty row at the bottom to type new lines into, no group panel.</summary>
    Public Sub GridView_Detail_Custom(ByVal View As GridView)
        View.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        View.OptionsView.ShowGroupPanel = False
    End Sub

    ''' <summary>A lookup editor for a grid column; note the order here is fields, widths, captions.</summary>
    Public Function GridView_LookupEdit(ByVal dt As DataTable, ByVal DropDownRows As Integer, ByVal PopupWidth As Integer, ByVal ValueMember As String, ByVal DisplayMember As String, ByVal Fields As String, ByVal Widths As String, ByVal Captions As String) As RepositoryItemLookUpEdit
        Dim Item As New RepositoryItemLookUpEdit
        RepositoryItemLookupEdit_Load(Item, dt, ValueMember, DisplayMember, Fields, Captions, Widths, PopupWidth, DropDownRows, "", "")
        Return Item
    End Function

    ''' <summary>A search lookup editor for a grid column.</summary>
    Public Function GridView_SearchLookupEdit(ByVal dt As DataTable, ByVal DropDownRows As Integer, ByVal PopupWidth As Integer, ByVal ValueMember As String, ByVal DisplayMember As String, ByVal Fields As String, ByVal Widths As String, ByVal Captions As String, ByVal SortField As String, ByVal Filter As String) As RepositoryItemSearchLookUpEdit
        Dim Item As New RepositoryItemSearchLookUpEdit
        SearchLookupEdit_Load(Item, dt, DropDownRows, PopupWidth, ValueMember, DisplayMember, Fields, Widths, Captions, SortField, Filter)
        Return Item
    End Function

    ''' <summary>The view's group summary items (the sums FillDevexGrid adds).</summary>
    Public Function ExtractSummaryItems(ByVal View As GridView) As ArrayList
        Dim List As New ArrayList
        For i As Integer = 0 To View.GroupSummary.Count - 1
            List.Add(View.GroupSummary(i))
        Next
        Return List
    End Function

    ''' <summary>Paints a group row's band with its appearance colours.</summary>
    Public Sub DrawBackground(ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs, ByVal View As GridView)
        Using Brush As New Drawing2D.LinearGradientBrush(e.Bounds, e.Appearance.BackColor, If(e.Appearance.BackColor2.IsEmpty, e.Appearance.BackColor, e.Appearance.BackColor2), Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(Brush, e.Bounds)
        End Using
    End Sub

    ''' <summary>
    ''' Writes a group row's text at the left and each of its sums under the column it sums.
    ''' </summary>
    Public Sub DrawSummaryValues(ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs, ByVal View As GridView, ByVal List As ArrayList)
        Dim Values As Hashtable = View.GetGroupSummaryValues(e.RowHandle)
        Using Brush As New SolidBrush(e.Appearance.ForeColor)
            e.Graphics.DrawString(View.GetGroupRowDisplayText(e.RowHandle), e.Appearance.Font, Brush, e.Bounds.X + 2, e.Bounds.Y + 2)
            For Each Item As DevExpress.XtraGrid.GridGroupSummaryItem In List
                Dim x As Integer = e.Bounds.X
                For Each Column As GridColumn In View.VisibleColumns
                    If Column.FieldName = Item.FieldName Then
                        Dim Text As String = String.Format(If(Item.DisplayFormat, "{0}"), Values(Item))
                        Dim Size As SizeF = e.Graphics.MeasureString(Text, e.Appearance.Font)
                        e.Graphics.DrawString(Text, e.Appearance.Font, Brush, x + Column.VisibleWidth - Size.Width - 2, e.Bounds.Y + 2)
                        Exit For
                    End If
                    x += Column.VisibleWidth
                Next
            Next
        End Using
    End Sub

End Module
