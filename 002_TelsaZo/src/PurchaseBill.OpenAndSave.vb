Imports System.Data.SqlServerCe
Partial Public Class PurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads a saved bill in two reads. The first gets detail lines in RowID order, with product
    ''' names and any attribute record for the same row, product and bill. The second gets the bill
    ''' header with the supplier name. CLng must be able to convert POID, or the Catch shows the
    ''' error.
    ''' </summary>
    Private Sub PopulateGrid(ByVal POID As String)
        Dim dbCon As New DBConn
        Try
            dbCon.Open()
            ' StockOnHand is not read from the database. It is a constant 0 so that the grid's
            ' stock column still receives a value in its position.
            Query = "  Select Barcode, D.ProductCode, [Name], PackQuantity, Type, Quantity, " & _
                    "D.Bonus, 0 As StockOnHand, FixedDiscount, ExtraDiscount, TradePrice, RetailPrice, " & _
                    "Amount AS [LineTotal], BatchNo, ExpiryDate, Att.Attributes "
            Query += " From PurchaseBillDetail D Inner Join ProductsManager P ON P.Code=D.ProductCode " & _
                    "Left Join (Select * From ItemAttributesStockDetail Where Source='" + GetSourceName(Sources.Purchase_Bill) + "') Att on " & _
                    "Att.RowID=D.RowID And Att.ProductCode=D.ProductCode And D.POID=SourceID "
            Query &= " Where POID = " & CLng(POID)
            Query &= " Order By D.RowID"
            Dim dt As DataTable = dbCon.ExecuteDataTable(Query)
            Dim ExpiryDate As String
            For Each row As DataRow In dt.Rows
                ExpiryDate = String.Empty
                ' A null expiry leaves the cell blank. A date is shown as day, abbreviated month
                ' name and four-digit year.
                If Not row.Item("ExpiryDate") Is DBNull.Value Then
                    Dim dt1 As DateTime = CType(row.Item("ExpiryDate"), Date)
                    ExpiryDate = dt1.ToString("dd-MMM-yyyy")
                Else
                    ExpiryDate = String.Empty
                End If
                ' Arguments follow the grid's column order, so trade and retail prices go before
                ' the two discounts even though the query lists them the other way round. Money
                ' goes in as N2 text, so 1234.5 becomes "1,234.50" under a culture with comma
                ' grouping.
                dgvPurchase.Rows.Add(row.Item("Barcode"), row.Item("ProductCode"), row.Item("Name"), row.Item("PackQuantity"), _
                                     row.Item("Type"), row.Item("Quantity"), row.Item("Bonus"), row.Item("StockOnHand"), _
                                     CType(row.Item("TradePrice"), Double).ToString("N2"), CType(row.Item("RetailPrice"), Double).ToString("N2"), CType(row.Item("FixedDiscount"), Double).ToString("N2"), CType(row.Item("ExtraDiscount"), Double).ToString("N2"), _
                                     CType(row.Item("LineTotal"), Double).ToString("N2"), row.Item("BatchNo"), ExpiryDate, _
                                    row.Item("Attributes"))
            Next
            ' Every matching header row overwrites the controls. With several rows the last one
            ' wins, and with none the totals keep their previous text.
            Query = "  Select PO.*, S.Name From (Select * From PurchaseBill) PO Inner Join Suppliers S ON S.Code=PO.SupplierCode Where POID=" & CLng(POID).ToString
            dt = dbCon.ExecuteDataTable(Query)
            For Each row As DataRow In dt.Rows
                txtSubTotal.Text = CType(row.Item("SubTotal"), Double).ToString("N2")
                txtFreight.Text = CType(row.Item("Freight"), Double).ToString("N2")
                ' The percentage box is always reset to zero, and the stored Discount is loaded
                ' only as an amount.
                txtDiscountPercentage.Text = "0.00"
                txtDiscountRs.Text = CType(row.Item("Discount"), Double).ToString("N2")
                txtPaidToday.Text = CType(row.Item("AppliedAmount"), Double).ToString("N2")
                txtTotalAmount.Text = CType(row.Item("TotalAmount"), Double).ToString("N2")
                ' A saved bill keeps its own number, so the loaded bill shows the POID it was read
                ' with.
                txtPONo.Text = POID.ToString
                lkpSuppliers.EditValue = row.Item("SupplierCode")
                txtSupplierInvNo.Text = row.Item("SupplierInvoiceNo")
                dtpDate.Value = row.Item("PurchaseDate")
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, g_ApplicationTitle)
        Finally
            dbCon.Close()
            ' Runs after success or failure, so the pointer always returns to normal.
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Makes the same two reads as PopulateGrid, but from the purchase order tables, so an order
    ''' can seed a new bill. The attribute join still filters on the purchase bill source name.
    ''' </summary>
    Private Sub PopulateGridFromPurchaseOrder(ByVal POID As String)
        Dim dbCon As New DBConn
        Try
            dbCon.Open()
            Query = "  Select Barcode, D.ProductCode, [Name], PackQuantity, Type, Quantity, " & _
                    "D.Bonus, 0 As StockOnHand, FixedDiscount, ExtraDiscount, TradePrice, RetailPrice, " & _
                    "Amount AS [LineTotal], BatchNo, ExpiryDate, Att.Attributes "
            Query += " From PurchasesOrderDetail D Inner Join ProductsManager P ON P.Code=D.ProductCode " & _
                    "Left Join (Select * From ItemAttributesStockDetail Where Source='" + GetSourceName(Sources.Purchase_Bill) + "') Att on " & _
                    "Att.RowID=D.RowID And Att.ProductCode=D.ProductCode And D.POID=SourceID "
            Query &= " Where POID = " & CLng(POID)
            Query &= " Order By D.RowID"
            Dim dt As DataTable = dbCon.ExecuteDataTable(Query)
            Dim ExpiryDate As String
            For Each row As DataRow In dt.Rows
                ExpiryDate = String.Empty
                If Not row.Item("ExpiryDate") Is DBNull.Value Then
                    Dim dt1 As DateTime = CType(row.Item("ExpiryDate"), Date)
                    ExpiryDate = dt1.ToString("dd-MMM-yyyy")
                Else
                    ExpiryDate = String.Empty
                End If
                dgvPurchase.Rows.Add(row.Item("Barcode"), row.Item("ProductCode"), row.Item("Name"), row.Item("PackQuantity"), _
                                     row.Item("Type"), row.Item("Quantity"), row.Item("Bonus"), row.Item("StockOnHand"), _
                                     CType(row.Item("TradePrice"), Double).ToString("N2"), CType(row.Item("RetailPrice"), Double).ToString("N2"), CType(row.Item("FixedDiscount"), Double).ToString("N2"), CType(row.Item("ExtraDiscount"), Double).ToString("N2"), _
                                     CType(row.Item("LineTotal"), Double).ToString("N2"), row.Item("BatchNo"), ExpiryDate, _
                                    row.Item("Attributes"))
            Next
            Query = "  Select PO.*, S.Name From (Select * From PurchasesOrder) PO Inner Join Suppliers S ON S.Code=PO.SupplierCode Where POID=" & CLng(POID).ToString
            dt = dbCon.ExecuteDataTable(Query)
            For Each row As DataRow In dt.Rows
                txtSubTotal.Text = CType(row.Item("SubTotal"), Double).ToString("N2")
                txtFreight.Text = CType(row.Item("Freight"), Double).ToString("N2")
                txtDiscountPercentage.Text = "0.00"
                txtDiscountRs.Text = CType(row.Item("Discount"), Double).ToString("N2")
                txtPaidToday.Text = CType(row.Item("AppliedAmount"), Double).ToString("N2")
                txtTotalAmount.Text = CType(row.Item("TotalAmount"), Double).ToString("N2")
                ' Unlike PopulateGrid, the number shown is the next free bill number from
                ' GetNewPOID, not the order's POID.
                txtPONo.Text = GetNewPOID().ToString
                lkpSuppliers.EditValue = row.Item("SupplierCode")
                txtSupplierInvNo.Text = row.Item("SupplierInvoiceNo")
                dtpDate.Value = row.Item("PurchaseDate")
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, g_ApplicationTitle)
        Finally
            dbCon.Close()
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the highest bill number, or 1 when PurchaseBill is empty because MAX
    ''' returns NULL. For example, bills up to 41 give 42. If the query fails, the message is shown
    ''' and 0 is returned, because POID keeps its default.
    ''' </summary>
    Function GetNewPOID() As Long
        Dim dbCon As New DBConn
        Dim POID As Long
        Try
            dbCon.Open()
            POID = dbCon.ExecuteScalar("Select case when Max(POID) is null then 1 else Max(POID)+1 end From PurchaseBill")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbCon.Close()
        End Try
        Return POID
    End Function
    ''' <summary>
    ''' Splits pack text such as "12x6" or "12X6" at either case of x and multiplies the first two
    ''' parts: 12 * 6 = 72. Extra parts are ignored, so "2x3x4" gives 6. Text with no separator, or
    ''' a part that is not an integer, throws.
    ''' </summary>
    Function GetNoOfItemsAgainstPackQuantity(ByVal PackQuantity As String) As Integer
        Dim strSep() As Char = {"x"c, "X"c}
        Dim NoOfItems As Integer = CType(PackQuantity.Split(strSep)(0), Integer) * CType(PackQuantity.Split(strSep)(1), Integer)
        Return NoOfItems
    End Function
    ''' <summary>
    ''' Runs in order: header checks, grid checks, save, then the payment screen, then reset. Each
    ''' check stops the sequence when it returns False, so nothing is saved unless both checks pass.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If VerifySave() = False Then
            Exit Sub
        End If
        If ValidateGrid() = False Then
            Exit Sub
        End If
        SaveBill()
        ' VB's And evaluates both sides. The payment screen opens only when a supplier is set and
        ' the paid text is a number above zero.
        If Not lkpSuppliers.EditValue Is Nothing And IsNumericGreaterThanZero(txtPaidToday.Text) Then
            ShowPaymentForm()
        End If
        If Not lkpSuppliers.EditValue Is Nothing Then
            ResetControls()
        End If
    End Sub
    ''' <summary>
    ''' Opens the payment screen modally, so the reset in btnSave_Click waits until it closes. The
    ''' paid amount is converted from text that VerifySave has already accepted as numeric or set to
    ''' "0.00".
    ''' </summary>
    Sub ShowPaymentForm()
        Dim objPayment As New Payments
        objPayment.SupplierCode = SupplierCode
        objPayment.PaidAmount = CType(txtPaidToday.Text, Double)
        objPayment.StartPosition = FormStartPosition.CenterParent
        objPayment.bFromPurchaseBill = True
        objPayment.ShowDialog()
    End Sub
    ''' <summary>
    ''' Checks supplier, grid rows, paid amount, freight and then paid against total, stopping at
    ''' the first failure and focusing the control at fault. Blank paid or freight boxes are written
    ''' back as "0.00" so that later Double conversions get a number.
    ''' </summary>
    Function VerifySave() As Boolean
        If lkpSuppliers.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please select some supplier.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            lkpSuppliers.Focus()
            Return False
        End If
        ' With zero rows the save stops before any amount field is checked or defaulted.
        If dgvPurchase.Rows.Count = 0 Then
            ShowMessageToast(Me, "Please add some Product Rows", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Return False
        Else
            If txtPaidToday.Text.Trim = String.Empty Then
                txtPaidToday.Text = "0.00"
            ElseIf Not IsNumeric(txtPaidToday.Text.Trim) Then
                ShowMessageToast(Me, "please enter Paid amount in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                txtPaidToday.Focus()
                Return False
            End If


            If txtFreight.Text.Trim = String.Empty Then
                txtFreight.Text = "0.00"
            ElseIf Not IsNumeric(txtFreight.Text.Trim) Then
                ShowMessageToast(Me, "please enter Freight in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                txtFreight.Focus()
                Return False
            End If

            ' Compares the amounts as Doubles. For example, paid 500 against a total of 450 is
            ' refused, while paid equal to the total passes.
            If CType(txtPaidToday.Text, Double) > CType(txtTotalAmount.Text, Double) Then
                ShowMessageToast(Me, "Paid Amount can not be greater than Actual Amount", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                txtPaidToday.Focus()
                Return False
            Else
                Return True
            End If
        End If
    End Function
End Class
