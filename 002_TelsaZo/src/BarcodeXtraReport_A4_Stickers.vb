' Each control is bound by name to a BarCodeInfo column, so rows print only when the DataSource
' holds a table of that name.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils

''' <summary>
''' A4 sheet of stickers from a DSBarCode given as DataSource: one sticker a BarCodeInfo row, its name
''' and price beside its bar code, fifteen to a page.
''' </summary>
Public Class BarcodeXtraReport_A4_Stickers
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' The band is 72 high, in units of 1/100 inch. An A4 page is 1169 high, and 1169 less the 60
    ''' of margins leaves 1109, room for fifteen rows.
    ''' </summary>
    Friend WithEvents Detail As DetailBand
    Friend WithEvents lblDescription As XRLabel
    Friend WithEvents lblPrice As XRLabel
    Friend WithEvents BarCodeControl As XRBarCode

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Detail = New DetailBand With {.Name = "Detail", .HeightF = 72}
        Me.lblDescription = New XRLabel With {.Name = "lblDescription", .LocationFloat = New PointFloat(0, 10), .SizeF = New SizeF(300, 24), .Font = New Font("Arial", 11, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleLeft, .WordWrap = False}
        Me.lblDescription.DataBindings.Add("Text", Nothing, "BarCodeInfo.Name")
        Me.lblPrice = New XRLabel With {.Name = "lblPrice", .LocationFloat = New PointFloat(0, 36), .SizeF = New SizeF(300, 24), .Font = New Font("Arial", 11), .TextAlignment = TextAlignment.MiddleLeft}
        Me.lblPrice.DataBindings.Add("Text", Nothing, "BarCodeInfo.Price", Trim(mdlGeneral.CurrencyCode & " {0:n2}"))
        Me.BarCodeControl = New XRBarCode With {.Name = "BarCodeControl", .LocationFloat = New PointFloat(320, 4), .SizeF = New SizeF(250, 64), .Font = New Font("Arial", 7), .Symbology = New BarCode.UPCAGenerator, .AutoModule = True, .ShowText = True}
        Me.BarCodeControl.DataBindings.Add("Text", Nothing, "BarCodeInfo.Barcode")
        Me.Detail.Controls.AddRange(New XRControl() {Me.lblDescription, Me.lblPrice, Me.BarCodeControl})
        Me.Bands.AddRange(New Band() {Me.Detail})
        Me.DataMember = "BarCodeInfo"
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Margins = New System.Drawing.Printing.Margins(30, 30, 30, 30)
    End Sub
End Class
