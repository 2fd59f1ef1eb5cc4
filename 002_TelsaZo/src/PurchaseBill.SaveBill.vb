Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports LansatoControls.Utility
Imports LansatoEntityFormSimple

Partial Public Class PurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Save Bill"
    ''' <summary>
    ''' Saves the bill on screen as a purchase, reading every value from the form's text boxes and
    ''' the dgvPurchase grid. Supplier account names and new journal and stock transfer IDs are
    ''' looked up first. Then a single ReadCommitted transaction marks the purchase order converted,
    ''' writes the bill header, and for each grid row writes the detail line and product prices,
    ''' stock, inventory ledger, batch, attribute and location stock. After the rows it raises the
    ''' supplier balance and posts ledger entries for the subtotal, freight, discount and each
    ''' product row, copying each posted line into g_AccountsListForVoucher. On a duplicate primary
    ''' key it takes a new bill number and calls itself again; on any other error it rolls back and
    ''' shows the message.
    ''' </summary>
    Public Function SaveBill() As Boolean

        Dim conn As DBConn
        Dim DiscountRupees, FreightAmount, _PaidToday As Double
        Dim AmountInWords As String = String.Empty
        _PaidToday = 0
        Dim SubTotal, TotalAmount As Double

        Try

            ' The text is converted implicitly to Double. Text that is not a number throws, the
            ' empty Catch swallows it, and the amount stays 0. A negative amount is clamped to 0
            ' and the box is reset, so the header insert, which re-reads this box, never records a
            ' negative payment.
            _PaidToday = txtPaidToday.Text
            If _PaidToday < 0 Then
                _PaidToday = 0
                Me.txtPaidToday.Text = "0.00"
            End If
        Catch ex As Exception

        End Try

        ' These conversions are outside any Try, so unparsable totals throw to the caller before a
        ' connection is opened or anything is written.
        SubTotal = txtSubTotal.Text
        FreightAmount = txtFreight.Text
        TotalAmount = txtTotalAmount.Text
        DiscountRupees = txtDiscountRs.Text

        conn = New DBConn
        Try
            conn.Open()

            ' Both IDs and the three account names are fetched before the transaction starts.
            ' JournalEntryID is shared by every journal line posted below, and StockTransferID is
            ' shared by every transfer row, with the grid row number as its line number.
            Dim JournalEntryID As Long = GetNewTransactionJournalID(g_SelectedCompanyCode)
            Dim StockTransferID As ULong = GetNewIDFromTable("StockTransfers", "ID", conn)

            Me.VoucherID = JournalEntryID

            Dim DebitAccountName As String = GetSupplierPaymentAccount(Me.lkpSuppliers.EditValue, True)
            Dim CreditAccountName As String = GetDefaultFreightPaidAccount()
            Dim CreditAccountName1 As String = GetDefaultDiscountTakenAccount()

            ' Every write from here to CommitTransaction is undone by the RollbackTransaction in
            ' the Catch.
            conn.BeginTransaction(IsolationLevel.ReadCommitted)

            conn.ExecuteNonQuery("Update PurchasesOrder Set Converted=1 Where POID=" & Me.PurchaseOrderID)

            ' The header re-reads txtTotalAmount and txtPaidToday rather than using the local
            ' variables, so it stores the text as it stands after the clamp above.
            conn.ExecuteNonQuery(cmd.GetCommand_PurchaseBill_Insert(Me.txtPONo.Text, dtpDate.Value, Me.lkpSuppliers.EditValue, txtSupplierInvNo.Text, SubTotal, FreightAmount, DiscountRupees, CDbl(Me.txtTotalAmount.Text), CDbl(Me.txtPaidToday.Text), g_SelectedCompanyCode, LoginedUserName), True)
            For i As Integer = 0 To dgvPurchase.Rows.Count - 1

                Dim r As DataGridViewRow = dgvPurchase.Rows(i)

                ' A missing attribute value becomes an empty string, so the attribute and location
                ' lookups below compare against '' instead of NULL.
                Dim Attributes As String = If(r.Cells(GridColumns.Attributes).Value Is System.DBNull.Value Or r.Cells(GridColumns.Attributes).Value Is Nothing, "", r.Cells(GridColumns.Attributes).Value)
                ' Detail lines are numbered from 1 in grid order. An empty expiry cell is passed
                ' as Nothing.
                conn.ExecuteNonQuery(cmd.GetCommand_PurchaseBillDetail_Insert(Me.txtPONo.Text, i + 1, r.Cells(GridColumns.ProductCode).Value, r.Cells(GridColumns.Quantity).Value, r.Cells(GridColumns.SalePrice).Value, r.Cells(GridColumns.PurchasePrice).Value, r.Cells(GridColumns.Profit).Value, 0, r.Cells(GridColumns.LineTotal).Value, r.Cells(GridColumns.Type).Value.ToString, r.Cells(GridColumns.BatchNo).Value, IIf(r.Cells(GridColumns.ExpiryDate).Value.ToString = String.Empty, Nothing, r.Cells(GridColumns.ExpiryDate).Value), g_SelectedCompanyCode, r.Cells(GridColumns.Bonus).Value), True)

                Dim sep As Char() = {"x"c, "X"c}

                ' The pack cell must hold two integers joined by x or X. For example, "12x10"
                ' gives TrueQty 120. Without a separator, Split returns one element, index 1
                ' throws, and the whole bill rolls back.
                Dim TrueQty As Integer = CInt(r.Cells(GridColumns.PackQuantity).Value.ToString.Split(sep)(0)) * CInt(r.Cells(GridColumns.PackQuantity).Value.ToString.Split(sep)(1))


                ' Prices are kept both per loose unit and per pack. For a PACK row with TrueQty
                ' 120, purchase price 600 and sale price 720, the loose prices are 5 and 6 and the
                ' pack prices stay 600 and 720. For a loose row priced 5, the pack price is 5 ×
                ' 120 = 600.
                Dim LastPurchasePriceLoose As Double = IIf(r.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(r.Cells(GridColumns.PurchasePrice).Value) / TrueQty, CDbl(r.Cells(GridColumns.PurchasePrice).Value))
                Dim LastSalePriceLoose As Double = IIf(r.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(r.Cells(GridColumns.SalePrice).Value) / TrueQty, CDbl(r.Cells(GridColumns.SalePrice).Value))

                Dim LastPurchasePricePack As Double = IIf(r.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(r.Cells(GridColumns.PurchasePrice).Value), CDbl(r.Cells(GridColumns.PurchasePrice).Value) * TrueQty)
                Dim LastSalePricePack As Double = IIf(r.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(r.Cells(GridColumns.SalePrice).Value), CDbl(r.Cells(GridColumns.SalePrice).Value) * TrueQty)


                ' Stock is always held in loose units. Two packs of "12x10" add 240, while a loose
                ' row adds its quantity unchanged.
                Dim LooseStock As Double = IIf(r.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(r.Cells(GridColumns.Quantity).Value) * TrueQty, CDbl(r.Cells(GridColumns.Quantity).Value))

                ' The previous stock is read inside the transaction, before the UPDATE below
                ' changes it, so the ledger can record before and after figures.
                Dim PrevStockLoose As Double = GetStockForProduct(r.Cells(GridColumns.ProductCode).Value, conn)

                Dim NewStockLoose As Double = LooseStock + PrevStockLoose


                ' A blank bonus is written back into the grid cell itself, so the batch calls
                ' further down also receive "0" and not an empty string.
                If r.Cells(GridColumns.Bonus).Value.ToString = "" Then r.Cells(GridColumns.Bonus).Value = "0"
                Dim LooseBonus As Double = r.Cells(GridColumns.Bonus).Value
                Dim PrevStockLooseBonus As Double = GetBonusForProduct(r.Cells(GridColumns.ProductCode).Value, conn)
                Dim NewStockLooseBonus As Double = LooseBonus + PrevStockLooseBonus

                Dim Query As String

                Dim PrevStockValue As Double = GetCurrentValueForProduct(r.Cells(GridColumns.ProductCode).Value, conn)

                Dim RowValue As Double = CDbl(r.Cells(GridColumns.LineTotal).Value)

                Dim NewStockValue As Double = PrevStockValue + RowValue


                ' Stock, bonus and value are incremented in SQL relative to the stored row, while
                ' the four last-price columns are overwritten with this row's prices. Apostrophes
                ' in the code are doubled to keep the literal intact.
                Query = "UPDATE ProductsManager SET LastPurchasePriceLoose=" & LastPurchasePriceLoose & ", " & _
                        "LastSalePriceLoose=" & LastSalePriceLoose & ", " & _
                                              "LastPurchasePricePack=" & LastPurchasePricePack & ", " & _
                        "LastSalePricePack=" & LastSalePricePack & ", " & _
                        "CurrentValue = CurrentValue + " & CDbl(r.Cells(GridColumns.LineTotal).Value) & ", " & _
                                                "CurrentStockLoose = CurrentStockLoose + " & LooseStock & ", " & _
                        "Bonus = Bonus + " & LooseBonus & " " & _
                        "WHERE Code='" & Replace(CStr(r.Cells(GridColumns.ProductCode).Value), "'", "''") & "'"

                conn.ExecuteNonQuery(Query)


                ' The product-level ledger line records the previous and new figures computed
                ' above for stock, bonus and value, tagged with the bill number and its
                ' attributes.
                conn.ExecuteNonQuery(cmd.GetCommand_InventoryLedger_Insert(dtpDate.Value, r.Cells(GridColumns.ProductCode).Value, txtPONo.Text, GetSourceName(Sources.Purchase_Bill), PrevStockLoose, NewStockLoose, PrevStockValue, NewStockValue, g_SelectedCompanyCode, PrevStockLooseBonus, NewStockLooseBonus, Attributes), True)


                'Track Batches and Expiries
                If Expires(CStr(r.Cells(GridColumns.ProductCode).Value), conn) Then
                    ' Only for products that track expiry: an existing row for this product and
                    ' batch number gets its stock and bonus incremented, otherwise a new batch row
                    ' is created with the expiry cell.
                    If conn.ExecuteScalar("Select 1 From ExpiryManager Where ProductCode='" & Replace(CStr(r.Cells(GridColumns.ProductCode).Value), "'", "''") & "'" & " And BatchNo='" & Replace(CStr(r.Cells(GridColumns.BatchNo).Value), "'", "''") & "'") IsNot Nothing Then
                        conn.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Update_IncrementStock(r.Cells(GridColumns.ProductCode).Value, r.Cells(GridColumns.BatchNo).Value, LooseStock, r.Cells(GridColumns.Bonus).Value), True)
                    Else
                        conn.ExecuteNonQuery(cmd.GetCommand_ExpiryManager_Insert(r.Cells(GridColumns.ProductCode).Value, r.Cells(GridColumns.BatchNo).Value, LooseStock, r.Cells(GridColumns.ExpiryDate).Value, r.Cells(GridColumns.Bonus).Value, g_SelectedCompanyCode), True)
                    End If
                End If

                Dim Color As String = r.Cells(GridColumns.InventoryAccountCode).Value
                Dim Size As String = r.Cells(GridColumns.IncomeAccountCode).Value
                Dim Model As String = r.Cells(GridColumns.COGSAccountCode).Value


                PrevStockLoose = GetStockForProductAttributes(r.Cells(GridColumns.ProductCode).Value, Attributes, conn)

                NewStockLoose = LooseStock + PrevStockLoose

                PrevStockValue = GetCurrentValueForProductAttributes(r.Cells(GridColumns.ProductCode).Value, Attributes, conn)


                ' This row's value is added to both the attribute stock and the location stock
                ' below.
                RowValue = CDbl(r.Cells(GridColumns.LineTotal).Value)
                NewStockValue = PrevStockValue + RowValue


                PrevStockLooseBonus = 0
                NewStockLooseBonus = 0

                'Item Attributes Stock
                conn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesStockDetail_Insert(r.Cells(GridColumns.ProductCode).Value, i + 1, Attributes, CDec(Me.txtPONo.Text), GetSourceName(Sources.Purchase_Bill)), True)

                ' Attribute stock is keyed by product code plus attribute string. A first purchase
                ' inserts the row with colour, model and size. A later purchase increments stock
                ' and value and then rewrites those three fields with this row's values.
                If conn.ExecuteScalar("Select 1 From [ItemAttributesCurrentStock] Where ProductCode='" & Replace(CStr(r.Cells(GridColumns.ProductCode).Value), "'", "''") & "'" & " And Attributes='" & Replace(Attributes, "'", "''") & "'") Is Nothing Then
                    conn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_Insert(r.Cells(GridColumns.ProductCode).Value, Attributes, LooseStock, RowValue, Color, Model, Size), True)
                Else
                    conn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_UpdateIncrementStock(r.Cells(GridColumns.ProductCode).Value, Attributes, LooseStock, RowValue), True)
                    conn.ExecuteNonQuery(cmd.GetCommand_ItemAttributesCurrentStock_UpdateAccounts(r.Cells(GridColumns.ProductCode).Value, Attributes, Color, Model, Size), True)
                End If

                Attributes = If(r.Cells(GridColumns.Attributes).Value Is System.DBNull.Value Or r.Cells(GridColumns.Attributes).Value Is Nothing, "", r.Cells(GridColumns.Attributes).Value)

                ' Purchased stock is always received into location 1, both in the transfer log and
                ' in StockByLocation, which is inserted or incremented by product, attributes and
                ' location.
                conn.ExecuteNonQuery(cmd.GetCommand_StockTransfers_Insert(StockTransferID, i + 1, dtpDate.Value, GetSourceName(Sources.Purchase_Bill), 1, r.Cells(GridColumns.ProductCode).Value, Attributes, LooseStock, LoginedUserName), True)
                If conn.ExecuteScalar("Select 1 From [StockByLocation] Where LocationCode='1' And ProductCode='" & Replace(CStr(r.Cells(GridColumns.ProductCode).Value), "'", "''") & "'" & " And Attributes='" & Replace(Attributes, "'", "''") & "'") Is Nothing Then
                    conn.ExecuteNonQuery(cmd.GetCommand_StockByLocation_Insert(1, r.Cells(GridColumns.ProductCode).Value, Attributes, LooseStock, RowValue), True)
                Else
                    conn.ExecuteNonQuery(cmd.GetCommand_StockByLocation_UpdateIncrementStock(1, r.Cells(GridColumns.ProductCode).Value, Attributes, LooseStock, RowValue), True)
                End If
            Next

            ' The supplier balance grows by the bill's total amount, taken from txtTotalAmount
            ' when the method started.
            conn.ExecuteNonQuery("Update Suppliers Set Balance = Balance + " & TotalAmount & " Where Code='" & Replace(CStr(Me.lkpSuppliers.EditValue), "'", "''") & "'")


            Dim SupplierBalance As Double
            If _PaidToday > 0 Then
                SupplierBalance = GetSupplierBalance(Me.lkpSuppliers.EditValue, conn)
            End If


            ' The global list is emptied here and then receives every journal line posted below,
            ' in posting order, for the voucher display.
            g_AccountsListForVoucher.Clear()

            ' These -1 values fill the item fields of journal lines that are not per product. Only
            ' the product loop below overwrites _AccountID and _RateLoose.
            Dim _AccountID As Long = -1
            Dim _RateLoose As Double = -1
            Dim _Qty As Long = -1
            Dim _Bonus As Long = -1
            Dim _RateBonus As Long = -1
            Dim _Date As String = CStandardDate(dtpDate.Value)
            Dim _Source As String = GetSourceName(Sources.Purchase_Bill)
            ' Reference and source ID are both the bill number, so txtPONo must hold an integer or
            ' the whole bill rolls back.
            Dim _ReferenceNo As Long = CLng(txtPONo.Text)
            Dim _AccountNo As Long = Me.lkpSuppliers.EditValue
            Dim _SourceID As Long = CLng(Me.txtPONo.Text)

            Dim _AccountCode As String
            Dim _AccountDetail As String
            Dim _CreditAmount, _DebitAmount As Double
            Dim _AccountType As AccountTypes

            ' Each posting follows the same order: read the account's closing balance as the
            ' opening figure, apply the amount with DebitOrCreditAccount, read the balance again
            ' as the closing figure, then insert the journal line with both. Reading the opening
            ' figure after posting would make the two figures equal. Here the supplier payment
            ' account is debited with the subtotal.
            _AccountCode = DebitAccountName
            _AccountDetail = "Purchase Bill # " & Me.txtPONo.Text
            _CreditAmount = 0
            _DebitAmount = SubTotal
            _AccountType = AccountTypes.Creditor
            g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
            g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, _AccountType, g_SelectedCompanyCode, _CreditAmount, _DebitAmount, conn)
            g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)

            InsertJournalEntry(JournalEntryID, _Date, _Source, _SourceID, _AccountCode, _AccountNo, _AccountID, _RateLoose, _ReferenceNo, _Qty, _Bonus, _RateBonus, _AccountDetail, _CreditAmount, _DebitAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, "")

            'Save Details of Vouchers to display
            g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(_AccountCode, GetAccountNameForCode(_AccountCode, conn), _AccountDetail, _CreditAmount, _DebitAmount))

            ' Freight is posted only when positive, as a pair of lines. For freight 50, the
            ' supplier payment account is debited 50 and the default freight account is credited
            ' 50.
            If FreightAmount > 0 Then
                _AccountCode = DebitAccountName
                _AccountDetail = "Purchase Bill # " & Me.txtPONo.Text
                _CreditAmount = 0
                _DebitAmount = FreightAmount
                _AccountType = AccountTypes.Creditor
                g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
                g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, _AccountType, g_SelectedCompanyCode, _CreditAmount, _DebitAmount, conn)
                g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)

                InsertJournalEntry(JournalEntryID, _Date, _Source, _SourceID, _AccountCode, _AccountNo, _AccountID, _RateLoose, _ReferenceNo, _Qty, _Bonus, _RateBonus, _AccountDetail, _CreditAmount, _DebitAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, "")

                'Save Details of Vouchers to display
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(_AccountCode, GetAccountNameForCode(_AccountCode, conn), _AccountDetail, _CreditAmount, _DebitAmount))


                _AccountCode = CreditAccountName
                _AccountDetail = "Purchase Bill # " & Me.txtPONo.Text
                _CreditAmount = FreightAmount
                _DebitAmount = 0
                _AccountType = AccountTypes.Debitor
                g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
                g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, _AccountType, g_SelectedCompanyCode, _CreditAmount, _DebitAmount, conn)
                g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)

                InsertJournalEntry(JournalEntryID, _Date, _Source, _SourceID, _AccountCode, _AccountNo, _AccountID, _RateLoose, _ReferenceNo, _Qty, _Bonus, _RateBonus, _AccountDetail, _CreditAmount, _DebitAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, "")

                'Save Details of Vouchers to display
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(_AccountCode, GetAccountNameForCode(_AccountCode, conn), _AccountDetail, _CreditAmount, _DebitAmount))

            End If

            ' Discount is posted only when positive. It reuses the detail text set above. For
            ' discount 20, the supplier payment account is credited 20 and the discount-taken
            ' account is debited 20.
            If DiscountRupees > 0 Then
                _AccountCode = DebitAccountName
                _CreditAmount = DiscountRupees
                _DebitAmount = 0
                _AccountType = AccountTypes.Creditor
                g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
                g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, _AccountType, g_SelectedCompanyCode, _CreditAmount, _DebitAmount, conn)
                g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)

                InsertJournalEntry(JournalEntryID, _Date, _Source, _SourceID, _AccountCode, _AccountNo, _AccountID, _RateLoose, _ReferenceNo, _Qty, _Bonus, _RateBonus, _AccountDetail, _CreditAmount, _DebitAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, "")

                'Save Details of Vouchers to display
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(_AccountCode, GetAccountNameForCode(_AccountCode, conn), _AccountDetail, _CreditAmount, _DebitAmount))


                _AccountCode = CreditAccountName1
                _CreditAmount = 0
                _DebitAmount = DiscountRupees
                _AccountType = AccountTypes.Creditor
                g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
                g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, _AccountType, g_SelectedCompanyCode, _CreditAmount, _DebitAmount, conn)
                g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)

                InsertJournalEntry(JournalEntryID, _Date, _Source, _SourceID, _AccountCode, _AccountNo, _AccountID, _RateLoose, _ReferenceNo, _Qty, _Bonus, _RateBonus, _AccountDetail, _CreditAmount, _DebitAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, "")

                'Save Details of Vouchers to display
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(_AccountCode, GetAccountNameForCode(_AccountCode, conn), _AccountDetail, _CreditAmount, _DebitAmount))
            End If

            ' A second pass over the grid posts one credit per product row for its row value, so
            ' these lines run after the supplier, freight and discount lines within the same
            ' journal ID.
            For j As Integer = 0 To dgvPurchase.Rows.Count - 1

                Dim dr As DataGridViewRow = dgvPurchase.Rows(j)

                Dim sep As Char() = {"x"c, "X"c}

                Dim TrueQty As Integer = CInt(dr.Cells(GridColumns.PackQuantity).Value.ToString.Split(sep)(0)) * CInt(dr.Cells(GridColumns.PackQuantity).Value.ToString.Split(sep)(1))


                ' When item attributes are enabled and the category is not "Item Level
                ' Attributes", the account code is taken from grid cell 16, the same cell read as
                ' Color above. Otherwise it is the product's inventory account. IIf evaluates both
                ' branches, so the inventory account lookup always runs.
                _AccountCode = IIf(Utility.GlobalOptions.bItemAttributes And g_AttributesCategory <> "Item Level Attributes", dr.Cells(GridColumns.InventoryAccountCode).Value, GetProductInventoryAccount(dr.Cells(GridColumns.ProductCode).Value, True, conn))
                Dim Attributes As String = If(dr.Cells(GridColumns.Attributes).Value Is System.DBNull.Value Or dr.Cells(GridColumns.Attributes).Value Is Nothing, "", dr.Cells(GridColumns.Attributes).Value)

                ' The product code is assigned to a Long, so a non-numeric code throws and rolls
                ' back the bill.
                _AccountID = dr.Cells(GridColumns.ProductCode).Value
                ' _RateLoose carries the row's quantity in loose units, computed as in the first
                ' pass. For example, 2 packs of "12x10" give 240.
                _RateLoose = IIf(dr.Cells(GridColumns.Type).Value.ToString.ToUpper = "PACK", CDbl(dr.Cells(GridColumns.Quantity).Value) * TrueQty, CDbl(dr.Cells(GridColumns.Quantity).Value))
                _CreditAmount = dr.Cells(GridColumns.LineTotal).Value
                _DebitAmount = 0
                _AccountType = AccountTypes.Debitor
                g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
                g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, _AccountType, g_SelectedCompanyCode, _CreditAmount, _DebitAmount, conn)
                g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)

                InsertJournalEntry(JournalEntryID, _Date, _Source, _SourceID, _AccountCode, _AccountNo, _AccountID, _RateLoose, _ReferenceNo, _Qty, _Bonus, _RateBonus, _AccountDetail, _CreditAmount, _DebitAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, Attributes)

                'Save Details of Vouchers to display
                g_AccountsListForVoucher.Add(New Utility.AccountInfoForVoucher(_AccountCode, GetAccountNameForCode(_AccountCode, conn), _AccountDetail, _CreditAmount, _DebitAmount))
            Next
            ' The commit happens only after every row and every ledger line succeeded. The toast
            ' is shown only after it.
            conn.CommitTransaction()

            ShowMessageToast(Me, "Purchase Bill Saved.", ToastPosition.ScreenCenter, ToastIcon.Information)


        Catch ex As Exception
            ' The rollback undoes the header, rows, stock changes and journal lines written so
            ' far.
            conn.RollbackTransaction()
            ' The error is classified by its message text. A duplicate key takes a fresh number
            ' into txtPONo and reruns the whole save, which opens its own connection. This call's
            ' Finally still closes the connection it opened.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Then
                Me.txtPONo.Text = GetNewPOID().ToString

                SaveBill()
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' Runs after commit or rollback, and also after a retry returns.
            conn.Close()
        End Try

        ' True is returned on every path, including after a rollback or a message box, so this
        ' value does not distinguish success from failure.
        Return True

    End Function
#End Region
End Class
