<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecieveStock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecieveStock))
        Me.txtStockOnHand = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtProductCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SearchLookUpEditSalesMan = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dtpIssueStockDateTime = New System.Windows.Forms.DateTimePicker()
        Me.txtRecieveStockID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SearchLookUpEditProducts = New DevExpress.XtraEditors.SearchLookUpEdit()
        Me.SearchLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dgvRecieveStock = New System.Windows.Forms.DataGridView()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.SearchLookUpEditSalesMan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEditProducts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRecieveStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtStockOnHand
        '
        Me.txtStockOnHand.Location = New System.Drawing.Point(638, 104)
        Me.txtStockOnHand.Name = "txtStockOnHand"
        Me.txtStockOnHand.Size = New System.Drawing.Size(220, 20)
        Me.txtStockOnHand.TabIndex = 194
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(544, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 195
        Me.Label5.Text = "Stock OnHand"
        '
        'txtProductCode
        '
        Me.txtProductCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProductCode.Location = New System.Drawing.Point(124, 102)
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.Size = New System.Drawing.Size(255, 20)
        Me.txtProductCode.TabIndex = 192
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(30, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 17)
        Me.Label4.TabIndex = 193
        Me.Label4.Text = "Product ID"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.SearchLookUpEditSalesMan)
        Me.Panel1.Controls.Add(Me.dtpIssueStockDateTime)
        Me.Panel1.Controls.Add(Me.txtRecieveStockID)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(30, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(831, 53)
        Me.Panel1.TabIndex = 191
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 14)
        Me.Label3.TabIndex = 176
        Me.Label3.Text = "Date"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 23)
        Me.Label2.TabIndex = 175
        Me.Label2.Text = "ID"
        '
        'SearchLookUpEditSalesMan
        '
        Me.SearchLookUpEditSalesMan.Location = New System.Drawing.Point(608, 3)
        Me.SearchLookUpEditSalesMan.Name = "SearchLookUpEditSalesMan"
        Me.SearchLookUpEditSalesMan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEditSalesMan.Properties.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Contains
        Me.SearchLookUpEditSalesMan.Properties.View = Me.GridView1
        Me.SearchLookUpEditSalesMan.Size = New System.Drawing.Size(220, 20)
        Me.SearchLookUpEditSalesMan.TabIndex = 171
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsFind.FindFilterColumns = "Name"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'dtpIssueStockDateTime
        '
        Me.dtpIssueStockDateTime.CustomFormat = "dddd dd-MMM-yyyy    HH:mm:ss"
        Me.dtpIssueStockDateTime.Enabled = False
        Me.dtpIssueStockDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpIssueStockDateTime.Location = New System.Drawing.Point(94, 30)
        Me.dtpIssueStockDateTime.Name = "dtpIssueStockDateTime"
        Me.dtpIssueStockDateTime.Size = New System.Drawing.Size(255, 20)
        Me.dtpIssueStockDateTime.TabIndex = 173
        '
        'txtRecieveStockID
        '
        Me.txtRecieveStockID.Enabled = False
        Me.txtRecieveStockID.Location = New System.Drawing.Point(94, 4)
        Me.txtRecieveStockID.Name = "txtRecieveStockID"
        Me.txtRecieveStockID.Size = New System.Drawing.Size(255, 20)
        Me.txtRecieveStockID.TabIndex = 174
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(514, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 23)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "Sales Man "
        '
        'SearchLookUpEditProducts
        '
        Me.SearchLookUpEditProducts.Location = New System.Drawing.Point(124, 128)
        Me.SearchLookUpEditProducts.Name = "SearchLookUpEditProducts"
        Me.SearchLookUpEditProducts.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SearchLookUpEditProducts.Properties.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Contains
        Me.SearchLookUpEditProducts.Properties.View = Me.SearchLookUpEdit1View
        Me.SearchLookUpEditProducts.Size = New System.Drawing.Size(255, 20)
        Me.SearchLookUpEditProducts.TabIndex = 182
        '
        'SearchLookUpEdit1View
        '
        Me.SearchLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.SearchLookUpEdit1View.Name = "SearchLookUpEdit1View"
        Me.SearchLookUpEdit1View.OptionsFind.FindFilterColumns = "Name"
        Me.SearchLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SearchLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'txtBarcode
        '
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(124, 76)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(255, 20)
        Me.txtBarcode.TabIndex = 180
        '
        'lblBarcode
        '
        Me.lblBarcode.Location = New System.Drawing.Point(30, 76)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(77, 17)
        Me.lblBarcode.TabIndex = 190
        Me.lblBarcode.Text = "Barcode"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(406, 118)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(117, 23)
        Me.btnAdd.TabIndex = 187
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(638, 76)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(220, 20)
        Me.txtQuantity.TabIndex = 184
        '
        'lblProductName
        '
        Me.lblProductName.Location = New System.Drawing.Point(30, 131)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(82, 23)
        Me.lblProductName.TabIndex = 189
        Me.lblProductName.Text = "Product Name"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(544, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 15)
        Me.Label18.TabIndex = 188
        Me.Label18.Text = "Quantity"
        '
        'dgvRecieveStock
        '
        Me.dgvRecieveStock.AllowUserToAddRows = False
        Me.dgvRecieveStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecieveStock.Location = New System.Drawing.Point(39, 164)
        Me.dgvRecieveStock.Name = "dgvRecieveStock"
        Me.dgvRecieveStock.Size = New System.Drawing.Size(832, 283)
        Me.dgvRecieveStock.TabIndex = 181
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(681, 453)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(92, 23)
        Me.btnReset.TabIndex = 185
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(779, 453)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(82, 23)
        Me.Button4.TabIndex = 186
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(567, 453)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(108, 23)
        Me.btnSave.TabIndex = 183
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'RecieveStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 492)
        Me.Controls.Add(Me.txtStockOnHand)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtProductCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SearchLookUpEditProducts)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.lblBarcode)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.dgvRecieveStock)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RecieveStock"
        Me.Text = "RecieveStock"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.SearchLookUpEditSalesMan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEditProducts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRecieveStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtStockOnHand As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SearchLookUpEditSalesMan As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtpIssueStockDateTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRecieveStockID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SearchLookUpEditProducts As DevExpress.XtraEditors.SearchLookUpEdit
    Friend WithEvents SearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dgvRecieveStock As System.Windows.Forms.DataGridView
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
