Partial Class BarcodeXtraReport_StickersfournewFenlavik
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
