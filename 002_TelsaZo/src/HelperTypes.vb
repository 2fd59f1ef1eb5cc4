''' <summary>
''' One sticker slot of an A4 label sheet. PrintBarcodes and PurchaseBill fill StickerObjects with
''' these, and the BarcodeXtraReport_Stickersfour* reports read them back by Id (slot 1 to 40).
''' </summary>
Public Class StickerBarcode
    Public Property Id As Integer
    Public Property Label As String
    Public Property Price As String
    Public Property Barcode As String
    Public Property ShopName As String

    Public Sub New(ByVal Id As Integer, ByVal Label As String, ByVal Price As String, ByVal Barcode As String, ByVal ShopName As String)
        Me.Id = Id
        Me.Label = Label
        Me.Price = Price
        Me.Barcode = Barcode
        Me.ShopName = ShopName
    End Sub
End Class

''' <summary>
''' Tells LansatoEntityFormSimple which table and column fill the combo box of one entity column.
''' </summary>
Public Class ComboDBInfo
    Public PopulateForColumnName As String
    Public DBTableName As String
    Public DBColumnName As String

    Public Sub New(ByVal PopulateForColumnName As String, ByVal DBTableName As String, ByVal DBColumnName As String)
        Me.PopulateForColumnName = PopulateForColumnName
        Me.DBTableName = DBTableName
        Me.DBColumnName = DBColumnName
    End Sub
End Class

''' <summary>
''' Tells LansatoEntityFormSimple which table and value/display columns fill the lookup of one
''' entity column.
''' </summary>
Public Class LookupEditDBInfo
    Public PopulateForColumnName As String
    Public DBTableName As String
    Public ValueMember As String
    Public DisplayMember As String
End Class
