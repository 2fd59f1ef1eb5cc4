Partial Class BarcodeXtraReport_Stickersfour1
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim UpcaGenerator1 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator2 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator3 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator4 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator5 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator6 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator7 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator8 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator9 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator10 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        Dim UpcaGenerator11 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        '
        'BarCodeControl17
        '
        Me.BarCodeControl17.LocationFloat = New DevExpress.Utils.PointFloat(59.00005!, 472.0417!)
        Me.BarCodeControl17.Module = 1.0!
        Me.BarCodeControl17.Name = "BarCodeControl17"
        Me.BarCodeControl17.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl17.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl17.StylePriority.UseBackColor = False
        Me.BarCodeControl17.StylePriority.UseBorders = False
        Me.BarCodeControl17.StylePriority.UseFont = False
        Me.BarCodeControl17.StylePriority.UsePadding = False
        Me.BarCodeControl17.StylePriority.UseTextAlignment = False
        Me.BarCodeControl17.Symbology = UpcaGenerator1
        Me.BarCodeControl17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl20
        '
        Me.BarCodeControl20.BackColor = System.Drawing.Color.White
        Me.BarCodeControl20.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl20.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl20.LocationFloat = New DevExpress.Utils.PointFloat(641.6668!, 472.0417!)
        Me.BarCodeControl20.Module = 1.0!
        Me.BarCodeControl20.Name = "BarCodeControl20"
        Me.BarCodeControl20.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl20.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl20.StylePriority.UseBackColor = False
        Me.BarCodeControl20.StylePriority.UseBorders = False
        Me.BarCodeControl20.StylePriority.UseFont = False
        Me.BarCodeControl20.StylePriority.UsePadding = False
        Me.BarCodeControl20.StylePriority.UseTextAlignment = False
        Me.BarCodeControl20.Symbology = UpcaGenerator2
        Me.BarCodeControl20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice20
        '
        Me.lblPrice20.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice20.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice20.LocationFloat = New DevExpress.Utils.PointFloat(648.7484!, 457.0417!)
        Me.lblPrice20.Name = "lblPrice20"
        Me.lblPrice20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice20.SizeF = New System.Drawing.SizeF(106.3354!, 15.00003!)
        Me.lblPrice20.StylePriority.UseBorders = False
        Me.lblPrice20.StylePriority.UseFont = False
        Me.lblPrice20.StylePriority.UseTextAlignment = False
        Me.lblPrice20.Text = "Rs. 15,000"
        Me.lblPrice20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription20
        '
        Me.lblDescription20.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription20.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription20.LocationFloat = New DevExpress.Utils.PointFloat(648.2083!, 447.0417!)
        Me.lblDescription20.Name = "lblDescription20"
        Me.lblDescription20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription20.SizeF = New System.Drawing.SizeF(106.8754!, 10.0!)
        Me.lblDescription20.StylePriority.UseBorders = False
        Me.lblDescription20.StylePriority.UseFont = False
        Me.lblDescription20.StylePriority.UseTextAlignment = False
        Me.lblDescription20.Text = "Item Description"
        Me.lblDescription20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription20.WordWrap = False
        '
        'lblDescription9
        '
        Me.lblDescription9.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription9.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription9.LocationFloat = New DevExpress.Utils.PointFloat(63.37503!, 227.25!)
        Me.lblDescription9.Name = "lblDescription9"
        Me.lblDescription9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription9.SizeF = New System.Drawing.SizeF(107.3338!, 10.0!)
        Me.lblDescription9.StylePriority.UseBorders = False
        Me.lblDescription9.StylePriority.UseFont = False
        Me.lblDescription9.StylePriority.UseTextAlignment = False
        Me.lblDescription9.Text = "Item Description"
        Me.lblDescription9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription9.WordWrap = False
        '
        'lblPrice9
        '
        Me.lblPrice9.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice9.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice9.LocationFloat = New DevExpress.Utils.PointFloat(63.37503!, 237.25!)
        Me.lblPrice9.Name = "lblPrice9"
        Me.lblPrice9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice9.SizeF = New System.Drawing.SizeF(107.3338!, 15.00003!)
        Me.lblPrice9.StylePriority.UseBorders = False
        Me.lblPrice9.StylePriority.UseFont = False
        Me.lblPrice9.StylePriority.UseTextAlignment = False
        Me.lblPrice9.Text = "Rs. 15,000"
        Me.lblPrice9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription10
        '
        Me.lblDescription10.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription10.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription10.LocationFloat = New DevExpress.Utils.PointFloat(264.0833!, 227.25!)
        Me.lblDescription10.Name = "lblDescription10"
        Me.lblDescription10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription10.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblDescription10.StylePriority.UseBorders = False
        Me.lblDescription10.StylePriority.UseFont = False
        Me.lblDescription10.StylePriority.UseTextAlignment = False
        Me.lblDescription10.Text = "Item Description"
        Me.lblDescription10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription10.WordWrap = False
        '
        'lblDescription11
        '
        Me.lblDescription11.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription11.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription11.LocationFloat = New DevExpress.Utils.PointFloat(454.5417!, 227.25!)
        Me.lblDescription11.Name = "lblDescription11"
        Me.lblDescription11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription11.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblDescription11.StylePriority.UseBorders = False
        Me.lblDescription11.StylePriority.UseFont = False
        Me.lblDescription11.StylePriority.UseTextAlignment = False
        Me.lblDescription11.Text = "Item Description"
        Me.lblDescription11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription11.WordWrap = False
        '
        'lblPrice10
        '
        Me.lblPrice10.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice10.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice10.LocationFloat = New DevExpress.Utils.PointFloat(264.0833!, 237.25!)
        Me.lblPrice10.Name = "lblPrice10"
        Me.lblPrice10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice10.SizeF = New System.Drawing.SizeF(107.3339!, 15.00003!)
        Me.lblPrice10.StylePriority.UseBorders = False
        Me.lblPrice10.StylePriority.UseFont = False
        Me.lblPrice10.StylePriority.UseTextAlignment = False
        Me.lblPrice10.Text = "Rs. 15,000"
        Me.lblPrice10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice11
        '
        Me.lblPrice11.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice11.LocationFloat = New DevExpress.Utils.PointFloat(455.0817!, 237.25!)
        Me.lblPrice11.Name = "lblPrice11"
        Me.lblPrice11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice11.SizeF = New System.Drawing.SizeF(106.7939!, 15.00003!)
        Me.lblPrice11.StylePriority.UseBorders = False
        Me.lblPrice11.StylePriority.UseFont = False
        Me.lblPrice11.StylePriority.UseTextAlignment = False
        Me.lblPrice11.Text = "Rs. 15,000"
        Me.lblPrice11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl10
        '
        Me.BarCodeControl10.BackColor = System.Drawing.Color.White
        Me.BarCodeControl10.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl10.LocationFloat = New DevExpress.Utils.PointFloat(261.2917!, 252.25!)
        Me.BarCodeControl10.Module = 1.0!
        Me.BarCodeControl10.Name = "BarCodeControl10"
        Me.BarCodeControl10.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl10.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl10.StylePriority.UseBackColor = False
        Me.BarCodeControl10.StylePriority.UseBorders = False
        Me.BarCodeControl10.StylePriority.UseFont = False
        Me.BarCodeControl10.StylePriority.UsePadding = False
        Me.BarCodeControl10.StylePriority.UseTextAlignment = False
        Me.BarCodeControl10.Symbology = UpcaGenerator3
        Me.BarCodeControl10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl11
        '
        Me.BarCodeControl11.BackColor = System.Drawing.Color.White
        Me.BarCodeControl11.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl11.LocationFloat = New DevExpress.Utils.PointFloat(453.0001!, 252.25!)
        Me.BarCodeControl11.Module = 1.0!
        Me.BarCodeControl11.Name = "BarCodeControl11"
        Me.BarCodeControl11.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl11.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl11.StylePriority.UseBackColor = False
        Me.BarCodeControl11.StylePriority.UseBorders = False
        Me.BarCodeControl11.StylePriority.UseFont = False
        Me.BarCodeControl11.StylePriority.UsePadding = False
        Me.BarCodeControl11.StylePriority.UseTextAlignment = False
        Me.BarCodeControl11.Symbology = UpcaGenerator4
        Me.BarCodeControl11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl9
        '
        Me.BarCodeControl9.BackColor = System.Drawing.Color.White
        Me.BarCodeControl9.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl9.LocationFloat = New DevExpress.Utils.PointFloat(63.54168!, 252.25!)
        Me.BarCodeControl9.Module = 1.0!
        Me.BarCodeControl9.Name = "BarCodeControl9"
        Me.BarCodeControl9.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl9.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl9.StylePriority.UseBackColor = False
        Me.BarCodeControl9.StylePriority.UseBorders = False
        Me.BarCodeControl9.StylePriority.UseFont = False
        Me.BarCodeControl9.StylePriority.UsePadding = False
        Me.BarCodeControl9.StylePriority.UseTextAlignment = False
        Me.BarCodeControl9.Symbology = UpcaGenerator5
        Me.BarCodeControl9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl12
        '
        Me.BarCodeControl12.BackColor = System.Drawing.Color.White
        Me.BarCodeControl12.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl12.LocationFloat = New DevExpress.Utils.PointFloat(646.2084!, 252.25!)
        Me.BarCodeControl12.Module = 1.0!
        Me.BarCodeControl12.Name = "BarCodeControl12"
        Me.BarCodeControl12.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl12.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl12.StylePriority.UseBackColor = False
        Me.BarCodeControl12.StylePriority.UseBorders = False
        Me.BarCodeControl12.StylePriority.UseFont = False
        Me.BarCodeControl12.StylePriority.UsePadding = False
        Me.BarCodeControl12.StylePriority.UseTextAlignment = False
        Me.BarCodeControl12.Symbology = UpcaGenerator6
        Me.BarCodeControl12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice12
        '
        Me.lblPrice12.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice12.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice12.LocationFloat = New DevExpress.Utils.PointFloat(648.29!, 237.25!)
        Me.lblPrice12.Name = "lblPrice12"
        Me.lblPrice12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice12.SizeF = New System.Drawing.SizeF(106.7939!, 15.00003!)
        Me.lblPrice12.StylePriority.UseBorders = False
        Me.lblPrice12.StylePriority.UseFont = False
        Me.lblPrice12.StylePriority.UseTextAlignment = False
        Me.lblPrice12.Text = "Rs. 15,000"
        Me.lblPrice12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription12
        '
        Me.lblDescription12.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription12.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription12.LocationFloat = New DevExpress.Utils.PointFloat(647.75!, 227.25!)
        Me.lblDescription12.Name = "lblDescription12"
        Me.lblDescription12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription12.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblDescription12.StylePriority.UseBorders = False
        Me.lblDescription12.StylePriority.UseFont = False
        Me.lblDescription12.StylePriority.UseTextAlignment = False
        Me.lblDescription12.Text = "Item Description"
        Me.lblDescription12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription12.WordWrap = False
        '
        'lblDescription5
        '
        Me.lblDescription5.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription5.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription5.LocationFloat = New DevExpress.Utils.PointFloat(63.37503!, 121.3333!)
        Me.lblDescription5.Name = "lblDescription5"
        Me.lblDescription5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription5.SizeF = New System.Drawing.SizeF(107.3338!, 10.00001!)
        Me.lblDescription5.StylePriority.UseBorders = False
        Me.lblDescription5.StylePriority.UseFont = False
        Me.lblDescription5.StylePriority.UseTextAlignment = False
        Me.lblDescription5.Text = "Item Description"
        Me.lblDescription5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription5.WordWrap = False
        '
        'lblPrice5
        '
        Me.lblPrice5.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice5.LocationFloat = New DevExpress.Utils.PointFloat(63.37503!, 131.3333!)
        Me.lblPrice5.Name = "lblPrice5"
        Me.lblPrice5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice5.SizeF = New System.Drawing.SizeF(107.3338!, 15.00003!)
        Me.lblPrice5.StylePriority.UseBorders = False
        Me.lblPrice5.StylePriority.UseFont = False
        Me.lblPrice5.StylePriority.UseTextAlignment = False
        Me.lblPrice5.Text = "Rs. 15,000"
        Me.lblPrice5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription6
        '
        Me.lblDescription6.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription6.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription6.LocationFloat = New DevExpress.Utils.PointFloat(264.0833!, 121.3333!)
        Me.lblDescription6.Name = "lblDescription6"
        Me.lblDescription6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription6.SizeF = New System.Drawing.SizeF(107.3339!, 10.00001!)
        Me.lblDescription6.StylePriority.UseBorders = False
        Me.lblDescription6.StylePriority.UseFont = False
        Me.lblDescription6.StylePriority.UseTextAlignment = False
        Me.lblDescription6.Text = "Item Description"
        Me.lblDescription6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription6.WordWrap = False
        '
        'lblDescription7
        '
        Me.lblDescription7.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription7.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription7.LocationFloat = New DevExpress.Utils.PointFloat(454.5417!, 121.3333!)
        Me.lblDescription7.Name = "lblDescription7"
        Me.lblDescription7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription7.SizeF = New System.Drawing.SizeF(107.3339!, 10.00001!)
        Me.lblDescription7.StylePriority.UseBorders = False
        Me.lblDescription7.StylePriority.UseFont = False
        Me.lblDescription7.StylePriority.UseTextAlignment = False
        Me.lblDescription7.Text = "Item Description"
        Me.lblDescription7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription7.WordWrap = False
        '
        'lblPrice6
        '
        Me.lblPrice6.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice6.LocationFloat = New DevExpress.Utils.PointFloat(264.0833!, 131.3333!)
        Me.lblPrice6.Name = "lblPrice6"
        Me.lblPrice6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice6.SizeF = New System.Drawing.SizeF(107.3339!, 15.00003!)
        Me.lblPrice6.StylePriority.UseBorders = False
        Me.lblPrice6.StylePriority.UseFont = False
        Me.lblPrice6.StylePriority.UseTextAlignment = False
        Me.lblPrice6.Text = "Rs. 15,000"
        Me.lblPrice6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice7
        '
        Me.lblPrice7.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice7.LocationFloat = New DevExpress.Utils.PointFloat(455.0817!, 131.3333!)
        Me.lblPrice7.Name = "lblPrice7"
        Me.lblPrice7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice7.SizeF = New System.Drawing.SizeF(106.7939!, 15.00003!)
        Me.lblPrice7.StylePriority.UseBorders = False
        Me.lblPrice7.StylePriority.UseFont = False
        Me.lblPrice7.StylePriority.UseTextAlignment = False
        Me.lblPrice7.Text = "Rs. 15,000"
        Me.lblPrice7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl6
        '
        Me.BarCodeControl6.BackColor = System.Drawing.Color.White
        Me.BarCodeControl6.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl6.LocationFloat = New DevExpress.Utils.PointFloat(261.2917!, 146.3333!)
        Me.BarCodeControl6.Module = 1.0!
        Me.BarCodeControl6.Name = "BarCodeControl6"
        Me.BarCodeControl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl6.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl6.StylePriority.UseBackColor = False
        Me.BarCodeControl6.StylePriority.UseBorders = False
        Me.BarCodeControl6.StylePriority.UseFont = False
        Me.BarCodeControl6.StylePriority.UsePadding = False
        Me.BarCodeControl6.StylePriority.UseTextAlignment = False
        Me.BarCodeControl6.Symbology = UpcaGenerator7
        Me.BarCodeControl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl7
        '
        Me.BarCodeControl7.BackColor = System.Drawing.Color.White
        Me.BarCodeControl7.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl7.LocationFloat = New DevExpress.Utils.PointFloat(453.0001!, 146.3333!)
        Me.BarCodeControl7.Module = 1.0!
        Me.BarCodeControl7.Name = "BarCodeControl7"
        Me.BarCodeControl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl7.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl7.StylePriority.UseBackColor = False
        Me.BarCodeControl7.StylePriority.UseBorders = False
        Me.BarCodeControl7.StylePriority.UseFont = False
        Me.BarCodeControl7.StylePriority.UsePadding = False
        Me.BarCodeControl7.StylePriority.UseTextAlignment = False
        Me.BarCodeControl7.Symbology = UpcaGenerator8
        Me.BarCodeControl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl5
        '
        Me.BarCodeControl5.BackColor = System.Drawing.Color.White
        Me.BarCodeControl5.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl5.LocationFloat = New DevExpress.Utils.PointFloat(63.54167!, 146.3333!)
        Me.BarCodeControl5.Module = 1.0!
        Me.BarCodeControl5.Name = "BarCodeControl5"
        Me.BarCodeControl5.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl5.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl5.StylePriority.UseBackColor = False
        Me.BarCodeControl5.StylePriority.UseBorders = False
        Me.BarCodeControl5.StylePriority.UseFont = False
        Me.BarCodeControl5.StylePriority.UsePadding = False
        Me.BarCodeControl5.StylePriority.UseTextAlignment = False
        Me.BarCodeControl5.Symbology = UpcaGenerator9
        Me.BarCodeControl5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl8
        '
        Me.BarCodeControl8.BackColor = System.Drawing.Color.White
        Me.BarCodeControl8.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl8.LocationFloat = New DevExpress.Utils.PointFloat(646.2084!, 146.3333!)
        Me.BarCodeControl8.Module = 1.0!
        Me.BarCodeControl8.Name = "BarCodeControl8"
        Me.BarCodeControl8.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl8.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl8.StylePriority.UseBackColor = False
        Me.BarCodeControl8.StylePriority.UseBorders = False
        Me.BarCodeControl8.StylePriority.UseFont = False
        Me.BarCodeControl8.StylePriority.UsePadding = False
        Me.BarCodeControl8.StylePriority.UseTextAlignment = False
        Me.BarCodeControl8.Symbology = UpcaGenerator10
        Me.BarCodeControl8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice8
        '
        Me.lblPrice8.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice8.LocationFloat = New DevExpress.Utils.PointFloat(648.29!, 131.3333!)
        Me.lblPrice8.Name = "lblPrice8"
        Me.lblPrice8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice8.SizeF = New System.Drawing.SizeF(106.7939!, 15.00003!)
        Me.lblPrice8.StylePriority.UseBorders = False
        Me.lblPrice8.StylePriority.UseFont = False
        Me.lblPrice8.StylePriority.UseTextAlignment = False
        Me.lblPrice8.Text = "Rs. 15,000"
        Me.lblPrice8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription8
        '
        Me.lblDescription8.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription8.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription8.LocationFloat = New DevExpress.Utils.PointFloat(647.75!, 121.3333!)
        Me.lblDescription8.Name = "lblDescription8"
        Me.lblDescription8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription8.SizeF = New System.Drawing.SizeF(107.3339!, 10.00001!)
        Me.lblDescription8.StylePriority.UseBorders = False
        Me.lblDescription8.StylePriority.UseFont = False
        Me.lblDescription8.StylePriority.UseTextAlignment = False
        Me.lblDescription8.Text = "Item Description"
        Me.lblDescription8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription8.WordWrap = False
        '
        'lblDescription4
        '
        Me.lblDescription4.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription4.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription4.LocationFloat = New DevExpress.Utils.PointFloat(647.7499!, 13.0!)
        Me.lblDescription4.Name = "lblDescription4"
        Me.lblDescription4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription4.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblDescription4.StylePriority.UseBorders = False
        Me.lblDescription4.StylePriority.UseFont = False
        Me.lblDescription4.StylePriority.UseTextAlignment = False
        Me.lblDescription4.Text = "Item Description"
        Me.lblDescription4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription4.WordWrap = False
        '
        'lblPrice4
        '
        Me.lblPrice4.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice4.LocationFloat = New DevExpress.Utils.PointFloat(648.29!, 22.99999!)
        Me.lblPrice4.Name = "lblPrice4"
        Me.lblPrice4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice4.SizeF = New System.Drawing.SizeF(106.7939!, 15.00002!)
        Me.lblPrice4.StylePriority.UseBorders = False
        Me.lblPrice4.StylePriority.UseFont = False
        Me.lblPrice4.StylePriority.UseTextAlignment = False
        Me.lblPrice4.Text = "Rs. 15,000"
        Me.lblPrice4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl4
        '
        Me.BarCodeControl4.BackColor = System.Drawing.Color.White
        Me.BarCodeControl4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl4.LocationFloat = New DevExpress.Utils.PointFloat(646.2084!, 38.00004!)
        Me.BarCodeControl4.Module = 1.0!
        Me.BarCodeControl4.Name = "BarCodeControl4"
        Me.BarCodeControl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl4.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl4.StylePriority.UseBackColor = False
        Me.BarCodeControl4.StylePriority.UseBorders = False
        Me.BarCodeControl4.StylePriority.UseFont = False
        Me.BarCodeControl4.StylePriority.UsePadding = False
        Me.BarCodeControl4.StylePriority.UseTextAlignment = False
        Me.BarCodeControl4.Symbology = UpcaGenerator11
        Me.BarCodeControl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl1
        '
        Me.BarCodeControl1.BackColor = System.Drawing.Color.White
        Me.BarCodeControl1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl1.LocationFloat = New DevExpress.Utils.PointFloat(63.54166!, 38.00004!)
        Me.BarCodeControl1.Module = 1.0!
        Me.BarCodeControl1.Name = "BarCodeControl1"
        Me.BarCodeControl1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl1.SizeF = New System.Drawing.SizeF(131.0!, 32.0!)
        Me.BarCodeControl1.StylePriority.UseBackColor = False
        Me.BarCodeControl1.StylePriority.UseBorders = False
        Me.BarCodeControl1.StylePriority.UseFont = False
        Me.BarCodeControl1.StylePriority.UsePadding = False
        Me.BarCodeControl1.StylePriority.UseTextAlignment = False
    End Sub
End Class
