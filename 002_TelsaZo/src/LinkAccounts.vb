Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Lists the selected company's system accounting functions with ID of 8 or more in a grid and lets
''' the user pick a ledger account for each from a lookup editor. The lookup editor is rebuilt on
''' load and after its Refresh or Add button is used. Saving validates rows whose ID is in a fixed
''' list, then writes each linked row. Closing the form runs CheckForNULLSystemAccounts again and
''' exits the whole application while it reports missing links, so the grid must be saved before
''' closing.
''' </summary>
Public Class LinkAccounts
    Dim lkpAccounts As RepositoryItemLookUpEdit
    Private Sub LinkAccounts_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any positive count from CheckForNULLSystemAccounts ends the application, even when the
        ' OK button caused the close.
        If CheckForNULLSystemAccounts() > 0 Then
            Application.Exit()
        End If
    End Sub
    Private Sub LinkAccounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ds As New DataSet

        ' The column aliases are looked up by name throughout this class, so renaming them breaks
        ' the column settings and the save loop. Single quotes in the company code are doubled
        ' before concatenation.
        FillDevexGrid(GridControl1, GridView1, "select ID, NameAccountToLink as [System Accounting Function], CodeLinkedAccount as AccountCode from linkedaccounts Where CompanyCode='" & Replace(g_SelectedCompanyCode, "'", "''") & "' and ID>=8 Order By ID", "", "", False, False, ds)

        ' Must run after the grid is filled, because it sets the editor on the AccountCode column
        ' that the query creates.
        PopulateAccountsLookupEdit()

        GridView1.Columns("ID").Visible = False

        GridView1.Columns("System Accounting Function").OptionsColumn.ReadOnly = True

        GridView1.Columns("AccountCode").Width = 200

        If g_bCustomChartOfAccountsSetup = False Then
            GridView1.Columns(2).OptionsColumn.ReadOnly = True
            btnSave.Text = "OK"
        Else
            btnSave.Text = "Save Changes"
        End If

        ' Or evaluates both sides, so CheckForNULLSystemAccounts is always called here. The label
        ' stays only when custom setup is on and links are missing.
        If g_bCustomChartOfAccountsSetup = False Or CheckForNULLSystemAccounts() = 0 Then lblMessage.Visible = False

    End Sub
    Private Sub RepositryLookupEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)

        ' Buttons are told apart by caption text, so changing a caption makes its branch do
        ' nothing.
        If e.Button.Caption = "Refresh" Then
            PopulateAccountsLookupEdit()
        ElseIf e.Button.Caption = "Add" Then
            Dim frmAdd As New ChartOfAccounts
            ' The list is rebuilt after the dialog closes, so accounts added there become
            ' selectable.
            frmAdd.ShowDialog()
            frmAdd.Dispose()
            PopulateAccountsLookupEdit()
        End If
    End Sub
    Public Sub PopulateAccountsLookupEdit()
        ' A new repository item replaces the column editor on every call, and the handler is
        ' attached to that new item.
        lkpAccounts = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        RepositoryItemLookupEdit_Load(lkpAccounts, _
                                      GetAllAccountsListExcludingHeaders(g_SelectedCompanyCode), _
                                       "AccountCode", "AccountCodeName", _
                                       "AccountCode,AccountName,AccountType", _
                                       "Account Code,Account Name,Account Type", _
                                       "100,130,100", _
                                       330, 10, "AccountCode", "AccountCode <> ''")

        RepositryItemLookupEdit_AddNewAndRefreshButtons(lkpAccounts)

        AddHandler lkpAccounts.ButtonClick, AddressOf RepositryLookupEdit_ButtonClick

        GridView1.Columns("AccountCode").ColumnEdit = lkpAccounts

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Without custom setup nothing is saved; the close still triggers the FormClosing check.
        If g_bCustomChartOfAccountsSetup = False Then
            Me.Close()
            Exit Sub
        End If

        Dim systemAccountsThatShouldNotBeHeaderAccounts As New List(Of Integer)
        systemAccountsThatShouldNotBeHeaderAccounts.Add(17)
        systemAccountsThatShouldNotBeHeaderAccounts.Add(18)
        systemAccountsThatShouldNotBeHeaderAccounts.Add(19)
        systemAccountsThatShouldNotBeHeaderAccounts.Add(20)
        systemAccountsThatShouldNotBeHeaderAccounts.Add(11)
        systemAccountsThatShouldNotBeHeaderAccounts.Add(13)

        ' Rows whose AccountCode is Nothing or DBNull are skipped and never written.
        For i As Integer = 0 To GridView1.RowCount - 1
            If Not GridView1.GetRowCellValue(i, "AccountCode") Is DBNull.Value _
            AndAlso Not GridView1.GetRowCellValue(i, "AccountCode") Is Nothing Then

                Dim AccountName As String = CType(GridView1.GetRowCellValue(i, "System Accounting Function"), String)
                Dim AccountCode As String = CType(GridView1.GetRowCellValue(i, "AccountCode"), String)
                Dim AccountID As Integer = CType(GridView1.GetRowCellValue(i, "ID"), Integer)

                ' Example: row ID 17 linked to an account of level 3 shows a toast and is not
                ' saved; row ID 9 is not in the list and is saved with no checks.
                If g_bCustomChartOfAccountsSetup = True And systemAccountsThatShouldNotBeHeaderAccounts.Contains(AccountID) Then
                    If GetAccountLevel(AccountCode) = 3 Then
                        ShowMessageToast(Me, "For header accounts please link account which is not on the last level.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        Continue For
                    End If
                    If GetAccountClosingBalance(AccountCode, g_SelectedCompanyCode, Nothing) <> 0 Then
                        ShowMessageToast(Me, "For header accounts please link account which has zero closing balance.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        Continue For
                    End If
                End If

                Update_LinkedAccounts(AccountName, AccountCode, g_SelectedCompanyCode)
            End If
        Next
        FillLinkedAccountsDataSet()
        ' Shown after the loop whether or not any row was skipped.
        ShowMessageToast(Me, "Changes Saved.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

    End Sub

End Class
