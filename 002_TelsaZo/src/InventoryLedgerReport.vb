''' <summary>
''' The stock movements of every product as the inventory ledger records them (purchases, returns,
''' bills of material), grouped by product with the moved quantity and value summed. The report
''' grid control does the loading, refresh, printing, designer and saved layout.
''' </summary>
Public Class InventoryLedgerReport

    Private Sub InventoryLedgerReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With XtraUserControlDevexGrid1
            .Title = "Inventory Ledger"
            .Query = "Select IL.LedgerDate as [Date], IL.ProductCode as [Code], P.Name as [Product], IL.Source, IL.ReferenceNo as [Reference No], IL.Attributes, " & _
                     "IL.OpeningStock as [Opening Stock], IL.ClosingStock - IL.OpeningStock as [Quantity], IL.ClosingStock as [Closing Stock], " & _
                     "IL.OpeningValue as [Opening Value], IL.ClosingValue - IL.OpeningValue as [Value], IL.ClosingValue as [Closing Value] " & _
                     "From InventoryLedger IL Inner Join ProductsManager P on P.Code=IL.ProductCode Order By IL.LedgerDate"
            .SummaryColumnsCommaList = "Quantity,Value"
            .GroupByColumnsCommaList = "Product"
            .SortByColumnsCommaList = "Date"
            .bHasAttributesColumn = True
            .LoadData()
        End With
    End Sub
End Class
