<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProducts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintBarcodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIssueStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecieveStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBillOfMaterial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurchases = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurchaseOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPurchaseOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPurchaseBill = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSuppliers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSales = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaleReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSaleReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuServicesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuServices = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuServicesType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChartOfAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinkAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClinic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPatients = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTokens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStaff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHospitalInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInventoryLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmployeeManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuInventory, Me.mnuPurchases, Me.mnuSales, Me.mnuServicesMenu, Me.mnuAccounts, Me.mnuClinic, Me.mnuReports, Me.mnuSetup, Me.mnuWindow})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.mnuWindow
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Text = "&Options"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuInventory
        '
        Me.mnuInventory.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProducts, Me.mnuPrintBarcodes, Me.mnuIssueStock, Me.mnuRecieveStock, Me.mnuBillOfMaterial})
        Me.mnuInventory.Name = "mnuInventory"
        Me.mnuInventory.Text = "&Inventory"
        '
        'mnuProducts
        '
        Me.mnuProducts.Name = "mnuProducts"
        Me.mnuProducts.Text = "&Products"
        '
        'mnuPrintBarcodes
        '
        Me.mnuPrintBarcodes.Name = "mnuPrintBarcodes"
        Me.mnuPrintBarcodes.Text = "Print &Barcodes"
        '
        'mnuIssueStock
        '
        Me.mnuIssueStock.Name = "mnuIssueStock"
        Me.mnuIssueStock.Text = "&Issue Stock"
        '
        'mnuRecieveStock
        '
        Me.mnuRecieveStock.Name = "mnuRecieveStock"
        Me.mnuRecieveStock.Text = "&Receive Stock"
        '
        'mnuBillOfMaterial
        '
        Me.mnuBillOfMaterial.Name = "mnuBillOfMaterial"
        Me.mnuBillOfMaterial.Text = "Bill of &Material"
        '
        'mnuPurchases
        '
        Me.mnuPurchases.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPurchaseOrder, Me.mnuViewPurchaseOrder, Me.mnuPurchaseBill, Me.mnuSuppliers})
        Me.mnuPurchases.Name = "mnuPurchases"
        Me.mnuPurchases.Text = "&Purchases"
        '
        'mnuPurchaseOrder
        '
        Me.mnuPurchaseOrder.Name = "mnuPurchaseOrder"
        Me.mnuPurchaseOrder.Text = "Purchase &Order"
        '
        'mnuViewPurchaseOrder
        '
        Me.mnuViewPurchaseOrder.Name = "mnuViewPurchaseOrder"
        Me.mnuViewPurchaseOrder.Text = "&View Purchase Order..."
        '
        'mnuPurchaseBill
        '
        Me.mnuPurchaseBill.Name = "mnuPurchaseBill"
        Me.mnuPurchaseBill.Text = "Purchase &Bill"
        '
        'mnuSuppliers
        '
        Me.mnuSuppliers.Name = "mnuSuppliers"
        Me.mnuSuppliers.Text = "&Suppliers"
        '
        'mnuSales
        '
        Me.mnuSales.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaleReturn, Me.mnuViewSaleReturn, Me.mnuCustomers})
        Me.mnuSales.Name = "mnuSales"
        Me.mnuSales.Text = "&Sales"
        '
        'mnuSaleReturn
        '
        Me.mnuSaleReturn.Name = "mnuSaleReturn"
        Me.mnuSaleReturn.Text = "&New Sale Return"
        '
        'mnuViewSaleReturn
        '
        Me.mnuViewSaleReturn.Name = "mnuViewSaleReturn"
        Me.mnuViewSaleReturn.Text = "&View Sale Return..."
        '
        'mnuCustomers
        '
        Me.mnuCustomers.Name = "mnuCustomers"
        Me.mnuCustomers.Text = "&Customers"
        '
        'mnuServicesMenu
        '
        Me.mnuServicesMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuServices, Me.mnuServicesType})
        Me.mnuServicesMenu.Name = "mnuServicesMenu"
        Me.mnuServicesMenu.Text = "Se&rvices"
        '
        'mnuServices
        '
        Me.mnuServices.Name = "mnuServices"
        Me.mnuServices.Text = "&Services"
        '
        'mnuServicesType
        '
        Me.mnuServicesType.Name = "mnuServicesType"
        Me.mnuServicesType.Text = "Service &Types"
        '
        'mnuAccounts
        '
        Me.mnuAccounts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChartOfAccounts, Me.mnuLinkAccounts})
        Me.mnuAccounts.Name = "mnuAccounts"
        Me.mnuAccounts.Text = "&Accounts"
        '
        'mnuChartOfAccounts
        '
        Me.mnuChartOfAccounts.Name = "mnuChartOfAccounts"
        Me.mnuChartOfAccounts.Text = "&Chart of Accounts"
        '
        'mnuLinkAccounts
        '
        Me.mnuLinkAccounts.Name = "mnuLinkAccounts"
        Me.mnuLinkAccounts.Text = "&System Accounts"
        '
        'mnuClinic
        '
        Me.mnuClinic.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPatients, Me.mnuTokens, Me.mnuStaff, Me.mnuHospitalInfo})
        Me.mnuClinic.Name = "mnuClinic"
        Me.mnuClinic.Text = "&Clinic"
        '
        'mnuPatients
        '
        Me.mnuPatients.Name = "mnuPatients"
        Me.mnuPatients.Text = "&Patients"
        '
        'mnuTokens
        '
        Me.mnuTokens.Name = "mnuTokens"
        Me.mnuTokens.Text = "&Tokens"
        '
        'mnuStaff
        '
        Me.mnuStaff.Name = "mnuStaff"
        Me.mnuStaff.Text = "&Staff"
        '
        'mnuHospitalInfo
        '
        Me.mnuHospitalInfo.Name = "mnuHospitalInfo"
        Me.mnuHospitalInfo.Text = "&Hospital Info"
        '
        'mnuReports
        '
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInventoryLedger})
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Text = "R&eports"
        '
        'mnuInventoryLedger
        '
        Me.mnuInventoryLedger.Name = "mnuInventoryLedger"
        Me.mnuInventoryLedger.Text = "&Inventory Ledger"
        '
        'mnuSetup
        '
        Me.mnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEmployeeManager})
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Text = "Se&tup"
        '
        'mnuEmployeeManager
        '
        Me.mnuEmployeeManager.Name = "mnuEmployeeManager"
        Me.mnuEmployeeManager.Text = "&Logins"
        '
        'mnuWindow
        '
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Text = "&Window"
        '
        'MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MDIMain"
        Me.Text = "TelsaZo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInventory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProducts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintBarcodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIssueStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecieveStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBillOfMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurchases As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurchaseOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPurchaseOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurchaseBill As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSuppliers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaleReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSaleReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuServicesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuServices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuServicesType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChartOfAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinkAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClinic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPatients As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTokens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStaff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHospitalInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInventoryLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmployeeManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
End Class
