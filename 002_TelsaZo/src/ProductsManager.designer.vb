Partial Class ProductsManager
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductsManager))
        Me.btnAdd = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListProducts = New System.Windows.Forms.ListBox
        Me.txtSelectProduct = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkIsActive = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDiscRs = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblSalePricePack = New System.Windows.Forms.Label
        Me.txtSalePricePack = New System.Windows.Forms.TextBox
        Me.lblX = New System.Windows.Forms.Label
        Me.lblPack = New System.Windows.Forms.Label
        Me.txtPackQuantity2 = New System.Windows.Forms.TextBox
        Me.lblPackSize = New System.Windows.Forms.Label
        Me.txtStockPack = New System.Windows.Forms.TextBox
        Me.txtPackQuantity1 = New System.Windows.Forms.TextBox
        Me.chkService = New System.Windows.Forms.CheckBox
        Me.txtdiscount = New System.Windows.Forms.TextBox
        Me.lbdiscount = New System.Windows.Forms.Label
        Me.txtBonus = New System.Windows.Forms.TextBox
        Me.lbBonus = New System.Windows.Forms.Label
        Me.LabelControl63 = New DevExpress.XtraEditors.LabelControl
        Me.lkpInventoryAccount = New DevExpress.XtraEditors.LookUpEdit
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.lkpCOGSAccount = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl
        Me.txtStockLoose = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbUnits = New System.Windows.Forms.ComboBox
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl
        Me.lbUnitORProductGroup = New System.Windows.Forms.Label
        Me.lkpIncomeAccount = New DevExpress.XtraEditors.LookUpEdit
        Me.chkExpires = New System.Windows.Forms.CheckBox
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMinimumStockLevel = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSalePriceLoose = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLastPurchasePriceLoose = New System.Windows.Forms.TextBox
        Me.txtSpecs = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAvgCostLoose = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbCompany = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnBrowsePicture = New DevExpress.XtraEditors.SimpleButton
        Me.PictureEditLogo = New DevExpress.XtraEditors.PictureEdit
        Me.gbAttributeSelection = New System.Windows.Forms.GroupBox
        Me.SearchLookUpEdit10 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit9 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit8 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit7 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit6 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit5 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit4 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit3 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit2 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SearchLookUpEdit1 = New DevExpress.XtraEditors.SearchLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lb10 = New System.Windows.Forms.Label
        Me.lb9 = New System.Windows.Forms.Label
        Me.lb8 = New System.Windows.Forms.Label
        Me.lb7 = New System.Windows.Forms.Label
        Me.lb6 = New System.Windows.Forms.Label
        Me.lb5 = New System.Windows.Forms.Label
        Me.lb4 = New System.Windows.Forms.Label
        Me.lb3 = New System.Windows.Forms.Label
        Me.lb2 = New System.Windows.Forms.Label
        Me.lb1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.lkpInventoryAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lkpCOGSAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lkpIncomeAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEditLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAttributeSelection.SuspendLayout()
        CType(Me.SearchLookUpEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(509, 464)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(74, 23)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Code"
        '
        'ListProducts
        '
        Me.ListProducts.FormattingEnabled = True
        Me.ListProducts.Location = New System.Drawing.Point(13, 38)
        Me.ListProducts.Name = "ListProducts"
        Me.ListProducts.Size = New System.Drawing.Size(297, 420)
        Me.ListProducts.TabIndex = 2
        Me.ListProducts.TabStop = False
        '
        'txtSelectProduct
        '
        Me.txtSelectProduct.Location = New System.Drawing.Point(12, 12)
        Me.txtSelectProduct.Name = "txtSelectProduct"
        Me.txtSelectProduct.Size = New System.Drawing.Size(298, 21)
        Me.txtSelectProduct.TabIndex = 6
        Me.txtSelectProduct.Text = "<Select Product by Typing the Name>"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIsActive)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtDiscRs)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblSalePricePack)
        Me.GroupBox1.Controls.Add(Me.txtSalePricePack)
        Me.GroupBox1.Controls.Add(Me.lblX)
        Me.GroupBox1.Controls.Add(Me.lblPack)
        Me.GroupBox1.Controls.Add(Me.txtPackQuantity2)
        Me.GroupBox1.Controls.Add(Me.lblPackSize)
        Me.GroupBox1.Controls.Add(Me.txtStockPack)
        Me.GroupBox1.Controls.Add(Me.txtPackQuantity1)
        Me.GroupBox1.Controls.Add(Me.chkService)
        Me.GroupBox1.Controls.Add(Me.txtdiscount)
        Me.GroupBox1.Controls.Add(Me.lbdiscount)
        Me.GroupBox1.Controls.Add(Me.txtBonus)
        Me.GroupBox1.Controls.Add(Me.lbBonus)
        Me.GroupBox1.Controls.Add(Me.LabelControl63)
        Me.GroupBox1.Controls.Add(Me.lkpInventoryAccount)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.lkpCOGSAccount)
        Me.GroupBox1.Controls.Add(Me.LabelControl46)
        Me.GroupBox1.Controls.Add(Me.txtStockLoose)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmbUnits)
        Me.GroupBox1.Controls.Add(Me.LabelControl31)
        Me.GroupBox1.Controls.Add(Me.lbUnitORProductGroup)
        Me.GroupBox1.Controls.Add(Me.lkpIncomeAccount)
        Me.GroupBox1.Controls.Add(Me.chkExpires)
        Me.GroupBox1.Controls.Add(Me.txtBarcode)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtMinimumStockLevel)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.cmbCategory)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtSalePriceLoose)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtLastPurchasePriceLoose)
        Me.GroupBox1.Controls.Add(Me.txtSpecs)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtAvgCostLoose)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtValue)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cmbCompany)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(316, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(495, 446)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Product Details"
        '
        'chkIsActive
        '
        Me.chkIsActive.AutoSize = True
        Me.chkIsActive.Checked = True
        Me.chkIsActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsActive.Enabled = False
        Me.chkIsActive.Location = New System.Drawing.Point(141, 422)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(65, 17)
        Me.chkIsActive.TabIndex = 178
        Me.chkIsActive.Text = "IsActive"
        Me.chkIsActive.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(459, 305)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(0, 13)
        Me.Label14.TabIndex = 177
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(461, 283)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 176
        Me.Label13.Text = "%"
        '
        'txtDiscRs
        '
        Me.txtDiscRs.Location = New System.Drawing.Point(422, 302)
        Me.txtDiscRs.MaxLength = 100
        Me.txtDiscRs.Name = "txtDiscRs"
        Me.txtDiscRs.Size = New System.Drawing.Size(37, 21)
        Me.txtDiscRs.TabIndex = 173
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(368, 307)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 174
        Me.Label10.Text = "Discount"
        '
        'lblSalePricePack
        '
        Me.lblSalePricePack.AutoSize = True
        Me.lblSalePricePack.Location = New System.Drawing.Point(245, 283)
        Me.lblSalePricePack.Name = "lblSalePricePack"
        Me.lblSalePricePack.Size = New System.Drawing.Size(29, 13)
        Me.lblSalePricePack.TabIndex = 172
        Me.lblSalePricePack.Text = "Pack"
        '
        'txtSalePricePack
        '
        Me.txtSalePricePack.Location = New System.Drawing.Point(279, 280)
        Me.txtSalePricePack.Name = "txtSalePricePack"
        Me.txtSalePricePack.ReadOnly = True
        Me.txtSalePricePack.Size = New System.Drawing.Size(81, 21)
        Me.txtSalePricePack.TabIndex = 171
        Me.txtSalePricePack.TabStop = False
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(446, 177)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(13, 13)
        Me.lblX.TabIndex = 73
        Me.lblX.Text = "X"
        '
        'lblPack
        '
        Me.lblPack.AutoSize = True
        Me.lblPack.Location = New System.Drawing.Point(248, 177)
        Me.lblPack.Name = "lblPack"
        Me.lblPack.Size = New System.Drawing.Size(29, 13)
        Me.lblPack.TabIndex = 170
        Me.lblPack.Text = "Pack"
        '
        'txtPackQuantity2
        '
        Me.txtPackQuantity2.Location = New System.Drawing.Point(458, 173)
        Me.txtPackQuantity2.MaxLength = 100
        Me.txtPackQuantity2.Name = "txtPackQuantity2"
        Me.txtPackQuantity2.Size = New System.Drawing.Size(26, 21)
        Me.txtPackQuantity2.TabIndex = 71
        Me.txtPackQuantity2.Text = "1"
        '
        'lblPackSize
        '
        Me.lblPackSize.AutoSize = True
        Me.lblPackSize.Location = New System.Drawing.Point(364, 177)
        Me.lblPackSize.Name = "lblPackSize"
        Me.lblPackSize.Size = New System.Drawing.Size(48, 13)
        Me.lblPackSize.TabIndex = 72
        Me.lblPackSize.Text = "PackSize"
        '
        'txtStockPack
        '
        Me.txtStockPack.Location = New System.Drawing.Point(282, 174)
        Me.txtStockPack.Name = "txtStockPack"
        Me.txtStockPack.ReadOnly = True
        Me.txtStockPack.Size = New System.Drawing.Size(81, 21)
        Me.txtStockPack.TabIndex = 169
        Me.txtStockPack.TabStop = False
        '
        'txtPackQuantity1
        '
        Me.txtPackQuantity1.Location = New System.Drawing.Point(418, 173)
        Me.txtPackQuantity1.MaxLength = 100
        Me.txtPackQuantity1.Name = "txtPackQuantity1"
        Me.txtPackQuantity1.Size = New System.Drawing.Size(26, 21)
        Me.txtPackQuantity1.TabIndex = 70
        Me.txtPackQuantity1.Text = "1"
        '
        'chkService
        '
        Me.chkService.AutoSize = True
        Me.chkService.Location = New System.Drawing.Point(74, 422)
        Me.chkService.Name = "chkService"
        Me.chkService.Size = New System.Drawing.Size(61, 17)
        Me.chkService.TabIndex = 168
        Me.chkService.Text = "Service"
        Me.chkService.UseVisualStyleBackColor = True
        '
        'txtdiscount
        '
        Me.txtdiscount.Location = New System.Drawing.Point(421, 278)
        Me.txtdiscount.MaxLength = 100
        Me.txtdiscount.Name = "txtdiscount"
        Me.txtdiscount.Size = New System.Drawing.Size(38, 21)
        Me.txtdiscount.TabIndex = 166
        '
        'lbdiscount
        '
        Me.lbdiscount.AutoSize = True
        Me.lbdiscount.Location = New System.Drawing.Point(367, 283)
        Me.lbdiscount.Name = "lbdiscount"
        Me.lbdiscount.Size = New System.Drawing.Size(48, 13)
        Me.lbdiscount.TabIndex = 167
        Me.lbdiscount.Text = "Discount"
        '
        'txtBonus
        '
        Me.txtBonus.Location = New System.Drawing.Point(414, 174)
        Me.txtBonus.Name = "txtBonus"
        Me.txtBonus.ReadOnly = True
        Me.txtBonus.Size = New System.Drawing.Size(70, 21)
        Me.txtBonus.TabIndex = 165
        '
        'lbBonus
        '
        Me.lbBonus.Location = New System.Drawing.Point(369, 177)
        Me.lbBonus.Name = "lbBonus"
        Me.lbBonus.Size = New System.Drawing.Size(39, 15)
        Me.lbBonus.TabIndex = 164
        Me.lbBonus.Text = "Bonus"
        '
        'LabelControl63
        '
        Me.LabelControl63.Location = New System.Drawing.Point(244, 228)
        Me.LabelControl63.Name = "LabelControl63"
        Me.LabelControl63.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl63.TabIndex = 59
        Me.LabelControl63.Text = "Inventory Account"
        '
        'lkpInventoryAccount
        '
        Me.lkpInventoryAccount.EnterMoveNextControl = True
        Me.lkpInventoryAccount.Location = New System.Drawing.Point(340, 225)
        Me.lkpInventoryAccount.Name = "lkpInventoryAccount"
        Me.lkpInventoryAccount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpInventoryAccount.Properties.NullText = ""
        Me.lkpInventoryAccount.Size = New System.Drawing.Size(145, 20)
        Me.lkpInventoryAccount.TabIndex = 56
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(414, 40)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(71, 23)
        Me.Button7.TabIndex = 1
        Me.Button7.Text = "Generate"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(414, 144)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(71, 23)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "Add"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'lkpCOGSAccount
        '
        Me.lkpCOGSAccount.EditValue = ""
        Me.lkpCOGSAccount.Location = New System.Drawing.Point(340, 200)
        Me.lkpCOGSAccount.Name = "lkpCOGSAccount"
        Me.lkpCOGSAccount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpCOGSAccount.Size = New System.Drawing.Size(145, 20)
        Me.lkpCOGSAccount.TabIndex = 55
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(244, 255)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl46.TabIndex = 58
        Me.LabelControl46.Text = "Income Account"
        '
        'txtStockLoose
        '
        Me.txtStockLoose.Location = New System.Drawing.Point(116, 174)
        Me.txtStockLoose.Name = "txtStockLoose"
        Me.txtStockLoose.ReadOnly = True
        Me.txtStockLoose.Size = New System.Drawing.Size(120, 21)
        Me.txtStockLoose.TabIndex = 49
        Me.txtStockLoose.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Current Stock"
        '
        'cmbUnits
        '
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.FormattingEnabled = True
        Me.cmbUnits.Items.AddRange(New Object() {"TOYOTA", "TAIHO", "ART", "TP", "DENSO", "Others"})
        Me.cmbUnits.Location = New System.Drawing.Point(114, 145)
        Me.cmbUnits.Name = "cmbUnits"
        Me.cmbUnits.Size = New System.Drawing.Size(294, 21)
        Me.cmbUnits.TabIndex = 7
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(244, 203)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl31.TabIndex = 54
        Me.LabelControl31.Text = "COGS Account"
        '
        'lbUnitORProductGroup
        '
        Me.lbUnitORProductGroup.AutoSize = True
        Me.lbUnitORProductGroup.Location = New System.Drawing.Point(11, 149)
        Me.lbUnitORProductGroup.Name = "lbUnitORProductGroup"
        Me.lbUnitORProductGroup.Size = New System.Drawing.Size(26, 13)
        Me.lbUnitORProductGroup.TabIndex = 75
        Me.lbUnitORProductGroup.Text = "Unit"
        '
        'lkpIncomeAccount
        '
        Me.lkpIncomeAccount.EnterMoveNextControl = True
        Me.lkpIncomeAccount.Location = New System.Drawing.Point(340, 252)
        Me.lkpIncomeAccount.Name = "lkpIncomeAccount"
        Me.lkpIncomeAccount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpIncomeAccount.Properties.NullText = ""
        Me.lkpIncomeAccount.Size = New System.Drawing.Size(145, 20)
        Me.lkpIncomeAccount.TabIndex = 57
        '
        'chkExpires
        '
        Me.chkExpires.AutoSize = True
        Me.chkExpires.Location = New System.Drawing.Point(8, 422)
        Me.chkExpires.Name = "chkExpires"
        Me.chkExpires.Size = New System.Drawing.Size(61, 17)
        Me.chkExpires.TabIndex = 71
        Me.chkExpires.Text = "Expires"
        Me.chkExpires.UseVisualStyleBackColor = True
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(114, 42)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(294, 21)
        Me.txtBarcode.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Barcode"
        '
        'txtMinimumStockLevel
        '
        Me.txtMinimumStockLevel.Location = New System.Drawing.Point(116, 306)
        Me.txtMinimumStockLevel.Name = "txtMinimumStockLevel"
        Me.txtMinimumStockLevel.Size = New System.Drawing.Size(120, 21)
        Me.txtMinimumStockLevel.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 309)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 13)
        Me.Label22.TabIndex = 71
        Me.Label22.Text = "Minimum Stock Level"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(414, 117)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(71, 23)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Add"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Items.AddRange(New Object() {"TOYOTA", "TAIHO", "ART", "TP", "DENSO", "Others"})
        Me.cmbCategory.Location = New System.Drawing.Point(114, 118)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(294, 21)
        Me.cmbCategory.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 13)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "Category"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 199)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "Current Value"
        '
        'txtSalePriceLoose
        '
        Me.txtSalePriceLoose.Location = New System.Drawing.Point(116, 278)
        Me.txtSalePriceLoose.MaxLength = 100
        Me.txtSalePriceLoose.Name = "txtSalePriceLoose"
        Me.txtSalePriceLoose.Size = New System.Drawing.Size(120, 21)
        Me.txtSalePriceLoose.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 343)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Description"
        '
        'txtLastPurchasePriceLoose
        '
        Me.txtLastPurchasePriceLoose.Location = New System.Drawing.Point(116, 252)
        Me.txtLastPurchasePriceLoose.MaxLength = 100
        Me.txtLastPurchasePriceLoose.Name = "txtLastPurchasePriceLoose"
        Me.txtLastPurchasePriceLoose.ReadOnly = True
        Me.txtLastPurchasePriceLoose.Size = New System.Drawing.Size(120, 21)
        Me.txtLastPurchasePriceLoose.TabIndex = 57
        Me.txtLastPurchasePriceLoose.TabStop = False
        '
        'txtSpecs
        '
        Me.txtSpecs.Location = New System.Drawing.Point(116, 337)
        Me.txtSpecs.MaxLength = 255
        Me.txtSpecs.Multiline = True
        Me.txtSpecs.Name = "txtSpecs"
        Me.txtSpecs.Size = New System.Drawing.Size(371, 33)
        Me.txtSpecs.TabIndex = 11
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(116, 383)
        Me.txtDescription.MaxLength = 255
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(371, 32)
        Me.txtDescription.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 389)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Shelf/Location"
        '
        'txtAvgCostLoose
        '
        Me.txtAvgCostLoose.Location = New System.Drawing.Point(116, 226)
        Me.txtAvgCostLoose.MaxLength = 100
        Me.txtAvgCostLoose.Name = "txtAvgCostLoose"
        Me.txtAvgCostLoose.ReadOnly = True
        Me.txtAvgCostLoose.Size = New System.Drawing.Size(120, 21)
        Me.txtAvgCostLoose.TabIndex = 54
        Me.txtAvgCostLoose.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 230)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Average Cost"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(116, 201)
        Me.txtValue.MaxLength = 100
        Me.txtValue.Name = "txtValue"
        Me.txtValue.ReadOnly = True
        Me.txtValue.Size = New System.Drawing.Size(120, 21)
        Me.txtValue.TabIndex = 42
        Me.txtValue.TabStop = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(414, 90)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(71, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Add"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 283)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Latest Sale Price"
        '
        'cmbCompany
        '
        Me.cmbCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompany.FormattingEnabled = True
        Me.cmbCompany.Items.AddRange(New Object() {"TOYOTA", "TAIHO", "ART", "TP", "DENSO", "Others"})
        Me.cmbCompany.Location = New System.Drawing.Point(114, 91)
        Me.cmbCompany.Name = "cmbCompany"
        Me.cmbCompany.Size = New System.Drawing.Size(294, 21)
        Me.cmbCompany.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 256)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Last Purchase Price"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Brand"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(114, 65)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(371, 21)
        Me.txtName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Product Name"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(114, 18)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        Me.txtCode.Size = New System.Drawing.Size(371, 21)
        Me.txtCode.TabIndex = 5
        Me.txtCode.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(590, 464)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Update"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(740, 464)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(62, 23)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(670, 464)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(64, 23)
        Me.btnReset.TabIndex = 3
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(429, 464)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Delete"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(920, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 113
        Me.Label11.Text = "Product Image"
        '
        'btnBrowsePicture
        '
        Me.btnBrowsePicture.Image = My.Resources.Resources.Ribbon_Open_16x16
        Me.btnBrowsePicture.ImageIndex = 1
        Me.btnBrowsePicture.Location = New System.Drawing.Point(1004, 10)
        Me.btnBrowsePicture.Name = "btnBrowsePicture"
        Me.btnBrowsePicture.Size = New System.Drawing.Size(24, 20)
        Me.btnBrowsePicture.TabIndex = 112
        Me.btnBrowsePicture.Text = "Open"
        Me.btnBrowsePicture.ToolTip = "Load"
        '
        'PictureEditLogo
        '
        Me.PictureEditLogo.Location = New System.Drawing.Point(820, 33)
        Me.PictureEditLogo.Name = "PictureEditLogo"
        Me.PictureEditLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEditLogo.Size = New System.Drawing.Size(208, 182)
        Me.PictureEditLogo.TabIndex = 111
        '
        'gbAttributeSelection
        '
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit10)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit9)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit8)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit7)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit6)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit5)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit4)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit3)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit2)
        Me.gbAttributeSelection.Controls.Add(Me.SearchLookUpEdit1)
        Me.gbAttributeSelection.Controls.Add(Me.lb10)
        Me.gbAttributeSelection.Controls.Add(Me.lb9)
        Me.gbAttributeSelection.Controls.Add(Me.lb8)
        Me.gbAttributeSelection.Controls.Add(Me.lb7)
        Me.gbAttributeSelection.Controls.Add(Me.lb6)
        Me.gbAttributeSelection.Controls.Add(Me.lb5)
        Me.gbAttributeSelection.Controls.Add(Me.lb4)
        Me.gbAttributeSelection.Controls.Add(Me.lb3)
        Me.gbAttributeSelection.Controls.Add(Me.lb2)
        Me.gbAttributeSelection.Controls.Add(Me.lb1)
        Me.gbAttributeSelection.Location = New System.Drawing.Point(817, 215)
        Me.gbAttributeSelection.Name = "gbAttributeSelection"
        Me.gbAttributeSelection.Size = New System.Drawing.Size(211, 268)
        Me.gbAttributeSelection.TabIndex = 114
        Me.gbAttributeSelection.TabStop = False
        Me.gbAttributeSelection.Text = "Attribute Selection"
        '
        'SearchLookUpEdit10
        '
        Me.SearchLookUpEdit10.Location = New System.Drawing.Point(106, 243)
        Me.SearchLookUpEdit10.Name = "SearchLookUpEdit10"
        Me.SearchLookUpEdit10.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit10.Properties.View = Me.GridView1
        Me.SearchLookUpEdit10.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit10.TabIndex = 87
        Me.SearchLookUpEdit10.Visible = False
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit9
        '
        Me.SearchLookUpEdit9.Location = New System.Drawing.Point(106, 219)
        Me.SearchLookUpEdit9.Name = "SearchLookUpEdit9"
        Me.SearchLookUpEdit9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit9.Properties.View = Me.GridView10
        Me.SearchLookUpEdit9.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit9.TabIndex = 86
        Me.SearchLookUpEdit9.Visible = False
        '
        'GridView10
        '
        Me.GridView10.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView10.Name = "GridView10"
        Me.GridView10.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView10.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit8
        '
        Me.SearchLookUpEdit8.Location = New System.Drawing.Point(106, 195)
        Me.SearchLookUpEdit8.Name = "SearchLookUpEdit8"
        Me.SearchLookUpEdit8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit8.Properties.View = Me.GridView9
        Me.SearchLookUpEdit8.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit8.TabIndex = 85
        Me.SearchLookUpEdit8.Visible = False
        '
        'GridView9
        '
        Me.GridView9.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView9.Name = "GridView9"
        Me.GridView9.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView9.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit7
        '
        Me.SearchLookUpEdit7.Location = New System.Drawing.Point(106, 171)
        Me.SearchLookUpEdit7.Name = "SearchLookUpEdit7"
        Me.SearchLookUpEdit7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit7.Properties.View = Me.GridView8
        Me.SearchLookUpEdit7.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit7.TabIndex = 84
        Me.SearchLookUpEdit7.Visible = False
        '
        'GridView8
        '
        Me.GridView8.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView8.Name = "GridView8"
        Me.GridView8.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView8.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit6
        '
        Me.SearchLookUpEdit6.Location = New System.Drawing.Point(106, 146)
        Me.SearchLookUpEdit6.Name = "SearchLookUpEdit6"
        Me.SearchLookUpEdit6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit6.Properties.View = Me.GridView7
        Me.SearchLookUpEdit6.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit6.TabIndex = 83
        Me.SearchLookUpEdit6.Visible = False
        '
        'GridView7
        '
        Me.GridView7.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView7.Name = "GridView7"
        Me.GridView7.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView7.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit5
        '
        Me.SearchLookUpEdit5.Location = New System.Drawing.Point(106, 121)
        Me.SearchLookUpEdit5.Name = "SearchLookUpEdit5"
        Me.SearchLookUpEdit5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit5.Properties.View = Me.GridView6
        Me.SearchLookUpEdit5.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit5.TabIndex = 82
        Me.SearchLookUpEdit5.Visible = False
        '
        'GridView6
        '
        Me.GridView6.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView6.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit4
        '
        Me.SearchLookUpEdit4.Location = New System.Drawing.Point(106, 96)
        Me.SearchLookUpEdit4.Name = "SearchLookUpEdit4"
        Me.SearchLookUpEdit4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit4.Properties.View = Me.GridView5
        Me.SearchLookUpEdit4.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit4.TabIndex = 81
        Me.SearchLookUpEdit4.Visible = False
        '
        'GridView5
        '
        Me.GridView5.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView5.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit3
        '
        Me.SearchLookUpEdit3.Location = New System.Drawing.Point(106, 71)
        Me.SearchLookUpEdit3.Name = "SearchLookUpEdit3"
        Me.SearchLookUpEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit3.Properties.View = Me.GridView4
        Me.SearchLookUpEdit3.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit3.TabIndex = 80
        Me.SearchLookUpEdit3.Visible = False
        '
        'GridView4
        '
        Me.GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView4.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit2
        '
        Me.SearchLookUpEdit2.Location = New System.Drawing.Point(106, 46)
        Me.SearchLookUpEdit2.Name = "SearchLookUpEdit2"
        Me.SearchLookUpEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit2.Properties.View = Me.GridView3
        Me.SearchLookUpEdit2.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit2.TabIndex = 79
        Me.SearchLookUpEdit2.Visible = False
        '
        'GridView3
        '
        Me.GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView3.OptionsView.ShowGroupPanel = False
        '
        'SearchLookUpEdit1
        '
        Me.SearchLookUpEdit1.Location = New System.Drawing.Point(106, 22)
        Me.SearchLookUpEdit1.Name = "SearchLookUpEdit1"
        Me.SearchLookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEdit1.Properties.View = Me.GridView2
        Me.SearchLookUpEdit1.Size = New System.Drawing.Size(99, 20)
        Me.SearchLookUpEdit1.TabIndex = 78
        Me.SearchLookUpEdit1.Visible = False
        '
        'GridView2
        '
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'lb10
        '
        Me.lb10.AutoSize = True
        Me.lb10.Location = New System.Drawing.Point(20, 246)
        Me.lb10.Name = "lb10"
        Me.lb10.Size = New System.Drawing.Size(44, 13)
        Me.lb10.TabIndex = 76
        Me.lb10.Text = "Label27"
        Me.lb10.Visible = False
        '
        'lb9
        '
        Me.lb9.AutoSize = True
        Me.lb9.Location = New System.Drawing.Point(20, 223)
        Me.lb9.Name = "lb9"
        Me.lb9.Size = New System.Drawing.Size(44, 13)
        Me.lb9.TabIndex = 75
        Me.lb9.Text = "Label26"
        Me.lb9.Visible = False
        '
        'lb8
        '
        Me.lb8.AutoSize = True
        Me.lb8.Location = New System.Drawing.Point(20, 200)
        Me.lb8.Name = "lb8"
        Me.lb8.Size = New System.Drawing.Size(44, 13)
        Me.lb8.TabIndex = 74
        Me.lb8.Text = "Label25"
        Me.lb8.Visible = False
        '
        'lb7
        '
        Me.lb7.AutoSize = True
        Me.lb7.Location = New System.Drawing.Point(20, 174)
        Me.lb7.Name = "lb7"
        Me.lb7.Size = New System.Drawing.Size(44, 13)
        Me.lb7.TabIndex = 73
        Me.lb7.Text = "Label24"
        Me.lb7.Visible = False
        '
        'lb6
        '
        Me.lb6.AutoSize = True
        Me.lb6.Location = New System.Drawing.Point(20, 151)
        Me.lb6.Name = "lb6"
        Me.lb6.Size = New System.Drawing.Size(44, 13)
        Me.lb6.TabIndex = 72
        Me.lb6.Text = "Label23"
        Me.lb6.Visible = False
        '
        'lb5
        '
        Me.lb5.AutoSize = True
        Me.lb5.Location = New System.Drawing.Point(20, 126)
        Me.lb5.Name = "lb5"
        Me.lb5.Size = New System.Drawing.Size(44, 13)
        Me.lb5.TabIndex = 71
        Me.lb5.Text = "Label21"
        Me.lb5.Visible = False
        '
        'lb4
        '
        Me.lb4.AutoSize = True
        Me.lb4.Location = New System.Drawing.Point(20, 101)
        Me.lb4.Name = "lb4"
        Me.lb4.Size = New System.Drawing.Size(44, 13)
        Me.lb4.TabIndex = 70
        Me.lb4.Text = "Label20"
        Me.lb4.Visible = False
        '
        'lb3
        '
        Me.lb3.AutoSize = True
        Me.lb3.Location = New System.Drawing.Point(20, 75)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(44, 13)
        Me.lb3.TabIndex = 69
        Me.lb3.Text = "Label17"
        Me.lb3.Visible = False
        '
        'lb2
        '
        Me.lb2.AutoSize = True
        Me.lb2.Location = New System.Drawing.Point(20, 51)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(44, 13)
        Me.lb2.TabIndex = 68
        Me.lb2.Text = "Label16"
        Me.lb2.Visible = False
        '
        'lb1
        '
        Me.lb1.AutoSize = True
        Me.lb1.Location = New System.Drawing.Point(20, 25)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(44, 13)
        Me.lb1.TabIndex = 67
        Me.lb1.Text = "Label15"
        Me.lb1.Visible = False
        '
        'ProductsManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1040, 495)
        Me.Controls.Add(Me.gbAttributeSelection)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnBrowsePicture)
        Me.Controls.Add(Me.PictureEditLogo)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtSelectProduct)
        Me.Controls.Add(Me.ListProducts)
        Me.Controls.Add(Me.btnAdd)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ProductsManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Products Manager"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.lkpInventoryAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lkpCOGSAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lkpIncomeAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEditLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAttributeSelection.ResumeLayout(False)
        Me.gbAttributeSelection.PerformLayout()
        CType(Me.SearchLookUpEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
