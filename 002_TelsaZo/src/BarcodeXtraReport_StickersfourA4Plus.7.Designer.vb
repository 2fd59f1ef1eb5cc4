Partial Class BarcodeXtraReport_StickersfourA4Plus
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
