Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Form for entering a customer sale return line by line and saving it, or, when bViewMode is set
''' before it is shown, for displaying the saved return numbered SRID. In entry mode, input from the
''' barcode, code or name boxes is loaded by LoadInfoForBarcode or PopulateProductInfoByCode.
''' AddToGridView then validates it and appends or merges a dgvSR row, and the grid events recompute
''' line and invoice totals. btnSave_Click writes everything in one transaction. Cells are read by
''' position throughout, so the column order built in Load is a contract for the whole class.
''' </summary>
Public Class SaleReturn

    ''' <summary>
    ''' Mirrors the order of the columns added to dgvSR in the Load handler. The rest of the class
    ''' indexes cells through these names (7 quantity, 11 line total, 13 attributes, 14–16 account
    ''' codes), so inserting or reordering a column in Load means updating this enum too.
    ''' </summary>
    Private Enum GridColumns
        SrNo = 0
        Barcode = 1
        ProductCode = 2
        Name = 3
        PackQuantity = 4
        Type = 5
        ReturnPrice = 6
        Quantity = 7
        Bonus = 8
        Discount_Percentage = 9
        Discount = 10
        LineTotal = 11
        BatchNo = 12
        Attributes = 13
        InventoryAccountCode = 14
        IncomeAccountCode = 15
        COGSAccountCode = 16
    End Enum


    ''' <summary>
    ''' Reentrancy guard for the per-item discount pair txtDiscount/txtDiscRs. Each box's
    ''' TextChanged handler rewrites the other, and without this flag the two handlers would keep
    ''' triggering each other.
    ''' </summary>
    Private bDiscChanging As Boolean = False
    ''' <summary>
    ''' Separate guard for the invoice-level pair txtDiscountPercentage/txtDiscountRs, so an
    ''' item-discount update never blocks an invoice-discount update or the reverse.
    ''' </summary>
    Private binvDiscChanging As Boolean = False
    ''' <summary>
    ''' Must be set by the caller before the form loads. Load reads it once to choose between the
    ''' entry layout (new number, product list) and the read-only layout that loads the return held
    ''' in SRID. The row and discount handlers also branch on it.
    ''' </summary>
    Public bViewMode As Boolean = False
    Public bShowSaleReturnButton As Boolean = True
    ''' <summary>
    ''' Return number to display in view mode, -1 until the caller assigns one. Entry mode does not
    ''' read it and takes its number from GetNewSaleReturnID instead.
    ''' </summary>
    Public SRID As Long = -1
    ''' <summary>
    ''' SQL buffer used by PopulateGrid. PopulateCustomers and LoadDiscount declare their own local
    ''' Query, which hides this field.
    ''' </summary>
    Private Query As String
    Private DS As DataSet

    ''' <summary>
    ''' Order matters here. The grid columns must exist before the visibility, width and read-only
    ''' settings are applied, and before PopulateGrid adds rows in view mode. Columns and fields are
    ''' hidden by BusinessType and by global options, so one form serves retail (barcode), pharmacy
    ''' (pack quantity, type) and distribution (bonus) layouts.
    ''' </summary>
    Private Sub SaleReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not g_bShowVoucherButtons Or bViewMode = True Then btnShowVoucher.Visible = False

        ' Labels the invoice amount-discount field with the currency, so the caption reads
        ' Discount(<CurrencyCode>).
        Label4.Text = Label4.Text + "(" + CurrencyCode + ")"
        txtBonus.Text = "0"

        ' Lets pending paint messages run so the form appears before the customer and attribute
        ' queries below take their time.
        Application.DoEvents()

        PopulateCustomers()
        PopulateItemAttributes(GridAttributes, GridViewAttributes, 3)
        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(lkpCustomers)

        ' Defaults Type to Loose (index 1 of Pack, Loose), so prices come from LastSalePriceLoose
        ' and the save takes loose average cost. cmbType is hidden in the designer, so the user
        ' normally never changes this default. Setting the index raises
        ' cmbType_SelectedIndexChanged, which does nothing yet because no product code is entered.
        cmbType.SelectedIndex = 1

        ' The first argument is the column name used by lookups such as Cells("LineTotal"), and
        ' the second is the header text. The position of each Add defines the cell index used
        ' everywhere else.
        dgvSR.Columns.Add("SRNo", "SR#")
        dgvSR.Columns.Add("Barcode", "Barcode")
        dgvSR.Columns.Add("ProductCode", "Product Code")
        dgvSR.Columns.Add("ProductName", "Name")
        dgvSR.Columns.Add("PackQuantity", "Pack Quantity")
        dgvSR.Columns.Add("Type", "Type")
        dgvSR.Columns.Add("ReturnPrice", "Return Price")
        dgvSR.Columns.Add("Quantity", "Quantity")
        dgvSR.Columns.Add("Bonus", "Bonus")
        dgvSR.Columns.Add("Discount%", "Disc %")
        dgvSR.Columns.Add("Discount", "Disc")
        dgvSR.Columns.Add("LineTotal", "Line Total")
        dgvSR.Columns.Add("BatchNo", "Batch No.")

        ' The last four columns carry the row's attribute text and the three account codes taken
        ' from the attributes grid. btnSave_Click reads them by index 13 to 16 when posting
        ' attribute stock and journal lines.
        dgvSR.Columns.Add("Attributes", "Attributes")
        dgvSR.Columns.Add("InventoryAccountCode", "InventoryAccount")
        dgvSR.Columns.Add("IncomeAccountCode", "IncomeAccount")
        dgvSR.Columns.Add("COGSAccountCode", "COGSAccount")

        If BusinessType <> BusinessTypes.GeneralRetail Then
            dgvSR.Columns("Barcode").Visible = False
        End If
        If BusinessType <> BusinessTypes.Pharmacy Then
            dgvSR.Columns("PackQuantity").Visible = False
            dgvSR.Columns("Type").Visible = False
        End If
        If BusinessType <> BusinessTypes.Distribution Then
            dgvSR.Columns("Bonus").Visible = False
            lbBonus.Visible = False
            txtBonus.Visible = False
            txtQuantity.Width = 87
        Else
            dgvSR.Columns("Bonus").Visible = True
            lbBonus.Visible = True
            txtBonus.Visible = True
            txtQuantity.Width = 94
        End If
        ' The options are compared as text: "0" hides the field and any other value shows it.
        If (Utility.GlobalOptions.BarcodeField.ToString = "0") Then
            txtBarcode.Visible = False
            lblBarcode.Visible = False
        Else
            txtBarcode.Visible = True
            lblBarcode.Visible = True
        End If
        If (Utility.GlobalOptions.ProductCodeField.ToString = "0") Then
            txtProductCode.Visible = False
            lblProductCode.Visible = False
        Else
            txtProductCode.Visible = True
            lblProductCode.Visible = True
        End If
        ' Fixed 50-pixel headers with centred text leave room for two-line captions. Only the main
        ' columns get explicit widths; the others keep the default.
        dgvSR.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgvSR.ColumnHeadersHeight = 50
        dgvSR.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSR.Columns("SRNo").Width = 30
        dgvSR.Columns("Barcode").Width = 70
        dgvSR.Columns("ProductCode").Width = 70
        dgvSR.Columns("ProductName").Width = 150
        dgvSR.Columns("PackQuantity").Width = 65
        dgvSR.Columns("Type").Width = 65
        dgvSR.Columns("ReturnPrice").Width = 65
        dgvSR.Columns("Quantity").Width = 60
        dgvSR.Columns("LineTotal").Width = 60
        dgvSR.Columns("BatchNo").Width = 60
        Dim Column As DataGridViewColumn
        ' Sorting is disabled so row order keeps matching the SR# numbering, which the add and
        ' remove handlers rewrite and the save stores as each detail line's number.
        For Each Column In dgvSR.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Every column is made read-only and then Quantity alone is reopened. The only in-grid
        ' edit is therefore a quantity change, which raises CellValueChanged to recompute that
        ' line's total.
        Dim Column2 As DataGridViewColumn
        For Each Column2 In dgvSR.Columns
            Column2.ReadOnly = True
        Next

        dgvSR.Columns("Quantity").ReadOnly = False

        ' When attributes are off, these columns are hidden but stay in the grid, so the
        ' index-based reads during save still find cells 13 to 16.
        If Not Utility.GlobalOptions.bItemAttributes Then
            dgvSR.Columns("Attributes").Visible = False
            dgvSR.Columns("InventoryAccountCode").Visible = False
            dgvSR.Columns("IncomeAccountCode").Visible = False
            dgvSR.Columns("COGSAccountCode").Visible = False
            GroupControlItemAttributes.Visible = False
        End If

        ' Entry mode clears the total, loads the product lookup and shows the next return number.
        ' The number is not held anywhere until the header insert at save. If another save takes
        ' it first, the insert fails and btnSave_Click shows the "already exists" toast and
        ' fetches a new number.
        If bViewMode = False Then
            txtTotalAmount.Text = "0.00"
            PopulateProductsSearchLookupEdit()
            txtSRID.Text = GetNewSaleReturnID().ToString

            ' The attributes panel appears only when attributes are enabled and the category is
            ' not the item-level one. Otherwise the grid moves up into the panel's place and grows
            ' to fill the freed space.
            If Utility.GlobalOptions.bItemAttributes And Not g_AttributesCategory = "Item Level Attributes" Then
                dgvSR.Location = New System.Drawing.Point(12, 306)
                GroupControlItemAttributes.Visible = True
            Else
                dgvSR.Location = New System.Drawing.Point(12, 233)

                dgvSR.Width = 826
                dgvSR.Height = 197


                GroupControlItemAttributes.Visible = False
            End If
        Else
            ' View mode: the grid takes over the entry area, the customer, reset and save controls
            ' are disabled, and the saved return is loaded. SRID is a Long passed to a String
            ' parameter, so it reaches the queries as its decimal text.
            dgvSR.Location = New System.Drawing.Point(12, 86)
            dgvSR.Width = 826
            dgvSR.Height = 344
            GroupControlItemAttributes.Visible = False
            dgvSR.Columns("InventoryAccountCode").Visible = False
            dgvSR.Columns("IncomeAccountCode").Visible = False
            dgvSR.Columns("COGSAccountCode").Visible = False
            txtTotalAmount.ReadOnly = True
            txtPaidAmount.ReadOnly = True
            lkpCustomers.Enabled = False
            btnReset.Enabled = False
            btnSave.Enabled = False
            Me.Text = "View Sale Return"

            PopulateGrid(SRID)
        End If

    End Sub

    ''' <summary>
    ''' Moving between columns of the attributes grid refreshes the default account codes for the
    ''' focused attribute row.
    ''' </summary>
    Private Sub GridViewAttributes_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewAttributes.FocusedColumnChanged
        UpdateAttributesInventoryAccounts()
    End Sub

    ''' <summary>
    ''' Looks up the inventory, income and COGS accounts that match the product code and the current
    ''' attribute selection. Each code is written into the focused attributes row only where that
    ''' cell is DBNull or empty, so a code already present is never overwritten. Any lookup or grid
    ''' error is swallowed, which leaves the row as it was. The connection is closed either way.
    ''' </summary>
    Public Sub UpdateAttributesInventoryAccounts()
        Dim dbCon As New DBConn
        Try
            dbCon.Open()
            Dim SelectedAttributes As String = GetSelectedAttributesFromGrid(GridViewAttributes, 0, Nothing)
            Dim InventoryAccountCode As String = GetProductAttributesInventoryAccount(txtProductCode.Text, SelectedAttributes, False, dbCon)
            Dim IncomeAccountCode As String = GetProductAttributesIncomeAccount(txtProductCode.Text, SelectedAttributes, False, dbCon)
            Dim COGSAccountCode As String = GetProductAttributesCOGSAccount(txtProductCode.Text, SelectedAttributes, False, dbCon)
            Dim nValue As Object = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "InventoryAccount")
            If nValue Is DBNull.Value OrElse nValue.ToString = "" Then
                GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "InventoryAccount", InventoryAccountCode)
            End If
            nValue = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "IncomeAccount")
            If nValue Is DBNull.Value OrElse nValue.ToString = "" Then
                GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "IncomeAccount", IncomeAccountCode)
            End If
            nValue = GridViewAttributes.GetRowCellValue(GridViewAttributes.FocusedRowHandle, "COGSAccount")
            If nValue Is DBNull.Value OrElse nValue.ToString = "" Then
                GridViewAttributes.SetRowCellValue(GridViewAttributes.FocusedRowHandle, "COGSAccount", COGSAccountCode)
            End If
        Catch ex As Exception

        Finally
            dbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the read-only view: first the detail lines in RowID order, then the header totals,
    ''' customer and date. Row numbers come from the stored RowID, because the RowsAdded renumbering
    ''' is skipped in view mode.
    ''' </summary>
    Private Sub PopulateGrid(ByVal SRID As String)
        Dim dbCon As New DBConn

        Try
            dbCon.Open()

            ' Discount% is the stored percentage, and Discount is derived per unit as percent ×
            ' RetailPrice / 100. For example, 5% on a price of 200.00 gives 10.00 for the Disc
            ' column, not multiplied by quantity.
            Query = "  Select SR.RowID, Barcode, SR.ProductCode, [Name], PackQuantity, Type, SR.RetailPrice as ReturnPrice, Quantity, SR.Bonus, SR.Discount as [Discount%], SR.Discount*RetailPrice/100 as Discount, Amount AS [LineTotal], BatchNo, Att.Attributes "
            ' The attribute join is a left join limited to sale-return source rows and matched on
            ' RowID, product and return number. Lines without attribute detail still appear, with
            ' an empty Attributes cell.
            Query += " From SaleReturnDetail SR Inner Join ProductsManager P ON P.Code=SR.ProductCode " + _
                     "Left Join (Select * From ItemAttributesStockDetail Where Source='" + GetSourceName(Sources.Sale_Return) + "') Att on Att.RowID=SR.RowID And Att.ProductCode=SR.ProductCode And SR.SaleID=SourceID"
            Query += " Where SaleID = " & SRID
            Query += " Order By SR.RowID"

            Dim DT As DataTable = dbCon.ExecuteDataTable(Query)
            ' Mono raises CellValueChanged for the values that Rows.Add writes, where .NET does not;
            ' the saved line totals stay as they are, so the line-total handler is off while adding.
            RemoveHandler dgvSR.CellValueChanged, AddressOf dgvSR_CellValueChanged
            For Each DR As DataRow In DT.Rows
                ' Each Add raises RowsAdded, which reruns UpdateTotals over the rows loaded so
                ' far. The header loop below then sets the saved figures in place of those running
                ' totals.
                dgvSR.Rows.Add(DR("RowID"), DR("Barcode"), DR("ProductCode"), DR("Name"), DR("PackQuantity"), DR("Type"), CDbl(DR("ReturnPrice")).ToString("N2"), _
                                DR("Quantity"), DR("Bonus"), CDbl(DR("Discount%")).ToString("N2"), CDbl(DR("Discount")).ToString("N2"), CDbl(DR("LineTotal")).ToString("N2"), DR("BatchNo"), DR("Attributes"))
            Next
            AddHandler dgvSR.CellValueChanged, AddressOf dgvSR_CellValueChanged

            ' The customer is left-joined, so a return saved without a customer (stored as "-1")
            ' still loads, with a null name.
            Query = "  Select SR.*, S.Name From SaleReturn SR Left Outer Join Customers S ON S.Code=SR.CustomerCode Where SaleID=" & SRID
            DT = dbCon.ExecuteDataTable(Query)
            For Each DR As DataRow In DT.Rows
                txtSubTotal.Text = CDbl(DR("SubTotal")).ToString("N2")
                ' The percentage is cleared before the amount is set. Setting txtDiscountRs then
                ' fires its TextChanged, which derives the percentage back from the saved amount
                ' and subtotal; for example, 50.00 on 1000.00 gives 5.
                txtDiscountPercentage.Text = "0.00"
                txtDiscountRs.Text = CDbl(DR("Discount")).ToString("N2")
                ' Setting the total also copies it into txtPaidAmount through
                ' txtTotalAmount_TextChanged. The saved PaidAmount on the next line then replaces
                ' that copy.
                txtTotalAmount.Text = CDbl(DR("TotalAmount")).ToString("N2")
                txtPaidAmount.Text = CDbl(DR("PaidAmount")).ToString("N2")
                txtSRID.Text = SRID.ToString
                lkpCustomers.EditValue = DR("CustomerCode")
                dtpDate.Value = CDate(DR("SaleDate"))

            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, g_ApplicationTitle)
        Finally
            dbCon.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Loads active customers with receivable account and terms into the customer lookup, keyed by
    ''' Code and showing Name. It runs at load and again after the lookup's Refresh or Add buttons,
    ''' so a customer created from this form appears straight away.
    ''' </summary>
    Public Sub PopulateCustomers()
        Dim Query As String
        ' Both joins are left joins, so customers without terms or a receivable account still
        ' appear, with empty Payment Terms or Payment Account.
        Query = "Select Customers.Code, Customers.Name, COA.AccountCode + ' --- ' + COA.Name as [Payment Account], Terms.[Description] as [Payment Terms], VehicleNo" & _
                " From Customers Left Join Terms on Customers.TermsCode=Terms.Code" & _
                " Left Join ChartOfAccounts COA on Customers.ReceivableAccountCode=COA.AccountCode" & _
                " Where Customers.IsActive=1 Order By Name"
        Dim DT As DataTable
        Dim DBCon As DBConn = Nothing
        DT = ExecuteDataTable(Query, DBCon)
        XtraSuiteFunctions.SearchLookupEdit(lkpCustomers, DT, 8, 490, "Code", "Name", "Code,Name,Payment Account,Payment Terms", "100,130,130,130", "Code,Name,Payment Account,Payment Terms", "Name", "")
    End Sub

    ''' <summary>
    ''' Handles the extra lookup buttons added in Load, told apart by caption. Add opens the
    ''' customer manager modally and reloads the list once it closes, whether or not a customer was
    ''' saved.
    ''' </summary>
    Private Sub lkpCustomers_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lkpCustomers.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateCustomers()
        ElseIf e.Button.Caption = "Add" Then
            Dim F As New CustomersManager
            F.ShowDialog()
            PopulateCustomers()
        End If

    End Sub

    ''' <summary>
    ''' Returns one more than the highest existing SaleID, or 1 when the table is empty; existing
    ''' numbers up to 41 give 42. It is read on its own connection outside any transaction, so the
    ''' header insert at save can still hit a duplicate. On error it shows the message and returns
    ''' Nothing, which a Long receives as 0.
    ''' </summary>
    Public Function GetNewSaleReturnID() As Long
        Dim DBCon As New DBConn

        Try
            DBCon.Open()

            Return DBCon.ExecuteScalar("Select case when Max(SaleID) is null then 1 else Max(SaleID)+1 end From SaleReturn")

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            DBCon.Close()
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks the entry fields in screen order and stops at the first failure, showing a toast and
    ''' focusing that control. Price and quantity only need to be numeric, so zero or negative
    ''' values pass, and Bonus may be blank. A batch is demanded only for products that Expires
    ''' reports as expiring. Attribute rules apply only in the non-item-level attribute mode.
    ''' </summary>
    Function ValidateControls() As Boolean
        Dim dbCon As New DBConn

        If txtProductCode.Text = "" Then
            ShowMessageToast(Me, "Please enter Product Code", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtProductCode.Focus()
            Return False
        End If

        If SearchLookUpEditProducts.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please enter Product Name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            SearchLookUpEditProducts.Focus()
            Return False
        End If

        If cmbType.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select Type", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            cmbType.Focus()
            Return False
        End If
        If txtReturnPrice.Text = "" Or Not IsNumeric(txtReturnPrice.Text) Then
            ShowMessageToast(Me, "Please enter Return Price in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtReturnPrice.Focus()
            Return False
        End If
        If txtQuantity.Text = "" Or Not IsNumeric(txtQuantity.Text) Then
            ShowMessageToast(Me, "Please enter Quantity in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtQuantity.Focus()
            Return False
        End If
        If txtBonus.Text <> "" And Not IsNumeric(txtBonus.Text) Then
            ShowMessageToast(Me, "Please enter Bonus in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtBonus.Focus()
            Return False
        End If
        If Expires(txtProductCode.Text) = True And cmbBatchNo.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please enter Batch No.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            cmbBatchNo.Focus()
            Return False
        End If
        ' Two separate checks on the attributes grid under the same condition. The first requires
        ' all attributes or none; the second requires the remaining non-attribute values.
        If Utility.GlobalOptions.bItemAttributes And Not g_AttributesCategory = "Item Level Attributes" Then
            If Not ValidateGridForAttributes(GridViewAttributes) Then
                ShowMessageToast(Me, "Please provide all attributes or no attributes for the selected product", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
        End If
        If Utility.GlobalOptions.bItemAttributes And Not g_AttributesCategory = "Item Level Attributes" Then
            If Not ValidateGridForNonItemAttributes(GridViewAttributes) Then
                ShowMessageToast(Me, "Please provide all required values for the selected product", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub txtProductCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProductCode.KeyUp
    End Sub

    ''' <summary>
    ''' Leaving the code box reloads product details for whatever code was typed.
    ''' PopulateProductInfoByCode does nothing when the code is blank.
    ''' </summary>
    Private Sub txtProductCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus
        PopulateProductInfoByCode()
    End Sub

    ''' <summary>
    ''' Enter in the barcode box is the quick path: it trims the text, looks the product up and adds
    ''' it straight to the grid with quantity 1 and the last sale price. If the barcode is not
    ''' found, nothing is added and the box keeps focus with its text selected.
    ''' </summary>
    Private Sub txtBarcode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyUp
        If e.KeyCode = Keys.Enter Then
            txtBarcode.Text = txtBarcode.Text.Trim
            If LoadInfoForBarcode() = False Then Exit Sub
            AddToGridView()
        End If
    End Sub

    ''' <summary>
    ''' Refills the batch list with every BatchNo recorded in ExpiryManager for the current code, in
    ''' batch order, and preselects the first. On an empty list, setting index 0 throws, and the
    ''' inner Try absorbs that, leaving no selection. Both callers ignore the Boolean result.
    ''' </summary>
    Function PopulateBatchNos() As Boolean
        cmbBatchNo.Items.Clear()

        Dim dbCon As New DBConn

        Try
            dbCon.Open()
            Dim dt As DataTable = dbCon.ExecuteDataTable("Select BatchNo from ExpiryManager Where ProductCode='" & SqlText(txtProductCode.Text) & "' Order By BatchNo ")
            For Each dr As DataRow In dt.Rows
                cmbBatchNo.Items.Add(dr("BatchNo"))
            Next

            Try
                cmbBatchNo.SelectedIndex = 0
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        Finally
            dbCon.Close()

        End Try
    End Function

    ''' <summary>
    ''' Every added row refreshes the totals. Outside view mode it also renumbers column 0 as 1, 2,
    ''' 3 in grid order, so SR# matches position; AddToGridView inserts a blank SR# for this loop to
    ''' fill.
    ''' </summary>
    Private Sub dgvSR_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvSR.RowsAdded
        UpdateTotals()

        If Not bViewMode Then
            Dim i As Integer
            For i = 0 To CType(dgvSR.Rows.Count - 1, Integer)
                Dim R As DataGridViewRow = CType(dgvSR.Rows(i), DataGridViewRow)
                R.Cells(GridColumns.SrNo).Value = CType(i + 1, Integer).ToString
            Next i
        End If

    End Sub

    ''' <summary>
    ''' In view mode the invoice discount percentage is recomputed from the saved amount before the
    ''' totals refresh; for example, 25 on a 500 subtotal gives 5.00. The comparison and division
    ''' work on the text boxes through VB's implicit number conversion. Outside view mode the
    ''' remaining rows are renumbered from 1.
    ''' </summary>
    Private Sub dgvSR_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvSR.RowsRemoved
        If bViewMode Then
            If txtDiscountRs.Text > 0 Then
                txtDiscountPercentage.Text = (txtDiscountRs.Text / txtSubTotal.Text * 100).ToString("N2")
            End If
        End If
        UpdateTotals()

        If Not bViewMode Then
            Dim i As Integer
            For i = 0 To CType(dgvSR.Rows.Count - 1, Integer)
                Dim R As DataGridViewRow = CType(dgvSR.Rows(i), DataGridViewRow)
                R.Cells(GridColumns.SrNo).Value = CType(i + 1, Integer).ToString
            Next i
        End If

    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares a new return: it fetches a fresh number and clears the customer, product entry
    ''' fields, batches and grid. The invoice discount boxes and the date keep their values.
    ''' </summary>
    Sub ResetControls()
        txtSRID.Text = GetNewSaleReturnID().ToString
        lkpCustomers.EditValue = Nothing
        txtTotalAmount.Text = "0.00"
        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtPackQuantity.Text = String.Empty
        txtReturnPrice.Text = String.Empty
        cmbBatchNo.Items.Clear()
        txtBonus.Text = String.Empty

        ' The loop count is fixed from the starting row count, and RemoveAt(0) is used because the
        ' rows shift up after each removal. Each removal raises RowsRemoved, which leaves the
        ' subtotal at 0 once the grid is empty.
        For i As Integer = 0 To dgvSR.Rows.Count - 1
            dgvSR.Rows.RemoveAt(0)
        Next i

        txtBarcode.Focus()
        txtBarcode.Text = ""


    End Sub

    ''' <summary>
    ''' Cost of one pack, computed on the caller's connection so it runs inside the save
    ''' transaction. PackQuantity is text such as 10x12, split on x or X, with the two parts
    ''' multiplied to give 120 loose units per pack. With stock and value present, the cost is value
    ''' ÷ (loose stock ÷ units): 600 units worth 3000 make 5 packs at 600 each. With zero stock or
    ''' value it uses LastPurchasePriceLoose × 120. Errors, including text without a separator, show
    ''' a message and return 0.
    ''' </summary>
    Function GetAverageCostForPack(ByVal ProductCode As String, ByRef dbCon As DBConn) As Double
        Try
            Dim nStockInLoose As Long = dbCon.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Code='" & SqlText(ProductCode) & "'")

            Dim PackValueString As String = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & SqlText(ProductCode) & "'")
            Dim StockValue As Double = dbCon.ExecuteScalar("Select CurrentValue from ProductsManager Where Code='" & SqlText(ProductCode) & "'")
            Dim separatorChars() As Char = {"x", "X"}
            Dim nUnitsInBox As Integer = CInt(PackValueString.Split(separatorChars)(0)) * CInt(PackValueString.Split(separatorChars)(1))

            If nStockInLoose = 0 Or StockValue = 0 Then
                Dim LastPurchasePriceLoose As Double = dbCon.ExecuteScalar("Select LastPurchasePriceLoose from ProductsManager Where Code='" & SqlText(ProductCode) & "'")
                Return LastPurchasePriceLoose * nUnitsInBox
            Else
                Return StockValue / ((nStockInLoose) / (nUnitsInBox))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        Finally
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Cost of one loose unit, value ÷ loose stock; 3000 over 600 units gives 5. When either figure
    ''' is zero, LastPurchasePriceLoose is returned instead. It uses the caller's connection, and
    ''' errors show a message and return 0.
    ''' </summary>
    Function GetAverageCostForLoose(ByVal ProductCode As String, ByRef dbCon As DBConn) As Double
        Try
            Dim nStockInLoose As Long = dbCon.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Code='" & SqlText(ProductCode) & "'")

            Dim StockValue As Double = dbCon.ExecuteScalar("Select CurrentValue from ProductsManager Where Code='" & SqlText(ProductCode) & "'")
            Dim separatorChars() As Char = {"x", "X"}
            If nStockInLoose = 0 Or StockValue = 0 Then
                Return dbCon.ExecuteScalar("Select LastPurchasePriceLoose from ProductsManager Where Code='" & SqlText(ProductCode) & "'")
            Else
                Return StockValue / (nStockInLoose)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        Finally
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks each row's quantity against available stock, stopping at the first problem with a
    ''' toast and False. For expiring products the limit is the stock of the row's batch; otherwise
    ''' it is the product's total stock. Quantities must be numeric and above zero. Each checked row
    ''' gets its own connection, and its LineTotal is then rewritten before the totals refresh.
    ''' </summary>
    Public Function ValidateGrid() As Boolean
        ValidateGrid = True
        Dim nAvailableStockForBatch As Double
        Dim R As DataGridViewRow
        For Each R In dgvSR.Rows
            If IsNumeric(R.Cells(GridColumns.Quantity).Value) = True Then
                If R.Cells(GridColumns.Quantity).Value > 0 Then
                    Dim dbCon As New DBConn
                    Try
                        dbCon.Open()
                        nAvailableStockForBatch = 0
                        If Expires(R.Cells(GridColumns.ProductCode).Value, dbCon) Then
                            nAvailableStockForBatch = GetStockForProductBatchNo(R.Cells(GridColumns.ProductCode).Value, R.Cells(GridColumns.BatchNo).Value)
                        Else
                            nAvailableStockForBatch = GetStockForProduct(R.Cells(GridColumns.ProductCode).Value, Nothing)
                        End If

                        If R.Cells(GridColumns.Quantity).Value > nAvailableStockForBatch Then
                            ShowMessageToast(Me, "Please enter quantities less than available stock for selected batch number", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                            ValidateGrid = False
                            Exit Function
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
                        ValidateGrid = False
                        Exit Function
                    Finally
                        dbCon.Close()
                    End Try


                    ' Price × quantity with no discount term. CInt rounds the quantity half to
                    ' even, so 2.5 counts as 2.
                    Dim nLineTotal As Double = CDbl(R.Cells(GridColumns.ReturnPrice).Value) * CInt(R.Cells(GridColumns.Quantity).Value)
                    R.Cells(GridColumns.LineTotal).Value = nLineTotal
                    UpdateTotals()
                Else
                    ShowMessageToast(Me, "Please enter Quantity greater than zero", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                    ValidateGrid = False
                    Exit Function
                End If
            Else
                ShowMessageToast(Me, "Please enter Quantity in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                ValidateGrid = False
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Saves the whole return in one transaction: the header; for each row, the detail line,
    ''' product stock and value, inventory ledger, batch stock, attribute stock and location stock;
    ''' then the customer balance and the journal. Everything after BeginTransaction runs on dbCon,
    ''' so an exception there rolls it all back. The journal and transfer IDs and the account
    ''' lookups are fetched before the transaction starts.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If dgvSR.Rows.Count = 0 Then
            ShowMessageToast(Me, "Please add some Product Rows", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If txtSRID.Text = "" Then
            ShowMessageToast(Me, "Please enter some Sale Return ID", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If
        ' A blank paid amount is saved as 0. Normally txtPaidAmount already mirrors txtTotalAmount
        ' through its TextChanged handler.
        If txtPaidAmount.Text = String.Empty Then txtPaidAmount.Text = "0"
        ' Taken from the displayed total, which UpdateTotalAmount rounded to whole units, as the
        ' debit of the customer-side journal line.
        Dim nTotalAmount As Double = txtTotalAmount.Text

        Dim dbCon As New DBConn

        Try
            dbCon.Open()

            Dim nJournalID As Long = GetNewTransactionJournalID(g_SelectedCompanyCode)

            Dim nID As ULong = GetNewIDFromTable("StockTransfers", "ID", dbCon)
            ' Kept on the form so btnShowVoucher_Click can open this journal after the save.
            VoucherID = nJournalID
            ' With a customer chosen, the customer-side journal line goes to that customer's
            ' receivable account; with none, it goes to the default petty cash account.
            Dim CreditAccountCode As String = If(lkpCustomers.EditValue Is Nothing, GetDefaultPettyCashAccount, GetCustomerReceivableAccount(lkpCustomers.EditValue, True))
            Dim FreightPaidAccount As String = GetDefaultFreightPaidAccount()
            Dim DiscountTakenAccount As String = GetDefaultDiscountTakenAccount()

            dbCon.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Header insert: a blank invoice discount saves as 0, and a return without a customer
            ' stores "-1" as the customer code, which PopulateGrid's left join tolerates.
            dbCon.ExecuteNonQuery(cmd.GetCommand_SaleReturn_Insert(txtSRID.Text, CDbl(txtSubTotal.Text), If(txtDiscountRs.Text = String.Empty, 0, CDbl(txtDiscountRs.Text)), CDbl(txtTotalAmount.Text), CDbl(txtPaidAmount.Text), dtpDate.Value, IIf(lkpCustomers.EditValue Is Nothing, "-1", lkpCustomers.EditValue), g_SelectedCompanyCode, LoginedUserName), True)

            ' Per-row loop. The attribute and transfer rows use i + 1 as line number, while the
            ' detail insert uses the SR# in column 0, which the renumbering keeps equal to i + 1.
            For i As Integer = 0 To dgvSR.Rows.Count - 1
                Dim R As DataGridViewRow = dgvSR.Rows(i)
                Dim sProductAttributes As String = R.Cells(GridColumns.Attributes).Value
                Dim nAverageCost As Double = 0
                ' Average cost is taken before this row's stock update, so it reflects stock as it
                ' stood before the return. Type is Pack or Loose as chosen on the hidden cmbType
                ' when the row was added.
                If R.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK" Then
                    nAverageCost = GetAverageCostForPack(R.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                Else
                    nAverageCost = GetAverageCostForLoose(R.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                End If

                Dim nReturns As Double
                Dim nPrevReturns As Double
                Dim nNewReturns As Double
                Dim nVal As Double
                Dim nBonus As Double
                Dim nPrevBonus As Double
                Dim nNewBonus As Double
                Dim nPrevValue As Double
                Dim nNewValue As Double

                ' Quantity in loose units. It drives the product stock, ledger, batch and transfer
                ' increments, while the attribute and location stock commands below receive the
                ' raw quantity from column 7.
                Dim PackQuantityInLoose As Double = ConvertPackQuantityToLooseIfAny(R.Cells(GridColumns.Type).Value.ToString, R.Cells(GridColumns.PackQuantity).Value.ToString, R.Cells(GridColumns.Quantity).Value.ToString)

                'This Calculates the new STOCK
                nPrevReturns = GetStockForProduct(R.Cells(GridColumns.ProductCode).Value, Nothing)
                ' Despite their names, nPrevReturns and nNewReturns hold the product's stock
                ' before and after this return; the inventory ledger row records both.
                nNewReturns = nPrevReturns + PackQuantityInLoose

                'This Calculates the new BONUS
                If R.Cells(GridColumns.Bonus).Value.ToString = "" Then R.Cells(GridColumns.Bonus).Value = "0" Else R.Cells(GridColumns.Bonus).Value = R.Cells(GridColumns.Bonus).Value
                ' A blank bonus cell was set to "0" just above, so this conversion succeeds. The
                ' new bonus total is written to ProductsManager as an absolute value, not as an
                ' increment.
                nBonus = CType(R.Cells(GridColumns.Bonus).Value, Double)
                nPrevBonus = GetBonusForProduct(R.Cells(GridColumns.ProductCode).Value, Nothing)
                nNewBonus = nPrevBonus + nBonus

                'This Calculates the new VALUE
                nPrevValue = GetCurrentValueForProduct(R.Cells(GridColumns.ProductCode).Value, Nothing)
                ' nReturns is the row at average cost and is added to CurrentValue. The ledger's
                ' nNewValue adds the line total at return price instead, and nVal is the
                ' difference. With price 12, cost 10 and quantity 3: line total 36, nReturns 30,
                ' nVal 6.
                nReturns = CType(nAverageCost * R.Cells(GridColumns.Quantity).Value, Double)
                nNewValue = nPrevValue + CType(R.Cells(GridColumns.LineTotal).Value, Double)
                nVal = CType(R.Cells(GridColumns.LineTotal).Value, Double) - nReturns

                dbCon.ExecuteNonQuery(cmd.GetCommand_SaleReturnDetail_Insert(txtSRID.Text, CType(R.Cells(GridColumns.SrNo).Value, Integer), R.Cells(GridColumns.ProductCode).Value.ToString, CType(R.Cells(GridColumns.Type).Value, String), CType(R.Cells(GridColumns.ReturnPrice).Value, Double), CType(R.Cells(GridColumns.Quantity).Value, Double), CType(IIf(R.Cells(GridColumns.Discount_Percentage).Value.ToString = String.Empty, 0, R.Cells(GridColumns.Discount_Percentage).Value.ToString), Double), CType(R.Cells(GridColumns.LineTotal).Value, Double), CType(nReturns, Double), CType(nVal, Double), CType(R.Cells(GridColumns.BatchNo).Value, String), g_SelectedCompanyCode, R.Cells(GridColumns.Bonus).Value), True)

                ' Stock and value are incremented relative to the stored figures inside the SQL,
                ' while Bonus is set to the total computed in memory above.
                dbCon.ExecuteNonQuery("Update ProductsManager Set CurrentStockLoose=(CurrentStockLoose+" & PackQuantityInLoose.ToString & "), CurrentValue = CurrentValue + " & nReturns.ToString & ", Bonus = " & nNewBonus & " Where Code='" & SqlText(R.Cells(GridColumns.ProductCode).Value) & "'", True)
                dbCon.ExecuteNonQuery(cmd.GetCommand_InventoryLedger_Insert(dtpDate.Value, R.Cells(GridColumns.ProductCode).Value, txtSRID.Text, GetSourceName(Sources.Sale_Return), nPrevReturns, nNewReturns, nPrevValue, nNewValue, g_SelectedCompanyCode, CLng(nPrevBonus), CLng(nNewBonus), sProductAttributes), True)

                ' For expiring products, batch stock is raised for the row's batch. Zero rows
                ' updated means no ExpiryManager row matched the product and batch; a toast
                ' reports it and the save carries on to commit.
                If Expires(R.Cells(GridColumns.ProductCode).Value, dbCon) Then
                    Dim RowsUpdated As Integer = dbCon.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Update_IncrementStock(R.Cells(GridColumns.ProductCode).Value, R.Cells(GridColumns.BatchNo).Value, ConvertPackQuantityToLooseIfAny(R.Cells(GridColumns.Type).Value, R.Cells(GridColumns.PackQuantity).Value, CLng(R.Cells(GridColumns.Quantity).Value)), R.Cells(GridColumns.Bonus).Value), True)
                    If RowsUpdated = 0 Then
                        ShowMessageToast(Me, "Rows Updated:(" & RowsUpdated.ToString & ") Expiry Information was not updated properly. Invalid Sale Return", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                    End If
                End If

                ' The values in columns 14, 15 and 16 are passed to the attribute stock commands
                ' in their sub-ledger, route and salesman positions.
                Dim nSubLedgerAccountCode As String = R.Cells(GridColumns.InventoryAccountCode).Value
                Dim nSalesmanCode As String = R.Cells(GridColumns.IncomeAccountCode).Value
                Dim nRouteCode As String = R.Cells(GridColumns.COGSAccountCode).Value

                'Update Item Attributes
                nPrevReturns = GetStockForProductAttributes(R.Cells(GridColumns.ProductCode).Value, sProductAttributes, dbCon)
                nNewReturns = PackQuantityInLoose + nPrevReturns
                nPrevValue = GetCurrentValueForProductAttributes(R.Cells(GridColumns.ProductCode).Value, sProductAttributes, dbCon)
                ' nReturns is reset to the line total here, so attribute and location stock are
                ' valued at return price rather than at average cost.
                nReturns = R.Cells(GridColumns.LineTotal).Value
                nNewValue = nPrevValue + nReturns

                nPrevBonus = 0
                nNewBonus = 0

                ' One attribute detail row per line, keyed by line number and return number.
                ' PopulateGrid later joins on these to fill the Attributes column.
                dbCon.ExecuteNonQuery(cmd.GetCommand_ItemAttributesStockDetail_Insert(R.Cells(GridColumns.ProductCode).Value, CType(i + 1, Integer), sProductAttributes, txtSRID.Text, GetSourceName(Sources.Sale_Return)), True)

                ' Insert-or-update on product plus attribute text. A new pair gets a stock row
                ' with the entered quantity and value; an existing pair is incremented and has its
                ' codes rewritten.
                If dbCon.ExecuteScalar("Select 1 From [ItemAttributesCurrentStock] Where ProductCode='" & SqlText(R.Cells(GridColumns.ProductCode).Value) & "' And Attributes='" & SqlText(sProductAttributes) & "'") Is Nothing Then
                    dbCon.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_Insert(R.Cells(GridColumns.ProductCode).Value, sProductAttributes, R.Cells(GridColumns.Quantity).Value, nReturns, nSubLedgerAccountCode, nRouteCode, nSalesmanCode), True)
                Else
                    dbCon.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_UpdateIncrementStock(R.Cells(GridColumns.ProductCode).Value, sProductAttributes, R.Cells(GridColumns.Quantity).Value, nReturns), True)
                    dbCon.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_UpdateAccounts(R.Cells(GridColumns.ProductCode).Value, sProductAttributes, nSubLedgerAccountCode, nRouteCode, nSalesmanCode), True)
                End If

                'Insert Stock By Location
                sProductAttributes = CType(R.Cells(GridColumns.Attributes).Value, String)

                ' Every line also records a transfer into location "1" under the single transfer
                ' ID fetched before the transaction. The same insert-or-increment pattern then
                ' applies to StockByLocation.
                dbCon.ExecuteNonQuery(cmd.GetCommand_StockTransfers_Insert(nID, CType(i + 1, Integer), dtpDate.Value, GetSourceName(Sources.Sale_Return), "1", R.Cells(GridColumns.ProductCode).Value, sProductAttributes, PackQuantityInLoose, LoginedUserName), True)
                If dbCon.ExecuteScalar("Select 1 From [StockByLocation] Where LocationCode='1' And ProductCode='" & SqlText(R.Cells(GridColumns.ProductCode).Value) & "' And Attributes='" & SqlText(sProductAttributes) & "'") Is Nothing Then
                    dbCon.ExecuteNonQuery(cmd.GetCommand_StockByLocation_Insert(1, R.Cells(GridColumns.ProductCode).Value, sProductAttributes, R.Cells(GridColumns.Quantity).Value, nReturns), True)
                Else
                    dbCon.ExecuteNonQuery(cmd.GetCommand_StockByLocation_UpdateIncrementStock(1, R.Cells(GridColumns.ProductCode).Value, sProductAttributes, R.Cells(GridColumns.Quantity).Value, nReturns), True)
                End If

            Next

            ' Lowers the customer's balance by total minus paid. The subtraction runs in VB on the
            ' text values before concatenation, since - binds tighter than &. With paid mirroring
            ' total, 1000 − 1000 leaves the balance unchanged; a paid figure of 600 would lower it
            ' by 400.
            If Not lkpCustomers.EditValue Is Nothing Then
                dbCon.ExecuteNonQuery("Update Customers Set Balance = Balance - " & txtTotalAmount.Text - txtPaidAmount.Text & " Where Code='" & SqlText(lkpCustomers.EditValue) & "'", True)
            End If


            ' The voucher list is rebuilt on every save and handed to JournalVoucher by
            ' btnShowVoucher_Click.
            g_AccountsListForVoucher.Clear()
            ' Defaults passed with every journal line. nJASalesManCode is never assigned, so it
            ' stays 0.
            Dim nJALink As Long = -1
            Dim nJAActualID As Double = -1
            Dim nJASubLedgerCode As Long = -1
            Dim nJASR As Long = -1
            Dim nJADistributors As Long = -1

            Dim nJAAccountCode As String
            Dim nJADate As String = CStandardDate(dtpDate.Value)
            Dim nJASource As String = GetSourceName(Sources.Sale_Return)
            Dim nJASourceID As Long = CType(txtSRID.Text, Long)
            ' No customer gives -1; otherwise the customer code must convert to Long.
            Dim nJASLCode As Long = If(lkpCustomers.EditValue Is Nothing, -1, CType(lkpCustomers.EditValue, Long))
            Dim nJASalesManCode As Long
            Dim nJADescription As String
            Dim nJACredit As Double
            Dim nJADebit As Double

            ' The return number serves as sub-ledger code for every line of this journal.
            nJASubLedgerCode = CType(txtSRID.Text, Long)
            nJAAccountCode = CreditAccountCode
            nJADescription = "Sale Return # " + txtSRID.Text
            nJACredit = 0
            ' First journal line: the full total is debited to the receivable or petty cash
            ' account. The account balance is read before and after DebitOrCreditAccount, so the
            ' entry stores both opening and closing figures.
            nJADebit = nTotalAmount
            g_AccountOpeningBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)
            g_DebitOrCreditAmount = DebitOrCreditAccount(nJAAccountCode, AccountTypes.Debitor, g_SelectedCompanyCode, nJACredit, nJADebit, dbCon)
            g_AccountClosingBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)

            InsertJournalEntry(nJournalID, nJADate, nJASource, nJASourceID, nJAAccountCode, nJASLCode, nJALink, nJAActualID, nJASalesManCode, nJASubLedgerCode, nJASR, nJADistributors, nJADescription, nJACredit, nJADebit, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, dbCon, "")
            g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(nJAAccountCode, GetAccountNameForCode(nJAAccountCode, dbCon), nJADescription, nJACredit, nJADebit))

            ' What the total keeps back from the subtotal (the SaleReturnDeductionPercentage amount
            ' and the rounding to whole units) goes to the discount-taken account, the other side of
            ' the customer line, so the voucher balances.
            Dim nDeduction As Double = CDbl(txtSubTotal.Text) - nTotalAmount
            If nDeduction <> 0 Then
                nJAAccountCode = DiscountTakenAccount
                nJACredit = If(nDeduction < 0, -nDeduction, 0)
                nJADebit = If(nDeduction > 0, nDeduction, 0)
                g_AccountOpeningBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)
                g_DebitOrCreditAmount = DebitOrCreditAccount(nJAAccountCode, AccountTypes.Creditor, g_SelectedCompanyCode, nJACredit, nJADebit, dbCon)
                g_AccountClosingBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)
                InsertJournalEntry(nJournalID, nJADate, nJASource, nJASourceID, nJAAccountCode, nJASLCode, nJALink, nJAActualID, nJASalesManCode, nJASubLedgerCode, nJASR, nJADistributors, nJADescription, nJACredit, nJADebit, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, dbCon, "")
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(nJAAccountCode, GetAccountNameForCode(nJAAccountCode, dbCon), nJADescription, nJACredit, nJADebit))
            End If

            ' Three lines per row: inventory credited with cost, income credited with the line
            ' total, and COGS debited with cost. In non-item-level attribute mode the accounts
            ' come from columns 14, 15 and 16; otherwise from the product defaults. With cost 10,
            ' quantity 3 and line total 36: credit 30, credit 36, debit 30.
            For Each R As DataGridViewRow In dgvSR.Rows
                ' Recomputed here after this save's own stock and value updates, so the cost can
                ' differ from the one used in the stock loop above.
                Dim nAverageCost As Double = 0
                If R.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK" Then
                    nAverageCost = GetAverageCostForPack(R.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                Else
                    nAverageCost = GetAverageCostForLoose(R.Cells(GridColumns.ProductCode).Value.ToString, dbCon)
                End If

                Dim nCOGS As Double = nAverageCost * R.Cells(GridColumns.Quantity).Value
                nJAAccountCode = IIf(Utility.GlobalOptions.bItemAttributes And Not g_AttributesCategory = "Item Level Attributes", R.Cells(GridColumns.InventoryAccountCode).Value, GetProductInventoryAccount(R.Cells(GridColumns.ProductCode).Value, True, dbCon))
                ' Column 13's attribute text is passed as the last InsertJournalEntry argument on
                ' each of the row's three lines.
                Dim nSubLedgerCode As String = R.Cells(GridColumns.Attributes).Value
                ' The product code goes into nJALink, which is a Long, so the code must be
                ' numeric; nJAActualID carries the quantity.
                nJALink = R.Cells(GridColumns.ProductCode).Value
                nJAActualID = R.Cells(GridColumns.Quantity).Value
                nJACredit = nCOGS
                nJADebit = 0
                g_AccountOpeningBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)
                g_DebitOrCreditAmount = DebitOrCreditAccount(nJAAccountCode, AccountTypes.Debitor, g_SelectedCompanyCode, nJACredit, nJADebit, dbCon)
                g_AccountClosingBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)
                InsertJournalEntry(nJournalID, nJADate, nJASource, nJASourceID, nJAAccountCode, nJASLCode, nJALink, nJAActualID, nJASalesManCode, nJASubLedgerCode, nJASR, nJADistributors, nJADescription, nJACredit, nJADebit, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, dbCon, nSubLedgerCode)
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(nJAAccountCode, GetAccountNameForCode(nJAAccountCode, dbCon), nJADescription, nJACredit, nJADebit))

                nJAAccountCode = IIf(Utility.GlobalOptions.bItemAttributes And Not g_AttributesCategory = "Item Level Attributes", R.Cells(GridColumns.IncomeAccountCode).Value, GetProductIncomeAccount(R.Cells(GridColumns.ProductCode).Value, True, dbCon))
                nJALink = R.Cells(GridColumns.ProductCode).Value
                nJAActualID = R.Cells(GridColumns.Quantity).Value
                nJACredit = R.Cells(GridColumns.LineTotal).Value
                nJADebit = 0
                g_AccountOpeningBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)
                g_DebitOrCreditAmount = DebitOrCreditAccount(nJAAccountCode, AccountTypes.Creditor, g_SelectedCompanyCode, nJACredit, nJADebit, dbCon)
                g_AccountClosingBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)

                InsertJournalEntry(nJournalID, nJADate, nJASource, nJASourceID, nJAAccountCode, nJASLCode, nJALink, nJAActualID, nJASalesManCode, nJASubLedgerCode, nJASR, nJADistributors, nJADescription, nJACredit, nJADebit, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, dbCon, nSubLedgerCode)
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(nJAAccountCode, GetAccountNameForCode(nJAAccountCode, dbCon), nJADescription, nJACredit, nJADebit))


                nJAAccountCode = IIf(Utility.GlobalOptions.bItemAttributes And Not g_AttributesCategory = "Item Level Attributes", R.Cells(GridColumns.COGSAccountCode).Value, GetProductCOGSAccount(R.Cells(GridColumns.ProductCode).Value, True, dbCon))
                nJALink = R.Cells(GridColumns.ProductCode).Value
                nJAActualID = R.Cells(GridColumns.Quantity).Value
                nJACredit = 0
                nJADebit = nCOGS
                g_AccountOpeningBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)
                g_DebitOrCreditAmount = DebitOrCreditAccount(nJAAccountCode, AccountTypes.Debitor, g_SelectedCompanyCode, nJACredit, nJADebit, dbCon)
                g_AccountClosingBalance = GetAccountClosingBalance(nJAAccountCode, g_SelectedCompanyCode, dbCon)

                InsertJournalEntry(nJournalID, nJADate, nJASource, nJASourceID, nJAAccountCode, nJASLCode, nJALink, nJAActualID, nJASalesManCode, nJASubLedgerCode, nJASR, nJADistributors, nJADescription, nJACredit, nJADebit, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, dbCon, nSubLedgerCode)
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(nJAAccountCode, GetAccountNameForCode(nJAAccountCode, dbCon), nJADescription, nJACredit, nJADebit))

            Next

            ' The commit comes only after every row and journal line has succeeded. The reset that
            ' follows fetches the next return number for the next entry.
            dbCon.CommitTransaction()

            ResetControls()
            ShowMessageToast(Me, "Sale Returned.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

        Catch ex As Exception
            ' Any failure rolls back the whole return. A primary key violation is treated as the
            ' return number having been taken: a new number is fetched while the grid rows stay,
            ' so saving again can succeed.
            dbCon.RollbackTransaction()
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                ShowMessageToast(Me, "This Sale Return already exists. Please press the Reset button to enter a new Sale Return.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                txtSRID.Text = GetNewSaleReturnID().ToString
            Else
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            End If
        Finally
            dbCon.Close()
        End Try
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' Fills the entry fields from ProductsManager for the code in txtProductCode: barcode, price
    ''' for the chosen Type, per-unit discount percentage and amount, pack quantity, quantity 1 and
    ''' the batch list. Setting the product lookup raises its EditValueChanged only when the value
    ''' actually changes, so this method re-enters at most once.
    ''' </summary>
    Public Sub PopulateProductInfoByCode()
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim dbCon As New DBConn
            Try
                dbCon.Open()
                If BusinessType = BusinessTypes.GeneralRetail Then
                    txtBarcode.Text = dbCon.ExecuteScalar("Select Barcode from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                End If
                If cmbType.SelectedIndex >= 0 Then txtReturnPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                txtBarcode.Text = dbCon.ExecuteScalar("Select Barcode from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")

                ' Loading txtDiscount fires UpdateDiscounts, which derives txtDiscRs from it. The
                ' stored DiscountRs loaded next overwrites that amount, and its own handler then
                ' derives the final percentage from it and the price loaded above.
                txtDiscount.Text = dbCon.ExecuteScalar("Select Coalesce(Discount, 0) from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                txtDiscRs.Text = dbCon.ExecuteScalar("Select Coalesce(DiscountRs, 0) from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                SearchLookUpEditProducts.EditValue = txtProductCode.Text

                txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                txtQuantity.Text = "1"
                If cmbType.SelectedIndex >= 0 Then txtReturnPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")

                ' Batch choice is enabled only for expiring products, but the list is filled
                ' either way.
                cmbBatchNo.Enabled = Expires(txtProductCode.Text)
                PopulateBatchNos()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Finally
                dbCon.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Matches the corrected barcode with LIKE 'text%', so a partial barcode matches; when several
    ''' products match, the code comes from the scalar query's first row. Returns False for blank
    ''' input, no match or an error. Setting the product lookup runs PopulateProductInfoByCode
    ''' through EditValueChanged, which also loads the discounts.
    ''' </summary>
    Public Function LoadInfoForBarcode() As Boolean
        Dim dbCon As New DBConn
        Try
            If txtBarcode.Text.Trim <> String.Empty Then
                dbCon.Open()
                If dbCon.ExecuteScalar("Select Name from ProductsManager Where BarCode like '" & SqlText(GetBarcodeCorrect(txtBarcode.Text)) & "%'") Is Nothing Then
                    SetFocusWithTextSelected(txtBarcode)
                    ShowMessageToast(Me, "Barcode not found...", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                    Return False
                Else
                    txtProductCode.Text = dbCon.ExecuteScalar("Select Code from ProductsManager Where BarCode like '" & SqlText(GetBarcodeCorrect(txtBarcode.Text)) & "%'")
                    SearchLookUpEditProducts.EditValue = txtProductCode.Text

                    txtPackQuantity.Text = dbCon.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
                    txtQuantity.Text = "1"
                    If cmbType.SelectedIndex >= 0 Then txtReturnPrice.Text = CDbl(dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")).ToString("N2")
                    cmbBatchNo.Enabled = Expires(txtProductCode.Text)
                    PopulateBatchNos()
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return False
        Finally
            dbCon.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' AddToGridView leaves Bonus empty, so it is set back to 0 afterwards for the next line.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
        If txtBonus.Text = String.Empty Then txtBonus.Text = "0"
    End Sub

    ''' <summary>
    ''' Validates the entry fields, then reads the attribute text and the three account codes from
    ''' row 0 of the attributes grid. A row with the same product code, attributes and batch has its
    ''' quantity increased; otherwise a new row is appended. The invoice deduction percentage is
    ''' then reloaded, the fields cleared and the attributes grid rebuilt for the next item.
    ''' </summary>
    Public Sub AddToGridView()
        If Not ValidateControls() Then
            Exit Sub
        End If

        Dim sProductAttributes As String = GetSelectedAttributesFromGrid(GridViewAttributes, 0, txtProductCode.Text)
        Dim InventoryAccountCode As String = If(GridViewAttributes.GetRowCellValue(0, "InventoryAccount") Is DBNull.Value, "", GridViewAttributes.GetRowCellValue(0, "InventoryAccount"))
        Dim IncomeAccountCode As String = If(GridViewAttributes.GetRowCellValue(0, "IncomeAccount") Is DBNull.Value, "", GridViewAttributes.GetRowCellValue(0, "IncomeAccount"))
        Dim COGSAccountCode As String = If(GridViewAttributes.GetRowCellValue(0, "COGSAccount") Is DBNull.Value, "", GridViewAttributes.GetRowCellValue(0, "COGSAccount"))

        ' Line total for a new row is price × quantity, for example 12.50 × 4 = 50. A later
        ' quantity edit recomputes it in CellValueChanged, where the per-unit discount is
        ' subtracted.
        Dim nLineTotal As Double = CType(txtReturnPrice.Text, Double) * CType(txtQuantity.Text, Double)

        Dim bLineExists As Boolean = False
        For Each R As DataGridViewRow In dgvSR.Rows
            ' The batch comparison treats no selection as an empty string. Quantities merge
            ' through CInt, so fractional input is rounded, and the write raises CellValueChanged
            ' for that row.
            If R.Cells("ProductCode").Value = txtProductCode.Text.Trim And R.Cells(GridColumns.Attributes).Value = sProductAttributes And R.Cells(GridColumns.BatchNo).Value = If(cmbBatchNo.SelectedItem, "") And Not txtProductCode.Text.Trim = String.Empty Then
                R.Cells(GridColumns.Quantity).Value = CInt(R.Cells(GridColumns.Quantity).Value) + CInt(txtQuantity.Text)
                bLineExists = True
            End If
        Next

        If bLineExists = False Then
            ' New-row values follow the column order from Load. The SR# cell gets the number the
            ' RowsAdded handler gives it (Mono raises RowsAdded before it writes the values, which
            ' would leave it blank), and Disc holds the per-unit amount from txtDiscRs.
            dgvSR.Rows.Add((dgvSR.Rows.Count + 1).ToString, txtBarcode.Text, txtProductCode.Text, SearchLookUpEditProducts.Properties.GetDisplayTextByKeyValue(SearchLookUpEditProducts.EditValue), txtPackQuantity.Text, cmbType.SelectedItem, txtReturnPrice.Text, txtQuantity.Text, txtBonus.Text, txtDiscount.Text, CDbl(txtDiscRs.Text), nLineTotal, IIf(cmbBatchNo.Enabled = True, cmbBatchNo.SelectedItem, ""), sProductAttributes, InventoryAccountCode, IncomeAccountCode, COGSAccountCode)
        End If

        ' Sets the invoice percentage from Options; its TextChanged handler then recalculates the
        ' discount amount and total.
        LoadDiscount()

        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtReturnPrice.Text = String.Empty
        txtBarcode.Text = String.Empty
        txtBonus.Text = String.Empty

        cmbBatchNo.SelectedIndex = -1

        ' Selects the last row after an add or a merge. After a merge this is the last row, not
        ' necessarily the one that changed.
        dgvSR.Rows(dgvSR.Rows.Count - 1).Selected = True
        dgvSR.CurrentCell = dgvSR.Rows(dgvSR.Rows.Count - 1).Cells(0)

        PopulateItemAttributes(GridAttributes, GridViewAttributes, 3)

        txtBarcode.Focus()
    End Sub

    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Recomputes the row total as price × quantity − quantity × per-unit discount. For example,
    ''' price 12, quantity 3 and Disc 1.20 give 36 − 3.6 = 32.4, and the invoice totals then
    ''' refresh. Writing LineTotal raises this event again for that cell, which repeats the same
    ''' calculation. Conversion errors are swallowed and leave the row as it was.
    ''' </summary>
    Private Sub dgvSR_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSR.CellValueChanged
        ' Mono raises CellValueChanged again for every write, even of an equal value, where .NET stops
        ' once the value is the same; the writes below would then call this without end.
        Static bRecalculating As Boolean
        If bRecalculating Then Exit Sub
        bRecalculating = True
        Dim dbCon As New DBConn
        Try
            dbCon.Open()
            Dim nQuantity As Double = dgvSR.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value
            Dim nLineTotal As Double = (CDbl(dgvSR.Rows(e.RowIndex).Cells(GridColumns.ReturnPrice).Value) * CDbl(dgvSR.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value)) - (CDbl(dgvSR.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value) * CDbl(IIf(dgvSR.Rows(e.RowIndex).Cells(GridColumns.Discount).Value.ToString = String.Empty, 0, dgvSR.Rows(e.RowIndex).Cells(GridColumns.Discount).Value)))
            dgvSR.Rows(e.RowIndex).Cells(GridColumns.LineTotal).Value = nLineTotal

            If bViewMode Then
                If txtDiscountRs.Text > 0 Then
                    txtDiscountPercentage.Text = (txtDiscountRs.Text / txtSubTotal.Text * 100).ToString("N2")
                End If
            End If

            UpdateTotals()
        Catch ex As Exception
        Finally
            dbCon.Close()
        End Try

        bRecalculating = False
    End Sub

    ''' <summary>
    ''' Switching between Pack and Loose reloads the return price from LastSalePricePack or
    ''' LastSalePriceLoose for the current code; nothing happens while the code is blank.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim dbCon As New DBConn
            Try
                dbCon.Open()
                txtReturnPrice.Text = dbCon.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & SqlText(txtProductCode.Text) & "'")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Finally
                dbCon.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sums LineTotal across all rows into txtSubTotal as plain unformatted text, then recomputes
    ''' the invoice total. A LineTotal that cannot convert ends the update silently, leaving the
    ''' earlier figures in place.
    ''' </summary>
    Sub UpdateTotals()
        Try
            Dim nSubTotal As Double = 0
            For Each R As DataGridViewRow In dgvSR.Rows
                nSubTotal += CType(R.Cells("LineTotal").Value, Double)
            Next
            txtSubTotal.Text = nSubTotal.ToString
            UpdateTotalAmount()
            UpdateBalance()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Journal ID from the last save begun on this form, -1 before any save.
    ''' </summary>
    Dim VoucherID As Long = -1
    ''' <summary>
    ''' Runs the normal save through PerformClick, then opens the voucher view with the accounts
    ''' gathered during that save. The voucher opens whether or not the save succeeded.
    ''' </summary>
    Private Sub btnShowVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowVoucher.Click
        btnSave.PerformClick()
        Dim F As New JournalVoucher
        F.bViewMode = True
        F.AccountsListForVoucher = g_AccountsListForVoucher
        F.VoucherID = VoucherID
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads active products for the name lookup with last prices and on-hand stock, showing 0
    ''' stock for services. The left join to purchase bill lines can repeat a product, and DISTINCT
    ''' collapses the repeats because BatchNo is a constant empty column.
    ''' </summary>
    Public Sub PopulateProductsSearchLookupEdit()

        Dim Query As String = "select distinct Code, Name,LastPurchasePriceLoose as PurchasePrice,LastSalePriceLoose as SalePrice, Company, Description as Shelf, Specification AS Formulation,case when IsService = 1 then 0 else CurrentStockLoose" & _
                            " end as [StockOnHand], '' as BatchNo" & _
                            " From ProductsManager PM Left join PurchaseBillDetail PBD on PM.Code=PBD.ProductCode Where IsActive = 1"
        Dim DT As DataTable = ExecuteDataTable(Query, Nothing)
        XtraSuiteFunctions.SearchLookupEdit(SearchLookUpEditProducts, DT, 8, 1000, "Code", "Name", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "50,250,100,100,150,100,100,100", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "Name", "")

    End Sub

    ''' <summary>
    ''' Picking a product by name copies its code into the code box and loads the rest. Clearing the
    ''' lookup, as AddToGridView and ResetControls do, empties the code box, and
    ''' PopulateProductInfoByCode then does nothing.
    ''' </summary>
    Private Sub SearchLookUpEditProducts_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchLookUpEditProducts.EditValueChanged
        txtProductCode.Text = SearchLookUpEditProducts.EditValue
        PopulateProductInfoByCode()
    End Sub

    ''' <summary>
    ''' Per-unit amount from the percentage: percent × price / 100, rounded to 2 places, so 5% of
    ''' 240 gives 12. A zero price forces 0. The guard stops txtDiscRs_TextChanged_1 from converting
    ''' the new amount back. Any conversion error goes to the catch, which clears the guard.
    ''' </summary>
    Sub UpdateDiscounts()
        Try
            If bDiscChanging Then Exit Sub
            Dim nPrice As Double = 0
            If IsNumeric(txtReturnPrice.Text) Then
                nPrice = txtReturnPrice.Text
            End If
            bDiscChanging = True
            'Calculate Discount RS
            txtDiscRs.Text = txtDiscount.Text * nPrice / 100
            txtDiscRs.Text = Math.Round(CDbl(txtDiscRs.Text), 2)
            If CDbl(txtReturnPrice.Text) = 0 Then
                txtDiscRs.Text = 0
            End If
            bDiscChanging = False
        Catch ex As Exception
            bDiscChanging = False
        End Try
    End Sub

    ''' <summary>
    ''' Invoice level: amount = subtotal × percent / 100, so 5% of 1000 gives 50; a blank percentage
    ''' means 0.00. A conversion error keeps the previous amount, but the totals still refresh and
    ''' the guard is always cleared.
    ''' </summary>
    Private Sub txtDiscountPercentage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountPercentage.TextChanged
        If binvDiscChanging Then Exit Sub
        binvDiscChanging = True
        Try
            If txtDiscountPercentage.Text = "" Then
                txtDiscountRs.Text = "0.00"
            Else
                txtDiscountRs.Text = (CDbl(txtSubTotal.Text) * CDbl(txtDiscountPercentage.Text) / 100)
            End If
        Catch ex As Exception

        End Try
        UpdateTotalAmount()
        UpdateBalance()
        binvDiscChanging = False

    End Sub

    ''' <summary>
    ''' Reverse direction: percent = amount × 100 / subtotal, rounded to 4 places, so 50 on 1200
    ''' gives 4.1667. The guard keeps the percentage handler from recomputing the amount in turn.
    ''' </summary>
    Private Sub txtDiscountRs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountRs.TextChanged
        If binvDiscChanging Then Exit Sub
        binvDiscChanging = True
        Try
            If txtDiscountRs.Text = "" Then
                txtDiscountPercentage.Text = "0.00"
            Else
                txtDiscountPercentage.Text = Math.Round((CDbl(txtDiscountRs.Text) * 100 / CDbl(txtSubTotal.Text)), 4)
            End If
        Catch ex As Exception

        End Try

        UpdateTotalAmount()
        UpdateBalance()
        binvDiscChanging = False

    End Sub

    ''' <summary>
    ''' Total = subtotal − discount amount, rounded to whole units with Math.Round's half-to-even
    ''' rule, so 1234.56 − 50 gives 1185. The amount is read before being rebuilt from the
    ''' percentage, so the total uses the amount as it was on entry. Outside the invoice guard,
    ''' rewriting txtDiscountRs fires its handler, which calls this method once more under the
    ''' guard. Freight is fixed at 0.
    ''' </summary>
    Public Sub UpdateTotalAmount()

        Dim nDiscountRS As Double = 0
        If txtDiscountRs.Text = "" Then
            nDiscountRS = 0
        Else
            nDiscountRS = CDbl(txtDiscountRs.Text)
        End If
        Dim nFreightAmount As Double = 0

        Try
            If txtDiscountPercentage.Text = "" Then
                txtDiscountRs.Text = "0.00"
            Else
                txtDiscountRs.Text = CDbl(txtSubTotal.Text) * (CDbl(txtDiscountPercentage.Text) / 100)
            End If

            txtTotalAmount.Text = CDbl(txtSubTotal.Text) - nDiscountRS + nFreightAmount
            txtTotalAmount.Text = Math.Round(CDbl(txtTotalAmount.Text), 0)
            If bViewMode = False Then
            End If
        Catch ex As Exception

        End Try
    End Sub

    Sub UpdateBalance()
    End Sub

    ''' <summary>
    ''' Per-unit reverse: percent = amount × 100 / price, rounded to 2 places, so 12 on 240 gives 5.
    ''' A zero price forces 0. The guard keeps UpdateDiscounts from rewriting the amount in turn.
    ''' </summary>
    Private Sub txtDiscRs_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscRs.TextChanged
        Try
            If bDiscChanging Then Exit Sub
            Dim nPrice As Double = 0
            If IsNumeric(txtReturnPrice.Text) Then
                nPrice = txtReturnPrice.Text
            End If
            bDiscChanging = True
            'Calculate Discount %
            txtDiscount.Text = txtDiscRs.Text * 100 / nPrice
            txtDiscount.Text = Math.Round(CDbl(txtDiscount.Text), 2)
            If CDbl(txtReturnPrice.Text) = 0 Then
                txtDiscount.Text = 0
            End If
            bDiscChanging = False
        Catch ex As Exception
            bDiscChanging = False
        End Try
    End Sub

    ''' <summary>
    ''' Percentage edits go through UpdateDiscounts, which shares the bDiscChanging guard with the
    ''' amount handler.
    ''' </summary>
    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        UpdateDiscounts()
    End Sub

    ''' <summary>
    ''' Paid follows total on every change and is read-only on the form, so at save the two are
    ''' equal and the customer balance update subtracts 0.
    ''' </summary>
    Private Sub txtTotalAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalAmount.TextChanged
        txtPaidAmount.Text = txtTotalAmount.Text
    End Sub

    ''' <summary>
    ''' Reads the SaleReturnDeductionPercentage option into the invoice percentage, and its
    ''' TextChanged handler derives the amount and total. It runs after every added line, so a
    ''' percentage typed earlier is replaced. A missing option returns Nothing, which leaves the box
    ''' empty and the amount at 0.00.
    ''' </summary>
    Sub LoadDiscount()
        Dim DBCon As New DBConn
        Dim Query As String = ""

        Try
            DBCon.Open()

            Query = "Select Value From Options Where Name='SaleReturnDeductionPercentage' "
            txtDiscountPercentage.Text = DBCon.ExecuteScalar(Query)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBCon.Close()
        End Try

    End Sub


    Private Sub txtSubTotal_TextChanged(sender As Object, e As EventArgs) Handles txtSubTotal.TextChanged

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a quoted SQL literal; AB'C becomes AB''C.
    ''' Convert.ToString turns Nothing into an empty string first.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Return Convert.ToString(Value).Replace("'", "''")
    End Function
End Class
