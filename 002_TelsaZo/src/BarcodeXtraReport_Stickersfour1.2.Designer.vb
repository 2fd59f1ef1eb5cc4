Partial Class BarcodeXtraReport_Stickersfour1
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UpcaGenerator1 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator2 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator3 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator4 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator5 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator6 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator7 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcaGenerator8 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrBarCode25 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.XrBarCode26 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.XrBarCode27 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.XrBarCode28 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.lblShop = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl38 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl39 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl37 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl40 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice40 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription40 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl26 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl27 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl25 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl28 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl34 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl35 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl33 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl36 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl30 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl31 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl29 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl32 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl22 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl23 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl21 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl24 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl14 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl15 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl13 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl16 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl18 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl19 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl17 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl20 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl10 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl11 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl9 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl12 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl6 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl7 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl5 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl8 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BarCodeControl4 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl1 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl3 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.BarCodeControl2 = New DevExpress.XtraReports.UI.XRBarCode()
        Me.lblPrice3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPrice1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDescription1 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel49, Me.XrLabel50, Me.XrLabel51, Me.XrLabel52, Me.XrLabel53, Me.XrLabel54, Me.XrBarCode25, Me.XrBarCode26, Me.XrBarCode27, Me.XrBarCode28, Me.XrLabel55, Me.XrLabel56})
        Me.Detail.Expanded = False
        Me.Detail.HeightF = 53.00004!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.Detail.Visible = False
        '
        'XrLabel49
        '
        Me.XrLabel49.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel49.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.XrLabel49.LocationFloat = New DevExpress.Utils.PointFloat(58.5!, 0.0!)
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel49.SizeF = New System.Drawing.SizeF(103.54!, 10.0!)
        Me.XrLabel49.StylePriority.UseBorders = False
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.StylePriority.UseTextAlignment = False
        Me.XrLabel49.Text = "Item Description"
        Me.XrLabel49.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrLabel49.WordWrap = False
        '
        'XrLabel50
        '
        Me.XrLabel50.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel50.Font = New System.Drawing.Font("Calibri", 6.25!, System.Drawing.FontStyle.Bold)
        Me.XrLabel50.LocationFloat = New DevExpress.Utils.PointFloat(58.5!, 10.00001!)
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel50.SizeF = New System.Drawing.SizeF(103.54!, 10.0!)
        Me.XrLabel50.StylePriority.UseBorders = False
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.StylePriority.UseTextAlignment = False
        Me.XrLabel50.Text = "Rs. 15,000"
        Me.XrLabel50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel51
        '
        Me.XrLabel51.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel51.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.XrLabel51.LocationFloat = New DevExpress.Utils.PointFloat(259.2083!, 0.0!)
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel51.SizeF = New System.Drawing.SizeF(103.54!, 10.0!)
        Me.XrLabel51.StylePriority.UseBorders = False
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.StylePriority.UseTextAlignment = False
        Me.XrLabel51.Text = "Item Description"
        Me.XrLabel51.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrLabel51.WordWrap = False
        '
        'XrLabel52
        '
        Me.XrLabel52.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel52.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.XrLabel52.LocationFloat = New DevExpress.Utils.PointFloat(449.6667!, 0.0!)
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel52.SizeF = New System.Drawing.SizeF(103.54!, 10.0!)
        Me.XrLabel52.StylePriority.UseBorders = False
        Me.XrLabel52.StylePriority.UseFont = False
        Me.XrLabel52.StylePriority.UseTextAlignment = False
        Me.XrLabel52.Text = "Item Description"
        Me.XrLabel52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrLabel52.WordWrap = False
        '
        'XrLabel53
        '
        Me.XrLabel53.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel53.Font = New System.Drawing.Font("Calibri", 6.25!, System.Drawing.FontStyle.Bold)
        Me.XrLabel53.LocationFloat = New DevExpress.Utils.PointFloat(259.2083!, 10.00001!)
        Me.XrLabel53.Name = "XrLabel53"
        Me.XrLabel53.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel53.SizeF = New System.Drawing.SizeF(103.54!, 10.0!)
        Me.XrLabel53.StylePriority.UseBorders = False
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.XrLabel53.Text = "Rs. 15,000"
        Me.XrLabel53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel54
        '
        Me.XrLabel54.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel54.Font = New System.Drawing.Font("Calibri", 6.25!, System.Drawing.FontStyle.Bold)
        Me.XrLabel54.LocationFloat = New DevExpress.Utils.PointFloat(450.2067!, 10.00001!)
        Me.XrLabel54.Name = "XrLabel54"
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.SizeF = New System.Drawing.SizeF(103.0!, 10.0!)
        Me.XrLabel54.StylePriority.UseBorders = False
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        Me.XrLabel54.Text = "Rs. 15,000"
        Me.XrLabel54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrBarCode25
        '
        Me.XrBarCode25.BackColor = System.Drawing.Color.White
        Me.XrBarCode25.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrBarCode25.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.XrBarCode25.LocationFloat = New DevExpress.Utils.PointFloat(253.4167!, 21.00004!)
        Me.XrBarCode25.Module = 1.0!
        Me.XrBarCode25.Name = "XrBarCode25"
        Me.XrBarCode25.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrBarCode25.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.XrBarCode25.StylePriority.UseBackColor = False
        Me.XrBarCode25.StylePriority.UseBorders = False
        Me.XrBarCode25.StylePriority.UseFont = False
        Me.XrBarCode25.StylePriority.UsePadding = False
        Me.XrBarCode25.StylePriority.UseTextAlignment = False
        Me.XrBarCode25.Symbology = UpcaGenerator1
        Me.XrBarCode25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrBarCode26
        '
        Me.XrBarCode26.BackColor = System.Drawing.Color.White
        Me.XrBarCode26.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrBarCode26.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.XrBarCode26.LocationFloat = New DevExpress.Utils.PointFloat(445.1251!, 21.00004!)
        Me.XrBarCode26.Module = 1.0!
        Me.XrBarCode26.Name = "XrBarCode26"
        Me.XrBarCode26.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrBarCode26.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.XrBarCode26.StylePriority.UseBackColor = False
        Me.XrBarCode26.StylePriority.UseBorders = False
        Me.XrBarCode26.StylePriority.UseFont = False
        Me.XrBarCode26.StylePriority.UsePadding = False
        Me.XrBarCode26.StylePriority.UseTextAlignment = False
        Me.XrBarCode26.Symbology = UpcaGenerator2
        Me.XrBarCode26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrBarCode27
        '
        Me.XrBarCode27.BackColor = System.Drawing.Color.White
        Me.XrBarCode27.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrBarCode27.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.XrBarCode27.LocationFloat = New DevExpress.Utils.PointFloat(55.66666!, 21.00004!)
        Me.XrBarCode27.Module = 1.0!
        Me.XrBarCode27.Name = "XrBarCode27"
        Me.XrBarCode27.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrBarCode27.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.XrBarCode27.StylePriority.UseBackColor = False
        Me.XrBarCode27.StylePriority.UseBorders = False
        Me.XrBarCode27.StylePriority.UseFont = False
        Me.XrBarCode27.StylePriority.UsePadding = False
        Me.XrBarCode27.StylePriority.UseTextAlignment = False
        Me.XrBarCode27.Symbology = UpcaGenerator3
        Me.XrBarCode27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrBarCode28
        '
        Me.XrBarCode28.BackColor = System.Drawing.Color.White
        Me.XrBarCode28.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrBarCode28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.XrBarCode28.LocationFloat = New DevExpress.Utils.PointFloat(638.3334!, 21.00004!)
        Me.XrBarCode28.Module = 1.0!
        Me.XrBarCode28.Name = "XrBarCode28"
        Me.XrBarCode28.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrBarCode28.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.XrBarCode28.StylePriority.UseBackColor = False
        Me.XrBarCode28.StylePriority.UseBorders = False
        Me.XrBarCode28.StylePriority.UseFont = False
        Me.XrBarCode28.StylePriority.UsePadding = False
        Me.XrBarCode28.StylePriority.UseTextAlignment = False
        Me.XrBarCode28.Symbology = UpcaGenerator4
        Me.XrBarCode28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel55
        '
        Me.XrLabel55.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel55.Font = New System.Drawing.Font("Calibri", 6.25!, System.Drawing.FontStyle.Bold)
        Me.XrLabel55.LocationFloat = New DevExpress.Utils.PointFloat(643.415!, 9.99999!)
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.SizeF = New System.Drawing.SizeF(103.0!, 10.0!)
        Me.XrLabel55.StylePriority.UseBorders = False
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel55.Text = "Rs. 15,000"
        Me.XrLabel55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel56
        '
        Me.XrLabel56.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.XrLabel56.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.XrLabel56.LocationFloat = New DevExpress.Utils.PointFloat(642.8749!, 0.0!)
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel56.SizeF = New System.Drawing.SizeF(103.54!, 10.0!)
        Me.XrLabel56.StylePriority.UseBorders = False
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        Me.XrLabel56.Text = "Item Description"
        Me.XrLabel56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrLabel56.WordWrap = False
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 10.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.BottomMargin.Visible = False
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblShop, Me.lblDescription37, Me.lblPrice37, Me.lblDescription38, Me.lblDescription39, Me.lblPrice38, Me.lblPrice39, Me.BarCodeControl38, Me.BarCodeControl39, Me.BarCodeControl37, Me.BarCodeControl40, Me.lblPrice40, Me.lblDescription40, Me.lblDescription25, Me.lblPrice25, Me.lblDescription26, Me.lblDescription27, Me.lblPrice26, Me.lblPrice27, Me.BarCodeControl26, Me.BarCodeControl27, Me.BarCodeControl25, Me.BarCodeControl28, Me.lblPrice28, Me.lblDescription28, Me.lblDescription33, Me.lblPrice33, Me.lblDescription34, Me.lblDescription35, Me.lblPrice34, Me.lblPrice35, Me.BarCodeControl34, Me.BarCodeControl35, Me.BarCodeControl33, Me.BarCodeControl36, Me.lblPrice36, Me.lblDescription36, Me.lblDescription29, Me.lblPrice29, Me.lblDescription30, Me.lblDescription31, Me.lblPrice30, Me.lblPrice31, Me.BarCodeControl30, Me.BarCodeControl31, Me.BarCodeControl29, Me.BarCodeControl32, Me.lblPrice32, Me.lblDescription32, Me.lblDescription21, Me.lblPrice21, Me.lblDescription22, Me.lblDescription23, Me.lblPrice22, Me.lblPrice23, Me.BarCodeControl22, Me.BarCodeControl23, Me.BarCodeControl21, Me.BarCodeControl24, Me.lblPrice24, Me.lblDescription24, Me.lblDescription13, Me.lblPrice13, Me.lblDescription14, Me.lblDescription15, Me.lblPrice14, Me.lblPrice15, Me.BarCodeControl14, Me.BarCodeControl15, Me.BarCodeControl13, Me.BarCodeControl16, Me.lblPrice16, Me.lblDescription16, Me.lblDescription17, Me.lblPrice17, Me.lblDescription18, Me.lblDescription19, Me.lblPrice18, Me.lblPrice19, Me.BarCodeControl18, Me.BarCodeControl19, Me.BarCodeControl17, Me.BarCodeControl20, Me.lblPrice20, Me.lblDescription20, Me.lblDescription9, Me.lblPrice9, Me.lblDescription10, Me.lblDescription11, Me.lblPrice10, Me.lblPrice11, Me.BarCodeControl10, Me.BarCodeControl11, Me.BarCodeControl9, Me.BarCodeControl12, Me.lblPrice12, Me.lblDescription12, Me.lblDescription5, Me.lblPrice5, Me.lblDescription6, Me.lblDescription7, Me.lblPrice6, Me.lblPrice7, Me.BarCodeControl6, Me.BarCodeControl7, Me.BarCodeControl5, Me.BarCodeControl8, Me.lblPrice8, Me.lblDescription8, Me.lblDescription4, Me.lblPrice4, Me.BarCodeControl4, Me.BarCodeControl1, Me.BarCodeControl3, Me.BarCodeControl2, Me.lblPrice3, Me.lblPrice2, Me.lblDescription3, Me.lblDescription2, Me.lblPrice1, Me.lblDescription1})
        Me.ReportHeader.HeightF = 1106.333!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblShop
        '
        Me.lblShop.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblShop.BorderWidth = 0
        Me.lblShop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShop.LocationFloat = New DevExpress.Utils.PointFloat(140.6649!, 81.00005!)
        Me.lblShop.Name = "lblShop"
        Me.lblShop.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblShop.SizeF = New System.Drawing.SizeF(107.3339!, 13.99999!)
        Me.lblShop.StylePriority.UseBorders = False
        Me.lblShop.StylePriority.UseBorderWidth = False
        Me.lblShop.StylePriority.UseFont = False
        Me.lblShop.StylePriority.UseTextAlignment = False
        Me.lblShop.Text = "Shop Name"
        Me.lblShop.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblShop.Visible = False
        Me.lblShop.WordWrap = False
        '
        'lblDescription37
        '
        Me.lblDescription37.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription37.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription37.LocationFloat = New DevExpress.Utils.PointFloat(58.83341!, 1012.917!)
        Me.lblDescription37.Name = "lblDescription37"
        Me.lblDescription37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription37.SizeF = New System.Drawing.SizeF(113.1254!, 10.0!)
        Me.lblDescription37.StylePriority.UseBorders = False
        Me.lblDescription37.StylePriority.UseFont = False
        Me.lblDescription37.StylePriority.UseTextAlignment = False
        Me.lblDescription37.Text = "Item Description"
        Me.lblDescription37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription37.WordWrap = False
        '
        'lblPrice37
        '
        Me.lblPrice37.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice37.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice37.LocationFloat = New DevExpress.Utils.PointFloat(58.83341!, 1022.916!)
        Me.lblPrice37.Name = "lblPrice37"
        Me.lblPrice37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice37.SizeF = New System.Drawing.SizeF(113.1254!, 15.0!)
        Me.lblPrice37.StylePriority.UseBorders = False
        Me.lblPrice37.StylePriority.UseFont = False
        Me.lblPrice37.StylePriority.UseTextAlignment = False
        Me.lblPrice37.Text = "Rs. 15,000"
        Me.lblPrice37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription38
        '
        Me.lblDescription38.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription38.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription38.LocationFloat = New DevExpress.Utils.PointFloat(259.5417!, 1012.917!)
        Me.lblDescription38.Name = "lblDescription38"
        Me.lblDescription38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription38.SizeF = New System.Drawing.SizeF(113.1255!, 10.0!)
        Me.lblDescription38.StylePriority.UseBorders = False
        Me.lblDescription38.StylePriority.UseFont = False
        Me.lblDescription38.StylePriority.UseTextAlignment = False
        Me.lblDescription38.Text = "Item Description"
        Me.lblDescription38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription38.WordWrap = False
        '
        'lblDescription39
        '
        Me.lblDescription39.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription39.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription39.LocationFloat = New DevExpress.Utils.PointFloat(450.0001!, 1012.917!)
        Me.lblDescription39.Name = "lblDescription39"
        Me.lblDescription39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription39.SizeF = New System.Drawing.SizeF(113.1254!, 10.0!)
        Me.lblDescription39.StylePriority.UseBorders = False
        Me.lblDescription39.StylePriority.UseFont = False
        Me.lblDescription39.StylePriority.UseTextAlignment = False
        Me.lblDescription39.Text = "Item Description"
        Me.lblDescription39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription39.WordWrap = False
        '
        'lblPrice38
        '
        Me.lblPrice38.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice38.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice38.LocationFloat = New DevExpress.Utils.PointFloat(259.5417!, 1022.916!)
        Me.lblPrice38.Name = "lblPrice38"
        Me.lblPrice38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice38.SizeF = New System.Drawing.SizeF(113.1255!, 15.0!)
        Me.lblPrice38.StylePriority.UseBorders = False
        Me.lblPrice38.StylePriority.UseFont = False
        Me.lblPrice38.StylePriority.UseTextAlignment = False
        Me.lblPrice38.Text = "Rs. 15,000"
        Me.lblPrice38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice39
        '
        Me.lblPrice39.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice39.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice39.LocationFloat = New DevExpress.Utils.PointFloat(450.5401!, 1022.916!)
        Me.lblPrice39.Name = "lblPrice39"
        Me.lblPrice39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice39.SizeF = New System.Drawing.SizeF(112.5854!, 15.0!)
        Me.lblPrice39.StylePriority.UseBorders = False
        Me.lblPrice39.StylePriority.UseFont = False
        Me.lblPrice39.StylePriority.UseTextAlignment = False
        Me.lblPrice39.Text = "Rs. 15,000"
        Me.lblPrice39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl38
        '
        Me.BarCodeControl38.BackColor = System.Drawing.Color.White
        Me.BarCodeControl38.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl38.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl38.LocationFloat = New DevExpress.Utils.PointFloat(256.7501!, 1037.917!)
        Me.BarCodeControl38.Module = 1.0!
        Me.BarCodeControl38.Name = "BarCodeControl38"
        Me.BarCodeControl38.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl38.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl38.StylePriority.UseBackColor = False
        Me.BarCodeControl38.StylePriority.UseBorders = False
        Me.BarCodeControl38.StylePriority.UseFont = False
        Me.BarCodeControl38.StylePriority.UsePadding = False
        Me.BarCodeControl38.StylePriority.UseTextAlignment = False
        Me.BarCodeControl38.Symbology = UpcaGenerator5
        Me.BarCodeControl38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl39
        '
        Me.BarCodeControl39.BackColor = System.Drawing.Color.White
        Me.BarCodeControl39.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl39.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl39.LocationFloat = New DevExpress.Utils.PointFloat(448.4585!, 1037.917!)
        Me.BarCodeControl39.Module = 1.0!
        Me.BarCodeControl39.Name = "BarCodeControl39"
        Me.BarCodeControl39.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl39.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl39.StylePriority.UseBackColor = False
        Me.BarCodeControl39.StylePriority.UseBorders = False
        Me.BarCodeControl39.StylePriority.UseFont = False
        Me.BarCodeControl39.StylePriority.UsePadding = False
        Me.BarCodeControl39.StylePriority.UseTextAlignment = False
        Me.BarCodeControl39.Symbology = UpcaGenerator6
        Me.BarCodeControl39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl37
        '
        Me.BarCodeControl37.BackColor = System.Drawing.Color.White
        Me.BarCodeControl37.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl37.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl37.LocationFloat = New DevExpress.Utils.PointFloat(59.00005!, 1037.917!)
        Me.BarCodeControl37.Module = 1.0!
        Me.BarCodeControl37.Name = "BarCodeControl37"
        Me.BarCodeControl37.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl37.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl37.StylePriority.UseBackColor = False
        Me.BarCodeControl37.StylePriority.UseBorders = False
        Me.BarCodeControl37.StylePriority.UseFont = False
        Me.BarCodeControl37.StylePriority.UsePadding = False
        Me.BarCodeControl37.StylePriority.UseTextAlignment = False
        Me.BarCodeControl37.Symbology = UpcaGenerator7
        Me.BarCodeControl37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl40
        '
        Me.BarCodeControl40.BackColor = System.Drawing.Color.White
        Me.BarCodeControl40.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl40.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl40.LocationFloat = New DevExpress.Utils.PointFloat(641.6668!, 1037.917!)
        Me.BarCodeControl40.Module = 1.0!
        Me.BarCodeControl40.Name = "BarCodeControl40"
        Me.BarCodeControl40.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl40.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl40.StylePriority.UseBackColor = False
        Me.BarCodeControl40.StylePriority.UseBorders = False
        Me.BarCodeControl40.StylePriority.UseFont = False
        Me.BarCodeControl40.StylePriority.UsePadding = False
        Me.BarCodeControl40.StylePriority.UseTextAlignment = False
        Me.BarCodeControl40.Symbology = UpcaGenerator8
        Me.BarCodeControl40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice40
        '
        Me.lblPrice40.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice40.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice40.LocationFloat = New DevExpress.Utils.PointFloat(643.7484!, 1022.916!)
        Me.lblPrice40.Name = "lblPrice40"
        Me.lblPrice40.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice40.SizeF = New System.Drawing.SizeF(112.5854!, 15.0!)
        Me.lblPrice40.StylePriority.UseBorders = False
        Me.lblPrice40.StylePriority.UseFont = False
        Me.lblPrice40.StylePriority.UseTextAlignment = False
        Me.lblPrice40.Text = "Rs. 15,000"
        Me.lblPrice40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription40
        '
        Me.lblDescription40.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription40.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription40.LocationFloat = New DevExpress.Utils.PointFloat(643.2083!, 1012.917!)
        Me.lblDescription40.Name = "lblDescription40"
        Me.lblDescription40.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription40.SizeF = New System.Drawing.SizeF(113.1254!, 10.0!)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()

    End Sub
End Class
