Imports Utility
Imports System.Data.SqlServerCe

Partial Public Class PurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Clears the whole invoice, including the grid and supplier header, and not only the current
    ''' entry line.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub
    ''' <summary>
    ''' Resets both the header and the entry fields, empties the grid, and asks GetNewPOID for the
    ''' number shown in txtPONo, so the form is ready for a new invoice.
    ''' </summary>
    Sub ResetControls()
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
        txtStockOnHand.Text = String.Empty

        ' AddToGridView applies the same profit default, so a change to it must be made in both
        ' places.
        If BusinessType <> BusinessTypes.Pharmacy Then
            txtProfit.Text = String.Empty
        Else
            txtProfit.Text = "15"
        End If
        txtSupplierInvNo.Text = ""
        lkpSuppliers.EditValue = Nothing

        ' A picker left at the current time fails the expiry check in ValidateControls, so users
        ' must pick a later date for expiring products.
        dtpExpiryDate.Value = Now
        ' The loop bound is taken once at the start, and each pass removes whatever row is now
        ' first, so after Count passes the grid is empty; every removal raises RowsRemoved, which
        ' reruns UpdateTotals.
        For i As Integer = 0 To dgvPurchase.Rows.Count - 1
            dgvPurchase.Rows.RemoveAt(0)
        Next
        txtPONo.Text = GetNewPOID().ToString()
        txtBarcode.Focus()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnPurchaseReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The bonus becomes "0" only when the field is blank, which replaces the blank that
    ''' AddToGridView leaves in the field, so a rejected line keeps the typed bonus.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
        If txtBonus.Text = String.Empty Then txtBonus.Text = "0"
    End Sub

    ''' <summary>
    ''' Validates the entry, fills in defaults, then either adds the quantity to an existing
    ''' matching row or appends a new row, clears the per-line fields and moves focus back to the
    ''' barcode box.
    ''' </summary>
    Sub AddToGridView()
        If Not ValidateControls() Then Exit Sub
        Dim sItemInventoryAcc As String
        Dim sItemIncomeAcc As String
        Dim sItemCOGSAcc As String

        Dim packquantity As String = "1X1"
        Dim type As String = "Loose"
        ' Assigning Nothing to a Long gives 0, so the bonus column holds 0 when no bonus is typed.
        Dim freebies As Long = Nothing
        Dim discount As Double = 0.0
        Dim expirydate As String
        Dim showExpiry As Boolean = Expires(txtProductCode.Text)
        Dim dt As DateTime = dtpExpiryDate.Value

        ' The expiry column gets a dd-MMM-yyyy string only for products that Expires reports as
        ' expiring; for all others it holds an empty string.
        expirydate = IIf(showExpiry, dt.ToString("dd-MMM-yyyy"), "")
        ' Attributes and the three account codes all come from row 0 of the attribute grid; a null
        ' account cell becomes "" through the two-argument If.
        Dim sAttributes As String = GetSelectedAttributesFromGrid(GridViewAttributes, 0, txtProductCode.Text)
        sItemInventoryAcc = If(GridViewAttributes.GetRowCellValue(0, "InventoryAccount"), "")
        sItemIncomeAcc = If(GridViewAttributes.GetRowCellValue(0, "IncomeAccount"), "")
        sItemCOGSAcc = If(GridViewAttributes.GetRowCellValue(0, "COGSAccount"), "")
        ' ValidateControls has already required a selection, so SelectedItem is set here; any item
        ' other than LOOSE, in any letter case, is stored as it is shown.
        If cmbType.SelectedItem.ToString().ToUpper <> "LOOSE" Then
            type = cmbType.SelectedItem
        End If
        If txtPackQuantity.Text <> "1X1" Then
            packquantity = txtPackQuantity.Text
        End If
        If txtBonus.Text <> "" Then
            freebies = CType(txtBonus.Text, Long)
        End If
        If txtExtraDiscount.Text <> "" Then
            discount = CType(txtExtraDiscount.Text, Double)
        End If

        Dim linetotal As Double
        ' Line total is trade price times quantity, with no bonus or discount applied; for example
        ' 12.50 × 4 gives 50.
        linetotal = CType(txtPurchasePrice.Text, Double) * CType(txtQuantity.Text, Double)

        Dim updated As Boolean = False
        ' A row matches when product code, type (column 4), attribute string (column 15) and batch
        ' (column 13) are all equal; on a match only the quantity in column 5 grows, so quantity 3
        ' plus a new entry of 2 gives 5, and the row keeps its earlier prices, bonus and
        ' LineTotal.
        For Each row As DataGridViewRow In dgvPurchase.Rows
            If row.Cells("ProductCode").Value = txtProductCode.Text.Trim And
                row.Cells(GridColumns.Type).Value = If(cmbType.SelectedIndex = -1, "Loose", cmbType.SelectedItem.ToString) And
                row.Cells(GridColumns.Attributes).Value.ToString = sAttributes And
                row.Cells(GridColumns.BatchNo).Value = txtBatchNo.Text And txtProductCode.Text.Trim <> String.Empty Then
                row.Cells(GridColumns.Quantity).Value = CType(row.Cells(GridColumns.Quantity).Value, Integer) + CType(txtQuantity.Text, Integer)
                updated = True
            End If
        Next

        ' Values go in grid column order: barcode, code, name, pack quantity, type, quantity,
        ' bonus, stock, trade price, retail price, profit, discount, line total, batch, expiry,
        ' attributes, then inventory, income and COGS accounts.
        If Not updated Then
            dgvPurchase.Rows.Add(txtBarcode.Text, txtProductCode.Text, SearchLookUpEditProducts.Properties.GetDisplayTextByKeyValue(SearchLookUpEditProducts.EditValue), packquantity, type,
                                 txtQuantity.Text, freebies, txtStockOnHand.Text, txtPurchasePrice.Text,
                                 txtSalePrice.Text, txtProfit.Text, discount, linetotal, txtBatchNo.Text, expirydate,
                                 sAttributes, sItemInventoryAcc, sItemIncomeAcc, sItemCOGSAcc)
        End If
        ' Supplier, invoice number, type, pack quantity and expiry date are left as they are, so
        ' consecutive lines can reuse them.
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

        ' Refreshes the attribute grid for the next entry after this line's attributes have
        ' already been copied into the row.
        PopulateItemAttributes(GridAttributes, GridViewAttributes, 1)
        ' Always selects the last row, which after a merge may not be the row whose quantity
        ' changed.
        dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Selected = True
        dgvPurchase.CurrentCell = dgvPurchase.Rows(dgvPurchase.Rows.Count - 1).Cells(0)

        txtBarcode.Focus()

    End Sub
    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a toast, moves focus to the
    ''' offending control and returns False; True comes back only when every check passes.
    ''' </summary>
    Function ValidateControls() As Boolean
        Dim discount As Double = 0.0
        If txtExtraDiscount.Text <> String.Empty Then
            discount = CType(txtExtraDiscount.Text, Double)
        End If

        If txtProductCode.Text = "" Then
            ShowMessageToast(Me, "Please enter Product Code", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtProductCode.Focus()
            Return False
        ElseIf SearchLookUpEditProducts.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please enter Product Name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            SearchLookUpEditProducts.Focus()
            Return False
        ElseIf cmbType.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select Type", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            cmbType.Focus()
            Return False
        ElseIf txtQuantity.Text = "" Or IsNumeric(txtQuantity.Text) = False Then
            ShowMessageToast(Me, "Please enter Quantity in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtQuantity.Focus()
            Return False
        ElseIf txtBonus.Text <> "" And IsNumeric(txtBonus.Text) = False Then
            ShowMessageToast(Me, "Please enter Bonus in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtBonus.Focus()
            Return False
        ElseIf txtSalePrice.Text = "" Or IsNumeric(txtSalePrice.Text) = False Then
            ShowMessageToast(Me, "Please enter Retail Price in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtSalePrice.Focus()
            Return False
        ElseIf txtPurchasePrice.Text = "" Or IsNumeric(txtPurchasePrice.Text) = False Then
            ShowMessageToast(Me, "Please enter Trade Price in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtPurchasePrice.Focus()
            Return False
        ElseIf txtProfit.Text = "" Or IsNumeric(txtProfit.Text) = False Then
            ShowMessageToast(Me, "Please enter Fixed Discount in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtProfit.Focus()
            Return False
        ElseIf txtExtraDiscount.Text <> "" And IsNumeric(txtExtraDiscount.Text) = False Then
            ShowMessageToast(Me, "Please enter Extra Discount in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtExtraDiscount.Focus()
            Return False
        ElseIf txtProfit.Text < 0 Then
            ShowMessageToast(Me, "Profit can not be negative", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtProfit.Focus()
            Return False
        ElseIf Expires(txtProductCode.Text) And txtBatchNo.Text = "" Then
            ShowMessageToast(Me, "Please enter Batch No.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtBatchNo.Focus()
            Return False
        ElseIf Expires(txtProductCode.Text) And dtpExpiryDate.Value <= Now.AddDays(1) Then
            ShowMessageToast(Me, "Please enter Expiry Date", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            dtpExpiryDate.Focus()
            Return False
        End If

        ' Both attribute checks apply only when the item attributes option is on and the category
        ' is not "Item Level Attributes"; the first covers all-or-none attribute values, and the
        ' second covers required non-item values.
        If GlobalOptions.bItemAttributes And g_AttributesCategory <> "Item Level Attributes" Then
            Dim bNewRowIsValid As Boolean = ValidateGridForAttributes(GridViewAttributes)
            If Not bNewRowIsValid Then
                ShowMessageToast(Me, "Please provide all attributes or no attributes for the selected product", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
        End If

        If GlobalOptions.bItemAttributes And g_AttributesCategory <> "Item Level Attributes" Then
            Dim bNewRowIsValid As Boolean = ValidateGridForNonItemAttributes(GridViewAttributes)
            If Not bNewRowIsValid Then
                ShowMessageToast(Me, "Please provide all required values for the selected product", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
        End If

        Return True
    End Function
    Private Sub txtProductCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProductCode.KeyUp

    End Sub
    ''' <summary>
    ''' Fills the entry fields from the database for the typed code and defaults the quantity to 1;
    ''' a blank code returns before any connection opens, any error is shown in a message box, and
    ''' Finally always closes the connection.
    ''' </summary>
    Sub PopulateProductInfoByCode()
        If txtProductCode.Text.Trim = String.Empty Then Exit Sub
        Dim oDBConn As DBConn
        oDBConn = New DBConn
        Try
            oDBConn.Open()
            ' The barcode and pack quantity queries skip service items (IsService = 0), but the
            ' price queries filter only on Code; apostrophes are doubled so the code stays inside
            ' the SQL string literal.
            txtBarcode.Text = oDBConn.ExecuteScalar("Select Barcode from ProductsManager Where IsService = 0 and Code='" + txtProductCode.Text.Replace("'", "''") + "'")
            SearchLookUpEditProducts.EditValue = txtProductCode.Text
            txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text, Nothing)
            txtPackQuantity.Text = oDBConn.ExecuteScalar("Select PackQuantity from ProductsManager Where IsService = 0 and Code='" + txtProductCode.Text.Replace("'", "''") + "'")
            txtQuantity.Text = "1"

            ' Prices load only when a type is chosen: PACK reads the pack price columns and any
            ' other type reads the loose columns, and each is shown with two decimals through N2,
            ' so 1234.5 displays as 1,234.50 in a culture that groups thousands with commas.
            If cmbType.SelectedIndex >= 0 Then
                txtSalePrice.Text = CDbl(oDBConn.ExecuteScalar("Select " + IIf(cmbType.SelectedItem.ToString().ToUpper() = "PACK", "LastSalePricePack", "LastSalePriceLoose") + " from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")).ToString("N2")
                ' For pharmacies the trade price is not prefilled and has to be typed in.
                If BusinessType <> BusinessTypes.Pharmacy Then
                    txtPurchasePrice.Text = CDbl(oDBConn.ExecuteScalar("Select " + IIf(cmbType.SelectedItem.ToString().ToUpper() = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") + " from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")).ToString("N2")
                End If
            End If
            ' Batch and expiry controls are enabled only for expiring products, matching the
            ' checks in ValidateControls.
            dtpExpiryDate.Enabled = Expires(txtProductCode.Text)
            txtBatchNo.Enabled = Expires(txtProductCode.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            oDBConn.Close()
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    ''' <summary>
    ''' Every time the code box loses focus the lookup runs again and overwrites the quantity and
    ''' prices already in the entry fields.
    ''' </summary>
    Private Sub txtProductCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.LostFocus
        PopulateProductInfoByCode()
    End Sub
    ''' <summary>
    ''' Looks up a product by barcode prefix after passing the text through GetBarcodeCorrect, then
    ''' fills the same fields as PopulateProductInfoByCode; it returns False only when no Name
    ''' matches, and True in every other case, including after an exception has been shown.
    ''' </summary>
    Public Function LoadInfoForBarcode() As Boolean
        Dim oDBConn As DBConn
        oDBConn = New DBConn
        Try
            oDBConn.Open()
            ' The pattern ends in %, so any barcode that starts with the entered text matches, and
            ' the Name check and the Code lookup are two separate queries using the same pattern.
            If oDBConn.ExecuteScalar("Select Name from ProductsManager Where BarCode like '" + GetBarcodeCorrect(txtBarcode.Text).Replace("'", "''") + "%'") Is Nothing Then
                ' Selecting the whole barcode lets the next scan or keystroke replace the
                ' unmatched text.
                txtBarcode.Select(0, txtBarcode.Text.Length)
                ShowMessageToast(Me, "Barcode not found...", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
            txtProductCode.Text = oDBConn.ExecuteScalar("Select Code from ProductsManager Where BarCode like '" + GetBarcodeCorrect(txtBarcode.Text).Replace("'", "''") + "%'")
            SearchLookUpEditProducts.EditValue = txtProductCode.Text
            txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text, Nothing)
            ' Unlike the by-code path, these queries do not filter on IsService.
            txtPackQuantity.Text = oDBConn.ExecuteScalar("Select PackQuantity from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")
            txtQuantity.Text = "1"

            If cmbType.SelectedIndex >= 0 Then
                txtSalePrice.Text = CDbl(oDBConn.ExecuteScalar("Select " + IIf(cmbType.SelectedItem.ToString().ToUpper() = "PACK", "LastSalePricePack", "LastSalePriceLoose") + " from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")).ToString("N2")
                If BusinessType <> BusinessTypes.Pharmacy Then
                    txtPurchasePrice.Text = CDbl(oDBConn.ExecuteScalar("Select " + IIf(cmbType.SelectedItem.ToString().ToUpper() = "PACK", "LastPurchasePricePack", "LastPurchasePriceLoose") + " from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")).ToString("N2")
                End If
            End If
            dtpExpiryDate.Enabled = Expires(txtProductCode.Text)
            txtBatchNo.Enabled = Expires(txtProductCode.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            oDBConn.Close()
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
    ''' <summary>
    ''' Sums the LineTotal column into txtSubTotal using Double.ToString, so totals of 50 and 12.5
    ''' show as 62.5, not in the "0.00" style set by ResetControls; any exception ends the update
    ''' silently and leaves the earlier totals on screen.
    ''' </summary>
    Sub UpdateTotals()
        Try
            Dim subTotal As Double = 0
            For Each row As DataGridViewRow In dgvPurchase.Rows
                subTotal += CType(row.Cells("LineTotal").Value, Double)
            Next
            txtSubTotal.Text = subTotal.ToString()
            ' UpdateTotalAmount and UpdateRupeesDiscount run only after txtSubTotal is written,
            ' and are skipped entirely if the summing loop throws.
            UpdateTotalAmount()
            UpdateRupeesDiscount()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rows.Add in AddToGridView raises this event, so each new line updates the totals, while a
    ''' quantity merge adds no row and does not raise it.
    ''' </summary>
    Private Sub dgvPurchase_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvPurchase.RowsAdded
        UpdateTotals()
    End Sub

    ''' <summary>
    ''' Raised once for each row that ResetControls removes, so totals are recalculated as the grid
    ''' empties.
    ''' </summary>
    Private Sub dgvPurchase_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvPurchase.RowsRemoved
        UpdateTotals()
    End Sub

End Class
