<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseOrder))
        Me.grpDetail = New System.Windows.Forms.GroupBox()
        Me.lkpSuppliers = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtSupplierInvNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPONo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtPaidToday = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dgvPurchaseOrder = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SearchLookUpEditProducts = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.SearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtStockOnHand = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtBonus = New System.Windows.Forms.TextBox()
        Me.lbBonus = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lbExtraPer = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbProfitPer = New System.Windows.Forms.Label()
        Me.lbType = New System.Windows.Forms.Label()
        Me.txtBatchNo = New System.Windows.Forms.TextBox()
        Me.lbBatchNo = New System.Windows.Forms.Label()
        Me.txtPackQuantity = New System.Windows.Forms.TextBox()
        Me.lbPackQty = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.dtpExpiryDate = New System.Windows.Forms.DateTimePicker()
        Me.lbExpiry = New System.Windows.Forms.Label()
        Me.txtPurchasePrice = New System.Windows.Forms.TextBox()
        Me.lblPurchasePrice = New System.Windows.Forms.Label()
        Me.txtSalePrice = New System.Windows.Forms.TextBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblProfit = New System.Windows.Forms.Label()
        Me.txtProductCode = New System.Windows.Forms.TextBox()
        Me.txtProfit = New System.Windows.Forms.TextBox()
        Me.lblSalePrice = New System.Windows.Forms.Label()
        Me.txtExtraDiscount = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblProductCode = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbExtraDiscount = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtFreight = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTotalAmount = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSave2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDiscountPercentage = New System.Windows.Forms.TextBox()
        Me.txtDiscountRs = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnShowVoucher = New System.Windows.Forms.Button()
        Me.GroupControlItemAttributes = New DevExpress.XtraEditors.GroupControl()
        Me.GridAttributes = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAttributes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.btnPrintBarcodes = New System.Windows.Forms.Button()
        Me.btnConvertToPurchase = New System.Windows.Forms.Button()
        Me.grpDetail.SuspendLayout()
        CType(Me.lkpSuppliers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPurchaseOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SearchLookUpEditProducts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControlItemAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlItemAttributes.SuspendLayout()
        CType(Me.GridAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpDetail
        '
        Me.grpDetail.Controls.Add(Me.lkpSuppliers)
        Me.grpDetail.Controls.Add(Me.txtSupplierInvNo)
        Me.grpDetail.Controls.Add(Me.Label10)
        Me.grpDetail.Controls.Add(Me.txtPONo)
        Me.grpDetail.Controls.Add(Me.Label2)
        Me.grpDetail.Controls.Add(Me.dtpDate)
        Me.grpDetail.Controls.Add(Me.Label1)
        Me.grpDetail.Controls.Add(Me.Label6)
        Me.grpDetail.Location = New System.Drawing.Point(12, 12)
        Me.grpDetail.Name = "grpDetail"
        Me.grpDetail.Size = New System.Drawing.Size(997, 71)
        Me.grpDetail.TabIndex = 10
        Me.grpDetail.TabStop = False
        '
        'lkpSuppliers
        '
        Me.lkpSuppliers.Location = New System.Drawing.Point(830, 20)
        Me.lkpSuppliers.Name = "lkpSuppliers"
        Me.lkpSuppliers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpSuppliers.Properties.View = Me.GridView1
        Me.lkpSuppliers.Size = New System.Drawing.Size(148, 20)
        Me.lkpSuppliers.TabIndex = 1
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'txtSupplierInvNo
        '
        Me.txtSupplierInvNo.Location = New System.Drawing.Point(108, 41)
        Me.txtSupplierInvNo.Name = "txtSupplierInvNo"
        Me.txtSupplierInvNo.Size = New System.Drawing.Size(215, 21)
        Me.txtSupplierInvNo.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 23)
        Me.Label10.TabIndex = 77
        Me.Label10.Text = "Supplier Inv #"
        '
        'txtPONo
        '
        Me.txtPONo.Location = New System.Drawing.Point(108, 15)
        Me.txtPONo.Name = "txtPONo"
        Me.txtPONo.ReadOnly = True
        Me.txtPONo.Size = New System.Drawing.Size(215, 21)
        Me.txtPONo.TabIndex = 3
        Me.txtPONo.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 17)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Purchase Order #"
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(526, 19)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(198, 21)
        Me.dtpDate.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(755, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Supplier"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(403, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 19)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Purchase Order Date"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Enabled = False
        Me.txtSubTotal.Location = New System.Drawing.Point(908, 442)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtSubTotal.TabIndex = 2
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(827, 445)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Sub Total"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(877, 495)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(64, 23)
        Me.btnReset.TabIndex = 8
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(947, 495)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(797, 495)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(74, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtPaidToday
        '
        Me.txtPaidToday.Enabled = False
        Me.txtPaidToday.Location = New System.Drawing.Point(532, 469)
        Me.txtPaidToday.Name = "txtPaidToday"
        Me.txtPaidToday.ReadOnly = True
        Me.txtPaidToday.Size = New System.Drawing.Size(101, 21)
        Me.txtPaidToday.TabIndex = 3
        Me.txtPaidToday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(452, 472)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 18)
        Me.Label13.TabIndex = 141
        Me.Label13.Text = "Paid Amount"
        '
        'dgvPurchaseOrder
        '
        Me.dgvPurchaseOrder.AllowUserToAddRows = False
        Me.dgvPurchaseOrder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPurchaseOrder.Location = New System.Drawing.Point(13, 299)
        Me.dgvPurchaseOrder.Name = "dgvPurchaseOrder"
        Me.dgvPurchaseOrder.Size = New System.Drawing.Size(996, 136)
        Me.dgvPurchaseOrder.TabIndex = 1
        Me.dgvPurchaseOrder.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SearchLookUpEditProducts)
        Me.GroupBox1.Controls.Add(Me.txtStockOnHand)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtBonus)
        Me.GroupBox1.Controls.Add(Me.lbBonus)
        Me.GroupBox1.Controls.Add(Me.txtBarcode)
        Me.GroupBox1.Controls.Add(Me.lblBarcode)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.lbExtraPer)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.lbProfitPer)
        Me.GroupBox1.Controls.Add(Me.lbType)
        Me.GroupBox1.Controls.Add(Me.txtBatchNo)
        Me.GroupBox1.Controls.Add(Me.lbBatchNo)
        Me.GroupBox1.Controls.Add(Me.txtPackQuantity)
        Me.GroupBox1.Controls.Add(Me.lbPackQty)
        Me.GroupBox1.Controls.Add(Me.cmbType)
        Me.GroupBox1.Controls.Add(Me.dtpExpiryDate)
        Me.GroupBox1.Controls.Add(Me.lbExpiry)
        Me.GroupBox1.Controls.Add(Me.txtPurchasePrice)
        Me.GroupBox1.Controls.Add(Me.lblPurchasePrice)
        Me.GroupBox1.Controls.Add(Me.txtSalePrice)
        Me.GroupBox1.Controls.Add(Me.txtQuantity)
        Me.GroupBox1.Controls.Add(Me.lblProfit)
        Me.GroupBox1.Controls.Add(Me.txtProductCode)
        Me.GroupBox1.Controls.Add(Me.txtProfit)
        Me.GroupBox1.Controls.Add(Me.lblSalePrice)
        Me.GroupBox1.Controls.Add(Me.txtExtraDiscount)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lblProductCode)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lbExtraDiscount)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(995, 131)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'SearchLookUpEditProducts
        '
        Me.SearchLookUpEditProducts.Location = New System.Drawing.Point(107, 74)
        Me.SearchLookUpEditProducts.Name = "SearchLookUpEditProducts"
        Me.SearchLookUpEditProducts.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEditProducts.Properties.View = Me.SearchLookUpEdit1View
        Me.SearchLookUpEditProducts.Size = New System.Drawing.Size(216, 20)
        Me.SearchLookUpEditProducts.TabIndex = 2
        '
        'SearchLookUpEdit1View
        '
        Me.SearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.SearchLookUpEdit1View.Name = "SearchLookUpEdit1View"
        Me.SearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SearchLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'txtStockOnHand
        '
        Me.txtStockOnHand.Enabled = False
        Me.txtStockOnHand.Location = New System.Drawing.Point(107, 101)
        Me.txtStockOnHand.Name = "txtStockOnHand"
        Me.txtStockOnHand.ReadOnly = True
        Me.txtStockOnHand.Size = New System.Drawing.Size(215, 21)
        Me.txtStockOnHand.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(6, 105)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 17)
        Me.Label26.TabIndex = 155
        Me.Label26.Text = "StockOnHand"
        '
        'txtBonus
        '
        Me.txtBonus.Location = New System.Drawing.Point(675, 16)
        Me.txtBonus.Name = "txtBonus"
        Me.txtBonus.Size = New System.Drawing.Size(47, 21)
        Me.txtBonus.TabIndex = 5
        '
        'lbBonus
        '
        Me.lbBonus.Location = New System.Drawing.Point(587, 19)
        Me.lbBonus.Name = "lbBonus"
        Me.lbBonus.Size = New System.Drawing.Size(79, 15)
        Me.lbBonus.TabIndex = 152
        Me.lbBonus.Text = "Bonus"
        '
        'txtBarcode
        '
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(107, 17)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(215, 20)
        Me.txtBarcode.TabIndex = 0
        '
        'lblBarcode
        '
        Me.lblBarcode.Location = New System.Drawing.Point(8, 17)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(76, 17)
        Me.lblBarcode.TabIndex = 151
        Me.lblBarcode.Text = "Barcode"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(330, 100)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(124, 23)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lbExtraPer
        '
        Me.lbExtraPer.AutoSize = True
        Me.lbExtraPer.Location = New System.Drawing.Point(728, 73)
        Me.lbExtraPer.Name = "lbExtraPer"
        Me.lbExtraPer.Size = New System.Drawing.Size(18, 13)
        Me.lbExtraPer.TabIndex = 149
        Me.lbExtraPer.Text = "%"
        Me.lbExtraPer.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(356, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 70)
        Me.Button1.TabIndex = 3
        Me.Button1.TabStop = False
        Me.Button1.Text = "Search Product"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lbProfitPer
        '
        Me.lbProfitPer.AutoSize = True
        Me.lbProfitPer.Location = New System.Drawing.Point(728, 45)
        Me.lbProfitPer.Name = "lbProfitPer"
        Me.lbProfitPer.Size = New System.Drawing.Size(18, 13)
        Me.lbProfitPer.TabIndex = 148
        Me.lbProfitPer.Text = "%"
        '
        'lbType
        '
        Me.lbType.Location = New System.Drawing.Point(449, 45)
        Me.lbType.Name = "lbType"
        Me.lbType.Size = New System.Drawing.Size(42, 17)
        Me.lbType.TabIndex = 151
        Me.lbType.Text = "Type"
        '
        'txtBatchNo
        '
        Me.txtBatchNo.Location = New System.Drawing.Point(829, 69)
        Me.txtBatchNo.Name = "txtBatchNo"
        Me.txtBatchNo.Size = New System.Drawing.Size(148, 21)
        Me.txtBatchNo.TabIndex = 12
        '
        'lbBatchNo
        '
        Me.lbBatchNo.Location = New System.Drawing.Point(749, 73)
        Me.lbBatchNo.Name = "lbBatchNo"
        Me.lbBatchNo.Size = New System.Drawing.Size(60, 17)
        Me.lbBatchNo.TabIndex = 130
        Me.lbBatchNo.Text = "Batch No."
        '
        'txtPackQuantity
        '
        Me.txtPackQuantity.Location = New System.Drawing.Point(525, 74)
        Me.txtPackQuantity.Name = "txtPackQuantity"
        Me.txtPackQuantity.ReadOnly = True
        Me.txtPackQuantity.Size = New System.Drawing.Size(57, 21)
        Me.txtPackQuantity.TabIndex = 8
        Me.txtPackQuantity.TabStop = False
        '
        'lbPackQty
        '
        Me.lbPackQty.Location = New System.Drawing.Point(448, 77)
        Me.lbPackQty.Name = "lbPackQty"
        Me.lbPackQty.Size = New System.Drawing.Size(78, 17)
        Me.lbPackQty.TabIndex = 132
        Me.lbPackQty.Text = "Pack Quantity"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Pack", "Loose"})
        Me.cmbType.Location = New System.Drawing.Point(525, 45)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(57, 21)
        Me.cmbType.TabIndex = 6
        '
        'dtpExpiryDate
        '
        Me.dtpExpiryDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExpiryDate.Location = New System.Drawing.Point(829, 96)
        Me.dtpExpiryDate.Name = "dtpExpiryDate"
        Me.dtpExpiryDate.Size = New System.Drawing.Size(148, 21)
        Me.dtpExpiryDate.TabIndex = 13
        '
        'lbExpiry
        '
        Me.lbExpiry.Location = New System.Drawing.Point(749, 99)
        Me.lbExpiry.Name = "lbExpiry"
        Me.lbExpiry.Size = New System.Drawing.Size(71, 15)
        Me.lbExpiry.TabIndex = 124
        Me.lbExpiry.Text = "Expiry Date"
        '
        'txtPurchasePrice
        '
        Me.txtPurchasePrice.Location = New System.Drawing.Point(829, 40)
        Me.txtPurchasePrice.Name = "txtPurchasePrice"
        Me.txtPurchasePrice.Size = New System.Drawing.Size(148, 21)
        Me.txtPurchasePrice.TabIndex = 11
        '
        'lblPurchasePrice
        '
        Me.lblPurchasePrice.AutoSize = True
        Me.lblPurchasePrice.Location = New System.Drawing.Point(749, 44)
        Me.lblPurchasePrice.Name = "lblPurchasePrice"
        Me.lblPurchasePrice.Size = New System.Drawing.Size(77, 13)
        Me.lblPurchasePrice.TabIndex = 128
        Me.lblPurchasePrice.Text = "Purchase Price"
        '
        'txtSalePrice
        '
        Me.txtSalePrice.Location = New System.Drawing.Point(829, 13)
        Me.txtSalePrice.Name = "txtSalePrice"
        Me.txtSalePrice.Size = New System.Drawing.Size(148, 21)
        Me.txtSalePrice.TabIndex = 10
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(525, 16)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(57, 21)
        Me.txtQuantity.TabIndex = 4
        '
        'lblProfit
        '
        Me.lblProfit.Location = New System.Drawing.Point(589, 45)
        Me.lblProfit.Name = "lblProfit"
        Me.lblProfit.Size = New System.Drawing.Size(77, 18)
        Me.lblProfit.TabIndex = 0
        Me.lblProfit.Text = "Profit"
        '
        'txtProductCode
        '
        Me.txtProductCode.Location = New System.Drawing.Point(108, 45)
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.Size = New System.Drawing.Size(215, 21)
        Me.txtProductCode.TabIndex = 1
        '
        'txtProfit
        '
        Me.txtProfit.Location = New System.Drawing.Point(675, 45)
        Me.txtProfit.Name = "txtProfit"
        Me.txtProfit.ReadOnly = True
        Me.txtProfit.Size = New System.Drawing.Size(47, 21)
        Me.txtProfit.TabIndex = 7
        Me.txtProfit.TabStop = False
        '
        'lblSalePrice
        '
        Me.lblSalePrice.AutoSize = True
        Me.lblSalePrice.Location = New System.Drawing.Point(749, 17)
        Me.lblSalePrice.Name = "lblSalePrice"
        Me.lblSalePrice.Size = New System.Drawing.Size(53, 13)
        Me.lblSalePrice.TabIndex = 122
        Me.lblSalePrice.Text = "Sale Price"
        '
        'txtExtraDiscount
        '
        Me.txtExtraDiscount.Location = New System.Drawing.Point(675, 74)
        Me.txtExtraDiscount.Name = "txtExtraDiscount"
        Me.txtExtraDiscount.Size = New System.Drawing.Size(48, 21)
        Me.txtExtraDiscount.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 21)
        Me.Label15.TabIndex = 77
        Me.Label15.Text = "Product Name"
        '
        'lblProductCode
        '
        Me.lblProductCode.Location = New System.Drawing.Point(7, 49)
        Me.lblProductCode.Name = "lblProductCode"
        Me.lblProductCode.Size = New System.Drawing.Size(95, 17)
        Me.lblProductCode.TabIndex = 68
        Me.lblProductCode.Text = "Product Code"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(448, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 15)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "Quantity"
        '
        'lbExtraDiscount
        '
        Me.lbExtraDiscount.Location = New System.Drawing.Point(588, 77)
        Me.lbExtraDiscount.Name = "lbExtraDiscount"
        Me.lbExtraDiscount.Size = New System.Drawing.Size(78, 17)
        Me.lbExtraDiscount.TabIndex = 84
        Me.lbExtraDiscount.Text = "Extra Discount"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.[Error]
        '
        'txtFreight
        '
        Me.txtFreight.Location = New System.Drawing.Point(532, 443)
        Me.txtFreight.Name = "txtFreight"
        Me.txtFreight.Size = New System.Drawing.Size(101, 21)
        Me.txtFreight.TabIndex = 2
        Me.txtFreight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(452, 446)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 23)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "Freight"
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.Enabled = False
        Me.txtTotalAmount.Location = New System.Drawing.Point(908, 469)
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.ReadOnly = True
        Me.txtTotalAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtTotalAmount.TabIndex = 154
        Me.txtTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(827, 472)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 155
        Me.Label8.Text = "Total Amount"
        '
        'btnSave2
        '
        Me.btnSave2.Location = New System.Drawing.Point(461, 495)
        Me.btnSave2.Name = "btnSave2"
        Me.btnSave2.Size = New System.Drawing.Size(186, 23)
        Me.btnSave2.TabIndex = 6
        Me.btnSave2.Text = "Save with Payment Voucher"
        Me.btnSave2.UseVisualStyleBackColor = True
        Me.btnSave2.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(639, 446)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 160
        Me.Label5.Text = "Discount(%)"
        '
        'txtDiscountPercentage
        '
        Me.txtDiscountPercentage.Location = New System.Drawing.Point(720, 443)
        Me.txtDiscountPercentage.Name = "txtDiscountPercentage"
        Me.txtDiscountPercentage.Size = New System.Drawing.Size(100, 21)
        Me.txtDiscountPercentage.TabIndex = 3
        Me.txtDiscountPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiscountRs
        '
        Me.txtDiscountRs.Location = New System.Drawing.Point(720, 468)
        Me.txtDiscountRs.Name = "txtDiscountRs"
        Me.txtDiscountRs.Size = New System.Drawing.Size(100, 21)
        Me.txtDiscountRs.TabIndex = 4
        Me.txtDiscountRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(639, 471)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 157
        Me.Label9.Text = "Discount"
        '
        'btnShowVoucher
        '
        Me.btnShowVoucher.Location = New System.Drawing.Point(198, 495)
        Me.btnShowVoucher.Name = "btnShowVoucher"
        Me.btnShowVoucher.Size = New System.Drawing.Size(138, 23)
        Me.btnShowVoucher.TabIndex = 7
        Me.btnShowVoucher.Text = "Save && Show Voucher"
        Me.btnShowVoucher.UseVisualStyleBackColor = True
        Me.btnShowVoucher.Visible = False
        '
        'GroupControlItemAttributes
        '
        Me.GroupControlItemAttributes.Controls.Add(Me.GridAttributes)
        Me.GroupControlItemAttributes.Location = New System.Drawing.Point(13, 226)
        Me.GroupControlItemAttributes.Name = "GroupControlItemAttributes"
        Me.GroupControlItemAttributes.Size = New System.Drawing.Size(995, 69)
        Me.GroupControlItemAttributes.TabIndex = 161
        Me.GroupControlItemAttributes.Text = "Item Attributes"
        '
        'GridAttributes
        '
        Me.GridAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAttributes.Location = New System.Drawing.Point(2, 21)
        Me.GridAttributes.MainView = Me.GridViewAttributes
        Me.GridAttributes.Name = "GridAttributes"
        Me.GridAttributes.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit1, Me.RepositoryItemSpinEdit1})
        Me.GridAttributes.Size = New System.Drawing.Size(991, 46)
        Me.GridAttributes.TabIndex = 1
        Me.GridAttributes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAttributes})
        '
        'GridViewAttributes
        '
        Me.GridViewAttributes.GridControl = Me.GridAttributes
        Me.GridViewAttributes.Name = "GridViewAttributes"
        Me.GridViewAttributes.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'btnPrintBarcodes
        '
        Me.btnPrintBarcodes.Location = New System.Drawing.Point(343, 495)
        Me.btnPrintBarcodes.Name = "btnPrintBarcodes"
        Me.btnPrintBarcodes.Size = New System.Drawing.Size(112, 23)
        Me.btnPrintBarcodes.TabIndex = 162
        Me.btnPrintBarcodes.Text = "Print Barcodes"
        Me.btnPrintBarcodes.UseVisualStyleBackColor = True
        Me.btnPrintBarcodes.Visible = False
        '
        'btnConvertToPurchase
        '
        Me.btnConvertToPurchase.Location = New System.Drawing.Point(654, 496)
        Me.btnConvertToPurchase.Name = "btnConvertToPurchase"
        Me.btnConvertToPurchase.Size = New System.Drawing.Size(138, 23)
        Me.btnConvertToPurchase.TabIndex = 163
        Me.btnConvertToPurchase.Text = "Convert To Purchase"
        Me.btnConvertToPurchase.UseVisualStyleBackColor = True
        '
        'PurchaseOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 525)
        Me.Controls.Add(Me.btnConvertToPurchase)
        Me.Controls.Add(Me.btnPrintBarcodes)
        Me.Controls.Add(Me.dgvPurchaseOrder)
        Me.Controls.Add(Me.GroupControlItemAttributes)
        Me.Controls.Add(Me.btnShowVoucher)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDiscountPercentage)
        Me.Controls.Add(Me.txtDiscountRs)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnSave2)
        Me.Controls.Add(Me.txtTotalAmount)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtFreight)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtPaidToday)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtSubTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpDetail)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PurchaseOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Purchase Order"
        Me.grpDetail.ResumeLayout(False)
        Me.grpDetail.PerformLayout()
        CType(Me.lkpSuppliers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPurchaseOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SearchLookUpEditProducts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControlItemAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlItemAttributes.ResumeLayout(False)
        CType(Me.GridAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpDetail As System.Windows.Forms.GroupBox
    Friend WithEvents txtSupplierInvNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPONo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtPaidToday As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dgvPurchaseOrder As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSalePrice As System.Windows.Forms.Label
    Friend WithEvents lbExtraDiscount As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblProductCode As System.Windows.Forms.Label
    Friend WithEvents lblProfit As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtProfit As System.Windows.Forms.TextBox
    Friend WithEvents txtSalePrice As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPackQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lbPackQty As System.Windows.Forms.Label
    Friend WithEvents txtBatchNo As System.Windows.Forms.TextBox
    Friend WithEvents lbBatchNo As System.Windows.Forms.Label
    Friend WithEvents dtpExpiryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbExpiry As System.Windows.Forms.Label
    Friend WithEvents txtPurchasePrice As System.Windows.Forms.TextBox
    Friend WithEvents lblPurchasePrice As System.Windows.Forms.Label
    Friend WithEvents txtExtraDiscount As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbExtraPer As System.Windows.Forms.Label
    Friend WithEvents lbProfitPer As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents lbType As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtFreight As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSave2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDiscountPercentage As System.Windows.Forms.TextBox
    Friend WithEvents txtDiscountRs As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnShowVoucher As System.Windows.Forms.Button
    Friend WithEvents txtBonus As System.Windows.Forms.TextBox
    Friend WithEvents lbBonus As System.Windows.Forms.Label
    Friend WithEvents txtStockOnHand As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupControlItemAttributes As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridAttributes As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAttributes As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents SearchLookUpEditProducts As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents SearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lkpSuppliers As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnPrintBarcodes As System.Windows.Forms.Button
    Friend WithEvents btnConvertToPurchase As System.Windows.Forms.Button
End Class
