Partial Class BarcodeXtraReport_Stickersfour
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
