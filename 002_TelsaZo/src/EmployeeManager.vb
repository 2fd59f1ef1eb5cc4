' Runs a Windows Forms screen that keeps rows of the EmployeeManager table and posts cash
' movements for the employee selected in the list. On load, the screen fills the country combo,
' the payables-account lookup and the list of active employee names, and proposes a new employee
' code. Choosing a name reloads every field from the database. Update, delete, pay, receive and
' salary all find the employee by the selected list text, so add, update and delete edit the list
' directly to keep it matching the table. Each handler opens its own DBConn and closes it in
' Finally. The three money handlers wrap their writes in one transaction that is rolled back on
' any exception.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Public Class EmployeeManager
    Private Sub txtBalance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBalance.TextChanged
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub EmployeeManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With automatic party ledgers, btnAdd_Click creates the payables account itself, so the
        ' lookup is disabled to stop a manual choice.
        If g_bAutomaticPartyLedgers = True Then
            lkpPayablesAccount.Enabled = False
        End If

        Populatecountries()
        ' The lookup's ButtonClick handler below reacts only to buttons captioned "Refresh" or
        ' "Add".
        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(lkpPayablesAccount)
        PopulateAccountsCombo()
        Dim db As New DBConn
        Try

            db.Open()
            ' Only active employees are listed. The names shown here are the key that the update,
            ' delete and money handlers later use to find a row.
            Dim dt As DataTable = db.ExecuteDataTable("Select Name From EmployeeManager Where IsActive=1 Order By Name")
            For Each dr As DataRow In dt.Rows
                Me.ListEmployees.Items.Add(dr("Name"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
        ' The field starts out holding a proposed code for a new employee, so Add can be used
        ' straight after opening.
        txtEmployeeCode.Text = GetNewEmployeeID.ToString()
    End Sub

    ''' <summary>
    ''' Rebinds the payables lookup to the leaf liability accounts of the selected company.
    ''' AccountCode is the stored value and AccountCodeName is the text shown, with three columns
    ''' 100, 130 and 100 wide. It is called again after any change that can add an account.
    ''' </summary>
    Sub PopulateAccountsCombo()
        XtraSuiteFunctions.LookupEdit_Load(Me.lkpPayablesAccount, _
            GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Liabilities), _
            "AccountCode", "AccountCodeName", _
            "AccountCode,AccountName,AccountType", _
            "Account Code,Account Name,Account Type", "100,130,100", 330, 10, _
            "AccountCode", "AccountCode <> ''")
    End Sub

    ''' <summary>
    ''' "Refresh" only reloads the list. "Add" opens the chart of accounts modally, disposes it and
    ''' then reloads, so an account created there can be picked at once.
    ''' </summary>
    Private Sub lkpPayablesAccount_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles lkpPayablesAccount.ButtonClick
        If e.Button.Caption = "Refresh" Then
            Me.PopulateAccountsCombo()
        ElseIf e.Button.Caption = "Add" Then
            Dim frm As New ChartOfAccounts
            frm.ShowDialog()
            frm.Dispose()
            Me.PopulateAccountsCombo()
        End If
    End Sub

    ''' <summary>
    ''' Checks the code, then the name, then the password, stopping at the first failure, which
    ''' focuses that field and returns False. A password is needed only when a login is typed: login
    ''' "clerk" with no password fails, while no login and no password passes. It also puts "0.00"
    ''' into blank salary, allowance and balance boxes.
    ''' </summary>
    Function ValidateControls() As Boolean
        If txtEmployeeCode.Text = "" Then
            ShowMessageToast(Me, "Please enter employee code", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            txtEmployeeCode.Focus()

            Return False

        ElseIf txtName.Text = "" Then
            ShowMessageToast(Me, "Please enter employee name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            txtName.Focus()

            Return False

        ElseIf txtLogin.Text.Trim <> "" And txtPassword.Text = "" Then
            ShowMessageToast(Me, "Please enter password", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            txtPassword.Focus()

            Return False

        End If

        ' These defaults matter because the add and update paths convert these texts to numbers,
        ' and an empty string would throw there.
        If txtSalary.Text = "" Then
            txtSalary.Text = "0.00"
        End If
        If txtAllowance.Text = "" Then
            txtAllowance.Text = "0.00"
        End If
        If txtBalance.Text = "" Then
            txtBalance.Text = "0.00"
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checked shows the password as plain text, and unchecked masks each character with an
    ''' asterisk.
    ''' </summary>
    Private Sub chkShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShow.CheckedChanged
        If chkShow.Checked = True Then
            txtPassword.PasswordChar = ""
        Else
            txtPassword.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' Inserts the employee, optionally creates its ledger account, then adds the name to the list
    ''' and resets the form for the next entry. Duplicate-key failures become a friendly toast.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not ValidateControls() Then Exit Sub

        Dim db As New DBConn

        Try
            Dim newAccountName As String = ""

            db.Open()

            ' The role comes from the radio buttons: Admin, otherwise SalesPerson, otherwise
            ' PurchasePerson. The code is converted to Long and salary and allowance to Double,
            ' after ValidateControls has filled any blanks.
            db.ExecuteNonQuery(cmd.GetCommand_EmployeeManager_Insert(CType(txtEmployeeCode.Text, Long), txtName.Text, txtLogin.Text, txtPassword.Text, IIf(rdAdmin.Checked, "Admin", IIf(rdSalesPerson.Checked, "SalesPerson", "PurchasePerson")), txtPhone.Text, txtMobile.Text, txtEmail.Text, txtAddress.Text, txtCity.Text, IIf(cmbCountry.SelectedItem Is Nothing, "", cmbCountry.SelectedItem), CDbl(txtSalary.Text), CDbl(txtAllowance.Text), 0, 1, Date.Now, lkpPayablesAccount.EditValue), True)

            ' A new ledger account is created under the employees header, and its code is written
            ' into the row just inserted, matched by the code still shown in txtEmployeeCode. The
            ' lookup is then reloaded so the new account can be found. newAccountName holds the
            ' account code that AddEmployeeLedgerAccount returns.
            If g_bAutomaticPartyLedgers = True Then
                newAccountName = AddEmployeeLedgerAccount(txtName.Text)
                ' This runs on the same db connection that did the insert.
                ExecuteNonQuery("Update EmployeeManager Set PayableAccountCode='" & newAccountName & "' Where EmployeeCode=" & txtEmployeeCode.Text, db)
                Me.PopulateAccountsCombo()
            End If

            ' The name is appended rather than the list being reloaded, so it sits at the end
            ' until the next load sorts it by name.
            Me.ListEmployees.Items.Add(txtName.Text)

            ShowMessageToast(Me, "Employee Added", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            ' ResetControls clears the fields and proposes the next code, ready for another entry.
            ResetControls()

        Catch ex As Exception

            ' Duplicate codes or names are recognised by the start of the database error message.
            ' Any other error is shown with its message unchanged.
            If (ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY")) Then
                ShowMessageToast(Me, "Either code or name already exists. Please choose some other.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            Else
                MsgBox(ex.Message)
            End If

        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates a Creditor account in the Liabilities group, named after the employee, under the
    ''' account returned by GetEmployeesHeaderAccount. It sits one level below that parent (a level
    ''' 3 parent gives a level 4 account), belongs to the selected company, and its new code is
    ''' returned.
    ''' </summary>
    Function AddEmployeeLedgerAccount(Name As String) As String
        Dim AccountType As String = "Creditor"

        Dim ParentAccountCode As String = GetEmployeesHeaderAccount()

        Dim AccountCode As String = GetNewAccountCode(ParentAccountCode)

        Add_ChartOfAccounts(AccountCode, 0, 0, ParentAccountCode, "", Name, "System Generated Employee Account", 0, 0, AccountType, _
                            "Liabilities", False, False, GetAccountLevel(ParentAccountCode) + 1, False, g_SelectedCompanyCode)
        Return AccountCode
    End Function


    ''' <summary>
    ''' Saves the edited fields for the selected employee. The selected list text, which is still
    ''' the old name, is passed first and the new name second, so a rename reaches the row that was
    ''' loaded.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not ValidateControls() Then Exit Sub

        ' A selection is required because the list text is what identifies the employee being
        ' updated.
        If Me.ListEmployees.SelectedIndex < 0 Then
            ShowMessageToast(Me, "Please select the employee to be updated.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            Exit Sub
        End If

        Dim db As New DBConn

        Try
            db.Open()

            ' Unlike the insert, salary and allowance are passed here as their text, and the code
            ' box is not sent.
            db.ExecuteNonQuery(cmd.GetCommand_EmployeeManager_Update(ListEmployees.SelectedItem, txtName.Text, txtLogin.Text, txtPassword.Text, IIf(rdAdmin.Checked, "Admin", IIf(rdSalesPerson.Checked, "SalesPerson", "PurchasePerson")), txtPhone.Text, txtMobile.Text, txtEmail.Text, txtAddress.Text, txtCity.Text, IIf(cmbCountry.SelectedItem Is Nothing, "", cmbCountry.SelectedItem), txtSalary.Text, txtAllowance.Text, Date.Now, g_SelectedCompanyCode), True)

            ' After a rename, the entry is replaced at the same index so the list position is kept
            ' and the list shows the new name.
            If txtName.Text <> ListEmployees.SelectedItem Then
                Dim i As Integer = ListEmployees.SelectedIndex

                ListEmployees.Items.RemoveAt(i)
                ListEmployees.Items.Insert(i, txtName.Text)
            End If

            ShowMessageToast(Me, "Employee Info Updated", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        Catch ex As Exception

            ' A rename that collides with an existing unique name lands here and produces the same
            ' toast as in add.
            If (ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY")) Then
                ShowMessageToast(Me, "Either code or name already exists. Please choose some other.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            Else
                MsgBox(ex.Message)
            End If
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selection first and then blanks the fields. Any reload triggered by the selection
    ''' change therefore runs before the blanking and cannot refill the cleared boxes. The role
    ''' buttons and the payables lookup keep their current values.
    ''' </summary>
    Sub ResetControls()
        Me.ListEmployees.SelectedIndex = -1

        txtEmployeeCode.Text = ""
        txtName.Text = ""
        txtLogin.Text = ""
        txtPassword.Text = ""
        txtSalary.Text = ""
        txtAllowance.Text = ""
        txtBalance.Text = ""
        txtPhone.Text = ""
        txtMobile.Text = ""
        txtEmail.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        cmbCountry.SelectedIndex = -1

        ' A fresh code is proposed last, so the form is ready for a new employee.
        txtEmployeeCode.Text = GetNewEmployeeID.ToString()
        txtName.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the selected employee after a Yes/No confirmation. The connection is opened before
    ''' the prompt, and answering No closes it without running anything.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Me.ListEmployees.SelectedIndex > -1 Then

            Dim db As New DBConn
            Try
                db.Open()
                If MsgBox("Selected employee would be deleted. Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    ' The row is found by the selected name together with the selected company
                    ' code.
                    db.ExecuteNonQuery(cmd.GetCommand_EmployeeManager_Delete(Me.ListEmployees.SelectedItem, g_SelectedCompanyCode), True)
                    ' The list entry is removed only after the delete command returns without
                    ' throwing, so a failed delete leaves the list unchanged.
                    Me.ListEmployees.Items.RemoveAt(ListEmployees.SelectedIndex)

                    ResetControls()

                    ShowMessageToast(Me, "Employee Deleted", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub

    ''' <summary>
    ''' Reloads all fields from the row whose Name equals the selected text. Single quotes are
    ''' doubled, so Ann's is sent as Ann''s. If several rows share the name, the last one read fills
    ''' the form. With no selection the text is empty and the fields are left alone if no row
    ''' matches.
    ''' </summary>
    Private Sub ListEmployees_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListEmployees.SelectedIndexChanged
        Dim db As New DBConn
        Try
            db.Open()
            Dim dt As DataTable = db.ExecuteDataTable("Select * from EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            For Each dr As DataRow In dt.Rows
                txtEmployeeCode.Text = dr("EmployeeCode")
                txtName.Text = dr("Name")
                txtLogin.Text = dr("Login")
                txtPassword.Text = dr("Password")
                ' The role match ignores case. Any value other than admin or salesperson selects
                ' the purchase-person button.
                If dr("Role").ToString().ToLower() = "admin" Then
                    rdAdmin.Checked = True
                ElseIf dr("Role").ToString().ToLower() = "salesperson" Then
                    rdSalesPerson.Checked = True
                Else
                    rdPurchasePerson.Checked = True
                End If
                txtPhone.Text = dr("Telephone")
                txtMobile.Text = dr("Mobile")
                txtEmail.Text = dr("Email")
                txtAddress.Text = dr("Address")
                txtCity.Text = dr("City")

                ' An empty country clears the combo. Otherwise the stored text is selected, which
                ' needs that country to be among the items loaded by Populatecountries.
                If dr("Country") = String.Empty Or dr("Country") Is DBNull.Value Then
                    cmbCountry.SelectedIndex = -1
                Else
                    cmbCountry.SelectedItem = dr("Country")
                End If


                ' Salary and allowances are shown with two decimals and thousands separators.
                txtSalary.Text = CType(dr("Salary"), Double).ToString("N2")
                txtAllowance.Text = CType(dr("Allowances"), Double).ToString("N2")
                ' The stored balance is shown negated. Multiplying the N2 text by -1 turns it back
                ' into a number, so the N2 format is lost: a stored -40 displays as 40 and a
                ' stored 25 as -25.
                txtBalance.Text = CType(dr("Balance"), Double).ToString("N2") * -1
                ' The payables lookup is set to the employee's stored account code.
                Me.lkpPayablesAccount.EditValue = dr("PayableAccountCode")
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub txtSelectEmployee_GotFocus(sender As Object, e As System.EventArgs) Handles txtSelectEmployee.GotFocus
        ' The hint text is cleared on first focus so typing starts from an empty box.
        If txtSelectEmployee.Text = "<Select Employee by Typing the Name>" Then
            txtSelectEmployee.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Incremental search: on each key, FindString selects the first name starting with the typed
    ''' text, ignoring case, and -1 clears the selection when nothing matches. Each change fires the
    ''' selection handler, which reloads the fields.
    ''' </summary>
    Private Sub txtSelectEmployee_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSelectEmployee.KeyUp
        Try
            If txtSelectEmployee.Text <> "<Select Employee by Typing the Name>" Then
                Me.ListEmployees.SelectedIndex = Me.ListEmployees.FindString(txtSelectEmployee.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSelectEmployee_TextChanged(sender As Object, e As System.EventArgs) Handles txtSelectEmployee.TextChanged

    End Sub

    ''' <summary>
    ''' Pays an amount from the chosen account to the selected employee. It adds the amount to the
    ''' employee's Balance, credits the chosen account, and moves the amount between Payables and
    ''' Receivables according to the sign of the balance before payment. The amount must be numeric
    ''' and nonzero.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As System.EventArgs) Handles Button5.Click
        If ListEmployees.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select some employee", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If
        If cmbAccounts.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select some account", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            cmbAccounts.Focus()
            Exit Sub
        End If
        If txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CType(txtAmount.Text, Double) = 0 Then
            ShowMessageToast(Me, "Please enter amount", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        Dim db As New DBConn
        Try
            db.Open()
            ' All reads and writes below share one ReadCommitted transaction, so the Catch
            ' rollback undoes the balance change and every posting together.
            db.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The balance before the update is read first. That value decides which of the three
            ' branches below runs.
            Dim PreviousVal As Double = db.ExecuteScalar("Select Balance From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            ' Amounts are written with the invariant culture, so the SQL always uses "." as the
            ' decimal point whatever the user's regional settings.
            db.ExecuteNonQuery("Update EmployeeManager Set Balance=Balance+" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            ' One transaction ID is shared by every entry this payment posts, so they group
            ' together. The same db object is passed in.
            Dim TransactionID As Long = GetNewTransactionID(db)
            ' The chosen account gets an entry with the amount in the first amount position, and
            ' its AccountValue falls by the same amount.
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Employee_Payments), -1, GetSourceName(Sources.Employee_Payments), CType(txtAmount.Text, Double), 0), True)
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='" + Replace(CStr(cmbAccounts.SelectedItem), "'", "''") + "'")
            ' Three cases follow. Balance 50 and pay 100: Receivables rises 100. Balance -300 and
            ' pay 100: Payables falls 100. Balance -300 and pay 500: Payables falls 300 and
            ' Receivables rises 200, leaving Balance at 200.
            If PreviousVal >= 0 Then
                ' Previous amount was positive and we lost it.
                db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Receivables", GetSourceName(Sources.Employee_Payments), -1, GetSourceName(Sources.Employee_Payments), 0, CType(txtAmount.Text, Double)), True)
                db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Receivables'")
            Else
                'previous amount was negative, we get it
                If PreviousVal < 0 And CType(txtAmount.Text, Double) < (-1 * PreviousVal) Then
                    db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Payables", GetSourceName(Sources.Employee_Payments), -1, GetSourceName(Sources.Employee_Payments), CType(txtAmount.Text, Double), 0), True)
                    db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Payables'")
                Else
                    ' The payment covers the whole negative balance. Payables is cleared by the
                    ' old balance, and only the excess, the amount minus the balance's absolute
                    ' value, goes to Receivables.
                    db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Payables", GetSourceName(Sources.Employee_Payments), -1, GetSourceName(Sources.Employee_Payments), -1 * PreviousVal, 0), True)
                    db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + (-1 * PreviousVal).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Payables'")
                    db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Receivables", GetSourceName(Sources.Employee_Payments), -1, GetSourceName(Sources.Employee_Payments), 0, CType(txtAmount.Text, Double) - (-1 * PreviousVal)), True)
                    db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + (CType(txtAmount.Text, Double) - ((-1 * PreviousVal))).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Receivables'")
                End If
            End If
            db.CommitTransaction()
            ShowMessageToast(Me, "Amount Paid to Employee.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

        Catch ex As Exception
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Receives an amount from the selected employee into the chosen account. It mirrors
    ''' Button5_Click: Balance falls, the chosen account rises, and Payables or Receivables are
    ''' adjusted by the balance's sign before receipt, all within one rolled-back-on-error
    ''' transaction.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As System.EventArgs) Handles Button6.Click
        If ListEmployees.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select some employee", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If
        If cmbAccounts.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select some account", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            cmbAccounts.Focus()
            Exit Sub
        End If
        If txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CType(txtAmount.Text, Double) = 0 Then
            ShowMessageToast(Me, "Please enter amount", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If
        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim PreviousVal As Double = db.ExecuteScalar("Select Balance From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            ' The receipt subtracts from Balance, the opposite direction to Button5_Click.
            db.ExecuteNonQuery("Update EmployeeManager Set Balance=Balance-" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            Dim TransactionID As Long = GetNewTransactionID(db)
            ' The chosen account gets an entry with the amount in the second amount position, and
            ' its AccountValue rises.
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), 0, CType(txtAmount.Text, Double)), True)
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='" + Replace(CStr(cmbAccounts.SelectedItem), "'", "''") + "'")
            ' Three cases follow. Balance -50 and receive 100: Payables rises 100. Balance 200 and
            ' receive 50: Receivables falls 50. Balance 200 and receive 500: Receivables falls 200
            ' and Payables rises 300, leaving Balance at -300.
            If PreviousVal <= 0 Then
                ' Previous amount was negative and we gave to employee.
                ' Show Account Payable amount.
                db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Payables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), 0, CType(txtAmount.Text, Double)), True)
                db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Payables'")
            Else
                'previous amount was positive, we receive it
                ' Show Account Receivable amount
                If PreviousVal > 0 And CType(txtAmount.Text, Double) < PreviousVal Then
                    db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Receivables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), CType(txtAmount.Text, Double), 0), True)
                    db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + CType(txtAmount.Text, Double).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Receivables'")
                Else
                    ' The receipt meets or exceeds the positive balance. The excess over the
                    ' balance goes to Payables, and Receivables is reduced by the whole old
                    ' balance.
                    db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Payables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), 0, CType(txtAmount.Text, Double) - PreviousVal), True)
                    db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" + (CType(txtAmount.Text, Double) - PreviousVal).ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Payables'")
                    db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, "Receivables", GetSourceName(Sources.Receive_Employee), -1, GetSourceName(Sources.Receive_Employee), PreviousVal, 0), True)
                    db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + PreviousVal.ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='Receivables'")
                End If
            End If
            db.CommitTransaction()
            ShowMessageToast(Me, "Amount received from Employee.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        Catch ex As Exception
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Pays one salary, Salary plus Allowances read from the employee's row (for example 1000 + 150
    ''' = 1150), out of the chosen account. This posts one entry and reduces that account only.
    ''' txtAmount is not used, and Balance, Payables and Receivables are not touched.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As System.EventArgs) Handles Button7.Click
        If ListEmployees.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select some employee", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If
        If cmbAccounts.SelectedIndex = -1 Then
            ShowMessageToast(Me, "Please select some account", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            cmbAccounts.Focus()
            Exit Sub
        End If

        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Both values are read inside the transaction and found by the selected name, with
            ' quotes doubled as elsewhere.
            Dim Salary As Double = db.ExecuteScalar("Select Salary From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            Dim Allowance As Double = db.ExecuteScalar("Select Allowances From EmployeeManager Where Name='" + Replace(CStr(ListEmployees.SelectedItem), "'", "''") + "'")
            Dim Amount As Double = Salary + Allowance
            Dim TransactionID As Long = GetNewTransactionID(db)
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(TransactionID, Now, cmbAccounts.SelectedItem, GetSourceName(Sources.Monthly_Salaries), -1, GetSourceName(Sources.Monthly_Salaries), Amount, 0), True)
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" + Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) + " Where AccountName='" + Replace(CStr(cmbAccounts.SelectedItem), "'", "''") + "'")
            db.CommitTransaction()
            ShowMessageToast(Me, "Salary Paid.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        Catch ex As Exception
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the countries form modally, then reloads the combo so countries added there can be
    ''' chosen.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
        Countries.ShowDialog()
        Populatecountries()
    End Sub
    ''' <summary>
    ''' Clears the combo before filling it, so repeated calls do not add duplicates. Sorted keeps
    ''' the items alphabetical even if they are added later.
    ''' </summary>
    Private Sub Populatecountries()
        Me.cmbCountry.Items.Clear()
        Me.cmbCountry.Sorted = True
        Dim db As New DBConn
        Try
            db.Open()
            Dim dt As DataTable = db.ExecuteDataTable("Select Country From Countries Order By Country")
            For Each dr As DataRow In dt.Rows
                Me.cmbCountry.Items.Add(dr("Country"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
End Class
