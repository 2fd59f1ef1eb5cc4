' InitializeComponent, run from the constructor, lays out one detail band that exactly fills the
' page inside its margins: 200 wide less 5 and 5 leaves the controls' 190, and 100 high less 10
' leaves the band's 90. BeforePrint then copies the properties into those controls.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils

''' <summary>
''' Thermal label, one to a page: the product's name, colour and size, bar code and price. The callers
''' set the four properties before the document is made, and BeforePrint puts them on the label.
''' </summary>
Public Class BarcodeXtraReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Each property is printed as given; Price gets no number formatting here.
    ''' </summary>
    Public Property Label As String
    Public Property ColorSize As String
    Public Property Price As String
    Public Property BarcodeData As String

    ''' <summary>
    ''' Stacked at y 0, 16, 28 and 73, so each control starts where the last ends (0+16, 16+12,
    ''' 28+45).
    ''' </summary>
    Friend WithEvents Detail As DetailBand
    Friend WithEvents lblDescription As XRLabel
    Friend WithEvents lblColorSize As XRLabel
    Friend WithEvents BarCodeControl As XRBarCode
    Friend WithEvents lblPrice As XRLabel

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A 2 x 1 inch label (units of 1/100 inch).
    ''' </summary>
    Private Sub InitializeComponent()
        Me.Detail = New DetailBand With {.Name = "Detail", .HeightF = 90}
        Me.lblDescription = New XRLabel With {.Name = "lblDescription", .LocationFloat = New PointFloat(0, 0), .SizeF = New SizeF(190, 16), .Font = New Font("Arial", 8, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter, .WordWrap = False}
        Me.lblColorSize = New XRLabel With {.Name = "lblColorSize", .LocationFloat = New PointFloat(0, 16), .SizeF = New SizeF(190, 12), .Font = New Font("Arial", 7), .TextAlignment = TextAlignment.MiddleCenter, .WordWrap = False}
        Me.BarCodeControl = New XRBarCode With {.Name = "BarCodeControl", .LocationFloat = New PointFloat(20, 28), .SizeF = New SizeF(150, 45), .Font = New Font("Arial", 6), .Symbology = New BarCode.UPCAGenerator, .AutoModule = True, .ShowText = True}
        Me.lblPrice = New XRLabel With {.Name = "lblPrice", .LocationFloat = New PointFloat(0, 73), .SizeF = New SizeF(190, 16), .Font = New Font("Arial", 9, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter}
        Me.Detail.Controls.AddRange(New XRControl() {Me.lblDescription, Me.lblColorSize, Me.BarCodeControl, Me.lblPrice})
        Me.Bands.AddRange(New Band() {Me.Detail})
        Me.PageWidth = 200
        Me.PageHeight = 100
        Me.Margins = New System.Drawing.Printing.Margins(5, 5, 5, 5)
    End Sub

    Private Sub BarcodeXtraReport_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        lblDescription.Text = Label
        lblColorSize.Text = ColorSize
        ' Trim drops the leading space when CurrencyCode is empty, so a Price of "4.99" prints
        ' "4.99", or "ABC 4.99" with a code of "ABC".
        lblPrice.Text = Trim(mdlGeneral.CurrencyCode & " " & Price)
        BarCodeControl.Text = BarcodeData
    End Sub
End Class
