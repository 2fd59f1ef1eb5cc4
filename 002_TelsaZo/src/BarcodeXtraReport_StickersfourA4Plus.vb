Partial Public Class BarcodeXtraReport_StickersfourA4Plus
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs before the report renders and fills slots by name in the band called "ReportHeader". It
    ''' then hides unused slots at the start and end of the sheet. It needs at least one sticker,
    ''' because the hide loops read the first and last entries of StickerObjects. Those loops treat
    ''' the first and last Ids as the lowest and highest, so the stickers are expected to be in
    ''' ascending Id order.
    ''' </summary>
    Private Sub XtraReport1_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' A sticker's Id picks its slot. If two stickers share an Id, the later one overwrites the
        ' earlier one's text.
        For Each stic As StickerBarcode In StickerObjects
            '' dynamic controls
            Me.Bands("ReportHeader").Controls("lblDescription" & stic.Id).Text = stic.Label
            Me.Bands("ReportHeader").Controls("lblPrice" & stic.Id).Text = stic.Price
            ' This assignment sets the price label's final text. For example, a Price of 250 shows
            ' as "Price Rs: 250".
            Me.Bands("ReportHeader").Controls("lblPrice" & stic.Id).Text = "Price Rs: " & stic.Price
            ' The shop name is a fixed string and does not depend on the sticker data, so every
            ' pass writes the same value.
            Me.Bands("ReportHeader").Controls("lblShop").Text = "Sample Shop"
            ' The barcode control's Text is the value it encodes, so the sticker's Barcode must
            ' suit the control's configured symbology.
            Me.Bands("ReportHeader").Controls("BarCodeControl" & stic.Id).Text = stic.Barcode
        Next
        'Hide unwanted fields.
        For i As Integer = 1 To StickerObjects(0).Id - 1
            ' Hides every slot below the first sticker's Id. For example, a first Id of 3 hides
            ' slots 1 and 2. A first Id of 1 makes the range 1 To 0, which runs no passes and
            ' hides nothing.
            Me.Bands("ReportHeader").Controls("lblDescription" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblPrice" & i).Visible = False
            Me.Bands("ReportHeader").Controls("BarCodeControl" & i).Visible = False
        Next
        ' Hides every slot above the last sticker's Id, up to 40. For example, a last Id of 30
        ' hides slots 31 to 40, and a last Id of 40 hides none. Slots between the first and last
        ' Ids that have no sticker are never hidden, so they keep their designer text.
        For i As Integer = StickerObjects(StickerObjects.Count - 1).Id + 1 To 40
            ' The same three controls are hidden here as in the leading loop, so a slot is always
            ' shown or hidden as a whole.
            Me.Bands("ReportHeader").Controls("lblDescription" & i).Visible = False
            Me.Bands("ReportHeader").Controls("lblPrice" & i).Visible = False
            Me.Bands("ReportHeader").Controls("BarCodeControl" & i).Visible = False
        Next
    End Sub
End Class
