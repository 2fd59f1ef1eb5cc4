Partial Class BarcodeXtraReport_Stickersfour
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim currentPadding As DevExpress.XtraPrinting.PaddingInfo
        Dim currentLocation As DevExpress.Utils.PointFloat
        Dim currentSize As System.Drawing.SizeF
        Dim UpcAGenerator26 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator27 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator25 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator34 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator35 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator33 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator36 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator28 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator30 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator31 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator29 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator32 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        '
        'lblDescription25
        '
        Me.lblDescription25.Text = "Item Description"
        Me.lblDescription25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription25.WordWrap = False
        '
        'lblPrice25
        '
        Me.lblPrice25.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice25.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        currentLocation = New DevExpress.Utils.PointFloat(62.5!, 618.9583!)
        Me.lblPrice25.LocationFloat = currentLocation
        Me.lblPrice25.Name = "lblPrice25"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice25.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2085!, 16.04175!)
        Me.lblPrice25.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(263.2083!, 608.9583!)
        Me.lblDescription26.LocationFloat = currentLocation
        Me.lblDescription26.Name = "lblDescription26"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription26.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2085!, 11.04163!)
        Me.lblDescription26.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(453.6667!, 608.9583!)
        Me.lblDescription27.LocationFloat = currentLocation
        Me.lblDescription27.Name = "lblDescription27"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription27.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2083!, 11.04163!)
        Me.lblDescription27.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(263.2083!, 618.9583!)
        Me.lblPrice26.LocationFloat = currentLocation
        Me.lblPrice26.Name = "lblPrice26"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice26.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2085!, 16.04175!)
        Me.lblPrice26.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(454.2067!, 618.9583!)
        Me.lblPrice27.LocationFloat = currentLocation
        Me.lblPrice27.Name = "lblPrice27"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice27.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(107.6683!, 16.04175!)
        Me.lblPrice27.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(257.4167!, 634.9584!)
        Me.BarCodeControl26.LocationFloat = currentLocation
        Me.BarCodeControl26.Module = 1.0!
        Me.BarCodeControl26.Name = "BarCodeControl26"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl26.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl26.SizeF = currentSize
        Me.BarCodeControl26.StylePriority.UseBackColor = False
        Me.BarCodeControl26.StylePriority.UseBorders = False
        Me.BarCodeControl26.StylePriority.UseFont = False
        Me.BarCodeControl26.StylePriority.UsePadding = False
        Me.BarCodeControl26.StylePriority.UseTextAlignment = False
        Me.BarCodeControl26.Symbology = UpcAGenerator26
        Me.BarCodeControl26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl27
        '
        Me.BarCodeControl27.BackColor = System.Drawing.Color.White
        Me.BarCodeControl27.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl27.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(449.1251!, 634.9584!)
        Me.BarCodeControl27.LocationFloat = currentLocation
        Me.BarCodeControl27.Module = 1.0!
        Me.BarCodeControl27.Name = "BarCodeControl27"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl27.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl27.SizeF = currentSize
        Me.BarCodeControl27.StylePriority.UseBackColor = False
        Me.BarCodeControl27.StylePriority.UseBorders = False
        Me.BarCodeControl27.StylePriority.UseFont = False
        Me.BarCodeControl27.StylePriority.UsePadding = False
        Me.BarCodeControl27.StylePriority.UseTextAlignment = False
        Me.BarCodeControl27.Symbology = UpcAGenerator27
        Me.BarCodeControl27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl25
        '
        Me.BarCodeControl25.BackColor = System.Drawing.Color.White
        Me.BarCodeControl25.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl25.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(59.66665!, 634.9584!)
        Me.BarCodeControl25.LocationFloat = currentLocation
        Me.BarCodeControl25.Module = 1.0!
        Me.BarCodeControl25.Name = "BarCodeControl25"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl25.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl25.SizeF = currentSize
        Me.BarCodeControl25.StylePriority.UseBackColor = False
        Me.BarCodeControl25.StylePriority.UseBorders = False
        Me.BarCodeControl25.StylePriority.UseFont = False
        Me.BarCodeControl25.StylePriority.UsePadding = False
        Me.BarCodeControl25.StylePriority.UseTextAlignment = False
        Me.BarCodeControl25.Symbology = UpcAGenerator25
        Me.BarCodeControl25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl28
        '
        Me.BarCodeControl28.BackColor = System.Drawing.Color.White
        Me.BarCodeControl28.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl28.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(642.3334!, 634.9584!)
        Me.BarCodeControl28.LocationFloat = currentLocation
        Me.BarCodeControl28.Module = 1.0!
        Me.BarCodeControl28.Name = "BarCodeControl28"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl28.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl28.SizeF = currentSize
        Me.BarCodeControl28.StylePriority.UseBackColor = False
        Me.BarCodeControl28.StylePriority.UseBorders = False
        Me.BarCodeControl28.StylePriority.UseFont = False
        Me.BarCodeControl28.StylePriority.UsePadding = False
        Me.BarCodeControl28.StylePriority.UseTextAlignment = False
        Me.BarCodeControl28.Symbology = UpcAGenerator28
        Me.BarCodeControl28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice28
        '
        Me.lblPrice28.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice28.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        currentLocation = New DevExpress.Utils.PointFloat(647.415!, 618.9583!)
        Me.lblPrice28.LocationFloat = currentLocation
        Me.lblPrice28.Name = "lblPrice28"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice28.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(107.6683!, 16.04175!)
        Me.lblPrice28.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(646.8749!, 608.9583!)
        Me.lblDescription28.LocationFloat = currentLocation
        Me.lblDescription28.Name = "lblDescription28"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription28.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2084!, 11.04163!)
        Me.lblDescription28.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(63.83341!, 819.375!)
        Me.lblDescription33.LocationFloat = currentLocation
        Me.lblDescription33.Name = "lblDescription33"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription33.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.8753!, 10.0!)
        Me.lblDescription33.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(63.83341!, 829.3749!)
        Me.lblPrice33.LocationFloat = currentLocation
        Me.lblPrice33.Name = "lblPrice33"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice33.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.8753!, 15.0!)
        Me.lblPrice33.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(264.5417!, 819.375!)
        Me.lblDescription34.LocationFloat = currentLocation
        Me.lblDescription34.Name = "lblDescription34"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription34.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.8752!, 10.0!)
        Me.lblDescription34.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(455.0001!, 819.375!)
        Me.lblDescription35.LocationFloat = currentLocation
        Me.lblDescription35.Name = "lblDescription35"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription35.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.8753!, 10.0!)
        Me.lblDescription35.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(264.5417!, 829.3749!)
        Me.lblPrice34.LocationFloat = currentLocation
        Me.lblPrice34.Name = "lblPrice34"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice34.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.8752!, 15.0!)
        Me.lblPrice34.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(455.5401!, 829.3749!)
        Me.lblPrice35.LocationFloat = currentLocation
        Me.lblPrice35.Name = "lblPrice35"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice35.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.3353!, 15.0!)
        Me.lblPrice35.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(256.7501!, 844.375!)
        Me.BarCodeControl34.LocationFloat = currentLocation
        Me.BarCodeControl34.Module = 1.0!
        Me.BarCodeControl34.Name = "BarCodeControl34"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl34.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl34.SizeF = currentSize
        Me.BarCodeControl34.StylePriority.UseBackColor = False
        Me.BarCodeControl34.StylePriority.UseBorders = False
        Me.BarCodeControl34.StylePriority.UseFont = False
        Me.BarCodeControl34.StylePriority.UsePadding = False
        Me.BarCodeControl34.StylePriority.UseTextAlignment = False
        Me.BarCodeControl34.Symbology = UpcAGenerator34
        Me.BarCodeControl34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl35
        '
        Me.BarCodeControl35.BackColor = System.Drawing.Color.White
        Me.BarCodeControl35.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl35.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(448.4585!, 844.375!)
        Me.BarCodeControl35.LocationFloat = currentLocation
        Me.BarCodeControl35.Module = 1.0!
        Me.BarCodeControl35.Name = "BarCodeControl35"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl35.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl35.SizeF = currentSize
        Me.BarCodeControl35.StylePriority.UseBackColor = False
        Me.BarCodeControl35.StylePriority.UseBorders = False
        Me.BarCodeControl35.StylePriority.UseFont = False
        Me.BarCodeControl35.StylePriority.UsePadding = False
        Me.BarCodeControl35.StylePriority.UseTextAlignment = False
        Me.BarCodeControl35.Symbology = UpcAGenerator35
        Me.BarCodeControl35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl33
        '
        Me.BarCodeControl33.BackColor = System.Drawing.Color.White
        Me.BarCodeControl33.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl33.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(59.00006!, 844.375!)
        Me.BarCodeControl33.LocationFloat = currentLocation
        Me.BarCodeControl33.Module = 1.0!
        Me.BarCodeControl33.Name = "BarCodeControl33"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl33.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl33.SizeF = currentSize
        Me.BarCodeControl33.StylePriority.UseBackColor = False
        Me.BarCodeControl33.StylePriority.UseBorders = False
        Me.BarCodeControl33.StylePriority.UseFont = False
        Me.BarCodeControl33.StylePriority.UsePadding = False
        Me.BarCodeControl33.StylePriority.UseTextAlignment = False
        Me.BarCodeControl33.Symbology = UpcAGenerator33
        Me.BarCodeControl33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl36
        '
        Me.BarCodeControl36.BackColor = System.Drawing.Color.White
        Me.BarCodeControl36.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl36.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(641.6668!, 844.375!)
        Me.BarCodeControl36.LocationFloat = currentLocation
        Me.BarCodeControl36.Module = 1.0!
        Me.BarCodeControl36.Name = "BarCodeControl36"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl36.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl36.SizeF = currentSize
        Me.BarCodeControl36.StylePriority.UseBackColor = False
        Me.BarCodeControl36.StylePriority.UseBorders = False
        Me.BarCodeControl36.StylePriority.UseFont = False
        Me.BarCodeControl36.StylePriority.UsePadding = False
        Me.BarCodeControl36.StylePriority.UseTextAlignment = False
        Me.BarCodeControl36.Symbology = UpcAGenerator36
        Me.BarCodeControl36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice36
        '
        Me.lblPrice36.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice36.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        currentLocation = New DevExpress.Utils.PointFloat(648.7484!, 829.3749!)
        Me.lblPrice36.LocationFloat = currentLocation
        Me.lblPrice36.Name = "lblPrice36"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice36.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.3353!, 15.0!)
        Me.lblPrice36.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(648.2083!, 819.375!)
        Me.lblDescription36.LocationFloat = currentLocation
        Me.lblDescription36.Name = "lblDescription36"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription36.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(106.8752!, 10.0!)
        Me.lblDescription36.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(62.5!, 719.7708!)
        Me.lblDescription29.LocationFloat = currentLocation
        Me.lblDescription29.Name = "lblDescription29"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription29.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2085!, 10.0!)
        Me.lblDescription29.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(62.5!, 729.7708!)
        Me.lblPrice29.LocationFloat = currentLocation
        Me.lblPrice29.Name = "lblPrice29"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice29.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2085!, 15.0!)
        Me.lblPrice29.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(263.2083!, 719.7708!)
        Me.lblDescription30.LocationFloat = currentLocation
        Me.lblDescription30.Name = "lblDescription30"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription30.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2085!, 10.0!)
        Me.lblDescription30.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(453.6667!, 719.7708!)
        Me.lblDescription31.LocationFloat = currentLocation
        Me.lblDescription31.Name = "lblDescription31"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription31.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2084!, 10.0!)
        Me.lblDescription31.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(263.2083!, 729.7708!)
        Me.lblPrice30.LocationFloat = currentLocation
        Me.lblPrice30.Name = "lblPrice30"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice30.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(108.2085!, 15.0!)
        Me.lblPrice30.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(454.2067!, 729.7708!)
        Me.lblPrice31.LocationFloat = currentLocation
        Me.lblPrice31.Name = "lblPrice31"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice31.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(107.6684!, 15.0!)
        Me.lblPrice31.SizeF = currentSize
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
        currentLocation = New DevExpress.Utils.PointFloat(256.4167!, 745.7709!)
        Me.BarCodeControl30.LocationFloat = currentLocation
        Me.BarCodeControl30.Module = 1.0!
        Me.BarCodeControl30.Name = "BarCodeControl30"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl30.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl30.SizeF = currentSize
        Me.BarCodeControl30.StylePriority.UseBackColor = False
        Me.BarCodeControl30.StylePriority.UseBorders = False
        Me.BarCodeControl30.StylePriority.UseFont = False
        Me.BarCodeControl30.StylePriority.UsePadding = False
        Me.BarCodeControl30.StylePriority.UseTextAlignment = False
        Me.BarCodeControl30.Symbology = UpcAGenerator30
        Me.BarCodeControl30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl31
        '
        Me.BarCodeControl31.BackColor = System.Drawing.Color.White
        Me.BarCodeControl31.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl31.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(448.1251!, 745.7709!)
        Me.BarCodeControl31.LocationFloat = currentLocation
        Me.BarCodeControl31.Module = 1.0!
        Me.BarCodeControl31.Name = "BarCodeControl31"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl31.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl31.SizeF = currentSize
        Me.BarCodeControl31.StylePriority.UseBackColor = False
        Me.BarCodeControl31.StylePriority.UseBorders = False
        Me.BarCodeControl31.StylePriority.UseFont = False
        Me.BarCodeControl31.StylePriority.UsePadding = False
        Me.BarCodeControl31.StylePriority.UseTextAlignment = False
        Me.BarCodeControl31.Symbology = UpcAGenerator31
        Me.BarCodeControl31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl29
        '
        Me.BarCodeControl29.BackColor = System.Drawing.Color.White
        Me.BarCodeControl29.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl29.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(58.66664!, 745.7709!)
        Me.BarCodeControl29.LocationFloat = currentLocation
        Me.BarCodeControl29.Module = 1.0!
        Me.BarCodeControl29.Name = "BarCodeControl29"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl29.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl29.SizeF = currentSize
        Me.BarCodeControl29.StylePriority.UseBackColor = False
        Me.BarCodeControl29.StylePriority.UseBorders = False
        Me.BarCodeControl29.StylePriority.UseFont = False
        Me.BarCodeControl29.StylePriority.UsePadding = False
        Me.BarCodeControl29.StylePriority.UseTextAlignment = False
        Me.BarCodeControl29.Symbology = UpcAGenerator29
        Me.BarCodeControl29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl32
        '
        Me.BarCodeControl32.BackColor = System.Drawing.Color.White
        Me.BarCodeControl32.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl32.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        currentLocation = New DevExpress.Utils.PointFloat(641.3334!, 745.7709!)
        Me.BarCodeControl32.LocationFloat = currentLocation
        Me.BarCodeControl32.Module = 1.0!
        Me.BarCodeControl32.Name = "BarCodeControl32"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl32.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl32.SizeF = currentSize
        Me.BarCodeControl32.StylePriority.UseBackColor = False
        Me.BarCodeControl32.StylePriority.UseBorders = False
        Me.BarCodeControl32.StylePriority.UseFont = False
        Me.BarCodeControl32.StylePriority.UsePadding = False
        Me.BarCodeControl32.StylePriority.UseTextAlignment = False
        Me.BarCodeControl32.Symbology = UpcAGenerator32
        Me.BarCodeControl32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice32
        '
        Me.lblPrice32.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice32.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        currentLocation = New DevExpress.Utils.PointFloat(647.415!, 729.7708!)
        Me.lblPrice32.LocationFloat = currentLocation
        Me.lblPrice32.Name = "lblPrice32"
        currentPadding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice32.Padding = currentPadding
        currentSize = New System.Drawing.SizeF(107.6685!, 15.0!)
        Me.lblPrice32.SizeF = currentSize
        Me.lblPrice32.StylePriority.UseBorders = False
        Me.lblPrice32.StylePriority.UseFont = False
        Me.lblPrice32.StylePriority.UseTextAlignment = False
        Me.lblPrice32.Text = "Rs. 15,000"
        Me.lblPrice32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
    End Sub


End Class
