Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid

''' <summary>
''' The program's shared state and helpers: the globals every screen reads, database plumbing, the
''' chart of accounts with its linked accounts, journal posting, stock and attribute queries,
''' barcodes, validation and the grid helpers of the entity screen.
''' Helpers that take an optional DBConn run on that connection (inside its transaction) and leave
''' it open; given Nothing they open and close a connection of their own.
''' </summary>
Public Module mdlGeneral

#Region "Enums and globals"
    Public Enum Sources
        Purchase_Bill
        Purchase_Order
        Sale_Return
        Bill_Of_Material
        Employee_Payments
        Receive_Employee
        Monthly_Salaries
        Supplier_Payment
    End Enum

    ''' <summary>Which side raises an account's balance: debits for a Debitor, credits for a Creditor.</summary>
    Public Enum AccountTypes
        Debitor
        Creditor
    End Enum

    ''' <summary>The root account types; the names are the ChartOfAccounts.AccountType values.</summary>
    Public Enum AccountHeaders
        Assets
        Liabilities
        Equity
        Income
        Expenses
    End Enum

    Public Enum BusinessTypes
        GeneralRetail
        Pharmacy
        Distribution
    End Enum

    Public Enum LabelPrinters
        Thermal
        NameAndPrice
        A4Stickers
        ThreeStickers
    End Enum

    Public Enum DatabaseModes
        SQLCompact
        SQLServer
    End Enum

    Public g_SelectedCompanyCode As String
    Public LoginedUserName As String
    Public g_ApplicationTitle As String = My.Application.Info.Title
    Public CurrencyCode As String = ""
    Public g_AttributesCategory As String = "Global Attributes"
    Public g_bAccountingModule As Boolean
    Public g_bCustomChartOfAccountsSetup As Boolean
    Public g_bAutomaticPartyLedgers As Boolean
    Public g_bAutomaticInventoryLedgers As Boolean
    Public g_bShowVoucherButtons As Boolean
    ''' <summary>Copies each label print makes; read by XtraReport1_PrintingSystem_StartPrint.</summary>
    Public g_PrintCopies As Short = 1
    Public g_AccountOpeningBalance As Double
    Public g_AccountClosingBalance As Double
    Public g_DebitOrCreditAmount As Double
    Public g_AccountsListForVoucher As New List(Of Utility.AccountInfoForVoucher)
    Public BusinessType As BusinessTypes = BusinessTypes.GeneralRetail
    Public LabelPrinterType As LabelPrinters = LabelPrinters.Thermal
    ''' <summary>From the program's DatabaseMode setting (App.config).</summary>
    Public DatabaseMode As DatabaseModes = ReadDatabaseMode()
    Public StickerObjects As New List(Of StickerBarcode)
    ''' <summary>Set by the Patients screen's Issue Token so the Tokens screen takes SelectedMRN.</summary>
    Public bCopyMRN As Boolean = False
    Public SelectedMRN As Object = -1
#End Region

#Region "Database plumbing"
    Private Function ReadDatabaseMode() As DatabaseModes
        Dim Mode As DatabaseModes
        [Enum].TryParse(DBConn.DatabaseModeSetting, Mode)
        Return Mode
    End Function

    ''' <summary>
    ''' Runs SQL whose values are passed as @p0, @p1, ... on db, or on a connection of its own when
    ''' db is Nothing. Kind: 0 scalar, 1 non-query, 2 table.
    ''' </summary>
    Private Function RunQuery(ByVal db As DBConn, ByVal Kind As Integer, ByVal SQL As String, ByVal Values() As Object) As Object
        Dim conn As DBConn = If(db, New DBConn)
        Try
            If db Is Nothing Then conn.Open()
            conn.ClearParameters()
            For i As Integer = 0 To Values.Length - 1
                conn.AddParameter("@p" & i, If(Values(i), DBNull.Value))
            Next
            Select Case Kind
                Case 0 : Return conn.ExecuteScalar(SQL)
                Case 1 : Return conn.ExecuteNonQuery(SQL)
                Case Else : Return conn.ExecuteDataTable(SQL)
            End Select
        Finally
            conn.ClearParameters()
            If db Is Nothing Then conn.Close()
        End Try
    End Function

    Private Function ScalarP(ByVal db As DBConn, ByVal SQL As String, ByVal ParamArray Values() As Object) As Object
        Return RunQuery(db, 0, SQL, Values)
    End Function

    Private Function NonQueryP(ByVal db As DBConn, ByVal SQL As String, ByVal ParamArray Values() As Object) As Integer
        Return RunQuery(db, 1, SQL, Values)
    End Function

    Private Function TableP(ByVal db As DBConn, ByVal SQL As String, ByVal ParamArray Values() As Object) As DataTable
        Return RunQuery(db, 2, SQL, Values)
    End Function

    Private Function ToDouble(ByVal Value As Object) As Double
        If Value Is Nothing OrElse Value Is DBNull.Value OrElse Value.ToString = "" Then Return 0
        Return CDbl(Value)
    End Function

    Private Function ToText(ByVal Value As Object) As String
        If Value Is Nothing OrElse Value Is DBNull.Value Then Return ""
        Return Value.ToString
    End Function

    Public Function ExecuteDataTable(ByVal SQL As String, Optional ByVal db As DBConn = Nothing) As DataTable
        Return TableP(db, SQL)
    End Function

    Public Function ExecuteNonQuery(ByVal SQL As String, Optional ByVal db As DBConn = Nothing) As Integer
        Return NonQueryP(db, SQL)
    End Function

    Public Function ExecuteScalarQuery(ByVal SQL As String, Optional ByVal db As DBConn = Nothing) As Object
        Return ScalarP(db, SQL)
    End Function

    Public Sub FillDataSet(ByVal ds As DataSet, ByVal TableName As String, ByVal SQL As String)
        Dim db As New DBConn
        Try
            db.Open()
            db.FillDataSet(ds, TableName, SQL)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>The next free key of a table: the largest value of the column plus 1, or 1 for an empty table.</summary>
    Public Function GetNewIDFromTable(ByVal TableName As String, ByVal ColumnName As String, Optional ByVal db As DBConn = Nothing) As Long
        Return ToDouble(ScalarP(db, "Select Max([" & ColumnName & "]) From [" & TableName & "]")) + 1
    End Function

    Public Function GetMaxID(ByVal TableName As String, ByVal ColumnName As String) As Long
        Return GetNewIDFromTable(TableName, ColumnName, Nothing)
    End Function

    ''' <summary>The next journal voucher number of a company; every line of one posting shares it.</summary>
    Public Function GetNewTransactionJournalID(ByVal CompanyCode As String) As Long
        Return ToDouble(ScalarP(Nothing, "Select Max(JournalID) From Journal Where CompanyCode=@p0", CompanyCode)) + 1
    End Function

    Public Function GetNewTransactionID(ByVal db As DBConn) As Long
        Return GetNewIDFromTable("Transactions", "TransactionID", db)
    End Function

    Public Function GetNewEmployeeID() As Long
        Return GetNewIDFromTable("EmployeeManager", "EmployeeCode")
    End Function

    Public Function GetNewProductID() As Long
        Return GetNewIDFromTable("ProductsManager", "Code")
    End Function

    ''' <summary>The text stored in the Source columns, e.g. "Purchase Bill".</summary>
    Public Function GetSourceName(ByVal Source As Sources) As String
        Return Source.ToString.Replace("_", " ")
    End Function

    ''' <summary>The journal's date text, yyyy-MM-dd.</summary>
    Public Function CStandardDate(ByVal DateValue As Object) As String
        Return CDate(DateValue).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Chart of accounts and linked accounts"
    Public Function Get_ChartOfAccounts_List(ByVal CompanyCode As String) As DataTable
        Return TableP(Nothing, "Select AccountCode, Name, AccountType, ParentAccountCode, DepthLevel, LeafNode, Description, OpeningBalance, DebitorOrCreditor From ChartOfAccounts Where CompanyCode=@p0 Order By AccountCode", CompanyCode)
    End Function

    ''' <summary>
    ''' Accounts of one type that can take postings: those no account of the company has as its
    ''' parent. The table has AccountCode, AccountCodeName ("code - name", the lookups' display),
    ''' AccountName and AccountType. Header Nothing lists every account but the roots (level 0),
    ''' headers included, since LinkAccounts links header functions to accounts above the last level.
    ''' </summary>
    Private Function GetLeafAccounts(ByVal CompanyCode As String, ByVal Header As Object) As DataTable
        Dim SQL As String = "Select AccountCode, Name as AccountName, AccountType From ChartOfAccounts Where CompanyCode=@p0 " & _
                            If(Header Is Nothing, "And DepthLevel > 0", "And AccountCode Not In (Select ParentAccountCode From ChartOfAccounts Where CompanyCode=@p0 And ParentAccountCode Is Not Null) And AccountType=@p1")
        Dim dt As DataTable = TableP(Nothing, SQL & " Order By AccountCode", CompanyCode, If(Header Is Nothing, Nothing, Header.ToString))
        dt.Columns.Add("AccountCodeName", GetType(String), "AccountCode + ' - ' + AccountName")
        Return dt
    End Function

    Public Function GetLeafNodeAccountsList(ByVal CompanyCode As String, ByVal Header As AccountHeaders) As DataTable
        Return GetLeafAccounts(CompanyCode, Header)
    End Function

    Public Function GetAllAccountsListExcludingHeaders(ByVal CompanyCode As String) As DataTable
        Return GetLeafAccounts(CompanyCode, Nothing)
    End Function

    ''' <summary>Depth of an account of the selected company: 0 for a root, 3 for the last level.</summary>
    Public Function GetAccountLevel(ByVal AccountCode As String) As Integer
        Return CInt(ToDouble(ScalarP(Nothing, "Select DepthLevel From ChartOfAccounts Where AccountCode=@p0 And CompanyCode=@p1", AccountCode, g_SelectedCompanyCode)))
    End Function

    ''' <summary>
    ''' The code for a new child of ParentCode: the parent's code, a dash and the next number after
    ''' its children's last parts, three digits wide ("100-200" gives "100-200-001", then "-002").
    ''' </summary>
    Public Function GetNewAccountCode(ByVal ParentCode As String) As String
        Dim nLast As Long = 0
        Dim nWidth As Integer = 3
        For Each r As DataRow In TableP(Nothing, "Select AccountCode From ChartOfAccounts Where ParentAccountCode=@p0 And CompanyCode=@p1", ParentCode, g_SelectedCompanyCode).Rows
            Dim sPart As String = r("AccountCode").ToString.Substring(r("AccountCode").ToString.LastIndexOf("-"c) + 1)
            If Microsoft.VisualBasic.IsNumeric(sPart) Then
                nLast = Math.Max(nLast, CLng(sPart))
                nWidth = Math.Max(nWidth, sPart.Length)
            End If
        Next
        Return ParentCode & "-" & (nLast + 1).ToString.PadLeft(nWidth, "0"c)
    End Function

    ''' <summary>
    ''' Adds an account under ParentAccountCode on a connection of its own; the parent then has a
    ''' child and is no longer a leaf. The arguments without a column (AccountSubType,
    ''' OpeningDebit, OpeningCredit, bReserved) are not stored.
    ''' </summary>
    Public Sub Add_ChartOfAccounts(ByVal AccountCode As String, ByVal OpeningBalance As Double, ByVal ClosingBalance As Double, ByVal ParentAccountCode As String, ByVal AccountSubType As String, ByVal Name As String, ByVal Description As String, ByVal OpeningDebit As Double, ByVal OpeningCredit As Double, ByVal DebitorOrCreditor As String, ByVal AccountType As String, ByVal bSystemAccount As Boolean, ByVal bLeafNode As Boolean, ByVal DepthLevel As Integer, ByVal bReserved As Boolean, ByVal CompanyCode As String)
        NonQueryP(Nothing, "Insert Into ChartOfAccounts (AccountCode, Name, AccountType, ParentAccountCode, DepthLevel, LeafNode, Description, OpeningBalance, ClosingBalance, DebitorOrCreditor, CompanyCode, IsSystemAccount) " & _
                  "Values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)", _
                  AccountCode, Name, AccountType, ParentAccountCode, DepthLevel, If(bLeafNode, 1, 0), Description, OpeningBalance, ClosingBalance, DebitorOrCreditor, CompanyCode, If(bSystemAccount, 1, 0))
        NonQueryP(Nothing, "Update ChartOfAccounts Set LeafNode=0 Where AccountCode=@p0 And CompanyCode=@p1", ParentAccountCode, CompanyCode)
    End Sub

    Public Sub Update_ChartOfAccounts(ByVal AccountCode As String, ByVal Name As String, ByVal Description As String, ByVal OpeningBalance As String, ByVal DebitorOrCreditor As String, ByVal CompanyCode As String)
        NonQueryP(Nothing, "Update ChartOfAccounts Set Name=@p0, Description=@p1, OpeningBalance=@p2, DebitorOrCreditor=@p3 Where AccountCode=@p4 And CompanyCode=@p5", _
                  Name, Description, If(IsNumeric(OpeningBalance), CDbl(OpeningBalance), 0), DebitorOrCreditor, AccountCode, CompanyCode)
    End Sub

    Public Sub Delete_ChartOfAccounts(ByVal AccountCode As String, ByVal CompanyCode As String)
        NonQueryP(Nothing, "Delete From ChartOfAccounts Where AccountCode=@p0 And CompanyCode=@p1", AccountCode, CompanyCode)
    End Sub

    ''' <summary>A system account is flagged so, or is linked to a system accounting function.</summary>
    Public Function IsSystemAccount(ByVal AccountCode As String, ByVal CompanyCode As String) As Boolean
        Return ScalarP(Nothing, "Select 1 From ChartOfAccounts Where AccountCode=@p0 And CompanyCode=@p1 And IsSystemAccount=1 " & _
                       "Union Select 1 From LinkedAccounts Where CodeLinkedAccount=@p0 And CompanyCode=@p1", AccountCode, CompanyCode) IsNot Nothing
    End Function

    Public Function GetAccountsChildCount(ByVal AccountCode As String, ByVal CompanyCode As Integer) As Integer
        Return CInt(ToDouble(ScalarP(Nothing, "Select Count(*) From ChartOfAccounts Where ParentAccountCode=@p0 And CompanyCode=@p1", AccountCode, CompanyCode)))
    End Function

    Public Function AccountExistsInJournal(ByVal AccountCode As String, ByVal CompanyCode As Integer) As Boolean
        Return ScalarP(Nothing, "Select 1 From Journal Where AccountCode=@p0 And CompanyCode=@p1", AccountCode, CompanyCode) IsNot Nothing
    End Function

    ''' <summary>
    ''' The account's balance: its opening balance plus what has been posted to it (kept in
    ''' ClosingBalance). On the caller's connection it includes the caller's uncommitted postings.
    ''' </summary>
    Public Function GetAccountClosingBalance(ByVal AccountCode As String, ByVal CompanyCode As String, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ScalarP(db, "Select Coalesce(OpeningBalance, 0) + Coalesce(ClosingBalance, 0) From ChartOfAccounts Where AccountCode=@p0 And CompanyCode=@p1", AccountCode, CompanyCode))
    End Function

    ''' <summary>
    ''' Posts a debit and a credit to an account's balance: a Debitor account rises by debit minus
    ''' credit, a Creditor account by credit minus debit. Returns that change. An account missing
    ''' from the chart throws, so the caller's transaction rolls back.
    ''' </summary>
    Public Function DebitOrCreditAccount(ByVal AccountCode As String, ByVal AccountType As AccountTypes, ByVal CompanyCode As String, ByVal DebitAmount As Double, ByVal CreditAmount As Double, ByVal db As DBConn) As Double
        Dim Amount As Double = If(AccountType = AccountTypes.Debitor, DebitAmount - CreditAmount, CreditAmount - DebitAmount)
        If NonQueryP(db, "Update ChartOfAccounts Set ClosingBalance = Coalesce(ClosingBalance, 0) + @p0 Where AccountCode=@p1 And CompanyCode=@p2", Amount, AccountCode, CompanyCode) = 0 Then
            Throw New Exception("Account [" & AccountCode & "] is not in the Chart of Accounts.")
        End If
        Return Amount
    End Function

    ''' <summary>
    ''' Writes one line of journal voucher JournalID, numbered after the voucher's earlier lines.
    ''' SubLedgerCode is the party (supplier/customer) or -1, ProductCode and Quantity the item of the
    ''' line or -1; the four references carry what each screen passes.
    ''' </summary>
    Public Sub InsertJournalEntry(ByVal JournalID As Long, ByVal JournalDate As String, ByVal Source As String, ByVal SourceID As Long, ByVal AccountCode As String, ByVal SubLedgerCode As Long, ByVal ProductCode As Long, ByVal Quantity As Double, ByVal Reference1 As Long, ByVal Reference2 As Long, ByVal Reference3 As Long, ByVal Reference4 As Long, ByVal Narration As String, ByVal DebitAmount As Double, ByVal CreditAmount As Double, ByVal OpeningBalance As Double, ByVal ClosingBalance As Double, ByVal CompanyCode As String, ByVal db As DBConn, ByVal Attributes As String)
        Dim LineNo As Long = ToDouble(ScalarP(db, "Select Max(LineNo) From Journal Where JournalID=@p0 And CompanyCode=@p1", JournalID, CompanyCode)) + 1
        NonQueryP(db, "Insert Into Journal (JournalID, LineNo, JournalDate, Source, SourceID, AccountCode, SubLedgerCode, ProductCode, Quantity, Reference1, Reference2, Reference3, Reference4, Narration, Debit, Credit, OpeningBalance, ClosingBalance, CompanyCode, Attributes) " & _
                  "Values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19)", _
                  JournalID, LineNo, JournalDate, Source, SourceID, AccountCode, SubLedgerCode, ProductCode, Quantity, Reference1, Reference2, Reference3, Reference4, Narration, DebitAmount, CreditAmount, OpeningBalance, ClosingBalance, CompanyCode, Attributes)
    End Sub

    Public Function GetAccountNameForCode(ByVal AccountCode As String, Optional ByVal db As DBConn = Nothing) As String
        Return ToText(ScalarP(db, "Select Name From ChartOfAccounts Where AccountCode=@p0 And CompanyCode=@p1", AccountCode, g_SelectedCompanyCode))
    End Function

    ''' <summary>How many system accounting functions of the selected company have no account linked.</summary>
    Public Function CheckForNULLSystemAccounts() As Integer
        Return CInt(ToDouble(ScalarP(Nothing, "Select Count(*) From LinkedAccounts Where CompanyCode=@p0 And (CodeLinkedAccount Is Null Or CodeLinkedAccount='')", g_SelectedCompanyCode)))
    End Function

    Public Sub Update_LinkedAccounts(ByVal NameAccountToLink As String, ByVal CodeLinkedAccount As String, ByVal CompanyCode As String)
        NonQueryP(Nothing, "Update LinkedAccounts Set CodeLinkedAccount=@p0 Where NameAccountToLink=@p1 And CompanyCode=@p2", CodeLinkedAccount, NameAccountToLink, CompanyCode)
    End Sub

    ''' <summary>The selected company's linked accounts, read once and again after every change.</summary>
    Private dtLinkedAccounts As DataTable
    Private LinkedAccountsCompany As String

    Public Sub FillLinkedAccountsDataSet()
        dtLinkedAccounts = TableP(Nothing, "Select ID, NameAccountToLink, CodeLinkedAccount From LinkedAccounts Where CompanyCode=@p0", g_SelectedCompanyCode)
        LinkedAccountsCompany = g_SelectedCompanyCode
    End Sub

    ''' <summary>The account linked to system function ID, or Nothing when none is linked.</summary>
    Private Function GetLinkedAccount(ByVal ID As Integer) As String
        If dtLinkedAccounts Is Nothing OrElse LinkedAccountsCompany <> g_SelectedCompanyCode Then FillLinkedAccountsDataSet()
        For Each r As DataRow In dtLinkedAccounts.Rows
            If CInt(r("ID")) = ID AndAlso ToText(r("CodeLinkedAccount")) <> "" Then Return r("CodeLinkedAccount").ToString
        Next
        Return Nothing
    End Function

    ' Linked account IDs (LinkAccounts treats 11, 13, 17, 18, 19 and 20 as header functions).
    Public Function GetDefaultPettyCashAccount() As String
        Return GetLinkedAccount(8)
    End Function
    Public Function GetDefaultFreightPaidAccount() As String
        Return GetLinkedAccount(9)
    End Function
    Public Function GetDefaultDiscountTakenAccount() As String
        Return GetLinkedAccount(10)
    End Function
    Public Function GetInventoryHeaderAccount() As String
        Return GetLinkedAccount(11)
    End Function
    Public Function GetCostOfGoodsSoldHeaderAccount() As String
        Return GetLinkedAccount(13)
    End Function
    Public Function GetSalesHeaderAccount() As String
        Return GetLinkedAccount(17)
    End Function
    Public Function GetEmployeesHeaderAccount() As String
        Return GetLinkedAccount(18)
    End Function

    ''' <summary>
    ''' An account code stored on a row, or, when the row has none and bDefaultIfNone is set, the
    ''' account linked to DefaultID. -1 and "" count as none.
    ''' </summary>
    Private Function AccountOrDefault(ByVal Code As Object, ByVal bDefaultIfNone As Boolean, ByVal DefaultID As Integer) As String
        Dim s As String = ToText(Code)
        If (s = "" Or s = "-1") And bDefaultIfNone Then Return GetLinkedAccount(DefaultID)
        Return If(s = "-1", "", s)
    End Function

    Public Function GetSupplierPaymentAccount(ByVal SupplierCode As Object, ByVal bDefaultIfNone As Boolean) As String
        Return AccountOrDefault(ScalarP(Nothing, "Select PayableAccountCode From Suppliers Where Code=@p0", SupplierCode), bDefaultIfNone, 16)
    End Function

    Public Function GetCustomerReceivableAccount(ByVal CustomerCode As Object, ByVal bDefaultIfNone As Boolean) As String
        Return AccountOrDefault(ScalarP(Nothing, "Select ReceivableAccountCode From Customers Where Code=@p0", CustomerCode), bDefaultIfNone, 21)
    End Function

    Public Function GetProductInventoryAccount(ByVal ProductCode As Object, ByVal bDefaultIfNone As Boolean, Optional ByVal db As DBConn = Nothing) As String
        Return AccountOrDefault(ScalarP(db, "Select InventoryAccountCode From ProductsManager Where Code=@p0", ProductCode), bDefaultIfNone, 12)
    End Function

    Public Function GetProductCOGSAccount(ByVal ProductCode As Object, ByVal bDefaultIfNone As Boolean, Optional ByVal db As DBConn = Nothing) As String
        Return AccountOrDefault(ScalarP(db, "Select COGSAccountCode From ProductsManager Where Code=@p0", ProductCode), bDefaultIfNone, 14)
    End Function

    Public Function GetProductIncomeAccount(ByVal ProductCode As Object, ByVal bDefaultIfNone As Boolean, Optional ByVal db As DBConn = Nothing) As String
        Return AccountOrDefault(ScalarP(db, "Select IncomeAccountCode From ProductsManager Where Code=@p0", ProductCode), bDefaultIfNone, 15)
    End Function

    ''' <summary>
    ''' The account kept with a product's attribute combination, else the product's own account
    ''' (and with bDefaultIfNone the linked default).
    ''' </summary>
    Private Function GetProductAttributesAccount(ByVal Column As String, ByVal ProductCode As Object, ByVal Attributes As String, ByVal bDefaultIfNone As Boolean, ByVal db As DBConn) As String
        Dim s As String = AccountOrDefault(ScalarP(db, "Select " & Column & " From ItemAttributesCurrentStock Where ProductCode=@p0 And Attributes=@p1", ProductCode, If(Attributes, "")), False, 0)
        If s <> "" Then Return s
        Select Case Column
            Case "InventoryAccountCode" : Return GetProductInventoryAccount(ProductCode, bDefaultIfNone, db)
            Case "IncomeAccountCode" : Return GetProductIncomeAccount(ProductCode, bDefaultIfNone, db)
            Case Else : Return GetProductCOGSAccount(ProductCode, bDefaultIfNone, db)
        End Select
    End Function

    Public Function GetProductAttributesInventoryAccount(ByVal ProductCode As Object, ByVal Attributes As String, ByVal bDefaultIfNone As Boolean, Optional ByVal db As DBConn = Nothing) As String
        Return GetProductAttributesAccount("InventoryAccountCode", ProductCode, Attributes, bDefaultIfNone, db)
    End Function

    Public Function GetProductAttributesIncomeAccount(ByVal ProductCode As Object, ByVal Attributes As String, ByVal bDefaultIfNone As Boolean, Optional ByVal db As DBConn = Nothing) As String
        Return GetProductAttributesAccount("IncomeAccountCode", ProductCode, Attributes, bDefaultIfNone, db)
    End Function

    Public Function GetProductAttributesCOGSAccount(ByVal ProductCode As Object, ByVal Attributes As String, ByVal bDefaultIfNone As Boolean, Optional ByVal db As DBConn = Nothing) As String
        Return GetProductAttributesAccount("COGSAccountCode", ProductCode, Attributes, bDefaultIfNone, db)
    End Function

    Public Function GetSupplierBalance(ByVal SupplierCode As Object, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ScalarP(db, "Select Balance From Suppliers Where Code=@p0", SupplierCode))
    End Function
#End Region

#Region "Products, stock and attributes"
    Private Function ProductValue(ByVal Column As String, ByVal ProductCode As Object, ByVal db As DBConn) As Object
        Return ScalarP(db, "Select " & Column & " From ProductsManager Where Code=@p0", ProductCode)
    End Function

    ''' <summary>Stock in loose units.</summary>
    Public Function GetStockForProduct(ByVal ProductCode As Object, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ProductValue("CurrentStockLoose", ProductCode, db))
    End Function

    Public Function GetBonusForProduct(ByVal ProductCode As Object, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ProductValue("Bonus", ProductCode, db))
    End Function

    Public Function GetCurrentValueForProduct(ByVal ProductCode As Object, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ProductValue("CurrentValue", ProductCode, db))
    End Function

    Public Function Expires(ByVal ProductCode As Object, Optional ByVal db As DBConn = Nothing) As Boolean
        Return ToDouble(ProductValue("Expires", ProductCode, db)) = 1
    End Function

    Public Function IsService(ByVal ProductCode As Object) As Boolean
        Return ToDouble(ProductValue("IsService", ProductCode, Nothing)) = 1
    End Function

    Public Function GetCompanyForProduct(ByVal ProductCode As Object) As String
        Return ToText(ProductValue("Company", ProductCode, Nothing))
    End Function

    Public Function GetBarcodeForProduct(ByVal ProductCode As Object) As String
        Return ToText(ProductValue("Barcode", ProductCode, Nothing))
    End Function

    ''' <summary>The stock of a product already issued to salespersons and not received back.</summary>
    Public Function GetStockForProductBySalesMan(ByVal ProductCode As Object) As Double
        Return ToDouble(ScalarP(Nothing, "Select Sum(Quantity) From StockBySaleMan Where ProductCode=@p0", ProductCode))
    End Function

    ''' <summary>Whether the salesperson already holds a stock row for the product.</summary>
    Public Function ProductExist(ByVal ProductCode As Object, ByVal SalesManCode As Object, Optional ByVal db As DBConn = Nothing) As Boolean
        Return ScalarP(db, "Select 1 From StockBySaleMan Where ProductCode=@p0 And SalesManCode=@p1", ProductCode, SalesManCode) IsNot Nothing
    End Function

    Public Function GetStockForProductAttributes(ByVal ProductCode As Object, ByVal Attributes As String, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ScalarP(db, "Select Stock From ItemAttributesCurrentStock Where ProductCode=@p0 And Attributes=@p1", ProductCode, If(Attributes, "")))
    End Function

    Public Function GetCurrentValueForProductAttributes(ByVal ProductCode As Object, ByVal Attributes As String, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ScalarP(db, "Select Value From ItemAttributesCurrentStock Where ProductCode=@p0 And Attributes=@p1", ProductCode, If(Attributes, "")))
    End Function

    Public Function GetStockForProductAttributesLocationWise(ByVal LocationCode As Object, ByVal ProductCode As Object, ByVal Attributes As String, Optional ByVal db As DBConn = Nothing) As Double
        Return ToDouble(ScalarP(db, "Select Sum(Stock) From StockByLocation Where LocationCode=@p0 And ProductCode=@p1 And Attributes=@p2", LocationCode, ProductCode, If(Attributes, "")))
    End Function

    Public Function GetStockForProductBatchNo(ByVal ProductCode As Object, ByVal BatchNo As Object) As Double
        Return ToDouble(ScalarP(Nothing, "Select Sum(Quantity) From ExpiryManager Where ProductCode=@p0 And BatchNo=@p1", ProductCode, ToText(BatchNo)))
    End Function

    ''' <summary>Cost of one loose unit: stock value over loose stock, or the last loose purchase price when either is 0.</summary>
    Public Function GetAverageCostForLoose(ByVal ProductCode As Object, Optional ByVal db As DBConn = Nothing) As Double
        Dim dt As DataTable = TableP(db, "Select CurrentStockLoose, CurrentValue, LastPurchasePriceLoose From ProductsManager Where Code=@p0", ProductCode)
        If dt.Rows.Count = 0 Then Return 0
        Dim r As DataRow = dt.Rows(0)
        If ToDouble(r("CurrentStockLoose")) = 0 Or ToDouble(r("CurrentValue")) = 0 Then Return ToDouble(r("LastPurchasePriceLoose"))
        Return ToDouble(r("CurrentValue")) / ToDouble(r("CurrentStockLoose"))
    End Function

    ''' <summary>A "Pack" quantity of pack size "AxB" is Quantity × A × B loose units; any other type is loose already.</summary>
    Public Function ConvertPackQuantityToLooseIfAny(ByVal Type As String, ByVal PackQuantity As String, ByVal Quantity As Object) As Double
        If Type.ToUpper = "PACK" Then
            Dim Parts() As String = PackQuantity.Split(New Char() {"x"c, "X"c})
            Return CDbl(Quantity) * CDbl(Parts(0)) * CDbl(Parts(1))
        End If
        Return CDbl(Quantity)
    End Function

    ''' <summary>
    ''' Builds the one-row attribute entry grid: a column per attribute name (Tag "Attribute", with a
    ''' lookup of that name's values) and the InventoryAccount, IncomeAccount and COGSAccount columns
    ''' with lookups of the leaf accounts under Assets, Income and Expenses. Purchases pass mode 1 and
    ''' sale returns mode 3; both get the same grid.
    ''' </summary>
    Public Sub PopulateItemAttributes(ByVal Grid As GridControl, ByVal View As GridView, ByVal Mode As Integer)
        Dim dtNames As DataTable = ExecuteDataTable("Select Distinct Name From ItemAttributes Order By Name")
        Dim dt As New DataTable
        For Each r As DataRow In dtNames.Rows
            dt.Columns.Add(r("Name").ToString, GetType(String))
        Next
        ' The account cells start as "" (not DBNull): the screens read them with If(value, "").
        dt.Columns.Add("InventoryAccount", GetType(String)).DefaultValue = ""
        dt.Columns.Add("IncomeAccount", GetType(String)).DefaultValue = ""
        dt.Columns.Add("COGSAccount", GetType(String)).DefaultValue = ""
        dt.Rows.Add(dt.NewRow)

        View.Columns.Clear()
        Grid.DataSource = dt
        View.PopulateColumns()

        For Each r As DataRow In dtNames.Rows
            Dim Values As DataTable = TableP(Nothing, "Select Distinct Value From ItemAttributes Where Name=@p0 Order By Value", r("Name").ToString)
            View.Columns(r("Name").ToString).Tag = "Attribute"
            View.Columns(r("Name").ToString).ColumnEdit = XtraSuiteFunctions.GridView_LookupEdit(Values, 8, 100, "Value", "Value", "Value", "100", "Value")
        Next
        View.Columns("InventoryAccount").ColumnEdit = XtraSuiteFunctions.GridView_LookupEdit(GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Assets), 8, 330, "AccountCode", "AccountCodeName", "AccountCode,AccountName", "100,230", "Account Code,Account Name")
        View.Columns("IncomeAccount").ColumnEdit = XtraSuiteFunctions.GridView_LookupEdit(GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Income), 8, 330, "AccountCode", "AccountCodeName", "AccountCode,AccountName", "100,230", "Account Code,Account Name")
        View.Columns("COGSAccount").ColumnEdit = XtraSuiteFunctions.GridView_LookupEdit(GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Expenses), 8, 330, "AccountCode", "AccountCodeName", "AccountCode,AccountName", "100,230", "Account Code,Account Name")
    End Sub

    ''' <summary>
    ''' The attribute text of a grid row, "Name=Value; Name=Value" over the columns tagged
    ''' "Attribute" that hold a value ("" when none). Given a product code under "Item Level
    ''' Attributes", the text is built from the attributes stored with the product instead.
    ''' </summary>
    Public Function GetSelectedAttributesFromGrid(ByVal View As GridView, ByVal RowIndex As Integer, ByVal ProductCode As String) As String
        Dim Parts As New List(Of String)
        If ProductCode IsNot Nothing AndAlso ProductCode.Trim <> "" AndAlso g_AttributesCategory = "Item Level Attributes" Then
            For Each r As DataRow In TableP(Nothing, "Select AttributeName, Value From ProductAttributes Where ProductCode=@p0 Order By AttributeName", ProductCode.Trim).Rows
                If ToText(r("Value")) <> "" Then Parts.Add(ToText(r("AttributeName")) & "=" & ToText(r("Value")))
            Next
        Else
            For Each Column As GridColumn In View.Columns
                If ToText(Column.Tag) = "Attribute" Then
                    Dim Value As String = ToText(View.GetRowCellValue(RowIndex, Column.FieldName))
                    If Value <> "" Then Parts.Add(Column.FieldName & "=" & Value)
                End If
            Next
        End If
        Return String.Join("; ", Parts.ToArray)
    End Function

    ''' <summary>
    ''' Replaces a table's Attributes column (text made by GetSelectedAttributesFromGrid) with one
    ''' column per attribute name, in its place. With item attributes on, every attribute name gets
    ''' its column even when no row holds it.
    ''' </summary>
    Public Sub SplitAttributesInDataTable(ByVal dt As DataTable)
        If Not dt.Columns.Contains("Attributes") Then Exit Sub
        Dim nPosition As Integer = dt.Columns("Attributes").Ordinal
        Dim Names As New List(Of String)
        If Utility.GlobalOptions.bItemAttributes Then
            For Each r As DataRow In ExecuteDataTable("Select Distinct Name From ItemAttributes Order By Name").Rows
                Names.Add(r("Name").ToString)
            Next
        End If
        For Each r As DataRow In dt.Rows
            For Each Pair As String In ToText(r("Attributes")).Split(";"c)
                If Pair.Contains("=") AndAlso Not Names.Contains(Pair.Split("="c)(0).Trim) Then Names.Add(Pair.Split("="c)(0).Trim)
            Next
        Next
        For Each Name As String In Names
            If Not dt.Columns.Contains(Name) Then
                dt.Columns.Add(Name, GetType(String)).SetOrdinal(nPosition)
                nPosition += 1
            End If
        Next
        For Each r As DataRow In dt.Rows
            For Each Pair As String In ToText(r("Attributes")).Split(";"c)
                If Pair.Contains("=") Then r(Pair.Split("="c)(0).Trim) = Pair.Substring(Pair.IndexOf("="c) + 1)
            Next
        Next
        dt.Columns.Remove("Attributes")
    End Sub

    ''' <summary>Every row holds either all of its attributes or none of them.</summary>
    Public Function ValidateGridForAttributes(ByVal View As GridView) As Boolean
        For i As Integer = 0 To View.RowCount - 1
            Dim nFilled As Integer = 0, nAttributes As Integer = 0
            For Each Column As GridColumn In View.Columns
                If ToText(Column.Tag) = "Attribute" Then
                    nAttributes += 1
                    If ToText(View.GetRowCellValue(i, Column.FieldName)) <> "" Then nFilled += 1
                End If
            Next
            If nFilled <> 0 And nFilled <> nAttributes Then Return False
        Next
        Return True
    End Function

    ''' <summary>Every row holds a value in each visible, editable column that is not an attribute.</summary>
    Public Function ValidateGridForNonItemAttributes(ByVal View As GridView) As Boolean
        For i As Integer = 0 To View.RowCount - 1
            For Each Column As GridColumn In View.Columns
                If Column.Visible AndAlso Column.OptionsColumn.AllowEdit AndAlso ToText(Column.Tag) <> "Attribute" Then
                    If ToText(View.GetRowCellValue(i, Column.FieldName)) = "" Then Return False
                End If
            Next
        Next
        Return True
    End Function
#End Region

#Region "Barcodes and validation"
    Private RandomBarcode As New Random

    ''' <summary>An 11-digit code, the data of a UPC-A barcode without its check digit.</summary>
    Public Function GetRandomBarcode() As String
        Dim s As String = RandomBarcode.Next(1, 10).ToString
        For i As Integer = 2 To 11
            s &= RandomBarcode.Next(0, 10).ToString
        Next
        Return s
    End Function

    ''' <summary>The name of another product (not ExcludeProductCode) with this barcode, or Nothing.</summary>
    Public Function BarcodeExists(ByVal Barcode As String, ByVal ExcludeProductCode As String) As String
        Dim Name As Object = ScalarP(Nothing, "Select Name From ProductsManager Where Barcode=@p0 And Code<>@p1", Barcode, ExcludeProductCode)
        If Name Is Nothing OrElse Name Is DBNull.Value Then Return Nothing
        Return Name.ToString
    End Function

    ''' <summary>The UPC-A check digit of 11 digits: 3 × the odd places plus the even places, up to a multiple of 10.</summary>
    Private Function UPCCheckDigit(ByVal Digits As String) As Integer
        Dim nSum As Integer = 0
        For i As Integer = 0 To 10
            nSum += CInt(Digits.Substring(i, 1)) * If(i Mod 2 = 0, 3, 1)
        Next
        Return (10 - nSum Mod 10) Mod 10
    End Function

    ''' <summary>
    ''' A scanned or typed barcode in the form it is stored in: a scanned UPC-A (12 digits, or 13 as
    ''' EAN-13 with a leading 0) whose check digit is right loses the check digit, giving the 11
    ''' digits this program generates and stores. Anything else comes back trimmed.
    ''' </summary>
    Public Function GetBarcodeCorrect(ByVal Barcode As String) As String
        Dim s As String = If(Barcode, "").Trim
        If s.Length = 13 AndAlso s.StartsWith("0") Then s = s.Substring(1)
        If s.Length = 12 AndAlso s.All(AddressOf Char.IsDigit) AndAlso UPCCheckDigit(s) = CInt(s.Substring(11)) Then Return s.Substring(0, 11)
        Return If(Barcode, "").Trim
    End Function

    ''' <summary>VB's own IsNumeric (this name is also what the files' unqualified calls reach).</summary>
    Public Function IsNumeric(ByVal Expression As Object) As Boolean
        Return Microsoft.VisualBasic.Information.IsNumeric(Expression)
    End Function

    Public Function IsNumericGreaterThanZero(ByVal Expression As Object) As Boolean
        Return IsNumeric(Expression) AndAlso CDbl(Expression) > 0
    End Function

    ''' <summary>A sticker position on an A4 sheet: 1 to 40.</summary>
    Public Function IsBetweenRange(ByVal Expression As Object) As Boolean
        Return IsNumeric(Expression) AndAlso CDbl(Expression) >= 1 AndAlso CDbl(Expression) <= 40
    End Function
#End Region

#Region "Screen helpers"
    ''' <summary>Made on the first toast, so the module itself needs no window system.</summary>
    Private ToastController As DevExpress.Utils.ToolTipController

    ''' <summary>A short hint over the owner form that closes by itself, as LansatoEntityFormSimple shows its own.</summary>
    Public Sub ShowMessageToast(ByVal Owner As Form, ByVal Message As String, ByVal Position As LansatoEntityFormSimple.ToastPosition, ByVal Icon As LansatoEntityFormSimple.ToastIcon)
        If ToastController Is Nothing Then ToastController = New DevExpress.Utils.ToolTipController
        ToastController.Appearance.Font = New Font("Tahoma", 12)
        If Position = LansatoEntityFormSimple.ToastPosition.CurrentMousePosition Then
            ToastController.ShowHint(Message, New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y + 50))
        Else
            ToastController.ShowHint(Message, New Point(Owner.Left + Owner.Width \ 2, Owner.Top + Owner.Height \ 2))
        End If
    End Sub

    Public Sub SetFocusWithTextSelected(ByVal txtBox As TextBox)
        txtBox.Select(0, txtBox.Text.Length)
        txtBox.Focus()
    End Sub

    ''' <summary>
    ''' Closes every open child window of the main (MDI) window. They are disposed, not closed: the
    ''' caller (a flush from Options) runs under a modal dialog, and Mono ignores Close on the windows
    ''' a modal dialog has disabled.
    ''' </summary>
    Public Sub CloseAllTabs()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f.IsMdiContainer Then
                For Each Child As Form In f.MdiChildren
                    Child.Dispose()
                Next
            End If
        Next
    End Sub

    ''' <summary>StartPrint handler of the label reports: prints g_PrintCopies copies.</summary>
    Public Sub XtraReport1_PrintingSystem_StartPrint(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.PrintDocumentEventArgs)
        e.PrintDocument.PrinterSettings.Copies = g_PrintCopies
    End Sub

    ''' <summary>Comma list split and trimmed; "" gives no entries.</summary>
    Friend Function SplitList(ByVal List As String) As String()
        If List Is Nothing OrElse List.Trim = "" Then Return New String() {}
        Return List.Split(","c).Select(Function(s) s.Trim).ToArray
    End Function

    ''' <summary>
    ''' The entity screen's grid: the entity columns of the table (captions from the entity list,
    ''' hidden ones invisible), only active rows when the table has an IsActive entity.
    ''' </summary>
    Public Sub FillDevexGrid(ByVal Grid As GridControl, ByVal View As GridView, ByVal TableName As String, ByVal EntityList As List(Of EntityClass))
        Dim Columns As New List(Of String)
        Dim bHasIsActive As Boolean = False
        For Each Entity As EntityClass In EntityList
            Columns.Add("[" & Entity.ColumnName & "]")
            If Entity.ColumnName.ToUpper = "ISACTIVE" Then bHasIsActive = True
        Next
        Dim dt As DataTable = ExecuteDataTable("Select " & String.Join(", ", Columns.ToArray) & " From [" & TableName & "]" & If(bHasIsActive, " Where IsActive=1", ""))
        View.Columns.Clear()
        Grid.DataSource = dt
        View.PopulateColumns()
        For Each Entity As EntityClass In EntityList
            View.Columns(Entity.ColumnName).Caption = Entity.ColumnDisplayName
            View.Columns(Entity.ColumnName).Visible = (Entity.Visble = EntityClass.FieldVisibility.Show)
        Next
    End Sub

    ''' <summary>
    ''' A report grid of a query: SummaryColumns get sums in the footer and in group rows,
    ''' FixedColumns stay at the left, and with bHasAttributesColumn the Attributes text is split
    ''' into a column per attribute. The rows are also put in ds (when given) for the Excel export.
    ''' The group panel stays as the grid's designer set it.
    ''' </summary>
    Public Sub FillDevexGrid(ByVal Grid As GridControl, ByVal View As GridView, ByVal SQL As String, ByVal SummaryColumns As String, ByVal FixedColumns As String, ByVal bShowAutoFilterRow As Boolean, ByVal bHasAttributesColumn As Boolean, ByVal ds As DataSet)
        Dim dt As DataTable = ExecuteDataTable(SQL)
        If bHasAttributesColumn Then SplitAttributesInDataTable(dt)
        If ds IsNot Nothing Then
            ds.Tables.Clear()
            ds.Tables.Add(dt)
        End If
        View.Columns.Clear()
        View.GroupSummary.Clear()
        Grid.DataSource = dt
        View.PopulateColumns()
        View.OptionsView.ShowAutoFilterRow = bShowAutoFilterRow
        For Each Column As GridColumn In View.Columns
            If SplitList(SummaryColumns).Contains(Column.FieldName, StringComparer.OrdinalIgnoreCase) Then
                Column.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                Column.SummaryItem.FieldName = Column.FieldName
                Column.SummaryItem.DisplayFormat = "{0:n2}"
                View.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, Column.FieldName, Column, "{0:n2}")
                View.OptionsView.ShowFooter = True
            End If
            If SplitList(FixedColumns).Contains(Column.FieldName, StringComparer.OrdinalIgnoreCase) Then
                Column.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
            End If
        Next
    End Sub

    Public Function GetVerticalGridColumnValue(ByVal VGrid As VGridControl, ByVal RowName As String) As Object
        If VGrid.Rows(RowName) Is Nothing Then Return Nothing
        Return VGrid.Rows(RowName).Properties.Value
    End Function

    Public Function VerticalGridRowExists(ByVal VGrid As VGridControl, ByVal RowName As String) As Boolean
        Return VGrid.Rows(RowName) IsNot Nothing
    End Function

    ''' <summary>
    ''' Saves the details grid as the table's row with key KeyValue: updated when it exists,
    ''' inserted otherwise. Check boxes are stored as 1/0. An error is shown and gives False.
    ''' </summary>
    Public Function SaveVerticalGridRecord(ByVal VGrid As VGridControl, ByVal EntityList As List(Of EntityClass), ByVal TableName As String, ByVal KeyColumnName As String, ByVal KeyValue As Object) As Boolean
        Try
            VGrid.CloseEditor()
            Dim Names As New List(Of String), Values As New List(Of Object)
            For Each Entity As EntityClass In EntityList
                Dim Value As Object = GetVerticalGridColumnValue(VGrid, Entity.ColumnName)
                If TypeOf Value Is Boolean Then Value = If(CBool(Value), 1, 0)
                Names.Add(Entity.ColumnName)
                Values.Add(Value)
            Next
            Values.Add(KeyValue)
            Dim KeyParam As String = "@p" & (Values.Count - 1)
            Dim SQL As String
            If ScalarP(Nothing, "Select 1 From [" & TableName & "] Where [" & KeyColumnName & "]=@p0", KeyValue) IsNot Nothing Then
                SQL = "Update [" & TableName & "] Set " & String.Join(", ", Names.Select(Function(n, i) "[" & n & "]=@p" & i).ToArray) & " Where [" & KeyColumnName & "]=" & KeyParam
            Else
                SQL = "Insert Into [" & TableName & "] (" & String.Join(", ", Names.Select(Function(n) "[" & n & "]").ToArray) & ") Values (" & String.Join(", ", Names.Select(Function(n, i) "@p" & i).ToArray) & ")"
            End If
            NonQueryP(Nothing, SQL, Values.ToArray)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The entity screen's delete: a table with an IsActive column keeps the row marked inactive,
    ''' any other table loses it. An error is shown and gives False.
    ''' </summary>
    Public Function DeactiveRecord(ByVal TableName As String, ByVal KeyColumnName As String, ByVal KeyValue As Object) As Boolean
        Try
            If ExecuteDataTable("Select * From [" & TableName & "] Where 1=0").Columns.Contains("IsActive") Then
                NonQueryP(Nothing, "Update [" & TableName & "] Set IsActive=0 Where [" & KeyColumnName & "]=@p0", KeyValue)
            Else
                NonQueryP(Nothing, "Delete From [" & TableName & "] Where [" & KeyColumnName & "]=@p0", KeyValue)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Adds the distinct values of a table column to a combo box editor.</summary>
    Public Sub FillDevexRepositoryItemCombox(ByVal Item As RepositoryItem, ByVal TableName As String, ByVal ColumnName As String)
        For Each r As DataRow In ExecuteDataTable("Select Distinct [" & ColumnName & "] From [" & TableName & "] Order By [" & ColumnName & "]").Rows
            CType(Item, RepositoryItemComboBox).Items.Add(r(0))
        Next
    End Sub

    ''' <summary>Binds a lookup editor to a table's value and display columns.</summary>
    Public Sub FillDevexRepositoryLookupEdit(ByVal Item As RepositoryItem, ByVal TableName As String, ByVal ValueMember As String, ByVal DisplayMember As String)
        Dim Fields As String = If(ValueMember = DisplayMember, ValueMember, ValueMember & "," & DisplayMember)
        Dim dt As DataTable = ExecuteDataTable("Select Distinct [" & String.Join("], [", SplitList(Fields)) & "] From [" & TableName & "]")
        XtraSuiteFunctions.RepositoryItemLookupEdit_Load(CType(Item, RepositoryItemLookUpEdit), dt, ValueMember, DisplayMember, Fields, Fields, "120,180", 300, 10, DisplayMember, "")
    End Sub
#End Region

End Module
