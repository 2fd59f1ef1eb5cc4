Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Partial Public Class PurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Members follow the grid's column order, so each value's position is its column index; for
    ''' example, Quantity is 5, which is the column Ctrl+Q edits and the sixth value passed to
    ''' Rows.Add.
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

    Public Sub PrintReport_Price(ByVal ProductName As String, ByVal Price As Double, ByVal Barcode As String, ByVal copies As Short)
        Dim report As New BarcodeXtraReport_Price
        ' The copy count is handed over through the shared g_PrintCopies rather than to the
        ' report, so it must be set before printing starts and the StartPrint handler runs.
        g_PrintCopies = copies
        report.Label = ProductName
        report.Price = CStr(Price)
        report.BarcodeData = Barcode
        AddHandler report.PrintingSystem.StartPrint, AddressOf XtraReport1_PrintingSystem_StartPrint
        report.ShowPrintStatusDialog = False
        report.ShowPrintMarginsWarning = False
        ' The pages are built before Print sends them to the printer, and no status dialog or
        ' margins warning interrupts the user.
        report.CreateDocument()
        report.Print()
        RemoveHandler report.PrintingSystem.StartPrint, AddressOf XtraReport1_PrintingSystem_StartPrint
        report.Dispose()
    End Sub

    Private Sub PurchaseBill_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+B works only for the GeneralRetail business type; otherwise no branch matches, and
        ' the key does nothing.
        If (e.Control AndAlso e.KeyCode = Keys.B) And BusinessType = BusinessTypes.GeneralRetail Then
            SetFocusWithTextSelected(txtBarcode)
        ElseIf e.Control AndAlso e.KeyCode = Keys.S Then
            ' Focusing the button first makes the current control lose focus, so its leave and
            ' validation events run before the click handler.
            Button2.Focus()
            Button2.PerformClick()
        ElseIf e.Control AndAlso e.KeyCode = Keys.R Then
            btnReset.Focus()
            btnReset.PerformClick()
        ElseIf e.Control AndAlso e.KeyCode = Keys.D Then
            btnAdd.Focus()
            btnAdd.PerformClick()
        ElseIf e.Control AndAlso e.KeyCode = Keys.T Then
            SetFocusWithTextSelected(txtQuantity)
        ElseIf e.Control AndAlso e.KeyCode = Keys.Q Then
            ' An empty grid is skipped; otherwise the Quantity cell of the last row is opened for
            ' editing.
            If dgvPurchase.Rows.Count > 0 Then
                dgvPurchase.ClearSelection()
                dgvPurchase.CurrentCell = dgvPurchase.Item(5, dgvPurchase.Rows.Count - 1)
                dgvPurchase.BeginEdit(True)
            End If
        End If
    End Sub
    Public Sub SetFocusWithTextSelected(ByRef txtBox As TextBox)
        ' Selecting all the text makes the next keystrokes replace the old value.
        txtBox.Select(0, txtBox.Text.Length)
        txtBox.Focus()
    End Sub

    Private Sub txtBonus_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub lkpSuppliers_EditValueChanged(sender As Object, e As EventArgs) Handles lkpSuppliers.EditValueChanged
        If lkpSuppliers.EditValue IsNot Nothing Then
            SupplierCode = CInt(lkpSuppliers.EditValue)
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Packing As String = "1X1"
        Dim Type As String = "Loose"
        Dim Profit As Long = 0
        Dim Amount As Double = 0
        Dim BatchNo As String = ""
        Dim Barcode As String = ""
        Dim TotalPurchasePrice As String = ""
        Dim TotalSalePrice As String = ""
        Dim ExpirayDate As String = ""
        ' The three-part name reads the tempBills table from the Retaila database.
        Dim Sql As String = "select * from Retaila.dbo.tempBills"
        Dim DB As New DBConn
        Try
            DB.Open()
            Dim ds As New DataSet
            DB.FillDataSet(ds, "Data", Sql)
            For Each dr As DataRow In ds.Tables("Data").Rows
                ' Rows are appended without clearing the grid, so loading twice duplicates lines;
                ' Bonus, StockOnHand and ExtraDiscount get 0, and the batch, expiry, attribute and
                ' account columns stay empty.
                dgvPurchase.Rows.Add(dr("barcode"), dr("code"), dr("name"), Packing, Type, dr("quantity"), Profit, 0, dr("Purchaseprice"), dr("LastSalePriceLoose"), dr("profit"), 0, dr("LineTotal"), "", "", "", "", "", "")
            Next
        Catch ex As Exception
            ' Rows added before an error stay in the grid.
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
End Class
