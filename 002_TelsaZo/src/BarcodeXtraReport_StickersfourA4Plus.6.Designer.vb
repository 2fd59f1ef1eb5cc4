Partial Class BarcodeXtraReport_StickersfourA4Plus
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim UpcAGenerator1 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator2 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        Dim UpcAGenerator3 As DevExpress.XtraPrinting.BarCode.UPCAGenerator = New DevExpress.XtraPrinting.BarCode.UPCAGenerator()
        '
        'BarCodeControl1
        '
        Me.BarCodeControl1.Symbology = UpcAGenerator1
        Me.BarCodeControl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl3
        '
        Me.BarCodeControl3.BackColor = System.Drawing.Color.White
        Me.BarCodeControl3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl3.LocationFloat = New DevExpress.Utils.PointFloat(453.0001!, 38.00004!)
        Me.BarCodeControl3.Module = 1.0!
        Me.BarCodeControl3.Name = "BarCodeControl3"
        Me.BarCodeControl3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl3.SizeF = New System.Drawing.SizeF(128.0!, 32.0!)
        Me.BarCodeControl3.StylePriority.UseBackColor = False
        Me.BarCodeControl3.StylePriority.UseBorders = False
        Me.BarCodeControl3.StylePriority.UseFont = False
        Me.BarCodeControl3.StylePriority.UsePadding = False
        Me.BarCodeControl3.StylePriority.UseTextAlignment = False
        Me.BarCodeControl3.Symbology = UpcAGenerator2
        Me.BarCodeControl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BarCodeControl2
        '
        Me.BarCodeControl2.BackColor = System.Drawing.Color.White
        Me.BarCodeControl2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.BarCodeControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!)
        Me.BarCodeControl2.LocationFloat = New DevExpress.Utils.PointFloat(261.2917!, 38.00004!)
        Me.BarCodeControl2.Module = 1.0!
        Me.BarCodeControl2.Name = "BarCodeControl2"
        Me.BarCodeControl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BarCodeControl2.SizeF = New System.Drawing.SizeF(125.0!, 32.0!)
        Me.BarCodeControl2.StylePriority.UseBackColor = False
        Me.BarCodeControl2.StylePriority.UseBorders = False
        Me.BarCodeControl2.StylePriority.UseFont = False
        Me.BarCodeControl2.StylePriority.UsePadding = False
        Me.BarCodeControl2.StylePriority.UseTextAlignment = False
        Me.BarCodeControl2.Symbology = UpcAGenerator3
        Me.BarCodeControl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice3
        '
        Me.lblPrice3.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice3.LocationFloat = New DevExpress.Utils.PointFloat(455.0817!, 23.00002!)
        Me.lblPrice3.Name = "lblPrice3"
        Me.lblPrice3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice3.SizeF = New System.Drawing.SizeF(106.7939!, 15.00002!)
        Me.lblPrice3.StylePriority.UseBorders = False
        Me.lblPrice3.StylePriority.UseFont = False
        Me.lblPrice3.StylePriority.UseTextAlignment = False
        Me.lblPrice3.Text = "Rs. 15,000"
        Me.lblPrice3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblPrice2
        '
        Me.lblPrice2.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblPrice2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice2.LocationFloat = New DevExpress.Utils.PointFloat(264.0833!, 23.00002!)
        Me.lblPrice2.Name = "lblPrice2"
        Me.lblPrice2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice2.SizeF = New System.Drawing.SizeF(107.3339!, 15.00002!)
        Me.lblPrice2.StylePriority.UseBorders = False
        Me.lblPrice2.StylePriority.UseFont = False
        Me.lblPrice2.StylePriority.UseTextAlignment = False
        Me.lblPrice2.Text = "Rs. 15,000"
        Me.lblPrice2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription3
        '
        Me.lblDescription3.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription3.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription3.LocationFloat = New DevExpress.Utils.PointFloat(454.5417!, 13.0!)
        Me.lblDescription3.Name = "lblDescription3"
        Me.lblDescription3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription3.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblDescription3.StylePriority.UseBorders = False
        Me.lblDescription3.StylePriority.UseFont = False
        Me.lblDescription3.StylePriority.UseTextAlignment = False
        Me.lblDescription3.Text = "Item Description"
        Me.lblDescription3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription3.WordWrap = False
        '
        'lblDescription2
        '
        Me.lblDescription2.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription2.Font = New System.Drawing.Font("Calibri", 6.25!)
        Me.lblDescription2.LocationFloat = New DevExpress.Utils.PointFloat(264.0833!, 13.0!)
        Me.lblDescription2.Name = "lblDescription2"
        Me.lblDescription2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription2.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblDescription2.StylePriority.UseBorders = False
        Me.lblDescription2.StylePriority.UseFont = False
        Me.lblDescription2.StylePriority.UseTextAlignment = False
        Me.lblDescription2.Text = "Item Description"
        Me.lblDescription2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription2.WordWrap = False
        '
        'lblPrice1
        '
        Me.lblPrice1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblPrice1.BorderWidth = 0
        Me.lblPrice1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice1.LocationFloat = New DevExpress.Utils.PointFloat(65.58164!, 22.99999!)
        Me.lblPrice1.Name = "lblPrice1"
        Me.lblPrice1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPrice1.SizeF = New System.Drawing.SizeF(107.3339!, 15.00002!)
        Me.lblPrice1.StylePriority.UseBorders = False
        Me.lblPrice1.StylePriority.UseBorderWidth = False
        Me.lblPrice1.StylePriority.UseFont = False
        Me.lblPrice1.StylePriority.UseTextAlignment = False
        Me.lblPrice1.Text = "Rs. 15,000"
        Me.lblPrice1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblDescription1
        '
        Me.lblDescription1.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
        Me.lblDescription1.Font = New System.Drawing.Font("Calibri", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription1.LocationFloat = New DevExpress.Utils.PointFloat(64.45619!, 13.0!)
        Me.lblDescription1.Name = "lblDescription1"
        Me.lblDescription1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDescription1.SizeF = New System.Drawing.SizeF(107.3339!, 10.0!)
        Me.lblDescription1.StylePriority.UseBorders = False
        Me.lblDescription1.StylePriority.UseFont = False
        Me.lblDescription1.StylePriority.UseTextAlignment = False
        Me.lblDescription1.Text = "Item Description"
        Me.lblDescription1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblDescription1.WordWrap = False
        '
        'BarcodeXtraReport_StickersfourA4Plus
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader})
        Me.DesignerOptions.ShowExportWarnings = False
        Me.DesignerOptions.ShowPrintingWarnings = False
        Me.Margins = New System.Drawing.Printing.Margins(0, 5, 10, 0)
        Me.PageHeight = 1299
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4Plus
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.SnapToGrid = False
        Me.Version = "12.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
