''' <summary>
''' Lets the user build a list of products with quantities and issue them to one salesperson. On
''' load the form takes the next issue number, defines the grid columns and fills the salesperson
''' and product lookups. Picking a product fills its code, available stock and a default quantity of
''' 1. Add validates that entry and either merges it into an existing grid row or appends a new one.
''' Save checks the header and every row, writes the issue lines and the salesperson's stock rows on
''' one connection, then resets the form with a fresh number.
''' </summary>
Public Class IssueStock


    Private Sub IssueStock_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtIssueStockID.Text = GetNewIssueID.ToString

        ' Columns are named because AddToGridView, ValidateGridForBarCode and SaveIssueStock read
        ' cells by these names, and AddToGridView fills new rows by position, so renaming or
        ' reordering a column breaks them.
        dgvIssueStock.Columns.Add("SRNo", "SR#")
        dgvIssueStock.Columns.Add("Barcode", "Barcode")
        dgvIssueStock.Columns.Add("ProductCode", "Product Code")
        dgvIssueStock.Columns.Add("ProductName", "Name")
        dgvIssueStock.Columns("ProductName").Width = 250
        dgvIssueStock.Columns.Add("Quantity", "Quantity")
        dgvIssueStock.Columns.Add("StockOnHand", "Stock OnHand")

        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(SearchLookUpEditSalesMan)
        XtraSuiteFunctions.LookupEdit_AddNewAndRefreshButtons(SearchLookUpEditProducts)

        PopulateSalesMan()
        PopulateProductsSearchLookupEdit()
    End Sub

    ''' <summary>
    ''' The next number is one more than the highest IssueCode, or 1 when IssueStock is empty; a
    ''' highest code of 41 gives 42. If the query throws, the message is shown and the function
    ''' returns the Long default of 0.
    ''' </summary>
    Function GetNewIssueID() As Long
        Dim cn As New DBConn
        Try
            cn.Open()
            GetNewIssueID = cn.ExecuteScalar("Select case when Max(IssueCode) is null then 1 else Max(IssueCode)+1 end From IssueStock ")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cn.Close()
        End Try
    End Function

    Sub PopulateSalesMan()
        ' Only active employees are listed, sorted by name; the selected edit value is what
        ' SaveIssueStock records as the salesperson.
        Dim strSQL As String = "Select EmployeeCode, Name From EmployeeManager E Where E.IsActive=1 Order By Name"
        Dim dtbl As DataTable = ExecuteDataTable(strSQL)
        XtraSuiteFunctions.SearchLookupEdit(SearchLookUpEditSalesMan, dtbl, 2, 490, "EmployeeCode", "Name", "EmployeeCode,Name", "100,130", "EmployeeCode,Name", "Name")
    End Sub

    Sub PopulateProductsSearchLookupEdit()
        ' The inner join limits the list to products with at least one purchase bill line, and
        ' DISTINCT collapses the repeated rows that join produces. Service products show a stock
        ' of 0 whatever CurrentStockLoose holds.
        Dim strSQL As String = "select distinct Code, Name,LastPurchasePriceLoose as PurchasePrice,LastSalePriceLoose as SalePrice, Company, Description as Shelf, " & _
                                        "Specification AS Formulation,case when IsService = 1 then 0 else CurrentStockLoose end as [StockOnHand], '' as BatchNo " & _
                                        "From ProductsManager PM Inner join PurchaseBillDetail PBD on PM.Code=PBD.ProductCode Where IsActive = 1"

        Dim dtbl As DataTable = ExecuteDataTable(strSQL)
        XtraSuiteFunctions.SearchLookupEdit(SearchLookUpEditProducts, dtbl, 8, 1000, "Code", "Name", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "50,250,100,100,150,100,100,100", "Code,Name,PurchasePrice,SalePrice,Company,Shelf,Formulation,StockOnHand", "Name")

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        AddToGridView()
    End Sub

    Private Sub SearchLookUpEditProducts_EditValueChanged(sender As Object, e As EventArgs) Handles SearchLookUpEditProducts.EditValueChanged
        ' The chosen key is copied into txtProductCode because PopulateProductInfoByCode works
        ' from that box, not from the lookup.
        txtProductCode.Text = SearchLookUpEditProducts.EditValue
        PopulateProductInfoByCode()
    End Sub

    Sub PopulateProductInfoByCode()
        ' Clearing the lookup leaves the code box empty, so this returns without touching the
        ' database after AddToGridView or ResetControls clear the product.
        If txtProductCode.Text.Trim <> String.Empty Then
            Dim cn As New DBConn
            Try
                cn.Open()
                ' The barcode is looked up only for the general retail business type; other types
                ' keep whatever the barcode box already holds.
                If BusinessType = BusinessTypes.GeneralRetail Then
                    txtBarcode.Text = cn.ExecuteScalar("Select Barcode from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")
                End If
                txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text)
                SearchLookUpEditProducts.EditValue = txtProductCode.Text
                txtQuantity.Text = "1"
                ' A service product shows 0 available; otherwise the shown figure is
                ' GetStockForProduct less GetStockForProductBySalesMan, so 100 and 30 give 70.
                ' Either branch overwrites the value set a few lines above.
                Dim bIsService As Boolean = cn.ExecuteScalar("Select IsService from ProductsManager Where Code='" + txtProductCode.Text.Replace("'", "''") + "'")
                If bIsService Then
                    txtStockOnHand.Text = "0"
                Else
                    txtStockOnHand.Text = GetStockForProduct(txtProductCode.Text) - GetStockForProductBySalesMan(txtProductCode.Text)
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                cn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A product for which GetStockForProduct returns 0 is dropped with no message. When the code
    ''' already has a row, its quantity grows by the new amount, so 3 plus 2 becomes 5, and no row
    ''' is added; a sum above the available stock is refused with the same toast as a single entry.
    ''' </summary>
    Sub AddToGridView()
        If Not ValidateControls() Then Exit Sub
        If GetStockForProduct(txtProductCode.Text) = 0 Then Exit Sub

        Dim bAlready As Boolean = False
        Dim dgvr As DataGridViewRow
        For Each dgvr In dgvIssueStock.Rows
            If Not String.IsNullOrEmpty(Convert.ToString(dgvr.Cells("ProductCode").Value)) AndAlso txtProductCode.Text.Trim <> String.Empty Then
                If dgvr.Cells("ProductCode").Value = txtProductCode.Text Then
                    If CDbl(dgvr.Cells("Quantity").Value) + CDbl(txtQuantity.Text) > GetStockForProduct(txtProductCode.Text) - GetStockForProductBySalesMan(txtProductCode.Text) Then
                        ShowMessageToast(Me, "The selected quantity for [" + SearchLookUpEditProducts.Properties.GetDisplayTextByKeyValue(SearchLookUpEditProducts.EditValue) + "] exceeds its available stock.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        Exit Sub
                    End If
                    dgvr.Cells("Quantity").Value = CDbl(dgvr.Cells("Quantity").Value) + CDbl(txtQuantity.Text)
                    bAlready = True
                End If
            End If
        Next

        Dim strCompany As String = GetCompanyForProduct(txtProductCode.Text)
        ' Values go in column order: serial, barcode, code, display name, quantity, stock shown at
        ' the time of adding.
        If Not bAlready Then dgvIssueStock.Rows.Add("", txtBarcode.Text, txtProductCode.Text, SearchLookUpEditProducts.Properties.GetDisplayTextByKeyValue(SearchLookUpEditProducts.EditValue), txtQuantity.Text, txtStockOnHand.Text)
        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtBarcode.Text = String.Empty
        txtStockOnHand.Text = String.Empty
        ' A row always exists here, either matched above or just added, so the last index is
        ' valid; focus then returns to the barcode box for the next entry.
        dgvIssueStock.Rows(dgvIssueStock.Rows.Count - 1).Selected = True
        dgvIssueStock.CurrentCell = dgvIssueStock.Rows(dgvIssueStock.Rows.Count - 1).Cells(0)

        txtBarcode.Focus()

    End Sub

    ''' <summary>
    ''' Checks run in order: code, selected product, numeric quantity, then quantity against the
    ''' same available figure shown in the stock box. The first failure shows a toast, focuses its
    ''' field where one is set and returns False.
    ''' </summary>
    Function ValidateControls() As Boolean
        If txtProductCode.Text = "" Then
            ShowMessageToast(Me, "Please enter Product Code", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtProductCode.Focus()
            Return False
        ElseIf SearchLookUpEditProducts.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please enter Product Name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            SearchLookUpEditProducts.Focus()
            Return False
        ElseIf txtQuantity.Text = "" Or Not IsNumeric(txtQuantity.Text) Then
            ShowMessageToast(Me, "Please enter Quantity in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtQuantity.Focus()
            Return False
        ElseIf CDbl(txtQuantity.Text) > GetStockForProduct(txtProductCode.Text) - GetStockForProductBySalesMan(txtProductCode.Text) Then
            ShowMessageToast(Me, "The selected quantity for [" + SearchLookUpEditProducts.Properties.GetDisplayTextByKeyValue(SearchLookUpEditProducts.EditValue) + "] exceeds its available stock.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Return False
        Else : Return True
        End If
    End Function

    ''' <summary>
    ''' Header checks before writing: a salesperson must be chosen, the grid must hold a row, and
    ''' the issue number box must not be blank.
    ''' </summary>
    Function VerifySave() As Boolean
        If SearchLookUpEditSalesMan.EditValue Is Nothing Then
            ShowMessageToast(Me, "Please select some Sale Man", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            SearchLookUpEditSalesMan.Focus()
            Return False
        ElseIf dgvIssueStock.Rows.Count = 0 Then
            ShowMessageToast(Me, "Please add some Product Rows", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Return False
        ElseIf txtIssueStockID.Text = "" Then
            ShowMessageToast(Me, "Please enter some Issue Stock ID", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        ' The order matters: header checks, then per-row checks, then the writes, and only then
        ' ResetControls, which draws a new issue number and empties the grid.
        If Not VerifySave() Then Exit Sub
        If Not ValidateGridForBarCode() Then Exit Sub
        Try
            SaveIssueStock()
            ResetControls()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Each row needs a numeric quantity. For non-service products, and only when
    ''' GlobalOptions.bItemAttributes is off, the quantity is compared with GetStockForProduct
    ''' alone, without subtracting salesperson stock as ValidateControls does.
    ''' </summary>
    Function ValidateGridForBarCode() As Boolean
        Dim dgvr As DataGridViewRow
        For Each dgvr In dgvIssueStock.Rows
            If Not IsNumeric(dgvr.Cells("Quantity").Value) Then
                ShowMessageToast(Me, "Please enter numeric data for Quantity...", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                Return False
            End If
            If Not IsService(dgvr.Cells("ProductCode").Value) Then
                If Not Utility.GlobalOptions.bItemAttributes Then
                    If CDbl(dgvr.Cells("Quantity").Value) > GetStockForProduct(dgvr.Cells("ProductCode").Value) Then
                        ShowMessageToast(Me, "The selected quantity for [" + dgvr.Cells("ProductName").Value + "] exceeds its available stock.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                        Return False
                    End If
                End If
            End If
        Next dgvr
        Return True
    End Function

    ''' <summary>
    ''' Two passes share one open connection. The first writes an issue line per row with the
    ''' current issue number, salesperson, product, quantity, current time and logged-in user. The
    ''' second uses ProductExist to choose between the salesperson-stock update command and the
    ''' insert command for each product. Both run in one transaction: an error writes nothing and goes
    ''' to the caller.
    ''' </summary>
    Sub SaveIssueStock()
        Dim cn As New DBConn
        cn.Open()
        cn.BeginTransaction()
        Try
            For i As Integer = 0 To dgvIssueStock.Rows.Count - 1
                Dim dgvr As DataGridViewRow = dgvIssueStock.Rows(i)
                cn.ExecuteNonQuery(cmd.GetCommand_IssueStock_Insert(txtIssueStockID.Text, SearchLookUpEditSalesMan.EditValue, dgvr.Cells("ProductCode").Value.ToString, CDbl(dgvr.Cells("Quantity").Value.ToString), Now, LoginedUserName), True)
            Next
            For i As Integer = 0 To dgvIssueStock.Rows.Count - 1
                Dim dgvr As DataGridViewRow = dgvIssueStock.Rows(i)
                If ProductExist(dgvr.Cells("ProductCode").Value, SearchLookUpEditSalesMan.EditValue, cn) Then
                    cn.ExecuteNonQuery(cmd.GetCommand_StockBySaleMane_Update(SearchLookUpEditSalesMan.EditValue, dgvr.Cells("ProductCode").Value.ToString, CDbl(dgvr.Cells("Quantity").Value.ToString)), True)
                Else
                    cn.ExecuteNonQuery(cmd.GetCommand_StockBySaleMan_Insert(SearchLookUpEditSalesMan.EditValue, dgvr.Cells("ProductCode").Value.ToString, CDbl(dgvr.Cells("Quantity").Value.ToString)), True)
                End If
            Next
            cn.CommitTransaction()
        Finally
            cn.Close()
        End Try
    End Sub


    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ResetControls()
    End Sub

    Sub ResetControls()
        ' A new issue number is fetched first, then the lookups, boxes and grid are cleared. The
        ' loop removes index 0 once per original row because each removal shifts the rest up;
        ' three rows means three removals.
        txtIssueStockID.Text = GetNewIssueID.ToString
        SearchLookUpEditProducts.EditValue = Nothing
        txtProductCode.Text = String.Empty
        SearchLookUpEditProducts.EditValue = Nothing
        SearchLookUpEditSalesMan.EditValue = Nothing
        txtQuantity.Text = String.Empty
        txtStockOnHand.Text = String.Empty
        For i As Integer = 0 To dgvIssueStock.Rows.Count - 1
            dgvIssueStock.Rows.RemoveAt(0)
        Next
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub SearchLookUpEditSalesMan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SearchLookUpEditSalesMan.ButtonClick
        ' These captions must match the buttons added on load. Add opens the employee form modally
        ' and reloads the list once it closes, so a new salesperson can be picked at once.
        If e.Button.Caption = "Refresh" Then
            PopulateSalesMan()
        ElseIf e.Button.Caption = "Add" Then
            Dim obj As New EmployeeManager
            obj.ShowDialog()
            PopulateSalesMan()
        End If
    End Sub

    Private Sub SearchLookUpEditProducts_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SearchLookUpEditProducts.ButtonClick
        ' Same pattern for products: Refresh reloads the list, and Add opens the product form
        ' modally and reloads after it closes.
        If e.Button.Caption = "Refresh" Then
            PopulateProductsSearchLookupEdit()
        ElseIf e.Button.Caption = "Add" Then
            Dim obj As New ProductsManager
            obj.ShowDialog()
            PopulateProductsSearchLookupEdit()
        End If
    End Sub
End Class
