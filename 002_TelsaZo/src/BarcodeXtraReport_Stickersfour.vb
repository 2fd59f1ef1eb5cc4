Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Partial Public Class BarcodeXtraReport_Stickersfour
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs once before the report prints. StickerObjects must hold at least one item, ordered by
    ''' ascending Id, with every Id between 1 and 40.
    ''' </summary>
    Private Sub XtraReport1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        Dim DTL As StickerBarcode
        For Each DTL In StickerObjects
            ' Appending the Id to the name picks the slot: an item with Id 7 fills
            ' lblDescription7, lblPrice7 and BarCodeControl7.
            Me.Bands("ReportHeader").Controls("lblDescription" & DTL.Id).Text = DTL.Label
            Me.Bands("ReportHeader").Controls("lblPrice" & DTL.Id).Text = DTL.Price
            ' This later assignment sets the text that prints. A price of 250 shows as Rs.250.
            Me.Bands("ReportHeader").Controls("lblPrice" & DTL.Id).Text = "Rs." & DTL.Price
            ' The barcode control encodes whatever text it is given here.
            Me.Bands("ReportHeader").Controls("BarCodeControl" & DTL.Id).Text = DTL.Barcode
        Next

        ' With items whose Ids run 5 to 8, this loop hides slots 1 to 4. When the first Id is 1,
        ' the range 1 To 0 is empty and nothing is hidden. Reading StickerObjects(0) needs a
        ' non-empty list.
        For i = 1 To StickerObjects(0).Id - 1
            Me.Bands("ReportHeader").Controls("lblDescription" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblPrice" & i).Visible = False
            Me.Bands("ReportHeader").Controls("BarCodeControl" & i).Visible = False
        Next
        ' With a last Id of 8, this loop hides slots 9 to 40. A last Id of 40 gives the range 41
        ' To 40, which hides nothing. Slots between the first and last Id that no item fills are
        ' not hidden by either loop.
        For i = StickerObjects(StickerObjects.Count - 1).Id + 1 To 40
            Me.Bands("ReportHeader").Controls("lblDescription" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblPrice" & i).Visible = False
            Me.Bands("ReportHeader").Controls("BarCodeControl" & i).Visible = False
        Next

    End Sub
End Class
