Partial Class BarcodeXtraReport_Stickersfournew
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim UpcaGenerator1 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator2 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator3 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator4 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator5 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator6 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator7 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator8 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator9 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator10 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator11 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Me.lblDescription32.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription32.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription32.LocationFloat = New DevExpress.Utils.PointFloat(646.8749!, 772.7708!)
        Me.lblDescription32.Name = "lblDescription32"
        Me.lblDescription32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription32.SizeF = New System.Drawing.SizeF(108.2085!, 10.0!)
        Me.lblDescription32.StylePriority.UseBorders = False
        Me.lblDescription32.StylePriority.UseFont = False
        Me.lblDescription32.StylePriority.UseTextAlignment = False
        Me.lblDescription32.Text = "Item Description"
        Me.lblDescription32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription32.WordWrap = False
        '
        'lblDescription21
        '
        Me.lblDescription21.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription21.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription21.LocationFloat = New DevExpress.Utils.PointFloat(62.04166!, 552.0625!)
        Me.lblDescription21.Name = "lblDescription21"
        Me.lblDescription21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription21.SizeF = New System.Drawing.SizeF(108.6667!, 10.0!)
        Me.lblDescription21.StylePriority.UseBorders = False
        Me.lblDescription21.StylePriority.UseFont = False
        Me.lblDescription21.StylePriority.UseTextAlignment = False
        Me.lblDescription21.Text = "Item Description"
        Me.lblDescription21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription21.WordWrap = False
        '
        'lblPrice21
        '
        Me.lblPrice21.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice21.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice21.LocationFloat = New DevExpress.Utils.PointFloat(62.04166!, 562.0625!)
        Me.lblPrice21.Name = "lblPrice21"
        Me.lblPrice21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice21.SizeF = New System.Drawing.SizeF(108.6667!, 15.0!)
        Me.lblPrice21.StylePriority.UseBorders = False
        Me.lblPrice21.StylePriority.UseFont = False
        Me.lblPrice21.StylePriority.UseTextAlignment = False
        Me.lblPrice21.Text = "Rs. 15,000"
        Me.lblPrice21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription22
        '
        Me.lblDescription22.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription22.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription22.LocationFloat = New DevExpress.Utils.PointFloat(262.75!, 552.0625!)
        Me.lblDescription22.Name = "lblDescription22"
        Me.lblDescription22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription22.SizeF = New System.Drawing.SizeF(108.6667!, 10.0!)
        Me.lblDescription22.StylePriority.UseBorders = False
        Me.lblDescription22.StylePriority.UseFont = False
        Me.lblDescription22.StylePriority.UseTextAlignment = False
        Me.lblDescription22.Text = "Item Description"
        Me.lblDescription22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription22.WordWrap = False
        '
        'lblDescription23
        '
        Me.lblDescription23.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription23.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription23.LocationFloat = New DevExpress.Utils.PointFloat(453.2084!, 552.0625!)
        Me.lblDescription23.Name = "lblDescription23"
        Me.lblDescription23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription23.SizeF = New System.Drawing.SizeF(108.6667!, 10.0!)
        Me.lblDescription23.StylePriority.UseBorders = False
        Me.lblDescription23.StylePriority.UseFont = False
        Me.lblDescription23.StylePriority.UseTextAlignment = False
        Me.lblDescription23.Text = "Item Description"
        Me.lblDescription23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription23.WordWrap = False
        '
        'lblPrice22
        '
        Me.lblPrice22.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice22.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice22.LocationFloat = New DevExpress.Utils.PointFloat(262.75!, 562.0625!)
        Me.lblPrice22.Name = "lblPrice22"
        Me.lblPrice22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice22.SizeF = New System.Drawing.SizeF(108.6667!, 15.0!)
        Me.lblPrice22.StylePriority.UseBorders = False
        Me.lblPrice22.StylePriority.UseFont = False
        Me.lblPrice22.StylePriority.UseTextAlignment = False
        Me.lblPrice22.Text = "Rs. 15,000"
        Me.lblPrice22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice23
        '
        Me.lblPrice23.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice23.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice23.LocationFloat = New DevExpress.Utils.PointFloat(453.7484!, 562.0625!)
        Me.lblPrice23.Name = "lblPrice23"
        Me.lblPrice23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice23.SizeF = New System.Drawing.SizeF(108.1267!, 15.0!)
        Me.lblPrice23.StylePriority.UseBorders = False
        Me.lblPrice23.StylePriority.UseFont = False
        Me.lblPrice23.StylePriority.UseTextAlignment = False
        Me.lblPrice23.Text = "Rs. 15,000"
        Me.lblPrice23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl22
        '
        Me.BarCodeControl22.BackColor = System.Drawing.Color.White
        Me.BarCodeControl22.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl22.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl22.LocationFloat = New DevExpress.Utils.PointFloat(258.4167!, 578.0625!)
        Me.BarCodeControl22.Module = 1.0!
        Me.BarCodeControl22.Name = "BarCodeControl22"
        Me.BarCodeControl22.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl22.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl22.StylePriority.UseBackColor = False
        Me.BarCodeControl22.StylePriority.UseBorders = False
        Me.BarCodeControl22.StylePriority.UseFont = False
        Me.BarCodeControl22.StylePriority.UsePadding = False
        Me.BarCodeControl22.StylePriority.UseTextAlignment = False
        Me.BarCodeControl22.Symbology = UpcaGenerator1
        Me.BarCodeControl22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl23
        '
        Me.BarCodeControl23.BackColor = System.Drawing.Color.White
        Me.BarCodeControl23.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl23.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl23.LocationFloat = New DevExpress.Utils.PointFloat(450.1251!, 578.0625!)
        Me.BarCodeControl23.Module = 1.0!
        Me.BarCodeControl23.Name = "BarCodeControl23"
        Me.BarCodeControl23.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl23.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl23.StylePriority.UseBackColor = False
        Me.BarCodeControl23.StylePriority.UseBorders = False
        Me.BarCodeControl23.StylePriority.UseFont = False
        Me.BarCodeControl23.StylePriority.UsePadding = False
        Me.BarCodeControl23.StylePriority.UseTextAlignment = False
        Me.BarCodeControl23.Symbology = UpcaGenerator2
        Me.BarCodeControl23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl21
        '
        Me.BarCodeControl21.BackColor = System.Drawing.Color.White
        Me.BarCodeControl21.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl21.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl21.LocationFloat = New DevExpress.Utils.PointFloat(60.66666!, 578.0625!)
        Me.BarCodeControl21.Module = 1.0!
        Me.BarCodeControl21.Name = "BarCodeControl21"
        Me.BarCodeControl21.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl21.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl21.StylePriority.UseBackColor = False
        Me.BarCodeControl21.StylePriority.UseBorders = False
        Me.BarCodeControl21.StylePriority.UseFont = False
        Me.BarCodeControl21.StylePriority.UsePadding = False
        Me.BarCodeControl21.StylePriority.UseTextAlignment = False
        Me.BarCodeControl21.Symbology = UpcaGenerator3
        Me.BarCodeControl21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl24
        '
        Me.BarCodeControl24.BackColor = System.Drawing.Color.White
        Me.BarCodeControl24.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl24.LocationFloat = New DevExpress.Utils.PointFloat(643.3334!, 578.0625!)
        Me.BarCodeControl24.Module = 1.0!
        Me.BarCodeControl24.Name = "BarCodeControl24"
        Me.BarCodeControl24.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl24.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl24.StylePriority.UseBackColor = False
        Me.BarCodeControl24.StylePriority.UseBorders = False
        Me.BarCodeControl24.StylePriority.UseFont = False
        Me.BarCodeControl24.StylePriority.UsePadding = False
        Me.BarCodeControl24.StylePriority.UseTextAlignment = False
        Me.BarCodeControl24.Symbology = UpcaGenerator4
        Me.BarCodeControl24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice24
        '
        Me.lblPrice24.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice24.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice24.LocationFloat = New DevExpress.Utils.PointFloat(646.9567!, 562.0625!)
        Me.lblPrice24.Name = "lblPrice24"
        Me.lblPrice24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice24.SizeF = New System.Drawing.SizeF(108.1267!, 15.0!)
        Me.lblPrice24.StylePriority.UseBorders = False
        Me.lblPrice24.StylePriority.UseFont = False
        Me.lblPrice24.StylePriority.UseTextAlignment = False
        Me.lblPrice24.Text = "Rs. 15,000"
        Me.lblPrice24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription24
        '
        Me.lblDescription24.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription24.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription24.LocationFloat = New DevExpress.Utils.PointFloat(646.4166!, 552.0625!)
        Me.lblDescription24.Name = "lblDescription24"
        Me.lblDescription24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription24.SizeF = New System.Drawing.SizeF(108.6667!, 10.0!)
        Me.lblDescription24.StylePriority.UseBorders = False
        Me.lblDescription24.StylePriority.UseFont = False
        Me.lblDescription24.StylePriority.UseTextAlignment = False
        Me.lblDescription24.Text = "Item Description"
        Me.lblDescription24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription24.WordWrap = False
        '
        'lblDescription13
        '
        Me.lblDescription13.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription13.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription13.LocationFloat = New DevExpress.Utils.PointFloat(64.5!, 332.875!)
        Me.lblDescription13.Name = "lblDescription13"
        Me.lblDescription13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription13.SizeF = New System.Drawing.SizeF(106.2084!, 10.0!)
        Me.lblDescription13.StylePriority.UseBorders = False
        Me.lblDescription13.StylePriority.UseFont = False
        Me.lblDescription13.StylePriority.UseTextAlignment = False
        Me.lblDescription13.Text = "Item Description"
        Me.lblDescription13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription13.WordWrap = False
        '
        'lblPrice13
        '
        Me.lblPrice13.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice13.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice13.LocationFloat = New DevExpress.Utils.PointFloat(64.5!, 342.875!)
        Me.lblPrice13.Name = "lblPrice13"
        Me.lblPrice13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice13.SizeF = New System.Drawing.SizeF(106.2084!, 15.00003!)
        Me.lblPrice13.StylePriority.UseBorders = False
        Me.lblPrice13.StylePriority.UseFont = False
        Me.lblPrice13.StylePriority.UseTextAlignment = False
        Me.lblPrice13.Text = "Rs. 15,000"
        Me.lblPrice13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription14
        '
        Me.lblDescription14.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription14.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription14.LocationFloat = New DevExpress.Utils.PointFloat(265.2083!, 332.875!)
        Me.lblDescription14.Name = "lblDescription14"
        Me.lblDescription14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription14.SizeF = New System.Drawing.SizeF(106.2084!, 10.0!)
        Me.lblDescription14.StylePriority.UseBorders = False
        Me.lblDescription14.StylePriority.UseFont = False
        Me.lblDescription14.StylePriority.UseTextAlignment = False
        Me.lblDescription14.Text = "Item Description"
        Me.lblDescription14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription14.WordWrap = False
        '
        'lblDescription15
        '
        Me.lblDescription15.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription15.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription15.LocationFloat = New DevExpress.Utils.PointFloat(455.6667!, 332.875!)
        Me.lblDescription15.Name = "lblDescription15"
        Me.lblDescription15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription15.SizeF = New System.Drawing.SizeF(106.2083!, 10.0!)
        Me.lblDescription15.StylePriority.UseBorders = False
        Me.lblDescription15.StylePriority.UseFont = False
        Me.lblDescription15.StylePriority.UseTextAlignment = False
        Me.lblDescription15.Text = "Item Description"
        Me.lblDescription15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription15.WordWrap = False
        '
        'lblPrice14
        '
        Me.lblPrice14.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice14.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice14.LocationFloat = New DevExpress.Utils.PointFloat(265.2083!, 342.875!)
        Me.lblPrice14.Name = "lblPrice14"
        Me.lblPrice14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice14.SizeF = New System.Drawing.SizeF(106.2084!, 15.00003!)
        Me.lblPrice14.StylePriority.UseBorders = False
        Me.lblPrice14.StylePriority.UseFont = False
        Me.lblPrice14.StylePriority.UseTextAlignment = False
        Me.lblPrice14.Text = "Rs. 15,000"
        Me.lblPrice14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice15
        '
        Me.lblPrice15.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice15.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice15.LocationFloat = New DevExpress.Utils.PointFloat(456.2067!, 342.875!)
        Me.lblPrice15.Name = "lblPrice15"
        Me.lblPrice15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice15.SizeF = New System.Drawing.SizeF(105.6683!, 15.00003!)
        Me.lblPrice15.StylePriority.UseBorders = False
        Me.lblPrice15.StylePriority.UseFont = False
        Me.lblPrice15.StylePriority.UseTextAlignment = False
        Me.lblPrice15.Text = "Rs. 15,000"
        Me.lblPrice15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl14
        '
        Me.BarCodeControl14.BackColor = System.Drawing.Color.White
        Me.BarCodeControl14.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl14.LocationFloat = New DevExpress.Utils.PointFloat(261.4167!, 357.875!)
        Me.BarCodeControl14.Module = 1.0!
        Me.BarCodeControl14.Name = "BarCodeControl14"
        Me.BarCodeControl14.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl14.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl14.StylePriority.UseBackColor = False
        Me.BarCodeControl14.StylePriority.UseBorders = False
        Me.BarCodeControl14.StylePriority.UseFont = False
        Me.BarCodeControl14.StylePriority.UsePadding = False
        Me.BarCodeControl14.StylePriority.UseTextAlignment = False
        Me.BarCodeControl14.Symbology = UpcaGenerator5
        Me.BarCodeControl14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl15
        '
        Me.BarCodeControl15.BackColor = System.Drawing.Color.White
        Me.BarCodeControl15.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl15.LocationFloat = New DevExpress.Utils.PointFloat(453.1251!, 357.875!)
        Me.BarCodeControl15.Module = 1.0!
        Me.BarCodeControl15.Name = "BarCodeControl15"
        Me.BarCodeControl15.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl15.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl15.StylePriority.UseBackColor = False
        Me.BarCodeControl15.StylePriority.UseBorders = False
        Me.BarCodeControl15.StylePriority.UseFont = False
        Me.BarCodeControl15.StylePriority.UsePadding = False
        Me.BarCodeControl15.StylePriority.UseTextAlignment = False
        Me.BarCodeControl15.Symbology = UpcaGenerator6
        Me.BarCodeControl15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl13
        '
        Me.BarCodeControl13.BackColor = System.Drawing.Color.White
        Me.BarCodeControl13.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl13.LocationFloat = New DevExpress.Utils.PointFloat(63.66666!, 357.875!)
        Me.BarCodeControl13.Module = 1.0!
        Me.BarCodeControl13.Name = "BarCodeControl13"
        Me.BarCodeControl13.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl13.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl13.StylePriority.UseBackColor = False
        Me.BarCodeControl13.StylePriority.UseBorders = False
        Me.BarCodeControl13.StylePriority.UseFont = False
        Me.BarCodeControl13.StylePriority.UsePadding = False
        Me.BarCodeControl13.StylePriority.UseTextAlignment = False
        Me.BarCodeControl13.Symbology = UpcaGenerator7
        Me.BarCodeControl13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl16
        '
        Me.BarCodeControl16.BackColor = System.Drawing.Color.White
        Me.BarCodeControl16.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl16.LocationFloat = New DevExpress.Utils.PointFloat(646.3334!, 357.875!)
        Me.BarCodeControl16.Module = 1.0!
        Me.BarCodeControl16.Name = "BarCodeControl16"
        Me.BarCodeControl16.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl16.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl16.StylePriority.UseBackColor = False
        Me.BarCodeControl16.StylePriority.UseBorders = False
        Me.BarCodeControl16.StylePriority.UseFont = False
        Me.BarCodeControl16.StylePriority.UsePadding = False
        Me.BarCodeControl16.StylePriority.UseTextAlignment = False
        Me.BarCodeControl16.Symbology = UpcaGenerator8
        Me.BarCodeControl16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice16
        '
        Me.lblPrice16.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice16.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice16.LocationFloat = New DevExpress.Utils.PointFloat(649.415!, 342.875!)
        Me.lblPrice16.Name = "lblPrice16"
        Me.lblPrice16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice16.SizeF = New System.Drawing.SizeF(105.6683!, 15.00003!)
        Me.lblPrice16.StylePriority.UseBorders = False
        Me.lblPrice16.StylePriority.UseFont = False
        Me.lblPrice16.StylePriority.UseTextAlignment = False
        Me.lblPrice16.Text = "Rs. 15,000"
        Me.lblPrice16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription16
        '
        Me.lblDescription16.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription16.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription16.LocationFloat = New DevExpress.Utils.PointFloat(648.8749!, 332.875!)
        Me.lblDescription16.Name = "lblDescription16"
        Me.lblDescription16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription16.SizeF = New System.Drawing.SizeF(106.2084!, 10.0!)
        Me.lblDescription16.StylePriority.UseBorders = False
        Me.lblDescription16.StylePriority.UseFont = False
        Me.lblDescription16.StylePriority.UseTextAlignment = False
        Me.lblDescription16.Text = "Item Description"
        Me.lblDescription16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription16.WordWrap = False
        '
        'lblDescription17
        '
        Me.lblDescription17.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription17.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription17.LocationFloat = New DevExpress.Utils.PointFloat(63.83341!, 442.0417!)
        Me.lblDescription17.Name = "lblDescription17"
        Me.lblDescription17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription17.SizeF = New System.Drawing.SizeF(106.8755!, 10.0!)
        Me.lblDescription17.StylePriority.UseBorders = False
        Me.lblDescription17.StylePriority.UseFont = False
        Me.lblDescription17.StylePriority.UseTextAlignment = False
        Me.lblDescription17.Text = "Item Description"
        Me.lblDescription17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription17.WordWrap = False
        '
        'lblPrice17
        '
        Me.lblPrice17.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice17.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice17.LocationFloat = New DevExpress.Utils.PointFloat(63.83341!, 452.0417!)
        Me.lblPrice17.Name = "lblPrice17"
        Me.lblPrice17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice17.SizeF = New System.Drawing.SizeF(106.8755!, 15.00003!)
        Me.lblPrice17.StylePriority.UseBorders = False
        Me.lblPrice17.StylePriority.UseFont = False
        Me.lblPrice17.StylePriority.UseTextAlignment = False
        Me.lblPrice17.Text = "Rs. 15,000"
        Me.lblPrice17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription18
        '
        Me.lblDescription18.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription18.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription18.LocationFloat = New DevExpress.Utils.PointFloat(264.5417!, 442.0417!)
        Me.lblDescription18.Name = "lblDescription18"
        Me.lblDescription18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription18.SizeF = New System.Drawing.SizeF(106.8754!, 10.0!)
        Me.lblDescription18.StylePriority.UseBorders = False
        Me.lblDescription18.StylePriority.UseFont = False
        Me.lblDescription18.StylePriority.UseTextAlignment = False
        Me.lblDescription18.Text = "Item Description"
        Me.lblDescription18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription18.WordWrap = False
        '
        'lblDescription19
        '
        Me.lblDescription19.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription19.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription19.LocationFloat = New DevExpress.Utils.PointFloat(455.0001!, 442.0417!)
        Me.lblDescription19.Name = "lblDescription19"
        Me.lblDescription19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription19.SizeF = New System.Drawing.SizeF(106.8755!, 10.0!)
        Me.lblDescription19.StylePriority.UseBorders = False
        Me.lblDescription19.StylePriority.UseFont = False
        Me.lblDescription19.StylePriority.UseTextAlignment = False
        Me.lblDescription19.Text = "Item Description"
        Me.lblDescription19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription19.WordWrap = False
        '
        'lblPrice18
        '
        Me.lblPrice18.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice18.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice18.LocationFloat = New DevExpress.Utils.PointFloat(264.5417!, 452.0417!)
        Me.lblPrice18.Name = "lblPrice18"
        Me.lblPrice18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice18.SizeF = New System.Drawing.SizeF(106.8754!, 15.00003!)
        Me.lblPrice18.StylePriority.UseBorders = False
        Me.lblPrice18.StylePriority.UseFont = False
        Me.lblPrice18.StylePriority.UseTextAlignment = False
        Me.lblPrice18.Text = "Rs. 15,000"
        Me.lblPrice18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice19
        '
        Me.lblPrice19.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice19.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice19.LocationFloat = New DevExpress.Utils.PointFloat(455.5401!, 452.0417!)
        Me.lblPrice19.Name = "lblPrice19"
        Me.lblPrice19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice19.SizeF = New System.Drawing.SizeF(106.3354!, 15.00003!)
        Me.lblPrice19.StylePriority.UseBorders = False
        Me.lblPrice19.StylePriority.UseFont = False
        Me.lblPrice19.StylePriority.UseTextAlignment = False
        Me.lblPrice19.Text = "Rs. 15,000"
        Me.lblPrice19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl18
        '
        Me.BarCodeControl18.BackColor = System.Drawing.Color.White
        Me.BarCodeControl18.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl18.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl18.LocationFloat = New DevExpress.Utils.PointFloat(256.7501!, 467.0417!)
        Me.BarCodeControl18.Module = 1.0!
        Me.BarCodeControl18.Name = "BarCodeControl18"
        Me.BarCodeControl18.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl18.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl18.StylePriority.UseBackColor = False
        Me.BarCodeControl18.StylePriority.UseBorders = False
        Me.BarCodeControl18.StylePriority.UseFont = False
        Me.BarCodeControl18.StylePriority.UsePadding = False
        Me.BarCodeControl18.StylePriority.UseTextAlignment = False
        Me.BarCodeControl18.Symbology = UpcaGenerator9
        Me.BarCodeControl18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl19
        '
        Me.BarCodeControl19.BackColor = System.Drawing.Color.White
        Me.BarCodeControl19.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl19.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl19.LocationFloat = New DevExpress.Utils.PointFloat(448.4585!, 467.0417!)
        Me.BarCodeControl19.Module = 1.0!
        Me.BarCodeControl19.Name = "BarCodeControl19"
        Me.BarCodeControl19.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl19.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl19.StylePriority.UseBackColor = False
        Me.BarCodeControl19.StylePriority.UseBorders = False
        Me.BarCodeControl19.StylePriority.UseFont = False
        Me.BarCodeControl19.StylePriority.UsePadding = False
        Me.BarCodeControl19.StylePriority.UseTextAlignment = False
        Me.BarCodeControl19.Symbology = UpcaGenerator10
        Me.BarCodeControl19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl17
        '
        Me.BarCodeControl17.BackColor = System.Drawing.Color.White
        Me.BarCodeControl17.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl17.LocationFloat = New DevExpress.Utils.PointFloat(59.00005!, 467.0417!)
        Me.BarCodeControl17.Module = 1.0!
        Me.BarCodeControl17.Name = "BarCodeControl17"
        Me.BarCodeControl17.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl17.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl17.StylePriority.UseBackColor = False
        Me.BarCodeControl17.StylePriority.UseBorders = False
        Me.BarCodeControl17.StylePriority.UseFont = False
        Me.BarCodeControl17.StylePriority.UsePadding = False
        Me.BarCodeControl17.StylePriority.UseTextAlignment = False
        Me.BarCodeControl17.Symbology = UpcaGenerator11
        Me.BarCodeControl17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl20
        '
        Me.BarCodeControl20.BackColor = System.Drawing.Color.White
        Me.BarCodeControl20.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl20.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl20.LocationFloat = New DevExpress.Utils.PointFloat(641.6668!, 467.0417!)
    End Sub

End Class
