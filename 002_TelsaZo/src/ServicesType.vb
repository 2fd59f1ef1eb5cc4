Public Class ServicesType

    Private Sub ServicesType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing first keeps a repeated load from doubling the entries.
        lstCategories.Items.Clear()
        ' With Sorted on, the ListBox orders items itself, so categories added later by
        ' btnAdd_Click fall into place without a reload.
        lstCategories.Sorted = True
        Dim db As New DBConn
        Try
            db.Open()

            Dim dt As DataTable
            dt = db.ExecuteDataTable("Select ServicesCatigories From ServicesCatigory Order By ServicesCatigories")

            For Each dr As DataRow In dt.Rows
                lstCategories.Items.Add(dr("ServicesCatigories"))
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Close runs in Finally, so the connection is released even when Open or the query
            ' throws.
            db.Close()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim db As New DBConn
        Try
            ' Only an exactly empty box is skipped; the starting prompt text or spaces still go to
            ' the database.
            If txtCategory.Text <> String.Empty Then
                db.Open()
                db.AddParameter("@Name", txtCategory.Text)
                db.ExecuteNonQuery("Insert Into ServicesCatigory (ServicesCatigories) Values(@Name)")
                ' Reached only when the insert did not throw, so a failed insert leaves the list
                ' and the typed text as they were.
                lstCategories.Items.Add(txtCategory.Text)
                txtCategory.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' An index of -1 means nothing is selected, and then no connection is opened.
        If lstCategories.SelectedIndex > -1 Then
            Dim db As New DBConn
            Try
                db.Open()
                db.AddParameter("@Name", CStr(lstCategories.SelectedItem))
                db.ExecuteNonQuery("Delete From ServicesCatigory Where ServicesCatigories=@Name")
                ' Removed only once the delete returned without error.
                lstCategories.Items.Remove(lstCategories.SelectedItem)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
