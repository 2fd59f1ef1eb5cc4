Imports System, System.Collections
Imports System.Drawing, System.Data
Imports System.Windows.Forms
Imports TelsaZo.mdlGeneral, TelsaZo.mdlConstants
Imports TelsaZo.XtraSuiteFunctions

Public Class Services

    ''' <summary>
    ''' Customers are loaded into the lookup before its extra buttons are added when the form opens.
    ''' </summary>
    Private Sub Services_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PopulateCustomers()
        LookupEdit_AddNewAndRefreshButtons(lkpCustomers)
    End Sub
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
    End Sub
    Sub PopulateCustomers()
        ' The left joins keep active customers who have no terms row or no matching account,
        ' leaving their Payment Account or Payment Terms empty. Results are sorted by name.
        Dim strSQL As String = "Select Customers.Code, Customers.Name, COA.AccountCode + ' --- ' + COA.Name as [Payment Account], Terms.[Description] as [Payment Terms], VehicleNo" & _
                                " From Customers Left Join Terms on Customers.TermsCode=Terms.Code" & _
                                " Left Join ChartOfAccounts COA on Customers.ReceivableAccountCode=COA.AccountCode" & _
                                " Where Customers.IsActive=1 Order By Name"
        Dim dtAllHeads As DataTable = ExecuteDataTable(strSQL)

        ' The column names passed here, including "Payment Account" and "Payment Terms", must
        ' match the aliases in the query above exactly.
        SearchLookupEdit(lkpCustomers, dtAllHeads, 8, 490, "Code", "Name", "Code,Name,Payment Account,Payment Terms", "100,130,130,130", "Code,Name,Payment Account,Payment Terms", "Name")
    End Sub
End Class
