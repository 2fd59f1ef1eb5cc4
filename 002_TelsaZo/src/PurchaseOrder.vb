Imports LansatoEntityFormSimple
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraReports.UI

''' <summary>
''' Purchase order entry form. The entry panel collects one product at a time and AddToGridView
''' turns it into a row of dgvPurchaseOrder. Row adds, removals and cell edits all funnel into
''' UpdateTotals, which refreshes the subtotal, total and discount boxes. SaveBill rewrites the
''' whole order for the number in txtPONo. Callers that set bViewMode and PurchaseOrderID before the
''' form loads get the reopen path, which loads a stored order through PopulateGrid.
''' </summary>
Public Class PurchaseOrder
    ''' <summary>
    ''' Scratch SQL text shared by PopulateGrid for its detail and header queries; it carries no
    ''' state between calls.
    ''' </summary>
    Dim Query As String
    Dim DSPurchaseOrder As DataSet
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it once to choose between a blank
    ''' new order and a reopened one. SaveBill, ResetControls and UpdateTotalAmount read it again to
    ''' decide whether to clear the form, issue a new number or keep the stored paid amount.
    ''' </summary>
    Public bViewMode As Boolean = False
    Public bShowPurchaseReturnButton As Boolean = True
    ''' <summary>
    ''' Used only in view mode: Load copies it into txtPONo and passes it to PopulateGrid.
    ''' </summary>
    Public PurchaseOrderID As Long = -1

    ''' <summary>
    ''' Set by SaveBill to the journal id it obtains, and read by btnShowVoucher_Click after saving;
    ''' it stays -1 until the first save.
    ''' </summary>
    Dim VoucherID As Long = -1
    ''' <summary>
    ''' In pharmacy mode the purchase and sale price handlers each write the other box. The writer
    ''' raises its own flag so the handler it triggers skips its recalculation. Without the pair of
    ''' flags, the two boxes would keep rewriting each other.
    ''' </summary>
    Private txtSalePriceTextChanging As Boolean = False
    Private txtPurchasePriceTextChanging As Boolean = False
    ''' <summary>
    ''' Follows lkpSuppliers.EditValue through lkpSuppliers_EditValueChanged and is handed to the
    ''' Payments form. It stays -1 until a supplier is picked, and clearing the lookup does not
    ''' reset it.
    ''' </summary>
    Private SupplierCode As Integer = -1

    ''' <summary>
    ''' Cell positions of dgvPurchaseOrder. The order must match the Columns.Add calls in Load
    ''' (BarCode = 0 through COGSAccountCode = 18, for example Attributes = 15). The class indexes
    ''' the grid's cells through these names, so inserting a column means updating this enum too.
    ''' </summary>
    Private Enum GridColumns
        BarCode
        ProductCode
        Name
        PackQuantity
        Type
        Quantity
        Bonus
        StockOnHand
        PurchasePrice
        SalePrice
        Profit
        ExtraDiscount
        LineTotal
        BatchNo
        ExpiryDate
        Attributes
        InventoryAccountCode
        IncomeAccountCode
        COGSAccountCode
    End Enum
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Loads only active suppliers into the lookup, keyed by Code and showing Name. Left joins keep
    ''' a supplier whose terms or payable account is missing; those columns just come back null.
    ''' </summary>
    Public Sub PopulateSuppliers()
        Dim SQL As String = "Select Suppliers.Code, Suppliers.Name, " & _
                            "COA.AccountCode + ' --- ' + COA.Name as [Payment Account], " & _
                            "Terms.[Description] as [Payment Terms] " & _
                            "From Suppliers " & _
                            "Left Join Terms on Suppliers.TermsCode=Terms.Code " & _
                            "Left Join ChartOfAccounts COA on Suppliers.PayableAccountCode=COA.AccountCode " & _
                            "Where Suppliers.IsActive=1 " & _
                            "Order By Name"
        Dim Dt As DataTable = ExecuteDatatable(SQL, Nothing)
        ' Code is the key field, so lkpSuppliers.EditValue holds a supplier code. VerifySave,
        ' SaveBill and PopulateGrid all rely on that.
        XtraSuiteFunctions.SearchLookupEdit(lkpSuppliers, Dt, 8, 490, "Code", "Name", "Code,Name,Payment Account,Payment Terms", "100,130,130,130", "Code,Name,Payment Account,Payment Terms", "Name", "")
    End Sub

    ''' <summary>
    ''' The lookup's extra buttons are told apart only by their caption text, so these strings must
    ''' match the captions the buttons carry. "Add" opens SuppliersManager modally and reloads the
    ''' list when it closes, so a newly added supplier can be picked at once.
    ''' </summary>
    Private Sub lkpSuppliers_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lkpSuppliers.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateSuppliers()
        ElseIf e.Button.Caption = "Add" Then
            Dim SuppliersManager As New TelsaZo.SuppliersManager
            SuppliersManager.ShowDialog()
            PopulateSuppliers()
        End If
    End Sub

    ''' <summary>
    ''' Same caption-driven handling for the product lookup. Reloading after ProductsManager closes
    ''' makes a product created there selectable.
    ''' </summary>
    Private Sub SearchLookUpEditProducts_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SearchLookUpEditProducts.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateProductsSearchLookupEdit()
        ElseIf e.Button.Caption = "Add" Then
            Dim ProductsManager As New TelsaZo.ProductsManager
            ProductsManager.ShowDialog()
            PopulateProductsSearchLookupEdit()
        End If
    End Sub

    Public Sub PopulateProducts()
    End Sub

    ''' <summary>
    ''' Form set-up, in a fixed order. First business-type labels, then grid columns, then
    ''' option-driven visibility. Lookups are filled next, and finally either a fresh order number
    ''' or the stored order is loaded. PopulateGrid runs last so that its header values and button
    ''' states are not overwritten by the defaults set before it.
    ''' </summary>
    Private Sub PurchaseOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_bShowVoucherButtons = False Or bViewMode = True Then
            btnShowVoucher.Visible = False
        End If
        txtBonus.Text = "0"
        txtProfit.Text = "0"
        ' Appends the currency code in brackets to the amount-discount label.
        Label9.Text += "(" & CurrencyCode & ")"

        ' In pharmacy mode the profit box becomes an editable discount percentage that starts at
        ' 15. The price boxes are relabelled trade and retail. This is the box the pharmacy
        ' branches of the price TextChanged handlers read.
        If BusinessType = BusinessTypes.Pharmacy Then
            lblProfit.Text = "Discount"
            txtProfit.ReadOnly = False
            lblPurchasePrice.Text = "Trade Price"
            lblSalePrice.Text = "Retail Price"
            txtProfit.Text = "15"
        End If
        ' Index 1 is "Loose" in the designer's item list {"Pack", "Loose"}. Where cmbType is
        ' hidden, this default still gives every added row the Loose type.
        cmbType.SelectedIndex = 1

        ' The add order here defines the GridColumns positions. The string names are what the
        ' by-name cell lookups use elsewhere.
        dgvPurchaseOrder.Columns.Add("BarCode", "BarCode")
        dgvPurchaseOrder.Columns.Add("ProductCode", "Product Code")
        dgvPurchaseOrder.Columns.Add("ProductName", "Name")
        dgvPurchaseOrder.Columns.Add("PackQuantity", "Pack Quantity")
        dgvPurchaseOrder.Columns.Add("Type", "Type")
        dgvPurchaseOrder.Columns.Add("Quantity", "Quantity")
        dgvPurchaseOrder.Columns.Add("Bonus", "Bonus")
        dgvPurchaseOrder.Columns.Add("StockOnHand", "Stock OnHand")
        dgvPurchaseOrder.Columns.Add("PurchasePrice", "Purchase Price")
        dgvPurchaseOrder.Columns.Add("SalePrice", "Sale Price")
        dgvPurchaseOrder.Columns.Add("Profit", "Profit (%)")
        dgvPurchaseOrder.Columns.Add("ExtraDiscount", "Extra Discount (%)")
        dgvPurchaseOrder.Columns.Add("LineTotal", "Line Total")
        dgvPurchaseOrder.Columns.Add("BatchNo", "Batch No.")
        dgvPurchaseOrder.Columns.Add("ExpiryDate", "Expiry Date")
        dgvPurchaseOrder.Columns.Add("Attributes", "Attributes")
        dgvPurchaseOrder.Columns.Add("InventoryAccountCode", "InventoryAccount")
        dgvPurchaseOrder.Columns.Add("IncomeAccountCode", "IncomeAccount")
        dgvPurchaseOrder.Columns.Add("COGSAccountCode", "COGSAccount")

        ' Header height is fixed at 50 pixels and cannot be resized; captions are centred.
        dgvPurchaseOrder.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvPurchaseOrder.ColumnHeadersHeight = 50
        dgvPurchaseOrder.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvPurchaseOrder.Columns("BarCode").Width = 120
        dgvPurchaseOrder.Columns("ProductCode").Width = 50
        dgvPurchaseOrder.Columns("ProductName").Width = 200
        dgvPurchaseOrder.Columns("Quantity").Width = 65
        dgvPurchaseOrder.Columns("Bonus").Width = 50
        dgvPurchaseOrder.Columns("StockOnHand").Width = 65
        dgvPurchaseOrder.Columns("PurchasePrice").Width = 65
        dgvPurchaseOrder.Columns("SalePrice").Width = 65
        dgvPurchaseOrder.Columns("Profit").Width = 50
        dgvPurchaseOrder.Columns("LineTotal").Width = 65
        dgvPurchaseOrder.Columns("BatchNo").Width = 65
        dgvPurchaseOrder.Columns("ExpiryDate").Width = 70

        ' The columns not listed stay editable in the grid: PackQuantity, Type, Quantity, Bonus,
        ' PurchasePrice, SalePrice and ExtraDiscount. Every edit goes through
        ' dgvPurchaseOrder_CellValueChanged, which recomputes the line total.
        dgvPurchaseOrder.Columns("BarCode").ReadOnly = True
        dgvPurchaseOrder.Columns("ProductCode").ReadOnly = True
        dgvPurchaseOrder.Columns("ProductName").ReadOnly = True
        dgvPurchaseOrder.Columns("StockOnHand").ReadOnly = True
        dgvPurchaseOrder.Columns("Profit").ReadOnly = True
        dgvPurchaseOrder.Columns("LineTotal").ReadOnly = True
        dgvPurchaseOrder.Columns("BatchNo").ReadOnly = True
        dgvPurchaseOrder.Columns("ExpiryDate").ReadOnly = True
        dgvPurchaseOrder.Columns("Attributes").ReadOnly = True
        dgvPurchaseOrder.Columns("InventoryAccountCode").ReadOnly = True
        dgvPurchaseOrder.Columns("IncomeAccountCode").ReadOnly = True
        dgvPurchaseOrder.Columns("COGSAccountCode").ReadOnly = True

        ' Pack quantity, type and extra discount columns appear only for pharmacy. There the
        ' Profit column holds the discount percentage, so its header is renamed.
        If BusinessType <> BusinessTypes.Pharmacy Then
            dgvPurchaseOrder.Columns(GridColumns.PackQuantity).Visible = False
            dgvPurchaseOrder.Columns(GridColumns.Type).Visible = False
            dgvPurchaseOrder.Columns(GridColumns.ExtraDiscount).Visible = False
        Else
            dgvPurchaseOrder.Columns(GridColumns.Profit).HeaderText = "Discount"
        End If

        ' A BarcodeField option of "0" hides barcode entry, and ProductCodeField works the same
        ' way for the code box below. Hidden boxes are still filled and read by the lookup and add
        ' code.
        If Utility.GlobalOptions.BarcodeField.ToString() = "0" Then
            txtBarcode.Visible = False
            lblBarcode.Visible = False
        Else
            txtBarcode.Visible = True
            lblBarcode.Visible = True
        End If

        If Utility.GlobalOptions.ProductCodeField.ToString() = "0" Then
            txtProductCode.Visible = False
            lblProductCode.Visible = False
        Else
            txtProductCode.Visible = True
            lblProductCode.Visible = True
        End If

        ' Layout per business type. General retail hides bonus, pack, type and extra discount and
        ' widens quantity and profit. Distribution shows bonus only. Any other type, pharmacy
        ' included, shows pack quantity, type and extra discount. The Bonus grid column follows
        ' the bonus box.
        If BusinessType = BusinessTypes.GeneralRetail Then
            txtQuantity.Width = 198
            txtBonus.Visible = False
            lbBonus.Visible = False
            txtExtraDiscount.Visible = False
            lbExtraDiscount.Visible = False
            lbExtraPer.Visible = False
            txtPackQuantity.Visible = False
            lbPackQty.Visible = False
            cmbType.Visible = False
            lbType.Visible = False
            lblProfit.Location = New Point(449, 45)
            txtProfit.Location = New Point(525, 45)
            txtProfit.Width = 198
            dgvPurchaseOrder.Columns("Bonus").Visible = False
        ElseIf BusinessType = BusinessTypes.Distribution Then
            txtQuantity.Width = 57
            txtBonus.Visible = True
            lbBonus.Visible = True
            txtExtraDiscount.Visible = False
            lbExtraDiscount.Visible = False
            lbExtraPer.Visible = False
            txtPackQuantity.Visible = False
            lbPackQty.Visible = False
            cmbType.Visible = False
            lbType.Visible = False
            lblProfit.Location = New Point(449, 45)
            txtProfit.Location = New Point(525, 45)
            txtProfit.Width = 198
            dgvPurchaseOrder.Columns("Bonus").Visible = True
        Else
            txtQuantity.Width = 198
            txtBonus.Visible = False
            lbBonus.Visible = False
            txtExtraDiscount.Visible = True
            lbExtraDiscount.Visible = True
            lbExtraPer.Visible = True
            txtPackQuantity.Visible = True
            lbPackQty.Visible = True
            cmbType.Visible = True
            lbType.Visible = True
            lblProfit.Location = New Point(589, 45)
            txtProfit.Location = New Point(675, 45)
            txtProfit.Width = 47
            dgvPurchaseOrder.Columns("Bonus").Visible = False
        End If

        ' With item attributes switched off, the attribute panel and the attribute and account
        ' columns are hidden. The view-mode branch below makes the panel and account columns
        ' visible again regardless.
        If Not Utility.GlobalOptions.bItemAttributes Then
            dgvPurchaseOrder.Columns("Attributes").Visible = False
            dgvPurchaseOrder.Columns("InventoryAccountCode").Visible = False
            dgvPurchaseOrder.Columns("IncomeAccountCode").Visible = False
            dgvPurchaseOrder.Columns("COGSAccountCode").Visible = False
            GroupControlItemAttributes.Visible = False
        End If

        ' Sorting is turned off for every column, so the grid keeps the order in which rows were
        ' entered. SaveBill stores that order as each row's sequence number, and PopulateGrid
        ' reads rows back by it.
        Dim r As DataGridViewColumn
        For Each r In dgvPurchaseOrder.Columns
            r.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(lkpSuppliers)
        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(SearchLookUpEditProducts)

        PopulateSuppliers()
        PopulateItemAttributes(GridAttributes, GridViewAttributes, 1)

        ' New order. Totals start at zero, the product list is loaded and the next order number is
        ' shown. The grid moves up into the attribute panel's space when attributes are off.
        ' Conversion stays disabled until the order is reopened from storage.
        If bViewMode = False Then
            txtSubTotal.Text = "0.00"
            txtPaidToday.Text = "0.00"
            PopulateProductsSearchLookupEdit()
            ' The number is only computed here, not reserved; the rows are written only when
            ' SaveBill runs.
            txtPONo.Text = GetNewPOID().ToString
            If Utility.GlobalOptions.bItemAttributes Then
                dgvPurchaseOrder.Location = New Point(13, 301)
                GroupControlItemAttributes.Visible = True
            Else
                dgvPurchaseOrder.Location = New Point(13, 226)
                dgvPurchaseOrder.Width = 996
                dgvPurchaseOrder.Height = 210
                GroupControlItemAttributes.Visible = False
            End If
            btnConvertToPurchase.Enabled = False
        Else
            dgvPurchaseOrder.Columns("StockOnHand").Visible = True
            GroupControlItemAttributes.Visible = True
            txtPONo.Text = PurchaseOrderID
            dgvPurchaseOrder.Location = New Point(13, 226)
            dgvPurchaseOrder.Width = 996
            dgvPurchaseOrder.Height = 210
            dgvPurchaseOrder.Columns("InventoryAccountCode").Visible = True
            dgvPurchaseOrder.Columns("IncomeAccountCode").Visible = True
            dgvPurchaseOrder.Columns("COGSAccountCode").Visible = True

            PopulateSuppliers()
            txtSubTotal.ReadOnly = True
            txtPaidToday.ReadOnly = False
            lkpSuppliers.Enabled = True
            dtpDate.Enabled = True
            txtSupplierInvNo.ReadOnly = False
            btnReset.Enabled = True
            btnSave.Enabled = True
            btnSave2.Enabled = False
            txtFreight.ReadOnly = False
            Me.Text = "View Purchase Order"
            btnConvertToPurchase.Enabled = True
            PopulateProductsSearchLookupEdit()
            PopulateGrid(PurchaseOrderID)
        End If
    End Sub

    ''' <summary>
    ''' Moving between attribute columns fills in default accounts for the current attribute choice.
    ''' </summary>
    Private Sub GridViewAttributes_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewAttributes.FocusedColumnChanged
        UpdateAttributesInventoryAccounts()
    End Sub
    ''' <summary>
    ''' Builds the attribute text from the attribute grid and fetches the product's inventory,
    ''' income and COGS accounts for that combination. It writes each account only into a cell that
    ''' is empty or DBNull, so an account the user typed is never replaced. Errors are swallowed,
    ''' and the connection is closed in Finally either way.
    ''' </summary>
    Sub UpdateAttributesInventoryAccounts()
        Dim Cn As DBConn = New DBConn

        Try
            Cn.Open()
            Dim VarAttributes As String
            VarAttributes = GetSelectedAttributesFromGrid(GridViewAttributes, 0, Nothing)
            Dim ProductInventoryAttributes, ProductIncomeAttributes, ProductCOGSAttributes As String
            ProductInventoryAttributes = GetProductAttributesInventoryAccount(txtProductCode.Text, VarAttributes, False, Cn)
            ProductIncomeAttributes = GetProductAttributesIncomeAccount(txtProductCode.Text, VarAttributes, False, Cn)
            ProductCOGSAttributes = GetProductAttributesCOGSAccount(txtProductCode.Text, VarAttributes, False, Cn)
            Dim Value As Object
            Value = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "InventoryAccount")
            If Value Is DBNull.Value OrElse Value.ToString = "" Then GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "InventoryAccount", ProductInventoryAttributes)
            Value = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "IncomeAccount")
            If Value Is DBNull.Value OrElse Value.ToString = "" Then GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "IncomeAccount", ProductIncomeAttributes)
            Value = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "COGSAccount")
            If Value Is DBNull.Value OrElse Value.ToString = "" Then GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "COGSAccount", ProductCOGSAttributes)
        Catch ex As Exception
        Finally
            Cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from stored detail rows in RowID order. Each row is joined to the product
    ''' for barcode and name. It is left-joined to the attribute stock rows recorded for this order
    ''' under the purchase-order source name, matched on RowID, product and order number.
    ''' StockOnHand is a constant 0 in the query rather than a live figure.
    ''' </summary>
    Private Sub PopulateGrid(ByVal POID As String)
        Dim Cn As New DBConn
        Try
            Cn.Open()
            Query = "  Select Barcode, D.ProductCode, [Name], PackQuantity, Type, Quantity, D.Bonus, 0 As StockOnHand, FixedDiscount, ExtraDiscount, TradePrice, RetailPrice, Amount AS [LineTotal], BatchNo, ExpiryDate, Att.Attributes "
            Query += " From PurchasesOrderDetail D Inner Join ProductsManager P ON P.Code=D.ProductCode" & _
                        " Left Join (Select * From ItemAttributesStockDetail Where Source='" & GetSourceName(Sources.Purchase_Order) & "') Att on Att.RowID=D.RowID And Att.ProductCode=D.ProductCode And D.POID=SourceID "
            Query += " Where POID = " & POID
            Query += " Order By D.RowID"
            Dim DT As DataTable = Cn.ExecuteDataTable(Query)
            For Each r As DataRow In DT.Rows
                ' A null expiry becomes an empty cell. Otherwise the date uses the dd-MMM-yyyy
                ' format that AddToGridView also uses, so SaveBill converts both kinds of row the
                ' same way.
                Dim ExpiryDate As String = String.Empty
                If r("ExpiryDate") IsNot DBNull.Value Then
                    Dim dt1 As Date = CDate(r("ExpiryDate"))
                    ExpiryDate = dt1.ToString("dd-MMM-yyyy")
                Else
                    ExpiryDate = String.Empty
                End If
                ' Stored columns map onto grid positions: TradePrice to PurchasePrice, RetailPrice
                ' to SalePrice and FixedDiscount to Profit. Only sixteen values are given, so the
                ' three account cells stay empty. Each Rows.Add raises RowsAdded, which recomputes
                ' the totals, but the header values loaded next replace them.
                dgvPurchaseOrder.Rows.Add(r("Barcode"), r("ProductCode"), r("Name"), r("PackQuantity"), r("Type"), r("Quantity"), r("Bonus"), r("StockOnHand"), CDbl(r("TradePrice")).ToString("N2"), CDbl(r("RetailPrice")).ToString("N2"), CDbl(r("FixedDiscount")).ToString("N2"), CDbl(r("ExtraDiscount")).ToString("N2"), CDbl(r("LineTotal")).ToString("N2"), r("BatchNo"), ExpiryDate, r("Attributes"))
            Next
            ''Populate Master Grid
            Query = "  Select PO.*, S.Name From " & _
                    "(Select * From PurchasesOrder) PO Inner Join Suppliers S ON S.Code=PO.SupplierCode " & _
                    "Where POID=" & POID.ToString
            ' Header values overwrite what the row events computed. The percentage box is set to
            ' "0.00" before the amount box on purpose: its TextChanged runs UpdateRupeesDiscount,
            ' which would otherwise replace the stored discount amount with 0. In view mode
            ' UpdateTotalAmount leaves the paid amount alone, and the stored total is assigned
            ' last.
            DT = Cn.ExecuteDataTable(Query)
            For Each r As DataRow In DT.Rows
                txtSubTotal.Text = CDbl(r("SubTotal")).ToString("N2")
                txtFreight.Text = CDbl(r("Freight")).ToString("N2")
                txtDiscountPercentage.Text = "0.00"
                txtDiscountRs.Text = CDbl(r("Discount")).ToString("N2")
                txtPaidToday.Text = CDbl(r("AppliedAmount")).ToString("N2")
                txtTotalAmount.Text = CDbl(r("TotalAmount")).ToString("N2")
                txtPONo.Text = POID.ToString
                lkpSuppliers.EditValue = r("SupplierCode")
                txtSupplierInvNo.Text = r("SupplierInvoiceNo")
                dtpDate.Value = CDate(r("PurchaseDate"))
                ' An order already converted to a purchase bill can be viewed only: both save and
                ' convert are turned off.
                If r("Converted").ToString = "1" Then
                    btnConvertToPurchase.Enabled = False
                    btnSave.Enabled = False
                End If
            Next
        Catch ex As Exception
            ' Any load error is shown in a message box, and the cursor is restored whatever
            ' happened.
            MsgBox(ex.Message, MsgBoxStyle.Information, g_ApplicationTitle)
        Finally
            Cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Next order number is the largest stored POID plus one, or 1 when the table is empty. For
    ''' example, stored maximum 41 gives 42.
    ''' </summary>
    Public Function GetNewPOID() As Long
        Dim Cn As New DBConn
        Try
            Cn.Open()
            Dim val As Long = Cn.ExecuteScalar("Select case when Max(POID) is null then 1 else Max(POID)+1 end From PurchasesOrder")
            Return val
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Splits a pack text such as "10x12" on x or X and multiplies the two parts: 10 × 12 = 120.
    ''' The text must contain two integer parts, or the conversion or indexing throws.
    ''' </summary>
    Public Function GetNoOfItemsAgainstPackQuantity(ByVal PackQuantity As String) As Integer
        Dim SplitChar() As Char = {"x"c, "X"c}
        Dim NoOfItems As Integer = CInt(PackQuantity.Split(SplitChar)(0)) * CInt(PackQuantity.Split(SplitChar)(1))
        Return NoOfItems
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveBill()
    End Sub

    ''' <summary>
    ''' Header checks before saving; the first failure shows a toast, focuses the box and returns
    ''' False. A blank paid or freight box is rewritten as "0.00", so the later CDbl calls in
    ''' SaveBill see a number.
    ''' </summary>
    Public Function VerifySave() As Boolean
        If lkpSuppliers.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please select some supplier.", ToastPosition.ScreenCenter, ToastIcon.Information)
            lkpSuppliers.Focus()
            Return False
        End If

        If dgvPurchaseOrder.Rows.Count = 0 Then
            ShowMessageToast(Me, "Please add some Product Rows", ToastPosition.ScreenCenter, ToastIcon.Information)
            Return False
        End If

        If txtPaidToday.Text.Trim = String.Empty Then
            txtPaidToday.Text = "0.00"
        ElseIf Not IsNumeric(txtPaidToday.Text.Trim) Then
            ShowMessageToast(Me, "please enter Paid amount in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtPaidToday.Focus()
            Return False
        End If

        If txtFreight.Text.Trim = String.Empty Then
            txtFreight.Text = "0.00"
        ElseIf Not IsNumeric(txtFreight.Text.Trim) Then
            ShowMessageToast(Me, "please enter Freight in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtFreight.Focus()
            Return False
        End If

        ' Paid may not exceed the total shown: with a total of 500, a paid amount of 600 is
        ' refused. txtTotalAmount is kept numeric by UpdateTotalAmount.
        If CDbl(txtPaidToday.Text) > CDbl(txtTotalAmount.Text) Then
            ShowMessageToast(Me, "Paid Amount can not be greater than Actual Amount", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtPaidToday.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the order in order: header checks, then grid checks, then a single transaction. The
    ''' transaction removes any stored copy of this order number and inserts the header and one
    ''' detail row per grid row.
    ''' </summary>
    Public Function SaveBill() As Boolean
        If Not VerifySave() Then Return False
        If Not ValidateGrid() Then Return False

        Dim VoucherNo As String = String.Empty
        Dim txtActualPaidToday As Double = 0.0 '' Actual Paid
        Try
            ' A negative paid amount is clamped to zero both in the variable and in the box. Parse
            ' errors are ignored here because VerifySave has already checked the text.
            txtActualPaidToday = CDbl(txtPaidToday.Text)
            If txtActualPaidToday < 0 Then ''this is receiving pay
                txtActualPaidToday = 0.0
                txtPaidToday.Text = "0.00"
            End If
        Catch ex As Exception
        End Try
        ' Totals are taken from the boxes as last computed by UpdateTotals and UpdateTotalAmount;
        ' nothing is recalculated at save time.
        Dim SubTotal As Double = CDbl(txtSubTotal.Text)
        Dim dblFreight As Double = CDbl(txtFreight.Text)
        Dim GrandTotal As Double = CDbl(txtTotalAmount.Text)
        Dim DiscountAmount As Double = CDbl(txtDiscountRs.Text)

        Dim Cn As New DBConn
        Try
            Cn.Open()

            Dim NewVoucherID As Long
            NewVoucherID = GetNewTransactionJournalID(g_SelectedCompanyCode)

            Dim ID As ULong
            ID = GetNewIDFromTable("StockTransfers", "ID", Cn)

            ' btnShowVoucher_Click opens the journal voucher with this id once the save has run.
            Me.VoucherID = NewVoucherID

            Dim PayableAccountCode As String
            PayableAccountCode = GetSupplierPaymentAccount(lkpSuppliers.EditValue, True)

            Dim FreightAccountCode As String
            FreightAccountCode = GetDefaultFreightPaidAccount()

            Dim DefDiscountTakenAcc As String
            DefDiscountTakenAcc = GetDefaultDiscountTakenAccount()

            ' Deleting the header and detail rows for this number before inserting lets a first
            ' save and a resave of a reopened order take the same path. Both deletes and all
            ' inserts share one transaction, so a failure restores the earlier stored copy.
            Cn.BeginTransaction(IsolationLevel.ReadCommitted)

            Cn.ExecuteNonQuery("Delete from PurchasesOrder where POID = " & CLng(txtPONo.Text))
            Cn.ExecuteNonQuery("Delete from PurchasesOrderDetail where POID = " & CLng(txtPONo.Text))

            ' Header insert uses the paid amount after the negative clamp above, and the current
            ' company and user.
            Cn.ExecuteNonQuery(cmd.GetCommand_PurchasesOrder_Insert(txtPONo.Text, dtpDate.Value, lkpSuppliers.EditValue, txtSupplierInvNo.Text, SubTotal, dblFreight, DiscountAmount, CDbl(txtTotalAmount.Text), CDbl(txtPaidToday.Text), g_SelectedCompanyCode, LoginedUserName, 0), True)

            Dim r As DataGridViewRow
            ' One detail row per grid row, numbered i + 1 in grid order. Cells are read by
            ' position: 1 code, 5 quantity, 9 sale price, 8 purchase price, 10 profit or discount,
            ' 12 line total, 4 type, 13 batch, 14 expiry and 6 bonus. An empty expiry cell passes
            ' CDate(Nothing), which yields the default Date value.
            For i As Integer = 0 To dgvPurchaseOrder.Rows.Count - 1
                r = dgvPurchaseOrder.Rows(i)
                Dim Attributes As String = r.Cells(GridColumns.Attributes).Value.ToString()
                Cn.ExecuteNonQuery(cmd.GetCommand_PurchasesOrderDetail_Insert(txtPONo.Text, CInt(i + 1), CStr(r.Cells(GridColumns.ProductCode).Value), CDbl(r.Cells(GridColumns.Quantity).Value), CDbl(r.Cells(GridColumns.SalePrice).Value), CDbl(r.Cells(GridColumns.PurchasePrice).Value), CDbl(r.Cells(GridColumns.Profit).Value), 0, CDbl(r.Cells(GridColumns.LineTotal).Value), r.Cells(GridColumns.Type).Value.ToString(), CStr(r.Cells(GridColumns.BatchNo).Value), CDate(IIf(r.Cells(GridColumns.ExpiryDate).Value.ToString = String.Empty, Nothing, r.Cells(GridColumns.ExpiryDate).Value)), g_SelectedCompanyCode, CDbl(r.Cells(GridColumns.Bonus).Value)), True)
            Next
            Cn.CommitTransaction()
            ShowMessageToast(Me, "Purchase Order Saved.", ToastPosition.ScreenCenter, ToastIcon.Information)
            ' A new order clears the form and takes the next number. A reopened order stays on
            ' screen as saved.
            If Not bViewMode Then ResetControls()
        Catch ex As Exception
            ' Any failure rolls back the whole order. A primary key message becomes a toast
            ' telling the user to reset for a new order; other errors show their text.
            Cn.RollbackTransaction()
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                ShowMessageToast(Me, "This Purchase Order already exists. Please press the Reset button to enter a new Bill.", ToastPosition.ScreenCenter, ToastIcon.Information)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Cn.Close()
        End Try
        Return True
    End Function


    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub


    ''' <summary>
    ''' Clears the entry panel, the grid and the header for the next order. The freight and both
    ''' discount boxes keep their values. Pharmacy mode restores the 15 default in the discount box.
    ''' </summary>
    Public Sub ResetControls()
        txtSubTotal.Text = "0.00"
        txtTotalAmount.Text = "0.00"
        txtPaidToday.Text = "0.00"

        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtPackQuantity.Text = String.Empty
        txtExtraDiscount.Text = String.Empty
        txtSalePrice.Text = String.Empty
        txtPurchasePrice.Text = String.Empty
        txtBatchNo.Text = String.Empty
        txtBarcode.Text = String.Empty
        txtBonus.Text = String.Empty
        txtStockOnHand.Text = String.Empty

        If BusinessType <> BusinessTypes.Pharmacy Then
            txtProfit.Text = String.Empty
        Else
            txtProfit.Text = "15"
        End If

        txtSupplierInvNo.Text = ""
        lkpSuppliers.EditValue = Nothing
        dtpExpiryDate.Value = Now

        ' Removing index 0 once per original row empties the grid however the indexes shift,
        ' because VB evaluates the loop bound once at the start. Each removal raises RowsRemoved
        ' and recomputes the totals.
        For i As Integer = 0 To dgvPurchaseOrder.Rows.Count - 1
            dgvPurchaseOrder.Rows.RemoveAt(0)
        Next

        ' Only new-order mode moves to a fresh number; a reopened order keeps its own.
        If bViewMode = False Then txtPONo.Text = GetNewPOID().ToString
        txtBarcode.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnPurchaseReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' AddToGridView leaves the bonus box empty, so the button resets it to "0" for the next entry.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
        If txtBonus.Text = String.Empty Then txtBonus.Text = "0"
    End Sub

    ''' <summary>
    ''' Turns the entry panel into a grid row, or adds its quantity to a matching row, then clears
    ''' the panel for the next product. Nothing happens if ValidateControls fails.
    ''' </summary>
    Public Sub AddToGridView()
        If Not ValidateControls() Then Return

        ' Defaults used when the pack box reads "1X1" or the type is Loose.
        Dim Pack As String = "1X1"
        Dim PackType As String = "Loose"
        Dim Bonus As Long = 0
        Dim ExtraDiscount As Double = 0.0

        Dim ExpiryDate As String
        ' Only products for which Expires is true carry an expiry date; all others get an empty
        ' expiry cell.
        ExpiryDate = IIf(Expires(txtProductCode.Text), dtpExpiryDate.Value.ToString("dd-MMM-yyyy"), "")

        Dim VarAttributes As String
        ' Attribute text and accounts come from the first row of the attribute grid. If() turns a
        ' Nothing cell into an empty string.
        VarAttributes = GetSelectedAttributesFromGrid(GridViewAttributes, 0, Nothing)

        Dim Value As Object
        Value = GridViewAttributes.GetRowCellValue(0, "InventoryAccount")
        Dim InventoryAccount As String = If(Value, "")
        Value = GridViewAttributes.GetRowCellValue(0, "IncomeAccount")
        Dim IncomeAccount As String = If(Value, "")
        Value = GridViewAttributes.GetRowCellValue(0, "COGSAccount")
        Dim COGSAccount As String = If(Value, "")

        ' ValidateControls has already rejected SelectedIndex -1, so SelectedItem is set here.
        If Not cmbType.SelectedItem.ToString.ToUpper = "LOOSE" Then PackType = cmbType.SelectedItem
        If Not txtPackQuantity.Text = "1X1" Then Pack = txtPackQuantity.Text
        If Not txtBonus.Text = "" Then Bonus = CLng(txtBonus.Text)
        If Not txtExtraDiscount.Text = "" Then ExtraDiscount = CDbl(txtExtraDiscount.Text)
        ' Line total is purchase price times quantity: 12.50 × 4 gives 50. Bonus and extra
        ' discount do not enter it.
        Dim LineTotal As Double = CDbl(txtPurchasePrice.Text) * CDbl(txtQuantity.Text)

        ' Merge rule: a row with the same product code, type, attribute text and batch gets this
        ' quantity added rather than a new row, so scanning one barcode twice gives quantity 2.
        ' Writing the Quantity cell raises CellValueChanged, which recomputes that row's total at
        ' the row's existing purchase price. Prices typed for the second entry are therefore not
        ' used.
        Dim bFound As Boolean = False
        For Each r As DataGridViewRow In dgvPurchaseOrder.Rows
            If (r.Cells("ProductCode").Value = txtProductCode.Text.Trim) And (r.Cells(GridColumns.Type).Value.ToString = If(cmbType.SelectedIndex = -1, "Loose", cmbType.SelectedItem.ToString())) And (r.Cells(GridColumns.Attributes).Value.ToString = VarAttributes) And (r.Cells(GridColumns.BatchNo).Value.ToString() = txtBatchNo.Text) And (txtProductCode.Text.Trim <> String.Empty) Then
                r.Cells(GridColumns.Quantity).Value = CInt(r.Cells(GridColumns.Quantity).Value.ToString) + CInt(txtQuantity.Text)
                bFound = True
            End If
        Next

        If Not bFound Then
            ' Values go in GridColumns order; the name is the display text the product lookup
            ' shows for the chosen code.
            dgvPurchaseOrder.Rows.Add(txtBarcode.Text, txtProductCode.Text, SearchLookUpEditProducts.Properties.GetDisplayTextByKeyValue(SearchLookUpEditProducts.EditValue), Pack, PackType, txtQuantity.Text, Bonus, txtStockOnHand.Text, txtPurchasePrice.Text, txtSalePrice.Text, txtProfit.Text, ExtraDiscount, LineTotal, txtBatchNo.Text, ExpiryDate, VarAttributes, InventoryAccount, IncomeAccount, COGSAccount)
        End If

        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtExtraDiscount.Text = String.Empty
        txtSalePrice.Text = String.Empty
        txtPurchasePrice.Text = String.Empty
        txtBatchNo.Text = String.Empty
        txtBarcode.Text = String.Empty
        If BusinessType <> BusinessTypes.Pharmacy Then
            txtProfit.Text = String.Empty
        Else
            txtProfit.Text = "15"
        End If
        txtBonus.Text = String.Empty
        txtStockOnHand.Text = String.Empty

        ' Reloads the attribute grid so the next product starts with no attributes chosen.
        PopulateItemAttributes(GridAttributes, GridViewAttributes, 1)

        ' The last row is selected and made current even when the entry was merged into an earlier
        ' row.
        dgvPurchaseOrder.Rows(dgvPurchaseOrder.Rows.Count - 1).Selected = True '' auto select the last row in the gridview
        dgvPurchaseOrder.CurrentCell = dgvPurchaseOrder.Rows(dgvPurchaseOrder.Rows.Count - 1).Cells(0)
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Entry checks run in this order; the first failure shows a toast, focuses the offending
    ''' control and returns False.
    ''' </summary>
    Public Function ValidateControls() As Boolean
        Dim ExtraDiscount As Double = 0
        If Not (txtExtraDiscount.Text = String.Empty) Then ExtraDiscount = CDbl(txtExtraDiscount.Text)

        If txtProductCode.Text = "" Then
            ShowMessageToast(Me, "Please enter Product Code", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtProductCode.Focus()
            Return False
        End If

        If SearchLookUpEditProducts.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please enter Product Name", ToastPosition.ScreenCenter, ToastIcon.Information)
            SearchLookUpEditProducts.Focus()
            Return False
        End If

        If cmbType.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select Type", ToastPosition.ScreenCenter, ToastIcon.Information)
            cmbType.Focus()
            Return False
        End If

        ' Quantity must parse and be above zero, so 0 and -2 are both refused.
        If (txtQuantity.Text = "" Or Not IsNumeric(txtQuantity.Text)) Then
            ShowMessageToast(Me, "Please enter Quantity in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtQuantity.Focus()
            Return False
        End If
        If (CDbl(txtQuantity.Text) <= 0) Then
            ShowMessageToast(Me, "Please enter Quantity Greater Than Zero", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtQuantity.Focus()
            Return False
        End If

        If (txtBonus.Text <> "" And Not IsNumeric(txtBonus.Text)) Then
            ShowMessageToast(Me, "Please enter Bonus in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtBonus.Focus()
            Return False
        End If

        If (txtSalePrice.Text = "" Or Not IsNumeric(txtSalePrice.Text)) Then
            ShowMessageToast(Me, "Please enter Retail Price in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtSalePrice.Focus()
            Return False
        End If

        If (txtPurchasePrice.Text = "" Or Not IsNumeric(txtPurchasePrice.Text)) Then
            ShowMessageToast(Me, "Please enter Trade Price in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtPurchasePrice.Focus()
            Return False
        End If

        ' In general retail and distribution this box is filled from the two prices; in pharmacy
        ' it is the discount percentage typed by the user.
        If (txtProfit.Text = "" Or Not IsNumeric(txtProfit.Text)) Then
            ShowMessageToast(Me, "Please enter Fixed Discount in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtProfit.Focus()
            Return False
        End If

        If (txtExtraDiscount.Text <> "" And Not IsNumeric(txtExtraDiscount.Text)) Then
            ShowMessageToast(Me, "Please enter Extra Discount in proper format", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtExtraDiscount.Focus()
            Return False
        End If

        If CDbl(txtProfit.Text) < 0 Then
            ShowMessageToast(Me, "Profit can not be negative", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtProfit.Focus()
            Return False
        End If

        ' Expiring products need a batch number and an expiry more than one day from now, time
        ' included. At 10:00 today, tomorrow 09:00 is refused and the day after passes. A picker
        ' left at the reset value of Now always fails.
        If Expires(txtProductCode.Text) And txtBatchNo.Text = "" Then
            ShowMessageToast(Me, "Please enter Batch No.", ToastPosition.ScreenCenter, ToastIcon.Information)
            txtBatchNo.Focus()
            Return False
        End If

        If Expires(txtProductCode.Text) And Not (dtpExpiryDate.Value > Now.AddDays(1)) Then
            ShowMessageToast(Me, "Please enter Expiry Date", ToastPosition.ScreenCenter, ToastIcon.Information)
            dtpExpiryDate.Focus()
            Return False
        End If

        ' With attributes enabled, the attribute grid must be all filled or all blank, and every
        ' required value must be given.
        If Utility.GlobalOptions.bItemAttributes AndAlso Not ValidateGridForAttributes(GridViewAttributes) Then
            ShowMessageToast(Me, "Please provide all attributes or no attributes for the selected product", ToastPosition.ScreenCenter, ToastIcon.Information)
            Return False
        End If

        If Utility.GlobalOptions.bItemAttributes AndAlso Not ValidateGridForNonItemAttributes(GridViewAttributes) Then
            ShowMessageToast(Me, "Please provide all required values for the selected product", ToastPosition.ScreenCenter, ToastIcon.Information)
            Return False
        End If

        Return True
    End Function

    Private Sub txtProductCode_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProductCode.KeyUp
    End Sub

    ''' <summary>
    ''' Loads barcode, stock, pack quantity and prices for the typed code from non-service products
    ''' and sets the quantity to 1. Setting the lookup's EditValue can raise
    ''' SearchLookUpEditProducts_EditValueChanged, which calls back into this method with the same
    ''' code.
    ''' </summary>
    Public Sub PopulateProductInfoByCode()
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim Cn As New DBConn
            Try
                Cn.Open()
                txtBarcode.Text = Cn.ExecuteScalar("Select Barcode from ProductsManager Where IsService = 0 and Code='" & txtProductCode.Text.Replace("'", "''") & "'")
                SearchLookUpEditProducts.EditValue = txtProductCode.Text
                txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text, Nothing)
                txtPackQuantity.Text = Cn.ExecuteScalar("Select PackQuantity from ProductsManager Where IsService = 0 and Code='" & txtProductCode.Text.Replace("'", "''") & "'")
                txtQuantity.Text = "1"
                ' Price columns are chosen by type: Pack reads the last pack prices, and anything
                ' else the last loose prices. Pharmacy loads only the sale price, and
                ' txtSalePrice_TextChanged then derives the purchase price from it.
                If cmbType.SelectedIndex >= 0 Then
                    txtSalePrice.Text = CDbl((Cn.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'"))).ToString("N2")

                    If BusinessType <> BusinessTypes.Pharmacy Then
                        txtPurchasePrice.Text = CDbl(Cn.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'")).ToString("N2")
                    End If
                End If
                ' Expiry and batch boxes are enabled only for expiring products, matching the
                ' checks in ValidateControls.
                dtpExpiryDate.Enabled = Expires(txtProductCode.Text)
                txtBatchNo.Enabled = Expires(txtProductCode.Text)

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                Cn.Close()
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' Leaving the code box looks the product up.
    ''' </summary>
    Private Sub txtProductCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus
        PopulateProductInfoByCode()
    End Sub

    ''' <summary>
    ''' Finds the product whose barcode starts with the corrected scan text; LIKE with a trailing %
    ''' is a prefix match. Several products can share the prefix, and the first one returned wins.
    ''' On a miss the whole text is selected, so the next scan replaces it, and False is returned.
    ''' </summary>
    Public Function LoadInfoForBarcode() As Boolean
        Dim Cn As New DBConn
        Try
            Cn.Open()
            If Cn.ExecuteScalar("Select Name from ProductsManager Where BarCode like '" & GetBarcodeCorrect(txtBarcode.Text).Replace("'", "''") & "%'") Is Nothing Then
                txtBarcode.Select(0, txtBarcode.Text.Length) ''Select all the text in textbox
                ShowMessageToast(Me, "Barcode not found...", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            End If

            txtProductCode.Text = Cn.ExecuteScalar("Select Code from ProductsManager Where BarCode like '" & GetBarcodeCorrect(txtBarcode.Text).Replace("'", "''") & "%'")
            SearchLookUpEditProducts.EditValue = txtProductCode.Text
            txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text, Nothing)
            txtPackQuantity.Text = Cn.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'")
            ' Quantity defaults to 1, so a scan followed directly by AddToGridView adds one unit.
            txtQuantity.Text = "1"
            If cmbType.SelectedIndex >= 0 Then
                txtSalePrice.Text = CDbl((Cn.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'"))).ToString("N2")

                If BusinessType <> BusinessTypes.Pharmacy Then
                    txtPurchasePrice.Text = CDbl((Cn.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") & " from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'"))).ToString("N2")
                End If
            End If
            dtpExpiryDate.Enabled = Expires(txtProductCode.Text)
            txtBatchNo.Enabled = Expires(txtProductCode.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cn.Close()
        End Try
        Return True
    End Function

    Private Sub txtProductName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtProfit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProfit.KeyUp
    End Sub

    Private Sub txtExtraDiscount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExtraDiscount.KeyUp
    End Sub

    Private Sub txtSalePrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalePrice.KeyUp
    End Sub

    Private Sub txtPurchasePrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPurchasePrice.KeyUp
    End Sub

    Public Sub UpdateTotals()
        Try
            Dim Total As Double = 0.0
            For Each r As DataGridViewRow In dgvPurchaseOrder.Rows
                Total += CDbl(r.Cells("LineTotal").Value)
            Next
            txtSubTotal.Text = Total.ToString
            UpdateTotalAmount()
            UpdateRupeesDiscount()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every row added or removed, including those added by PopulateGrid and removed by
    ''' ResetControls, refreshes the totals.
    ''' </summary>
    Private Sub dgvPurchaseOrder_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPurchaseOrder.RowsAdded
        UpdateTotals()
    End Sub

    Private Sub dgvPurchaseOrder_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPurchaseOrder.RowsRemoved
        UpdateTotals()
    End Sub

    ''' <summary>
    ''' Outside pharmacy, profit is computed as (sale − purchase) / purchase × 100: purchase 80 and
    ''' sale 100 give 25.00. A purchase price of 0 gives 0.00 rather than dividing by zero. In
    ''' pharmacy the sale price is computed forward from the purchase price instead.
    ''' </summary>
    Private Sub txtPurchasePrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPurchasePrice.TextChanged
        If Not BusinessType = BusinessTypes.Pharmacy Then
            If IsNumeric(txtSalePrice.Text) And txtSalePrice.Text <> String.Empty And IsNumeric(txtPurchasePrice.Text) And txtPurchasePrice.Text <> String.Empty Then
                If CDbl(txtPurchasePrice.Text) = 0 Then
                    txtProfit.Text = "0.00"
                Else
                    txtProfit.Text = ((CDbl(txtSalePrice.Text) - CDbl(txtPurchasePrice.Text)) / CDbl(txtPurchasePrice.Text) * 100).ToString("N2")
                End If
            End If
        Else
            ' Clearing the purchase price clears the sale price. The flag stops
            ' txtSalePrice_TextChanged from reacting to that write.
            If txtPurchasePrice.Text = "" Then
                txtPurchasePriceTextChanging = True
                txtSalePrice.Text = ""
                txtPurchasePriceTextChanging = False
            ElseIf IsNumeric(txtPurchasePrice.Text) And Not txtSalePriceTextChanging Then
                txtPurchasePriceTextChanging = True
                If IsNumeric(txtProfit.Text) And txtProfit.Text <> String.Empty And IsNumeric(txtPurchasePrice.Text) And txtPurchasePrice.Text <> String.Empty And IsNumeric(txtExtraDiscount.Text) And txtExtraDiscount.Text <> String.Empty Then
                    txtSalePrice.Text = CDbl(txtPurchasePrice.Text) + (CDbl(txtPurchasePrice.Text) * (CDbl(txtProfit.Text) + CDbl(txtExtraDiscount.Text)) / 100)
                ElseIf IsNumeric(txtProfit.Text) And txtProfit.Text <> String.Empty And IsNumeric(txtPurchasePrice.Text) And txtPurchasePrice.Text <> String.Empty Then
                    txtSalePrice.Text = CDbl(txtPurchasePrice.Text) + (CDbl(txtPurchasePrice.Text) * CDbl(txtProfit.Text) / 100)
                End If
                txtPurchasePriceTextChanging = False
            End If
        End If
    End Sub

    Private Sub txtSalePrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalePrice.TextChanged
        ' Outside pharmacy this branch mirrors txtPurchasePrice_TextChanged, so profit follows
        ' whichever price is edited.
        If Not BusinessType = BusinessTypes.Pharmacy Then
            If IsNumeric(txtSalePrice.Text) And txtSalePrice.Text <> String.Empty And IsNumeric(txtPurchasePrice.Text) And txtPurchasePrice.Text <> String.Empty Then
                If CDbl(txtPurchasePrice.Text) = 0 Then
                    txtProfit.Text = "0.00"
                Else
                    txtProfit.Text = ((CDbl(txtSalePrice.Text) - CDbl(txtPurchasePrice.Text)) / CDbl(txtPurchasePrice.Text) * 100).ToString("N2")
                End If
            End If
        Else
            ' Pharmacy reverse calculation. The discount comes off the sale price, and then the
            ' extra percentage comes off that result. Sale 100 with 15 and 2 gives 85 − 1.7 =
            ' 83.3. The flag keeps txtPurchasePrice_TextChanged from recomputing the sale price
            ' from this result.
            If txtSalePrice.Text = "" Then
                txtSalePriceTextChanging = True
                txtPurchasePrice.Text = ""
                txtSalePriceTextChanging = False
            ElseIf IsNumeric(txtSalePrice.Text) And Not txtPurchasePriceTextChanging Then
                txtSalePriceTextChanging = True
                If IsNumeric(txtProfit.Text) And txtProfit.Text <> String.Empty And IsNumeric(txtSalePrice.Text) And txtSalePrice.Text <> String.Empty And IsNumeric(txtExtraDiscount.Text) And txtExtraDiscount.Text <> String.Empty Then
                    txtPurchasePrice.Text = CDbl(txtSalePrice.Text) - (CDbl(txtSalePrice.Text) * CDbl(txtProfit.Text) / 100) - ((CDbl(txtSalePrice.Text) - (CDbl(txtSalePrice.Text) * CDbl(txtProfit.Text) / 100)) * (CDbl(txtExtraDiscount.Text) / 100))
                ElseIf IsNumeric(txtProfit.Text) And txtProfit.Text <> String.Empty And IsNumeric(txtSalePrice.Text) And txtSalePrice.Text <> String.Empty Then
                    txtPurchasePrice.Text = CDbl(txtSalePrice.Text) - (CDbl(txtSalePrice.Text) * CDbl(txtProfit.Text) / 100)
                End If
                txtSalePriceTextChanging = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching between Pack and Loose reloads only the last sale price for the new type. In
    ''' pharmacy that write also re-derives the purchase price.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim Cn As New DBConn
            Try
                Cn.Open()
                txtSalePrice.Text = CDbl((Cn.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'"))).ToString("N2")
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                Cn.Close()
            End Try
        End If
    End Sub

    Private Sub cmbProducts_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Any key press that reaches the form pulls focus to the barcode box, so scanner input lands
    ''' there.
    ''' </summary>
    Private Sub PurchaseBill_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Not txtBarcode.Focused Then txtBarcode.Focus()
    End Sub

    Private Sub txtBarcode_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyUp
        ' Enter on a non-empty barcode trims it, loads the product and adds it at once with
        ' quantity 1. An unknown barcode stops before adding, and AddToGridView's own checks can
        ' still refuse the row.
        If (e.KeyCode = Keys.Enter) And (txtBarcode.Text.Trim() <> String.Empty) Then
            txtBarcode.Text = txtBarcode.Text.Trim()
            If Not LoadInfoForBarcode() Then Return
            AddToGridView()
        ElseIf e.Control = True AndAlso e.KeyCode = Keys.F Then

        End If
    End Sub

    ''' <summary>
    ''' Re-checks the grid before saving, because quantity and prices are editable in place.
    ''' Quantity, purchase price and sale price must be numeric and above zero. A blank bonus is
    ''' rewritten as 0, which itself raises CellValueChanged.
    ''' </summary>
    Public Function ValidateGrid() As Boolean
        For Each r As DataGridViewRow In dgvPurchaseOrder.Rows

            If Not IsNumeric(r.Cells("Quantity").Value) Then
                ShowMessageToast(Me, "Please enter numeric data for Quantity", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            ElseIf CDbl(r.Cells("Quantity").Value.ToString) <= 0 Then
                ShowMessageToast(Me, "Please enter Quantity Greater Than Zro", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            End If

            If Not IsNumeric(r.Cells("PurchasePrice").Value) Or Not IsNumeric(r.Cells("PurchasePrice").Value) Then
                ShowMessageToast(Me, "Please enter numeric data for Purchase Price", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            ElseIf CDbl(r.Cells("PurchasePrice").Value.ToString) <= 0 Then
                ShowMessageToast(Me, "Please enter Purchase Price Greater Than Zro", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            End If

            If Not IsNumeric(r.Cells("SalePrice").Value) Or Not IsNumeric(r.Cells("SalePrice").Value) Then
                ShowMessageToast(Me, "Please enter numeric data for Sale Price", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            ElseIf CDbl(r.Cells("SalePrice").Value.ToString) <= 0 Then
                ShowMessageToast(Me, "Please enter Sale Price Greater Than Zro", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            End If

            If r.Cells("Bonus").Value.ToString() <> String.Empty AndAlso Not IsNumeric(r.Cells("Bonus").Value) Then
                ShowMessageToast(Me, "Please enter Bonus in numeric format", ToastPosition.ScreenCenter, ToastIcon.Information)
                Return False
            ElseIf r.Cells("Bonus").Value.ToString() = String.Empty Then
                r.Cells("Bonus").Value = 0
            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' Any cell edit recomputes its line as quantity × purchase price (cell 8) into cell 12;
    ''' quantity 3 at 40 gives 120. Quantity is written back as a Double. These writes can raise
    ''' this event again for cells 5 and 12. Outside pharmacy the row's profit percentage is
    ''' refreshed too. Errors, such as a non-numeric edit, leave the line unchanged.
    ''' </summary>
    Private Sub dgvPurchaseOrder_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPurchaseOrder.CellValueChanged
        ' Mono raises CellValueChanged again for every write, even of an equal value, where .NET stops
        ' once the value is the same; the writes below would then call this without end.
        Static bRecalculating As Boolean
        If bRecalculating Then Exit Sub
        bRecalculating = True
        Try
            Dim Qty As Double = CDbl(dgvPurchaseOrder.Rows(e.RowIndex).Cells("Quantity").Value)
            Dim LineTotal As Double = CDbl(dgvPurchaseOrder.Rows(e.RowIndex).Cells(GridColumns.PurchasePrice).Value) * Qty

            dgvPurchaseOrder.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value = Qty
            dgvPurchaseOrder.Rows(e.RowIndex).Cells(GridColumns.LineTotal).Value = LineTotal

            Dim dblSalePrice As Object = dgvPurchaseOrder.Rows(e.RowIndex).Cells("SalePrice").Value
            Dim dblPurchasePrice As Object = dgvPurchaseOrder.Rows(e.RowIndex).Cells("PurchasePrice").Value
            If Not BusinessType = BusinessTypes.Pharmacy Then
                If (IsNumeric(dblSalePrice) And dblSalePrice <> String.Empty) And (IsNumeric(dblPurchasePrice) And dblPurchasePrice <> String.Empty) Then
                    If CDbl(dblPurchasePrice) = 0 Then
                        dgvPurchaseOrder.Rows(e.RowIndex).Cells("Profit").Value = "0.00"
                    Else
                        dgvPurchaseOrder.Rows(e.RowIndex).Cells("Profit").Value = ((CDbl(dblSalePrice) - CDbl(dblPurchasePrice)) / CDbl(dblPurchasePrice) * 100).ToString("N2")
                    End If
                End If
            End If
            UpdateTotals()
        Catch ex As Exception
        End Try
        bRecalculating = False
    End Sub


    Private Sub txtBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarcode.TextChanged
    End Sub

    ''' <summary>
    ''' Freight edits recompute the total directly; the subtotal and discount are unaffected.
    ''' </summary>
    Private Sub txtFreight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFreight.TextChanged
        UpdateTotalAmount()
    End Sub

    Private Sub txtPaidToday_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaidToday.TextChanged
    End Sub

    ''' <summary>
    ''' Saves and then opens the payments form for the current supplier. SaveBill returns False only
    ''' when validation fails. The button is hidden in the designer.
    ''' </summary>
    Private Sub btnSave2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave2.Click
        If SaveBill() = False Then Return
        Dim Payments As New Payments
        Payments.bFromPurchaseBill = True
        Payments.StartPosition = FormStartPosition.CenterParent
        Payments.SupplierCode = SupplierCode
        Payments.ShowDialog()
    End Sub

    ''' <summary>
    ''' Percentage edits recompute the discount amount, which in turn recomputes the total.
    ''' </summary>
    Private Sub txtDiscountPercentage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscountPercentage.TextChanged
        UpdateRupeesDiscount()
    End Sub

    ''' <summary>
    ''' Discount amount = subtotal × percentage / 100: 150 at 10 gives 15, written unformatted. A
    ''' blank percentage gives "0.00"; a non-numeric one leaves the amount as it was.
    ''' </summary>
    Public Sub UpdateRupeesDiscount()
        Try
            If txtDiscountPercentage.Text = "" Then
                txtDiscountRs.Text = "0.00"
            Else
                txtDiscountRs.Text = CDbl(txtSubTotal.Text) * CDbl(txtDiscountPercentage.Text) / 100
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtDiscountRs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscountRs.TextChanged
        UpdateTotalAmount()
    End Sub

    ''' <summary>
    ''' Total = subtotal − discount amount + freight; a non-numeric freight counts as 0. In
    ''' new-order mode every recompute resets the paid amount to "0.00". A reopened order keeps the
    ''' stored paid amount.
    ''' </summary>
    Public Sub UpdateTotalAmount()
        Dim Discount As Double = 0.0
        If txtDiscountRs.Text = "" Then
            Discount = 0
        Else
            Discount = CDbl(txtDiscountRs.Text)
        End If

        Dim Freight As Double = 0.0
        If IsNumeric(txtFreight.Text) Then Freight = CDbl(txtFreight.Text)
        Try
            txtTotalAmount.Text = CDbl(txtSubTotal.Text) - Discount + Freight
            If Not bViewMode Then txtPaidToday.Text = "0.00"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves first, so VoucherID holds the id from this save, then shows that journal voucher
    ''' read-only.
    ''' </summary>
    Private Sub btnShowVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowVoucher.Click
        SaveBill()
        Dim Voucher As New JournalVoucher
        Voucher.bViewMode = True
        Voucher.AccountsListForVoucher = g_AccountsListForVoucher
        Voucher.VoucherID = VoucherID
        Voucher.ShowDialog()
    End Sub

    ''' <summary>
    ''' Product lookup rows are active, non-service products. StockOnHand shows CurrentStockLoose,
    ''' and BatchNo is a constant empty column. Code is the key, so the lookup's EditValue is a
    ''' product code.
    ''' </summary>
    Public Sub PopulateProductsSearchLookupEdit()
        Dim SQL As String
        SQL = "select Code, Name, Company, Description as Shelf, " & _
                "Specification AS Formulation, CurrentStockLoose as [StockOnHand], " & _
                "'' as BatchNo " & _
                "From ProductsManager " & _
                "Where IsActive = 1 and IsService = 0"
        Dim Dt As DataTable = ExecuteDatatable(SQL, Nothing)
        XtraSuiteFunctions.SearchLookupEdit(SearchLookUpEditProducts, Dt, 8, 1000, "Code", "Name", "Code,Name,Company,Shelf,Formulation,StockOnHand", "100,300,300,100,100,100", "Code,Name,Company,Shelf,Formulation,StockOnHand", "Name", "")
    End Sub

    ''' <summary>
    ''' Picking a product copies its code into the code box and loads its details.
    ''' </summary>
    Private Sub SearchLookUpEditProducts_EditValueChanged(sender As Object, e As EventArgs) Handles SearchLookUpEditProducts.EditValueChanged
        txtProductCode.Text = SearchLookUpEditProducts.EditValue
        PopulateProductInfoByCode()
    End Sub

    ''' <summary>
    ''' One label job per grid row, priced from the sale price cell. Copies are quantity / 3 rounded
    ''' up: 7 gives 3 and 9 gives 3. The product's barcode is cut to its first 13 characters, and
    ''' rows without a barcode are skipped. LabelPrinterType picks which report lays the label out.
    ''' </summary>
    Private Sub btnPrintBarcodes_Click(sender As Object, e As EventArgs) Handles btnPrintBarcodes.Click
        For r As Integer = 0 To dgvPurchaseOrder.Rows.Count - 1
            Dim Row As DataGridViewRow = dgvPurchaseOrder.Rows(r)
            Dim ProductName As String = CStr(Row.Cells(GridColumns.Name).Value)
            Dim Price As Double = CDbl(Row.Cells(GridColumns.SalePrice).Value)
            Dim copies As Int16 = IIf(CInt(Row.Cells(GridColumns.Quantity).Value) Mod 3 = 0, CShort(CInt(Row.Cells(GridColumns.Quantity).Value) \ 3), CShort(CInt(Row.Cells(GridColumns.Quantity).Value) \ 3 + 1))
            Dim Barcode As String = GetBarcodeForProduct(Row.Cells(GridColumns.ProductCode).Value)
            Barcode = Strings.Left(Barcode, 13)
            If Barcode <> String.Empty Then
                If LabelPrinterType = LabelPrinters.Thermal Then
                    PrintReport(ProductName, Price, Barcode, CShort(copies))
                ElseIf LabelPrinterType = LabelPrinters.NameAndPrice Then
                    PrintReport_Price(ProductName, Price, Barcode, CShort(copies))
                ElseIf LabelPrinterType = LabelPrinters.ThreeStickers Then
                    PrintReport_Stickers(ProductName, Price, Barcode, CShort(copies))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills a label report with name, price and barcode and prints it without status or margin
    ''' prompts. The copy count is not set on the report; it is handed over only through
    ''' g_PrintCopies, assigned before Print.
    ''' </summary>
    Public Sub PrintReport(ByVal ProductName As String, ByVal Price As Double, ByVal Barcode As String, ByVal copies As Int16)
        Dim xtraReport As New BarcodeXtraReport()
        g_PrintCopies = copies
        xtraReport.Label = ProductName
        xtraReport.Price = Price
        xtraReport.BarcodeData = Barcode
        AddHandler xtraReport.PrintingSystem.StartPrint, AddressOf XtraReport1_PrintingSystem_StartPrint
        xtraReport.ShowPrintStatusDialog = False
        xtraReport.ShowPrintMarginsWarning = False
        xtraReport.CreateDocument()
        xtraReport.Print()
    End Sub

    ''' <summary>
    ''' Same steps as PrintReport, using the sticker layout report.
    ''' </summary>
    Public Sub PrintReport_Stickers(ByVal ProductName As String, ByVal Price As Double, ByVal Barcode As String, ByVal copies As Int16)
        Dim xtraReport As New BarcodeXtraReport_Stickers()
        g_PrintCopies = copies
        xtraReport.Label = ProductName
        xtraReport.Price = Price
        xtraReport.BarcodeData = Barcode
        AddHandler xtraReport.PrintingSystem.StartPrint, AddressOf XtraReport1_PrintingSystem_StartPrint
        xtraReport.ShowPrintStatusDialog = False
        xtraReport.ShowPrintMarginsWarning = False
        xtraReport.CreateDocument()
        xtraReport.Print()
    End Sub

    ''' <summary>
    ''' Same steps as PrintReport, using the name-and-price layout report.
    ''' </summary>
    Public Sub PrintReport_Price(ByVal ProductName As String, ByVal Price As Double, ByVal Barcode As String, ByVal copies As Int16)
        Dim xtraReport As New BarcodeXtraReport_Price()
        g_PrintCopies = copies
        xtraReport.Label = ProductName
        xtraReport.Price = Price
        xtraReport.BarcodeData = Barcode
        AddHandler xtraReport.PrintingSystem.StartPrint, AddressOf XtraReport1_PrintingSystem_StartPrint
        xtraReport.ShowPrintStatusDialog = False
        xtraReport.ShowPrintMarginsWarning = False
        xtraReport.CreateDocument()
        xtraReport.Print()
        xtraReport.Dispose()
    End Sub

    ''' <summary>
    ''' Clearing the lookup, as ResetControls does, leaves SupplierCode at the last chosen supplier.
    ''' </summary>
    Private Sub lkpSuppliers_EditValueChanged(sender As Object, e As EventArgs) Handles lkpSuppliers.EditValueChanged
        If lkpSuppliers.EditValue Is Nothing Then Exit Sub
        SupplierCode = lkpSuppliers.EditValue
    End Sub

    ''' <summary>
    ''' Opens a purchase bill as an MDI child in conversion mode. It passes only the order number
    ''' shown and the conversion flag.
    ''' </summary>
    Private Sub btnConvertToPurchase_Click(sender As Object, e As EventArgs) Handles btnConvertToPurchase.Click
        Dim POID As String = txtPONo.Text
        Dim PurchaseBill As New PurchaseBill
        PurchaseBill.bConvertToPurchase = True
        PurchaseBill.PurchaseOrderID = POID
        PurchaseBill.MdiParent = My.Forms.MDIMain
        PurchaseBill.Show()
        PurchaseBill.Activate()
        Me.Cursor = Cursors.Default
    End Sub
End Class
