Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Report of a grid's rows: the title and the criteria at the top, then a table whose columns are
''' the view's visible columns (captions and relative widths as on screen) and whose rows are the
''' first table of the data set the caller built from the grid's visible rows.
''' </summary>
Public Class XtraReportDynamic
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents ReportHeader As ReportHeaderBand
    Friend WithEvents PageHeader As PageHeaderBand
    Friend WithEvents Detail As DetailBand

    Public Sub New(ByVal ds As DataSet, ByVal view As GridView, ByVal title As String, ByVal criteria As String)
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
        Me.DataSource = ds
        Me.DataMember = ds.Tables(0).TableName

        Me.ReportHeader = New ReportHeaderBand With {.Name = "ReportHeader", .HeightF = 55}
        Me.ReportHeader.Controls.Add(New XRLabel With {.Name = "lblTitle", .Text = title, .LocationFloat = New PointFloat(0, 0), .SizeF = New SizeF(PageWidth - 100, 28), .Font = New Font("Arial", 14, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter})
        Me.ReportHeader.Controls.Add(New XRLabel With {.Name = "lblCriteria", .Text = criteria, .LocationFloat = New PointFloat(0, 28), .SizeF = New SizeF(PageWidth - 100, 20), .Font = New Font("Arial", 9), .TextAlignment = TextAlignment.MiddleCenter})

        ' Each visible column gets its share of the printable width in proportion to its width in
        ' the grid; a column without a caption is headed by its field name, as the grid shows it.
        Me.PageHeader = New PageHeaderBand With {.Name = "PageHeader", .HeightF = 22}
        Me.Detail = New DetailBand With {.Name = "Detail", .HeightF = 20}
        Dim TotalWidth As Single = 0
        For Each Column As DevExpress.XtraGrid.Columns.GridColumn In view.VisibleColumns
            TotalWidth += Column.Width
        Next
        Dim X As Single = 0
        For Each Column As DevExpress.XtraGrid.Columns.GridColumn In view.VisibleColumns
            Dim W As Single = (PageWidth - 100) * Column.Width / TotalWidth
            Me.PageHeader.Controls.Add(New XRLabel With {.Name = "lblHeader" & Column.FieldName, .Text = If(Column.Caption = "", Column.FieldName, Column.Caption), .LocationFloat = New PointFloat(X, 0), .SizeF = New SizeF(W, 22), .Font = New Font("Arial", 8, FontStyle.Bold), .Borders = BorderSide.All, .BackColor = Color.LightGray, .TextAlignment = TextAlignment.MiddleCenter})
            Dim Cell As New XRLabel With {.Name = "lblCell" & Column.FieldName, .LocationFloat = New PointFloat(X, 0), .SizeF = New SizeF(W, 20), .Font = New Font("Arial", 8), .Borders = BorderSide.All, .Padding = New PaddingInfo(3, 3, 0, 0, 100), .TextAlignment = TextAlignment.MiddleLeft, .WordWrap = False}
            Cell.DataBindings.Add("Text", ds.Tables(0), Column.FieldName)
            Me.Detail.Controls.Add(Cell)
            X += W
        Next

        Me.Bands.AddRange(New Band() {Me.ReportHeader, Me.PageHeader, Me.Detail})
    End Sub
End Class
