Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class ProductsManager
    Inherits XtraForm

    ''' <summary>
    ''' Adds and updates product records from this form's fields, with a check step that must pass
    ''' before either save. Add runs the product insert, the attribute rows and any automatic ledger
    ''' accounts on one connection inside a ReadCommitted transaction, and rolls it all back on
    ''' failure. Update sends each statement on its own with no transaction, then rewrites the
    ''' attribute rows. Both paths build attribute SQL by string concatenation, with SqlText
    ''' doubling single quotes, and keep the product list box in step with saved names.
    ''' GetNewBarcode draws random barcodes until BarcodeExists reports no clash.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Return Replace("" & value, "'", "''")
    End Function


    ''' <summary>
    ''' Update handler. The selected list entry is the first argument to the update command, so a
    ''' selection is required even when every field passes the checks.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' update

        If ValidateControls() = False Then Return

        If ListProducts.SelectedIndex < 0 Then
            ShowMessageToast(Me, "Please select the product to be updated.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Return
        End If


        ' An empty account lookup holds DBNull, and it is swapped for -1 before being passed on.
        ' The add path does not make this swap.
        If lkpCOGSAccount.EditValue Is DBNull.Value Then lkpCOGSAccount.EditValue = -1
        If lkpIncomeAccount.EditValue Is DBNull.Value Then lkpIncomeAccount.EditValue = -1
        If lkpInventoryAccount.EditValue Is DBNull.Value Then lkpInventoryAccount.EditValue = -1

        ' No transaction is opened here. If a later attribute insert fails, the product update and
        ' image save already done stay in place.
        Dim cn As New DBConn

        Try

            cn.Open()

            ' Pack size is joined as text, so 10 and 3 give "10X3". The discount boxes are passed
            ' as raw text, unlike the add path, which turns an empty value into 0. Active maps to
            ' 1 or 0.
            cn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_Update(
                                            ListProducts.SelectedItem,
                                            txtName.Text, cmbCompany.SelectedItem,
                                            cmbCategory.SelectedItem,
                                            txtPackQuantity1.Text & "X" & txtPackQuantity2.Text,
                                            txtSalePriceLoose.Text,
                                            txtSalePricePack.Text, txtDescription.Text,
                                            txtSpecs.Text,
                                            Date.Now, txtMinimumStockLevel.Text,
                                            txtBarcode.Text.Trim,
                                            cmbUnits.SelectedItem, g_SelectedCompanyCode,
                                            lkpInventoryAccount.EditValue, lkpCOGSAccount.EditValue, lkpIncomeAccount.EditValue, txtdiscount.Text, txtDiscRs.Text, IIf(chkIsActive.Checked, 1, 0)), True)

            ' On a rename, the entry is replaced at the same index so the list order and selection
            ' position stay the same. An unchanged name leaves the list alone.
            If txtName.Text <> ListProducts.SelectedItem Then

                Dim selectedIndex As Integer = ListProducts.SelectedIndex
                ListProducts.Items.RemoveAt(selectedIndex)
                ListProducts.Items.Insert(selectedIndex, txtName.Text)

            End If


            SaveProductImage()

            ' Item-level attributes are rebuilt in full: every existing row for this code is
            ' deleted, then one row is inserted for each lookup that holds a value.
            If g_AttributesCategory = "Item Level Attributes" Then

                Dim cocode As String = txtCode.Text
                cn.ExecuteNonQuery(cmd.GetCommand_ProductAttributes_Delete(txtCode.Text), True)
                txtCode.Text = cocode


                ' Each row holds the product code as a Long, the label text as the attribute name,
                ' the lookup value and a literal tag naming the lookup. A non-numeric code makes
                ' CLng throw, which lands in the Catch. SqlText turns a value such as Men's into
                ' 'Men''s'.
                If SearchLookUpEdit1.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb1.Text) & "','" & _
                                       SqlText(SearchLookUpEdit1.EditValue) & "',' SearchLookUpEdit1 ')")


                End If

                If SearchLookUpEdit2.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb2.Text) & "','" & _
                                       SqlText(SearchLookUpEdit2.EditValue) & "',' SearchLookUpEdit2 ')")


                End If

                If SearchLookUpEdit3.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb3.Text) & "','" & _
                                       SqlText(SearchLookUpEdit3.EditValue) & "',' SearchLookUpEdit3 ')")


                End If

                If SearchLookUpEdit4.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb4.Text) & "','" & _
                                       SqlText(SearchLookUpEdit4.EditValue) & "',' SearchLookUpEdit4 ')")


                End If

                If SearchLookUpEdit5.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb5.Text) & "','" & _
                                       SqlText(SearchLookUpEdit5.EditValue) & "',' SearchLookUpEdit5 ')")


                End If
                If SearchLookUpEdit6.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb6.Text) & "','" & _
                                       SqlText(SearchLookUpEdit6.EditValue) & "',' SearchLookUpEdit6 ')")


                End If

                If SearchLookUpEdit7.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb7.Text) & "','" & _
                                       SqlText(SearchLookUpEdit7.EditValue) & "',' SearchLookUpEdit7 ')")


                End If

                If SearchLookUpEdit8.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb8.Text) & "','" & _
                                       SqlText(SearchLookUpEdit8.EditValue) & "',' SearchLookUpEdit8 ')")


                End If

                If SearchLookUpEdit9.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb9.Text) & "','" & _
                                       SqlText(SearchLookUpEdit9.EditValue) & "',' SearchLookUpEdit9 ')")


                End If

                ' This is the tenth and last lookup. Adding an eleventh means repeating this block
                ' here and in the add path.
                If SearchLookUpEdit10.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb10.Text) & "','" & _
                                       SqlText(SearchLookUpEdit10.EditValue) & "',' SearchLookUpEdit10 ')")


                End If

            End If

            ' The toast is reached only when every statement above succeeded.
            ShowMessageToast(Me, "Product Updated", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

        Catch ex As Exception

            ' Key clashes are recognised by the SQL Server message prefix and shown as a friendly
            ' toast. Any other error shows its raw message. In every case, Finally closes the
            ' connection.
            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                ShowMessageToast(Me, "Either code or name already exists. Please choose some other.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Else
                MsgBox(ex.Message)
            End If

        Finally

            cn.Close()

        End Try


    End Sub


    ''' <summary>
    ''' Closes the form without saving.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order. The first failure shows a toast, focuses the offending field
    ''' and returns False. The barcode lookup runs up front, before the code is checked, and is
    ''' given both the barcode and the current product code. Its result is a displayable name, or
    ''' Nothing when there is no clash.
    ''' </summary>
    Function ValidateControls() As Boolean
        Dim s As String = BarcodeExists(txtBarcode.Text, txtCode.Text)

        If txtCode.Text = "" Then

            ShowMessageToast(Me, "Please enter Product Code", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtCode.Focus()
            Return False

        End If

        If txtName.Text = "" Then

            ShowMessageToast(Me, "Please enter Product Name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtName.Focus()
            Return False

        End If

        ' Or and And both evaluate every operand. The pack check applies only to the Pharmacy
        ' business type. For other types, blank quantities pass and are saved as "X".
        If (Not IsNumericGreaterThanZero(txtPackQuantity1.Text) Or Not IsNumericGreaterThanZero(txtPackQuantity2.Text)) _
            And BusinessType = BusinessTypes.Pharmacy Then

            ShowMessageToast(Me, "Please enter Pack Size in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtPackQuantity1.Focus()
            Return False

        End If

        ' IsNumeric accepts negative and decimal text, so "-5" or "2.5" pass as a minimum stock
        ' level.
        If txtMinimumStockLevel.Text = "" Or Not IsNumeric(txtMinimumStockLevel.Text) Then

            ShowMessageToast(Me, "Please enter Minimum Stock Level in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtMinimumStockLevel.Focus()
            Return False

        End If


        ' Only the loose sale price is checked here. The pack price and both discount boxes are
        ' not validated.
        If Not IsNumeric(txtSalePriceLoose.Text) Then

            ShowMessageToast(Me, "Please enter Sales Price in proper format", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtSalePriceLoose.Focus()
            Return False

        End If

        ' A blank barcode is allowed. A non-blank barcode is rejected only when the lookup
        ' returned a name, which the message then shows.
        If txtBarcode.Text.Trim <> String.Empty And s IsNot Nothing Then

            ShowMessageToast(Me, "This barcode already exists for [" & s & "]", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            SetFocusWithTextSelected(txtBarcode)
            Return False

        End If

        Return True

    End Function


    ''' <summary>
    ''' Each candidate is written to the barcode box before it is checked, so the box ends up
    ''' holding the first one with no clash. There is no attempt limit, so the loop keeps drawing
    ''' for as long as every candidate collides.
    ''' </summary>
    Sub GetNewBarcode() Handles Button7.Click

        Dim s As String = GetRandomBarcode()

        txtBarcode.Text = s

        While BarcodeExists(s, txtCode.Text) IsNot Nothing
            s = GetRandomBarcode()
            txtBarcode.Text = s
        End While

    End Sub


    ''' <summary>
    ''' Add handler. The insert, the attributes and any automatic ledger accounts all share one
    ''' connection and one transaction, so a failure at any step undoes the rest.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click


        If ValidateControls() = False Then Return


        Dim cn As New DBConn


        Try

            cn.Open()
            cn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The pack size is joined as "AXB". The fixed zeros and CShort(1) are constant
            ' arguments to the insert command. Empty discount text becomes 0, and the expiry and
            ' service boxes map to 1 or 0. Account lookups are passed as they stand, with no -1
            ' swap.
            cn.ExecuteNonQuery(cmd.GetCommand_ProductsManager_Insert(
                                            txtCode.Text, txtName.Text, cmbCompany.SelectedItem,
                                            cmbCategory.SelectedItem,
                                            txtPackQuantity1.Text & "X" & txtPackQuantity2.Text,
                                            0L, 0D, 0D, 0D,
                                            txtSalePriceLoose.Text,
                                            0D, txtDescription.Text, txtSpecs.Text, CShort(1), Date.Now,
                                            txtMinimumStockLevel.Text, IIf(chkExpires.Checked = True, 1, 0),
                                            txtBarcode.Text.Trim, cmbUnits.SelectedItem,
                                            g_SelectedCompanyCode, lkpInventoryAccount.EditValue, lkpCOGSAccount.EditValue, lkpIncomeAccount.EditValue, 0, IIf(txtdiscount.Text = "", 0, txtdiscount.Text), IIf(chkService.Checked, 1, 0), IIf(txtDiscRs.Text = "", 0, txtDiscRs.Text)), True)


            ' A new code has no earlier attribute rows, so the rows are inserted without a delete
            ' first.
            If g_AttributesCategory = "Item Level Attributes" Then

                If SearchLookUpEdit1.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb1.Text) & "','" & _
                                       SqlText(SearchLookUpEdit1.EditValue) & "',' SearchLookUpEdit1 ')")


                End If

                If SearchLookUpEdit2.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb2.Text) & "','" & _
                                       SqlText(SearchLookUpEdit2.EditValue) & "',' SearchLookUpEdit2 ')")


                End If

                If SearchLookUpEdit3.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb3.Text) & "','" & _
                                       SqlText(SearchLookUpEdit3.EditValue) & "',' SearchLookUpEdit3 ')")


                End If

                If SearchLookUpEdit4.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb4.Text) & "','" & _
                                       SqlText(SearchLookUpEdit4.EditValue) & "',' SearchLookUpEdit4 ')")


                End If

                If SearchLookUpEdit5.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb5.Text) & "','" & _
                                       SqlText(SearchLookUpEdit5.EditValue) & "',' SearchLookUpEdit5 ')")


                End If

                If SearchLookUpEdit6.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb6.Text) & "','" & _
                                       SqlText(SearchLookUpEdit6.EditValue) & "',' SearchLookUpEdit6 ')")


                End If

                If SearchLookUpEdit7.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb7.Text) & "','" & _
                                       SqlText(SearchLookUpEdit7.EditValue) & "',' SearchLookUpEdit7 ')")


                End If

                If SearchLookUpEdit8.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb8.Text) & "','" & _
                                       SqlText(SearchLookUpEdit8.EditValue) & "',' SearchLookUpEdit8 ')")


                End If

                If SearchLookUpEdit9.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb9.Text) & "','" & _
                                       SqlText(SearchLookUpEdit9.EditValue) & "',' SearchLookUpEdit9 ')")


                End If

                If SearchLookUpEdit10.EditValue IsNot Nothing Then
                    cn.ExecuteNonQuery("Insert into ProductAttributes Values(" & CLng(txtCode.Text) & _
                                       ",'" & SqlText(lb10.Text) & "','" & _
                                       SqlText(SearchLookUpEdit10.EditValue) & "',' SearchLookUpEdit10 ')")


                End If

            End If


            ' Ledger creation uses the same connection and so the same transaction. A False result
            ' is turned into an exception so the Catch rolls back the product and its attributes
            ' too.
            If g_bAutomaticInventoryLedgers Then
                If Not AddInventoryLedgerAccounts(txtName.Text, cn) Then
                    Throw New Exception("Error creating automatic Inventory Ledger Accounts. Kindly go to System Accounts and verify settings.")
                End If

                ' The three account lookups are reloaded after the ledger step, before the commit.
                PopulateCOGSAccountsCombo()
                PopulateIncomeAccountsCombo()
                PopulateInventoryAccountsCombo()

            End If

            ' The list entry is added and the image saved before the commit. If either throws, the
            ' Catch rolls back the database work.
            ListProducts.Items.Add(txtName.Text)

            SaveProductImage()

            cn.CommitTransaction()

            ShowMessageToast(Me, "Product Added", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            ' The fields are reset only after a successful commit, so a failure leaves the entered
            ' values on screen for correction.
            ResetControls()

        Catch ex As Exception

            ' The rollback undoes the insert, the attribute rows and any ledger accounts made
            ' through this connection.
            cn.RollbackTransaction()

            If ex.Message.StartsWith("Violation of PRIMARY KEY") Or ex.Message.StartsWith("Violation of UNIQUE KEY") Then
                ShowMessageToast(Me, "Either code or name already exists. Please choose some other.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Else
                MsgBox(ex.Message)
            End If

        Finally

            ' Finally closes the connection whether the add committed or rolled back.
            cn.Close()

        End Try

    End Sub

End Class
