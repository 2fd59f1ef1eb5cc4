Partial Public Class BarcodeXtraReport_Stickersfour1
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs once before the report renders. It fills the slot of every sticker in StickerObjects,
    ''' then hides the unused slots before the first sticker and after the last. StickerObjects must
    ''' hold at least one item and be ordered by ascending Id.
    ''' </summary>
    Private Sub XtraReport1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint

        ' A sticker's Id is its slot number, so an item with Id 7 writes into lblDescription7,
        ' lblPrice7 and BarCodeControl7.
        For Each objTracker As StickerBarcode In StickerObjects
            ' The control is held as Object, so the Text and Visible assignments below are
            ' late-bound and resolved at run time.
            Dim lbldescr As Object = Me.Bands("ReportHeader").Controls("lblDescription" & objTracker.Id)
            lbldescr.Text = objTracker.Label
            Dim lblPi As Object = Me.Bands("ReportHeader").Controls("lblPrice" & objTracker.Id)
            lblPi.Text = objTracker.Price
            ' This writes to the same label as the lines just above it, so the prefixed text is
            ' what prints. For example, a Price of 120 shows as "Price Rs: 120".
            Dim lblP As Object = Me.Bands("ReportHeader").Controls("lblPrice" & objTracker.Id)
            lblP.Text = "Price Rs: " & objTracker.Price
            ' There is one shared shop label, so each pass writes the same text into it and the
            ' result does not depend on the number of stickers.
            Dim lblShp As Object = Me.Bands("ReportHeader").Controls("lblShop")
            lblShp.Text = "Sample Shop"

            ' The barcode control draws whatever string is placed in its Text, so the item's
            ' Barcode value becomes the scannable symbol.
            Dim lblBar As Object = Me.Bands("ReportHeader").Controls("BarCodeControl" & objTracker.Id)
            lblBar.Text = objTracker.Barcode
        Next

        ' This hides the slots that come before the first sticker. If the first Id is 5, slots 1
        ' to 4 are hidden. If it is 1, the range 1 To 0 runs zero times. Index 0 is read directly,
        ' so an empty list cannot reach this loop safely.
        For y = 1 To StickerObjects(0).Id - 1
            ' Only the description, price and barcode are hidden. The shop label stays visible.
            Dim lbldescr As Object = Me.Bands("ReportHeader").Controls("lblDescription" & y)
            lbldescr.Visible = False
            Dim lblPi As Object = Me.Bands("ReportHeader").Controls("lblPrice" & y)
            lblPi.Visible = False
            Dim lblBar As Object = Me.Bands("ReportHeader").Controls("BarCodeControl" & y)
            lblBar.Visible = False
        Next

        ' This hides the slots after the last sticker, up to the fixed upper bound of 40. If the
        ' last Id is 12, slots 13 to 40 are hidden. If it is 40, nothing is hidden. Slots between
        ' the first and last Id that have no sticker are not hidden by either loop, so they keep
        ' their design-time content.
        For y = StickerObjects(StickerObjects.Count - 1).Id + 1 To 40
            Dim lbldescr As Object = Me.Bands("ReportHeader").Controls("lblDescription" & y)
            lbldescr.Visible = False
            Dim lblPi As Object = Me.Bands("ReportHeader").Controls("lblPrice" & y)
            lblPi.Visible = False
            ' Each name built here, from the last Id plus one through 40, must resolve to a
            ' control in the ReportHeader band.
            Dim lblBar As Object = Me.Bands("ReportHeader").Controls("BarCodeControl" & y)
            lblBar.Visible = False
        Next
    End Sub
End Class
