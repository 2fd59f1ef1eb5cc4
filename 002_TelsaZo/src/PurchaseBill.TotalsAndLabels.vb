Imports System.Data.SqlServerCe
Imports System.Data.Odbc
Imports Utility
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data


Partial Public Class PurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Keeps price and margin in step when the cost changes. Outside pharmacy mode the profit is
    ''' worked out from the two prices. In pharmacy mode the profit stays fixed and the sale price
    ''' is worked out from the cost.
    ''' </summary>
    Private Sub txtPurchasePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchasePrice.TextChanged
        If bbonus = False Then
            bbonus = True
            Exit Sub
        End If

        ' Profit is a markup on cost. For example, sale 120 and purchase 100 give (120 - 100) /
        ' 100 * 100 = 20.00. Nothing changes unless both boxes hold numbers.
        If BusinessType <> BusinessTypes.Pharmacy Then
            If IsNumeric(txtSalePrice.Text) And (txtSalePrice.Text <> String.Empty) And IsNumeric(txtPurchasePrice.Text) And (txtPurchasePrice.Text <> String.Empty) Then
                ' A zero cost shows 0.00 instead of dividing by zero.
                If CDbl(txtPurchasePrice.Text) = 0 Then
                    txtProfit.Text = "0.00"
                Else
                    txtProfit.Text = ((CDbl(txtSalePrice.Text) - CDbl(txtPurchasePrice.Text)) / CDbl(txtPurchasePrice.Text) * 100).ToString("N2")
                End If
            End If
        Else
            ' Clearing the cost clears the sale price too, with the guard raised around the write.
            If txtPurchasePrice.Text = "" Then
                txtPurchasePriceTextChanging = True
                txtSalePrice.Text = ""
                txtPurchasePriceTextChanging = False

            ElseIf IsNumeric(txtPurchasePrice.Text) And txtSalePriceTextChanging = False Then
                txtPurchasePriceTextChanging = True
                If IsNumeric(txtProfit.Text) And (txtProfit.Text <> String.Empty) And IsNumeric(txtPurchasePrice.Text) And (txtPurchasePrice.Text <> String.Empty) And (IsNumeric(txtExtraDiscount.Text)) And (txtExtraDiscount.Text <> String.Empty) Then
                    ' Extra discount is added to the profit percentage. For example, cost 100,
                    ' profit 10 and extra discount 5 give 100 + 100 * 15 / 100 = 115. The Double
                    ' goes into Text without N2 formatting, so it may carry more than two
                    ' decimals.
                    txtSalePrice.Text = CDbl(txtPurchasePrice.Text) + (CDbl(txtPurchasePrice.Text) * (CDbl(txtProfit.Text) + CDbl(txtExtraDiscount.Text)) / 100)
                ElseIf IsNumeric(txtProfit.Text) And (txtProfit.Text <> String.Empty) And IsNumeric(txtPurchasePrice.Text) And (txtPurchasePrice.Text <> String.Empty) Then
                    ' When the extra discount box is not numeric, only the profit applies. For
                    ' example, cost 200 at 10 percent gives 220.
                    txtSalePrice.Text = CDbl(txtPurchasePrice.Text) + (CDbl(txtPurchasePrice.Text) * (CDbl(txtProfit.Text)) / 100)
                End If
                txtPurchasePriceTextChanging = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the purchase price handler. Outside pharmacy mode it recalculates the profit. In
    ''' pharmacy mode it works the cost backwards from the sale price.
    ''' </summary>
    Private Sub txtSalePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalePrice.TextChanged
        If BusinessType <> BusinessTypes.Pharmacy Then
            If IsNumeric(txtSalePrice.Text) And (txtSalePrice.Text <> String.Empty) And IsNumeric(txtPurchasePrice.Text) And (txtPurchasePrice.Text <> String.Empty) Then
                If CDbl(txtPurchasePrice.Text) = 0 Then
                    txtProfit.Text = "0.00"
                Else
                    txtProfit.Text = ((CDbl(txtSalePrice.Text) - CDbl(txtPurchasePrice.Text)) / CDbl(txtPurchasePrice.Text) * 100).ToString("N2")
                End If
            End If
        Else
            ' Clearing the sale price clears the cost, with the guard raised so the purchase
            ' handler does not rewrite the sale price.
            If txtSalePrice.Text = "" Then
                txtSalePriceTextChanging = True
                txtPurchasePrice.Text = ""
                txtSalePriceTextChanging = False

            ElseIf IsNumeric(txtSalePrice.Text) And txtPurchasePriceTextChanging = False Then
                txtSalePriceTextChanging = True
                If IsNumeric(txtProfit.Text) And (txtProfit.Text <> String.Empty) And IsNumeric(txtSalePrice.Text) And (txtSalePrice.Text <> String.Empty) And (IsNumeric(txtExtraDiscount.Text)) And (txtExtraDiscount.Text <> String.Empty) Then
                    ' Takes the profit percentage off the sale price, then takes the extra
                    ' discount percentage off what is left. For example, sale 200, profit 10 and
                    ' extra 5 give 200 - 20 = 180, then 180 - 9 = 171.
                    txtPurchasePrice.Text = CDbl(txtSalePrice.Text) - CDbl(txtSalePrice.Text) * CDbl(txtProfit.Text) / 100 - (CDbl(txtSalePrice.Text) - CDbl(txtSalePrice.Text) * CDbl(txtProfit.Text) / 100) * (CDbl(txtExtraDiscount.Text) / 100)
                ElseIf IsNumeric(txtProfit.Text) And (txtProfit.Text <> String.Empty) And IsNumeric(txtSalePrice.Text) And (txtSalePrice.Text <> String.Empty) Then
                    ' Without a numeric extra discount, only the profit is removed. For example,
                    ' sale 200 at 10 percent gives 180.
                    txtPurchasePrice.Text = CDbl(txtSalePrice.Text) - CDbl(txtSalePrice.Text) * CDbl(txtProfit.Text) / 100
                End If
                txtSalePriceTextChanging = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads the last sale price for the chosen unit, but only when a product code is present.
    ''' Any error is shown in a message box, and the connection is closed in Finally on every path.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim oDB As New DBConn
            Try
                oDB.Open()
                ' The column is chosen by comparing the selection to "PACK" in upper case, so any
                ' other item reads the loose price. Single quotes in the code are doubled before
                ' being put into the SQL. Writing txtSalePrice raises its TextChanged, which then
                ' updates the profit or the cost.
                txtSalePrice.Text = CDbl(oDB.ExecuteScalar("Select " & IIf(cmbType.SelectedItem.ToString.ToUpper = "PACK", "LastSalePricePack", "LastSalePriceLoose") & " from ProductsManager Where Code='" & txtProductCode.Text.Replace("'", "''") & "'")).ToString("N2")
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                oDB.Close()
            End Try
        End If
    End Sub

    Private Sub cmbProducts_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtProfit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProfit.TextChanged
    End Sub

    Private Sub txtProductName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtProductCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductCode.TextChanged
    End Sub

    Private Sub PurchaseBill_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
    End Sub

    Private Sub txtBarcode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyUp
        ' Enter with a non-blank barcode trims it, looks the product up and adds a grid line. If
        ' LoadInfoForBarcode returns False, nothing is added. The Ctrl+F branch does nothing.
        If e.KeyCode = Keys.Enter And txtBarcode.Text.Trim <> String.Empty Then
            txtBarcode.Text = txtBarcode.Text.Trim
            If LoadInfoForBarcode() = False Then Exit Sub
            AddToGridView()
        ElseIf e.Control = True AndAlso e.KeyCode = Keys.F Then
        End If
    End Sub

    ''' <summary>
    ''' Checks the rows in grid order and stops at the first bad cell, showing one toast for it.
    ''' Quantity, purchase price and sale price must be numeric and above zero. Bonus may be blank
    ''' or numeric.
    ''' </summary>
    Function ValidateGrid() As Boolean
        For Each oRow As DataGridViewRow In dgvPurchase.Rows
            If IsNumeric(oRow.Cells("Quantity").Value) = False Then
                ShowMessageToast(Me, "Please enter numeric data for Quantity", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
            If CDbl(oRow.Cells("Quantity").Value.ToString) <= 0 Then
                ShowMessageToast(Me, "Please enter Quantity Greater Than Zero", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If


            ' A price that is present but not numeric gets its own message before the
            ' greater-than-zero check runs.
            If oRow.Cells("PurchasePrice").Value.ToString <> String.Empty AndAlso IsNumeric(oRow.Cells("PurchasePrice").Value) = False Then
                ShowMessageToast(Me, "Please enter Purchase Price in numeric format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
            If CDbl(oRow.Cells("PurchasePrice").Value.ToString) <= 0 Then
                ShowMessageToast(Me, "Please enter Purchase Price Greater Than Zero", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If

            If oRow.Cells("SalePrice").Value.ToString <> String.Empty AndAlso IsNumeric(oRow.Cells("SalePrice").Value) = False Then
                ShowMessageToast(Me, "Please enter Sale Price in numeric format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
            If CDbl(oRow.Cells("SalePrice").Value.ToString) <= 0 Then
                ShowMessageToast(Me, "Please enter Sale Price Greater Than Zero", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If

            If oRow.Cells("Bonus").Value.ToString <> String.Empty AndAlso IsNumeric(oRow.Cells("Bonus").Value) = False Then
                ShowMessageToast(Me, "Please enter Bonus in numeric format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
            ' A blank bonus is written back as 0, so validation also tidies the rows. The write
            ' raises CellValueChanged, which recalculates that row and the totals.
            If oRow.Cells("Bonus").Value.ToString = String.Empty Then oRow.Cells("Bonus").Value = 0
        Next
        Return True
    End Function


    ''' <summary>
    ''' After any cell edit, recalculates that row. The line total goes into column 12 and the
    ''' quantity is copied into column 5; outside pharmacy mode the profit is also updated. Any
    ''' exception is swallowed, so a cell that will not convert leaves the row as it was.
    ''' </summary>
    Private Sub dgvPurchase_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPurchase.CellValueChanged
        ' Mono raises CellValueChanged again for every write, even of an equal value, where .NET stops
        ' once the value is the same; the writes below would then call this without end.
        Static bRecalculating As Boolean
        If bRecalculating Then Exit Sub
        bRecalculating = True
        Try
            Dim NewQty As Double = CDbl(dgvPurchase.Rows(e.RowIndex).Cells("Quantity").Value)
            ' Columns are read by position here. Column 8 times the quantity gives the line total;
            ' for example, 50 times 3 gives 150 in column 12. Reordering the grid columns changes
            ' which values these indexes pick up.
            Dim TotalAmount As Double = CDbl(dgvPurchase.Rows(e.RowIndex).Cells(GridColumns.PurchasePrice).Value) * NewQty
            dgvPurchase.Rows(e.RowIndex).Cells(GridColumns.Quantity).Value = NewQty
            dgvPurchase.Rows(e.RowIndex).Cells(GridColumns.LineTotal).Value = TotalAmount

            Dim oSalePrice As Object = dgvPurchase.Rows(e.RowIndex).Cells("SalePrice").Value
            Dim oPurchasePrice As Object = dgvPurchase.Rows(e.RowIndex).Cells("PurchasePrice").Value

            ' Uses the same markup-on-cost profit formula as the text boxes, with a zero cost
            ' shown as 0.00.
            If BusinessType <> BusinessTypes.Pharmacy Then
                If IsNumeric(oSalePrice) And oSalePrice <> String.Empty And _
                   (IsNumeric(oPurchasePrice) And oPurchasePrice <> String.Empty) Then

                    If CDbl(oPurchasePrice) = 0 Then
                        dgvPurchase.Rows(e.RowIndex).Cells("Profit").Value = "0.00"
                    Else
                        dgvPurchase.Rows(e.RowIndex).Cells("Profit").Value = ((CDbl(oSalePrice) - CDbl(oPurchasePrice)) / CDbl(oPurchasePrice) * 100).ToString("N2")
                    End If
                End If
            End If
            ' Refreshes the bill totals after every cell change, including values this handler
            ' writes itself.
            UpdateTotals()

        Catch ex As Exception

        End Try
        bRecalculating = False
    End Sub

    Private Sub txtBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarcode.TextChanged
    End Sub

    Private Sub txtFreight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFreight.TextChanged
        ' Freight takes part in the total, so every edit recalculates it.
        UpdateTotalAmount()
    End Sub


    ''' <summary>
    ''' Nothing opens unless SaveBill succeeds. The Payments dialog is then shown modally for this
    ''' bill's supplier.
    ''' </summary>
    Private Sub btnSave2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave2.Click
        If SaveBill() = False Then Exit Sub

        Dim FormObj As New Payments
        FormObj.bFromPurchaseBill = True
        FormObj.StartPosition = FormStartPosition.CenterParent
        FormObj.SupplierCode = SupplierCode
        FormObj.ShowDialog()
    End Sub

    Private Sub txtDiscountPercentage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscountPercentage.TextChanged
        ' Starts a chain: the percentage sets the rupee discount, and that box's TextChanged then
        ' recalculates the total.
        UpdateRupeesDiscount()
    End Sub

    ''' <summary>
    ''' Turns the percentage into an amount from the subtotal. For example, a subtotal of 1000 at 5
    ''' percent gives 50. A blank percentage gives 0.00. Any other conversion error is swallowed,
    ''' and the previous amount stays.
    ''' </summary>
    Sub UpdateRupeesDiscount()
        Try
            If txtDiscountPercentage.Text = "" Then
                txtDiscountRs.Text = "0.00"
                Exit Sub
            End If
            txtDiscountRs.Text = CDbl(txtSubTotal.Text) * CDbl(txtDiscountPercentage.Text) / 100
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtDiscountRs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscountRs.TextChanged
        ' A discount typed directly, or set by UpdateRupeesDiscount, flows into the total.
        UpdateTotalAmount()
    End Sub

    ''' <summary>
    ''' Total is subtotal minus discount plus freight. For example, 1000 - 50 + 20 gives 970. A
    ''' blank discount counts as 0.
    ''' </summary>
    Sub UpdateTotalAmount()
        Dim Discount As Double = 0

        If txtDiscountRs.Text = "" Then
            Discount = 0
        Else
            Discount = CDbl(txtDiscountRs.Text)
        End If


        Dim Freight As Double = 0
        ' Freight that is not numeric, including blank, counts as 0.
        If IsNumeric(txtFreight.Text) Then Freight = CDbl(txtFreight.Text)

        ' If the subtotal is not numeric, the error is swallowed and the old total stays.
        Try
            txtTotalAmount.Text = CDbl(txtSubTotal.Text) - Discount + Freight
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnShowVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowVoucher.Click
        ' The same checks as Save run first. SaveBill's return value is not checked here; the
        ' voucher form opens in view mode with whatever VoucherID holds after the call.
        If VerifySave() = False OrElse ValidateGrid() = False Then Exit Sub
        Call SaveBill()

        Dim FormObj As New JournalVoucher
        FormObj.bViewMode = True
        FormObj.AccountsListForVoucher = g_AccountsListForVoucher
        FormObj.VoucherID = VoucherID
        FormObj.ShowDialog()


    End Sub

    ''' <summary>
    ''' Fills the product picker with active, non-service products, showing loose-unit prices and
    ''' loose stock. BatchNo comes back as an empty column and is not in the display list. The eight
    ''' column names and the eight widths pair up by position.
    ''' </summary>
    Sub PopulateProductsSearchLookupEdit()
        Dim LoadSQL As String = "select Code, Name,LastPurchasePriceLoose as PurchasePrice,LastSalePriceLoose as SalePrice, Company, Description as Shelf, Specification AS Formulation, CurrentStockLoose as [StockOnHand], '' as BatchNo From ProductsManager Where IsActive = 1 and IsService = 0"
        Dim ProductsDT As DataTable = ExecuteDataTable(LoadSQL, Nothing)
        XtraSuiteFunctions.SearchLookupEdit(SearchLookUpEditProducts, ProductsDT, 8, 1000, "Code", "Name", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "50,250,100,100,150,100,100,100", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "Name", "")
    End Sub

    Private Sub SearchLookUpEditProducts_EditValueChanged(sender As Object, e As EventArgs) Handles SearchLookUpEditProducts.EditValueChanged
        ' The selected code goes into the code box first, because PopulateProductInfoByCode is
        ' called straight after it.
        txtProductCode.Text = SearchLookUpEditProducts.EditValue
        PopulateProductInfoByCode()
    End Sub

    ''' <summary>
    ''' Prints barcode labels for every grid line. Each line uses the name from column 2, the price
    ''' from column 9 and the quantity from column 5. The product's barcode is cut to 13 characters,
    ''' and lines with no barcode are skipped. Any error, including a starting position that is not
    ''' numeric, is shown in a message box.
    ''' </summary>
    Private Sub btnPrintBarcodes_Click(sender As Object, e As EventArgs) Handles btnPrintBarcodes.Click
        Dim odb As New DBConn
        Dim LastLabel As String = ""
        Dim s As List(Of StickerBarcode) = New List(Of StickerBarcode)
        Dim p As Integer = 0
        Try
            odb.Open()
            Dim StartingPosition As Integer = CInt(txtStartingPosition.Text)

            ' For A4 sheets, every grid line is first expanded into one sticker per unit of
            ' quantity, collected in s. The stickers are then laid out across sheets of 40
            ' positions.
            If LabelPrinterType = LabelPrinters.A4Stickers Then
                g_PrintCopies = 1
                For i As Integer = 0 To dgvPurchase.Rows.Count - 1
                    Dim row As DataGridViewRow = dgvPurchase.Rows(i)

                    Dim barcodeTextBoxVar As String
                    Dim pricetextBoxVar As Double
                    Dim labeltextBoxVar As String
                    Dim copies As Integer

                    labeltextBoxVar = row.Cells(GridColumns.Name).Value
                    pricetextBoxVar = row.Cells(GridColumns.SalePrice).Value
                    copies = CInt(row.Cells(GridColumns.Quantity).Value)
                    barcodeTextBoxVar = GetBarcodeForProduct(row.Cells(GridColumns.ProductCode).Value)
                    ' Only the first 13 characters of the barcode are kept for the label.
                    barcodeTextBoxVar = Microsoft.VisualBasic.Left(barcodeTextBoxVar, 13)

                    If barcodeTextBoxVar <> String.Empty Then
                        For J As Integer = 1 To copies
                            Dim StickerObj As New StickerBarcode(J, labeltextBoxVar, pricetextBoxVar, barcodeTextBoxVar, GlobalOptions.BusinessTitle)
                            s.Add(StickerObj)
                        Next
                    End If
                Next
                Dim totalItems As Integer = s.Count
                Dim onSheetCurrently As Integer = 0

                ' The first sheet starts at the chosen position and holds at most 40 -
                ' StartingPosition + 1 stickers. For example, starting at 35 with 12 stickers
                ' gives 6 stickers on positions 35 to 40, and the other 6 go on the next sheet at
                ' positions 1 to 6.
                If StartingPosition + totalItems > 40 Then
                    onSheetCurrently = 40 - StartingPosition + 1
                Else
                    onSheetCurrently = totalItems
                End If
                StickerObjects.Clear()

                ' p walks through s across all sheets, so every sticker is placed exactly once.
                For j As Integer = 1 To onSheetCurrently
                    Dim StickerObj As New StickerBarcode(StartingPosition, s(p).Label, s(p).Price, s(p).Barcode, GlobalOptions.BusinessTitle)
                    StickerObjects.Add(StickerObj)
                    StartingPosition += 1
                    p += 1
                Next j

                ' Each sheet is shown in preview after StickerObjects is refilled.
                PrintReport_Stickers_A4_Dynamic(True)

                totalItems -= onSheetCurrently

                ' Later sheets always start at position 1 and take up to 40 stickers. Subtracting
                ' 40 even from a partial last sheet ends the loop.
                While totalItems > 0
                    StickerObjects.Clear()
                    If totalItems >= 40 Then onSheetCurrently = 40 Else onSheetCurrently = totalItems
                    For j As Integer = 1 To onSheetCurrently
                        Dim StickerObj As New StickerBarcode(j, s(p).Label, s(p).Price, s(p).Barcode, GlobalOptions.BusinessTitle)
                        StickerObjects.Add(StickerObj)
                        p += 1
                    Next j
                    PrintReport_Stickers_A4_Dynamic(True)
                    totalItems -= 40
                End While

                ' Leaves StickerObjects empty once printing is done.
                For j As Integer = 1 To s.Count
                    StickerObjects.Clear()
                Next
            Else

                For i As Integer = 0 To dgvPurchase.Rows.Count - 1
                    Dim row As DataGridViewRow = dgvPurchase.Rows(i)

                    Dim barcodeTextBoxVar As String
                    Dim pricetextBoxVar As Double
                    Dim labeltextBoxVar As String
                    Dim copies As Short

                    labeltextBoxVar = row.Cells(GridColumns.Name).Value
                    pricetextBoxVar = row.Cells(GridColumns.SalePrice).Value
                    ' Other printers are sent one copy per row of three labels, so the quantity is
                    ' rounded up to a multiple of three. For example, a quantity of 7 gives 7 \ 3
                    ' + 1 = 3 copies, and a quantity of 6 gives 2.
                    copies = IIf((CInt(row.Cells(GridColumns.Quantity).Value) Mod 3) = 0, CShort(CInt(row.Cells(GridColumns.Quantity).Value) \ 3), CShort((CInt(row.Cells(GridColumns.Quantity).Value) \ 3) + 1))
                    barcodeTextBoxVar = GetBarcodeForProduct(row.Cells(GridColumns.ProductCode).Value)
                    barcodeTextBoxVar = Microsoft.VisualBasic.Left(barcodeTextBoxVar, 13)

                    If barcodeTextBoxVar <> String.Empty Then
                        ' The label printer type picks the report. Rows are printed one at a time,
                        ' each with its own copy count.
                        If LabelPrinterType = LabelPrinters.Thermal Then

                            PrintReport(labeltextBoxVar, pricetextBoxVar, barcodeTextBoxVar, copies)

                        ElseIf LabelPrinterType = LabelPrinters.NameAndPrice Then


                            PrintReport_Price(labeltextBoxVar, pricetextBoxVar, barcodeTextBoxVar, copies)

                        ElseIf LabelPrinterType = LabelPrinters.ThreeStickers Then

                            PrintReport_Stickers(labeltextBoxVar, pricetextBoxVar, barcodeTextBoxVar, copies)

                        End If
                    End If
                Next
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            odb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets g_PrintCopies before building the report and attaches the StartPrint handler before
    ''' printing. The status dialog and margin warning are turned off, so the labels go straight to
    ''' the printer.
    ''' </summary>
    Sub PrintReport(ByVal ProductName As String, ByVal Price As Double, ByVal Barcode As String, ByVal copies As Short)
        Dim report As New BarcodeXtraReport
        g_PrintCopies = copies
        report.Label = ProductName
        report.Price = Price
        report.BarcodeData = Barcode
        AddHandler report.PrintingSystem.StartPrint, AddressOf XtraReport1_PrintingSystem_StartPrint
        report.ShowPrintStatusDialog = False
        report.ShowPrintMarginsWarning = False
        report.CreateDocument()
        report.Print()
    End Sub

    ''' <summary>
    ''' Builds a fresh sticker report on each call. Preview True opens a preview, and False prints
    ''' directly.
    ''' </summary>
    Sub PrintReport_Stickers_A4_Dynamic(ByVal Preview As Boolean)
        Dim report As New BarcodeXtraReport_StickersfournewFenlavik

        If Preview = True Then report.ShowPreview() Else report.Print()

    End Sub
    Sub PrintReport_Stickers(ByVal ProductName As String, ByVal Price As Double, ByVal Barcode As String, ByVal copies As Short)
        Dim report As New BarcodeXtraReport_Stickers
        g_PrintCopies = copies
        report.Label = ProductName
        report.Price = Price
        report.BarcodeData = Barcode
        AddHandler report.PrintingSystem.StartPrint, AddressOf XtraReport1_PrintingSystem_StartPrint
        report.ShowPrintStatusDialog = False
        report.ShowPrintMarginsWarning = False
        report.CreateDocument()
        report.Print()
    End Sub
End Class
