Partial Class BarcodeXtraReport_Stickersfour1
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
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
        '
        'lblDescription40
        '
        Me.lblDescription40.StylePriority.UseBorders = False
        Me.lblDescription40.StylePriority.UseFont = False
        Me.lblDescription40.StylePriority.UseTextAlignment = False
        Me.lblDescription40.Text = "Item Description"
        Me.lblDescription40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription40.WordWrap = False
        '
        'lblDescription25
        '
        Me.lblDescription25.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription25.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription25.LocationFloat = New DevExpress.Utils.PointFloat(63.58159!, 676.125!)
        Me.lblDescription25.Name = "lblDescription25"
        Me.lblDescription25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription25.SizeF = New System.Drawing.SizeF(108.2085!, 11.04163!)
        Me.lblDescription25.StylePriority.UseBorders = False
        Me.lblDescription25.StylePriority.UseFont = False
        Me.lblDescription25.StylePriority.UseTextAlignment = False
        Me.lblDescription25.Text = "Item Description"
        Me.lblDescription25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription25.WordWrap = False
        '
        'lblPrice25
        '
        Me.lblPrice25.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice25.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice25.LocationFloat = New DevExpress.Utils.PointFloat(63.58159!, 686.1249!)
        Me.lblPrice25.Name = "lblPrice25"
        Me.lblPrice25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice25.SizeF = New System.Drawing.SizeF(108.2085!, 16.04175!)
        Me.lblPrice25.StylePriority.UseBorders = False
        Me.lblPrice25.StylePriority.UseFont = False
        Me.lblPrice25.StylePriority.UseTextAlignment = False
        Me.lblPrice25.Text = "Rs. 15,000"
        Me.lblPrice25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription26
        '
        Me.lblDescription26.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription26.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription26.LocationFloat = New DevExpress.Utils.PointFloat(264.2899!, 676.125!)
        Me.lblDescription26.Name = "lblDescription26"
        Me.lblDescription26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription26.SizeF = New System.Drawing.SizeF(108.2085!, 11.04163!)
        Me.lblDescription26.StylePriority.UseBorders = False
        Me.lblDescription26.StylePriority.UseFont = False
        Me.lblDescription26.StylePriority.UseTextAlignment = False
        Me.lblDescription26.Text = "Item Description"
        Me.lblDescription26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription26.WordWrap = False
        '
        'lblDescription27
        '
        Me.lblDescription27.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription27.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription27.LocationFloat = New DevExpress.Utils.PointFloat(454.7483!, 676.125!)
        Me.lblDescription27.Name = "lblDescription27"
        Me.lblDescription27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription27.SizeF = New System.Drawing.SizeF(108.2083!, 11.04163!)
        Me.lblDescription27.StylePriority.UseBorders = False
        Me.lblDescription27.StylePriority.UseFont = False
        Me.lblDescription27.StylePriority.UseTextAlignment = False
        Me.lblDescription27.Text = "Item Description"
        Me.lblDescription27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription27.WordWrap = False
        '
        'lblPrice26
        '
        Me.lblPrice26.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice26.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice26.LocationFloat = New DevExpress.Utils.PointFloat(264.2899!, 686.1249!)
        Me.lblPrice26.Name = "lblPrice26"
        Me.lblPrice26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice26.SizeF = New System.Drawing.SizeF(108.2085!, 16.04175!)
        Me.lblPrice26.StylePriority.UseBorders = False
        Me.lblPrice26.StylePriority.UseFont = False
        Me.lblPrice26.StylePriority.UseTextAlignment = False
        Me.lblPrice26.Text = "Rs. 15,000"
        Me.lblPrice26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice27
        '
        Me.lblPrice27.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice27.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice27.LocationFloat = New DevExpress.Utils.PointFloat(455.2883!, 686.1249!)
        Me.lblPrice27.Name = "lblPrice27"
        Me.lblPrice27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice27.SizeF = New System.Drawing.SizeF(107.6683!, 16.04175!)
        Me.lblPrice27.StylePriority.UseBorders = False
        Me.lblPrice27.StylePriority.UseFont = False
        Me.lblPrice27.StylePriority.UseTextAlignment = False
        Me.lblPrice27.Text = "Rs. 15,000"
        Me.lblPrice27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl26
        '
        Me.BarCodeControl26.BackColor = System.Drawing.Color.White
        Me.BarCodeControl26.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl26.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl26.LocationFloat = New DevExpress.Utils.PointFloat(258.4983!, 702.1251!)
        Me.BarCodeControl26.Module = 1.0!
        Me.BarCodeControl26.Name = "BarCodeControl26"
        Me.BarCodeControl26.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl26.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl26.StylePriority.UseBackColor = False
        Me.BarCodeControl26.StylePriority.UseBorders = False
        Me.BarCodeControl26.StylePriority.UseFont = False
        Me.BarCodeControl26.StylePriority.UsePadding = False
        Me.BarCodeControl26.StylePriority.UseTextAlignment = False
        Me.BarCodeControl26.Symbology = UpcaGenerator1
        Me.BarCodeControl26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl27
        '
        Me.BarCodeControl27.BackColor = System.Drawing.Color.White
        Me.BarCodeControl27.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl27.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl27.LocationFloat = New DevExpress.Utils.PointFloat(450.2067!, 702.1251!)
        Me.BarCodeControl27.Module = 1.0!
        Me.BarCodeControl27.Name = "BarCodeControl27"
        Me.BarCodeControl27.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl27.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl27.StylePriority.UseBackColor = False
        Me.BarCodeControl27.StylePriority.UseBorders = False
        Me.BarCodeControl27.StylePriority.UseFont = False
        Me.BarCodeControl27.StylePriority.UsePadding = False
        Me.BarCodeControl27.StylePriority.UseTextAlignment = False
        Me.BarCodeControl27.Symbology = UpcaGenerator2
        Me.BarCodeControl27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl25
        '
        Me.BarCodeControl25.BackColor = System.Drawing.Color.White
        Me.BarCodeControl25.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl25.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl25.LocationFloat = New DevExpress.Utils.PointFloat(60.74823!, 702.1251!)
        Me.BarCodeControl25.Module = 1.0!
        Me.BarCodeControl25.Name = "BarCodeControl25"
        Me.BarCodeControl25.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl25.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl25.StylePriority.UseBackColor = False
        Me.BarCodeControl25.StylePriority.UseBorders = False
        Me.BarCodeControl25.StylePriority.UseFont = False
        Me.BarCodeControl25.StylePriority.UsePadding = False
        Me.BarCodeControl25.StylePriority.UseTextAlignment = False
        Me.BarCodeControl25.Symbology = UpcaGenerator3
        Me.BarCodeControl25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl28
        '
        Me.BarCodeControl28.BackColor = System.Drawing.Color.White
        Me.BarCodeControl28.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl28.LocationFloat = New DevExpress.Utils.PointFloat(643.4149!, 702.1251!)
        Me.BarCodeControl28.Module = 1.0!
        Me.BarCodeControl28.Name = "BarCodeControl28"
        Me.BarCodeControl28.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl28.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl28.StylePriority.UseBackColor = False
        Me.BarCodeControl28.StylePriority.UseBorders = False
        Me.BarCodeControl28.StylePriority.UseFont = False
        Me.BarCodeControl28.StylePriority.UsePadding = False
        Me.BarCodeControl28.StylePriority.UseTextAlignment = False
        Me.BarCodeControl28.Symbology = UpcaGenerator4
        Me.BarCodeControl28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice28
        '
        Me.lblPrice28.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice28.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice28.LocationFloat = New DevExpress.Utils.PointFloat(648.4966!, 686.1249!)
        Me.lblPrice28.Name = "lblPrice28"
        Me.lblPrice28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice28.SizeF = New System.Drawing.SizeF(107.6683!, 16.04175!)
        Me.lblPrice28.StylePriority.UseBorders = False
        Me.lblPrice28.StylePriority.UseFont = False
        Me.lblPrice28.StylePriority.UseTextAlignment = False
        Me.lblPrice28.Text = "Rs. 15,000"
        Me.lblPrice28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription28
        '
        Me.lblDescription28.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription28.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription28.LocationFloat = New DevExpress.Utils.PointFloat(647.9565!, 676.125!)
        Me.lblDescription28.Name = "lblDescription28"
        Me.lblDescription28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription28.SizeF = New System.Drawing.SizeF(108.2084!, 11.04163!)
        Me.lblDescription28.StylePriority.UseBorders = False
        Me.lblDescription28.StylePriority.UseFont = False
        Me.lblDescription28.StylePriority.UseTextAlignment = False
        Me.lblDescription28.Text = "Item Description"
        Me.lblDescription28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription28.WordWrap = False
        '
        'lblDescription33
        '
        Me.lblDescription33.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription33.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription33.LocationFloat = New DevExpress.Utils.PointFloat(65.58164!, 898.9583!)
        Me.lblDescription33.Name = "lblDescription33"
        Me.lblDescription33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription33.SizeF = New System.Drawing.SizeF(106.8753!, 10.0!)
        Me.lblDescription33.StylePriority.UseBorders = False
        Me.lblDescription33.StylePriority.UseFont = False
        Me.lblDescription33.StylePriority.UseTextAlignment = False
        Me.lblDescription33.Text = "Item Description"
        Me.lblDescription33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription33.WordWrap = False
        '
        'lblPrice33
        '
        Me.lblPrice33.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice33.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice33.LocationFloat = New DevExpress.Utils.PointFloat(65.58164!, 908.9582!)
        Me.lblPrice33.Name = "lblPrice33"
        Me.lblPrice33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice33.SizeF = New System.Drawing.SizeF(106.8753!, 15.0!)
        Me.lblPrice33.StylePriority.UseBorders = False
        Me.lblPrice33.StylePriority.UseFont = False
        Me.lblPrice33.StylePriority.UseTextAlignment = False
        Me.lblPrice33.Text = "Rs. 15,000"
        Me.lblPrice33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription34
        '
        Me.lblDescription34.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription34.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription34.LocationFloat = New DevExpress.Utils.PointFloat(266.2899!, 898.9583!)
        Me.lblDescription34.Name = "lblDescription34"
        Me.lblDescription34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription34.SizeF = New System.Drawing.SizeF(106.8752!, 10.0!)
        Me.lblDescription34.StylePriority.UseBorders = False
        Me.lblDescription34.StylePriority.UseFont = False
        Me.lblDescription34.StylePriority.UseTextAlignment = False
        Me.lblDescription34.Text = "Item Description"
        Me.lblDescription34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription34.WordWrap = False
        '
        'lblDescription35
        '
        Me.lblDescription35.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription35.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription35.LocationFloat = New DevExpress.Utils.PointFloat(456.7483!, 898.9583!)
        Me.lblDescription35.Name = "lblDescription35"
        Me.lblDescription35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription35.SizeF = New System.Drawing.SizeF(106.8753!, 10.0!)
        Me.lblDescription35.StylePriority.UseBorders = False
        Me.lblDescription35.StylePriority.UseFont = False
        Me.lblDescription35.StylePriority.UseTextAlignment = False
        Me.lblDescription35.Text = "Item Description"
        Me.lblDescription35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription35.WordWrap = False
        '
        'lblPrice34
        '
        Me.lblPrice34.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice34.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice34.LocationFloat = New DevExpress.Utils.PointFloat(266.2899!, 908.9582!)
        Me.lblPrice34.Name = "lblPrice34"
        Me.lblPrice34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice34.SizeF = New System.Drawing.SizeF(106.8752!, 15.0!)
        Me.lblPrice34.StylePriority.UseBorders = False
        Me.lblPrice34.StylePriority.UseFont = False
        Me.lblPrice34.StylePriority.UseTextAlignment = False
        Me.lblPrice34.Text = "Rs. 15,000"
        Me.lblPrice34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice35
        '
        Me.lblPrice35.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice35.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice35.LocationFloat = New DevExpress.Utils.PointFloat(457.2883!, 908.9582!)
        Me.lblPrice35.Name = "lblPrice35"
        Me.lblPrice35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice35.SizeF = New System.Drawing.SizeF(106.3353!, 15.0!)
        Me.lblPrice35.StylePriority.UseBorders = False
        Me.lblPrice35.StylePriority.UseFont = False
        Me.lblPrice35.StylePriority.UseTextAlignment = False
        Me.lblPrice35.Text = "Rs. 15,000"
        Me.lblPrice35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl34
        '
        Me.BarCodeControl34.BackColor = System.Drawing.Color.White
        Me.BarCodeControl34.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl34.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl34.LocationFloat = New DevExpress.Utils.PointFloat(258.4983!, 923.9583!)
        Me.BarCodeControl34.Module = 1.0!
        Me.BarCodeControl34.Name = "BarCodeControl34"
        Me.BarCodeControl34.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl34.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl34.StylePriority.UseBackColor = False
        Me.BarCodeControl34.StylePriority.UseBorders = False
        Me.BarCodeControl34.StylePriority.UseFont = False
        Me.BarCodeControl34.StylePriority.UsePadding = False
        Me.BarCodeControl34.StylePriority.UseTextAlignment = False
        Me.BarCodeControl34.Symbology = UpcaGenerator5
        Me.BarCodeControl34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl35
        '
        Me.BarCodeControl35.BackColor = System.Drawing.Color.White
        Me.BarCodeControl35.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl35.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl35.LocationFloat = New DevExpress.Utils.PointFloat(450.2067!, 923.9583!)
        Me.BarCodeControl35.Module = 1.0!
        Me.BarCodeControl35.Name = "BarCodeControl35"
        Me.BarCodeControl35.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl35.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl35.StylePriority.UseBackColor = False
        Me.BarCodeControl35.StylePriority.UseBorders = False
        Me.BarCodeControl35.StylePriority.UseFont = False
        Me.BarCodeControl35.StylePriority.UsePadding = False
        Me.BarCodeControl35.StylePriority.UseTextAlignment = False
        Me.BarCodeControl35.Symbology = UpcaGenerator6
        Me.BarCodeControl35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl33
        '
        Me.BarCodeControl33.BackColor = System.Drawing.Color.White
        Me.BarCodeControl33.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl33.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl33.LocationFloat = New DevExpress.Utils.PointFloat(60.74829!, 923.9583!)
        Me.BarCodeControl33.Module = 1.0!
        Me.BarCodeControl33.Name = "BarCodeControl33"
        Me.BarCodeControl33.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl33.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl33.StylePriority.UseBackColor = False
        Me.BarCodeControl33.StylePriority.UseBorders = False
        Me.BarCodeControl33.StylePriority.UseFont = False
        Me.BarCodeControl33.StylePriority.UsePadding = False
        Me.BarCodeControl33.StylePriority.UseTextAlignment = False
        Me.BarCodeControl33.Symbology = UpcaGenerator7
        Me.BarCodeControl33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl36
        '
        Me.BarCodeControl36.BackColor = System.Drawing.Color.White
        Me.BarCodeControl36.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl36.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl36.LocationFloat = New DevExpress.Utils.PointFloat(643.415!, 923.9583!)
        Me.BarCodeControl36.Module = 1.0!
        Me.BarCodeControl36.Name = "BarCodeControl36"
        Me.BarCodeControl36.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl36.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl36.StylePriority.UseBackColor = False
        Me.BarCodeControl36.StylePriority.UseBorders = False
        Me.BarCodeControl36.StylePriority.UseFont = False
        Me.BarCodeControl36.StylePriority.UsePadding = False
        Me.BarCodeControl36.StylePriority.UseTextAlignment = False
        Me.BarCodeControl36.Symbology = UpcaGenerator8
        Me.BarCodeControl36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice36
        '
        Me.lblPrice36.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice36.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice36.LocationFloat = New DevExpress.Utils.PointFloat(650.4966!, 908.9582!)
        Me.lblPrice36.Name = "lblPrice36"
        Me.lblPrice36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice36.SizeF = New System.Drawing.SizeF(106.3353!, 15.0!)
        Me.lblPrice36.StylePriority.UseBorders = False
        Me.lblPrice36.StylePriority.UseFont = False
        Me.lblPrice36.StylePriority.UseTextAlignment = False
        Me.lblPrice36.Text = "Rs. 15,000"
        Me.lblPrice36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription36
        '
        Me.lblDescription36.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription36.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription36.LocationFloat = New DevExpress.Utils.PointFloat(649.9565!, 898.9583!)
        Me.lblDescription36.Name = "lblDescription36"
        Me.lblDescription36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription36.SizeF = New System.Drawing.SizeF(106.8752!, 10.0!)
        Me.lblDescription36.StylePriority.UseBorders = False
        Me.lblDescription36.StylePriority.UseFont = False
        Me.lblDescription36.StylePriority.UseTextAlignment = False
        Me.lblDescription36.Text = "Item Description"
        Me.lblDescription36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription36.WordWrap = False
        '
        'lblDescription29
        '
        Me.lblDescription29.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription29.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription29.LocationFloat = New DevExpress.Utils.PointFloat(64.58162!, 788.2708!)
        Me.lblDescription29.Name = "lblDescription29"
        Me.lblDescription29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription29.SizeF = New System.Drawing.SizeF(108.2085!, 10.0!)
        Me.lblDescription29.StylePriority.UseBorders = False
        Me.lblDescription29.StylePriority.UseFont = False
        Me.lblDescription29.StylePriority.UseTextAlignment = False
        Me.lblDescription29.Text = "Item Description"
        Me.lblDescription29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription29.WordWrap = False
        '
        'lblPrice29
        '
        Me.lblPrice29.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice29.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice29.LocationFloat = New DevExpress.Utils.PointFloat(64.58162!, 798.2708!)
        Me.lblPrice29.Name = "lblPrice29"
        Me.lblPrice29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice29.SizeF = New System.Drawing.SizeF(108.2085!, 15.0!)
        Me.lblPrice29.StylePriority.UseBorders = False
        Me.lblPrice29.StylePriority.UseFont = False
        Me.lblPrice29.StylePriority.UseTextAlignment = False
        Me.lblPrice29.Text = "Rs. 15,000"
        Me.lblPrice29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription30
        '
        Me.lblDescription30.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription30.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription30.LocationFloat = New DevExpress.Utils.PointFloat(265.2899!, 788.2708!)
        Me.lblDescription30.Name = "lblDescription30"
        Me.lblDescription30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription30.SizeF = New System.Drawing.SizeF(108.2085!, 10.0!)
        Me.lblDescription30.StylePriority.UseBorders = False
        Me.lblDescription30.StylePriority.UseFont = False
        Me.lblDescription30.StylePriority.UseTextAlignment = False
        Me.lblDescription30.Text = "Item Description"
        Me.lblDescription30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription30.WordWrap = False
        '
        'lblDescription31
        '
        Me.lblDescription31.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription31.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription31.LocationFloat = New DevExpress.Utils.PointFloat(455.7483!, 788.2708!)
        Me.lblDescription31.Name = "lblDescription31"
        Me.lblDescription31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription31.SizeF = New System.Drawing.SizeF(108.2084!, 10.0!)
        Me.lblDescription31.StylePriority.UseBorders = False
        Me.lblDescription31.StylePriority.UseFont = False
        Me.lblDescription31.StylePriority.UseTextAlignment = False
        Me.lblDescription31.Text = "Item Description"
        Me.lblDescription31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription31.WordWrap = False
        '
        'lblPrice30
        '
        Me.lblPrice30.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice30.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice30.LocationFloat = New DevExpress.Utils.PointFloat(265.2899!, 798.2708!)
        Me.lblPrice30.Name = "lblPrice30"
        Me.lblPrice30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice30.SizeF = New System.Drawing.SizeF(108.2085!, 15.0!)
        Me.lblPrice30.StylePriority.UseBorders = False
        Me.lblPrice30.StylePriority.UseFont = False
        Me.lblPrice30.StylePriority.UseTextAlignment = False
        Me.lblPrice30.Text = "Rs. 15,000"
        Me.lblPrice30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice31
        '
        Me.lblPrice31.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice31.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice31.LocationFloat = New DevExpress.Utils.PointFloat(456.2883!, 798.2708!)
        Me.lblPrice31.Name = "lblPrice31"
        Me.lblPrice31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice31.SizeF = New System.Drawing.SizeF(107.6684!, 15.0!)
        Me.lblPrice31.StylePriority.UseBorders = False
        Me.lblPrice31.StylePriority.UseFont = False
        Me.lblPrice31.StylePriority.UseTextAlignment = False
        Me.lblPrice31.Text = "Rs. 15,000"
        Me.lblPrice31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl30
        '
        Me.BarCodeControl30.BackColor = System.Drawing.Color.White
        Me.BarCodeControl30.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl30.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl30.LocationFloat = New DevExpress.Utils.PointFloat(258.4983!, 814.2709!)
        Me.BarCodeControl30.Module = 1.0!
        Me.BarCodeControl30.Name = "BarCodeControl30"
        Me.BarCodeControl30.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl30.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl30.StylePriority.UseBackColor = False
        Me.BarCodeControl30.StylePriority.UseBorders = False
        Me.BarCodeControl30.StylePriority.UseFont = False
        Me.BarCodeControl30.StylePriority.UsePadding = False
        Me.BarCodeControl30.StylePriority.UseTextAlignment = False
        Me.BarCodeControl30.Symbology = UpcaGenerator9
        Me.BarCodeControl30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl31
        '
        Me.BarCodeControl31.BackColor = System.Drawing.Color.White
        Me.BarCodeControl31.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl31.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl31.LocationFloat = New DevExpress.Utils.PointFloat(450.2067!, 814.2709!)
        Me.BarCodeControl31.Module = 1.0!
        Me.BarCodeControl31.Name = "BarCodeControl31"
        Me.BarCodeControl31.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl31.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl31.StylePriority.UseBackColor = False
        Me.BarCodeControl31.StylePriority.UseBorders = False
        Me.BarCodeControl31.StylePriority.UseFont = False
        Me.BarCodeControl31.StylePriority.UsePadding = False
        Me.BarCodeControl31.StylePriority.UseTextAlignment = False
        Me.BarCodeControl31.Symbology = UpcaGenerator10
        Me.BarCodeControl31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl29
        '
        Me.BarCodeControl29.BackColor = System.Drawing.Color.White
        Me.BarCodeControl29.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl29.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl29.LocationFloat = New DevExpress.Utils.PointFloat(60.74826!, 814.2709!)
        Me.BarCodeControl29.Module = 1.0!
        Me.BarCodeControl29.Name = "BarCodeControl29"
        Me.BarCodeControl29.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl29.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl29.StylePriority.UseBackColor = False
        Me.BarCodeControl29.StylePriority.UseBorders = False
        Me.BarCodeControl29.StylePriority.UseFont = False
        Me.BarCodeControl29.StylePriority.UsePadding = False
        Me.BarCodeControl29.StylePriority.UseTextAlignment = False
        Me.BarCodeControl29.Symbology = UpcaGenerator11
        Me.BarCodeControl29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl32
        '
        Me.BarCodeControl32.BackColor = System.Drawing.Color.White
        Me.BarCodeControl32.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl32.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl32.LocationFloat = New DevExpress.Utils.PointFloat(643.415!, 814.2709!)
        Me.BarCodeControl32.Module = 1.0!
        Me.BarCodeControl32.Name = "BarCodeControl32"
        Me.BarCodeControl32.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl32.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl32.StylePriority.UseBackColor = False
        Me.BarCodeControl32.StylePriority.UseBorders = False
        Me.BarCodeControl32.StylePriority.UseFont = False
    End Sub

End Class
