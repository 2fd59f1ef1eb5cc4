''' <summary>
''' Adds one account under the account selected in ChartOfAccounts. The caller sets the parent and
''' the new account's depth, type, side and leaf flag before ShowDialog; the dialog asks only for
''' the name and description, and its result is OK only once the account is in the chart.
''' </summary>
Public Class AddNewAccount
    ''' <summary>
    ''' The parent's tree node. Its Tag carries the parent's fields as ChartOfAccounts packs them.
    ''' </summary>
    Public SelectedNode As DevExpress.XtraTreeList.Nodes.TreeListNode
    ''' <summary>
    ''' Depth of the new account: the parent's depth plus one.
    ''' </summary>
    Public AccountLevel As Integer
    Public ParentAccountCode As String
    Public AccountType As String
    Public DebitorOrCreditor As mdlGeneral.AccountTypes
    ''' <summary>
    ''' 1 when the new account is on the last level (3) and so can take postings, else 0.
    ''' </summary>
    Public LeafNode As Integer

    Private Sub AddNewAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The parent's name is the fifth field of its node's Tag.
        Me.txtParentAccount.Text = ParentAccountCode & " - " & System.Uri.UnescapeDataString(SelectedNode.Tag.ToString().Split(New Char() {":"c})(4))
        Me.txtAccountType.Text = AccountType & " (" & DebitorOrCreditor.ToString() & ")"
    End Sub

    ''' <summary>
    ''' Takes the parent's next child code and writes the account with the depth, type, side and
    ''' leaf flag the caller gave. The dialog closes with OK only when the insert went through; an
    ''' empty name or a failed insert keeps it open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Me.txtAccountName.Text = "" Then
            mdlGeneral.ShowMessageToast(Me, "Please enter Account Name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Me.txtAccountName.Focus()
            Exit Sub
        End If

        Try
            Dim AccountCode As String = GetNewAccountCode(ParentAccountCode)
            Add_ChartOfAccounts(AccountCode, 0, 0, ParentAccountCode, "", Me.txtAccountName.Text, Me.txtDescription.Text, 0, 0, DebitorOrCreditor.ToString(), _
                                AccountType, False, LeafNode = 1, AccountLevel, False, g_SelectedCompanyCode)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
