Partial Public Class BarcodeXtraReport_StickersfournewFenlavik
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs before printing. It fills slots from StickerObjects, then hides the unused ones, so
    ''' StickerObjects needs at least one item, sorted by ascending Id within 1 to 40.
    ''' </summary>
    Private Sub XtraReport1_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        For Each Sticker As StickerBarcode In StickerObjects
            ' Each control name is a prefix plus the Id, so Id 7 writes into lblDescription7, and
            ' every slot needs all four controls named this way.
            Me.Bands("ReportHeader").Controls("lblDescription" & Sticker.Id).Text = Sticker.Label
            ' Concatenation turns a price of 250 into "Rs.250".
            Me.Bands("ReportHeader").Controls("lblPrice" & Sticker.Id).Text = "Rs." & Sticker.Price
            Me.Bands("ReportHeader").Controls("BarCodeControl" & Sticker.Id).Text = Sticker.Barcode
            Me.Bands("ReportHeader").Controls("lblName" & Sticker.Id).Text = Sticker.ShopName
        Next


        ' Hides the slots before the first sticker: a first Id of 5 hides slots 1 to 4, and a
        ' first Id of 1 makes no pass.
        For i As Integer = 1 To StickerObjects(0).Id - 1

            Me.Bands("ReportHeader").Controls("lblDescription" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblPrice" & i).Visible = False
            Me.Bands("ReportHeader").Controls("BarCodeControl" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblName" & i).Visible = False
        Next


        ' Hides the slots after the last sticker: a last Id of 12 hides slots 13 to 40, and a last
        ' Id of 40 makes no pass.
        For i As Integer = StickerObjects(StickerObjects.Count - 1).Id + 1 To 40

            Me.Bands("ReportHeader").Controls("lblDescription" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblPrice" & i).Visible = False
            Me.Bands("ReportHeader").Controls("BarCodeControl" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblName" & i).Visible = False
        Next

    End Sub
End Class
