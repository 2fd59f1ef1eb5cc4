Imports TelsaZo.Utility


Partial Public Class PurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads only active suppliers, ordered by name, into lkpSuppliers with Code as the value and
    ''' Name as the display text. The left joins keep a supplier listed even when it has no matching
    ''' terms row or payable account. Called from Load and again after the Refresh and Add buttons.
    ''' </summary>
    Public Sub PopulateSuppliers()
        Dim strSQL As String
        Dim tbl As DataTable
        Dim db As DBConn = Nothing
        '0 Code
        '1 Name

        strSQL = "Select Suppliers.Code, Suppliers.Name, COA.AccountCode + ' --- ' + COA.Name as [Payment Account], " & _
            "Terms.[Description] as [Payment Terms] From Suppliers Left Join Terms on Suppliers.TermsCode=Terms.Code " & _
            "Left Join ChartOfAccounts COA on Suppliers.PayableAccountCode=COA.AccountCode Where Suppliers.IsActive=1 Order By Name"

        tbl = ExecuteDataTable(strSQL, db)
        ' The visible column names and the width list pair up in order, so Code is 100 wide and
        ' Name, Payment Account and Payment Terms are 130 each; adding a column to the query needs
        ' a matching width here.
        XtraSuiteFunctions.SearchLookupEdit(lkpSuppliers, tbl, 8, 490, "Code", "Name", "Code,Name,Payment Account,Payment Terms", "100,130,130,130", _
                                            "Code,Name,Payment Account,Payment Terms", "Name", "")
    End Sub


    ''' <summary>
    ''' The captions are compared exactly, so they must match the buttons that
    ''' LookupEdit_AddNewAndRefreshButtons adds in Load. After the modal manager closes, the list is
    ''' reloaded whether or not a supplier was added, so a new supplier can be picked at once.
    ''' </summary>
    Private Sub lkpSuppliers_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lkpSuppliers.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateSuppliers()
        ElseIf e.Button.Caption = "Add" Then
            Dim frm As New SuppliersManager
            frm.ShowDialog()
            PopulateSuppliers()
        End If
    End Sub


    ''' <summary>
    ''' Bound to SearchLookUpEditProducts through Handles despite its name. It follows the same
    ''' Refresh and Add pattern as the supplier lookup, reloading products after the modal
    ''' ProductsManager closes.
    ''' </summary>
    Private Sub SearchLookUpEditProducts_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SearchLookUpEditProducts.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateProductsSearchLookupEdit()
        ElseIf e.Button.Caption = "Add" Then
            Dim frm As New ProductsManager
            frm.ShowDialog()
            PopulateProductsSearchLookupEdit()
        End If
    End Sub


    ''' <summary>
    ''' The steps run in order: captions, grid columns, sizing and visibility by business type and
    ''' options, lookup buttons, suppliers and attributes, then mode-specific loading. Columns must
    ''' exist before anything refers to them by name or index.
    ''' </summary>
    Private Sub PurchaseBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_bShowVoucherButtons = False Or bViewMode = True Then
            btnShowVoucher.Visible = False
        End If

        txtProfit.Text = "0"

        ' The currency code is appended to the designer caption in parentheses each time the form
        ' loads.
        Label9.Text = Label9.Text & "(" & CurrencyCode & ")"

        ' In pharmacy mode the profit box becomes an editable discount that defaults to 15, and
        ' the price labels are renamed to trade and retail price.
        If BusinessType = BusinessTypes.Pharmacy Then
            lblProfit.Text = "Discount"
            txtProfit.ReadOnly = False
            lblPurchasePrice.Text = "Trade Price"
            lblSalePrice.Text = "Retail Price"
            txtProfit.Text = "15"
        End If
        ' Picks the second entry, so the designer list must hold at least two items or this throws
        ' ArgumentOutOfRangeException.
        cmbType.SelectedIndex = 1
        'barcode,productcode,name,pack quantity, type,quantity,bonus,stockonhand,purchaseprice, saleprice, profit, extra discount,linetotal,batchno,expirydate,attributes,inventory/income/cogs accounts

        'table control
        dgvPurchase.Columns.Add("BarCode", "BarCode")
        ' The order of these Add calls fixes the column indexes used below: 3 is PackQuantity, 4
        ' is Type, 10 is Profit and 11 is ExtraDiscount. Inserting or reordering a column breaks
        ' the index-based lines in the business-type check.
        dgvPurchase.Columns.Add("ProductCode", "Product Code")
        dgvPurchase.Columns.Add("ProductName", "Name")
        dgvPurchase.Columns.Add("PackQuantity", "Pack Quantity")
        dgvPurchase.Columns.Add("Type", "Type")
        dgvPurchase.Columns.Add("Quantity", "Quantity")
        dgvPurchase.Columns.Add("Bonus", "Bonus")
        dgvPurchase.Columns.Add("StockOnHand", "Stock OnHand")
        dgvPurchase.Columns.Add("PurchasePrice", "Purchase Price")
        dgvPurchase.Columns.Add("SalePrice", "Sale Price")
        dgvPurchase.Columns.Add("Profit", "Profit (%)")
        dgvPurchase.Columns.Add("ExtraDiscount", "Extra Discount (%)")
        dgvPurchase.Columns.Add("LineTotal", "Line Total")
        dgvPurchase.Columns.Add("BatchNo", "Batch No.")
        dgvPurchase.Columns.Add("ExpiryDate", "Expiry Date")
        dgvPurchase.Columns.Add("Attributes", "Attributes")
        dgvPurchase.Columns.Add("InventoryAccountCode", "InventoryAccount")
        dgvPurchase.Columns.Add("IncomeAccountCode", "IncomeAccount")
        dgvPurchase.Columns.Add("COGSAccountCode", "COGSAccount")

        ' Resizing must be disabled for the fixed 50-pixel header height to apply; under an
        ' auto-size mode the grid recomputes the height itself.
        dgvPurchase.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvPurchase.ColumnHeadersHeight = 50
        dgvPurchase.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        ' Only these columns get explicit widths; the rest keep the grid default.
        dgvPurchase.Columns("BarCode").Width = 120
        dgvPurchase.Columns("ProductCode").Width = 50
        dgvPurchase.Columns("ProductName").Width = 200
        dgvPurchase.Columns("Quantity").Width = 65
        dgvPurchase.Columns("Bonus").Width = 50
        dgvPurchase.Columns("StockOnHand").Width = 65
        dgvPurchase.Columns("PurchasePrice").Width = 65
        dgvPurchase.Columns("SalePrice").Width = 65
        dgvPurchase.Columns("Profit").Width = 50
        dgvPurchase.Columns("LineTotal").Width = 65
        dgvPurchase.Columns("BatchNo").Width = 65
        dgvPurchase.Columns("ExpiryDate").Width = 70

        ' Computed, looked-up and account columns are locked. Users can edit only PackQuantity,
        ' Type, Quantity, Bonus, PurchasePrice, SalePrice and ExtraDiscount.
        dgvPurchase.Columns("BarCode").ReadOnly = True
        dgvPurchase.Columns("ProductCode").ReadOnly = True
        dgvPurchase.Columns("ProductName").ReadOnly = True
        dgvPurchase.Columns("StockOnHand").ReadOnly = True
        dgvPurchase.Columns("Profit").ReadOnly = True
        dgvPurchase.Columns("LineTotal").ReadOnly = True
        dgvPurchase.Columns("BatchNo").ReadOnly = True
        dgvPurchase.Columns("ExpiryDate").ReadOnly = True
        dgvPurchase.Columns("Attributes").ReadOnly = True
        dgvPurchase.Columns("InventoryAccountCode").ReadOnly = True
        dgvPurchase.Columns("IncomeAccountCode").ReadOnly = True
        dgvPurchase.Columns("COGSAccountCode").ReadOnly = True


        ' Outside pharmacy mode, indexes 3, 4 and 11 hide PackQuantity, Type and ExtraDiscount.
        ' Pharmacy renames column 10, Profit, to Discount to match the relabelled text box.
        If BusinessType <> BusinessTypes.Pharmacy Then
            dgvPurchase.Columns(3).Visible = False
            dgvPurchase.Columns(4).Visible = False
            dgvPurchase.Columns(11).Visible = False
        Else
            dgvPurchase.Columns(10).HeaderText = "Discount"
        End If

        ' Only a value of exactly "0" hides the field; any other value shows it.
        If Utility.GlobalOptions.BarcodeField.ToString = "0" Then
            txtBarcode.Visible = False : lblBarcode.Visible = False
        Else
            txtBarcode.Visible = True : lblBarcode.Visible = True
        End If

        If Utility.GlobalOptions.ProductCodeField.ToString = "0" Then
            txtProductCode.Visible = False : lblProductCode.Visible = False
        Else
            txtProductCode.Visible = True : lblProductCode.Visible = True
        End If

        ' There are three layouts. GeneralRetail and Distribution hide the pack, type and extra
        ' discount inputs and widen quantity and profit into the freed space, and only
        ' Distribution shows Bonus. The final branch covers Pharmacy and any other type.
        If BusinessType = BusinessTypes.GeneralRetail Then
            txtQuantity.Width = 198
            txtBonus.Visible = False : lbBonus.Visible = False
            txtExtraDiscount.Visible = False : lbExtraDiscount.Visible = False : lbExtraPer.Visible = False
            txtPackQuantity.Visible = False : lbPackQty.Visible = False
            cmbType.Visible = False : lbType.Visible = False
            lblProfit.Location = New Point(449, 45)
            txtProfit.Location = New Point(525, 45)
            txtProfit.Width = 198
            dgvPurchase.Columns("Bonus").Visible = False
        ElseIf BusinessType = BusinessTypes.Distribution Then
            txtQuantity.Width = 198
            txtBonus.Visible = True : lbBonus.Visible = True
            txtExtraDiscount.Visible = False : lbExtraDiscount.Visible = False : lbExtraPer.Visible = False
            txtPackQuantity.Visible = False : lbPackQty.Visible = False
            cmbType.Visible = False : lbType.Visible = False
            lblProfit.Location = New Point(449, 45)
            txtProfit.Location = New Point(525, 45)
            txtProfit.Width = 198
            dgvPurchase.Columns("Bonus").Visible = True
        Else
            txtBonus.Visible = False : lbBonus.Visible = False
            txtExtraDiscount.Visible = True : lbExtraDiscount.Visible = True : lbExtraPer.Visible = True
            txtPackQuantity.Visible = True : lbPackQty.Visible = True
            cmbType.Visible = True : lbType.Visible = True
            ' Profit moves right and shrinks to 47 so that it sits beside the pack quantity, type
            ' and extra discount inputs shown in this layout.
            lblProfit.Location = New Point(589, 45)
            txtProfit.Location = New Point(675, 45)
            txtProfit.Width = 47
            dgvPurchase.Columns("Bonus").Visible = False
        End If

        ' With item attributes off, the attribute panel and account columns are hidden. The later
        ' layout code shows the panel again only when bItemAttributes is True, so it stays hidden.
        If Utility.GlobalOptions.bItemAttributes = False Then
            dgvPurchase.Columns("Attributes").Visible = False
            dgvPurchase.Columns("InventoryAccountCode").Visible = False
            dgvPurchase.Columns("IncomeAccountCode").Visible = False
            dgvPurchase.Columns("COGSAccountCode").Visible = False
            GroupControlItemAttributes.Visible = False
        End If

        'Disable sorting
        For Each column As DataGridViewColumn In dgvPurchase.Columns
            ' Rows cannot be reordered by clicking a header, so they stay in the order they were
            ' added.
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' These calls add the Add and Refresh buttons whose captions the two ButtonClick handlers
        ' compare against.
        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(lkpSuppliers)
        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(SearchLookUpEditProducts)

        PopulateSuppliers()

        PopulateItemAttributes(GridAttributes, GridViewAttributes, 1)

        ' Conversion loads the order lines first and then the product list. Unlike a new bill, it
        ' does not reset the totals or assign a new number here.
        If bConvertToPurchase = True Then
            PopulateGridFromPurchaseOrder(Me.PurchaseOrderID)
            PopulateProductsSearchLookupEdit()

            ' When attributes are enabled and the category is not item level, the grid drops to
            ' y=301 to leave room for the attribute panel. Otherwise the panel is hidden and the
            ' grid moves up to y=226 at 996 by 210.
            If Utility.GlobalOptions.bItemAttributes = True And g_AttributesCategory <> "Item Level Attributes" Then
                Me.dgvPurchase.Location = New System.Drawing.Point(13, 301)
                GroupControlItemAttributes.Visible = True
            Else
                Me.dgvPurchase.Location = New System.Drawing.Point(13, 226)
                dgvPurchase.Width = 996
                dgvPurchase.Height = 210
                GroupControlItemAttributes.Visible = False
            End If

        Else
            ' A new bill starts with zero totals, a loaded product list and a fresh number from
            ' GetNewPOID, then uses the same attribute-dependent layout as conversion.
            If bViewMode = False Then
                txtSubTotal.Text = "0.00"
                txtPaidToday.Text = "0.00"
                PopulateProductsSearchLookupEdit()
                Me.txtPONo.Text = Me.GetNewPOID().ToString

                If Utility.GlobalOptions.bItemAttributes = True And g_AttributesCategory <> "Item Level Attributes" Then
                    Me.dgvPurchase.Location = New System.Drawing.Point(13, 301)
                    GroupControlItemAttributes.Visible = True
                Else
                    Me.dgvPurchase.Location = New System.Drawing.Point(13, 226)
                    dgvPurchase.Width = 996
                    dgvPurchase.Height = 210
                    GroupControlItemAttributes.Visible = False
                End If
            Else
                ' In view mode the grid moves up to y=89 and grows to 343 high to fill the space
                ' of the hidden entry area. The stored record is loaded with PopulateGrid, and
                ' every editing and saving control is then locked.
                dgvPurchase.Columns("StockOnHand").Visible = False
                Me.GroupControlItemAttributes.Visible = False
                Me.dgvPurchase.Location = New System.Drawing.Point(13, 89)
                dgvPurchase.Width = 996
                dgvPurchase.Height = 343

                dgvPurchase.Columns("InventoryAccountCode").Visible = False
                dgvPurchase.Columns("IncomeAccountCode").Visible = False
                dgvPurchase.Columns("COGSAccountCode").Visible = False

                PopulateGrid(Me.PurchaseOrderID)
                txtSubTotal.ReadOnly = True
                txtPaidToday.ReadOnly = True
                lkpSuppliers.Enabled = False
                dtpDate.Enabled = False
                txtSupplierInvNo.ReadOnly = True
                btnReset.Enabled = False
                Button2.Enabled = False
                btnSave2.Enabled = False
                txtFreight.ReadOnly = True
                Me.Text = "View Purchase Bill"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each time the focused column changes, blank account cells in the focused attribute row are
    ''' refilled.
    ''' </summary>
    Private Sub GridViewAttributes_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewAttributes.FocusedColumnChanged
        UpdateAttributesInventoryAccounts()
    End Sub


    ''' <summary>
    ''' Opens its own connection and builds the chosen attribute combination from
    ''' GridViewAttributes. It looks up the inventory, income and COGS accounts for the product in
    ''' txtProductCode and writes each into the focused row only where that cell is blank. Any
    ''' exception is caught and discarded, so a failed lookup leaves the remaining cells unchanged
    ''' with no message.
    ''' </summary>
    Public Sub UpdateAttributesInventoryAccounts()

        Dim db As New DBConn
        Try
            Dim objTemp As Object
            Dim strInvAccount, strIncomeAccount, strCOGSAccount As String

            db.Open()
            Dim strSelectedAttribte As String = GetSelectedAttributesFromGrid(GridViewAttributes, 0, Nothing)

            ' Reads the product code from the text box, even when that box is hidden by the
            ' ProductCodeField option, so the box must already hold the current product's code.
            strInvAccount = GetProductAttributesInventoryAccount(txtProductCode.Text, strSelectedAttribte, False, db)
            strIncomeAccount = GetProductAttributesIncomeAccount(txtProductCode.Text, strSelectedAttribte, False, db)
            strCOGSAccount = GetProductAttributesCOGSAccount(txtProductCode.Text, strSelectedAttribte, False, db)

            objTemp = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "InventoryAccount")
            ' A cell counts as blank when it is DBNull or its text is "". A cell already holding
            ' an account code, whether typed by the user or set earlier, is never overwritten, so
            ' only the first lookup for a row takes effect.
            If objTemp Is DBNull.Value OrElse (objTemp IsNot DBNull.Value AndAlso objTemp.ToString = "") Then
                GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "InventoryAccount", strInvAccount)
            End If
            objTemp = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "IncomeAccount")
            If objTemp Is DBNull.Value OrElse (objTemp IsNot DBNull.Value AndAlso objTemp.ToString = "") Then
                GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "IncomeAccount", strIncomeAccount)
            End If
            objTemp = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "COGSAccount")
            If objTemp Is DBNull.Value OrElse (objTemp IsNot DBNull.Value AndAlso objTemp.ToString = "") Then
                GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "COGSAccount", strCOGSAccount)
            End If


        Catch ex As Exception

        Finally
            ' Runs on success and on any exception, including one raised by db.Open itself.
            db.Close()
        End Try
    End Sub

End Class
