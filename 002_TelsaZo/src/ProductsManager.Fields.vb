' Holds the field and helper code of the product screen. The company, category and unit combos are
' filled from tables of the same names, and the buttons beside them add new names. ResetControls
' clears the screen for a new product. The product picture is saved to and loaded from
' BinaryOptions under the name "ProductImage" plus the product code, and deleting a product
' removes that row too. The discount percentage and discount amount boxes recalculate each other
' from the loose sale price, and they share the bDiscChanging flag so that one box's change does
' not bounce back from the other. The search box selects the first product in the list whose name
' starts with the typed text.
Imports System.IO
Partial Public Class ProductsManager
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The three combos list the Name column of their tables in name order; the product row stores
    ''' the chosen text.
    ''' </summary>
    Sub PopulateCompanies()
        PopulateCombo(cmbCompany, "Companies")
    End Sub
    Sub PopulateCategories()
        PopulateCombo(cmbCategory, "Categories")
    End Sub
    Sub PopulateUnits()
        PopulateCombo(cmbUnits, "Units")
    End Sub

    Sub PopulateCombo(ByVal cmb As ComboBox, ByVal TableName As String)
        ' The combo is cleared first so that a refill after AddToCombo does not list the names
        ' twice.
        cmb.Items.Clear()
        For Each r As DataRow In ExecuteDataTable("Select Name From " & TableName & " Order By Name").Rows
            cmb.Items.Add(r!Name)
        Next
    End Sub

    ''' <summary>
    ''' Asks for a new name, adds it to the table and refills the combo with it selected. An empty
    ''' answer (or Cancel) adds nothing.
    ''' </summary>
    Sub AddToCombo(ByVal cmb As ComboBox, ByVal TableName As String, ByVal Caption As String)
        ' InputBox returns "" on Cancel, so after Trim the single empty check covers both Cancel
        ' and blank input.
        Dim sName As String = InputBox("Enter new " & Caption, Caption).Trim
        If sName = "" Then Return
        Dim db As New DBConn
        Try
            db.Open()
            db.ClearParameters()
            db.AddParameter("@Name", sName)
            db.ExecuteNonQuery("Insert Into " & TableName & " (Name) Values(@Name)")
            ' The combo is refilled from the table instead of having the typed text added, which
            ' keeps the list in name order. Selecting by the string then finds the new entry among
            ' the refilled names.
            PopulateCombo(cmb, TableName)
            cmb.SelectedItem = sName
        Catch ex As Exception
            ' A duplicate name is recognised by the start of the SQL Server key-violation message
            ' and shown as a toast; any other error goes to a message box.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                ShowMessageToast(Me, Caption & " already exists.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AddToCombo(cmbCompany, "Companies", "Company")
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        AddToCombo(cmbCategory, "Categories", "Category")
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' The caption is read from the label's current text, not a fixed word, so the prompt and
        ' the duplicate toast use whatever the label shows.
        AddToCombo(cmbUnits, "Units", lbUnitORProductGroup.Text)
    End Sub

    ''' <summary>
    ''' Clears the screen for a new product: no list selection, empty fields and pickers, the load
    ''' defaults, pack size 1 X 1 and a new code.
    ''' </summary>
    Sub ResetControls()
        ' A selection of -1 unhooks the list from the previous product; the Delete handler does
        ' nothing while no item is selected.
        ListProducts.SelectedIndex = -1

        txtName.Text = ""
        txtBarcode.Text = ""
        txtDescription.Text = ""
        txtSpecs.Text = ""
        cmbCompany.SelectedIndex = -1
        cmbCategory.SelectedIndex = -1
        cmbUnits.SelectedIndex = -1
        ' A pack size of 1 X 1 makes the pack price equal to the loose price until the sizes are
        ' changed.
        txtPackQuantity1.Text = "1"
        txtPackQuantity2.Text = "1"
        txtStockPack.Text = ""
        txtStockLoose.Text = ""
        txtValue.Text = ""
        txtAvgCostLoose.Text = ""
        txtLastPurchasePriceLoose.Text = ""
        ' Setting this text fires txtSalePriceLoose_TextChanged, which recalculates the pack price
        ' and the discount.
        txtSalePriceLoose.Text = "0"
        txtBonus.Text = "0"
        txtMinimumStockLevel.Text = "10"
        ' The guard is raised around clearing both discount boxes so that neither handler tries to
        ' recalculate the other from empty text.
        bDiscChanging = True
        txtdiscount.Text = ""
        txtDiscRs.Text = ""
        bDiscChanging = False
        lkpInventoryAccount.EditValue = Nothing
        lkpCOGSAccount.EditValue = Nothing
        lkpIncomeAccount.EditValue = Nothing
        SearchLookUpEdit1.EditValue = Nothing
        SearchLookUpEdit2.EditValue = Nothing
        SearchLookUpEdit3.EditValue = Nothing
        SearchLookUpEdit4.EditValue = Nothing
        SearchLookUpEdit5.EditValue = Nothing
        SearchLookUpEdit6.EditValue = Nothing
        SearchLookUpEdit7.EditValue = Nothing
        SearchLookUpEdit8.EditValue = Nothing
        SearchLookUpEdit9.EditValue = Nothing
        SearchLookUpEdit10.EditValue = Nothing
        PictureEditLogo.Image = Nothing

        chkExpires.Enabled = True
        chkService.Enabled = True
        ' Expires is ticked by default only for the Pharmacy business type.
        chkExpires.Checked = (BusinessType = BusinessTypes.Pharmacy)
        chkService.Checked = False
        chkIsActive.Checked = True
        ' A new product starts ticked as Active, and the box is locked.
        chkIsActive.Enabled = False

        ' The new code is shown before the product is saved.
        txtCode.Text = GetNewProductID().ToString
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' Stores the picture in BinaryOptions under 'ProductImage' and the product code, as Options
    ''' stores the company logo; an empty picture stores nothing.
    ''' </summary>
    Sub SaveProductImage()
        If PictureEditLogo.Image Is Nothing Then
            Exit Sub
        End If

        Dim ms As New MemoryStream
        ' Saving in the image's RawFormat keeps the format the picture was loaded in, so a JPEG
        ' stays a JPEG.
        PictureEditLogo.Image.Save(ms, PictureEditLogo.Image.RawFormat)
        Dim b As Byte() = ms.ToArray()
        ms.Close()

        Dim DB As New DBConn
        Try
            DB.Open()
            DB.ClearParameters()
            ' The row name joins the fixed prefix and the code; for example, code 25 gives
            ' "ProductImage25".
            DB.AddParameter("@Name", "ProductImage" & txtCode.Text)
            DB.AddParameter("@Logo", b)
            ' ExecuteScalar returns Nothing when no row exists, which picks the Insert. Both
            ' statements reuse the parameters added above.
            If Not DB.ExecuteScalar("Select Value From BinaryOptions Where Name=@Name") Is Nothing Then
                DB.ExecuteNonQuery("Update BinaryOptions set Value=@Logo Where Name=@Name")
            Else
                ' This Insert has no column list, so it depends on BinaryOptions having Name then
                ' Value as its columns, in that order.
                DB.ExecuteNonQuery("Insert Into BinaryOptions Values(@Name,@Logo)")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the stored picture of the product, or clears the picture when none is stored.
    ''' </summary>
    Sub LoadImage(ByVal Code As String)
        Dim DB As New DBConn
        Try
            DB.Open()
            DB.ClearParameters()
            DB.AddParameter("@Name", "ProductImage" & Code)
            Dim b As Object = DB.ExecuteScalar("Select Value From BinaryOptions Where Name=@Name")
            ' Both a missing row (Nothing) and a row whose Value is null (DBNull) clear the
            ' picture.
            If Not b Is Nothing And Not b Is DBNull.Value Then
                ' The MemoryStream is left open, as Image.FromStream needs its stream for the life
                ' of the image.
                PictureEditLogo.Image = Global.System.Drawing.Image.FromStream(New MemoryStream(CType(b, Byte())))
            Else
                PictureEditLogo.Image = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub btnBrowsePicture_Click(sender As Object, e As EventArgs) Handles btnBrowsePicture.Click
        ' This only loads a file into the picture box; nothing is stored until SaveProductImage
        ' runs.
        PictureEditLogo.LoadImage()
    End Sub

    ''' <summary>
    ''' Deletes the selected product with its attribute rows and picture after a confirmation.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ListProducts.SelectedIndex > -1 Then
            Dim db As New DBConn
            Try
                ' The connection opens before the confirmation; if the user answers No, it is
                ' simply closed in Finally.
                db.Open()
                If MsgBox("Selected product would be deleted. Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The attribute rows, the picture row and the product row are deleted in one
                    ' transaction, so a failure rolls all three back.
                    db.BeginTransaction(IsolationLevel.ReadCommitted)
                    db.ExecuteNonQuery(cmd.GetCommand_ProductAttributes_Delete(txtCode.Text), True)
                    db.ClearParameters()
                    db.AddParameter("@Code", CLng(txtCode.Text))
                    db.AddParameter("@Name", "ProductImage" & txtCode.Text)
                    db.ExecuteNonQuery("Delete From BinaryOptions Where Name=@Name")
                    db.ExecuteNonQuery("Delete From ProductsManager Where Code=@Code")
                    db.CommitTransaction()
                    ' The list item is removed only after the commit, so a failed delete leaves
                    ' the list unchanged.
                    ListProducts.Items.RemoveAt(ListProducts.SelectedIndex)

                    ResetControls()

                    ShowMessageToast(Me, "Product Deleted", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                End If
            Catch ex As Exception
                db.RollbackTransaction()
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Discount amount from the percentage against the loose sale price, rounded to 2 places; a
    ''' zero price gives 0. The guard stops txtDiscRs_TextChanged from converting it back.
    ''' </summary>
    Sub UpdateDiscounts()
        Try
            ' When txtDiscRs_TextChanged is writing the percentage box, this returns at once, so
            ' the two boxes do not keep recalculating each other.
            If bDiscChanging Then Exit Sub
            Dim nPrice As Double = 0
            If IsNumeric(txtSalePriceLoose.Text) Then
                ' A numeric string converts implicitly to Double; any other text leaves the price
                ' at 0.
                nPrice = txtSalePriceLoose.Text
            End If
            ' The flag is raised before writing, because the write fires txtDiscRs_TextChanged
            ' straight away.
            bDiscChanging = True
            ' For example, a price of 200 and 5 percent give 200 * 5 / 100 = 10. An empty or
            ' non-numeric percentage throws, and txtDiscRs is left as it was.
            txtDiscRs.Text = If(nPrice = 0, 0, Math.Round(txtdiscount.Text * nPrice / 100, 2))
            bDiscChanging = False
        Catch ex As Exception
            ' The flag is reset on failure so that one bad conversion does not block both handlers
            ' from then on.
            bDiscChanging = False
        End Try
    End Sub

    Private Sub txtdiscount_TextChanged(sender As Object, e As EventArgs) Handles txtdiscount.TextChanged
        UpdateDiscounts()
    End Sub

    Private Sub txtDiscRs_TextChanged(sender As Object, e As EventArgs) Handles txtDiscRs.TextChanged
        Try
            If bDiscChanging Then Exit Sub
            Dim nPrice As Double = 0
            If IsNumeric(txtSalePriceLoose.Text) Then
                nPrice = txtSalePriceLoose.Text
            End If
            bDiscChanging = True
            ' This is the reverse of UpdateDiscounts: 10 off a price of 200 gives 10 * 100 / 200 =
            ' 5 percent.
            txtdiscount.Text = If(nPrice = 0, 0, Math.Round(txtDiscRs.Text * 100 / nPrice, 2))
            bDiscChanging = False
        Catch ex As Exception
            bDiscChanging = False
        End Try
    End Sub

    ''' <summary>
    ''' The read-only pack price is the loose price times the pack size (A X B); the discount
    ''' amount then follows the percentage.
    ''' </summary>
    Private Sub txtSalePriceLoose_TextChanged(sender As Object, e As EventArgs) Handles txtSalePriceLoose.TextChanged
        Try
            ' For example, a loose price of 12.5 with a pack of 2 X 10 gives 250. Any non-numeric
            ' box makes the pack price "0".
            txtSalePricePack.Text = CDbl(txtSalePriceLoose.Text) * CDbl(txtPackQuantity1.Text) * CDbl(txtPackQuantity2.Text)
        Catch ex As Exception
            txtSalePricePack.Text = "0"
        End Try
        ' The discount amount is recalculated so that it follows the new price at the same
        ' percentage.
        UpdateDiscounts()
    End Sub

    Private Sub txtSelectProduct_GotFocus(sender As Object, e As System.EventArgs) Handles txtSelectProduct.GotFocus
        ' The hint text is removed on focus so that typing starts from an empty box.
        If txtSelectProduct.Text = "<Select Product by Typing the Name>" Then
            txtSelectProduct.Text = ""
        End If
    End Sub

    Private Sub txtSelectProduct_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSelectProduct.KeyUp
        Try
            If txtSelectProduct.Text <> "<Select Product by Typing the Name>" Then
                ' FindString returns the first item that starts with the typed text, ignoring
                ' case, or -1, which clears the selection.
                Me.ListProducts.SelectedIndex = Me.ListProducts.FindString(txtSelectProduct.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
