' These tests call DBConn and the shared module helpers directly, each inside its own Program that
' is disposed at the end. They check how empty results come back and how a rolled-back transaction
' leaves no rows. They also check that a duplicate key is reported in SQL Server's words, and that
' a built insert command escapes quotes and stores an empty date as NULL. Further tests cover new
' IDs taken from the largest existing key, the barcode check-digit rule, and journal lines whose
' balances follow each posting inside one transaction.
Imports TelsaZo

''' <summary>The database layer and the mdlGeneral rules the screens rest on, on a fresh database.</summary>
Public Class DatabaseTests

    <Fact>
    Public Sub DBConnGivesNothingOrDBNullRollsBackAndReportsKeyViolations()
        Using App As New Program
            Dim DB As New DBConn
            DB.Close()
            DB.Open()
            Try
                ' A rollback with no transaction begun must not throw.
                DB.RollbackTransaction()
                Assert.Null(DB.ExecuteScalar("Select Name From Staff Where StaffID=99"))
                ' A missing row gives Nothing, while a found row with a NULL column gives
                ' DBNull.Value, so callers must test for both.
                Assert.Equal(DBNull.Value, DB.ExecuteScalar("Select PayableAccountCode From EmployeeManager Where EmployeeCode=1"))

                DB.BeginTransaction(IsolationLevel.ReadCommitted)
                DB.ExecuteNonQuery("Insert Into Staff (StaffID, Name) Values (5, 'Dr. Khan')")
                Assert.Equal("Dr. Khan", DB.ExecuteScalar("Select Name From Staff Where StaffID=5"))
                DB.RollbackTransaction()
                ' The insert is visible inside the transaction and gone after the rollback.
                Assert.Null(DB.ExecuteScalar("Select Name From Staff Where StaffID=5"))

                ' Countries already has key 1. The stub turns SQLite's UNIQUE failure on the
                ' primary key columns into SQL Server's "Violation of PRIMARY KEY" text.
                Dim Err = Assert.ThrowsAny(Of Exception)(Sub() DB.ExecuteNonQuery("Insert Into Countries Values (1, 'Kenya')"))
                Assert.StartsWith("Violation of PRIMARY KEY", Err.Message)
            Finally
                DB.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GetCommandInsertIsReadBackWithItsValuesAndAnEmptyDateAsNull()
        Using App As New Program
            Dim DB As New DBConn
            Try
                DB.Open()
                ' The apostrophe in "O'Brien-1" must survive quoting. The empty date string is
                ' stored as NULL and the empty freight as 0.
                DB.ExecuteNonQuery(cmd.GetCommand_PurchaseBill_Insert(7, "", 3, "O'Brien-1", "100", "", 5, 95.5, 50, g_SelectedCompanyCode, "tester"), True)
            Finally
                DB.Close()
            End Try
            Dim Row = Program.Query("Select * From PurchaseBill").Rows.Cast(Of DataRow).Single()
            Assert.Equal("O'Brien-1", Row("SupplierInvoiceNo"))
            Assert.Equal(DBNull.Value, Row("PurchaseDate"))
            Assert.Equal(New Object() {7L, 3L, 100.0, 0.0, 5.0, 95.5, 50.0, 1L, "tester"},
                         {CLng(Row("POID")), CLng(Row("SupplierCode")), CDbl(Row("SubTotal")), CDbl(Row("Freight")), CDbl(Row("Discount")), CDbl(Row("TotalAmount")), CDbl(Row("AppliedAmount")), CLng(Row("CompanyCode")), Row("UserName")})
        End Using
    End Sub

    <Fact>
    Public Sub NewIDsFollowTheLargestKeyOrStartAtOne()
        Using App As New Program
            ' On empty tables each new ID is 1. GetNewEmployeeID gives 2 because employee 1
            ' already exists.
            Assert.Equal(1L, GetMaxID("Patients", "MRN"))
            Assert.Equal(1L, GetNewProductID())
            Assert.Equal(2L, GetNewEmployeeID())
            Assert.Equal(1L, GetNewTransactionJournalID("1"))
            Program.Execute("Insert Into Patients (MRN, Name) Values (7, 'Ali')")
            Program.Execute("Insert Into ProductsManager (Code, Name, CompanyCode) Values (12, 'Soap', 1)")
            Program.Execute("Insert Into Journal (JournalID, LineNo, CompanyCode) Values (4, 1, 1)")
            Program.Execute("Insert Into Journal (JournalID, LineNo, CompanyCode) Values (9, 1, 2)")
            Assert.Equal(8L, GetMaxID("Patients", "MRN"))
            Assert.Equal(13L, GetNewProductID())
            ' The largest keys are 7, 12 and 4, giving 8, 13 and 5. Journal 9 belongs to company
            ' 2, so company 1's next ID ignores it.
            Assert.Equal(5L, GetNewTransactionJournalID("1"))
        End Using
    End Sub

    <Fact>
    Public Sub BarcodeCheckDigitIsDroppedOnlyWhenRight()
        ' In 036000291452 the check digit 2 is right: odd-place digits 14 times 3 plus even-place
        ' digits 16 gives 58, and 60 minus 58 is 2. So the digit is dropped after trimming.
        Assert.Equal("03600029145", GetBarcodeCorrect(" 036000291452 "))
        Assert.Equal("03600029145", GetBarcodeCorrect("0036000291452"))
        ' The last digit 3 does not match the computed 2, so the code is kept whole.
        Assert.Equal("036000291453", GetBarcodeCorrect("036000291453"))
        Assert.Equal("ABC-1", GetBarcodeCorrect("ABC-1 "))
    End Sub

    ''' <summary>Posts one line as the bill and return screens do: balance before, the posting, balance after, the journal line.</summary>
    Private Shared Sub Post(ByVal DB As DBConn, ByVal JournalID As Long, ByVal AccountCode As String, ByVal Side As AccountTypes, ByVal Debit As Double, ByVal Credit As Double)
        Dim Opening As Double = GetAccountClosingBalance(AccountCode, g_SelectedCompanyCode, DB)
        DebitOrCreditAccount(AccountCode, Side, g_SelectedCompanyCode, Debit, Credit, DB)
        Dim Closing As Double = GetAccountClosingBalance(AccountCode, g_SelectedCompanyCode, DB)
        ' Both balances are read through the same DB, so they see the uncommitted postings of the
        ' open transaction.
        InsertJournalEntry(JournalID, CStandardDate(Now), GetSourceName(Sources.Purchase_Bill), 1, AccountCode, -1, -1, 0, -1, -1, -1, -1, "Bill 1", Debit, Credit, Opening, Closing, g_SelectedCompanyCode, DB, "")
    End Sub

    <Fact>
    Public Sub JournalEntryLinesBalanceAndMoveTheirAccounts()
        Using App As New Program
            Const Inventory = "100-001-002-001", Payable = "200-001-001-001", Cash = "100-001-001-001"
            Dim DB As New DBConn
            Try
                DB.Open()
                DB.BeginTransaction(IsolationLevel.ReadCommitted)
                Dim ID As Long = GetNewTransactionJournalID(g_SelectedCompanyCode)
                ' Inventory goes 0 to 250, Payable 0 to 250, then down to 150 with the debit of
                ' 100, and Cash 0 to -100. Debits and credits each total 350.
                Post(DB, ID, Inventory, AccountTypes.Debitor, 250, 0)
                Post(DB, ID, Payable, AccountTypes.Creditor, 0, 250)
                Post(DB, ID, Payable, AccountTypes.Creditor, 100, 0)
                Post(DB, ID, Cash, AccountTypes.Debitor, 0, 100)
                DB.CommitTransaction()

                DB.BeginTransaction(IsolationLevel.ReadCommitted)
                ' Posting to an account code that does not exist must throw. The rollback then
                ' leaves only the four committed lines.
                Assert.ThrowsAny(Of Exception)(Sub() Post(DB, ID + 1, "999-999", AccountTypes.Debitor, 10, 0))
                DB.RollbackTransaction()
            Finally
                DB.Close()
            End Try

            Dim Lines = Program.Query("Select LineNo, AccountCode, Debit, Credit, OpeningBalance, ClosingBalance From Journal Order By LineNo").Rows.Cast(Of DataRow).ToList()
            Assert.Equal({1L, 2L, 3L, 4L}, Lines.Select(Function(r) CLng(r("LineNo"))))
            Assert.Equal(350.0, Lines.Sum(Function(r) CDbl(r("Debit"))))
            Assert.Equal(350.0, Lines.Sum(Function(r) CDbl(r("Credit"))))
            ' The third line, Payable's debit of 100, opens at 250 and closes at 150.
            Assert.Equal({250.0, 150.0}, {CDbl(Lines(2)("OpeningBalance")), CDbl(Lines(2)("ClosingBalance"))})
            Assert.Equal(250.0, GetAccountClosingBalance(Inventory, "1"))
            Assert.Equal(150.0, GetAccountClosingBalance(Payable, "1"))
            Assert.Equal(-100.0, GetAccountClosingBalance(Cash, "1"))
            Assert.Equal(0.0, GetAccountClosingBalance("400-001-001-001", "1"))
        End Using
    End Sub

End Class
