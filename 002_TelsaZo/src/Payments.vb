''' <summary>
''' Records a payment to a supplier from a cash or bank account. The callers set SupplierCode (and
''' PaidAmount when the bill had an amount paid) before ShowDialog. Saving lowers the supplier's
''' balance and posts a two-line journal entry: the supplier's payable account takes the opposite
''' side of the bill's supplier line, and the chosen account gives up the cash.
''' </summary>
Public Class Payments
    Public SupplierCode As Integer = -1
    Public PaidAmount As Double = 0
    ''' <summary>
    ''' A payment opened from a bill is for that bill's supplier only, so the supplier is locked.
    ''' </summary>
    Public bFromPurchaseBill As Boolean = False

    Private Sub Payments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateSuppliers()
        PopulateAccountsCombo()
        Me.lkpSuppliers.Properties.ReadOnly = bFromPurchaseBill
        If SupplierCode <> -1 Then Me.lkpSuppliers.EditValue = CLng(SupplierCode)
        ' The petty cash account is offered first; any other cash or bank account can be picked.
        Me.lkpPaymentAccount.EditValue = GetDefaultPettyCashAccount()
        Me.txtAmount.Text = Format(PaidAmount, "0.00")
    End Sub

    Sub PopulateSuppliers()
        XtraSuiteFunctions.LookupEdit_Load(Me.lkpSuppliers, _
            ExecuteDataTable("Select Code, Name From Suppliers Where IsActive=1 Order By Name"), _
            "Code", "Name", "Code,Name", "Code,Name", "100,170", 270, 10, "Name", "")
    End Sub

    Sub PopulateAccountsCombo()
        XtraSuiteFunctions.LookupEdit_Load(Me.lkpPaymentAccount, _
            GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Assets), _
            "AccountCode", "AccountCodeName", _
            "AccountCode,AccountName,AccountType", _
            "Account Code,Account Name,Account Type", "100,130,100", 330, 10, _
            "AccountCode", "AccountCode <> ''")
    End Sub

    Private Sub lkpSuppliers_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkpSuppliers.EditValueChanged
        If Me.lkpSuppliers.EditValue Is Nothing Then
            Me.txtBalance.Text = ""
        Else
            Me.txtBalance.Text = Format(GetSupplierBalance(Me.lkpSuppliers.EditValue, Nothing), "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Checks supplier, account and amount, then in one transaction lowers the supplier's balance
    ''' and posts both journal lines under a new journal ID. Each line reads the account's balance
    ''' before and after posting, as PurchaseBill's SaveBill does. The dialog closes after a save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Me.lkpSuppliers.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please select some supplier.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Me.lkpSuppliers.Focus()
            Exit Sub
        End If
        If Me.lkpPaymentAccount.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please select some account", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Me.lkpPaymentAccount.Focus()
            Exit Sub
        End If
        If Not IsNumericGreaterThanZero(Me.txtAmount.Text) Then
            ShowMessageToast(Me, "Please enter amount", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Me.txtAmount.Focus()
            Exit Sub
        End If

        Dim Amount As Double = CDbl(Me.txtAmount.Text)
        Dim conn As New DBConn
        Try
            conn.Open()

            Dim JournalEntryID As Long = GetNewTransactionJournalID(g_SelectedCompanyCode)
            Dim SupplierAccount As String = GetSupplierPaymentAccount(Me.lkpSuppliers.EditValue, True)
            Dim PaymentAccount As String = CStr(Me.lkpPaymentAccount.EditValue)

            conn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The reverse of the bill's "Balance = Balance + total".
            conn.AddParameter("@Amount", Amount)
            conn.AddParameter("@Code", Me.lkpSuppliers.EditValue)
            conn.ExecuteNonQuery("Update Suppliers Set Balance = Balance - @Amount Where Code=@Code")
            conn.ClearParameters()

            Dim _Date As String = CStandardDate(dtpDate.Value)
            Dim _Source As String = GetSourceName(Sources.Supplier_Payment)
            Dim _AccountNo As Long = Me.lkpSuppliers.EditValue
            Dim _AccountDetail As String = If(Me.txtNarration.Text = "", "Payment to " & Me.lkpSuppliers.Text, Me.txtNarration.Text)
            Dim _AccountCode As String
            Dim _DebitAmount, _CreditAmount As Double

            ' The supplier's payable account is debited: the supplier is owed less.
            _AccountCode = SupplierAccount
            _DebitAmount = Amount
            _CreditAmount = 0
            g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
            g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, AccountTypes.Creditor, g_SelectedCompanyCode, _DebitAmount, _CreditAmount, conn)
            g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
            InsertJournalEntry(JournalEntryID, _Date, _Source, JournalEntryID, _AccountCode, _AccountNo, -1, -1, -1, -1, -1, -1, _AccountDetail, _DebitAmount, _CreditAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, "")

            ' The cash or bank account is credited with the same amount.
            _AccountCode = PaymentAccount
            _DebitAmount = 0
            _CreditAmount = Amount
            g_AccountOpeningBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
            g_DebitOrCreditAmount = DebitOrCreditAccount(_AccountCode, AccountTypes.Debitor, g_SelectedCompanyCode, _DebitAmount, _CreditAmount, conn)
            g_AccountClosingBalance = GetAccountClosingBalance(_AccountCode, g_SelectedCompanyCode, conn)
            InsertJournalEntry(JournalEntryID, _Date, _Source, JournalEntryID, _AccountCode, _AccountNo, -1, -1, -1, -1, -1, -1, _AccountDetail, _DebitAmount, _CreditAmount, g_AccountOpeningBalance, g_AccountClosingBalance, g_SelectedCompanyCode, conn, "")

            conn.CommitTransaction()

            ShowMessageToast(Me, "Payment Saved.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            conn.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
End Class
