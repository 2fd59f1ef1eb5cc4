' Builds the parameterised SQL Server Compact statements used to save records; each command goes
' back to the caller without a connection or transaction. Every public function passes its
' arguments through Num, Text or DateOrNull, in the same order as the column list or the
' placeholders. Insert then makes one @pN placeholder per value, and Command binds each value to
' its name. The position of a value in the call is therefore also its parameter name. Adding a
' column means adding both the column name and its converted value at the same position; otherwise
' the counts or the pairing go wrong.
Imports System.Data.SqlServerCe

''' <summary>
''' The statements the screens save with: each GetCommand_&lt;Table&gt;_&lt;Action&gt; returns a command that carries
''' its values as parameters, and the caller runs it on its own connection and transaction with
''' db.ExecuteNonQuery(cmd.GetCommand_X(...), True). Amounts may come as numbers or as the text of a box;
''' an empty box counts as 0. Empty dates (Nothing, blank text, Date.MinValue) are stored as NULL.
''' </summary>
Public Module cmd

    ''' <summary>A command whose text names its values @p0, @p1, ... in the order given.</summary>
    Private Function Command(ByVal sql As String, ByVal ParamArray values() As Object) As SqlCeCommand
        ' The command starts with no connection; the caller's db.ExecuteNonQuery attaches one. The
        ' name of each parameter comes only from the value's index: the first value is @p0, the
        ' second @p1, and so on. The SQL text can therefore use the names in any order, as the
        ' Update statements below do.
        Dim result As New SqlCeCommand(sql)
        For i As Integer = 0 To values.Length - 1
            ' A value of Nothing is sent as DBNull.Value. The parameter's type is taken from the
            ' value, so a Double from Num, a String from Text and a Date from DateOrNull each bind
            ' with their own type.
            result.Parameters.Add(New SqlCeParameter("@p" & i, If(values(i), DBNull.Value)))
        Next
        Return result
    End Function

    ''' <summary>Insert Into table (columns) Values (@p0, @p1, ...).</summary>
    Private Function Insert(ByVal table As String, ByVal columns As String, ByVal ParamArray values() As Object) As SqlCeCommand
        ' One placeholder per value, so the column list must name exactly as many columns as there
        ' are values. For example, three values give "@p0, @p1, @p2" against three columns. The
        ' table and column names go straight into the SQL text; every caller in this module passes
        ' them as literals.
        Dim names As New List(Of String)
        For i As Integer = 0 To values.Length - 1
            names.Add("@p" & i)
        Next
        ' For example, Insert("StockBySaleMan", "SalesManCode, ProductCode, Quantity", a, b, c)
        ' gives "Insert Into StockBySaleMan (SalesManCode, ProductCode, Quantity) Values (@p0,
        ' @p1, @p2)".
        Return Command("Insert Into " & table & " (" & columns & ") Values (" & String.Join(", ", names) & ")", values)
    End Function

    ''' <summary>
    ''' Turns a number or the text of a box into a Double. Nothing, DBNull and blank or all-space
    ''' text give 0.0. Anything else goes through CDbl, so "12.5" gives 12.5, and text that is not a
    ''' number throws, so no command is built. Codes such as SupplierCode and ProductCode also pass
    ''' through here, so an empty code is stored as 0. A Boolean follows CDbl's rule: True becomes
    ''' -1.0 and False 0.0.
    ''' </summary>
    Private Function Num(ByVal value As Object) As Object
        If value Is Nothing OrElse value Is DBNull.Value OrElse value.ToString.Trim = String.Empty Then Return 0.0
        Return CDbl(value)
    End Function

    ''' <summary>
    ''' Only Nothing and DBNull become NULL. Any other value, including empty or blank text, is
    ''' stored as its string form, untrimmed.
    ''' </summary>
    Private Function Text(ByVal value As Object) As Object
        If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
        Return CStr(value)
    End Function

    ''' <summary>
    ''' Unlike Text, blank text here gives NULL rather than being stored as it is.
    ''' </summary>
    Private Function DateOrNull(ByVal value As Object) As Object
        If value Is Nothing OrElse value Is DBNull.Value OrElse value.ToString.Trim = String.Empty Then Return DBNull.Value
        ' Text is parsed by CDate under the current culture, and text that is not a date throws.
        Dim d As Date = CDate(value)
        ' Date.MinValue is what an unassigned Date variable holds, so a date field the screen
        ' never set is stored as NULL rather than as that year-one date.
        If d = Date.MinValue Then Return DBNull.Value
        Return d
    End Function

    ' Purchases, orders and returns ------------------------------------------------------------------

    Public Function GetCommand_PurchaseBill_Insert(ByVal POID As Object, ByVal PurchaseDate As Object, ByVal SupplierCode As Object, ByVal SupplierInvoiceNo As Object, ByVal SubTotal As Object, ByVal Freight As Object, ByVal Discount As Object, ByVal TotalAmount As Object, ByVal AppliedAmount As Object, ByVal CompanyCode As Object, ByVal UserName As Object) As SqlCeCommand
        ' The eleven values follow the column list one for one. POID, SupplierCode and CompanyCode
        ' are numeric; SupplierInvoiceNo and UserName are kept as text.
        Return Insert("PurchaseBill", "POID, PurchaseDate, SupplierCode, SupplierInvoiceNo, SubTotal, Freight, Discount, TotalAmount, AppliedAmount, CompanyCode, UserName",
                      Num(POID), DateOrNull(PurchaseDate), Num(SupplierCode), Text(SupplierInvoiceNo), Num(SubTotal), Num(Freight), Num(Discount), Num(TotalAmount), Num(AppliedAmount), Num(CompanyCode), Text(UserName))
    End Function

    ''' <summary>
    ''' The same columns as a purchase bill plus Converted, which also passes through Num.
    ''' </summary>
    Public Function GetCommand_PurchasesOrder_Insert(ByVal POID As Object, ByVal PurchaseDate As Object, ByVal SupplierCode As Object, ByVal SupplierInvoiceNo As Object, ByVal SubTotal As Object, ByVal Freight As Object, ByVal Discount As Object, ByVal TotalAmount As Object, ByVal AppliedAmount As Object, ByVal CompanyCode As Object, ByVal UserName As Object, ByVal Converted As Object) As SqlCeCommand
        ' Converted is the twelfth value, so it binds as @p11.
        Return Insert("PurchasesOrder", "POID, PurchaseDate, SupplierCode, SupplierInvoiceNo, SubTotal, Freight, Discount, TotalAmount, AppliedAmount, CompanyCode, UserName, Converted",
                      Num(POID), DateOrNull(PurchaseDate), Num(SupplierCode), Text(SupplierInvoiceNo), Num(SubTotal), Num(Freight), Num(Discount), Num(TotalAmount), Num(AppliedAmount), Num(CompanyCode), Text(UserName), Num(Converted))
    End Function

    ''' <summary>
    ''' Shared by bill and order lines, which have the same fourteen columns and differ only in the
    ''' table name. Type and BatchNo are kept as text, and an empty ExpiryDate is stored as NULL.
    ''' </summary>
    Private Function DetailLine(ByVal table As String, ByVal POID As Object, ByVal RowID As Object, ByVal ProductCode As Object, ByVal Quantity As Object, ByVal RetailPrice As Object, ByVal TradePrice As Object, ByVal FixedDiscount As Object, ByVal ExtraDiscount As Object, ByVal Amount As Object, ByVal Type As Object, ByVal BatchNo As Object, ByVal ExpiryDate As Object, ByVal CompanyCode As Object, ByVal Bonus As Object) As SqlCeCommand
        Return Insert(table, "POID, RowID, ProductCode, Quantity, RetailPrice, TradePrice, FixedDiscount, ExtraDiscount, Amount, Type, BatchNo, ExpiryDate, CompanyCode, Bonus",
                      Num(POID), Num(RowID), Num(ProductCode), Num(Quantity), Num(RetailPrice), Num(TradePrice), Num(FixedDiscount), Num(ExtraDiscount), Num(Amount), Text(Type), Text(BatchNo), DateOrNull(ExpiryDate), Num(CompanyCode), Num(Bonus))
    End Function

    ''' <summary>
    ''' A line of a purchase bill, keyed by the bill's POID and the line's RowID.
    ''' </summary>
    Public Function GetCommand_PurchaseBillDetail_Insert(ByVal POID As Object, ByVal RowID As Object, ByVal ProductCode As Object, ByVal Quantity As Object, ByVal RetailPrice As Object, ByVal TradePrice As Object, ByVal FixedDiscount As Object, ByVal ExtraDiscount As Object, ByVal Amount As Object, ByVal Type As Object, ByVal BatchNo As Object, ByVal ExpiryDate As Object, ByVal CompanyCode As Object, ByVal Bonus As Object) As SqlCeCommand
        Return DetailLine("PurchaseBillDetail", POID, RowID, ProductCode, Quantity, RetailPrice, TradePrice, FixedDiscount, ExtraDiscount, Amount, Type, BatchNo, ExpiryDate, CompanyCode, Bonus)
    End Function

    ''' <summary>
    ''' A line of a purchase order, with the same columns as a bill line.
    ''' </summary>
    Public Function GetCommand_PurchasesOrderDetail_Insert(ByVal POID As Object, ByVal RowID As Object, ByVal ProductCode As Object, ByVal Quantity As Object, ByVal RetailPrice As Object, ByVal TradePrice As Object, ByVal FixedDiscount As Object, ByVal ExtraDiscount As Object, ByVal Amount As Object, ByVal Type As Object, ByVal BatchNo As Object, ByVal ExpiryDate As Object, ByVal CompanyCode As Object, ByVal Bonus As Object) As SqlCeCommand
        Return DetailLine("PurchasesOrderDetail", POID, RowID, ProductCode, Quantity, RetailPrice, TradePrice, FixedDiscount, ExtraDiscount, Amount, Type, BatchNo, ExpiryDate, CompanyCode, Bonus)
    End Function

    ''' <summary>
    ''' The return's header. The argument order matches the column order, so each value binds to the
    ''' column at the same position.
    ''' </summary>
    Public Function GetCommand_SaleReturn_Insert(ByVal SaleID As Object, ByVal SubTotal As Object, ByVal Discount As Object, ByVal TotalAmount As Object, ByVal PaidAmount As Object, ByVal SaleDate As Object, ByVal CustomerCode As Object, ByVal CompanyCode As Object, ByVal UserName As Object) As SqlCeCommand
        Return Insert("SaleReturn", "SaleID, SubTotal, Discount, TotalAmount, PaidAmount, SaleDate, CustomerCode, CompanyCode, UserName",
                      Num(SaleID), Num(SubTotal), Num(Discount), Num(TotalAmount), Num(PaidAmount), DateOrNull(SaleDate), Num(CustomerCode), Num(CompanyCode), Text(UserName))
    End Function

    ''' <summary>CostAmount is the line's quantity at average cost, Profit the line total less that cost.</summary>
    Public Function GetCommand_SaleReturnDetail_Insert(ByVal SaleID As Object, ByVal RowID As Object, ByVal ProductCode As Object, ByVal Type As Object, ByVal RetailPrice As Object, ByVal Quantity As Object, ByVal Discount As Object, ByVal Amount As Object, ByVal CostAmount As Object, ByVal Profit As Object, ByVal BatchNo As Object, ByVal CompanyCode As Object, ByVal Bonus As Object) As SqlCeCommand
        ' No expiry date is stored for a returned line; only its BatchNo, as text.
        Return Insert("SaleReturnDetail", "SaleID, RowID, ProductCode, Type, RetailPrice, Quantity, Discount, Amount, CostAmount, Profit, BatchNo, CompanyCode, Bonus",
                      Num(SaleID), Num(RowID), Num(ProductCode), Text(Type), Num(RetailPrice), Num(Quantity), Num(Discount), Num(Amount), Num(CostAmount), Num(Profit), Text(BatchNo), Num(CompanyCode), Num(Bonus))
    End Function

    ' Manufacturing ----------------------------------------------------------------------------------

    Public Function GetCommand_BillOfMaterial_Master_Insert(ByVal BillID As Object, ByVal BillDate As Object, ByVal LocationCode As Object, ByVal Remarks As Object, ByVal CompanyCode As Object, ByVal UserName As Object) As SqlCeCommand
        ' The header of a bill of materials. BillID ties it to the input and output rows below.
        Return Insert("BillOfMaterial_Master", "BillID, BillDate, LocationCode, Remarks, CompanyCode, UserName",
                      Num(BillID), DateOrNull(BillDate), Num(LocationCode), Text(Remarks), Num(CompanyCode), Text(UserName))
    End Function

    Public Function GetCommand_BillOfMaterial_Input_Insert(ByVal BillID As Object, ByVal RowID As Object, ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Quantity As Object, ByVal Unit As Object, ByVal UnitCost As Object, ByVal Amount As Object, ByVal InventoryCreditAccount As Object) As SqlCeCommand
        ' A consumed item. Attributes, Unit and InventoryCreditAccount are stored as text, and the
        ' numbers go through Num, so an empty UnitCost or Amount is stored as 0.
        Return Insert("BillOfMaterial_Input", "BillID, RowID, ProductCode, Attributes, Quantity, Unit, UnitCost, Amount, InventoryCreditAccount",
                      Num(BillID), Num(RowID), Num(ProductCode), Text(Attributes), Num(Quantity), Text(Unit), Num(UnitCost), Num(Amount), Text(InventoryCreditAccount))
    End Function

    Public Function GetCommand_BillOfMaterial_Output_Insert(ByVal BillID As Object, ByVal RowID As Object, ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Quantity As Object, ByVal Unit As Object, ByVal SalePrice As Object, ByVal Amount As Object, ByVal InventoryDebitAccount As Object, ByVal ExpiryDate As Object, ByVal Bonus As Object) As SqlCeCommand
        ' A produced item. InventoryDebitAccount is kept as text, an empty ExpiryDate becomes
        ' NULL, and Bonus defaults to 0 when empty.
        Return Insert("BillOfMaterial_Output", "BillID, RowID, ProductCode, Attributes, Quantity, Unit, SalePrice, Amount, InventoryDebitAccount, ExpiryDate, Bonus",
                      Num(BillID), Num(RowID), Num(ProductCode), Text(Attributes), Num(Quantity), Text(Unit), Num(SalePrice), Num(Amount), Text(InventoryDebitAccount), DateOrNull(ExpiryDate), Num(Bonus))
    End Function

    ' Salesman stock ---------------------------------------------------------------------------------

    Public Function GetCommand_IssueStock_Insert(ByVal IssueCode As Object, ByVal SalesManCode As Object, ByVal ProductCode As Object, ByVal Quantity As Object, ByVal IssueDate As Object, ByVal UserName As Object) As SqlCeCommand
        ' One row of stock issued to a salesman. The running holding is kept separately in
        ' StockBySaleMan.
        Return Insert("IssueStock", "IssueCode, SalesManCode, ProductCode, Quantity, IssueDate, UserName",
                      Num(IssueCode), Num(SalesManCode), Num(ProductCode), Num(Quantity), DateOrNull(IssueDate), Text(UserName))
    End Function

    Public Function GetCommand_RecieveStock_Insert(ByVal RecieveCode As Object, ByVal SalesManCode As Object, ByVal ProductCode As Object, ByVal Quantity As Object, ByVal RecieveDate As Object, ByVal UserName As Object) As SqlCeCommand
        ' One row of stock a salesman hands back; the table and column names are used as spelled.
        Return Insert("RecieveStock", "RecieveCode, SalesManCode, ProductCode, Quantity, RecieveDate, UserName",
                      Num(RecieveCode), Num(SalesManCode), Num(ProductCode), Num(Quantity), DateOrNull(RecieveDate), Text(UserName))
    End Function

    Public Function GetCommand_StockBySaleMan_Insert(ByVal SalesManCode As Object, ByVal ProductCode As Object, ByVal Quantity As Object) As SqlCeCommand
        ' Starts a salesman's holding of a product. The two Update commands below only change an
        ' existing row, so this insert has to come first.
        Return Insert("StockBySaleMan", "SalesManCode, ProductCode, Quantity", Num(SalesManCode), Num(ProductCode), Num(Quantity))
    End Function

    ''' <summary>Stock issued to a salesman who already holds the product: added to what he holds.</summary>
    Public Function GetCommand_StockBySaleMane_Update(ByVal SalesManCode As Object, ByVal ProductCode As Object, ByVal Quantity As Object) As SqlCeCommand
        ' The placeholders are bound by name, so @p2 is the quantity even though it appears first.
        ' If no row matches, nothing changes and no error is raised. Example: a holding of 10 and
        ' an issue of 4 leave 14.
        Return Command("Update StockBySaleMan Set Quantity = Quantity + @p2 Where SalesManCode = @p0 And ProductCode = @p1", Num(SalesManCode), Num(ProductCode), Num(Quantity))
    End Function

    ''' <summary>Stock a salesman returns: taken from what he holds.</summary>
    Public Function GetCommand_StockReturnBySaleMane_Update(ByVal SalesManCode As Object, ByVal ProductCode As Object, ByVal Quantity As Object) As SqlCeCommand
        ' Example: a holding of 14 and a return of 5 leave 9. The statement itself does not stop
        ' the quantity from going below zero.
        Return Command("Update StockBySaleMan Set Quantity = Quantity - @p2 Where SalesManCode = @p0 And ProductCode = @p1", Num(SalesManCode), Num(ProductCode), Num(Quantity))
    End Function

    ' Stock, ledgers and batches ---------------------------------------------------------------------

    Public Function GetCommand_InventoryLedger_Insert(ByVal LedgerDate As Object, ByVal ProductCode As Object, ByVal ReferenceNo As Object, ByVal Source As Object, ByVal OpeningStock As Object, ByVal ClosingStock As Object, ByVal OpeningValue As Object, ByVal ClosingValue As Object, ByVal CompanyCode As Object, ByVal OpeningBonus As Object, ByVal ClosingBonus As Object, ByVal Attributes As Object) As SqlCeCommand
        ' One stock movement of a product. The caller works out the stock and value before and
        ' after (Opening and Closing); the command stores them as given. ReferenceNo is numeric
        ' and Source is text.
        Return Insert("InventoryLedger", "LedgerDate, ProductCode, ReferenceNo, Source, OpeningStock, ClosingStock, OpeningValue, ClosingValue, CompanyCode, OpeningBonus, ClosingBonus, Attributes",
                      DateOrNull(LedgerDate), Num(ProductCode), Num(ReferenceNo), Text(Source), Num(OpeningStock), Num(ClosingStock), Num(OpeningValue), Num(ClosingValue), Num(CompanyCode), Num(OpeningBonus), Num(ClosingBonus), Text(Attributes))
    End Function

    Public Function GetCommand_StockTransfers_Insert(ByVal ID As Object, ByVal RowID As Object, ByVal TransferDate As Object, ByVal Source As Object, ByVal LocationCode As Object, ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Quantity As Object, ByVal UserName As Object) As SqlCeCommand
        ' One line of a transfer. ID groups the lines and RowID orders them within it.
        Return Insert("StockTransfers", "ID, RowID, TransferDate, Source, LocationCode, ProductCode, Attributes, Quantity, UserName",
                      Num(ID), Num(RowID), DateOrNull(TransferDate), Text(Source), Num(LocationCode), Num(ProductCode), Text(Attributes), Num(Quantity), Text(UserName))
    End Function

    Public Function GetCommand_StockByLocation_Insert(ByVal LocationCode As Object, ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Stock As Object, ByVal Value As Object) As SqlCeCommand
        ' Starts the stock of one product and attribute set at a location. The Update commands
        ' below match on the same three keys.
        Return Insert("StockByLocation", "LocationCode, ProductCode, Attributes, Stock, Value", Num(LocationCode), Num(ProductCode), Text(Attributes), Num(Stock), Num(Value))
    End Function

    Public Function GetCommand_StockByLocation_UpdateIncrementStock(ByVal LocationCode As Object, ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Stock As Object, ByVal Value As Object) As SqlCeCommand
        ' Adds to both the quantity and its value. Example: Stock 20 and Value 2000, with 5 units
        ' worth 550 added, become 25 and 2550. Attributes must equal the stored text exactly.
        ' Attributes passed as Nothing become NULL, and NULL never satisfies "=", so such a call
        ' updates no row.
        Return Command("Update StockByLocation Set Stock = Stock + @p3, Value = Value + @p4 Where LocationCode = @p0 And ProductCode = @p1 And Attributes = @p2",
                       Num(LocationCode), Num(ProductCode), Text(Attributes), Num(Stock), Num(Value))
    End Function

    Public Function GetCommand_StockByLocation_UpdateDecrementStock(ByVal LocationCode As Object, ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Stock As Object, ByVal Value As Object) As SqlCeCommand
        ' The reverse of the increment. Example: 25 and 2550, with 5 units worth 550 taken off,
        ' return to 20 and 2000.
        Return Command("Update StockByLocation Set Stock = Stock - @p3, Value = Value - @p4 Where LocationCode = @p0 And ProductCode = @p1 And Attributes = @p2",
                       Num(LocationCode), Num(ProductCode), Text(Attributes), Num(Stock), Num(Value))
    End Function

    Public Function GetCommand_ItemAttributesCurrentStock_Insert(ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Stock As Object, ByVal Value As Object, ByVal InventoryAccountCode As Object, ByVal COGSAccountCode As Object, ByVal IncomeAccountCode As Object) As SqlCeCommand
        ' Creates the stock row for one product and attribute set, together with its three account
        ' codes, which are stored as text.
        Return Insert("ItemAttributesCurrentStock", "ProductCode, Attributes, Stock, Value, InventoryAccountCode, COGSAccountCode, IncomeAccountCode",
                      Num(ProductCode), Text(Attributes), Num(Stock), Num(Value), Text(InventoryAccountCode), Text(COGSAccountCode), Text(IncomeAccountCode))
    End Function

    Public Function GetCommand_ItemAttributesCurrentStock_UpdateIncrementStock(ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Stock As Object, ByVal Value As Object) As SqlCeCommand
        ' Adds to Stock and Value for the product and attribute text that match exactly, as in the
        ' location table.
        Return Command("Update ItemAttributesCurrentStock Set Stock = Stock + @p2, Value = Value + @p3 Where ProductCode = @p0 And Attributes = @p1",
                       Num(ProductCode), Text(Attributes), Num(Stock), Num(Value))
    End Function

    Public Function GetCommand_ItemAttributesCurrentStock_UpdateDecrementStock(ByVal ProductCode As Object, ByVal Attributes As Object, ByVal Stock As Object, ByVal Value As Object) As SqlCeCommand
        ' Takes Stock and Value off the matching row; a row that is not found is left untouched
        ' and no error is raised.
        Return Command("Update ItemAttributesCurrentStock Set Stock = Stock - @p2, Value = Value - @p3 Where ProductCode = @p0 And Attributes = @p1",
                       Num(ProductCode), Text(Attributes), Num(Stock), Num(Value))
    End Function

    Public Function GetCommand_ItemAttributesCurrentStock_UpdateAccounts(ByVal ProductCode As Object, ByVal Attributes As Object, ByVal InventoryAccountCode As Object, ByVal COGSAccountCode As Object, ByVal IncomeAccountCode As Object) As SqlCeCommand
        ' Changes only the three account codes; Stock and Value stay as they are.
        Return Command("Update ItemAttributesCurrentStock Set InventoryAccountCode = @p2, COGSAccountCode = @p3, IncomeAccountCode = @p4 Where ProductCode = @p0 And Attributes = @p1",
                       Num(ProductCode), Text(Attributes), Text(InventoryAccountCode), Text(COGSAccountCode), Text(IncomeAccountCode))
    End Function

    Public Function GetCommand_ItemAttributesStockDetail_Insert(ByVal ProductCode As Object, ByVal RowID As Object, ByVal Attributes As Object, ByVal SourceID As Object, ByVal Source As Object) As SqlCeCommand
        ' Records which document (SourceID and Source) brought in an attribute line of a product.
        Return Insert("ItemAttributesStockDetail", "ProductCode, RowID, Attributes, SourceID, Source", Num(ProductCode), Num(RowID), Text(Attributes), Num(SourceID), Text(Source))
    End Function

    Public Function GetCommand_ExpiryManager_Insert(ByVal ProductCode As Object, ByVal BatchNo As Object, ByVal Quantity As Object, ByVal ExpiryDate As Object, ByVal Bonus As Object, ByVal CompanyCode As Object) As SqlCeCommand
        ' Starts a batch of a product; a later receipt of the same batch uses the increment below.
        Return Insert("ExpiryManager", "ProductCode, BatchNo, Quantity, ExpiryDate, Bonus, CompanyCode", Num(ProductCode), Text(BatchNo), Num(Quantity), DateOrNull(ExpiryDate), Num(Bonus), Num(CompanyCode))
    End Function

    Public Function GetCommand_ExpiryManager_Update_IncrementStock(ByVal ProductCode As Object, ByVal BatchNo As Object, ByVal Quantity As Object, ByVal Bonus As Object) As SqlCeCommand
        ' The row is found by product and batch text. Quantity and Bonus both grow; for example,
        ' 50 and 5, with 10 and 1 added, become 60 and 6.
        Return Command("Update ExpiryManager Set Quantity = Quantity + @p2, Bonus = Bonus + @p3 Where ProductCode = @p0 And BatchNo = @p1", Num(ProductCode), Text(BatchNo), Num(Quantity), Num(Bonus))
    End Function

    ' Products ---------------------------------------------------------------------------------------

    Public Function GetCommand_ProductsManager_Insert(ByVal Code As Object, ByVal Name As Object, ByVal Company As Object, ByVal Category As Object, ByVal PackQuantity As Object, ByVal CurrentStockLoose As Object, ByVal CurrentValue As Object, ByVal LastPurchasePriceLoose As Object, ByVal LastPurchasePricePack As Object, ByVal LastSalePriceLoose As Object, ByVal LastSalePricePack As Object, ByVal Description As Object, ByVal Specification As Object, ByVal IsActive As Object, ByVal EntryDate As Object, ByVal MinimumStockLevelPack As Object, ByVal Expires As Object, ByVal Barcode As Object, ByVal Unit As Object, ByVal CompanyCode As Object, ByVal InventoryAccountCode As Object, ByVal COGSAccountCode As Object, ByVal IncomeAccountCode As Object, ByVal Bonus As Object, ByVal Discount As Object, ByVal IsService As Object, ByVal DiscountRs As Object) As SqlCeCommand
        ' Twenty-seven values in column order. PackQuantity is kept as text while the stock, price
        ' and flag columns go through Num, so an empty price is stored as 0.
        Return Insert("ProductsManager", "Code, Name, Company, Category, PackQuantity, CurrentStockLoose, CurrentValue, LastPurchasePriceLoose, LastPurchasePricePack, LastSalePriceLoose, LastSalePricePack, Description, Specification, IsActive, EntryDate, MinimumStockLevelPack, Expires, Barcode, Unit, CompanyCode, InventoryAccountCode, COGSAccountCode, IncomeAccountCode, Bonus, Discount, IsService, DiscountRs",
                      Num(Code), Text(Name), Text(Company), Text(Category), Text(PackQuantity), Num(CurrentStockLoose), Num(CurrentValue), Num(LastPurchasePriceLoose), Num(LastPurchasePricePack), Num(LastSalePriceLoose), Num(LastSalePricePack), Text(Description), Text(Specification), Num(IsActive), DateOrNull(EntryDate), Num(MinimumStockLevelPack), Num(Expires), Text(Barcode), Text(Unit), Num(CompanyCode), Text(InventoryAccountCode), Text(COGSAccountCode), Text(IncomeAccountCode), Num(Bonus), Num(Discount), Num(IsService), Num(DiscountRs))
    End Function

    ''' <summary>The product is found by its name before the change (OldName) within the company.</summary>
    Public Function GetCommand_ProductsManager_Update(ByVal OldName As Object, ByVal Name As Object, ByVal Company As Object, ByVal Category As Object, ByVal PackQuantity As Object, ByVal LastSalePriceLoose As Object, ByVal LastSalePricePack As Object, ByVal Description As Object, ByVal Specification As Object, ByVal EntryDate As Object, ByVal MinimumStockLevelPack As Object, ByVal Barcode As Object, ByVal Unit As Object, ByVal CompanyCode As Object, ByVal InventoryAccountCode As Object, ByVal COGSAccountCode As Object, ByVal IncomeAccountCode As Object, ByVal Discount As Object, ByVal DiscountRs As Object, ByVal IsActive As Object) As SqlCeCommand
        ' The placeholder numbers follow the argument order, so CompanyCode (@p13) appears only in
        ' the Where clause. Stock, current value and the purchase prices are not changed here.
        ' Every product with that old name in the company is updated.
        Return Command("Update ProductsManager Set Name = @p1, Company = @p2, Category = @p3, PackQuantity = @p4, LastSalePriceLoose = @p5, LastSalePricePack = @p6, Description = @p7, Specification = @p8, EntryDate = @p9, MinimumStockLevelPack = @p10, Barcode = @p11, Unit = @p12, InventoryAccountCode = @p14, COGSAccountCode = @p15, IncomeAccountCode = @p16, Discount = @p17, DiscountRs = @p18, IsActive = @p19 Where Name = @p0 And CompanyCode = @p13",
                       Text(OldName), Text(Name), Text(Company), Text(Category), Text(PackQuantity), Num(LastSalePriceLoose), Num(LastSalePricePack), Text(Description), Text(Specification), DateOrNull(EntryDate), Num(MinimumStockLevelPack), Text(Barcode), Text(Unit), Num(CompanyCode), Text(InventoryAccountCode), Text(COGSAccountCode), Text(IncomeAccountCode), Num(Discount), Num(DiscountRs), Num(IsActive))
    End Function

    ''' <summary>
    ''' Removes every attribute row of the product, for example before the current set is written
    ''' again.
    ''' </summary>
    Public Function GetCommand_ProductAttributes_Delete(ByVal ProductCode As Object) As SqlCeCommand
        ' Removes all rows for that product code, whatever their number.
        Return Command("Delete From ProductAttributes Where ProductCode = @p0", Num(ProductCode))
    End Function

    ' Employees and their cash book ------------------------------------------------------------------

    Public Function GetCommand_EmployeeManager_Insert(ByVal EmployeeCode As Object, ByVal Name As Object, ByVal Login As Object, ByVal Password As Object, ByVal Role As Object, ByVal Telephone As Object, ByVal Mobile As Object, ByVal Email As Object, ByVal Address As Object, ByVal City As Object, ByVal Country As Object, ByVal Salary As Object, ByVal Allowances As Object, ByVal Balance As Object, ByVal IsActive As Object, ByVal EntryDate As Object, ByVal PayableAccountCode As Object) As SqlCeCommand
        ' Balance is stored as the caller gives it, and an empty box gives 0.
        Return Insert("EmployeeManager", "EmployeeCode, Name, Login, Password, Role, Telephone, Mobile, Email, Address, City, Country, Salary, Allowances, Balance, IsActive, EntryDate, PayableAccountCode",
                      Num(EmployeeCode), Text(Name), Text(Login), Text(Password), Text(Role), Text(Telephone), Text(Mobile), Text(Email), Text(Address), Text(City), Text(Country), Num(Salary), Num(Allowances), Num(Balance), Num(IsActive), DateOrNull(EntryDate), Text(PayableAccountCode))
    End Function

    ''' <summary>
    ''' The employee is found by the name before the change. Employees belong to no company (the insert
    ''' passes none and every read finds them by name), so CompanyCode selects nothing.
    ''' </summary>
    Public Function GetCommand_EmployeeManager_Update(ByVal OldName As Object, ByVal Name As Object, ByVal Login As Object, ByVal Password As Object, ByVal Role As Object, ByVal Telephone As Object, ByVal Mobile As Object, ByVal Email As Object, ByVal Address As Object, ByVal City As Object, ByVal Country As Object, ByVal Salary As Object, ByVal Allowances As Object, ByVal EntryDate As Object, ByVal CompanyCode As Object) As SqlCeCommand
        ' There are fourteen values, @p0 to @p13. Balance, IsActive and PayableAccountCode are not
        ' in the Set list, so they keep their stored values.
        Return Command("Update EmployeeManager Set Name = @p1, Login = @p2, Password = @p3, Role = @p4, Telephone = @p5, Mobile = @p6, Email = @p7, Address = @p8, City = @p9, Country = @p10, Salary = @p11, Allowances = @p12, EntryDate = @p13 Where Name = @p0",
                       Text(OldName), Text(Name), Text(Login), Text(Password), Text(Role), Text(Telephone), Text(Mobile), Text(Email), Text(Address), Text(City), Text(Country), Num(Salary), Num(Allowances), DateOrNull(EntryDate))
    End Function

    ''' <summary>
    ''' Removes every employee row whose name matches exactly.
    ''' </summary>
    Public Function GetCommand_EmployeeManager_Delete(ByVal Name As Object, ByVal CompanyCode As Object) As SqlCeCommand
        Return Command("Delete From EmployeeManager Where Name = @p0", Text(Name))
    End Function

    ''' <summary>One line of the Accounts cash book: Credit is what the caller takes off the account's value, Debit what it adds.</summary>
    Public Function GetCommand_Transactions_Insert(ByVal TransactionID As Object, ByVal TransactionDate As Object, ByVal AccountName As Object, ByVal Source As Object, ByVal SourceID As Object, ByVal Description As Object, ByVal Credit As Object, ByVal Debit As Object) As SqlCeCommand
        ' The account is named by AccountName as text, not by a code. TransactionID and SourceID
        ' go through Num, so an empty one is stored as 0.
        Return Insert("Transactions", "TransactionID, TransactionDate, AccountName, Source, SourceID, Description, Credit, Debit",
                      Num(TransactionID), DateOrNull(TransactionDate), Text(AccountName), Text(Source), Num(SourceID), Text(Description), Num(Credit), Num(Debit))
    End Function

End Module
