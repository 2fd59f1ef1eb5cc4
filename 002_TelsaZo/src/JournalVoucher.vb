''' <summary>
''' Shows the lines of one journal voucher, as the saving screen collected them in
''' g_AccountsListForVoucher, with their debit and credit totals. The callers open it in view mode,
''' where nothing can be edited.
''' </summary>
Public Class JournalVoucher
    Public bViewMode As Boolean = False
    Public AccountsListForVoucher As List(Of Utility.AccountInfoForVoucher)
    ''' <summary>
    ''' Journal ID of the lines, shown in the title; -1 when the caller's save never got an ID.
    ''' </summary>
    Public VoucherID As Long = -1

    Private Sub JournalVoucher_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Journal Voucher # " & VoucherID

        Dim dt As New DataTable("Voucher")
        dt.Columns.Add("Account Code", GetType(String))
        dt.Columns.Add("Account Name", GetType(String))
        dt.Columns.Add("Narration", GetType(String))
        dt.Columns.Add("Debit", GetType(Double))
        dt.Columns.Add("Credit", GetType(Double))

        Dim TotalDebit, TotalCredit As Double
        For Each Line As Utility.AccountInfoForVoucher In AccountsListForVoucher
            dt.Rows.Add(Line.AccountCode, Line.AccountName, Line.Narration, Line.Debit, Line.Credit)
            TotalDebit += Line.Debit
            TotalCredit += Line.Credit
        Next

        Me.GridControl1.DataSource = dt
        For Each FieldName As String In New String() {"Debit", "Credit"}
            Me.GridView1.Columns(FieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Me.GridView1.Columns(FieldName).DisplayFormat.FormatString = "0.00"
        Next
        Me.GridView1.OptionsBehavior.Editable = Not bViewMode
        Me.txtTotalDebit.Text = Format(TotalDebit, "0.00")
        Me.txtTotalCredit.Text = Format(TotalCredit, "0.00")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
