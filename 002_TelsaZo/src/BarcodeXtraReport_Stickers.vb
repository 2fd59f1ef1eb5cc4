Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils

''' <summary>
''' Three labels across a 4 inch roll, each with the product's name, colour and size, bar code and
''' price. The callers set the properties before the document is made; BeforePrint fills slot 1
''' (left), 2 (middle) and 3 (right), and hides a slot whose flag is False. The flags start True, as
''' the screen's three check boxes do, so a caller that leaves them prints all three.
''' </summary>
Public Class BarcodeXtraReport_Stickers
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Property Label As String
    Public Property ColorSize As String
    Public Property Price As String
    Public Property BarcodeData As String
    Public Property bLeftSticker As Boolean = True
    Public Property bMiddleStciker As Boolean = True
    Public Property bRightSticker As Boolean = True

    Friend WithEvents Detail As DetailBand

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Slot i (1 to 3) holds lblDescription i, lblColorSize i, BarCodeControl i and lblPrice i, 130
    ''' units (1/100 inch) apart.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.Detail = New DetailBand With {.Name = "Detail", .HeightF = 90}
        For i As Integer = 1 To 3
            Dim x As Single = (i - 1) * 130
            Me.Detail.Controls.Add(New XRLabel With {.Name = "lblDescription" & i, .LocationFloat = New PointFloat(x, 0), .SizeF = New SizeF(126, 16), .Font = New Font("Arial", 7, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter, .WordWrap = False})
            Me.Detail.Controls.Add(New XRLabel With {.Name = "lblColorSize" & i, .LocationFloat = New PointFloat(x, 16), .SizeF = New SizeF(126, 10), .Font = New Font("Arial", 6), .TextAlignment = TextAlignment.MiddleCenter, .WordWrap = False})
            Me.Detail.Controls.Add(New XRBarCode With {.Name = "BarCodeControl" & i, .LocationFloat = New PointFloat(x, 26), .SizeF = New SizeF(126, 48), .Font = New Font("Arial", 6), .Symbology = New BarCode.UPCAGenerator, .AutoModule = True, .ShowText = True})
            Me.Detail.Controls.Add(New XRLabel With {.Name = "lblPrice" & i, .LocationFloat = New PointFloat(x, 74), .SizeF = New SizeF(126, 16), .Font = New Font("Arial", 8, FontStyle.Bold), .TextAlignment = TextAlignment.MiddleCenter})
        Next
        Me.Bands.AddRange(New Band() {Me.Detail})
        Me.PageWidth = 400
        Me.PageHeight = 100
        Me.Margins = New System.Drawing.Printing.Margins(5, 5, 5, 5)
    End Sub

    Private Sub BarcodeXtraReport_Stickers_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        Dim Shown() As Boolean = {bLeftSticker, bMiddleStciker, bRightSticker}
        For i As Integer = 1 To 3
            Me.Detail.Controls("lblDescription" & i).Text = Label
            Me.Detail.Controls("lblColorSize" & i).Text = ColorSize
            Me.Detail.Controls("BarCodeControl" & i).Text = BarcodeData
            Me.Detail.Controls("lblPrice" & i).Text = Trim(mdlGeneral.CurrencyCode & " " & Price)
            For Each Part As String In {"lblDescription", "lblColorSize", "BarCodeControl", "lblPrice"}
                Me.Detail.Controls(Part & i).Visible = Shown(i - 1)
            Next
        Next
    End Sub
End Class
