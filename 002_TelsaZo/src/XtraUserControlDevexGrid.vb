Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI

''' <summary>
''' Wraps one XtraGrid view. The public fields below must be set before LoadData, because FillGrid
''' reads them on every load and every refresh.
''' </summary>
Public Class XtraUserControlDevexGrid

    ''' <summary>
    ''' Passed unchanged to FillDevexGrid together with the summary and fixed column lists, the
    ''' attributes flag and dsReport.
    ''' </summary>
    Public Query As String
    Public Title As String
    ''' <summary>
    ''' Each list is split on commas, and every entry is trimmed and compared to column field names
    ''' without regard to case. An entry that matches no column is ignored.
    ''' </summary>
    Public SummaryColumnsCommaList As String = ""
    Public FixedColumnsCommaList As String = ""
    Public GroupByColumnsCommaList As String = ""
    Public SortByColumnsCommaList As String = ""
    Public HiddenColumnsCommaList As String = ""
    Public bHasAttributesColumn As Boolean = False
    ''' <summary>
    ''' Passed to XtraReportDynamic only. The grid itself never uses it.
    ''' </summary>
    Public CriteriaString As String = ""

    ''' <summary>
    ''' Handed to FillDevexGrid and later written out as-is by the Excel export. The report buttons
    ''' do not read it; they rebuild their data from the grid's visible rows.
    ''' </summary>
    Private dsReport As DataSet = New DataSet

    Private Sub XtraUserControlDevexGrid_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The order matters: FillGrid creates the columns and applies the comma lists, then
    ''' ApplyGridSettings overwrites width, grouping, position and visibility from the saved file. A
    ''' saved layout therefore wins over the lists.
    ''' </summary>
    Public Sub LoadData()
        Me.Text = Title
        FillGrid()
        ApplyGridSettings()
    End Sub

    ''' <summary>
    ''' Raised after the Refresh button has reloaded the grid.
    ''' </summary>
    Public Event CustomEventRefreshButtonClicked()

    ''' <summary>
    ''' Any exception from loading or from the column steps is shown in a message box, and the
    ''' remaining steps are skipped.
    ''' </summary>
    Public Sub FillGrid()

        Dim Conn As DBConn = New DBConn

        Try
            FillDevexGrid(GridControl1, GridView, Query, SummaryColumnsCommaList, FixedColumnsCommaList, False, bHasAttributesColumn, dsReport)

            If (GroupByColumnsCommaList <> String.Empty) Then

                ' The counter advances only when an entry matches a column, so list order sets
                ' nesting. For example, "Region, City" gives Region index 0 and City index 1, and
                ' an unknown name between them uses no index.
                Dim i As Integer = 0
                Dim groupList = GroupByColumnsCommaList.Split(CChar(","))
                For Each groupByColumnName In groupList

                    For Each column As GridColumn In GridView.Columns
                        If column.FieldName.ToUpper = groupByColumnName.Trim.ToUpper Then
                            column.GroupIndex = i
                            i = i + 1
                        End If
                    Next

                Next

                ' Groups start collapsed unless expanded, which would hide every data row behind
                ' its group header.
                GridView.ExpandAllGroups()

            End If

            If (SortByColumnsCommaList <> String.Empty) Then

                Dim i As Integer = 0
                Dim sortByList = SortByColumnsCommaList.Split(CChar(","))
                For Each sortByColumnName In sortByList

                    For Each column As GridColumn In GridView.Columns
                        If column.FieldName.ToUpper = sortByColumnName.Trim.ToUpper Then
                            ' Every listed column is sorted ascending by its raw value; the list
                            ' has no way to ask for descending.
                            column.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
                            column.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                        End If
                    Next

                Next


            End If


            ' Hiding only sets Visible to False, so the column stays in the view and is still
            ' written by the save-settings button.
            If (HiddenColumnsCommaList <> String.Empty) Then

                Dim i As Integer = 0
                Dim hiddenList = HiddenColumnsCommaList.Split(CChar(","))
                For Each hiddenColumnName In hiddenList

                    For Each column As GridColumn In GridView.Columns
                        If column.FieldName.ToUpper = hiddenColumnName.Trim.ToUpper Then
                            column.Visible = False
                        End If
                    Next

                Next

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Conn.Close()
        End Try


    End Sub

    Private Sub GridView_CustomColumnSort(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles GridView.CustomColumnSort
    End Sub

    ''' <summary>
    ''' Exports dsReport, not the grid, so filtering, sorting and hidden columns in the view are not
    ''' reflected in the file.
    ''' </summary>
    Private Sub btnExportToExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportToExcel.Click

        Dim savedialog As New SaveFileDialog()
        savedialog.Filter = "Excel Files (*.xls)|*.xls|All files (*.*)|*.*"
        savedialog.AddExtension = True
        savedialog.RestoreDirectory = True
        savedialog.Title = "Where do you want to save the Report?"

        savedialog.ShowHelp = True
        savedialog.OverwritePrompt = True
        savedialog.ShowDialog()

        Dim path As String = savedialog.FileName

        ' A cancelled dialog leaves FileName empty, so nothing is written and no message is shown.
        If path Is Nothing Or path = "" Then


        Else

            Excel.ExcelSummary.ExportToExcel_Fast(dsReport, path)

            MsgBox("Export Done!")

        End If


    End Sub

    ''' <summary>
    ''' Only FillGrid runs here, not ApplyGridSettings, so after a refresh the saved layout is not
    ''' applied again.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        FillGrid()

        RaiseEvent CustomEventRefreshButtonClicked()

    End Sub

    ''' <summary>
    ''' Builds the report data in on-screen order. It clones the bound DataTable's schema and copies
    ''' each visible data row, skipping group rows. Rows inside collapsed groups or removed by a
    ''' filter are not copied, which is why both report buttons expand all groups first. The grid's
    ''' DataSource must be a DataTable for the cast to succeed.
    ''' </summary>
    Private Function FillDatasetFromGrid() As DataSet

        Dim ds As DataSet = New DataSet
        Dim datatable As DataTable = New DataTable

        datatable = CType(Me.GridControl1.DataSource, DataTable).Clone()
        ds.Tables.Add(datatable)

        Dim rowHandle As Integer
        Dim dataRow As DataRow

        Dim i As Integer
        For i = 0 To Me.GridView.RowCount - 1
            rowHandle = Me.GridView.GetVisibleRowHandle(i)
            If Not Me.GridView.IsGroupRow(rowHandle) Then
                dataRow = Me.GridView.GetDataRow(rowHandle)
                ' The values are copied through ItemArray because a DataRow can belong to only one
                ' table at a time.
                ds.Tables(0).Rows.Add(dataRow.ItemArray)
            End If
        Next

        Return ds

    End Function

    ''' <summary>
    ''' Shared by the two report buttons and read by the page-settings handler, which acts on
    ''' whichever report was built last.
    ''' </summary>
    Private report As XtraReportDynamic

    Private Sub btnPrintReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintReport.Click
        Me.GridView.ExpandAllGroups()

        report = New XtraReportDynamic(FillDatasetFromGrid, Me.GridView, Title, CriteriaString)

        ' Lets paper or orientation changes made in the preview rebuild the document; see
        ' PrintingSystem_PageSettingsChanged.
        AddHandler report.PrintingSystem.PageSettingsChanged, AddressOf PrintingSystem_PageSettingsChanged

        If rdLandscape.Checked Then
            report.Landscape = True
        Else
            report.Landscape = False
        End If

        report.DefaultPrinterSettingsUsing.UseMargins = False
        ' Left and top margins come from the global options, and right and bottom margins are
        ' zero.
        report.Margins = New Printing.Margins(Utility.GlobalOptions.LeftMargins, 0, Utility.GlobalOptions.TopMargins, 0)

        report.ShowPrintStatusDialog = False
        report.ShowPrintMarginsWarning = False

        ' The document must be generated before the preview can show pages.
        report.CreateDocument()
        report.ShowRibbonPreviewDialog()

    End Sub

    ''' <summary>
    ''' The sender is the report's printing system. Its current paper kind and orientation are
    ''' copied onto the report, and the pages are generated again so the preview matches.
    ''' </summary>
    Private Sub PrintingSystem_PageSettingsChanged(ByVal sender As Object, ByVal e As EventArgs)

        If Not report Is Nothing Then
            report.PaperKind = CType(sender, DevExpress.XtraPrinting.PrintingSystemBase).PageSettings.PaperKind
            report.Landscape = CType(sender, DevExpress.XtraPrinting.PrintingSystemBase).PageSettings.Landscape
            report.CreateDocument()
        End If
    End Sub

    ''' <summary>
    ''' Builds the same visible-row data as the print button, but opens the designer and attaches no
    ''' page-settings handler.
    ''' </summary>
    Private Sub btnRunDesigner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRunDesigner.Click
        Me.GridView.ExpandAllGroups()
        report = New XtraReportDynamic(FillDatasetFromGrid, Me.GridView, Title, CriteriaString)
        report.DefaultPrinterSettingsUsing.UseMargins = False
        report.Margins = New Printing.Margins(Utility.GlobalOptions.LeftMargins, 0, Utility.GlobalOptions.TopMargins, 0)
        report.ShowRibbonDesignerDialog()

    End Sub


    Private Sub GridView_CustomDrawGroupRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventArgs) Handles GridView.CustomDrawGroupRow
        'Get a view
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        'Use the XtraSuiteFunctions class to get the list of summary items.
        Dim list As ArrayList = XtraSuiteFunctions.ExtractSummaryItems(view)
        'Continue only if there is at least one summary item
        If list.Count = 0 Then Return
        'Paint the group row's background
        XtraSuiteFunctions.DrawBackground(e, view)
        'Display item values within a custom group row
        XtraSuiteFunctions.DrawSummaryValues(e, view, list)
        'Prevent the default group row drawing to be performed
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Layouts for all grids live in one XML file under the user's application data folder, one
    ''' table per grid. The file is read first so that the other grids' tables are kept. The table
    ''' name is the Title with spaces replaced by underscores, for example "Open Orders" becomes
    ''' "Open_Orders", so two grids with the same title share one layout.
    ''' </summary>
    Private Sub btnSaveSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveSettings.Click
        Try

            Dim ds As DataSet = New DataSet

            Dim tb As DataTable

            If Not IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BribeLor\") Then
                IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BribeLor\")
            End If

            Dim strFileName As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BribeLor\settings.xml"

            If IO.File.Exists(strFileName) Then
                ds.ReadXml(strFileName)
            End If

            Dim tableName As String = Me.Title.Replace(" ", "_")

            If ds.Tables.Contains(tableName) Then

                ' Any older layout for this grid is dropped and replaced as a whole.
                ds.Tables.Remove(tableName)

            End If


            ' There is one row per column, hidden ones included. XtraGrid reports -1 as GroupIndex
            ' for ungrouped columns and as VisibleIndex for hidden ones.
            tb = New DataTable
            tb.TableName = tableName
            tb.Columns.Add("Name")
            tb.Columns.Add("Width", GetType(Integer))
            tb.Columns.Add("GroupIndex", GetType(Integer))
            tb.Columns.Add("VisibleIndex", GetType(Integer))
            tb.Columns.Add("Visible", GetType(Boolean))

            Dim i As Integer
            Dim dr As DataRow
            For i = 0 To Me.GridView.Columns.Count - 1
                dr = tb.NewRow
                dr("Name") = Me.GridView.Columns.Item(i).FieldName
                dr("Width") = Me.GridView.Columns.Item(i).Width
                dr("GroupIndex") = Me.GridView.Columns.Item(i).GroupIndex
                dr("VisibleIndex") = Me.GridView.Columns.Item(i).VisibleIndex
                dr("Visible") = Me.GridView.Columns.Item(i).Visible
                tb.Rows.Add(dr)
            Next

            ds.Tables.Add(tb)

            ' WriteXml writes no schema by default, so when the file is read back every value is
            ' inferred as text.
            ds.WriteXml(strFileName)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns silently when the file or this grid's table is missing, leaving the comma-list
    ''' layout in place.
    ''' </summary>
    Public Sub ApplyGridSettings()
        Try

            Dim ds As DataSet = New DataSet

            Dim strFileName As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BribeLor\settings.xml"

            If IO.File.Exists(strFileName) Then
                ds.ReadXml(strFileName)
            Else
                Exit Sub
            End If

            Dim tb As DataTable = Nothing

            Dim tableName As String = Me.Title.Replace(" ", "_")

            If ds.Tables.Contains(tableName) Then

                tb = ds.Tables.Item(tableName)

            Else

                Exit Sub

            End If

            Dim dr As DataRow
            For Each dr In tb.Rows
                ' The inner Try skips rows for columns the current query no longer returns. A
                ' failure on one property also skips that column's later properties.
                Try
                    ' The column is looked up by field name, and the text values from the file are
                    ' converted to the property types at run time.
                    Me.GridView.Columns.Item(dr("Name")).width = dr("Width")
                    Me.GridView.Columns.Item(dr("Name")).GroupIndex = dr("GroupIndex")
                    Me.GridView.Columns.Item(dr("Name")).VisibleIndex = dr("VisibleIndex")
                    Me.GridView.Columns.Item(dr("Name")).Visible = dr("Visible")
                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
