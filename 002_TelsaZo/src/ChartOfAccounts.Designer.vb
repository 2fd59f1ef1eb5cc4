<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChartOfAccounts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartOfAccounts))
        Me.coatree = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.hpDown = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.HpUp = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hpExpd = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hpCollp = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbAccountType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAccountCode = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccountName = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtLiabilititesAndEquity = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalAssets = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.rdCreditor = New System.Windows.Forms.RadioButton()
        Me.rdDebitor = New System.Windows.Forms.RadioButton()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAccountBalance = New DevExpress.XtraEditors.TextEdit()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.HyperLinkEdit1 = New DevExpress.XtraEditors.HyperLinkEdit()
        CType(Me.coatree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hpDown.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HpUp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hpExpd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hpCollp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccountCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccountName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtLiabilititesAndEquity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalAssets.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccountBalance.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'coatree
        '
        Me.coatree.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1})
        Me.coatree.Dock = System.Windows.Forms.DockStyle.Left
        Me.coatree.Location = New System.Drawing.Point(0, 0)
        Me.coatree.Name = "coatree"
        Me.coatree.Size = New System.Drawing.Size(505, 482)
        Me.coatree.TabIndex = 9
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = " "
        Me.TreeListColumn1.FieldName = "name"
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.OptionsColumn.AllowEdit = False
        Me.TreeListColumn1.OptionsColumn.AllowFocus = False
        Me.TreeListColumn1.OptionsColumn.AllowMove = False
        Me.TreeListColumn1.OptionsColumn.AllowMoveToCustomizationForm = False
        Me.TreeListColumn1.OptionsColumn.AllowSize = False
        Me.TreeListColumn1.OptionsColumn.AllowSort = False
        Me.TreeListColumn1.OptionsColumn.ReadOnly = True
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        '
        'hpDown
        '
        Me.hpDown.EditValue = "Move Down"
        Me.hpDown.Location = New System.Drawing.Point(313, 2)
        Me.hpDown.Name = "hpDown"
        Me.hpDown.Size = New System.Drawing.Size(68, 20)
        Me.hpDown.TabIndex = 87
        Me.hpDown.Visible = False
        '
        'HpUp
        '
        Me.HpUp.EditValue = "Move Up"
        Me.HpUp.Location = New System.Drawing.Point(255, 2)
        Me.HpUp.Name = "HpUp"
        Me.HpUp.Size = New System.Drawing.Size(52, 20)
        Me.HpUp.TabIndex = 86
        Me.HpUp.Visible = False
        '
        'hpExpd
        '
        Me.hpExpd.EditValue = "Expand All"
        Me.hpExpd.Location = New System.Drawing.Point(15, 2)
        Me.hpExpd.Name = "hpExpd"
        Me.hpExpd.Size = New System.Drawing.Size(59, 20)
        Me.hpExpd.TabIndex = 85
        '
        'hpCollp
        '
        Me.hpCollp.EditValue = "Collapse All"
        Me.hpCollp.Location = New System.Drawing.Point(81, 2)
        Me.hpCollp.Name = "hpCollp"
        Me.hpCollp.Size = New System.Drawing.Size(62, 20)
        Me.hpCollp.TabIndex = 84
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(18, 398)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "Account Type"
        Me.LabelControl4.Visible = False
        '
        'cmbAccountType
        '
        Me.cmbAccountType.Location = New System.Drawing.Point(116, 395)
        Me.cmbAccountType.Name = "cmbAccountType"
        Me.cmbAccountType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbAccountType.Properties.Items.AddRange(New Object() {"Fixed Asset", "Bank", "Inventory", "Other Recievable", "Current Asset", "Other Asset", "Long Term Receivables", "Accounts Receivable", "Accounts Payable", "Current Liability", "Long Term Liability", "Credit Card", "Bank Loan/Facility", "Equity", "Income", "Other Income", "Expense", "Other Expense", "Cost of Goods Sold", "Pre-paid Expense", "Taxes and Remittances"})
        Me.cmbAccountType.Size = New System.Drawing.Size(285, 20)
        Me.cmbAccountType.TabIndex = 0
        Me.cmbAccountType.Visible = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(19, 33)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl5.TabIndex = 19
        Me.LabelControl5.Text = "Account No"
        '
        'txtAccountCode
        '
        Me.txtAccountCode.Location = New System.Drawing.Point(116, 30)
        Me.txtAccountCode.Name = "txtAccountCode"
        Me.txtAccountCode.Properties.ReadOnly = True
        Me.txtAccountCode.Size = New System.Drawing.Size(287, 20)
        Me.txtAccountCode.TabIndex = 1
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(116, 56)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(287, 20)
        Me.txtAccountName.TabIndex = 2
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.txtLiabilititesAndEquity)
        Me.GroupControl2.Controls.Add(Me.LabelControl8)
        Me.GroupControl2.Controls.Add(Me.txtTotalAssets)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.rdCreditor)
        Me.GroupControl2.Controls.Add(Me.rdDebitor)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.txtAccountBalance)
        Me.GroupControl2.Controls.Add(Me.btnDelete)
        Me.GroupControl2.Controls.Add(Me.btnClose)
        Me.GroupControl2.Controls.Add(Me.btnUpdate)
        Me.GroupControl2.Controls.Add(Me.btnNew)
        Me.GroupControl2.Controls.Add(Me.txtDescription)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.txtAccountName)
        Me.GroupControl2.Controls.Add(Me.txtAccountCode)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Controls.Add(Me.cmbAccountType)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(505, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(414, 482)
        Me.GroupControl2.TabIndex = 88
        Me.GroupControl2.Text = "Account Details"
        '
        'txtLiabilititesAndEquity
        '
        Me.txtLiabilititesAndEquity.Location = New System.Drawing.Point(193, 305)
        Me.txtLiabilititesAndEquity.Name = "txtLiabilititesAndEquity"
        Me.txtLiabilititesAndEquity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiabilititesAndEquity.Properties.Appearance.Options.UseFont = True
        Me.txtLiabilititesAndEquity.Properties.ReadOnly = True
        Me.txtLiabilititesAndEquity.Size = New System.Drawing.Size(208, 20)
        Me.txtLiabilititesAndEquity.TabIndex = 44
        Me.txtLiabilititesAndEquity.Visible = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Location = New System.Drawing.Point(20, 309)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(159, 14)
        Me.LabelControl8.TabIndex = 45
        Me.LabelControl8.Text = "Total Liabilities && Equity : "
        Me.LabelControl8.Visible = False
        '
        'txtTotalAssets
        '
        Me.txtTotalAssets.Location = New System.Drawing.Point(193, 279)
        Me.txtTotalAssets.Name = "txtTotalAssets"
        Me.txtTotalAssets.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAssets.Properties.Appearance.Options.UseFont = True
        Me.txtTotalAssets.Properties.ReadOnly = True
        Me.txtTotalAssets.Size = New System.Drawing.Size(208, 20)
        Me.txtTotalAssets.TabIndex = 42
        Me.txtTotalAssets.Visible = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Location = New System.Drawing.Point(19, 283)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl7.TabIndex = 43
        Me.LabelControl7.Text = "Total Assets : "
        Me.LabelControl7.Visible = False
        '
        'rdCreditor
        '
        Me.rdCreditor.AutoSize = True
        Me.rdCreditor.Location = New System.Drawing.Point(182, 108)
        Me.rdCreditor.Name = "rdCreditor"
        Me.rdCreditor.Size = New System.Drawing.Size(64, 17)
        Me.rdCreditor.TabIndex = 41
        Me.rdCreditor.TabStop = True
        Me.rdCreditor.Text = "Creditor"
        Me.rdCreditor.UseVisualStyleBackColor = True
        '
        'rdDebitor
        '
        Me.rdDebitor.AutoSize = True
        Me.rdDebitor.Location = New System.Drawing.Point(116, 108)
        Me.rdDebitor.Name = "rdDebitor"
        Me.rdDebitor.Size = New System.Drawing.Size(60, 17)
        Me.rdDebitor.TabIndex = 40
        Me.rdDebitor.TabStop = True
        Me.rdDebitor.Text = "Debitor"
        Me.rdDebitor.UseVisualStyleBackColor = True
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(19, 110)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl6.TabIndex = 39
        Me.LabelControl6.Text = "Type"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(19, 85)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl3.TabIndex = 30
        Me.LabelControl3.Text = "Opening Balance"
        '
        'txtAccountBalance
        '
        Me.txtAccountBalance.Location = New System.Drawing.Point(116, 82)
        Me.txtAccountBalance.Name = "txtAccountBalance"
        Me.txtAccountBalance.Size = New System.Drawing.Size(287, 20)
        Me.txtAccountBalance.TabIndex = 29
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(181, 227)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(74, 23)
        Me.btnDelete.TabIndex = 28
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(341, 227)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 23)
        Me.btnClose.TabIndex = 27
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(261, 227)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(74, 23)
        Me.btnUpdate.TabIndex = 25
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(101, 227)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(74, 23)
        Me.btnNew.TabIndex = 24
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(117, 131)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(286, 90)
        Me.txtDescription.TabIndex = 23
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(19, 134)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl2.TabIndex = 22
        Me.LabelControl2.Text = "Description"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(19, 59)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl1.TabIndex = 20
        Me.LabelControl1.Text = "Account Name"
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "TreeListColumn2"
        Me.TreeListColumn2.FieldName = "TreeListColumn2"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 1
        '
        'HyperLinkEdit1
        '
        Me.HyperLinkEdit1.EditValue = "Refresh"
        Me.HyperLinkEdit1.Location = New System.Drawing.Point(149, 2)
        Me.HyperLinkEdit1.Name = "HyperLinkEdit1"
        Me.HyperLinkEdit1.Size = New System.Drawing.Size(50, 20)
        Me.HyperLinkEdit1.TabIndex = 89
        '
        'ChartOfAccounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 482)
        Me.Controls.Add(Me.HyperLinkEdit1)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.hpDown)
        Me.Controls.Add(Me.HpUp)
        Me.Controls.Add(Me.hpExpd)
        Me.Controls.Add(Me.hpCollp)
        Me.Controls.Add(Me.coatree)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ChartOfAccounts"
        Me.Text = "Chart of Accounts"
        CType(Me.coatree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hpDown.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HpUp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hpExpd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hpCollp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccountCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccountName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtLiabilititesAndEquity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalAssets.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccountBalance.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents coatree As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents hpDown As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents HpUp As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents hpExpd As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents hpCollp As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbAccountType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAccountCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccountName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAccountBalance As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents rdCreditor As System.Windows.Forms.RadioButton
    Friend WithEvents rdDebitor As System.Windows.Forms.RadioButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLiabilititesAndEquity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalAssets As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HyperLinkEdit1 As DevExpress.XtraEditors.HyperLinkEdit
End Class
