' Wipes the application's database after an admin re-enters their credentials. The OK handler
' checks the login through VerifyLogin, copies the form's choices into fields and then calls
' databaseflash. databaseflash asks for confirmation and empties tables inside one transaction.
' The product-list checkbox decides whether product, company, category and unit data are kept.
' Account tables are reset from stored templates, company and location lists are cut back to code
' 1, and after the commit the cached accounts and options are reloaded and all tabs are closed.
Imports LansatoEntityFormSimple

Public Class FlushDataBase
    ''' <summary>
    ''' Set from the checkbox in btnOk_Click; when True, databaseflash deletes product, company,
    ''' category and unit rows instead of only zeroing stock.
    ''' </summary>
    Dim isproductlistdelete As Boolean = False
    Dim beforeDate As String
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        ' Both fields must be non-blank after trimming; a blank one stops here before any database
        ' query.
        If txtuserName.Text.Trim = String.Empty Or txtPassword.Text.Trim = String.Empty Then
            ShowMessageToast(Me, "Please provide Username and Password.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, ToastIcon.ErrorIcon)
            Return
        End If
        Dim flag As Boolean = VerifyLogin(txtuserName.Text, txtPassword.Text)
        If flag = True Then
            ' The checkbox value is copied into the field before the form closes, because
            ' databaseflash reads the field rather than the control.
            isproductlistdelete = ckproductlist.Checked
            beforeDate = DateTimePicker1.Text
            Me.Close()
            databaseflash()
        Else
            ShowMessageToast(Me, "You are not Authorized.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, ToastIcon.ErrorIcon)
            Me.Close()
        End If

    End Sub


    Public Sub databaseflash()
        Dim dbConn As New DBConn
        Dim strSQL As String = ""
        ' The buttons stay disabled for the rest of the run; FlushDataBase_Load enables them again
        ' the next time the form loads.
        btnOk.Enabled = False
        btnCancel.Enabled = False
        Try

            dbConn.Open()
            ' The transaction opens before the confirmation prompt, so answering No goes through
            ' the rollback branch below.
            dbConn.BeginTransaction(IsolationLevel.ReadCommitted)
            If (MessageBox.Show("Are you sure you want to flush all your database entries? This will also close all opened tabs.", "Database Flush Warning", MessageBoxButtons.YesNo) = DialogResult.Yes) Then

                ' SQL Server Compact lists its tables through INFORMATION_SCHEMA.TABLES, the other
                ' mode through sys.tables; both branches use the same exclusion lists.
                If DatabaseMode = DatabaseModes.SQLCompact Then

                    ' Full flush empties every table except the account tables and their
                    ' templates, the company and location managers, Options and the medicine
                    ' reference tables.
                    If isproductlistdelete = True Then

                        Dim dt As DataTable = dbConn.ExecuteDataTable("SELECT Table_Name as name From INFORMATION_SCHEMA.TABLES where Table_Name not in ('LinkedAccounts', 'ChartOfAccounts', 'LinkedAccounts_JellyERP', 'ChartOfAccounts_JellyERP', 'LinkedAccounts_Retaila', 'ChartOfAccounts_Retaila', 'CompaniesManager', 'LocationsManager', 'Options', 'ProductsManager_Medicines', 'Categories_Medicines', 'Companies_Medicines') order by name")
                        For Each row As DataRow In dt.Rows
                            ' Table names are wrapped in square brackets so names with spaces or
                            ' reserved words still form valid SQL.
                            dbConn.ExecuteNonQuery("Delete from [" & row("name") & "]")
                        Next

                    Else
                        ' Partial flush also keeps Companies, Categories and Units, and
                        ' ProductsManager is not emptied; only its stock quantity and value are
                        ' set to 0.
                        Dim dt As DataTable = dbConn.ExecuteDataTable("SELECT Table_Name as name From INFORMATION_SCHEMA.TABLES where Table_Name not in ('LinkedAccounts', 'ChartOfAccounts', 'LinkedAccounts_JellyERP', 'ChartOfAccounts_JellyERP', 'LinkedAccounts_Retaila', 'ChartOfAccounts_Retaila', 'CompaniesManager', 'LocationsManager', 'Options', 'ProductsManager_Medicines', 'Categories_Medicines', 'Companies_Medicines','Companies','Categories','Units') order by name")
                        For Each row As DataRow In dt.Rows
                            If row("name") = "ProductsManager" Then
                                dbConn.ExecuteNonQuery("update ProductsManager set CurrentStockLoose = 0 , CurrentValue = 0 ")
                            Else
                                dbConn.ExecuteNonQuery("Delete from [" & row("name") & "]")
                            End If

                        Next
                    End If
                Else

                    If isproductlistdelete = True Then

                        Dim dt As DataTable = dbConn.ExecuteDataTable("select name from sys.tables where name not in ('LinkedAccounts', 'ChartOfAccounts', 'LinkedAccounts_JellyERP', 'ChartOfAccounts_JellyERP', 'LinkedAccounts_Retaila', 'ChartOfAccounts_Retaila', 'CompaniesManager', 'LocationsManager', 'Options', 'ProductsManager_Medicines', 'Categories_Medicines', 'Companies_Medicines') order by name")
                        For Each row As DataRow In dt.Rows
                            dbConn.ExecuteNonQuery("Delete from [" & row("name") & "]")
                        Next
                    Else
                        Dim dt As DataTable = dbConn.ExecuteDataTable("select name from sys.tables where name not in ('LinkedAccounts', 'ChartOfAccounts', 'LinkedAccounts_JellyERP', 'ChartOfAccounts_JellyERP', 'LinkedAccounts_Retaila', 'ChartOfAccounts_Retaila', 'CompaniesManager', 'LocationsManager', 'Options', 'ProductsManager_Medicines', 'Categories_Medicines', 'Companies_Medicines','Companies','Categories','Units') order by name")
                        For Each row As DataRow In dt.Rows
                            If row("name") = "ProductsManager" Then
                                dbConn.ExecuteNonQuery("update ProductsManager set CurrentStockLoose = 0 , CurrentValue = 0 ")
                            Else
                                dbConn.ExecuteNonQuery("Delete from [" & row("name") & "]")
                            End If
                        Next
                    End If
                End If
                ' ChartOfAccounts and LinkedAccounts were skipped by the loops above. Here they
                ' are emptied and refilled from one of two template tables, chosen by the global
                ' custom-setup flag. Insert ... Select * needs each template to have the same
                ' column layout as its target.
                If g_bCustomChartOfAccountsSetup = True Then
                    dbConn.ExecuteNonQuery("Delete From ChartOfAccounts")
                    dbConn.ExecuteNonQuery("Delete From LinkedAccounts")
                    dbConn.ExecuteNonQuery("Insert Into ChartOfAccounts Select * From ChartOfAccounts_JellyERP")
                    dbConn.ExecuteNonQuery("Insert Into LinkedAccounts Select * From LinkedAccounts_JellyERP")
                Else
                    dbConn.ExecuteNonQuery("Delete From ChartOfAccounts")
                    dbConn.ExecuteNonQuery("Delete From LinkedAccounts")
                    dbConn.ExecuteNonQuery("Insert Into ChartOfAccounts Select * From ChartOfAccounts_Retaila")
                    dbConn.ExecuteNonQuery("Insert Into LinkedAccounts Select * From LinkedAccounts_Retaila")
                End If


                ' Only the row whose Code is '1' survives in each manager table; for example,
                ' codes 1, 2 and 5 leave just 1.
                dbConn.ExecuteNonQuery("Delete From CompaniesManager Where Code <> '1'")
                dbConn.ExecuteNonQuery("Delete From LocationsManager Where Code <> '1'")

                ShowMessageToast(Me, "Database Flushed.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, ToastIcon.Information)

            Else
                ' Declining the prompt rolls back the unused transaction, and Return still runs
                ' the Finally block, so the connection is closed.
                dbConn.RollbackTransaction()
                Return
            End If
            dbConn.CommitTransaction()

            ' After the commit, the in-memory linked accounts and global options are reloaded from
            ' the reset tables, and open tabs are closed so none shows deleted data.
            FillLinkedAccountsDataSet()
            Utility.GlobalOptions.LoadOptions()
            CloseAllTabs()


        Catch ex As Exception
            ' A failure in any delete or insert undoes the whole flush, since every statement
            ' shares the one transaction.
            dbConn.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            dbConn.Close()
        End Try
    End Sub
    Public Function VerifyLogin(ByVal UserName As String, ByVal Password As String) As Boolean
        Dim ds As New DataSet
        Dim dbConn As New DBConn
        Dim strSQL As String = ""

        Try
            dbConn.Open()

            ' Only an active user with role 'Admin' qualifies; single quotes in the login are
            ' doubled so they stay inside the string literal.
            strSQL = "Select Password From EmployeeManager Where Login='" & UserName.Replace("'", "''") & "' And Role = 'Admin' And IsActive=1 "


            Dim ob As Object = dbConn.ExecuteScalar(strSQL)
            ' No matching row or an empty stored password gives False; on an exception the message
            ' is shown and the function falls through to its default False result.
            If Not ob Is Nothing AndAlso ob.ToString.Trim <> "" Then
                If Password = ob Then
                    Return True
                Else : Return False
                End If
            Else : Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Clears the credentials and the checkbox each time the form loads, so entries from an earlier
    ''' use are not reused.
    ''' </summary>
    Private Sub FlushDataBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPassword.Text = ""
        txtuserName.Text = ""
        btnOk.Enabled = True
        btnCancel.Enabled = True
        ckproductlist.Checked = False
    End Sub
End Class
