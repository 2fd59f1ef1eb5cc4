Imports TelsaZo.mdlGeneral
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Partial Public Class ProductsManager
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ProductsManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets pending window messages be handled before the run of blocking database queries
        ' below starts on the UI thread.
        Application.DoEvents()

        Label14.Text = mdlGeneral.CurrencyCode 'Loading Currency Code in Label .

        ' The string must match exactly. For any other category, the attribute labels and pickers
        ' keep their designer state, because this branch is the only code here that shows or fills
        ' them.
        If g_AttributesCategory = "Item Level Attributes" Then

            'GETTING VALUES OF ATTRIBUTES

            Dim valRows As DataTable = ExecuteDataTable("Select Distinct Name,Value,ListBox from ItemAttributes")

            ' The query returns one row per distinct Name, Value and ListBox combination, not one
            ' per slot. If ListBox3 has four values, its block below runs four times, re-querying
            ' and rebinding the same picker each time. The label ends up with the Name of the last
            ' row seen for that slot.
            For Each r As DataRow In valRows.Rows

                ' Slots are matched by exact equality, so "ListBox1" never catches "ListBox10"
                ' rows. A ListBox value outside ListBox1 to ListBox10 is skipped silently.
                If r("ListBox") = "ListBox1" Then
                    lb1.Visible = True : SearchLookUpEdit1.Visible = True : lb1.Text = r!Name  'Name Field from DB is assign to Fields Name.
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox1'")
                    ' All ten slot blocks pass the same layout arguments to SearchLookupEdit. Only
                    ' the target picker and the per-slot table differ, so a layout change must be
                    ' repeated in every block.
                    SearchLookupEdit(SearchLookUpEdit1, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If
                If r("ListBox") = "ListBox2" Then
                    lb2.Visible = True : SearchLookUpEdit2.Visible = True
                    lb2.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox2'")

                    SearchLookupEdit(SearchLookUpEdit2, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")

                End If
                If r("ListBox") = "ListBox3" Then
                    lb3.Visible = True : SearchLookUpEdit3.Visible = True
                    lb3.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox3'")

                    SearchLookupEdit(SearchLookUpEdit3, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")

                End If
                If r("ListBox") = "ListBox4" Then
                    lb4.Visible = True : SearchLookUpEdit4.Visible = True
                    lb4.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox4'")
                    SearchLookupEdit(SearchLookUpEdit4, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If
                If r("ListBox") = "ListBox5" Then
                    lb5.Visible = True : SearchLookUpEdit5.Visible = True
                    lb5.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox5'")
                    SearchLookupEdit(SearchLookUpEdit5, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If
                If r("ListBox") = "ListBox6" Then
                    lb6.Visible = True : SearchLookUpEdit6.Visible = True
                    lb6.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox6'")
                    SearchLookupEdit(SearchLookUpEdit6, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If
                If r("ListBox") = "ListBox7" Then
                    lb7.Visible = True : SearchLookUpEdit7.Visible = True
                    lb7.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox7'")
                    SearchLookupEdit(SearchLookUpEdit7, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If
                If r("ListBox") = "ListBox8" Then
                    lb8.Visible = True : SearchLookUpEdit8.Visible = True
                    lb8.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox8'")
                    SearchLookupEdit(SearchLookUpEdit8, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If
                If r("ListBox") = "ListBox9" Then
                    lb9.Visible = True : SearchLookUpEdit9.Visible = True
                    lb9.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox9'")
                    SearchLookupEdit(SearchLookUpEdit9, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If

                If r("ListBox") = "ListBox10" Then
                    lb10.Visible = True : SearchLookUpEdit10.Visible = True
                    lb10.Text = r!Name
                    Dim DT As DataTable = ExecuteDataTable("Select Name,Value,ListBox from ItemAttributes where ListBox = 'ListBox10'")
                    SearchLookupEdit(SearchLookUpEdit10, DT, 8, 490, "Value", "Value", "Name,Value,ListBox", "130,130,50", "Name,Value,ListBox", "Value", "")
                End If

            Next

        End If

        ' Companies, categories and units are loaded before any business-type or account setup,
        ' and that later setup does not depend on them.
        PopulateCompanies() ' Calling Method For Populate Companies.
        PopulateCategories() ' Calling Method for populate Categories.
        PopulateUnits() ' Calling Method For Populating Units.
        ' Adds the extra buttons to each account lookup. The ButtonClick handlers below act only
        ' on buttons captioned "Refresh" or "Add".
        LookupEdit_AddNewAndRefreshButtons(lkpCOGSAccount)
        LookupEdit_AddNewAndRefreshButtons(lkpIncomeAccount)
        LookupEdit_AddNewAndRefreshButtons(lkpInventoryAccount)

        ' The active flag is shown but cannot be changed by the user on this screen.
        chkIsActive.Enabled = False

        ' Bonus fields are hidden for every business type except Distribution. The Distribution
        ' branch further down shows them again explicitly.
        If BusinessType <> BusinessTypes.Distribution Then
            txtBonus.Visible = False
            lbBonus.Visible = False
        End If
        ' All pack-related inputs and their labels are hidden together, so a pack field added to
        ' the form must be added here too.
        If BusinessType <> BusinessTypes.Pharmacy Then
            lblPack.Visible = False
            txtStockPack.Visible = False
            txtPackQuantity1.Visible = False
            txtPackQuantity2.Visible = False
            lblPackSize.Visible = False
            lblSalePricePack.Visible = False
            txtSalePricePack.Visible = False
            lblX.Visible = False
        End If
        ' Pharmacy products default to expiring, but the user can still untick the box.
        If BusinessType = BusinessTypes.Pharmacy Then
            chkExpires.Checked = True
        End If

        ' The same label is captioned "Product Group" for distribution and "Unit" for every other
        ' business type.
        If BusinessType = BusinessTypes.Distribution Then
            txtBonus.Visible = True
            lbBonus.Visible = True
            lbUnitORProductGroup.Text = "Product Group"
        Else
            lbUnitORProductGroup.Text = "Unit"
        End If

        ' Without the accounting module, the lookups are disabled but still filled by the three
        ' calls below, so any stored account codes still have rows to match.
        If Not g_bAccountingModule Then
            lkpCOGSAccount.Enabled = False
            lkpIncomeAccount.Enabled = False
            lkpInventoryAccount.Enabled = False
        End If
        PopulateInventoryAccountsCombo()
        PopulateCOGSAccountsCombo()
        PopulateIncomeAccountsCombo()

        ' Starting values for a new product: loose sale price and bonus of zero, and a minimum
        ' stock level of 10.
        txtSalePriceLoose.Text = "0"
        txtBonus.Text = "0"
        txtMinimumStockLevel.Text = "10"


        Dim oCon As DBConn : oCon = New DBConn 'Creating New Connection Object.
        Try
            oCon.Open()
            ' CInt throws if the selected company code is not numeric. The Catch shows that error,
            ' and the product list stays empty.
            Dim rs As DataTable = oCon.ExecuteDataTable("Select Name From ProductsManager Where CompanyCode=" & CInt(g_SelectedCompanyCode) & " Order By Name")
            For Each row As DataRow In rs.Rows
                ' Names are appended, not replaced. Running this again without clearing
                ' ListProducts would list each product twice. If an error occurs partway, the list
                ' keeps the names added before it.
                ListProducts.Items.Add(row!Name)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed whether the query succeeded or failed.
            oCon.Close()
        End Try
        ' Called outside the Try block, so an error while generating the new code propagates out
        ' of the load handler instead of being shown in a message box.
        txtCode.Text = GetNewProductID().ToString
    End Sub

    Sub PopulateInventoryAccountsCombo()
        ' The inventory lookup lists only leaf accounts under the Assets header for the selected
        ' company. It passes the filter "AccountCode <> ''" and the same column layout the COGS
        ' and income lookups use.
        LookupEdit_Load(lkpInventoryAccount, GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Assets), "AccountCode", "AccountCodeName", "AccountCode,AccountName,AccountType", "Account Code,Account Name,Account Type", "100,130,100", 330, 10, "AccountCode", "AccountCode <> ''")
    End Sub
    Sub PopulateCOGSAccountsCombo()
        ' The COGS lookup draws its leaf accounts from the Expenses header.
        LookupEdit_Load(lkpCOGSAccount, GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Expenses), "AccountCode", "AccountCodeName", "AccountCode,AccountName,AccountType", "Account Code,Account Name,Account Type", "100,130,100", 330, 10, "AccountCode", "AccountCode <> ''")
    End Sub
    Sub PopulateIncomeAccountsCombo()
        ' The income lookup draws its leaf accounts from the Income header.
        LookupEdit_Load(lkpIncomeAccount, GetLeafNodeAccountsList(g_SelectedCompanyCode, AccountHeaders.Income), "AccountCode", "AccountCodeName", "AccountCode,AccountName,AccountType", "Account Code,Account Name,Account Type", "100,130,100", 330, 10, "AccountCode", "AccountCode <> ''")
    End Sub


    Private Sub lkpInventoryAccount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lkpInventoryAccount.ButtonClick
        ' Buttons are identified by caption text, so renaming a caption silently disables its
        ' action here.
        If e.Button.Caption = "Refresh" Then
            PopulateInventoryAccountsCombo()
        ElseIf e.Button.Caption = "Add" Then
            Dim frm As ChartOfAccounts : frm = New ChartOfAccounts
            ' ShowDialog blocks until the chart of accounts closes. The reload then runs however
            ' the dialog was closed, so any newly created asset account appears in the lookup.
            frm.ShowDialog()
            frm.Dispose()
            PopulateInventoryAccountsCombo()
        End If
    End Sub


    Private Sub lkpCOGSAccount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lkpCOGSAccount.ButtonClick

        ' Same Refresh and Add pattern as the inventory lookup, reloading only the COGS list.
        If e.Button.Caption = "Refresh" Then
            PopulateCOGSAccountsCombo()
        ElseIf e.Button.Caption = "Add" Then
            Dim frm As ChartOfAccounts : frm = New ChartOfAccounts
            frm.ShowDialog()
            frm.Dispose()
            ' Reloads after the chart of accounts dialog closes, so a newly created expense
            ' account becomes selectable.
            PopulateCOGSAccountsCombo()
        End If

    End Sub
    Private Sub lkpIncomeAccount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lkpIncomeAccount.ButtonClick

        ' Same Refresh and Add pattern, reloading only the income account list.
        If e.Button.Caption = "Refresh" Then
            PopulateIncomeAccountsCombo()
        ElseIf e.Button.Caption = "Add" Then
            Dim frm As ChartOfAccounts : frm = New ChartOfAccounts
            frm.ShowDialog()
            frm.Dispose()
            ' Reloads after the dialog closes, so a newly created income account appears in the
            ' lookup.
            PopulateIncomeAccountsCombo()
        End If

    End Sub

End Class
