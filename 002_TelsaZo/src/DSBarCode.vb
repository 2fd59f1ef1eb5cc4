''' <summary>
''' Typed data set behind BarcodeXtraReport_A4_Stickers: one BarCodeInfo row a sticker, added by
''' PrintBarcodes.PrintReport_A4Stickers.
''' </summary>
Public Class DSBarCode
    Inherits DataSet

    Public ReadOnly Property BarCodeInfo As BarCodeInfoDataTable

    Public Sub New()
        DataSetName = "DSBarCode"
        ' The table is made and added in the constructor, so it exists under the name that the
        ' report's bindings use.
        BarCodeInfo = New BarCodeInfoDataTable
        Tables.Add(BarCodeInfo)
    End Sub

    Public Class BarCodeInfoDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("BarCodeInfo")
            ' Rows.Add takes values in column order (Price, Name, Barcode), so AddBarCodeInfoRow
            ' must pass them in the same order.
            Columns.Add("Price", GetType(Double))
            Columns.Add("Name", GetType(String))
            Columns.Add("Barcode", GetType(String))
        End Sub

        Public Function AddBarCodeInfoRow(ByVal Price As Double, ByVal Name As String, ByVal Barcode As String) As DataRow
            Return Rows.Add(Price, Name, Barcode)
        End Function
    End Class
End Class
