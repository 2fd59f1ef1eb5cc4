Imports DevExpress.XtraReports.UI
Partial Public Class BarcodeXtraReport_Stickersfour1
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
