' Works the stock screens of MDIMain through their controls and checks the tables they write: sale
' returns, stock issued to and received back from a salesperson, and bills of material that turn
' inputs into outputs at a location. Product seeds an active product with stock, value and one
' purchase-bill line. Rows and Program.Scalar read results back, Toast reads and dismisses the
' message a screen showed, and Press clicks a lookup button by caption. The asserts pin down the
' arithmetic: average cost, stock moved, and journal lines whose debits and credits match.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports TelsaZo

''' <summary>Sale return, issue and receive stock, bill of material (MDIMain's Stock menu jobs).</summary>
Public Class StockTests

    ''' <summary>An active stock product: its stock is worth Value, it sells at Price, and it has been bought once (a purchase bill line).</summary>
    Private Shared Sub Product(ByVal Code As Integer, ByVal Name As String, ByVal Stock As Double, ByVal Value As Double, ByVal Price As Double)
        ' The last purchase price is the average cost Value / Stock; for example, 50 / 10 gives 5
        ' per unit. A product seeded with no stock gets 0 instead. The barcode is "10" followed by
        ' the code, so product 1 has 101.
        Program.Execute("Insert Into ProductsManager (Code, Name, Company, Category, PackQuantity, CurrentStockLoose, CurrentValue, LastPurchasePriceLoose, LastSalePriceLoose, IsActive, Expires, Barcode, Unit, CompanyCode, Bonus, Discount, DiscountRs, IsService) " &
                        "Values (" & Code & ", '" & Name & "', 'Others', 'General', '1x1', " & Stock & ", " & Value & ", " & If(Stock = 0, 0, Value / Stock) & ", " & Price & ", 1, 0, '10" & Code & "', 'Pcs', 1, 0, 0, 0, 0)")
        ' The purchase-bill line, POID 1 with a RowID equal to the code, gives the product one
        ' past purchase.
        Program.Execute("Insert Into PurchaseBillDetail (POID, RowID, ProductCode, Quantity) Values (1, " & Code & ", " & Code & ", " & Stock & ")")
    End Sub

    ''' <summary>The toast the screen is showing (mdlGeneral.ShowMessageToast), or "". It is clicked away once read.</summary>
    Private Shared Function Toast() As String
        ' HintForm is matched by its type name; the last open one is taken as the newest toast.
        Dim Hint = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = "HintForm")
        If Hint Is Nothing Then Return ""
        ' Assigning to the function name sets its result. Closing the hint afterwards keeps the
        ' next call from reading the same toast again.
        Toast = Hint.Controls.OfType(Of Label)().First().Text
        Hint.Close()
    End Function

    Private Shared Sub Press(ByVal Lookup As ButtonEdit, ByVal Caption As String)
        ' Buttons are found by caption, such as Refresh or Add; First throws when none matches.
        Lookup.PerformClick(Lookup.Properties.Buttons.Cast(Of EditorButton)().First(Function(b) b.Caption = Caption))
    End Sub

    Private Shared Function Rows(ByVal Sql As String) As DataRow()
        ' All rows of the query as an array, so tests can use Single and Select on them.
        Return Program.Query(Sql).Rows.Cast(Of DataRow)().ToArray()
    End Function

    <Fact>
    Public Sub SaleReturnPutsStockBackAtAverageCostWithABalancedJournal()
        Using App As New Program
            ' Soap: 10 units worth 50, so 5 each, selling at 8. The customer's receivable is
            ' 100-001-003-001, and returns keep 10%.
            Product(1, "Soap", 10, 50, 8)
            Program.Execute("Insert Into Customers (Code, Name, TermsCode, ReceivableAccountCode, IsActive, Balance) Values (1, 'Ali', 1, '100-001-003-001', 1, 0)")
            Program.Execute("Update Options Set Value='10' Where Name='SaleReturnDeductionPercentage'")
            Dim F = App.Open(Of SaleReturn)(App.Main.mnuSaleReturn)
            ' The first return number, 1, is shown as soon as the screen opens.
            Assert.Equal("1", F.txtSRID.Text)
            F.lkpCustomers.EditValue = 1L
            F.SearchLookUpEditProducts.EditValue = 1L
            ' The return price offered is the product's sale price, 8.
            Assert.Equal("8", F.txtReturnPrice.Text)
            F.txtQuantity.Text = "3"
            F.btnAdd.PerformClick()
            ' 24 less the 10% deduction, rounded to whole units.
            Assert.Equal("22", F.txtTotalAmount.Text)
            ' The save must raise no message box; it confirms with a toast and moves on to number
            ' 2.
            Assert.Empty(Answering(AddressOf F.btnSave.PerformClick))
            Assert.Equal("Sale Returned.", Toast())
            Assert.Equal("2", F.txtSRID.Text)

            ' 3 × 8 gives a subtotal of 24, with 2.4 deducted and 22 to pay; the line costs 3 × 5
            ' = 15 at average cost.
            Dim Header = Rows("Select SubTotal, Discount, TotalAmount, CustomerCode From SaleReturn Where SaleID=1").Single()
            Assert.Equal({24.0, 2.4, 22.0, 1.0}, Header.ItemArray.Select(Function(v) Math.Round(CDbl(v), 2)).ToArray())
            Dim Line = Rows("Select ProductCode, Quantity, Amount, CostAmount From SaleReturnDetail Where SaleID=1").Single()
            Assert.Equal({1.0, 3.0, 24.0, 15.0}, Line.ItemArray.Select(Function(v) CDbl(v)).ToArray())
            ' Stock goes from 10 to 13 and value from 50 to 65, the 15 of cost added back.
            ' Location 1 and the transfer log each record the 3 units.
            Dim Stock = Rows("Select CurrentStockLoose, CurrentValue From ProductsManager Where Code=1").Single()
            Assert.Equal({13.0, 65.0}, Stock.ItemArray.Select(Function(v) CDbl(v)).ToArray())
            Assert.Equal(3.0, CDbl(Program.Scalar("Select Stock From StockByLocation Where LocationCode=1 And ProductCode=1")))
            Assert.Equal(3.0, CDbl(Program.Scalar("Select Quantity From StockTransfers Where LocationCode=1 And ProductCode=1 And Source='Sale Return'")))

            ' Customer credited with what he gets back and the discount account with what is kept; inventory
            ' back at cost against COGS; the sale reversed out of income. Debits equal credits.
            Dim Journal = Rows("Select AccountCode, Debit, Credit From Journal Where Source='Sale Return' And SourceID=1 Order By LineNo").Select(Function(r) r(0) & " " & CDbl(r(1)) & "/" & CDbl(r(2))).ToArray()
            ' Debits of 15 + 24 = 39 match credits of 22 + 2 + 15 = 39; the 2.4 deduction is
            ' posted as 2.
            Assert.Equal({"100-001-003-001 0/22", "400-002-001-001 0/2", "100-001-002-001 15/0", "400-001-001-001 24/0", "500-001-001-001 0/15"}, Journal)
            ' The receivable ends at −22, the customer's credit from this return.
            Assert.Equal(-22.0, CDbl(Program.Scalar("Select ClosingBalance From ChartOfAccounts Where AccountCode='100-001-003-001'")))
        End Using
    End Sub

    <Fact>
    Public Sub ViewSaleReturnShowsTheSavedReturnReadOnly()
        Using App As New Program
            Product(1, "Soap", 10, 50, 8)
            Program.Execute("Insert Into Customers (Code, Name, IsActive) Values (1, 'Ali', 1)")
            ' Positional inserts: return 7 for customer 1, with one line of 3 Soap whose stored
            ' amount is 25.
            Program.Execute("Insert Into SaleReturn Values (7, 24, 0, 24, 24, '2024-05-01', 1, 1, 'clerk')")
            ' The saved total is kept as it is, though the price shown (8.33) times 3 gives 24.99.
            Program.Execute("Insert Into SaleReturnDetail Values (7, 1, 1, 'Loose', 8.333, 3, 0, 25, 15, 9, '', 1, 0)")
            ' View Sale Return first asks for the number in a small form with one TextBox and an
            ' OK button.
            Answering(AddressOf App.Main.mnuViewSaleReturn.PerformClick, OnDialog:=
                Sub(Ask)
                    Ask.Controls.OfType(Of TextBox)().Single().Text = "7"
                    Ask.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                End Sub)
            Dim F = App.Main.MdiChildren.OfType(Of SaleReturn)().Single()
            ' The return opens read-only under its view title with Save disabled. It shows the
            ' stored total to two places and the stored line amount rather than recomputing them.
            Assert.Equal("View Sale Return", F.Text)
            Assert.False(F.btnSave.Enabled)
            Assert.Equal("7", F.txtSRID.Text)
            Assert.Equal(1L, CLng(F.lkpCustomers.EditValue))
            Assert.Equal("24.00", F.txtTotalAmount.Text)
            Assert.Equal(New Date(2024, 5, 1), F.dtpDate.Value.Date)
            Dim Line = F.dgvSR.Rows.Cast(Of DataGridViewRow)().Single()
            Assert.Equal({"Soap", "3", "25"}, {CStr(Line.Cells("ProductName").Value), CStr(Line.Cells("Quantity").Value), CDbl(Line.Cells("LineTotal").Value).ToString})
        End Using
    End Sub

    <Fact>
    Public Sub IssueStockToASalesperson()
        Using App As New Program
            Product(1, "Soap", 10, 50, 8)
            Program.Execute("Insert Into EmployeeManager (EmployeeCode, Name, IsActive) Values (2, 'Bilal', 1)")
            ' Issuing starts at number 1, and stock on hand shows all 10 since nobody holds Soap
            ' yet.
            Dim F = App.Open(Of IssueStock)(App.Main.mnuIssueStock)
            F.SearchLookUpEditSalesMan.EditValue = 2L
            F.SearchLookUpEditProducts.EditValue = 1L
            Assert.Equal("10", F.txtStockOnHand.Text)
            F.txtQuantity.Text = "4"
            F.btnAdd.PerformClick()
            ' A clean save clears the grid, moves to number 2 and gives salesman 2 a holding of 4.
            Assert.Empty(Answering(AddressOf F.btnSave.PerformClick))
            Assert.Equal(0, F.dgvIssueStock.Rows.Count)
            Assert.Equal("2", F.txtIssueStockID.Text)

            Dim Issued = Rows("Select IssueCode, SalesManCode, ProductCode, Quantity From IssueStock").Single()
            Assert.Equal({1.0, 2.0, 1.0, 4.0}, Issued.ItemArray.Take(4).Select(Function(v) CDbl(v)).ToArray())
            Assert.Equal(4.0, CDbl(Program.Scalar("Select Quantity From StockBySaleMan Where SalesManCode=2 And ProductCode=1")))

            ' A second issue of the same product adds to what he holds.
            F.SearchLookUpEditSalesMan.EditValue = 2L
            F.SearchLookUpEditProducts.EditValue = 1L
            ' On hand is now 10 − 4 = 6. The quantity is not typed again, and the holding rising
            ' from 4 to 5 shows this line carried 1.
            Assert.Equal("6", F.txtStockOnHand.Text)
            F.btnAdd.PerformClick()
            F.btnSave.PerformClick()
            Assert.Equal(5.0, CDbl(Program.Scalar("Select Quantity From StockBySaleMan Where SalesManCode=2 And ProductCode=1")))

            ' A second screen opened meanwhile draws the same issue number: its save fails whole and keeps its lines.
            Product(2, "Tea", 10, 50, 8)
            ' G is opened before F's next save.
            Dim G = App.Open(Of IssueStock)(App.Main.mnuIssueStock)
            F.SearchLookUpEditSalesMan.EditValue = 2L
            F.SearchLookUpEditProducts.EditValue = 1L
            F.btnAdd.PerformClick()
            F.btnSave.PerformClick()
            G.SearchLookUpEditSalesMan.EditValue = 2L
            ' Tea goes in first, so finding no Tea rows after the failed save shows that none of
            ' G's lines were written. Exactly one message is raised, and both lines stay on G's
            ' grid.
            For Each Code As Long In {2L, 1L}
                G.SearchLookUpEditProducts.EditValue = Code
                G.btnAdd.PerformClick()
            Next
            Assert.Single(Answering(AddressOf G.btnSave.PerformClick))
            Assert.Equal(2, G.dgvIssueStock.Rows.Count)
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From IssueStock Where ProductCode=2")))
        End Using
    End Sub

    <Fact>
    Public Sub ReceiveStockBackWithTheLookupButtons()
        Using App As New Program
            Product(1, "Soap", 10, 50, 8)
            ' Positional insert: salesman 2 holds 4 Soap.
            Program.Execute("Insert Into StockBySaleMan Values (2, 1, 4)")
            Dim F = App.Open(Of RecieveStock)(App.Main.mnuRecieveStock)

            ' Refresh shows a salesperson added meanwhile; Add opens the screens that add one.
            Program.Execute("Insert Into EmployeeManager (EmployeeCode, Name, IsActive) Values (2, 'Bilal', 1)")
            ' Bilal is added after the screen loaded, so the lookup shows no name for him until
            ' Refresh reloads it.
            Assert.Equal("", F.SearchLookUpEditSalesMan.Properties.GetDisplayTextByKeyValue(2L))
            Press(F.SearchLookUpEditSalesMan, "Refresh")
            Assert.Equal("Bilal", F.SearchLookUpEditSalesMan.Properties.GetDisplayTextByKeyValue(2L))
            Dim Opened As New List(Of String)
            ' Records which form each Add button opened and closes it so the test can go on.
            Dim Note As Action(Of Form) = Sub(D)
                                              Opened.Add(D.GetType().Name)
                                              D.Close()
                                          End Sub
            Answering(Sub() Press(F.SearchLookUpEditSalesMan, "Add"), OnDialog:=Note)
            Answering(Sub() Press(F.SearchLookUpEditProducts, "Add"), OnDialog:=Note)
            Assert.Equal({"EmployeeManager", "ProductsManager"}, Opened)

            F.SearchLookUpEditSalesMan.EditValue = 2L
            F.SearchLookUpEditProducts.EditValue = 1L
            F.txtQuantity.Text = "3"
            F.btnAdd.PerformClick()
            ' Receiving 3 back leaves the salesman holding 4 − 3 = 1 and moves the receipt number
            ' to 2.
            Assert.Empty(Answering(AddressOf F.btnSave.PerformClick))
            Assert.Equal("2", F.txtRecieveStockID.Text)

            Dim Received = Rows("Select RecieveCode, SalesManCode, ProductCode, Quantity From RecieveStock").Single()
            Assert.Equal({1.0, 2.0, 1.0, 3.0}, Received.ItemArray.Take(4).Select(Function(v) CDbl(v)).ToArray())
            Assert.Equal(1.0, CDbl(Program.Scalar("Select Quantity From StockBySaleMan Where SalesManCode=2 And ProductCode=1")))

            ' A second screen opened meanwhile draws the same receipt number: its save fails whole and keeps its lines.
            Product(2, "Tea", 10, 50, 8)
            Dim G = App.Open(Of RecieveStock)(App.Main.mnuRecieveStock)
            F.SearchLookUpEditSalesMan.EditValue = 2L
            F.SearchLookUpEditProducts.EditValue = 1L
            F.btnAdd.PerformClick()
            F.btnSave.PerformClick()
            G.SearchLookUpEditSalesMan.EditValue = 2L
            ' As with issues, Tea is added first, and nothing of G's is written when its save
            ' fails.
            For Each Code As Long In {2L, 1L}
                G.SearchLookUpEditProducts.EditValue = Code
                G.btnAdd.PerformClick()
            Next
            Assert.Single(Answering(AddressOf G.btnSave.PerformClick))
            Assert.Equal(2, G.dgvRecieveStock.Rows.Count)
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From RecieveStock Where ProductCode=2")))
        End Using
    End Sub

    <Fact>
    Public Sub BillOfMaterialConsumesInputsAndProducesOutputsAtTheChosenLocation()
        Using App As New Program
            ' Flour: 10 units worth 50 in all, 6 of them worth 30 at location 2. Bread starts with
            ' none and sells at 20.
            Product(1, "Flour", 10, 50, 8)
            Product(2, "Bread", 0, 0, 20)
            Program.Execute("Insert Into StockByLocation Values (2, 1, '', 6, 30)")
            Program.Execute("Insert Into ItemAttributesCurrentStock (ProductCode, Attributes, Stock, Value) Values (1, '', 10, 50)")
            Dim F = App.Open(Of BillOfMaterial)(App.Main.mnuBillOfMaterial)
            Assert.Equal("1", F.txtBillNo.Text)

            ' A location opened after the screen shows up through the lookup's Refresh button.
            Program.Execute("Insert Into LocationsManager Values (2, 'Workshop', 1)")
            ' Location 2 is added after the screen opened and becomes selectable only after
            ' Refresh.
            Press(F.lkpLocation, "Refresh")
            F.lkpLocation.EditValue = 2L
            Assert.Equal("Workshop", F.lkpLocation.Text)
            ' The Item column's lookup lists stock at the chosen location, so Flour shows 6, not
            ' its total of 10.
            Dim Items = CType(CType(F.GridViewInput.Columns("Item").ColumnEdit, RepositoryItemLookUpEditBase).DataSource, DataView)
            Assert.Equal(6.0, CDbl(Items.Cast(Of DataRowView)().Single(Function(r) CInt(r("Code")) = 1)("CurrentStock")))
            F.txtRemarks.Text = "Baking"

            F.GridViewInput.FocusedRowHandle = 0
            F.GridViewInput.SetRowCellValue(0, "Item", "1")
            F.GridViewInput.SetRowCellValue(0, "Quantity", 4)
            F.GridViewInput.SetRowCellValue(0, "InventoryCreditAccount", "100-001-002-001")
            ' 4 Flour at the average cost of 5 gives 20.
            Assert.Equal(20.0, CDbl(F.GridViewInput.GetRowCellValue(0, "Amount")))
            F.GridViewOutput.FocusedRowHandle = 0
            F.GridViewOutput.SetRowCellValue(0, "Item", "2")
            F.GridViewOutput.SetRowCellValue(0, "Quantity", 4)
            ' A price of 12.5 gives the output an amount of 4 × 12.5 = 50, yet its stock is valued
            ' at the 20 the inputs cost, as the product and ledger checks below show.
            F.GridViewOutput.SetRowCellValue(0, "UnitPrice", 12.5)
            F.GridViewOutput.SetRowCellValue(0, "InventoryDebitAccount", "100-001-002-001")
            ' Saving must raise no message box; it confirms with a toast and moves on to bill 2.
            Assert.Empty(Answering(AddressOf F.btSave.PerformClick))
            Assert.Equal("Output Material Processed.", Toast())
            Assert.Equal("2", F.txtBillNo.Text)

            Dim Master = Rows("Select BillID, LocationCode, Remarks From BillOfMaterial_Master").Single()
            Assert.Equal({"1", "2", "Baking"}, Master.ItemArray.Select(Function(v) CStr(v)).ToArray())
            Assert.Equal("1 4 20", Rows("Select ProductCode, Quantity, Amount From BillOfMaterial_Input Where BillID=1").Select(Function(r) r(0) & " " & r(1) & " " & r(2)).Single())
            Assert.Equal("2 4 12.5 50", Rows("Select ProductCode, Quantity, SalePrice, Amount From BillOfMaterial_Output Where BillID=1").Select(Function(r) r(0) & " " & r(1) & " " & r(2) & " " & r(3)).Single())
            ' Flour goes from 10/50 to 6/30 and Bread from 0/0 to 4/20. Location 2 holds 6 − 4 = 2
            ' Flour and the 4 Bread, and both sides post 20 to the same inventory account, once as
            ' a credit and once as a debit.
            Assert.Equal({"1: 6/30", "2: 4/20"}, Rows("Select Code, CurrentStockLoose, CurrentValue From ProductsManager Order By Code").Select(Function(r) r(0) & ": " & r(1) & "/" & r(2)).ToArray())
            Assert.Equal({"2 1 2", "2 2 4"}, Rows("Select LocationCode, ProductCode, Stock From StockByLocation Order By ProductCode").Select(Function(r) r(0) & " " & r(1) & " " & r(2)).ToArray())
            Assert.Equal({"1: 10-6 50-30", "2: 0-4 0-20"}, Rows("Select ProductCode, OpeningStock, ClosingStock, OpeningValue, ClosingValue From InventoryLedger Where Source='Bill Of Material' Order By ProductCode").Select(Function(r) r(0) & ": " & r(1) & "-" & r(2) & " " & r(3) & "-" & r(4)).ToArray())
            ' The consumed and the produced 4 are both logged as 4 at location 2.
            Assert.Equal({"2 1 4", "2 2 4"}, Rows("Select LocationCode, ProductCode, Quantity From StockTransfers Where Source='Bill Of Material' Order By ProductCode").Select(Function(r) r(0) & " " & r(1) & " " & r(2)).ToArray())
            Assert.Equal({"100-001-002-001 0/20", "100-001-002-001 20/0"}, Rows("Select AccountCode, Debit, Credit From Journal Where Source='Bill Of Material' Order By LineNo").Select(Function(r) r(0) & " " & CDbl(r(1)) & "/" & CDbl(r(2))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub BillOfMaterialViewShowsAPastBillReadOnly()
        Using App As New Program
            Product(1, "Flour", 6, 30, 8)
            Product(2, "Bread", 4, 20, 20)
            ' Positional inserts: bill 1 at location 1, with one input of 4 Flour costing 20 and
            ' one output of 4 Bread stored at 80.
            Program.Execute("Insert Into BillOfMaterial_Master Values (1, '2024-05-01', 1, 'Baking', 1, 'clerk')")
            Program.Execute("Insert Into BillOfMaterial_Input Values (1, 1, 1, '', 4, 'Pcs', 5, 20, '100-001-002-001')")
            Program.Execute("Insert Into BillOfMaterial_Output Values (1, 1, 2, '', 4, 'Pcs', 20, 80, '100-001-002-001', NULL, 0)")
            Dim F = App.Open(Of BillOfMaterial)(App.Main.mnuBillOfMaterial)
            F.GridViewHistory.FocusedRowHandle = 0
            ' A double-click on the history grid loads the focused bill. OnDoubleClick is
            ' protected on Control, so it is invoked by reflection.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.GridHistory, {EventArgs.Empty})
            ' The bill shows read-only with Save disabled, one row in each grid, and the stored
            ' output amount of 80.
            Assert.False(F.btSave.Enabled)
            Assert.Equal({"1", "Baking", "1"}, {F.txtBillNo.Text, F.txtRemarks.Text, CStr(F.lkpLocation.EditValue)})
            Assert.Equal(1, F.GridViewInput.RowCount)
            Assert.Equal({"1", "4"}, {CStr(F.GridViewInput.GetRowCellValue(0, "Item")), CStr(F.GridViewInput.GetRowCellValue(0, "Quantity"))})
            Assert.Equal(1, F.GridViewOutput.RowCount)
            Assert.Equal({"2", "4", "80"}, {CStr(F.GridViewOutput.GetRowCellValue(0, "Item")), CStr(F.GridViewOutput.GetRowCellValue(0, "Quantity")), CStr(F.GridViewOutput.GetRowCellValue(0, "Amount"))})
        End Using
    End Sub

    <Fact>
    Public Sub QuantitiesAboveStockAreRefused()
        Using App As New Program
            Product(1, "Soap", 10, 50, 8)
            ' Salesman 1 already holds 4 of the 10 Soap.
            Program.Execute("Insert Into StockBySaleMan Values (1, 1, 4)")

            ' Issue: 4 of the 10 are with a salesperson already, so 7 is more than is available.
            Dim Issue = App.Open(Of IssueStock)(App.Main.mnuIssueStock)
            Issue.SearchLookUpEditProducts.EditValue = 1L
            Issue.txtQuantity.Text = "7"
            Issue.btnAdd.PerformClick()
            Assert.Equal("The selected quantity for [Soap] exceeds its available stock.", Toast())
            Assert.Equal(0, Issue.dgvIssueStock.Rows.Count)
            ' Two entries of 4 fit one by one, but not on one line together.
            Issue.txtQuantity.Text = "4"
            ' The first 4 fits within the 6 left. The second 4 would make 8 on the same line and
            ' is refused, leaving that line at 4.
            Issue.btnAdd.PerformClick()
            Issue.SearchLookUpEditProducts.EditValue = 1L
            Issue.txtQuantity.Text = "4"
            Issue.btnAdd.PerformClick()
            Assert.Equal("The selected quantity for [Soap] exceeds its available stock.", Toast())
            Assert.Equal(4.0, CDbl(Issue.dgvIssueStock.Rows(0).Cells("Quantity").Value))

            ' Receive: more than the product's stock is refused at save.
            Dim Receive = App.Open(Of RecieveStock)(App.Main.mnuRecieveStock)
            Receive.SearchLookUpEditSalesMan.EditValue = 1L
            Receive.SearchLookUpEditProducts.EditValue = 1L
            ' 11 passes Add and is refused only at save, leaving RecieveStock empty.
            Receive.txtQuantity.Text = "11"
            Receive.btnAdd.PerformClick()
            Receive.btnSave.PerformClick()
            Assert.Equal("The selected quantity for [Soap] exceeds its available stock.", Toast())
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From RecieveStock")))

            ' Bill of material: the chosen location holds none of it.
            Dim Bill = App.Open(Of BillOfMaterial)(App.Main.mnuBillOfMaterial)
            ' Product seeds no location rows, so location 1 holds no Flour. The save is refused,
            ' no bill is written, and product stock stays at 10.
            Bill.lkpLocation.EditValue = 1L
            Bill.GridViewInput.FocusedRowHandle = 0
            Bill.GridViewInput.SetRowCellValue(0, "Item", "1")
            Bill.GridViewInput.SetRowCellValue(0, "Quantity", 2)
            Bill.GridViewInput.SetRowCellValue(0, "InventoryCreditAccount", "100-001-002-001")
            Bill.GridViewOutput.FocusedRowHandle = 0
            Bill.GridViewOutput.SetRowCellValue(0, "Item", "1")
            Bill.GridViewOutput.SetRowCellValue(0, "Quantity", 2)
            Bill.GridViewOutput.SetRowCellValue(0, "UnitPrice", 8)
            Bill.GridViewOutput.SetRowCellValue(0, "InventoryDebitAccount", "100-001-002-001")
            Bill.btSave.PerformClick()
            Assert.Equal("The selected location doesn't have sufficient stock.", Toast())
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From BillOfMaterial_Master")))
            Assert.Equal(10.0, CDbl(Program.Scalar("Select CurrentStockLoose From ProductsManager Where Code=1")))
        End Using
    End Sub

End Class
