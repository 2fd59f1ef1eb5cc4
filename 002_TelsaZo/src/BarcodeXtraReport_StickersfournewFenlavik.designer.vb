<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarcodeXtraReport_StickersfournewFenlavik
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de informes
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents lblPrice3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl1 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl3 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl2 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblDescription4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl4 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents XrLabel49 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel50 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel51 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel52 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel53 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel54 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrBarCode25 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents XrBarCode26 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents XrBarCode27 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents XrBarCode28 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel56 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription38 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription39 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice38 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice39 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl38 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl39 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl37 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl40 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice40 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription40 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl26 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl27 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl25 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl28 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl34 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl35 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl33 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl36 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl30 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl31 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl29 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl32 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl22 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl23 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl21 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl24 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl14 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl15 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl13 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl16 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl18 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl19 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl17 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl20 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl10 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl11 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl9 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl12 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPrice7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents BarCodeControl6 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl7 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl5 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents BarCodeControl8 As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents lblPrice8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDescription8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName40 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName39 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName38 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblName37 As DevExpress.XtraReports.UI.XRLabel
End Class
