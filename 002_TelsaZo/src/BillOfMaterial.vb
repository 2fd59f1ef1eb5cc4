Imports DevExpress.XtraGrid.Views.Base
''' <summary>
''' Records a bill of material and lists past bills, driven by the Form_Status string, which is
''' "NEW" on load and after a reset and "VIEW" after a history row is double-clicked. Filling the
''' grids always runs LoadDataTables, then GridBind, then FillData: each table is rebuilt, then
''' columns are set up from it, then lookup editors are put onto those columns. While the user edits
''' cells, the CellValueChanged handlers fill in the unit and amount for the focused row. Saving
''' validates the screen, then writes everything inside one DBConn transaction in this order: the
''' master row, then each input row as a consumption with a credit journal line, then each output
''' row valued at the average input cost with a debit journal line. After a commit the form resets
''' and the history grid reloads.
''' </summary>
Public Class BillOfMaterial

    ''' <summary>
    ''' Holds "NEW", "EDIT" or "VIEW". It must be set before PopulateGrid, because LoadDataTables
    ''' and GridBind branch on it. This class assigns only "NEW" and "VIEW"; "EDIT" is only tested.
    ''' </summary>
    Property Form_Status As String

    ''' <summary>
    ''' Data source of GridInput. LoadDataTables replaces it with a new table each time, so a
    ''' reference taken earlier points to a table the grid no longer shows.
    ''' </summary>
    Private DT_Input As New DataTable
    ''' <summary>
    ''' Data source of GridOutput. Any attribute columns on it come from the split done in
    ''' LoadDataTables, and FillData finds them here by name with Columns.IndexOf.
    ''' </summary>
    Private DT_Output As New DataTable
    ''' <summary>
    ''' Distinct attribute names (with their ListBox value) from ItemAttributes. When item
    ''' attributes are enabled, FillData turns each name into an output grid column.
    ''' </summary>
    Private DT_Attributes As New DataTable
    ''' <summary>
    ''' Takes the new journal voucher ID during a save, before the transaction starts, so it keeps
    ''' that ID even if the save then rolls back. It is -1 until the first save attempt.
    ''' </summary>
    Private VoucherID As Long = -1

    ''' <summary>
    ''' The order matters: Form_Status becomes "NEW" before PopulateGrid so that the blank entry
    ''' rows are added and the editable column setup is used. The location lookup is still empty
    ''' while FillData runs here, so the first item lookups show each product's overall stock.
    ''' </summary>
    Private Sub BillOfMaterial_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Replaces the design-time value, so a new bill defaults to the current date and time.
        dtpDate.EditValue = Now()

        Form_Status = "NEW"
        btClose.Enabled = False

        ' lkpLocation_ButtonClick reacts to a button captioned "Refresh", which is how the
        ' location list can be reloaded after this call.
        XtraSuiteFunctions.LookupEdit_AddRefreshButton(lkpLocation)

        PopulateGrid()

        PopulateLocations()

        ' The bill number comes from mdlGeneral.GetMaxID over BillOfMaterial_Master.BillID, and
        ' the box is read-only. Save uses this text as the bill ID and also converts it to Long
        ' for the journal reference, so it has to be numeric.
        txtBillNo.Text = mdlGeneral.GetMaxID("BillOfMaterial_Master", "BillID")

        LoadHistoryGrid()

    End Sub

    ''' <summary>
    ''' Shows every bill ordered by BillID. It runs on load and after each committed save.
    ''' GridHistory_DoubleClick reads the BillID column from this grid, so the query must keep that
    ''' column.
    ''' </summary>
    Sub LoadHistoryGrid()
        Dim strQ As String = "Select BillID, BillDate, Remarks, UserName From BillOfMaterial_Master Order By BillID"
        mdlGeneral.FillDevexGrid(Me.GridHistory, Me.GridViewHistory, strQ, "", "", False, False, Nothing)
    End Sub


    ''' <summary>
    ''' The default BillID of 0 is what a new bill uses; the queries then still give the grids their
    ''' column layout. GridBind has to run before FillData, because FillData sets editors on the
    ''' "Item" and account columns that PopulateColumns creates.
    ''' </summary>
    Sub PopulateGrid(Optional ByVal BillID As Int32 = 0)

        LoadDataTables(BillID)
        GridBind()

        FillData()

    End Sub

    ''' <summary>
    ''' Only a button captioned "Refresh" does anything: it re-queries the active locations. Other
    ''' buttons pass through untouched.
    ''' </summary>
    Private Sub lkpLocation_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lkpLocation.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateLocations()
        End If
    End Sub

    Sub PopulateLocations()

        ' Only active locations are listed. Code is the value member and Name is the display
        ' member. FillData later converts this Code with CLng, so codes have to be numeric.
        Dim strQuery As String = "Select Code, Name From LocationsManager Where IsActive=1 Order By Code"
        Dim lTable As DataTable = mdlGeneral.ExecuteDataTable(strQuery, Nothing)
        XtraSuiteFunctions.SearchLookupEdit(Me.lkpLocation, lTable, 8, 490, "Code", "Name", "Code,Name", "100,130", "Code,Name", "Name", "")

    End Sub


    ''' <summary>
    ''' Each table is first created empty and then replaced by a query result. The attribute-name
    ''' list is reloaded every time together with the two grids.
    ''' </summary>
    Private Sub LoadDataTables(ByVal BillID As Int32)

        DT_Input = New DataTable
        DT_Output = New DataTable
        DT_Attributes = New DataTable

        DT_Input = mdlGeneral.ExecuteDataTable("Select cast(ProductCode as nvarchar) as Item, Quantity, Unit, UnitCost, Amount, InventoryCreditAccount From BillOfMaterial_Input Where BillID=" & BillID & " Order By RowID", Nothing)

        ' The output query also reads the stored Attributes value. It is passed to
        ' mdlGeneral.SplitAttributesInDataTable before the table is bound, so GridBind places
        ' columns using the table as that call leaves it.
        DT_Output = mdlGeneral.ExecuteDataTable("Select cast(ProductCode as nvarchar) as Item, Attributes, Quantity, Unit, SalePrice as UnitPrice, Amount, InventoryDebitAccount From BillOfMaterial_Output Where BillID=" & BillID & " Order By RowID", Nothing)
        mdlGeneral.SplitAttributesInDataTable(DT_Output)

        DT_Attributes = mdlGeneral.ExecuteDataTable("Select distinct Name, ListBox from ItemAttributes Order By ListBox", Nothing)

        ' In "NEW" or "EDIT" each grid gets one empty row to type into. In "VIEW" no row is added,
        ' so a past bill shows exactly the rows it was saved with.
        If Form_Status <> "VIEW" Then
            DT_Input.Rows.Add(DT_Input.NewRow)
            DT_Output.Rows.Add(DT_Output.NewRow)
        End If

    End Sub

    ''' <summary>
    ''' Binds both tables and rebuilds their columns from the schema with PopulateColumns. For the
    ''' input grid, the "VIEW" branch passes False as the fifth argument where the editing branch
    ''' passes True, for Item, Quantity and InventoryCreditAccount. GridView_Detail_Custom is
    ''' applied only in the editing branch.
    ''' </summary>
    Private Sub GridBind()

        Me.GridInput.DataSource = DT_Input
        Me.GridInput.MainView.PopulateColumns()

        If Form_Status = "NEW" Or Form_Status = "EDIT" Then

            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Item", 350, False, True, False, True, True, 0)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Quantity", 150, False, True, False, True, True, 1)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Unit", 150, False, False, False, True, True, 2)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "UnitCost", 150, False, False, False, True, True, 3)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Amount", 150, False, False, False, True, True, 4)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "InventoryCreditAccount", 150, False, True, False, True, True, 5)
            XtraSuiteFunctions.GridView_Detail_Custom(Me.GridViewInput)

        ElseIf Form_Status = "VIEW" Then

            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Item", 350, False, False, False, True, True, 0)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Quantity", 150, False, False, False, True, True, 1)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Unit", 150, False, False, False, True, True, 2)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "UnitCost", 150, False, False, False, True, True, 3)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "Amount", 150, False, False, False, True, True, 4)
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, "InventoryCreditAccount", 150, False, False, False, True, True, 5)

        End If

        ' The input grid borrows RepositoryItemSpinEdit2 and RepositoryItemCalcEdit2, which the
        ' designer registers on GridOutput. A change to those two items therefore shows up in the
        ' input grid as well.
        GridViewInput.Columns("Quantity").DisplayFormat.FormatString = "c"
        GridViewInput.Columns("Quantity").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewInput.Columns("Quantity").ColumnEdit = RepositoryItemSpinEdit2

        GridViewInput.Columns("UnitCost").DisplayFormat.FormatString = "c"
        GridViewInput.Columns("UnitCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewInput.Columns("UnitCost").ColumnEdit = RepositoryItemCalcEdit2

        GridViewInput.Columns("Amount").DisplayFormat.FormatString = "c"
        GridViewInput.Columns("Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewInput.Columns("Amount").ColumnEdit = RepositoryItemCalcEdit2
        '-----------------------------------'-----------------------------------'-----------------------------------


        Me.GridOutput.DataSource = DT_Output
        ' Output columns are positioned with DT_Output.Columns.IndexOf, so they keep the table's
        ' column order, including any columns added by the attribute split. Unit and Amount get
        ' False as the seventh argument while the other columns get True.
        Me.GridOutput.MainView.PopulateColumns()

        If Form_Status = "NEW" Or Form_Status = "EDIT" Then

            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Item", 350, False, True, False, True, True, DT_Output.Columns.IndexOf("Item"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Quantity", 150, False, True, False, True, True, DT_Output.Columns.IndexOf("Quantity"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Unit", 150, False, False, False, True, False, DT_Output.Columns.IndexOf("Unit"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "UnitPrice", 150, False, True, False, True, True, DT_Output.Columns.IndexOf("UnitPrice"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Amount", 150, False, False, False, True, False, DT_Output.Columns.IndexOf("Amount"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "InventoryDebitAccount", 150, False, True, False, True, True, DT_Output.Columns.IndexOf("InventoryDebitAccount"))
            XtraSuiteFunctions.GridView_Detail_Custom(Me.GridViewOutput)

        ElseIf Form_Status = "VIEW" Then

            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Item", 350, False, False, False, True, True, DT_Output.Columns.IndexOf("Item"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Quantity", 150, False, False, False, True, True, DT_Output.Columns.IndexOf("Quantity"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Unit", 150, False, False, False, True, False, DT_Output.Columns.IndexOf("Unit"))
            ' In "VIEW", UnitPrice keeps True as its fifth argument, unlike every other output
            ' column in this branch.
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "UnitPrice", 150, False, True, False, True, True, DT_Output.Columns.IndexOf("UnitPrice"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "Amount", 150, False, False, False, True, False, DT_Output.Columns.IndexOf("Amount"))
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, "InventoryDebitAccount", 150, False, False, False, True, True, DT_Output.Columns.IndexOf("InventoryDebitAccount"))

        End If

        ' The output grid in turn uses RepositoryItemSpinEdit1 and RepositoryItemCalcEdit1, the
        ' items the designer registers on GridInput.
        GridViewOutput.Columns("Quantity").DisplayFormat.FormatString = "c"
        GridViewOutput.Columns("Quantity").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewOutput.Columns("Quantity").ColumnEdit = RepositoryItemSpinEdit1

        GridViewOutput.Columns("UnitPrice").DisplayFormat.FormatString = "c"
        GridViewOutput.Columns("UnitPrice").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewOutput.Columns("UnitPrice").ColumnEdit = RepositoryItemCalcEdit1

        GridViewOutput.Columns("Amount").DisplayFormat.FormatString = "c"
        GridViewOutput.Columns("Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewOutput.Columns("Amount").ColumnEdit = RepositoryItemCalcEdit1

    End Sub

    ''' <summary>
    ''' Any exception is shown in a message box and swallowed. Editors that come after the failing
    ''' step are then left as they were, and the caller continues as if nothing happened.
    ''' </summary>
    Sub FillData()

        Try

            Dim strAttributeName As String
            Dim tbl As New DataTable


            ' With no location, CurrentStock is the product's CurrentStockLoose. With a location,
            ' the left join adds up that location's StockByLocation rows for each product, and
            ' coalesce turns a missing row into 0. Example: rows with stock 5 and 3 for one
            ' product (different attributes) give 8, and a product with no row at the location
            ' gives 0.
            If lkpLocation.EditValue Is Nothing Then
                tbl = mdlGeneral.ExecuteDataTable("Select Code, Name as Item, Unit, CurrentStockLoose as CurrentStock From ProductsManager Order By Name", Nothing)
            Else
                tbl = mdlGeneral.ExecuteDataTable("Select P.Code, Name as Item, Unit, sum(coalesce(Stock, 0)) as CurrentStock From ProductsManager P Left Join (select * from StockByLocation Where LocationCode= " & CLng(lkpLocation.EditValue) & ") L on P.Code=L.ProductCode Group By P.Code, Name, Unit Order By Name", Nothing)
            End If

            GridViewInput.Columns("Item").ColumnEdit = Nothing
            GridViewOutput.Columns("Item").ColumnEdit = Nothing

            ' One product table supplies both lookups, so the output item list also shows stock
            ' for the chosen location. Code is the value stored in the Item cell, and the save
            ' code uses it as the product code.
            GridViewInput.Columns("Item").ColumnEdit = XtraSuiteFunctions.GridView_SearchLookupEdit(tbl, 8, 150, "Code", "Item", "Code,Item,Unit,CurrentStock", "80,150,60,60", "Item Code,Item Name, Unit, Current Stock", "Item", "")
            GridViewOutput.Columns("Item").ColumnEdit = XtraSuiteFunctions.GridView_SearchLookupEdit(tbl, 8, 150, "Code", "Item", "Code,Item,Unit,CurrentStock", "80,150,60,60", "Item Code,Item Name, Unit, Current Stock", "Item", "")


            ' One output column is added for each attribute name, with a lookup of that name's
            ' distinct values. The column's Tag is set to "Attribute" here and nowhere else in
            ' this class.
            If Utility.GlobalOptions.bItemAttributes Then

                For Each dr As DataRow In DT_Attributes.Rows

                    strAttributeName = dr("Name")

                    XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, strAttributeName, -1, True, True, True, True, DT_Output.Columns.IndexOf(strAttributeName))

                    ' Apostrophes in the name are doubled so the SQL string literal stays intact.
                    ' For example, a name like O'Brien is sent as O''Brien.
                    Dim dtAttributesValues As DataTable = mdlGeneral.ExecuteDataTable("Select Value as Value from ItemAttributes Where Name='" & Replace(dr("Name").ToString(), "'", "''") & "' Order By Value", Nothing)
                    GridViewOutput.Columns(dr("Name")).ColumnEdit = XtraSuiteFunctions.GridView_LookupEdit(dtAttributesValues, 8, 100, "Value", "Value", "Value", "100", "Value")

                    GridViewOutput.Columns(dr("Name")).Tag = "Attribute"

                Next

            End If

            ' The strAttributeName variable is reused here to hold the account column name. Both
            ' account lookups list the leaf accounts under Assets for g_SelectedCompanyCode. The
            ' input grid gets the credit account and the output grid gets the debit account.
            strAttributeName = "InventoryCreditAccount"
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewInput, strAttributeName, -1, True, True, True, True, DT_Input.Columns.IndexOf(strAttributeName))
            GridViewInput.Columns(strAttributeName).ColumnEdit = XtraSuiteFunctions.GridView_LookupEdit(mdlGeneral.GetLeafNodeAccountsList(mdlGeneral.g_SelectedCompanyCode, mdlGeneral.AccountHeaders.Assets), 8, 100, "AccountCode", "AccountCodeName", "AccountCode,AccountName,AccountType", "150,150,150", "AccountCode,AccountName,AccountType")

            strAttributeName = "InventoryDebitAccount"
            XtraSuiteFunctions.GridView_Column_Setup(Me.GridViewOutput, strAttributeName, -1, True, True, True, True, DT_Output.Columns.IndexOf(strAttributeName))
            GridViewOutput.Columns(strAttributeName).ColumnEdit = XtraSuiteFunctions.GridView_LookupEdit(mdlGeneral.GetLeafNodeAccountsList(mdlGeneral.g_SelectedCompanyCode, mdlGeneral.AccountHeaders.Assets), 8, 100, "AccountCode", "AccountCodeName", "AccountCode,AccountName,AccountType", "150,150,150", "AccountCode,AccountName,AccountType")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works on the focused row only. A DBNull Item becomes 0, and the check that follows skips the
    ''' row. Unit and UnitCost are read again each time Item or Quantity changes, so UnitCost always
    ''' follows mdlGeneral.GetAverageCostForLoose.
    ''' </summary>
    Private Sub SetProductInfoForInput()

        Dim nProductID As Int32 = If(IsDBNull(GridViewInput.GetRowCellValue(GridViewInput.FocusedRowHandle, "Item")), 0, GridViewInput.GetRowCellValue(GridViewInput.FocusedRowHandle, "Item"))
        If nProductID > 0 Then

            Dim strSQL As String = "Select Unit From ProductsManager Where Code=" & nProductID
            Dim strUnit As String = mdlGeneral.ExecuteScalarQuery(strSQL, Nothing)
            GridViewInput.SetRowCellValue(GridViewInput.FocusedRowHandle, "Unit", strUnit)

            Dim strUnitCost As String = mdlGeneral.GetAverageCostForLoose(nProductID, Nothing)
            GridViewInput.SetRowCellValue(GridViewInput.FocusedRowHandle, "UnitCost", strUnitCost)

            Try
                ' Amount = Quantity × UnitCost. For example, 4 × 12.5 gives 50. If the
                ' multiplication throws (for example, Quantity is still blank), the exception is
                ' ignored and Amount keeps its previous value.
                GridViewInput.SetRowCellValue(GridViewInput.FocusedRowHandle, "Amount", (GridViewInput.GetRowCellValue(GridViewInput.FocusedRowHandle, "Quantity") * GridViewInput.GetRowCellValue(GridViewInput.FocusedRowHandle, "UnitCost")))
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Sets the unit from ProductsManager and Amount = Quantity × UnitPrice for the focused output
    ''' row. For example, 3 × 20 gives 60. This Amount is what gets stored on the output row, but
    ''' the stock value posted at save uses the averaged input cost instead.
    ''' </summary>
    Private Sub SetProductInfoForOutput()

        Dim nProductID As Int32 = If(IsDBNull(GridViewOutput.GetRowCellValue(GridViewOutput.FocusedRowHandle, "Item")), 0, GridViewOutput.GetRowCellValue(GridViewOutput.FocusedRowHandle, "Item"))
        If nProductID > 0 Then

            Dim strSQL As String = "Select Unit From ProductsManager Where Code=" & nProductID
            Dim strUnit As String = mdlGeneral.ExecuteScalarQuery(strSQL, Nothing)
            GridViewOutput.SetRowCellValue(GridViewOutput.FocusedRowHandle, "Unit", strUnit)

            Try
                GridViewOutput.SetRowCellValue(GridViewOutput.FocusedRowHandle, "Amount", (GridViewOutput.GetRowCellValue(GridViewOutput.FocusedRowHandle, "Quantity") * GridViewOutput.GetRowCellValue(GridViewOutput.FocusedRowHandle, "UnitPrice")))
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Multiplies Quantity by a "UnitPrice" value and writes the result to a "SubTotal" cell, first
    ''' for the focused row of the input view and then for the output view.
    ''' </summary>
    Private Sub CalculateSubTotal()

        Dim dblQuantity, dblSubTotal, dblUnitPrice As Double
        With GridViewInput
            dblQuantity = .GetRowCellValue(.FocusedRowHandle, "Quantity")
            dblUnitPrice = .GetRowCellValue(.FocusedRowHandle, "UnitPrice")
            dblSubTotal = dblUnitPrice * dblQuantity
            .SetRowCellValue(.FocusedRowHandle, "SubTotal", dblSubTotal)
        End With

        With GridViewOutput
            dblQuantity = .GetRowCellValue(.FocusedRowHandle, "Quantity")
            dblUnitPrice = .GetRowCellValue(.FocusedRowHandle, "UnitPrice")
            dblSubTotal = dblUnitPrice * dblQuantity
            .SetRowCellValue(.FocusedRowHandle, "SubTotal", dblSubTotal)
        End With

    End Sub

    ''' <summary>
    ''' Builds an unbound column at visible position 0 whose editor is a single trash-glyph button.
    ''' The text editor is disabled, so clicking the button is the only way to use it. The button's
    ''' ButtonClick is routed to btnDelete_ButtonClick.
    ''' </summary>
    Sub AddDeleteColumn(ByRef Grid As DevExpress.XtraGrid.GridControl, ByRef GridView As DevExpress.XtraGrid.Views.Grid.GridView)

        Dim repButt As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Dim deleteCol As New DevExpress.XtraGrid.Columns.GridColumn
        Dim btnSuperAppearanceObject As New DevExpress.Utils.SerializableAppearanceObject

        deleteCol.Caption = " "
        deleteCol.ColumnEdit = repButt
        deleteCol.FieldName = "colDelete"
        deleteCol.Name = "colDelete"
        deleteCol.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        deleteCol.UnboundType = DevExpress.Data.UnboundColumnType.Object
        deleteCol.Visible = True
        deleteCol.VisibleIndex = 0

        Grid.RepositoryItems.Add(repButt)
        repButt.AutoHeight = False
        repButt.AutoHeight = False

        repButt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Delete", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleLeft, My.Resources.Resources.Trash_16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), btnSuperAppearanceObject, "Delete this row", Nothing, Nothing, True)})

        repButt.Name = "btnDelete"
        repButt.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        AddHandler repButt.ButtonClick, AddressOf btnDelete_ButtonClick

        GridView.Columns.Add(deleteCol)

    End Sub

    ''' <summary>
    ''' The in-place ButtonEdit is hosted by the GridControl, so its Parent leads back to the grid;
    ''' the first view is used from there. For a DataTable-bound view, deleting a row that came from
    ''' the database marks it Deleted, while a row added since loading is removed outright. The
    ''' save-time count of Deleted rows relies on this.
    ''' </summary>
    Private Sub btnDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)

        Dim btn As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Dim grid As DevExpress.XtraGrid.GridControl = DirectCast(btn.Parent, DevExpress.XtraGrid.GridControl)
        Dim GridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.Views(0), DevExpress.XtraGrid.Views.Grid.GridView)
        GridView.DeleteRow(GridView.FocusedRowHandle)

    End Sub

    Private Sub btSave_Click(sender As System.Object, e As System.EventArgs) Handles btSave.Click

        If txtBillNo.Text = String.Empty Then
            ShowMessageToast(Me, "Bill No can't be blank.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtBillNo.Focus()
            Exit Sub
        End If

        ' A location is required because the stock check and every stock increment and decrement
        ' below are made per location.
        If lkpLocation.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please select Location.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            lkpLocation.Focus()
            Exit Sub
        End If

        If GridViewInput.RowCount = 0 Or GridViewOutput.RowCount = 0 Then
            ShowMessageToast(Me, "Please provide Input Material and Output Material Information.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If ValidateGridForNonItemAttributes(Me.GridViewInput) = False Then
            ShowMessageToast(Me, "Please provide all required values for input material.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        ' Attribute validation runs only when item attributes are enabled. On failure control
        ' jumps to R, which shows the message and exits. Otherwise GoTo P skips over the R block.
        If Utility.GlobalOptions.bItemAttributes Then
            If ValidateGridForAttributes(Me.GridViewInput) = False Then
                GoTo R
            End If
        End If

        ' The block starting at R can be reached only by the GoTo above, so its message appears
        ' only when attribute validation fails.
        GoTo P
R:
        ShowMessageToast(Me, "Please provide all values or no values for attributes for input material", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        Exit Sub
P:


        If ValidateGridForNonItemAttributes(Me.GridViewOutput) = False Then
            ShowMessageToast(Me, "Please provide all required values for output material.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If Utility.GlobalOptions.bItemAttributes Then
            If ValidateGridForAttributes(Me.GridViewOutput) = False Then
                GoTo R1
            End If
        End If
        GoTo P1
R1:
        ShowMessageToast(Me, "Please provide all values or no values for attributes for output material", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        Exit Sub
P1:


        ' Rows.Count includes rows marked Deleted, so they are counted through a Deleted row-state
        ' filter on the DefaultView and then subtracted. The filter is put back to CurrentRows
        ' right away, because the bound grid shows rows through that view. For example, 3 rows
        ' with 1 deleted leaves 2; if all 3 are deleted the result is 0 and the save stops.
        Dim nDeletedCount As Int32 = 0
        DT_Input.DefaultView.RowStateFilter = DataViewRowState.Deleted
        nDeletedCount = DT_Input.DefaultView.Count
        DT_Input.DefaultView.RowStateFilter = DataViewRowState.CurrentRows

        If DT_Input.Rows.Count - nDeletedCount <= 0 Then
            ShowMessageToast(Me, "System Can't Save Record Without Input Material Information.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            GridViewInput.FocusedColumn = GridViewInput.Columns("Item")
            Exit Sub
        End If

        '------------------------
        nDeletedCount = 0
        DT_Output.DefaultView.RowStateFilter = DataViewRowState.Deleted
        nDeletedCount = DT_Output.DefaultView.Count
        DT_Output.DefaultView.RowStateFilter = DataViewRowState.CurrentRows

        If DT_Output.Rows.Count - nDeletedCount <= 0 Then
            ShowMessageToast(Me, "System Can't Save Record Without Output Material Information.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            GridViewOutput.FocusedColumn = GridViewOutput.Columns("Item")
            Exit Sub
        End If

        ' Both new IDs are taken before BeginTransaction by calls that are not given oConn. A
        ' rollback later does not return them.
        Dim oConn As DBConn
        oConn = New DBConn
        Try

            oConn.Open()

            Dim nJournalVoucherID As Long = mdlGeneral.GetNewTransactionJournalID(g_SelectedCompanyCode)
            Dim nTransferID As UInt64 = mdlGeneral.GetNewIDFromTable("StockTransfers", "ID", Nothing)
            VoucherID = nJournalVoucherID

            ' Every write from here to CommitTransaction goes through oConn, so one commit or
            ' rollback covers the master row, the inputs, the outputs and the journal lines
            ' together.
            oConn.BeginTransaction(IsolationLevel.ReadCommitted)

            oConn.ExecuteNonQuery(cmd.GetCommand_BillOfMaterial_Master_Insert(txtBillNo.Text, dtpDate.EditValue, lkpLocation.EditValue, Me.txtRemarks.Text, g_SelectedCompanyCode, mdlGeneral.LoginedUserName), True)

            ' Running totals over the input rows. Dividing cost by quantity after the loop gives
            ' the unit cost used for every output row.
            Dim dTotalFIFOCost_Input As Double = 0
            Dim dTotalQuantity_Input As Double = 0

            Dim strProductCode As String
            Dim dblQuantity As Double, dblAmount As Double
            Dim strUnit As String, strUnitCost As String
            Dim strInventoryCreditAccount As String

            '*******************************************
            '-----------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1-----------------
            '*******************************************
            For i As Integer = 0 To GridViewInput.RowCount - 1

                ' Rows whose Item is Nothing are skipped, and so are their totals, stock changes
                ' and journal lines.
                If Not GridViewInput.GetRowCellValue(i, "Item") Is Nothing Then

                    strProductCode = GridViewInput.GetRowCellValue(i, "Item")

                    dblAmount = GridViewInput.GetRowCellValue(i, "Amount")
                    dTotalFIFOCost_Input += dblAmount


                    ' A DBNull quantity counts as 0, and the check below then rejects it. The
                    ' rejection rolls back the master row and any input rows already written, and
                    ' the Finally block closes the connection.
                    dblQuantity = If(IsDBNull(GridViewInput.GetRowCellValue(i, "Quantity")), 0, GridViewInput.GetRowCellValue(i, "Quantity"))
                    dTotalQuantity_Input += dblQuantity

                    If dblQuantity <= 0 Then
                        ShowMessageToast(Me, "Please enter Quantity greater than 0 for Input Material", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        oConn.RollbackTransaction()
                        Exit Sub
                    End If

                    Dim strAttributes_Input_Input As String
                    ' This attribute string is the key for the stock check, both decrements, the
                    ' ledger row, the transfer row, the saved input row and the journal line for
                    ' this input row.
                    strAttributes_Input_Input = mdlGeneral.GetSelectedAttributesFromGrid(Me.GridViewInput, i, Nothing)

                    ' The check runs on oConn after the decrements for earlier rows in this same
                    ' transaction. Example: two rows of the same product for 6 and then 5, with 10
                    ' in stock at the location. The first passes and leaves 4; the second then
                    ' fails, and the whole bill rolls back.
                    If mdlGeneral.GetStockForProductAttributesLocationWise(lkpLocation.EditValue, strProductCode, strAttributes_Input_Input, oConn) < dblQuantity Then
                        ShowMessageToast(Me, "The selected location doesn't have sufficient stock.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        oConn.RollbackTransaction()
                        Exit Sub
                    End If


                    ' The opening figures are read through oConn before the decrements below, and
                    ' the closing figures subtract this row's quantity and amount from them.
                    ' Example: read 20 units worth 150, quantity 4, amount 50, giving a closing of
                    ' 16 units worth 100.
                    Dim dblOpeningStock As Double = mdlGeneral.GetStockForProductAttributes(strProductCode, strAttributes_Input_Input, oConn)
                    Dim dblClosingStock As Double = dblOpeningStock - dblQuantity
                    Dim dblOpeningValue As Double = mdlGeneral.GetCurrentValueForProductAttributes(strProductCode, strAttributes_Input_Input, oConn)
                    Dim dblClosingValue As Double = dblOpeningValue - dblAmount

                    ' Takes the row's quantity and amount off the product's overall loose stock
                    ' and value. The product code is quoted with its apostrophes doubled.
                    oConn.ExecuteNonQuery("UPDATE ProductsManager SET CurrentValue = CurrentValue - " & dblAmount & ", CurrentStockLoose = CurrentStockLoose - " & dblQuantity & " WHERE Code='" & Replace(strProductCode, "'", "''") & "'")

                    '****************************************
                    'REDUCE ITEM QUANTITY BUT ALSO RETAIL_SALE_ITEM_ATTRIBUTES AS PER LIFO/FIFO

                    'Reducing Item Quantity
                    oConn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_UpdateDecrementStock(strProductCode, strAttributes_Input_Input, dblQuantity, dblAmount), True)
                    ' Decrements the chosen location's stock for the same product and attributes
                    ' by the same quantity and amount.
                    oConn.ExecuteNonQuery(cmd.GetCommand_StockByLocation_UpdateDecrementStock(lkpLocation.EditValue, strProductCode, strAttributes_Input_Input, dblQuantity, dblAmount), True) 'UPDATE ITEM STOCK LOCATION WISE

                    ' The ledger row is keyed by bill number and the Bill_Of_Material source name,
                    ' with 0 for both of the numeric arguments that follow the company code.
                    oConn.ExecuteNonQuery(cmd.GetCommand_InventoryLedger_Insert(dtpDate.EditValue, strProductCode, txtBillNo.Text, GetSourceName(Sources.Bill_Of_Material), dblOpeningStock, dblClosingStock, dblOpeningValue, dblClosingValue, g_SelectedCompanyCode, 0, 0, strAttributes_Input_Input), True)

                    'Update Item Movement table
                    oConn.ExecuteNonQuery(cmd.GetCommand_StockTransfers_Insert(CType(nTransferID, Decimal), i + 1, dtpDate.EditValue, GetSourceName(Sources.Bill_Of_Material), lkpLocation.EditValue, strProductCode, strAttributes_Input_Input, dblQuantity, mdlGeneral.LoginedUserName), True)

                    '****************************************
                    strUnit = GridViewInput.GetRowCellValue(i, "Unit")
                    ' Unit and UnitCost are read from the grid as strings and stored unchanged on
                    ' the input row.
                    strUnitCost = GridViewInput.GetRowCellValue(i, "UnitCost")
                    strInventoryCreditAccount = GridViewInput.GetRowCellValue(i, "InventoryCreditAccount")

                    ' RowID is the grid index plus 1, so skipped rows leave gaps in the numbering.
                    ' LoadDataTables orders by RowID when it reads the bill back.
                    oConn.ExecuteNonQuery(cmd.GetCommand_BillOfMaterial_Input_Insert(txtBillNo.Text, i + 1, strProductCode, strAttributes_Input_Input, dblQuantity, strUnit, strUnitCost, dblAmount, strInventoryCreditAccount), True)

                    ' Cleared once for every input row, so when the loop ends the list holds only
                    ' the last processed input row's entry. The output loop then appends its own
                    ' entries to that.
                    g_AccountsListForVoucher.Clear()

                    ' Every value stays -1 except product and quantity, which are set from the row
                    ' below.
                    Dim nJVSPProductID As Long = -1
                    Dim nJVSPQuantity As Double = -1
                    Dim nJVSPResourceID As Long = -1
                    Dim nJVSPShareID As Long = -1
                    Dim nJVSPPartnerID As Long = -1


                    Dim strAccountReference3 As String = mdlGeneral.CStandardDate(dtpDate.EditValue)
                    Dim strAccountReference4 As String = GetSourceName(Sources.Bill_Of_Material)
                    ' Converting the bill number text to Long throws if it isn't numeric. The
                    ' outer Catch then rolls back the transaction.
                    Dim nAccountReference5 As Long = txtBillNo.Text

                    Dim nReference1 As Int64 = -1
                    Dim nReference2 As Int64 = -1

                    Dim strAccountingNarration As String = "Bill of Material # " & nAccountReference5

                    Dim strAccountCode As String = GridViewInput.GetRowCellValue(i, "InventoryCreditAccount")

                    ' Assigning the string product code to a Long requires the code to be numeric,
                    ' the same way it is used in the queries that filter on Code.
                    nJVSPProductID = strProductCode
                    nJVSPQuantity = dblQuantity
                    Dim dblCreditAmount As Double = dblAmount
                    Dim dblDebitAmount As Double = 0
                    ' Debitor is passed for both the input credit and the output debit postings.
                    ' The direction comes only from which of the two amounts is non-zero.
                    Dim nAccType As AccountTypes = AccountTypes.Debitor

                    ' The balances before and after DebitOrCreditAccount are both read through
                    ' oConn, so the closing figure includes this posting. Both go into the journal
                    ' entry.
                    g_AccountOpeningBalance = GetAccountClosingBalance(strAccountCode, g_SelectedCompanyCode, oConn)

                    g_DebitOrCreditAmount = DebitOrCreditAccount(strAccountCode, nAccType, g_SelectedCompanyCode, dblDebitAmount, dblCreditAmount, oConn)
                    g_AccountClosingBalance = GetAccountClosingBalance(strAccountCode, g_SelectedCompanyCode, oConn)

                    InsertJournalEntry(nJournalVoucherID, strAccountReference3, strAccountReference4, nAccountReference5, strAccountCode, nReference1, nJVSPProductID, nJVSPQuantity, nReference2, nJVSPResourceID, nJVSPShareID, nJVSPPartnerID, strAccountingNarration, dblDebitAmount, dblCreditAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, oConn, strAttributes_Input_Input)

                    g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(strAccountCode, GetAccountNameForCode(strAccountCode, oConn), strAccountingNarration, dblDebitAmount, dblCreditAmount))


                End If

            Next

            '*******************************************
            '-----------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1----------------------------------STEP 1-----------------
            '*******************************************




            Dim dUnitPrice_FIFO_Amount As Double = dTotalFIFOCost_Input / dTotalQuantity_Input

            ' Output quantities are summed in a first pass, before any output row is written, so a
            ' mismatch rolls back having written only the master row and the input rows.
            Dim dTotalQuantity_Output As Double = 0

            '*******************************************
            '-----------------------STEP 2----------------------------------STEP 2----------------------------------STEP 2----------------------------------STEP 2----------------------------------STEP 2----------------------------------STEP 2----------------------------------STEP 2-----------------
            '*******************************************
            For i As Integer = 0 To GridViewOutput.RowCount - 1

                ' Only rows with an Item are counted, which matches the set of rows the second
                ' pass writes.
                If Not GridViewOutput.GetRowCellValue(i, "Item") Is Nothing Then

                    dTotalQuantity_Output += CDbl(If(IsDBNull(GridViewOutput.GetRowCellValue(i, "Quantity")), 0, GridViewOutput.GetRowCellValue(i, "Quantity")))

                End If

            Next

            ' The equality test is exact on Double values. Example: inputs of 4 with amount 50 and
            ' 6 with amount 90 give 140 / 10 = 14 per unit. Outputs must then total exactly 10,
            ' for example 7 and 3, which are valued at 98 and 42.
            If dTotalQuantity_Input <> dTotalQuantity_Output Then
                ShowMessageToast(Me, "Input Quantity must be equal to Output Quantity", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                oConn.RollbackTransaction()
                Exit Sub
            End If

            ' The second pass writes each output row. Each output row is a product gained, so
            ' every stock figure is incremented rather than decremented.
            For i As Integer = 0 To GridViewOutput.RowCount - 1

                If Not GridViewOutput.GetRowCellValue(i, "Item") Is Nothing Then

                    strProductCode = GridViewOutput.GetRowCellValue(i, "Item")
                    dblQuantity = If(IsDBNull(GridViewOutput.GetRowCellValue(i, "Quantity")), 0, GridViewOutput.GetRowCellValue(i, "Quantity"))
                    ' The UnitPrice Object is converted implicitly to Double, so a price such as
                    ' 12.5 is stored as it is.
                    Dim nUnitPrice As Double = If(IsDBNull(GridViewOutput.GetRowCellValue(i, "UnitPrice")), 0, GridViewOutput.GetRowCellValue(i, "UnitPrice"))


                    ' Zero or negative quantities stop the save here, after inputs have already
                    ' been written in the open transaction. This branch has no RollbackTransaction
                    ' call; the Finally block closes oConn.
                    If dblQuantity <= 0 Then
                        ShowMessageToast(Me, "Please enter Quantity greater than 0 for Output Material", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        Exit Sub
                    End If

                    Dim strAttributes_Input_Output As String
                    strAttributes_Input_Output = mdlGeneral.GetSelectedAttributesFromGrid(Me.GridViewOutput, i, Nothing)

                    ' The stock value comes from the averaged input cost, not from the grid's
                    ' Amount. With 14 per unit, an output of 7 adds 98 to CurrentValue.
                    dblAmount = dUnitPrice_FIFO_Amount * dblQuantity
                    oConn.ExecuteNonQuery("UPDATE ProductsManager SET CurrentValue = CurrentValue + " & dblAmount & ", CurrentStockLoose = CurrentStockLoose + " & dblQuantity & " WHERE Code='" & Replace(strProductCode, "'", "''") & "'")

                    ' Despite its name, this variable now holds the output row's
                    ' InventoryDebitAccount. It is used for the attribute stock accounts and for
                    ' the saved output row.
                    strInventoryCreditAccount = GridViewOutput.GetRowCellValue(i, "InventoryDebitAccount")

                    Dim dblOpeningStock As Double = mdlGeneral.GetStockForProductAttributes(strProductCode, strAttributes_Input_Output, oConn)
                    ' As with inputs, the opening figures are read before the increments below, and
                    ' the closing figures add this row's quantity and amount to them.
                    Dim dblClosingStock As Double = dblOpeningStock + dblQuantity
                    Dim dblOpeningValue As Double = mdlGeneral.GetCurrentValueForProductAttributes(strProductCode, strAttributes_Input_Output, oConn)
                    Dim dblClosingValue As Double = dblOpeningValue + dblAmount

                    '****************************************

                    'Increment Item Quantity
                    If oConn.ExecuteScalar("Select 1 From [ItemAttributesCurrentStock] Where ProductCode='" & Replace(strProductCode, "'", "''") & "' And Attributes='" & Replace(strAttributes_Input_Output, "'", "''") & "'") Is Nothing Then
                        ' No stock row yet exists for this product and attribute combination, so
                        ' one is inserted with this quantity, amount and account. The existing-row
                        ' branch increments the stock instead and updates the accounts separately.
                        oConn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_Insert(strProductCode, strAttributes_Input_Output, dblQuantity, dblAmount, strInventoryCreditAccount, "", ""), True)
                    Else
                        oConn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_UpdateIncrementStock(strProductCode, strAttributes_Input_Output, dblQuantity, dblAmount), True)
                        oConn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_UpdateAccounts(strProductCode, strAttributes_Input_Output, strInventoryCreditAccount, "", ""), True)
                    End If

                    'Increment Item Quantity
                    If oConn.ExecuteScalar("Select 1 From [StockByLocation] Where LocationCode='" & Replace(lkpLocation.EditValue.ToString, "'", "''") & "' And ProductCode='" & Replace(strProductCode, "'", "''") & "' And Attributes='" & Replace(strAttributes_Input_Output, "'", "''") & "'") Is Nothing Then
                        ' Same insert-or-increment rule for the chosen location. The location code
                        ' is compared as a quoted string with its apostrophes doubled.
                        oConn.ExecuteNonQuery(cmd.GetCommand_StockByLocation_Insert(lkpLocation.EditValue, strProductCode, strAttributes_Input_Output, dblQuantity, dblAmount), True)
                    Else
                        oConn.ExecuteNonQuery(cmd.GetCommand_StockByLocation_UpdateIncrementStock(lkpLocation.EditValue, strProductCode, strAttributes_Input_Output, dblQuantity, dblAmount), True)
                    End If

                    '****************************************

                    oConn.ExecuteNonQuery(cmd.GetCommand_InventoryLedger_Insert(dtpDate.EditValue, strProductCode, txtBillNo.Text, GetSourceName(Sources.Bill_Of_Material), dblOpeningStock, dblClosingStock, dblOpeningValue, dblClosingValue, g_SelectedCompanyCode, 0, 0, strAttributes_Input_Output), True)

                    'Update Item Movement table
                    oConn.ExecuteNonQuery(cmd.GetCommand_StockTransfers_Insert(CType(nTransferID, Decimal), i + 1, dtpDate.EditValue, GetSourceName(Sources.Bill_Of_Material), lkpLocation.EditValue, strProductCode, strAttributes_Input_Output, dblQuantity, mdlGeneral.LoginedUserName), True)

                    '****************************************
                    strUnit = GridViewOutput.GetRowCellValue(i, "Unit")
                    ' This Amount is the grid's Quantity × UnitPrice and is what the output row
                    ' stores. For example, 7 at a price of 20 stores 140, while the stock value
                    ' posted above was 98.
                    Dim strAmount As String = GridViewOutput.GetRowCellValue(i, "Amount")

                    oConn.ExecuteNonQuery(cmd.GetCommand_BillOfMaterial_Output_Insert(txtBillNo.Text, i + 1, strProductCode, strAttributes_Input_Output, dblQuantity, strUnit, nUnitPrice, strAmount, strInventoryCreditAccount, Date.MinValue, 0D), True)

                    '*******************************************
                    '-----------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3-----------------
                    '*******************************************


                    Dim nJVSPProductID As Long = -1
                    ' Placeholders as on the input side; only product and quantity are set from
                    ' the row.
                    Dim nJVSPQuantity As Double = -1
                    Dim nJVSPResourceID As Long = -1
                    Dim nJVSPShareID As Long = -1
                    Dim nJVSPPartnerID As Long = -1


                    Dim strAccountReference3 As String = mdlGeneral.CStandardDate(dtpDate.EditValue)
                    Dim strAccountReference4 As String = GetSourceName(Sources.Bill_Of_Material)
                    ' The same numeric conversion of the bill number is done for each output row,
                    ' and a failure rolls everything back.
                    Dim nAccountReference5 As Long = txtBillNo.Text

                    Dim nReference1 As Int64 = -1
                    Dim nReference2 As Int64 = -1

                    Dim strAccountingNarration As String = "Bill of Material # " & nAccountReference5

                    Dim strAccountCode As String = GridViewOutput.GetRowCellValue(i, "InventoryDebitAccount")
                    nJVSPProductID = strProductCode
                    nJVSPQuantity = dblQuantity
                    Dim dblCreditAmount As Double = 0
                    ' The debit equals the averaged amount, so when quantities match, the debits
                    ' add up to the input credits. In the earlier example, credits of 50 + 90 =
                    ' 140 are matched by debits of 98 + 42 = 140, within Double rounding.
                    Dim dblDebitAmount As Double = dblAmount
                    Dim nAccType As AccountTypes = AccountTypes.Debitor

                    g_AccountOpeningBalance = GetAccountClosingBalance(strAccountCode, g_SelectedCompanyCode, oConn)

                    g_DebitOrCreditAmount = DebitOrCreditAccount(strAccountCode, nAccType, g_SelectedCompanyCode, dblDebitAmount, dblCreditAmount, oConn)
                    g_AccountClosingBalance = GetAccountClosingBalance(strAccountCode, g_SelectedCompanyCode, oConn)

                    InsertJournalEntry(nJournalVoucherID, strAccountReference3, strAccountReference4, nAccountReference5, strAccountCode, nReference1, nJVSPProductID, nJVSPQuantity, nReference2, nJVSPResourceID, nJVSPShareID, nJVSPPartnerID, strAccountingNarration, dblDebitAmount, dblCreditAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, oConn, strAttributes_Input_Output)


                    ' Each output line is appended under the same nJournalVoucherID as the input
                    ' lines.
                    g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(strAccountCode, GetAccountNameForCode(strAccountCode, oConn), strAccountingNarration, dblDebitAmount, dblCreditAmount))

                End If

            Next


            '*******************************************
            '-----------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3----------------------------------STEP 3-----------------
            '*******************************************


            oConn.CommitTransaction()

            ' Reached only after the commit. The form then returns to a new bill and the history
            ' grid shows the bill just saved.
            ShowMessageToast(Me, "Output Material Processed.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            ResetControls()

            LoadHistoryGrid()
        Catch ex As Exception
            ' Any exception in the block, including a failed text-to-number conversion, undoes
            ' every write made since BeginTransaction.
            oConn.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            ' Runs on every path, including the early Exit Sub returns inside the Try block.
            oConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Re-enables Save, which a history double-click turns off. PopulateGrid runs while the
    ''' previous location is still selected, so the new item lookups show that location's stock; the
    ''' location is cleared only afterwards. Remarks and date keep their values.
    ''' </summary>
    Sub ResetControls()

        Form_Status = "NEW"
        btSave.Enabled = True

        PopulateGrid()

        lkpLocation.EditValue = Nothing
        txtBillNo.Text = mdlGeneral.GetMaxID("BillOfMaterial_Master", "BillID")

    End Sub


    ''' <summary>
    ''' Only Item and Quantity trigger the refresh. The Unit, UnitCost and Amount values it writes
    ''' raise this event again but are ignored here, so the refresh does not repeat itself.
    ''' </summary>
    Private Sub GridViewInput_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles GridViewInput.CellValueChanged

        If e.Column.FieldName = "Item" Or e.Column.FieldName = "Quantity" Then
            SetProductInfoForInput()
        End If

    End Sub

    Private Sub GridViewOutput_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles GridViewOutput.CellValueChanged

        ' UnitPrice also triggers a refresh here, because the output Amount is computed from it.
        If e.Column.FieldName = "Item" Or e.Column.FieldName = "Quantity" Or e.Column.FieldName = "UnitPrice" Then
            SetProductInfoForOutput()
        End If

    End Sub

    Private Sub GridViewInput_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Delete removes the focused row at once, with no confirmation. The count of Deleted rows at
    ''' save time treats it the same as a button delete.
    ''' </summary>
    Private Sub GridViewInput_KeyUp(sender As Object, e As KeyEventArgs) Handles GridViewInput.KeyUp
        If e.KeyCode = Keys.Delete Then
            GridViewInput.DeleteRow(GridViewInput.FocusedRowHandle)
        End If
    End Sub

    Private Sub GridViewOutput_KeyUp(sender As Object, e As KeyEventArgs) Handles GridViewOutput.KeyUp
        If e.KeyCode = Keys.Delete Then
            GridViewOutput.DeleteRow(GridViewOutput.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' New and Clear both do the same reset.
    ''' </summary>
    Private Sub btNew_Click(sender As System.Object, e As System.EventArgs) Handles btNew.Click
        ResetControls()
    End Sub

    Private Sub btClearAll_Click(sender As System.Object, e As System.EventArgs) Handles btClearAll.Click
        ResetControls()
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub GridHistory_DoubleClick(sender As System.Object, e As System.EventArgs) Handles GridHistory.DoubleClick

        ' The BillID is read as Long and passed to PopulateGrid's Int32 parameter, so values
        ' beyond the Int32 range fail at that conversion.
        Dim BillID As Long = GridViewHistory.GetRowCellValue(GridViewHistory.FocusedRowHandle, "BillID")

        ' Set before PopulateGrid so the tables get no blank row and GridBind uses the "VIEW"
        ' column setup.
        Form_Status = "VIEW"
        PopulateGrid(BillID)

        Dim strQuery As String = "Select * from BillOfMaterial_Master Where BillID=" & BillID

        Dim tbl As DataTable = mdlGeneral.ExecuteDataTable(strQuery, Nothing)
        If tbl.Rows.Count > 0 Then
            txtBillNo.Text = tbl.Rows(0)("BillID")
            dtpDate.EditValue = tbl.Rows(0)("BillDate")
            txtRemarks.Text = tbl.Rows(0)("Remarks")
            ' Filling the location here does not rebuild the item lookups, which PopulateGrid
            ' built above from whichever location was selected before.
            lkpLocation.EditValue = tbl.Rows(0)("LocationCode")
        End If

        XtraTabControl1.SelectedTabPage = XtraTabPageNew
        ' Save stays disabled until ResetControls turns it back on through New or Clear.
        btSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilding through FillData swaps the item lookups so that Current Stock reflects the chosen
    ''' location. It also re-creates the attribute and account editors.
    ''' </summary>
    Private Sub lkpLocation_EditValueChanged(sender As Object, e As EventArgs) Handles lkpLocation.EditValueChanged

        FillData()

    End Sub

End Class
