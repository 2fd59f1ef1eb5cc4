Imports System.Data
Imports System.Data.SqlServerCe
Partial Public Class ProductsManager
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Normalises the code box through Decimal with the invariant culture, so it can be put into
    ''' SQL unquoted as a number: "1,250" becomes "1250" and " 007 " becomes "7". Empty or
    ''' non-numeric text throws FormatException, which the callers' Catch blocks turn into a
    ''' message.
    ''' </summary>
    Private Function ProductCodeLiteral() As String
        Return Decimal.Parse(txtCode.Text, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Writes one ProductAttributes row per picker that has a value, as (product code, value,
    ''' padded picker name), on a connection opened here and closed in Finally; pickers left at
    ''' Nothing add no row.
    ''' </summary>
    Public Sub ProductAttributes()
        Dim cnLocal As New DBConn
        Try
            cnLocal.Open()
            ' The inserts run under this ReadCommitted transaction, which the Catch rolls back
            ' when a statement fails.
            cnLocal.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Computed once before the inserts, so a bad code fails before any row is written.
            Dim productCode As String = ProductCodeLiteral()
            If SearchLookUpEdit1.EditValue IsNot Nothing Then
                ' Single quotes in the value are doubled so the text stays one SQL string literal.
                ' The third column is the tag that ListProducts_SelectedIndexChanged compares
                ' against.
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit1.EditValue).Replace("'", "''") & "',' SearchLookUpEdit1 ')")
            End If
            If SearchLookUpEdit2.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit2.EditValue).Replace("'", "''") & "',' SearchLookUpEdit2 ')")
            End If
            If SearchLookUpEdit3.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit3.EditValue).Replace("'", "''") & "',' SearchLookUpEdit3 ')")
            End If
            If SearchLookUpEdit4.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit4.EditValue).Replace("'", "''") & "',' SearchLookUpEdit4 ')")
            End If
            If SearchLookUpEdit5.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit5.EditValue).Replace("'", "''") & "',' SearchLookUpEdit5 ')")
            End If
            If SearchLookUpEdit6.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit6.EditValue).Replace("'", "''") & "',' SearchLookUpEdit6 ')")
            End If
            If SearchLookUpEdit7.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit7.EditValue).Replace("'", "''") & "',' SearchLookUpEdit7 ')")
            End If
            If SearchLookUpEdit8.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit8.EditValue).Replace("'", "''") & "',' SearchLookUpEdit8 ')")
            End If
            If SearchLookUpEdit9.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit9.EditValue).Replace("'", "''") & "',' SearchLookUpEdit9 ')")
            End If
            If SearchLookUpEdit10.EditValue IsNot Nothing Then
                cnLocal.ExecuteNonQuery("Insert into ProductAttributes Values(" & productCode & ",'" & Convert.ToString(SearchLookUpEdit10.EditValue).Replace("'", "''") & "',' SearchLookUpEdit10 ')")
            End If
            cnLocal.CommitTransaction()

        Catch ex As Exception
            cnLocal.RollbackTransaction()
            ' Primary- or unique-key violations get a friendly toast, since a duplicate code or
            ' name is the expected cause. Any other error shows its raw message.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                ShowMessageToast(Me, "Either code or name already exists. Please choose some other.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            cnLocal.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Creates three ledger accounts named after the product, in this fixed order: inventory
    ''' (Assets), cost of goods sold (Expenses) and sales (Income). Each one goes under its
    ''' configured header account, and its new code is stored on the product row matching txtCode.
    ''' Returns False when a header is not configured or any step throws. Accounts made before that
    ''' point stay created and stay linked to the product.
    ''' </summary>
    Public Function AddInventoryLedgerAccounts(ByVal Name As String, ByRef dbCon As DBConn) As Boolean
        Dim Ret As Boolean = True
        Try

            Dim AccountName As String
            Dim AccountType As String
            Dim ParentAcc As String

            AccountType = "Debitor"
            ' A missing inventory header ends the method before anything is created. Exit Try
            ' jumps straight to Return Ret.
            ParentAcc = GetInventoryHeaderAccount()

            If ParentAcc Is DBNull.Value OrElse ParentAcc Is Nothing Then
                Ret = False
                Exit Try
            End If

            ' The new account sits one level below its header, so a header at level 2 gives a
            ' child at level 3. Inventory and COGS are Debitor accounts and the sales account is
            ' Creditor.
            AccountName = GetNewAccountCode(ParentAcc)
            Add_ChartOfAccounts(AccountName, 0, 0, ParentAcc, "", Name, "System Generated Inventory Account", 0, 0, AccountType, "Assets", False, False, GetAccountLevel(ParentAcc) + 1, False, g_SelectedCompanyCode)
            ' The product-row updates go through the caller's dbCon, while the account rows are
            ' added by Add_ChartOfAccounts without it.
            ExecuteNonQuery("Update ProductsManager Set InventoryAccountCode='" & AccountName & "' Where Code=" & ProductCodeLiteral(), dbCon)
            AccountType = "Debitor"
            ParentAcc = GetCostOfGoodsSoldHeaderAccount()

            ' Reaching this check means the inventory account already exists and is linked.
            ' Returning False here leaves it in place.
            If ParentAcc Is DBNull.Value OrElse ParentAcc Is Nothing Then
                Ret = False
                Exit Try
            End If

            AccountName = GetNewAccountCode(ParentAcc)
            Add_ChartOfAccounts(AccountName, 0, 0, ParentAcc, "", Name, "System Generated COGS Account", 0, 0, AccountType, "Expenses", False, False, GetAccountLevel(ParentAcc) + 1, False, g_SelectedCompanyCode)
            ExecuteNonQuery("Update ProductsManager Set COGSAccountCode='" & AccountName & "' Where Code=" & ProductCodeLiteral(), dbCon)

            AccountType = "Creditor"
            ParentAcc = GetSalesHeaderAccount()

            ' The sales header is checked last, so a failure here leaves the inventory and COGS
            ' accounts created and linked.
            If ParentAcc Is DBNull.Value OrElse ParentAcc Is Nothing Then
                Ret = False
                Exit Try
            End If

            AccountName = GetNewAccountCode(ParentAcc)
            Add_ChartOfAccounts(AccountName, 0, 0, ParentAcc, "", Name, "System Generated Inventory Sales Account", 0, 0, AccountType, "Income", False, False, GetAccountLevel(ParentAcc) + 1, False, g_SelectedCompanyCode)
            ExecuteNonQuery("Update ProductsManager Set IncomeAccountCode='" & AccountName & "' Where Code=" & ProductCodeLiteral(), dbCon)

        Catch ex As Exception
            ' Any exception is shown to the user and reported as False instead of being rethrown.
            MsgBox(ex.Message)
            Ret = False
        End Try
        Return Ret
    End Function
    ''' <summary>
    ''' Fills every field from the ProductsManager row(s) whose name matches the selection within
    ''' the selected company. If several rows match, the last one's values remain in the controls.
    ''' Errors, including malformed PackQuantity text, are shown in a message box, and the
    ''' connection is always closed.
    ''' </summary>
    Private Sub ListProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListProducts.SelectedIndexChanged
        Dim delim As Char() = {"x"c, "X"c}
        chkIsActive.Enabled = True
        Dim cnLocal As New DBConn
        Dim PackQty As Integer
        Try
            cnLocal.Open()
            ' Attribute pickers are loaded only in the item-level attributes mode. In other modes
            ' they keep whatever they held before.
            If g_AttributesCategory = "Item Level Attributes" Then
                Dim dt1 As DataTable = cnLocal.ExecuteDataTable("Select Code from ProductsManager Where Name='" + Convert.ToString(ListProducts.SelectedItem).Replace("'", "''") + "' And CompanyCode=" & g_SelectedCompanyCode)
                For Each r As DataRow In dt1.Rows

                    Dim ProductCode As String
                    ProductCode = r("Code")
                    ' All ten pickers are cleared before matching rows are applied, so a picker
                    ' with no stored row ends empty rather than showing the previous product's
                    ' value.
                    SearchLookUpEdit1.EditValue = Nothing
                    SearchLookUpEdit2.EditValue = Nothing
                    SearchLookUpEdit3.EditValue = Nothing
                    SearchLookUpEdit4.EditValue = Nothing
                    SearchLookUpEdit5.EditValue = Nothing
                    SearchLookUpEdit6.EditValue = Nothing
                    SearchLookUpEdit7.EditValue = Nothing
                    SearchLookUpEdit8.EditValue = Nothing
                    SearchLookUpEdit9.EditValue = Nothing
                    SearchLookUpEdit10.EditValue = Nothing


                    ' Here the code is compared as a quoted string. The tags below must match the
                    ' padded names exactly, spaces included.
                    Dim dtProdAtt As DataTable = cnLocal.ExecuteDataTable("Select * from ProductAttributes Where ProductCode ='" + ProductCode + "'")
                    For Each rAtt As DataRow In dtProdAtt.Rows
                        If rAtt("Lookupedit") = " SearchLookUpEdit1 " Then SearchLookUpEdit1.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit2 " Then SearchLookUpEdit2.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit3 " Then SearchLookUpEdit3.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit4 " Then SearchLookUpEdit4.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit5 " Then SearchLookUpEdit5.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit6 " Then SearchLookUpEdit6.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit7 " Then SearchLookUpEdit7.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit8 " Then SearchLookUpEdit8.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit9 " Then SearchLookUpEdit9.EditValue = rAtt("Value")
                        If rAtt("Lookupedit") = " SearchLookUpEdit10 " Then SearchLookUpEdit10.EditValue = rAtt("Value")


                    Next
                Next
            End If
            Dim dt As DataTable = cnLocal.ExecuteDataTable("Select * from ProductsManager Where Name='" + Convert.ToString(ListProducts.SelectedItem).Replace("'", "''") + "' And CompanyCode=" & g_SelectedCompanyCode)
            For Each r As DataRow In dt.Rows
                ' Pack size is the product of the two factors: "12x10" gives 120. Text without an
                ' x has no second part and throws, which aborts the whole load.
                PackQty = CInt(r("PackQuantity").ToString.Split(delim)(0)) * CInt(r("PackQuantity").ToString.Split(delim)(1))

                txtCode.Text = r("Code")
                txtName.Text = r("Name")

                LoadImage(r("Code"))

                ' A stored company, category or unit that is not one of the combo's items clears
                ' the selection instead of adding a new item.
                If r("Company") Is Nothing Or Not cmbCompany.Items.Contains(r("Company")) Then
                    cmbCompany.SelectedIndex = -1
                Else
                    cmbCompany.SelectedItem = r("Company")
                End If

                If r("Category") Is Nothing Or Not cmbCategory.Items.Contains(r("Category")) Then
                    cmbCategory.SelectedIndex = -1
                Else
                    cmbCategory.SelectedItem = r("Category")
                End If

                If r("Unit") Is Nothing Or Not cmbUnits.Items.Contains(r("Unit")) Then
                    cmbUnits.SelectedIndex = -1
                Else
                    cmbUnits.SelectedItem = r("Unit")
                End If

                txtPackQuantity1.Text = r("PackQuantity").ToString.Split(delim)(0)
                txtPackQuantity2.Text = r("PackQuantity").ToString.Split(delim)(1)

                ' Services always show a value of 0, whatever CurrentValue holds.
                If r("IsService") Then
                    txtValue.Text = "0"
                Else
                    txtValue.Text = CDbl(r("CurrentValue")).ToString("N2")
                End If

                ' Stock is stored in loose units and split into packs plus remainder. With 250
                ' units and a pack size of 120, the boxes show 2 packs and 10 loose. A pack size
                ' of 1 puts everything in the loose box and shows 0 packs. For a service only the
                ' loose box is written, as 0.
                If r("IsService") Then
                    txtStockLoose.Text = "0"
                ElseIf PackQty = 1 Then
                    txtStockPack.Text = "0"
                    txtStockLoose.Text = CDbl(r("CurrentStockLoose"))
                Else
                    txtStockPack.Text = Math.Floor(CLng(r("CurrentStockLoose")) / PackQty)
                    txtStockLoose.Text = CDbl(r("CurrentStockLoose")) Mod PackQty
                End If

                ' Missing bonus or discount values show as 0.
                If r("Bonus") Is Nothing Or r("Bonus") Is DBNull.Value Then
                    txtBonus.Text = "0"
                Else
                    txtBonus.Text = r("Bonus")
                End If
                bDiscChanging = True
                If r("Discount") Is Nothing Or r("Discount") Is DBNull.Value Then
                    txtdiscount.Text = "0"
                Else
                    txtdiscount.Text = r("Discount")
                End If
                ' The discount amount shows as 0 whenever the last sale price is zero or negative,
                ' even if an amount is stored.
                If r("DiscountRs") Is Nothing Or r("DiscountRs") Is DBNull.Value Or r("LastSalePriceLoose") <= 0 Then
                    txtDiscRs.Text = "0"
                Else
                    txtDiscRs.Text = r("DiscountRs")
                End If
                bDiscChanging = False

                ' Average cost is value divided by loose stock: 500 over 250 units shows 2.00.
                ' Zero stock shows 0.00 so that no division happens, and services show 0.
                If CDbl(r("CurrentStockLoose")) <> 0 Then
                    If r("IsService") Then
                        txtAvgCostLoose.Text = "0"
                    Else
                        txtAvgCostLoose.Text = (CDbl(r("CurrentValue")) / CDbl(r("CurrentStockLoose"))).ToString("N2")
                    End If
                Else
                    txtAvgCostLoose.Text = "0.00"
                End If
                txtLastPurchasePriceLoose.Text = CDbl(r("LastPurchasePriceLoose")).ToString("N2")
                txtSalePriceLoose.Text = CDbl(r("LastSalePriceLoose")).ToString("N2")

                txtDescription.Text = r("Description")
                txtSpecs.Text = r("Specification")
                ' A null barcode becomes an empty string. Description and specification are
                ' assigned without that guard.
                txtBarcode.Text = If(r("Barcode") Is DBNull.Value, "", r("Barcode"))
                txtMinimumStockLevel.Text = r("MinimumStockLevelPack")

                ' Once a product is loaded, the expiry and service flags are displayed but cannot
                ' be edited. The flags read as checked only when the stored value equals 1.
                chkExpires.Enabled = False
                chkService.Enabled = False
                chkExpires.Checked = IIf(r("Expires") = 1, True, False)
                chkIsActive.Checked = IIf(r("IsActive") = 1, True, False)
                chkService.Checked = IIf(r("IsService") = 1, True, False)

                ' The lookups show the ledger account codes that AddInventoryLedgerAccounts stored
                ' on the product.
                lkpCOGSAccount.EditValue = r("COGSAccountCode")
                lkpInventoryAccount.EditValue = r("InventoryAccountCode")
                lkpIncomeAccount.EditValue = r("IncomeAccountCode")
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnLocal.Close()
        End Try
    End Sub
    ''' <summary>
    ''' All clearing is done by ResetControls. This handler adds nothing of its own.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub


End Class
