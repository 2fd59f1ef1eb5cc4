Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils

''' <summary>
''' Name-and-price label, one to a page: the product's name and price in large type over its colour
''' and size and a smaller bar code. The callers set the four properties before the document is made,
''' and BeforePrint puts them on the label.
''' </summary>
Public Class BarcodeXtraReport_Price
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Property Label As String
    Public Property ColorSize As String
    Public Property Price As String
    Public Property BarcodeData As String

    Friend WithEvents Detail As DetailBand
    Friend WithEvents lblDescription As XRLabel
    Friend WithEvents lblPrice As XRLabel
    Friend WithEvents lblColorSize As XRLabel
    Friend WithEvents BarCodeControl As XRBarCode

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A 2 x 1 inch label (units of 1/100 inch).
    ''' </summary>
    Private Sub InitializeComponent()
        Me.Detail = New DetailBand With {.Name = "Detail", .HeightF = 90}
        Me.lblDescription = New XRLabel With {.Name = "lblDescription", .LocationFloat = New PointFloat(0, 0), .SizeF = New SizeF(190, 20), .Font = New Font("Arial", 10, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter, .WordWrap = False}
        Me.lblPrice = New XRLabel With {.Name = "lblPrice", .LocationFloat = New PointFloat(0, 20), .SizeF = New SizeF(190, 22), .Font = New Font("Arial", 13, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter}
        Me.lblColorSize = New XRLabel With {.Name = "lblColorSize", .LocationFloat = New PointFloat(0, 42), .SizeF = New SizeF(190, 12), .Font = New Font("Arial", 7), .TextAlignment = TextAlignment.MiddleCenter, .WordWrap = False}
        Me.BarCodeControl = New XRBarCode With {.Name = "BarCodeControl", .LocationFloat = New PointFloat(25, 54), .SizeF = New SizeF(140, 35), .Font = New Font("Arial", 6), .Symbology = New BarCode.UPCAGenerator, .AutoModule = True, .ShowText = True}
        Me.Detail.Controls.AddRange(New XRControl() {Me.lblDescription, Me.lblPrice, Me.lblColorSize, Me.BarCodeControl})
        Me.Bands.AddRange(New Band() {Me.Detail})
        Me.PageWidth = 200
        Me.PageHeight = 100
        Me.Margins = New System.Drawing.Printing.Margins(5, 5, 5, 5)
    End Sub

    Private Sub BarcodeXtraReport_Price_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        lblDescription.Text = Label
        lblPrice.Text = Trim(mdlGeneral.CurrencyCode & " " & Price)
        lblColorSize.Text = ColorSize
        BarCodeControl.Text = BarcodeData
    End Sub
End Class
