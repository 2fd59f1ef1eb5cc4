Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
''' <summary>
''' Shows a company's chart of accounts as a tree and edits the selected account. PopulateTree
''' rebuilds the tree from the account list. Clicking a node runs SetClickedNode, which fills the
''' private fields and the detail panel from that node's Tag string. The New, Update and Delete
''' handlers then act on those fields and rebuild the tree afterwards.
''' </summary>
Public Class ChartOfAccounts
    ''' <summary>
    ''' The node last loaded by SetClickedNode. While it is Nothing, New and Delete refuse to act.
    ''' </summary>
    Private SelectedNode As DevExpress.XtraTreeList.Nodes.TreeListNode
    ''' <summary>
    ''' The depth taken from the Tag's first field, kept as text. btnNew_Click adds 1 to it, which
    ''' VB converts to a number, so "2" becomes 3.
    ''' </summary>
    Private AccountLevel As String
    Private AccountType As String
    Private ParentAccountCode As String
    Private AccountCode As String
    ''' <summary>
    ''' Set from the Tag's last field. Any text other than "Debitor", in any case, becomes Creditor.
    ''' </summary>
    Private DebitorOrCreditor As mdlGeneral.AccountTypes
    Private LeafNode As String
    Private bFirstTime As Boolean = True
    Private BoldFont As Font
    ''' <summary>
    ''' One row per account of the selected company, keyed on AccountCode so the balance helpers can
    ''' use Rows.Find.
    ''' </summary>
    Private dsAccounts As New DataSet
    ''' <summary>
    ''' Holds the Equity and Assets accounts that are not the parent of any account.
    ''' </summary>
    Private dsEquityAssetsAccounts As New DataSet

    ''' <summary>
    ''' Reloads both datasets, then clears and rebuilds the tree with nested loops for depths 0 to
    ''' 4. A row is placed under a parent only if its ParentAccountCode matches the parent's
    ''' AccountCode and its AccountType matches the parent's type. Rows deeper than level 4 are
    ''' never shown.
    ''' </summary>
    Private Sub PopulateTree()
        Try
            ' Refreshes the balance datasets on every rebuild, so they match the tree just drawn.
            PopulateAccountsDataSet()
            coatree.Nodes.Clear()
            Dim dataTable As DataTable = mdlGeneral.Get_ChartOfAccounts_List(mdlGeneral.g_SelectedCompanyCode)
            ' Root accounts must have depth 0 and parent code '0'. A row that has only one of
            ' these never becomes a root.
            Dim rootLevelRows As DataRow() = dataTable.Select("DepthLevel='0' AND ParentAccountCode='0'")
            For Each rootLevelRow As DataRow In rootLevelRows
                Dim parentNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                ' The first argument is Nothing, so the node starts without data; -1 appends it at
                ' the top level.
                parentNode = coatree.AppendNode(parentNode, -1)
                Dim AccountCodeStr As String() = rootLevelRow("AccountCode").ToString().Split(New Char() {"-"c})
                ' Shows only the last dash-separated part of the code. For example, code
                ' "100-200-300" with name Cash displays as "300 - Cash".
                parentNode.SetValue("name", AccountCodeStr(AccountCodeStr.Length() - 1) & " - " & rootLevelRow("Name"))
                ' Packs the whole row into a colon-separated Tag with the fields level, type,
                ' parent code, code, name, leaf flag, description, opening balance and
                ' debitor/creditor, the name and description URI-escaped so a colon in them stays
                ' in its field. SetClickedNode and coatree_NodeCellStyle read these fields by
                ' position, so this order must stay the same.
                parentNode.Tag = "0:" & rootLevelRow("AccountType") & _
                    ":" & rootLevelRow("ParentAccountCode") & ":" & rootLevelRow("AccountCode") & ":" & System.Uri.EscapeDataString(rootLevelRow("Name").ToString()) & ":" & rootLevelRow("LeafNode") & ":" & System.Uri.EscapeDataString(rootLevelRow("Description").ToString()) & ":" & rootLevelRow("OpeningBalance") & ":" & rootLevelRow("DebitorOrCreditor")

                ' Each level is found by filtering the full table again, with the parent's code
                ' and type quoted as text in the filter expression.
                Dim level1Rows As DataRow() = dataTable.Select("DepthLevel=1 AND ParentAccountCode='" & rootLevelRow("AccountCode") & "' AND AccountType='" & rootLevelRow("AccountType") & "'")
                For Each level1Row As DataRow In level1Rows
                    Dim level1Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                    level1Node = coatree.AppendNode(level1Node, parentNode)
                    AccountCodeStr = level1Row("AccountCode").ToString().Split(New Char() {"-"c})
                    level1Node.SetValue("name", AccountCodeStr(AccountCodeStr.Length() - 1) & " - " & level1Row("Name"))
                    level1Node.Tag = "1:" & level1Row("AccountType") & ":" & level1Row("ParentAccountCode") & ":" & level1Row("AccountCode") & ":" & System.Uri.EscapeDataString(level1Row("Name").ToString()) & ":" & level1Row("LeafNode") & ":" & System.Uri.EscapeDataString(level1Row("Description").ToString()) & ":" & level1Row("OpeningBalance") & ":" & level1Row("DebitorOrCreditor")

                    Dim level2Rows As DataRow() = dataTable.Select("DepthLevel=2 AND ParentAccountCode='" & level1Row("AccountCode") & "' AND AccountType='" & level1Row("AccountType") & "'")
                    For Each level2Row As DataRow In level2Rows
                        Dim level2Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                        level2Node = coatree.AppendNode(level2Node, level1Node)
                        AccountCodeStr = level2Row("AccountCode").ToString().Split(New Char() {"-"c})
                        level2Node.SetValue("name", AccountCodeStr(AccountCodeStr.Length() - 1) & " - " & level2Row("Name"))
                        level2Node.Tag = "2:" & level2Row("AccountType") & ":" & level2Row("ParentAccountCode") & ":" & level2Row("AccountCode") & ":" & System.Uri.EscapeDataString(level2Row("Name").ToString()) & ":" & level2Row("LeafNode") & ":" & System.Uri.EscapeDataString(level2Row("Description").ToString()) & ":" & level2Row("OpeningBalance") & ":" & level2Row("DebitorOrCreditor")

                        Dim level3Rows As DataRow() = dataTable.Select("DepthLevel=3 AND ParentAccountCode='" & level2Row("AccountCode") & "' AND AccountType='" & level2Row("AccountType") & "'")
                        For Each level3Row As DataRow In level3Rows
                            Dim level3Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                            level3Node = coatree.AppendNode(level3Node, level2Node)
                            AccountCodeStr = level3Row("AccountCode").ToString().Split(New Char() {"-"c})
                            level3Node.SetValue("name", AccountCodeStr(AccountCodeStr.Length() - 1) & " - " & level3Row("Name"))
                            level3Node.Tag = "3:" & level3Row("AccountType") & ":" & level3Row("ParentAccountCode") & ":" & level3Row("AccountCode") & ":" & System.Uri.EscapeDataString(level3Row("Name").ToString()) & ":" & level3Row("LeafNode") & ":" & System.Uri.EscapeDataString(level3Row("Description").ToString()) & ":" & level3Row("OpeningBalance") & ":" & level3Row("DebitorOrCreditor")

                            Dim level4Rows As DataRow() = dataTable.Select("DepthLevel=4 AND ParentAccountCode='" & level3Row("AccountCode") & "' AND AccountType='" & level3Row("AccountType") & "'")
                            For Each level4Row As DataRow In level4Rows
                                Dim level4Node As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                                level4Node = coatree.AppendNode(level4Node, level3Node)
                                AccountCodeStr = level4Row("AccountCode").ToString().Split(New Char() {"-"c})
                                level4Node.SetValue("name", AccountCodeStr(AccountCodeStr.Length() - 1) & " - " & level4Row("Name"))
                                level4Node.Tag = "4:" & level4Row("AccountType") & ":" & level4Row("ParentAccountCode") & ":" & level4Row("AccountCode") & ":" & System.Uri.EscapeDataString(level4Row("Name").ToString()) & ":" & level4Row("LeafNode") & ":" & System.Uri.EscapeDataString(level4Row("Description").ToString()) & ":" & level4Row("OpeningBalance") & ":" & level4Row("DebitorOrCreditor")
                            Next
                        Next
                    Next
                Next
            Next
            coatree.ExpandAll()
            If Not SelectedNode Is Nothing Then
                SelectedNode.Selected = True
            End If
        Catch ex As Exception
            ' Any failure while loading is shown to the user as a toast. The tree may then stay
            ' partly built.
            mdlGeneral.ShowMessageToast(Me, ex.Message, LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Loads two snapshots for the selected company: per-account balances for the roll-up helpers,
    ''' and the Equity/Assets leaf list. Errors show a message box and leave the datasets as they
    ''' were filled so far.
    ''' </summary>
    Private Sub PopulateAccountsDataSet()
        Try
            dsAccounts.Clear()
            Dim sSql As String
            ' ClosingBalance here already includes the opening balance. For example, stored values
            ' 50 closing and 100 opening read as 150.
            sSql = "Select AccountCode, OpeningBalance, ClosingBalance+OpeningBalance as ClosingBalance, ParentAccountCode, LeafNode From ChartOfAccounts Where CompanyCode= " & CInt(mdlGeneral.g_SelectedCompanyCode)
            FillDataSet(Me.dsAccounts, "Accounts", sSql)

            ' Rows.Find in the balance functions needs this primary key. Without it, they throw.
            dsAccounts.Tables("Accounts").PrimaryKey = New DataColumn() {dsAccounts.Tables("Accounts").Columns("AccountCode")}

            dsEquityAssetsAccounts.Clear()
            ' The NOT IN subquery keeps only accounts that are no company's parent, so only leaf
            ' accounts are listed.
            sSql = "SELECT AccountCode, DebitorOrCreditor, AccountType From ChartOfAccounts WHERE AccountType IN ('Equity', 'Assets') And accountcode not in (select distinct parentaccountcode from chartofaccounts) And CompanyCode= " & CInt(mdlGeneral.g_SelectedCompanyCode)
            FillDataSet(Me.dsEquityAssetsAccounts, "EquityAssetsAccounts", sSql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, mdlGeneral.g_ApplicationTitle)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Rolls balances up the tree, starting from every row whose parent code is '0'. The helpers
    ''' overwrite the loaded values in place, so running this twice on the same load counts each
    ''' child twice. It needs a fresh PopulateAccountsDataSet before each run.
    ''' </summary>
    Private Sub CalculateBalances()
        Dim RootLevelRows As New DataView(dsAccounts.Tables("Accounts"))
        RootLevelRows.RowFilter = "ParentAccountCode='0'"

        For Each rootLevelRow As DataRowView In RootLevelRows
            CalculateAccountClosingBalance(rootLevelRow("AccountCode"))
            CalculateAccountOpeningBalance(rootLevelRow("AccountCode"))
        Next
    End Sub

    ''' <summary>
    ''' Post-order recursion. Each child's subtotal is computed first and then added into this
    ''' account's own row. A leaf has no children and returns its loaded value unchanged. For
    ''' example, a parent at 10 with leaf children at 5 and 7 ends at 22. An AccountCode with no row
    ''' makes Rows.Find return Nothing, and reading Item then throws.
    ''' </summary>
    Private Function CalculateAccountClosingBalance(ByVal AccountCode As String) As Double
        Dim childAccounts As New DataView(dsAccounts.Tables("Accounts"))
        childAccounts.RowFilter = "ParentAccountCode='" & AccountCode & "'"

        If childAccounts.Count > 0 Then
            For Each childAccount As DataRowView In childAccounts
                ' The row is looked up again on each pass, so each addition builds on the value
                ' stored by the previous child.
                Dim dr As DataRow = dsAccounts.Tables("Accounts").Rows.Find(AccountCode)
                dr.Item("ClosingBalance") = dr.Item("ClosingBalance") + CalculateAccountClosingBalance(childAccount("AccountCode"))
            Next
        End If

        Dim result As Double = dsAccounts.Tables("Accounts").Rows.Find(AccountCode).Item("ClosingBalance")
        Return result
    End Function

    ''' <summary>
    ''' Same roll-up as the closing balance, applied to the OpeningBalance column.
    ''' </summary>
    Private Function CalculateAccountOpeningBalance(ByVal AccountCode As String) As Double
        Dim childAccounts As New DataView(dsAccounts.Tables("Accounts"))
        childAccounts.RowFilter = "ParentAccountCode='" & AccountCode & "'"

        If childAccounts.Count > 0 Then
            For Each childAccount As DataRowView In childAccounts
                Dim dr As DataRow = dsAccounts.Tables("Accounts").Rows.Find(AccountCode)
                dr.Item("OpeningBalance") = dr.Item("OpeningBalance") + CalculateAccountOpeningBalance(childAccount("AccountCode"))
            Next
        End If

        Dim result As Double = dsAccounts.Tables("Accounts").Rows.Find(AccountCode).Item("OpeningBalance")
        Return result
    End Function

    ''' <summary>
    ''' Returns the stored value as it stands. It is a rolled-up total only after CalculateBalances
    ''' has run on the current load. An unknown code throws.
    ''' </summary>
    Public Function GetSummarizedClosingBalance(ByVal AccountCode As String) As Double
        Return dsAccounts.Tables("Accounts").Rows.Find(AccountCode).Item("ClosingBalance")
    End Function

    Public Function GetSummarizedOpeningBalance(ByVal AccountCode As String) As Double
        Return dsAccounts.Tables("Accounts").Rows.Find(AccountCode).Item("OpeningBalance")
    End Function

    ''' <summary>
    ''' Makes the tree read-only and disables New, Update and Delete when the accounting module flag
    ''' is off. It then builds the tree once.
    ''' </summary>
    Private Sub ChartOfAccounts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.coatree.OptionsBehavior.Editable = False
        If Not mdlGeneral.g_bAccountingModule Then
            Me.btnNew.Enabled = False
            Me.btnUpdate.Enabled = False
            Me.btnDelete.Enabled = False
        End If
        PopulateTree()
        bFirstTime = False
    End Sub

    ''' <summary>
    ''' Does nothing when no node is selected; otherwise it reads Selection item 0. It copies the Tag
    ''' fields into the private fields and the detail controls, then decides which fields the user
    ''' may edit.
    ''' </summary>
    Public Sub SetClickedNode()
        Dim clickedNode As TreeListMultiSelection = coatree.Selection
        If clickedNode.Count = 0 Then Exit Sub
        Dim TagArr() As String = clickedNode.Item(0).Tag.ToString().Split(New Char() {":"c})
        Me.AccountLevel = TagArr(0)
        Me.AccountType = TagArr(1)
        Me.ParentAccountCode = TagArr(2)
        Me.AccountCode = TagArr(3)
        Me.LeafNode = TagArr(5)
        ' Only a case-insensitive "DEBITOR" gives Debitor. Anything else, including an empty
        ' field, gives Creditor.
        Me.DebitorOrCreditor = (IIf(TagArr(8).ToUpper = "DEBITOR", mdlGeneral.AccountTypes.Debitor, mdlGeneral.AccountTypes.Creditor))

        Me.txtAccountCode.Text = Me.AccountCode
        Dim PathArr() As String = Me.AccountCode.Split(New Char() {"-"c})
        Dim len As Integer = PathArr.Length
        Me.txtAccountName.Text = System.Uri.UnescapeDataString(TagArr(4))
        Me.txtDescription.Text = System.Uri.UnescapeDataString(TagArr(6))
        Me.txtAccountBalance.Text = TagArr(7)
        If DebitorOrCreditor = mdlGeneral.AccountTypes.Debitor Then rdDebitor.Checked = True Else rdCreditor.Checked = True

        ' The debitor/creditor choice can only be changed for ASSETS and EQUITY accounts. For any
        ' other type, the radio buttons just display the stored value.
        If AccountType.ToUpper = "ASSETS" Or AccountType.ToUpper = "EQUITY" Then
            rdCreditor.Enabled = True
            rdDebitor.Enabled = True
        Else
            rdCreditor.Enabled = False
            rdDebitor.Enabled = False
        End If

        Me.SelectedNode = clickedNode.Item(0)

        ' VB evaluates And before Or. So the name and description are locked for system accounts
        ' when custom setup is off, and always for 3-character codes. For example, code "100"
        ' stays read-only even with custom setup on.
        If Not mdlGeneral.g_bCustomChartOfAccountsSetup And mdlGeneral.IsSystemAccount(AccountCode, mdlGeneral.g_SelectedCompanyCode) Or AccountCode.Length = 3 Then
            Me.txtAccountName.Properties.ReadOnly = True
            Me.txtDescription.ReadOnly = True
        Else
            Me.txtAccountName.Properties.ReadOnly = False
            Me.txtDescription.ReadOnly = False
        End If
        ' The opening balance is never editable here, whatever the account is.
        Me.txtAccountBalance.Properties.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Any click on the tree reloads the detail panel from the current selection.
    ''' </summary>
    Private Sub coatree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles coatree.Click
        SetClickedNode()
    End Sub

    ''' <summary>
    ''' Checks run in order: an account must be selected, the parent must not be a system account
    ''' (unless custom setup is on), and its closing balance must be zero. Only then does it open
    ''' the add dialog with the child's depth, parent code, type and side.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If SelectedNode Is Nothing Then
            mdlGeneral.ShowMessageToast(Me, "Please select some account under which you want to create new account.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If Not mdlGeneral.g_bCustomChartOfAccountsSetup And mdlGeneral.IsSystemAccount(AccountCode, mdlGeneral.g_SelectedCompanyCode) Then
            mdlGeneral.ShowMessageToast(Me, "Accounts under system accounts are not supported.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        ' The balance is fetched fresh for the company, not taken from dsAccounts. A parent with
        ' any non-zero balance, positive or negative, is refused.
        If mdlGeneral.GetAccountClosingBalance(AccountCode, mdlGeneral.g_SelectedCompanyCode) <> 0 Then
            mdlGeneral.ShowMessageToast(Me, "The selected account has non-zero closing balance.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        Dim frmAddNewAccount As New AddNewAccount
        frmAddNewAccount.SelectedNode = Me.SelectedNode
        frmAddNewAccount.AccountLevel = AccountLevel + 1
        frmAddNewAccount.ParentAccountCode = AccountCode
        frmAddNewAccount.AccountType = AccountType
        frmAddNewAccount.DebitorOrCreditor = Me.DebitorOrCreditor

        ' A child created at depth 3 is flagged as a leaf (1). Shallower children get 0. For
        ' example, a parent at level "2" gives 2 + 1 = 3, so LeafNode is 1.
        If AccountLevel + 1 = 3 Then
            frmAddNewAccount.LeafNode = 1
        Else
            frmAddNewAccount.LeafNode = 0
        End If

        ' The tree is rebuilt only if the dialog returns OK. Cancelling leaves it as it was.
        If frmAddNewAccount.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PopulateTree()
        End If
    End Sub

    Private Sub hpExpd_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hpExpd.OpenLink
        coatree.ExpandAll()
    End Sub
    Private Sub hpCollp_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hpCollp.OpenLink
        coatree.CollapseAll()
    End Sub

    ''' <summary>
    ''' Saves the detail panel to the account whose code is in the read-only code box. That box
    ''' holds the code of the last clicked node. It then rebuilds the tree and confirms with a
    ''' toast.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Not ValidateControls() Then Exit Sub
        Dim DebitorOrCreditor As String
        ' This local shadows the field of the same name and sends the radio choice as the text
        ' "Debitor" or "Creditor".
        DebitorOrCreditor = IIf(Me.rdDebitor.Checked = True, "Debitor", "Creditor")
        ' The balance text sent here may already have been replaced with "0.0" by
        ' ValidateControls.
        Update_ChartOfAccounts(Me.txtAccountCode.Text, Me.txtAccountName.Text, Me.txtDescription.Text, Me.txtAccountBalance.Text, DebitorOrCreditor, g_SelectedCompanyCode)
        PopulateTree()
        mdlGeneral.ShowMessageToast(Me, "Account Info Updated.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
    End Sub

    ''' <summary>
    ''' Fails only when the account name is empty. A non-empty balance that is not numeric is
    ''' silently replaced with "0.0", and the check still passes. For example, "abc" becomes "0.0".
    ''' An empty balance is left empty.
    ''' </summary>
    Function ValidateControls() As Boolean
        If (Me.txtAccountName.Text = "") Then
            mdlGeneral.ShowMessageToast(Me, "Please enter Account Name", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Me.txtAccountName.Focus()
            Return False

        ElseIf Me.txtAccountBalance.Text <> "" Then
            If mdlGeneral.IsNumeric(Me.txtAccountBalance.Text) = False Then
                Me.txtAccountBalance.Text = "0.0"
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Draws root accounts (depth field 0 in the Tag) in bold. A Tag that is missing or cannot be
    ''' parsed is ignored, so that node keeps the normal font.
    ''' </summary>
    Private Sub coatree_NodeCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles coatree.NodeCellStyle
        Try
            If e.Node.Tag IsNot Nothing Then
                Dim TagArr() As String = e.Node.Tag.ToString().Split(New Char() {":"c})
                Dim DepthLevel As Integer = CInt(TagArr(0))
                If DepthLevel = 0 Then
                    Dim fnt As Font = e.Appearance.Font
                    If BoldFont Is Nothing Then BoldFont = New Font(fnt, FontStyle.Bold)
                    e.Appearance.Font = BoldFont
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs its checks in order and stops at the first failure: nothing selected, root account
    ''' (3-character code), system account without custom setup, child accounts, and journal
    ''' entries. Only an account that passes all five is deleted, and then the tree is rebuilt.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If SelectedNode Is Nothing Then
            mdlGeneral.ShowMessageToast(Me, "Please select some account to be deleted.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        ' Root accounts are recognised by code length alone. Any 3-character code counts as a root
        ' here.
        If Len(AccountCode) = 3 Then
            mdlGeneral.ShowMessageToast(Me, "Root level accounts can not be deleted.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If Not mdlGeneral.g_bCustomChartOfAccountsSetup And mdlGeneral.IsSystemAccount(AccountCode, mdlGeneral.g_SelectedCompanyCode) Then
            mdlGeneral.ShowMessageToast(Me, "System default accounts can not be deleted.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        ' The child count comes from the database for this company, not from the tree on screen.
        If mdlGeneral.GetAccountsChildCount(AccountCode, CInt(mdlGeneral.g_SelectedCompanyCode)) > 0 Then
            mdlGeneral.ShowMessageToast(Me, "This account can not be deleted as it has child accounts.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        If mdlGeneral.AccountExistsInJournal(AccountCode, CInt(g_SelectedCompanyCode)) Then
            mdlGeneral.ShowMessageToast(Me, "This Account can not be deleted as it has transactions in Journal.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            Exit Sub
        End If

        Delete_ChartOfAccounts(AccountCode, g_SelectedCompanyCode)
        SelectedNode = Nothing
        PopulateTree()
        mdlGeneral.ShowMessageToast(Me, "Account Deleted.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
    End Sub

    Private Sub GroupControl2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupControl2.Paint

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The Refresh link reloads everything from the database through PopulateTree.
    ''' </summary>
    Private Sub HyperLinkEdit1_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEdit1.OpenLink
        PopulateTree()
    End Sub

    Private Sub coatree_CellValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraTreeList.CellValueChangedEventArgs) Handles coatree.CellValueChanging

    End Sub


    Private Sub coatree_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles coatree.Paint

    End Sub
End Class
