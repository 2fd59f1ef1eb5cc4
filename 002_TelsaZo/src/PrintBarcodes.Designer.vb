<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintBarcodes
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.components = New System.ComponentModel.Container()
        Dim UPCAGenerator1 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintBarcodes))
        Me.cmbProducts = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcopies = New System.Windows.Forms.Label()
        Me.txtCopies = New System.Windows.Forms.TextBox()
        Me.btnPrintPreview = New System.Windows.Forms.Button()
        Me.BarCodeControl1 = New DevExpress.XtraEditors.BarCodeControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.btnGenerateBarcode = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtProductName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtColorSize = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.TimerLicensing = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.chkLeftSticker = New System.Windows.Forms.CheckBox()
        Me.chkMiddleSticker = New System.Windows.Forms.CheckBox()
        Me.chkRightSticker = New System.Windows.Forms.CheckBox()
        Me.txtStockOnHand = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblstart = New System.Windows.Forms.Label()
        Me.txtStartingPosition = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'cmbProducts
        '
        Me.cmbProducts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbProducts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbProducts.FormattingEnabled = True
        Me.cmbProducts.Items.AddRange(New Object() {"Pack", "Loose"})
        Me.cmbProducts.Location = New System.Drawing.Point(156, 51)
        Me.cmbProducts.Name = "cmbProducts"
        Me.cmbProducts.Size = New System.Drawing.Size(215, 21)
        Me.cmbProducts.TabIndex = 166
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 20)
        Me.Label15.TabIndex = 165
        Me.Label15.Text = "Search by Product Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "OR"
        '
        'lblcopies
        '
        Me.lblcopies.AutoSize = True
        Me.lblcopies.Location = New System.Drawing.Point(12, 328)
        Me.lblcopies.Name = "lblcopies"
        Me.lblcopies.Size = New System.Drawing.Size(39, 13)
        Me.lblcopies.TabIndex = 163
        Me.lblcopies.Text = "Copies"
        '
        'txtCopies
        '
        Me.txtCopies.Location = New System.Drawing.Point(59, 325)
        Me.txtCopies.Name = "txtCopies"
        Me.txtCopies.Size = New System.Drawing.Size(53, 21)
        Me.txtCopies.TabIndex = 162
        Me.txtCopies.Text = "1"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.btnPrintPreview.Location = New System.Drawing.Point(253, 271)
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(118, 48)
        Me.btnPrintPreview.TabIndex = 161
        Me.btnPrintPreview.Text = "Print Preview"
        Me.btnPrintPreview.UseVisualStyleBackColor = True
        '
        'BarCodeControl1
        '
        Me.BarCodeControl1.BackColor = System.Drawing.Color.White
        Me.BarCodeControl1.Location = New System.Drawing.Point(15, 110)
        Me.BarCodeControl1.Name = "BarCodeControl1"
        Me.BarCodeControl1.Padding = New System.Windows.Forms.Padding(10, 2, 10, 0)
        Me.BarCodeControl1.Size = New System.Drawing.Size(356, 155)
        Me.BarCodeControl1.Symbology = UPCAGenerator1
        Me.BarCodeControl1.TabIndex = 160
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(49, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 159
        Me.Label1.Text = "Barcode Number"
        '
        'txtBarcode
        '
        Me.txtBarcode.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(156, 78)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.ReadOnly = True
        Me.txtBarcode.Size = New System.Drawing.Size(215, 26)
        Me.txtBarcode.TabIndex = 158
        Me.txtBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGenerateBarcode
        '
        Me.btnGenerateBarcode.Location = New System.Drawing.Point(10, 11)
        Me.btnGenerateBarcode.Name = "btnGenerateBarcode"
        Me.btnGenerateBarcode.Size = New System.Drawing.Size(172, 23)
        Me.btnGenerateBarcode.TabIndex = 157
        Me.btnGenerateBarcode.Text = "Generate New Barcode"
        Me.btnGenerateBarcode.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 274)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "Name"
        '
        'txtProductName
        '
        Me.txtProductName.Location = New System.Drawing.Point(52, 271)
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Size = New System.Drawing.Size(195, 21)
        Me.txtProductName.TabIndex = 167
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(191, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 170
        Me.Label5.Text = "Description"
        Me.Label5.Visible = False
        '
        'txtColorSize
        '
        Me.txtColorSize.Location = New System.Drawing.Point(253, 13)
        Me.txtColorSize.Name = "txtColorSize"
        Me.txtColorSize.Size = New System.Drawing.Size(133, 21)
        Me.txtColorSize.TabIndex = 169
        Me.txtColorSize.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 301)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 172
        Me.Label6.Text = "Price"
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(59, 298)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(53, 21)
        Me.txtPrice.TabIndex = 171
        '
        'TimerLicensing
        '
        '
        'Timer1
        '
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.btnPrint.Location = New System.Drawing.Point(253, 325)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(118, 31)
        Me.btnPrint.TabIndex = 173
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'chkLeftSticker
        '
        Me.chkLeftSticker.AutoSize = True
        Me.chkLeftSticker.Checked = True
        Me.chkLeftSticker.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLeftSticker.Location = New System.Drawing.Point(10, 378)
        Me.chkLeftSticker.Name = "chkLeftSticker"
        Me.chkLeftSticker.Size = New System.Drawing.Size(80, 17)
        Me.chkLeftSticker.TabIndex = 176
        Me.chkLeftSticker.Text = "Left Sticker"
        Me.chkLeftSticker.UseVisualStyleBackColor = True
        '
        'chkMiddleSticker
        '
        Me.chkMiddleSticker.AutoSize = True
        Me.chkMiddleSticker.Checked = True
        Me.chkMiddleSticker.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMiddleSticker.Location = New System.Drawing.Point(90, 379)
        Me.chkMiddleSticker.Name = "chkMiddleSticker"
        Me.chkMiddleSticker.Size = New System.Drawing.Size(91, 17)
        Me.chkMiddleSticker.TabIndex = 177
        Me.chkMiddleSticker.Text = "Middle Sticker"
        Me.chkMiddleSticker.UseVisualStyleBackColor = True
        '
        'chkRightSticker
        '
        Me.chkRightSticker.AutoSize = True
        Me.chkRightSticker.Checked = True
        Me.chkRightSticker.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRightSticker.Location = New System.Drawing.Point(182, 379)
        Me.chkRightSticker.Name = "chkRightSticker"
        Me.chkRightSticker.Size = New System.Drawing.Size(86, 17)
        Me.chkRightSticker.TabIndex = 178
        Me.chkRightSticker.Text = "Right Sticker"
        Me.chkRightSticker.UseVisualStyleBackColor = True
        '
        'txtStockOnHand
        '
        Me.txtStockOnHand.Location = New System.Drawing.Point(198, 298)
        Me.txtStockOnHand.Name = "txtStockOnHand"
        Me.txtStockOnHand.ReadOnly = True
        Me.txtStockOnHand.Size = New System.Drawing.Size(49, 21)
        Me.txtStockOnHand.TabIndex = 179
        Me.txtStockOnHand.TabStop = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(115, 301)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 17)
        Me.Label26.TabIndex = 180
        Me.Label26.Text = "Stock OnHand"
        '
        'lblstart
        '
        Me.lblstart.AutoSize = True
        Me.lblstart.Location = New System.Drawing.Point(116, 328)
        Me.lblstart.Name = "lblstart"
        Me.lblstart.Size = New System.Drawing.Size(79, 13)
        Me.lblstart.TabIndex = 182
        Me.lblstart.Text = "Startin Position"
        '
        'txtStartingPosition
        '
        Me.txtStartingPosition.Location = New System.Drawing.Point(198, 325)
        Me.txtStartingPosition.Name = "txtStartingPosition"
        Me.txtStartingPosition.Size = New System.Drawing.Size(49, 21)
        Me.txtStartingPosition.TabIndex = 181
        '
        'PrintBarcodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 402)
        Me.Controls.Add(Me.lblstart)
        Me.Controls.Add(Me.txtStartingPosition)
        Me.Controls.Add(Me.txtStockOnHand)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.chkRightSticker)
        Me.Controls.Add(Me.chkMiddleSticker)
        Me.Controls.Add(Me.chkLeftSticker)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtColorSize)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtProductName)
        Me.Controls.Add(Me.cmbProducts)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblcopies)
        Me.Controls.Add(Me.txtCopies)
        Me.Controls.Add(Me.btnPrintPreview)
        Me.Controls.Add(Me.BarCodeControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.btnGenerateBarcode)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PrintBarcodes"
        Me.Text = "Print Barcodes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbProducts As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblcopies As System.Windows.Forms.Label
    Friend WithEvents txtCopies As System.Windows.Forms.TextBox
    Friend WithEvents btnPrintPreview As System.Windows.Forms.Button
    Friend WithEvents BarCodeControl1 As DevExpress.XtraEditors.BarCodeControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerateBarcode As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtProductName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtColorSize As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TimerLicensing As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents chkLeftSticker As System.Windows.Forms.CheckBox
    Friend WithEvents chkMiddleSticker As System.Windows.Forms.CheckBox
    Friend WithEvents chkRightSticker As System.Windows.Forms.CheckBox
    Friend WithEvents txtStockOnHand As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblstart As System.Windows.Forms.Label
    Friend WithEvents txtStartingPosition As System.Windows.Forms.TextBox

End Class
