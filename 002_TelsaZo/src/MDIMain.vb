''' <summary>
''' The startup form: an MDI container whose menu opens every screen. Working screens open as MDI
''' children (the tabs that CloseAllTabs closes); the ones the code only ever opens modally
''' (Options, System Accounts, Service Types, Suppliers, Customers) open as dialogs.
''' </summary>
Public Class MDIMain

    ''' <summary>
    ''' The Tokens screen once opened, so Issue Token on the Patients screen reaches the same one.
    ''' </summary>
    Dim frmTokens As LansatoEntityFormSimple

    ''' <summary>
    ''' Makes the database ready (created from the shipped schema on the first start), loads the
    ''' globals and options (with the currency) for company 1 and the user signed in to the
    ''' machine, and shows the settings wizard until it has been finished once (the wizard writes
    ''' WizardCompleted=1 last).
    ''' </summary>
    Private Sub MDIMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The database is made ready first, because every later step in this Load reads from it:
        ' the options, the linked accounts and the wizard flag.
        DBConn.EnsureDatabase()
        ' Both globals are set before the options and linked accounts are loaded below.
        g_SelectedCompanyCode = "1"
        ' The user name is taken from the Windows account running the program, not from a prompt.
        LoginedUserName = Environment.UserName
        Utility.GlobalOptions.LoadOptions()
        FillLinkedAccountsDataSet()

        Dim DB As New DBConn
        Dim WizardCompleted As Object = Nothing
        ' If the flag cannot be read, the error is shown and WizardCompleted stays Nothing, so the
        ' wizard opens below.
        Try
            DB.Open()
            WizardCompleted = DB.ExecuteScalar("Select Value From Options Where Name='WizardCompleted' ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed whether or not the query failed.
            DB.Close()
        End Try

        ' Only the exact text "1" counts as finished. A missing row gives Nothing, a DBNull value
        ' gives "" through ToString, and any other value such as "0" also shows the wizard.
        If WizardCompleted Is Nothing OrElse WizardCompleted.ToString <> "1" Then
            Dim F As New SettingsWizard
            ' ShowDialog blocks the rest of this Load until the wizard is closed.
            F.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' MdiParent must be set before Show so the form opens as a tab inside this window. Activate
    ''' brings it to the front when other children are already open.
    ''' </summary>
    Private Sub ShowChild(ByVal F As Form)
        F.MdiParent = Me
        F.Show()
        F.Activate()
    End Sub

    ''' <summary>
    ''' Returns the Tokens screen, opening it first when it is not open.
    ''' </summary>
    Public Function ShowTokensTab() As LansatoEntityFormSimple
        ' IsDisposed covers a Tokens tab the user has closed. The field still holds the closed
        ' form, which cannot be shown again, so a new one is built.
        If frmTokens Is Nothing OrElse frmTokens.IsDisposed Then
            frmTokens = New LansatoEntityFormSimple
            frmTokens.Title = "Tokens"
            frmTokens.DBTableName = "Tokens"
            frmTokens.DBKeyColumnName = "VisitID"
            ' The key column gets the same "MaxID" default that the key columns of the Patients,
            ' Staff and Hospital Info screens get.
            frmTokens.EntityList.Add(New EntityClass("Token", "VisitID", "Visit ID", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, "MaxID", False))
            frmTokens.EntityList.Add(New EntityClass("Token", "TokenNumber", "Token Number", EntityClass.ValidationRules.IsNumericGreatherThanZero, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.Spin, 1, False))
            frmTokens.EntityList.Add(New EntityClass("Token", "TokenTimeStamp", "Date", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.DatePicker, Now, False))
            ' MRN and DoctorID are lookup columns. Their sources are added to LookupEditInfoList
            ' below and matched by PopulateForColumnName.
            frmTokens.EntityList.Add(New EntityClass("Token", "MRN", "Patient", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.LookupEdit, Nothing, False))
            frmTokens.EntityList.Add(New EntityClass("Token", "DoctorID", "Doctor", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.LookupEdit, Nothing, False))
            frmTokens.EntityList.Add(New EntityClass("Token", "DoctorFee", "Doctor Fee", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, "0", False))
            ' Like every entity screen here, IsActive is hidden and defaults to True.
            frmTokens.EntityList.Add(New EntityClass("Token", "IsActive", "Active", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.CheckBox, True, False))
            ' Patients are listed by Name and stored by MRN; doctors come from Staff, listed by
            ' Name and stored by StaffID.
            frmTokens.LookupEditInfoList.Add(New LookupEditDBInfo With {.PopulateForColumnName = "MRN", .DBTableName = "Patients", .ValueMember = "MRN", .DisplayMember = "Name"})
            frmTokens.LookupEditInfoList.Add(New LookupEditDBInfo With {.PopulateForColumnName = "DoctorID", .DBTableName = "Staff", .ValueMember = "StaffID", .DisplayMember = "Name"})
            ' Only a newly built form is passed to ShowChild; an existing one is just activated
            ' below.
            ShowChild(frmTokens)
        End If
        ' Activate runs in both cases, so an existing Tokens tab is brought to the front before it
        ' is returned.
        frmTokens.Activate()
        Return frmTokens
    End Function

    Private Sub mnuPatients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPatients.Click
        ' Each click builds a new form, so clicking twice opens two Patients tabs. Only the Tokens
        ' screen is reused, through frmTokens.
        Dim F As New LansatoEntityFormSimple
        F.Title = "Patients"
        F.DBTableName = "Patients"
        F.DBKeyColumnName = "MRN"
        F.EntityList.Add(New EntityClass("Patient", "MRN", "MRN", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, "MaxID", False))
        F.EntityList.Add(New EntityClass("Patient", "Name", "Name", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Patient", "Age", "Age", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.Spin, 0, False))
        F.EntityList.Add(New EntityClass("Patient", "AgeUnit", "Age Unit", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Patient", "Sex", "Sex", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Contact", "Phone", "Phone", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Patient", "IsActive", "Active", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.CheckBox, True, False))
        ShowChild(F)
    End Sub

    Private Sub mnuTokens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTokens.Click
        ShowTokensTab()
    End Sub

    Private Sub mnuStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStaff.Click
        Dim F As New LansatoEntityFormSimple
        F.Title = "Staff"
        F.DBTableName = "Staff"
        F.DBKeyColumnName = "StaffID"
        F.EntityList.Add(New EntityClass("Staff", "StaffID", "Staff ID", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, "MaxID", False))
        F.EntityList.Add(New EntityClass("Staff", "Name", "Name", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Contact", "Phone", "Phone", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Staff", "IsActive", "Active", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.CheckBox, True, False))
        ShowChild(F)
    End Sub

    Private Sub mnuHospitalInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHospitalInfo.Click
        Dim F As New LansatoEntityFormSimple
        F.Title = "Hospital Info"
        F.DBTableName = "HospitalInfo"
        F.DBKeyColumnName = "ID"
        ' The ID key is hidden on this screen, while the keys of the Patients, Staff and Tokens
        ' screens are shown.
        F.EntityList.Add(New EntityClass("Hospital", "ID", "ID", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.TextBox, "MaxID", False))
        F.EntityList.Add(New EntityClass("Hospital", "Name", "Name", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Hospital", "Address", "Address", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Hospital", "Phone", "Phone", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        F.EntityList.Add(New EntityClass("Hospital", "IsActive", "Active", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.CheckBox, True, False))
        ShowChild(F)
    End Sub

    Private Sub mnuProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProducts.Click
        ' Screens with their own form classes open as a fresh instance on each click.
        ShowChild(New ProductsManager)
    End Sub

    Private Sub mnuPrintBarcodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintBarcodes.Click
        ShowChild(New PrintBarcodes)
    End Sub

    Private Sub mnuIssueStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIssueStock.Click
        ShowChild(New IssueStock)
    End Sub

    Private Sub mnuRecieveStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecieveStock.Click
        ShowChild(New RecieveStock)
    End Sub

    Private Sub mnuBillOfMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBillOfMaterial.Click
        ShowChild(New BillOfMaterial)
    End Sub

    Private Sub mnuPurchaseOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurchaseOrder.Click
        ShowChild(New PurchaseOrder)
    End Sub

    ''' <summary>
    ''' Asks for the number of a saved order and opens it read-only (PurchaseOrder's Load reads it
    ''' through bViewMode and PurchaseOrderID), where it can be converted to a bill.
    ''' </summary>
    Private Sub mnuViewPurchaseOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPurchaseOrder.Click
        Dim POID As String = InputBox("Purchase Order No:", "View Purchase Order")
        ' Cancel returns "", which IsNumeric rejects, as it rejects any non-number, so nothing
        ' opens. Decimals pass the check and CLng rounds them, so "12.7" opens order 13.
        If Not IsNumeric(POID) Then Exit Sub
        Dim F As New PurchaseOrder
        ' Both fields must be set before ShowChild, because Show runs the form's Load, which reads
        ' them.
        F.bViewMode = True
        F.PurchaseOrderID = CLng(POID)
        ShowChild(F)
    End Sub

    Private Sub mnuPurchaseBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurchaseBill.Click
        ShowChild(New PurchaseBill)
    End Sub

    Private Sub mnuSuppliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSuppliers.Click
        Dim F As New SuppliersManager
        ' ShowDialog opens the form modally, outside the MDI tabs, and this handler continues only
        ' after it closes.
        F.ShowDialog()
    End Sub

    Private Sub mnuSaleReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaleReturn.Click
        ShowChild(New SaleReturn)
    End Sub

    ''' <summary>
    ''' Asks for the number of a saved return and opens it read-only: SaleReturn's Load then reads
    ''' it through bViewMode and SRID.
    ''' </summary>
    Private Sub mnuViewSaleReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewSaleReturn.Click
        Dim SRID As String = InputBox("Sale Return No:", "View Sale Return")
        ' As with purchase orders, Cancel or non-numeric text opens nothing, and a decimal number
        ' is rounded by CLng.
        If Not IsNumeric(SRID) Then Exit Sub
        Dim F As New SaleReturn
        F.bViewMode = True
        ' Set before ShowChild so that SaleReturn's Load sees it.
        F.SRID = CLng(SRID)
        ShowChild(F)
    End Sub

    Private Sub mnuCustomers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCustomers.Click
        Dim F As New CustomersManager
        F.ShowDialog()
    End Sub

    Private Sub mnuServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServices.Click
        ShowChild(New Services)
    End Sub

    Private Sub mnuServicesType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServicesType.Click
        Dim F As New ServicesType
        F.ShowDialog()
    End Sub

    Private Sub mnuChartOfAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChartOfAccounts.Click
        ShowChild(New ChartOfAccounts)
    End Sub

    Private Sub mnuLinkAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinkAccounts.Click
        ' Opened modally like Suppliers and Customers, not as a tab.
        Dim F As New LinkAccounts
        F.ShowDialog()
    End Sub

    Private Sub mnuEmployeeManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmployeeManager.Click
        ShowChild(New EmployeeManager)
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Dim F As New Options
        F.ShowDialog()
    End Sub

    Private Sub mnuInventoryLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInventoryLedger.Click
        ShowChild(New InventoryLedgerReport)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Closing the MDI parent also closes every open child tab.
        Me.Close()
    End Sub
End Class
