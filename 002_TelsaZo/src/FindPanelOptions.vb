''' <summary>
''' Edits the find panel of the grid view it is built with. The view is the caller's live view, so
''' OK changes the screen's grid at once: the find panel then searches only the ticked columns
''' (all of them is the view's "*") and is shown.
''' </summary>
Public Class FindPanelOptions
    Private View As DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        InitializeComponent()
        Me.View = view
    End Sub

    ''' <summary>
    ''' Lists the view's visible columns by field name, ticking those the find panel searches now.
    ''' An empty or "*" column list means every column.
    ''' </summary>
    Private Sub FindPanelOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FindColumns As String = View.OptionsFind.FindFilterColumns
        Dim Names() As String = If(FindColumns Is Nothing, "", FindColumns).Split(New Char() {";"c})
        For Each Column As DevExpress.XtraGrid.Columns.GridColumn In View.Columns
            If Column.Visible Then
                lstColumns.Items.Add(Column.FieldName, FindColumns = "" OrElse FindColumns = "*" OrElse Array.IndexOf(Names, Column.FieldName) > -1)
            End If
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Ticking all columns, or none, searches every column.
        If lstColumns.CheckedItems.Count = 0 OrElse lstColumns.CheckedItems.Count = lstColumns.Items.Count Then
            View.OptionsFind.FindFilterColumns = "*"
        Else
            Dim Names As New List(Of String)
            For Each Name As String In lstColumns.CheckedItems
                Names.Add(Name)
            Next
            View.OptionsFind.FindFilterColumns = String.Join(";", Names.ToArray())
        End If
        View.ShowFindPanel()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
