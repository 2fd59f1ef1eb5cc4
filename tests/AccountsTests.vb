' These tests drive the chart-of-accounts screen and the system-accounts dialog through their real
' forms, then read the database to check what was saved. StartWithAccounting must run first in
' each test, because it turns the accounting option on. Account nodes are found by their code with
' FindAccount. ClickAccount focuses a node and lets the screen load it, so the screen's buttons
' act on that account. Modal dialogs are filled in inside an Answering callback. The toast texts
' are read with Toasts while the dialog is still up, since Toasts sees only the hint forms open at
' that moment.
Imports TelsaZo

''' <summary>The chart of accounts and the system accounts screens, with the accounting module on.</summary>
Public Class AccountsTests

    ''' <summary>The texts of the toasts showing now.</summary>
    Friend Shared Function Toasts() As List(Of String)
        ' Only forms whose type name is HintForm count, and every Label on them is taken. A toast
        ' that has already closed is missed, so call this right after the action that raises it.
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "HintForm").SelectMany(Function(f) f.Controls.OfType(Of Label)()).Select(Function(l) l.Text).ToList()
    End Function

    Private Shared Function StartWithAccounting() As Program
        Dim App As New Program
        ' The option is written to the table first and then reloaded, because the screens read the
        ' cached global options, not the table.
        Program.Execute("Update Options Set Value='1' Where Name='EnableAccounting'")
        Utility.GlobalOptions.LoadOptions()
        Return App
    End Function

    ''' <summary>The tree node of an account (its Tag holds the code as the fourth field), or Nothing.</summary>
    Private Shared Function FindAccount(ByVal Nodes As DevExpress.XtraTreeList.Nodes.TreeListNodes, ByVal Code As String) As DevExpress.XtraTreeList.Nodes.TreeListNode
        For Each Node As DevExpress.XtraTreeList.Nodes.TreeListNode In Nodes
            ' The search is depth-first, and the first node whose fourth colon-separated Tag field
            ' equals Code wins. Each node's Tag must have at least four fields, or the indexing
            ' throws.
            Dim Found = If(CStr(Node.Tag).Split(":"c)(3) = Code, Node, FindAccount(Node.Nodes, Code))
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Private Shared Sub ClickAccount(ByVal Chart As ChartOfAccounts, ByVal Code As String)
        Chart.coatree.FocusedNode = FindAccount(Chart.coatree.Nodes, Code)
        ' The screen's edit fields and buttons work on the node that SetClickedNode picks up.
        ' Focusing alone is not enough, so the two steps must come in this order.
        Chart.SetClickedNode()
    End Sub

    <Fact>
    Public Sub ChartOfAccountsAddsUpdatesAndDeletesAnAccount()
        Using App = StartWithAccounting()
            Dim Chart = App.Open(Of ChartOfAccounts)(App.Main.mnuChartOfAccounts)
            ClickAccount(Chart, "500-002-001")
            Dim Results As New List(Of DialogResult), Refused As List(Of String) = Nothing, Parent As String = Nothing
            ' Inside the dialog, the first save has no name, so it stays open with result None and
            ' shows a toast. The second save, with a name, gives OK, which makes "None OK".
            Answering(AddressOf Chart.btnNew.PerformClick, OnDialog:=
                Sub(Dialog)
                    Dim Add = DirectCast(Dialog, AddNewAccount)
                    Parent = Add.txtParentAccount.Text
                    Add.btnSave.PerformClick()
                    Results.Add(Add.DialogResult)
                    Refused = Toasts()
                    Add.txtAccountName.Text = "Overtime"
                    Add.txtDescription.Text = "Extra hours"
                    Add.btnSave.PerformClick()
                    Results.Add(Add.DialogResult)
                    ' If the second save did not close the dialog, Answering's job would never
                    ' return, so it is closed here.
                    If Add.DialogResult <> DialogResult.OK Then Add.Close()
                End Sub)
            Assert.Equal("None OK", String.Join(" ", Results))
            Assert.Contains("Please enter Account Name", Refused)
            Assert.Equal("500-002-001 - Salaries and Wages", Parent)
            Dim Row = Program.Query("Select * From ChartOfAccounts Where Name='Overtime'").Rows.Cast(Of DataRow).Single()
            ' The new code is the parent's code plus "-002", the next child after the existing
            ' 500-002-001-001. Its four segments give DepthLevel 3, and it has no children, so
            ' LeafNode is 1.
            Assert.Equal({"500-002-001-002", "500-002-001", "Expenses", "Debitor", "Extra hours"}, {Row("AccountCode"), Row("ParentAccountCode"), Row("AccountType"), Row("DebitorOrCreditor"), Row("Description")})
            Assert.Equal({3L, 1L}, {CLng(Row("DepthLevel")), CLng(Row("LeafNode"))})

            ' The new account is clicked again so the update below goes to it and not to its
            ' parent.
            ClickAccount(Chart, "500-002-001-002")
            Chart.txtAccountName.Text = "Overtime Pay"
            Chart.btnUpdate.PerformClick()
            Assert.Equal("Overtime Pay", Program.Scalar("Select Name From ChartOfAccounts Where AccountCode='500-002-001-002'"))
            ' A colon in the name leaves the other fields of the node in their places.
            Chart.txtAccountName.Text = "Pay: Overtime"
            Chart.btnUpdate.PerformClick()
            ' The account is clicked again so the fields are reloaded from the tree node rather
            ' than left as typed.
            ClickAccount(Chart, "500-002-001-002")
            Assert.Equal({"Pay: Overtime", "Extra hours"}, {Chart.txtAccountName.Text, Chart.txtDescription.Text})

            ClickAccount(Chart, "500-002-001-002")
            Chart.btnDelete.PerformClick()
            Assert.Null(Program.Scalar("Select Name From ChartOfAccounts Where AccountCode='500-002-001-002'"))
            Assert.Null(FindAccount(Chart.coatree.Nodes, "500-002-001-002"))
        End Using
    End Sub

    <Fact>
    Public Sub ChartOfAccountsKeepsRootsParentsAndPostedAccounts()
        Using App = StartWithAccounting()
            ' A journal line posted straight to the leaf 500-002-001-001 makes it the posted
            ' account whose delete must be refused.
            Program.Execute("Insert Into Journal (JournalID, LineNo, AccountCode, Debit, Credit, CompanyCode) Values (1, 1, '500-002-001-001', 10, 0, 1)")
            Dim Chart = App.Open(Of ChartOfAccounts)(App.Main.mnuChartOfAccounts)
            ' The three cases are a root, a parent with child accounts, and a leaf with journal
            ' postings, each paired with the toast it must raise.
            For Each Refusal In {({"500", "Root level accounts can not be deleted."}),
                                 ({"500-002-001", "This account can not be deleted as it has child accounts."}),
                                 ({"500-002-001-001", "This Account can not be deleted as it has transactions in Journal."})}
                ClickAccount(Chart, Refusal(0))
                Chart.btnDelete.PerformClick()
                Assert.Contains(Refusal(1), Toasts())
            Next
            ' The row count checks that none of the three refused deletes removed a row.
            Assert.Equal(34L, CLng(Program.Scalar("Select Count(*) From ChartOfAccounts")))
        End Using
    End Sub

    ''' <summary>
    ''' Opens System Accounts from the menu, sets the accounts of the functions given by ID and saves;
    ''' returns what the account column shows for each of ShownCodes ("" for one it does not list).
    ''' </summary>
    Private Shared Function LinkAndSave(ByVal App As Program, ByVal Links As Dictionary(Of Integer, String), ParamArray ShownCodes As String()) As String()
        Dim Shown As String() = Nothing
        Answering(AddressOf App.Main.mnuLinkAccounts.PerformClick, OnDialog:=
            Sub(Dialog)
                Dim Link = DirectCast(Dialog, LinkAccounts)
                ' First picks the grid row whose ID cell equals the function ID, and throws if no
                ' row has it.
                Dim RowOf = Function(ID As Integer) Enumerable.Range(0, Link.GridView1.RowCount).First(Function(i) CInt(Link.GridView1.GetRowCellValue(i, "ID")) = ID)
                ' The display texts are read before any link is changed. A code the column's
                ' lookup editor does not list shows as "".
                Shown = ShownCodes.Select(AddressOf Link.GridView1.Columns("AccountCode").ColumnEdit.GetDisplayText).ToArray()
                For Each Pair In Links
                    Link.GridView1.SetRowCellValue(RowOf(Pair.Key), "AccountCode", Pair.Value)
                Next
                Link.btnSave.PerformClick()
                Link.Close()
            End Sub)
        Return Shown
    End Function

    <Fact>
    Public Sub LinkAccountsSavesALinkButNoLeafForAHeaderFunction()
        Using App = StartWithAccounting()
            ' Function 9's link is what GetDefaultFreightPaidAccount returns, so the same call is
            ' checked again after the save.
            Assert.Equal("500-001-002-001", GetDefaultFreightPaidAccount())
            ' Header accounts (Sales Header's seeded 400-001-001) are listed, roots (400) are not.
            Assert.Equal({"400-001-001 - Product Sales", ""},
                         LinkAndSave(App, New Dictionary(Of Integer, String) From {{9, "500-002-001-001"}, {17, "400-001-001-001"}}, "400-001-001", "400"))
            Assert.Equal("500-002-001-001", Program.Scalar("Select CodeLinkedAccount From LinkedAccounts Where ID=9"))
            ' Function 17 was given the leaf 400-001-001-001, but it keeps its header code
            ' 400-001-001, so the leaf was not saved.
            Assert.Equal("400-001-001", Program.Scalar("Select CodeLinkedAccount From LinkedAccounts Where ID=17"))
            Assert.Equal("500-002-001-001", GetDefaultFreightPaidAccount())

            ' Sales Header takes a level-2 account and Petty Cash a last-level one; both are kept.
            LinkAndSave(App, New Dictionary(Of Integer, String) From {{17, "400-002-001"}, {8, "100-001-001-002"}})
            ' Ordering by ID puts function 8's code before function 17's.
            Assert.Equal({"100-001-001-002", "400-002-001"}, Program.Query("Select CodeLinkedAccount From LinkedAccounts Where ID In (8, 17) Order By ID").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        End Using
    End Sub

End Class
