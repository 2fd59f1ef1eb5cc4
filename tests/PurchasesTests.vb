' Tests the purchase order and purchase bill screens opened from MDIMain, checking the saved rows,
' stock, ledgers, supplier balances, the journal, the voucher and the labels printed for a bill.
' AddSupplierAndProduct seeds the supplier and product that every test uses, and EnterBill opens a
' bill holding one line of that product. Toast clears the hints already showing, runs a job and
' reads the hint it left, while Row flattens the first row of a query into "|"-joined text so a
' whole row can be compared in one assertion. Expected balances and stock are derived from the
' seeded opening balance of 100 and stock of 10 worth 500.
Imports System.IO
Imports TelsaZo

''' <summary>Purchase orders and bills: saving, converting, paying, the voucher and the labels of a bill.</summary>
Public Class PurchasesTests

    ''' <summary>Supplier 1 (owed 100, payable on General Suppliers) and product 1 (10 in stock worth 500).</summary>
    Private Shared Sub AddSupplierAndProduct()
        ' The opening balance of 100 is why a bill of 320 leaves the supplier at 420 and one of
        ' 310 leaves it at 410.
        Program.Execute("Insert Into Suppliers (Code, Name, TermsCode, PayableAccountCode, IsActive, Balance) Values (1, 'Acme Traders', 1, '200-001-001-001', 1, 100)")
        ' Ten in stock worth 500 makes 50 each; the barcode begins with 0.
        Program.Execute("Insert Into ProductsManager (Code, Name, Company, Category, PackQuantity, CurrentStockLoose, CurrentValue, LastPurchasePriceLoose, LastPurchasePricePack, LastSalePriceLoose, LastSalePricePack, IsActive, Expires, Barcode, Unit, CompanyCode, Bonus, IsService) " &
                        "Values (1, 'Blue Pen', 'Others', 'General', '1X1', 10, 500, 50, 50, 70, 70, 1, 0, '012345678905', 'Pcs', 1, 0, 0)")
    End Sub

    ''' <summary>The text of the toast that Job shows (Nothing when none); toasts shown before are put away first.</summary>
    Private Shared Function Toast(ByVal Job As Action) As String
        ' Hints is a lambda, so each call rereads OpenForms and sees the hints Job opened.
        Dim Hints = Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "HintForm").ToList()
        ' Earlier hints are disposed so a stale toast is not returned; if Job shows none, the
        ' result is Nothing.
        Hints().ForEach(Sub(f) f.Dispose())
        Job()
        ' The toast text is read from the hint's first direct child control.
        Return Hints().Select(Function(f) f.Controls(0).Text).LastOrDefault()
    End Function

    ''' <summary>The first row of a query, its values joined by "|".</summary>
    Private Shared Function Row(ByVal Sql As String) As String
        ' Rows(0) throws when the query returns nothing; for example a row of 1, 1, INV-7, 220, 0
        ' becomes "1|1|INV-7|220|0".
        Return String.Join("|", Program.Query(Sql).Rows(0).ItemArray)
    End Function

    ''' <summary>Opens a new bill from the menu with supplier 1 and one line of product 1, picked from the product lookup.</summary>
    Private Shared Function EnterBill(ByVal App As Program, ByVal Quantity As String, ByVal Price As String) As PurchaseBill
        Dim Bill = App.Open(Of PurchaseBill)(App.Main.mnuPurchaseBill)
        Bill.lkpSuppliers.EditValue = 1L
        Bill.SearchLookUpEditProducts.EditValue = 1L
        Bill.txtQuantity.Text = Quantity
        Bill.txtPurchasePrice.Text = Price
        ' Every bill line carries a sale price of 80, which later becomes the product's
        ' LastSalePriceLoose and the price printed on its labels.
        Bill.txtSalePrice.Text = "80"
        Bill.btnAdd.PerformClick()
        Return Bill
    End Function

    <Fact>
    Public Sub PurchaseOrderIsSaved()
        Using App As New Program
            AddSupplierAndProduct()
            Dim Order = App.Open(Of PurchaseOrder)(App.Main.mnuPurchaseOrder)
            Order.lkpSuppliers.EditValue = 1L
            Order.txtSupplierInvNo.Text = "INV-7"
            Order.SearchLookUpEditProducts.EditValue = 1L
            Order.txtQuantity.Text = "4"
            Order.txtPurchasePrice.Text = "55"
            Order.btnAdd.PerformClick()
            ' Four at 55 make 220.
            Assert.Equal("220", Order.txtTotalAmount.Text)
            Assert.Empty(Answering(AddressOf Order.btnSave.PerformClick))

            Assert.Equal("1|1|INV-7|220|0", Row("Select POID, SupplierCode, SupplierInvoiceNo, TotalAmount, Converted From PurchasesOrder"))
            Assert.Equal("1|1|1|4|55|220", Row("Select Count(*), RowID, ProductCode, Quantity, TradePrice, Amount From PurchasesOrderDetail"))
            ' After order 1 is saved, the screen offers number 2.
            Assert.Equal("2", Order.txtPONo.Text)
            ' Saving an order leaves stock untouched.
            Assert.Equal(10.0, Program.Scalar("Select CurrentStockLoose From ProductsManager"))
        End Using
    End Sub

    <Fact>
    Public Sub SavedPurchaseOrderIsConvertedToABill()
        Using App As New Program
            AddSupplierAndProduct()
            ' Order 3 and its line are inserted by column position: 2 units at 60, totalling 120.
            Program.Execute("Insert Into PurchasesOrder Values (3, '2024-05-01', 1, 'INV-9', 120, 0, 0, 120, 0, 1, 'clerk', 0)")
            Program.Execute("Insert Into PurchasesOrderDetail Values (3, 1, 1, 2, 80, 60, 0, 0, 120, 'Loose', '', Null, 1, 0)")
            ' The view menu asks for an order number in a dialog with one text box; the answer is
            ' 3.
            Answering(AddressOf App.Main.mnuViewPurchaseOrder.PerformClick, OnDialog:=
                Sub(Ask)
                    Ask.Controls.OfType(Of TextBox)().Single().Text = "3"
                    Ask.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                End Sub)
            Dim Order = App.Main.MdiChildren.OfType(Of PurchaseOrder)().Single()
            Order.btnConvertToPurchase.PerformClick()
            ' DoEvents lets the bill that the conversion opens appear among the MDI children.
            Application.DoEvents()
            Dim Bill = App.Main.MdiChildren.OfType(Of PurchaseBill)().Single()
            Assert.Equal(1, Bill.dgvPurchase.Rows.Count)
            Assert.Equal("1", Bill.lkpSuppliers.EditValue.ToString)
            Assert.Empty(Answering(AddressOf Bill.Button2.PerformClick))
            ' Saving the converted bill marks order 3 as converted.
            Assert.Equal(1L, Program.Scalar("Select Converted From PurchasesOrder Where POID=3"))
            Assert.Equal("INV-9|120", Row("Select SupplierInvoiceNo, TotalAmount From PurchaseBill Where POID=1"))
            ' The bill adds the order's 2 units to the 10 in stock.
            Assert.Equal(12.0, Program.Scalar("Select CurrentStockLoose From ProductsManager"))
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseBillSavesStockLedgersAndJournal()
        Using App As New Program
            AddSupplierAndProduct()
            ' The same product added again only raises the line's quantity; the grid recomputes its total.
            Dim Bill = EnterBill(App, "3", "62")
            Bill.SearchLookUpEditProducts.EditValue = 1L
            Bill.txtQuantity.Text = "2"
            Bill.btnAdd.PerformClick()
            Bill.txtFreight.Text = "10"
            ' Three plus two give 5 units at 62, a line total of 310.
            Assert.Equal("1|5|310", String.Join("|", Bill.dgvPurchase.Rows.Count, Bill.dgvPurchase.Rows(0).Cells("Quantity").Value, Bill.dgvPurchase.Rows(0).Cells("LineTotal").Value))
            ' Freight of 10 brings the bill to 320.
            Assert.Equal("320", Bill.txtTotalAmount.Text)
            Assert.Empty(Answering(AddressOf Bill.Button2.PerformClick))

            ' 10 at 50 and 5 at 62: 15 in stock worth 810, so one costs 54 on average.
            Assert.Equal("15|810|62|80", Row("Select CurrentStockLoose, CurrentValue, LastPurchasePriceLoose, LastSalePriceLoose From ProductsManager"))
            Assert.Equal(54.0, GetAverageCostForLoose(1))
            Assert.Equal("10|15|500|810", Row("Select OpeningStock, ClosingStock, OpeningValue, ClosingValue From InventoryLedger"))
            Assert.Equal("5|310", Row("Select Stock, Value From StockByLocation Where LocationCode=1"))
            ' The supplier's 100 plus the bill's 320 give 420.
            Assert.Equal(420.0, Program.Scalar("Select Balance From Suppliers Where Code=1"))

            ' Inventory and freight are debited, the supplier credited with the bill's total.
            Dim Lines = Program.Query("Select AccountCode, Sum(Debit) - Sum(Credit) As Net From Journal Group By AccountCode Order By AccountCode").Rows.Cast(Of DataRow).Select(Function(r) r("AccountCode") & "=" & r("Net")).ToArray()
            ' Nets per account: inventory is debited 310, freight 10, and the supplier's payable
            ' is credited 320.
            Assert.Equal({"100-001-002-001=310", "200-001-001-001=-320", "500-001-002-001=10"}, Lines)
            ' The supplier account's closing balance comes out as a positive 320 even though its
            ' journal net is a credit.
            Assert.Equal({310.0, 320.0, 10.0}, {GetAccountClosingBalance("100-001-002-001", "1"), GetAccountClosingBalance("200-001-001-001", "1"), GetAccountClosingBalance("500-001-002-001", "1")})
        End Using
    End Sub

    <Fact>
    Public Sub PaymentOfABillLowersTheSupplierBalance()
        Using App As New Program
            AddSupplierAndProduct()
            Dim Bill = EnterBill(App, "5", "62")
            ' Paying 200 today makes saving the bill open the payment dialog.
            Bill.txtPaidToday.Text = "200"
            ' The payment dialog comes up for the bill's supplier and amount; an empty amount is refused.
            Dim Seen As New List(Of String)
            Assert.Empty(Answering(AddressOf Bill.Button2.PerformClick, OnDialog:=
                Sub(Dialog)
                    Dim Payment = DirectCast(Dialog, Payments)
                    ' The dialog opens with supplier 1, amount 200.00 and balance 410.00, which is
                    ' 100 owed plus the bill's 310.
                    Seen.AddRange({Payment.lkpSuppliers.EditValue.ToString, Payment.txtAmount.Text, Payment.txtBalance.Text})
                    ' An empty amount is refused with a toast, and the dialog stays open, so
                    ' Visible reads True.
                    Payment.txtAmount.Text = ""
                    Seen.AddRange({Toast(AddressOf Payment.btnSave.PerformClick), Payment.Visible.ToString})
                    Payment.txtAmount.Text = "200"
                    Payment.btnSave.PerformClick()
                End Sub))
            Assert.Equal({"1", "200.00", "410.00", "Please enter amount", "True"}, Seen)

            ' The balance of 410 less the 200 paid leaves 210.
            Assert.Equal(210.0, Program.Scalar("Select Balance From Suppliers Where Code=1"))
            Dim Paid = Program.Query("Select AccountCode, Debit, Credit From Journal Where Source='Supplier Payment' Order By LineNo").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & "/" & r(2)).ToArray()
            ' The payment debits the payable account and credits account 100-001-001-001 with 200.
            Assert.Equal({"200-001-001-001:200/0", "100-001-001-001:0/200"}, Paid)
            Assert.Equal(-200.0, GetAccountClosingBalance("100-001-001-001", "1"))
            ' In the journal, the payable account holds the bill's 310 less the 200 paid, which is
            ' 110; the seeded 100 appears only in the Suppliers table.
            Assert.Equal(110.0, GetAccountClosingBalance("200-001-001-001", "1"))
        End Using
    End Sub

    <Fact>
    Public Sub ShowVoucherSavesTheBillAndShowsItsLines()
        Using App As New Program
            AddSupplierAndProduct()
            ' Accounting is turned on and the options reloaded before the bills open.
            Program.Execute("Update Options Set Value='1' Where Name='EnableAccounting'")
            Utility.GlobalOptions.LoadOptions()
            ' On an empty bill the button stops at Save's checks; no voucher opens and nothing is saved.
            Dim Empty = App.Open(Of PurchaseBill)(App.Main.mnuPurchaseBill)
            ' The dialog handler closes anything that opens, so a wrongly opened voucher cannot
            ' block the test.
            Assert.Equal("Please select some supplier.", Toast(Sub() Answering(AddressOf Empty.btnShowVoucher.PerformClick, OnDialog:=Sub(Dialog) Dialog.Close())))
            Assert.Equal(0L, Program.Scalar("Select Count(*) From PurchaseBill"))
            ' The freight box is left empty, as Save turns it into 0.00.
            Dim Bill = EnterBill(App, "3", "40")
            Dim Shown As DataTable = Nothing, Totals As String() = Nothing
            Assert.True(Bill.btnShowVoucher.Visible)
            Assert.Empty(Answering(AddressOf Bill.btnShowVoucher.PerformClick, OnDialog:=
                Sub(Dialog)
                    Dim Voucher = DirectCast(Dialog, JournalVoucher)
                    Shown = DirectCast(Voucher.GridControl1.DataSource, DataTable)
                    Totals = {Voucher.txtTotalDebit.Text, Voucher.txtTotalCredit.Text, Voucher.Text}
                    Voucher.btnClose.PerformClick()
                End Sub))

            ' Debit and credit totals match at 120, and the voucher is number 1.
            Assert.Equal({"120.00", "120.00", "Journal Voucher # 1"}, Totals)
            Assert.Equal({"200-001-001-001|General Suppliers|0|120", "100-001-002-001|General Inventory|120|0"},
                         Shown.Rows.Cast(Of DataRow).Select(Function(r) r("Account Code") & "|" & r("Account Name") & "|" & r("Debit") & "|" & r("Credit")).ToArray())
            ' Exactly two journal lines are saved under JournalID 1.
            Assert.Equal(2L, Program.Scalar("Select Count(*) From Journal Where JournalID=1"))
        End Using
    End Sub

    <Fact>
    Public Sub LabelsOfABillArePrintedOnThermalAndThreeAcrossPrinters()
        Using App As New Program
            AddSupplierAndProduct()
            Dim Bill = EnterBill(App, "7", "62")
            ' Labels start at position 1.
            Bill.txtStartingPosition.Text = "1"
            Dim Printer As String = Path.Combine(Path.GetTempPath(), "printer")
            Directory.CreateDirectory(Printer)

            For Each Kind In {"StickerThermal", "ThreeStickers"}
                ' Each label kind is stored and reloaded before its print.
                Program.Execute("Update Options Set Value='" & Kind & "' Where Name='StickerSize'")
                Utility.GlobalOptions.LoadOptions()
                Dim Before = Directory.GetFiles(Printer)
                Assert.Empty(Answering(AddressOf Bill.btnPrintBarcodes.PerformClick))
                Dim Printed = Directory.GetFiles(Printer).Except(Before)

                ' 7 labels go out as 3 copies of the product's name, price and bar code (found by their
                ' picture, as other programs may print into the same folder).
                Dim Expected As DevExpress.XtraReports.UI.XtraReport = If(Kind = "ThreeStickers", New BarcodeXtraReport_Stickers With {.Label = "Blue Pen", .Price = "80", .BarcodeData = "012345678905"}, New BarcodeXtraReport With {.Label = "Blue Pen", .Price = "80", .BarcodeData = "012345678905"})
                ' The expected report is built and rendered with the same name, price and barcode,
                ' and printed files are matched by comparing their bytes with its first page as
                ' PNG.
                Expected.CreateDocument()
                Dim Picture As New MemoryStream
                Expected.PrintingSystem.Pages(0).Render(3).Save(Picture, Drawing.Imaging.ImageFormat.Png)
                Dim Labels = Printed.Where(Function(f) File.ReadAllBytes(f).SequenceEqual(Picture.ToArray())).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f).ToList()
                ' The job name is everything before the last "_c" in the first matching file name.
                Dim Job As String = Labels.First().Substring(0, Labels.First().LastIndexOf("_c"))
                Assert.StartsWith(Expected.GetType().Name & "_2", Job)
                Assert.Equal({Job & "_c1_p1.png", Job & "_c2_p1.png", Job & "_c3_p1.png"}, Labels)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EmptyRequiredFieldsAreRefusedWithTheirMessages()
        Using App As New Program
            AddSupplierAndProduct()
            Dim Bill = App.Open(Of PurchaseBill)(App.Main.mnuPurchaseBill)
            Bill.txtQuantity.Text = "2"
            ' Adding a line without a product is refused and leaves the grid empty.
            Assert.Equal("Please enter Product Code", Toast(AddressOf Bill.btnAdd.PerformClick))
            Assert.Equal(0, Bill.dgvPurchase.Rows.Count)
            Assert.Equal("Please select some supplier.", Toast(AddressOf Bill.Button2.PerformClick))
            Bill.lkpSuppliers.EditValue = 1L
            Assert.Equal("Please add some Product Rows", Toast(AddressOf Bill.Button2.PerformClick))

            Dim Order = App.Open(Of PurchaseOrder)(App.Main.mnuPurchaseOrder)
            Order.SearchLookUpEditProducts.EditValue = 1L
            Order.btnAdd.PerformClick()
            Assert.Equal("Please select some supplier.", Toast(AddressOf Order.btnSave.PerformClick))

            ' The three counts add up to zero, so no bill, order or journal line was saved.
            Assert.Equal(0L, Program.Scalar("Select Count(*) From PurchaseBill") + Program.Scalar("Select Count(*) From PurchasesOrder") + Program.Scalar("Select Count(*) From Journal"))
            ' The supplier's balance remains at its seeded 100.
            Assert.Equal(100.0, Program.Scalar("Select Balance From Suppliers"))
        End Using
    End Sub

End Class
