Partial Public Class BarcodeXtraReport_Stickersfournew
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs once per print or preview of the report. It must finish filling the controls before
    ''' rendering, because the controls are only read when the band is laid out.
    ''' </summary>
    Private Sub XtraReport1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint

        ' Each object's Id selects its sticker position by name: Id 7 maps to lblDescription7,
        ' lblPrice7 and BarCodeControl7. An Id therefore has to match a control name in the
        ' ReportHeader band.
        For Each Obj As StickerBarcode In StickerObjects
            Bands.Item("ReportHeader").Controls("lblDescription" & CStr(Obj.Id)).Text = Obj.Label
            Bands.Item("ReportHeader").Controls("lblPrice" & CStr(Obj.Id)).Text = Obj.Price
            ' This assignment overwrites the one on the line above, so the printed price carries
            ' the prefix. For example, a Price of 250 prints as "Rs.250".
            Bands.Item("ReportHeader").Controls("lblPrice" & CStr(Obj.Id)).Text = "Rs." & Obj.Price

            ' The barcode control encodes whatever string Obj.Barcode holds. Its symbology and
            ' checksum come from the control's own settings.
            Bands.Item("ReportHeader").Controls("BarCodeControl" & CStr(Obj.Id)).Text = Obj.Barcode
        Next

        ' Reading Item(0) needs at least one object in StickerObjects. The loop treats the first
        ' entry as the lowest position, so the list is expected to be in ascending Id order. If
        ' the first Id is 5, positions 1 to 4 are hidden. If the first Id is 1, the range is 1 To
        ' 0 and nothing is hidden.
        For I As Integer = 1 To StickerObjects.Item(0).Id - 1
            Bands.Item("ReportHeader").Controls("lblDescription" & CStr(I)).Visible = False
            Bands.Item("ReportHeader").Controls("lblPrice" & CStr(I)).Visible = False
            Bands.Item("ReportHeader").Controls("BarCodeControl" & CStr(I)).Visible = False

        Next
        ' The last entry's Id bounds the upper hidden range, which runs up to the fixed position
        ' 40. If the last Id is 12, positions 13 to 40 are hidden. If it is 40, the range is 41 To
        ' 40 and no position is hidden. Positions between the first and last Id that have no
        ' object are left as designed.
        For I As Integer = StickerObjects.Item(StickerObjects.Count - 1).Id + 1 To 40
            Bands.Item("ReportHeader").Controls("lblDescription" & CStr(I)).Visible = False
            Bands.Item("ReportHeader").Controls("lblPrice" & CStr(I)).Visible = False
            Bands.Item("ReportHeader").Controls("BarCodeControl" & CStr(I)).Visible = False

        Next

    End Sub

End Class
