''' <summary>
''' Records stock that a salesman hands back as a receipt under one new ID. The load handler takes
''' the next ID and fills the salesman and product pickers. Picking a product (by lookup or code)
''' fills its barcode, stock on hand and a default quantity of 1, and Add moves those fields into a
''' grid row, merging repeats of the same code. Save checks the header, rejects quantities above
''' stock for non-service items, inserts one receipt line per grid row and then updates the
''' salesman's return records. After a successful save the form is reset for the next receipt.
''' </summary>
Public Class RecieveStock
    Private Sub RecieveStock_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The ID is taken before anything else so the header is filled even if the lookups load
        ' slowly; it is only a proposal and is not reserved.
        txtRecieveStockID.Text = GetNewRecieveID().ToString

        ' Other methods read cells by these column names ("ProductCode", "Quantity",
        ' "ProductName"), so renaming a column here breaks them.
        dgvRecieveStock.Columns.Add("SRNo", "SR#")
        dgvRecieveStock.Columns.Add("Barcode", "Barcode")
        dgvRecieveStock.Columns.Add("ProductCode", "Product Code")
        dgvRecieveStock.Columns.Add("ProductName", "Name")
        dgvRecieveStock.Columns("ProductName").Width = 250
        dgvRecieveStock.Columns.Add("Quantity", "Quantity")
        dgvRecieveStock.Columns.Add("StockOnHand", "Stock OnHand")

        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(SearchLookUpEditSalesMan)
        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(SearchLookUpEditProducts)

        PopulateSalesMan()
        PopulateProductsSearchLookupEdit()
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        AddToGridView()
    End Sub

    ''' <summary>
    ''' Takes the product picked in the entry fields and adds it to the grid, or raises the quantity
    ''' of an existing row with the same code, then clears the fields for the next scan.
    ''' </summary>
    Sub AddToGridView()
        If ValidateControls = False Then Exit Sub

        Dim IsRowExist As Boolean = False

        For Each row As DataGridViewRow In dgvRecieveStock.Rows

            If row.Cells("ProductCode").Value And txtProductCode.Text.Trim <> String.Empty Then
                If row.Cells("ProductCode").Value = txtProductCode.Text Then
                    ' Merges duplicates instead of adding a second row. For example, an existing
                    ' quantity of 2 plus a typed "3" gives 5.
                    row.Cells("Quantity").Value = CDbl(row.Cells("Quantity").Value) + txtQuantity.Text
                    IsRowExist = True
                End If
            End If
        Next

        Dim Company As String = GetCompanyForProduct(txtProductCode.Text)

        If IsRowExist = False Then
            ' SR# is left blank. The name comes from the product lookup's display text for its
            ' current key, so it matches what the user picked.
            dgvRecieveStock.Rows.Add("", txtBarcode.Text, txtProductCode.Text, SearchLookUpEditProducts.Properties.GetDisplayTextByKeyValue(SearchLookUpEditProducts.EditValue), txtQuantity.Text, txtStockOnHand.Text)
        End If

        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtBarcode.Text = String.Empty
        txtStockOnHand.Text = String.Empty

        ' At least one row exists here, either the merged one or the one just added, so the last
        ' index is valid; the last row is selected even when the merge hit an earlier row.
        dgvRecieveStock.Rows(dgvRecieveStock.Rows.Count - 1).Selected = True
        dgvRecieveStock.CurrentCell = dgvRecieveStock.Rows(dgvRecieveStock.Rows.Count - 1).Cells(0)

        ' Focus returns to the barcode box so the next item can be scanned right away.
        txtBarcode.Focus()

    End Sub

    ''' <summary>
    ''' Checks in order: code, product, then quantity. It stops at the first failure and focuses
    ''' that field.
    ''' </summary>
    Function ValidateControls() As Boolean
        If (txtProductCode.Text = "") Then
            ShowMessageToast(Me, "Please enter Product Code", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtProductCode.Focus()
            Return False
        ElseIf SearchLookUpEditProducts.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please enter Product Name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            SearchLookUpEditProducts.Focus()
            Return False
        ElseIf (txtQuantity.Text = "" Or IsNumeric(txtQuantity.Text) = False) Then
            ShowMessageToast(Me, "Please enter Quantity in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtQuantity.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If VerifySave() = False Then Exit Sub
        If ValidateGridForBarCode() = False Then Exit Sub

        Try
            SaveRecieveStock()

            ResetControls()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Header checks that must pass before any grid row is looked at.
    ''' </summary>
    Function VerifySave() As Boolean
        If SearchLookUpEditSalesMan.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please select some Sale Man", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            SearchLookUpEditSalesMan.Focus()
            Return False
        End If
        If dgvRecieveStock.Rows.Count = 0 Then
            ShowMessageToast(Me, "Please add some Product Rows", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Return False
        End If
        If txtRecieveStockID.Text = "" Then
            ShowMessageToast(Me, "Please enter some Recieve Stock ID", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Runs on every grid row at save. It rejects the whole save on the first row that is
    ''' non-numeric or over stock.
    ''' </summary>
    Function ValidateGridForBarCode() As Boolean
        For Each row As DataGridViewRow In dgvRecieveStock.Rows

            If IsNumeric(row.Cells("Quantity").Value) = False Then
                ShowMessageToast(Me, "Please enter numeric data for Quantity...", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If

            ' Service items and the item-attributes option bypass the stock limit. For example, a
            ' quantity of 5 against a stock of 3 is rejected, while 3 against 3 passes.
            If IsService(row.Cells("ProductCode").Value) = False Then
                If Utility.GlobalOptions.bItemAttributes = False Then
                    If CDbl(row.Cells("Quantity").Value) > GetStockForProduct(row.Cells("ProductCode").Value, Nothing) Then
                        ShowMessageToast(Me, "The selected quantity for [" + row.Cells("ProductName").Value + "] exceeds its available stock.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        Return False
                    End If
                End If
            End If
        Next

        Return True
    End Function

    Private Sub SearchLookUpEditProducts_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles SearchLookUpEditProducts.EditValueChanged
        ' The lookup's key value is the product code, so choosing a name also fills the code box
        ' and the fields that depend on it.
        txtProductCode.Text = SearchLookUpEditProducts.EditValue
        PopulateProductInfoByCode()
    End Sub

    Sub PopulateProductInfoByCode()
        Dim db As DBConn
        If txtProductCode.Text.Trim <> String.Empty Then
            db = New DBConn
            Try
                db.Open()
                ' The barcode is only looked up for general retail businesses. Otherwise the
                ' barcode box keeps whatever it held.
                If BusinessType = BusinessTypes.GeneralRetail Then
                    txtBarcode.Text = db.ExecuteScalar("Select Barcode from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")
                End If
                txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text, Nothing)

                SearchLookUpEditProducts.EditValue = txtProductCode.Text
                ' Each newly picked product starts at a quantity of 1, which the user can
                ' overwrite before pressing Add.
                txtQuantity.Text = "1"

                ' Services carry no stock, so their stock on hand is shown as 0, matching the
                ' product list query.
                Dim IsService As Boolean = db.ExecuteScalar("Select IsService from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")
                If IsService Then
                    txtStockOnHand.Text = "0"
                Else
                    txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text, Nothing)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Works in two passes on one connection. The first inserts every receipt line under the same
    ''' receipt ID, user and time. The second adjusts the salesman's return record only for products
    ''' that already exist for that salesman. Both run in one transaction: an error writes nothing and
    ''' goes to the caller.
    ''' </summary>
    Sub SaveRecieveStock()
        Dim db As New DBConn
        db.Open()
        db.BeginTransaction()
        Try

            For i As Integer = 0 To dgvRecieveStock.Rows.Count - 1
                Dim Row As DataGridViewRow = dgvRecieveStock.Rows(i)
                db.ExecuteNonQuery(cmd.GetCommand_RecieveStock_Insert( _
                                   txtRecieveStockID.Text, _
                                   SearchLookUpEditSalesMan.EditValue, _
                                   CLng(Row.Cells("ProductCode").Value.ToString), _
                                   CDbl(Row.Cells("Quantity").Value.ToString), _
                                   Now, LoginedUserName), True)

            Next

            For i As Integer = 0 To dgvRecieveStock.Rows.Count - 1
                Dim Row As DataGridViewRow = dgvRecieveStock.Rows(i)
                If ProductExist(Row.Cells("ProductCode").Value, SearchLookUpEditSalesMan.EditValue, db) Then
                    db.ExecuteNonQuery(cmd.GetCommand_StockReturnBySaleMane_Update(SearchLookUpEditSalesMan.EditValue, CLng(Row.Cells("ProductCode").Value.ToString), CDbl(Row.Cells("Quantity").Value.ToString)), True)
                End If
            Next

            db.CommitTransaction()
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the header, the entry fields and the grid, and takes a fresh ID. It is used both by
    ''' Reset and after a save.
    ''' </summary>
    Sub ResetControls()
        txtRecieveStockID.Text = GetNewRecieveID().ToString

        SearchLookUpEditProducts.EditValue = Nothing
        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        SearchLookUpEditSalesMan.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtStockOnHand.Text = String.Empty

        ' The upper bound is evaluated once, so removing row 0 that many times empties the grid.
        For i As Integer = 0 To dgvRecieveStock.Rows.Count - 1
            dgvRecieveStock.Rows.RemoveAt(0)
        Next
    End Sub

    ''' <summary>
    ''' Returns one more than the highest stored receipt code, or 1 when the table is empty. For
    ''' example, a highest code of 41 gives 42. If the query throws, the error is shown and the
    ''' function returns 0.
    ''' </summary>
    Function GetNewRecieveID() As Long
        Dim db As New DBConn

        Try
            db.Open()
            GetNewRecieveID = db.ExecuteScalar("Select case when Max(RecieveCode) is null then 1 else Max(RecieveCode)+1 end From RecieveStock ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads only active employees, sorted by name, into the salesman picker. Its EditValue is what
    ''' gets saved as the salesman on each line.
    ''' </summary>
    Sub PopulateSalesMan()
        Dim sqlText As String = "Select EmployeeCode, Name From EmployeeManager E Where E.IsActive=1 Order By Name"

        Dim dt As DataTable = ExecuteDataTable(sqlText, Nothing)

        XtraSuiteFunctions.SearchLookupEdit(SearchLookUpEditSalesMan, dt, 2, 490, "EmployeeCode", "Name", "EmployeeCode,Name", "100,130", "EmployeeCode,Name", "Name", "")
    End Sub

    Sub PopulateProductsSearchLookupEdit()
        ' The inner join to purchase bill details limits the list to products bought at least
        ' once, and DISTINCT removes the repeats that multiple bill lines would create. Services
        ' show a stock of 0.
        Dim sqlCommand As String = "select distinct Code, Name,LastPurchasePriceLoose as PurchasePrice,LastSalePriceLoose as SalePrice, Company, Description as Shelf, Specification AS Formulation,case when IsService = 1 then 0 else CurrentStockLoose end as [StockOnHand], '' as BatchNo From ProductsManager PM Inner join PurchaseBillDetail PBD on PM.Code=PBD.ProductCode Where IsActive = 1"
        Dim dt As DataTable = ExecuteDataTable(sqlCommand, Nothing)

        XtraSuiteFunctions.SearchLookupEdit(SearchLookUpEditProducts, dt, 8, 1000, "Code", "Name", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "50,250,100,100,150,100,100,100", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "Name", "")
    End Sub

    Private Sub SearchLookUpEditSalesMan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SearchLookUpEditSalesMan.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateSalesMan()
        ElseIf e.Button.Caption = "Add" Then
            Dim obj As New EmployeeManager
            obj.ShowDialog()
            PopulateSalesMan()
        End If
    End Sub

    Private Sub SearchLookUpEditProducts_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SearchLookUpEditProducts.ButtonClick
        If e.Button.Caption = "Refresh" Then
            PopulateProductsSearchLookupEdit()
        ElseIf e.Button.Caption = "Add" Then
            Dim obj As New ProductsManager
            obj.ShowDialog()
            PopulateProductsSearchLookupEdit()
        End If
    End Sub
End Class
