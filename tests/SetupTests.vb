' Drives the setup screens of a running Program through their own controls and checks the outcome
' in the database with Program.Query and Program.Scalar, and in the screens' lists, grids and
' printed reports. Each test opens its own Program in a Using block and seeds rows with
' Program.Execute where it needs them. It then presses buttons, working and closing any dialog
' inside the callback passed to Answering. Press, Fill and ClickRow serve the record screens built
' on LansatoEntityFormSimple: Press clicks a tagged button, Fill sets vertical-grid rows by name,
' and ClickRow loads a grid row for editing. Flush walks from Options into the FlushDataBase
' login.
Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TelsaZo

''' <summary>The setup screens: logins, service types, options, the record screens and the report grid.</summary>
Public Class SetupTests

    ''' <summary>
    ''' Reads the shown messages through AccountsTests.Toasts, so these screens are checked with the
    ''' same helper; the tests look for a whole message text in the result with Assert.Contains.
    ''' </summary>
    Private Shared Function Toasts() As List(Of String)
        Return AccountsTests.Toasts()
    End Function

    ''' <summary>Presses the record screen's button with this tag (New, Save, Delete, Issue Token, Print Token).</summary>
    Private Shared Sub Press(ByVal Screen As Form, ByVal Tag As String)
        ' Find searches the whole control tree. Single throws unless exactly one btnGroup exists,
        ' and First throws if no button carries the tag, so a renamed button fails the test at
        ' once rather than clicking nothing.
        Dim Group = DirectCast(Screen.Controls.Find("btnGroup", True).Single(), ButtonEdit)
        Group.PerformClick(Group.Properties.Buttons.Cast(Of EditorButton)().First(Function(b) CStr(b.Tag) = Tag))
    End Sub

    ''' <summary>
    ''' Values come in name/value pairs: Fill(s, "Name", "Ali", "Age", 30) sets the Name row to
    ''' "Ali" and the Age row to 30. An odd count makes Values(i + 1) run past the end and throw.
    ''' </summary>
    Private Shared Sub Fill(ByVal Screen As LansatoEntityFormSimple, ByVal ParamArray Values() As Object)
        For i As Integer = 0 To Values.Length - 1 Step 2
            Screen.VGridControlDetails.Rows(CStr(Values(i))).Properties.Value = Values(i + 1)
        Next
    End Sub

    ''' <summary>A click on the grid's row: the screen loads it into its details.</summary>
    Private Shared Sub ClickRow(ByVal Screen As LansatoEntityFormSimple, ByVal RowHandle As Integer)
        ' Focus is set first and the row is then loaded with FillVerticalGrid, so later Fill and
        ' Save calls work on that row's record rather than on a new one.
        Screen.GridViewMain.FocusedRowHandle = RowHandle
        Screen.FillVerticalGrid(Screen.GridViewMain.GetDataRow(RowHandle))
    End Sub

    <Fact>
    Public Sub LoginsAreAddedUpdatedAndDeletedWithANewCountry()
        Using App As New Program
            Dim Logins = App.Open(Of EmployeeManager)(App.Main.mnuEmployeeManager)
            ' Button3 opens the Countries screen as a dialog; the new country is saved there and
            ' the dialog closed before the login screen is checked.
            Answering(AddressOf Logins.Button3.PerformClick, OnDialog:=
                Sub(Dialog)
                    Press(Dialog, "New")
                    Fill(DirectCast(Dialog, Countries), "Country", "Kenya")
                    Press(Dialog, "Save")
                    Dialog.Close()
                End Sub)
            ' The new country is given code 9 and must show in the login screen's country list
            ' straight away, without that screen being reopened.
            Assert.Equal(9L, CLng(Program.Scalar("Select Code From Countries Where Country='Kenya'")))
            Assert.Contains("Kenya", Logins.cmbCountry.Items.Cast(Of Object).Select(Function(c) CStr(c)))

            ' Add with an empty name is refused with a toast.
            Logins.btnAdd.PerformClick()
            Assert.Contains("Please enter employee name", Toasts())
            Logins.txtName.Text = "Sara"
            Logins.txtLogin.Text = "sara"
            Logins.txtPassword.Text = "pw1"
            Logins.rdSalesPerson.Checked = True
            Logins.cmbCountry.SelectedItem = "Kenya"
            ' A sales-person login in Kenya gets employee code 2 and its own payable account
            ' 200-001-002-001, whose chart-of-accounts row carries the employee's name.
            Logins.btnAdd.PerformClick()
            Dim Row = Program.Query("Select * From EmployeeManager Where Name='Sara'").Rows.Cast(Of DataRow).Single()
            Assert.Equal({"2", "sara", "pw1", "SalesPerson", "Kenya", "200-001-002-001"}, {CStr(Row("EmployeeCode")), Row("Login"), Row("Password"), Row("Role"), Row("Country"), Row("PayableAccountCode")})
            Assert.Equal("Sara", Program.Scalar("Select Name From ChartOfAccounts Where AccountCode='200-001-002-001'"))

            ' Code 2 and name Sara are both taken now. The refusal comes as a toast, not a message
            ' box, so Answering returns nothing.
            Logins.txtEmployeeCode.Text = "2"
            Logins.txtName.Text = "Sara"
            Assert.Empty(Answering(AddressOf Logins.btnAdd.PerformClick))
            Assert.Contains("Either code or name already exists. Please choose some other.", Toasts())

            ' Button2 saves edits to the selected login: first a new password for Administrator,
            ' then a new name for Sara. Neither may raise a message.
            Dim Messages = Answering(
                Sub()
                    Logins.ListEmployees.SelectedItem = "Administrator"
                    Logins.txtPassword.Text = "secret"
                    Logins.Button2.PerformClick()
                    Logins.ListEmployees.SelectedItem = "Sara"
                    Logins.txtName.Text = "Sara Khan"
                    Logins.Button2.PerformClick()
                End Sub)
            Assert.Empty(Messages)
            Assert.Equal("secret", Program.Scalar("Select Password From EmployeeManager Where Name='Administrator'"))
            Assert.Equal("Sara Khan", Program.Scalar("Select Name From EmployeeManager Where EmployeeCode=2"))

            ' Button1 deletes the selected login after a Yes to its confirmation; the row leaves
            ' the table and the name leaves the list.
            Logins.ListEmployees.SelectedItem = "Sara Khan"
            Answering(AddressOf Logins.Button1.PerformClick, DialogResult.Yes)
            Assert.Null(Program.Scalar("Select Name From EmployeeManager Where EmployeeCode=2"))
            Assert.DoesNotContain("Sara Khan", Logins.ListEmployees.Items.Cast(Of Object).Select(Function(c) CStr(c)))
        End Using
    End Sub

    <Fact>
    Public Sub ServiceTypesAreAddedAndDeleted()
        Using App As New Program
            ' Filled inside the callback, while the dialog is still open, and asserted after it
            ' closes.
            Dim Listed As New List(Of String)
            Answering(AddressOf App.Main.mnuServicesType.PerformClick, OnDialog:=
                Sub(Dialog)
                    Dim Types = DirectCast(Dialog, ServicesType)
                    ' Two categories are added and Repair is deleted again, so only Delivery may
                    ' remain, both on the screen and in the table.
                    Types.txtCategory.Text = "Repair"
                    Types.btnAdd.PerformClick()
                    Types.txtCategory.Text = "Delivery"
                    Types.btnAdd.PerformClick()
                    Types.lstCategories.SelectedItem = "Repair"
                    Types.btnDelete.PerformClick()
                    Listed.AddRange(Types.lstCategories.Items.Cast(Of Object).Select(Function(c) CStr(c)))
                    Types.btnClose.PerformClick()
                End Sub)
            Assert.Equal({"Delivery"}, Listed)
            Assert.Equal({"Delivery"}, Program.Query("Select ServicesCatigories From ServicesCatigory").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreSavedOnlyWithNumericExpiryDays()
        Using App As New Program
            ' Set inside the callback to the toasts shown after the refused OK.
            Dim Refused As List(Of String) = Nothing
            Answering(AddressOf App.Main.mnuOptions.PerformClick, OnDialog:=
                Sub(Dialog)
                    Dim Opts = DirectCast(Dialog, Options)
                    Opts.txtBusinessTitle.Text = "Corner Shop"
                    ' A non-numeric expiry is refused before anything is written: the business
                    ' title stays empty in Options although it was typed.
                    Opts.txtExpiryDays.Text = "soon"
                    Opts.btnOK.PerformClick()
                    Refused = Toasts()
                    Assert.Equal("", Program.Scalar("Select Value From Options Where Name='BusinessTitle'"))
                    ' With 30 days the same OK saves all three values, and choosing Pharmacy also
                    ' sets the shared BusinessType the program reads.
                    Opts.txtExpiryDays.Text = "30"
                    Opts.rdPharmacy.Checked = True
                    Opts.btnOK.PerformClick()
                    Opts.btnCancel.PerformClick()
                End Sub)
            Assert.Contains("Please enter numeric value for Expiry Days", Refused)
            Assert.Equal("Corner Shop", Program.Scalar("Select Value From Options Where Name='BusinessTitle'"))
            Assert.Equal("30", Program.Scalar("Select Value From Options Where Name='ExpiryDays'"))
            Assert.Equal("Pharmacy", Program.Scalar("Select Value From Options Where Name='BusinessCategory'"))
            Assert.Equal(BusinessTypes.Pharmacy, BusinessType)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsLoadMedicinesInPlaceOfTheCatalogue()
        Using App As New Program
            ' Soap is seeded so the test can show that loading medicines replaces the catalogue
            ' rather than adding to it.
            Program.Execute("Insert Into ProductsManager (Code, Name, CompanyCode) Values (1, 'Soap', 1)")
            ' Yes is passed as the answer to give during the load. Afterwards only the four
            ' medicine names remain, Soap is gone, and three categories exist.
            Answering(AddressOf App.Main.mnuOptions.PerformClick, DialogResult.Yes,
                Sub(Dialog)
                    DirectCast(Dialog, Options).btnLoadMedicines.PerformClick()
                    Dialog.Close()
                End Sub)
            Assert.Equal({"Amoxicillin 250mg", "Cough Syrup 120ml", "Ibuprofen 400mg", "Paracetamol 500mg"}, Program.Query("Select Name From ProductsManager Order By Name").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            Assert.Equal(3L, CLng(Program.Scalar("Select Count(*) From Categories")))
        End Using
    End Sub

    ''' <summary>Opens Options from the menu and its Flush Database dialog, signs in as User and gives Answer (Yes unless told).</summary>
    Private Shared Sub Flush(ByVal App As Program, ByVal User As String, ByVal Password As String, Optional ByVal Answer As DialogResult = DialogResult.Yes)
        ' The callback sees two forms. First comes Options, whose Button1 leads to the
        ' FlushDataBase form, and then FlushDataBase itself, which the Else branch fills with the
        ' login and submits. Answer is the reply given after a valid login; the test shows that No
        ' leaves the data as it was.
        Answering(AddressOf App.Main.mnuOptions.PerformClick, Answer,
            Sub(Dialog)
                If TypeOf Dialog Is Options Then
                    DirectCast(Dialog, Options).Button1.PerformClick()
                    Dialog.Close()
                Else
                    Dim Flusher = DirectCast(Dialog, FlushDataBase)
                    Flusher.txtuserName.Text = User
                    Flusher.txtPassword.Text = Password
                    Flusher.btnOk.PerformClick()
                End If
            End Sub)
    End Sub

    <Fact>
    Public Sub FlushDataBaseOnlyForAnAdminLogin()
        Using App As New Program
            ' Seeds one row of each kind the flush treats differently: a supplier, a product with
            ' stock and value, a nonzero account balance and a second company. An open Chart of
            ' Accounts window lets the test check that a flush closes the MDI children.
            Program.Execute("Insert Into Suppliers (Code, Name) Values (1, 'Acme')")
            Program.Execute("Insert Into ProductsManager (Code, Name, CurrentStockLoose, CurrentValue, CompanyCode) Values (1, 'Soap', 5, 50, 1)")
            Program.Execute("Update ChartOfAccounts Set ClosingBalance=50 Where AccountCode='100-001-002-001'")
            Program.Execute("Insert Into CompaniesManager Values (2, 'Branch')")
            App.Open(Of ChartOfAccounts)(App.Main.mnuChartOfAccounts)

            ' A wrong password is refused with a toast and removes nothing. A right login answered
            ' No also removes nothing and leaves the window open.
            Flush(App, "admin", "wrong")
            Assert.Contains("You are not Authorized.", Toasts())
            Assert.Equal(1L, CLng(Program.Scalar("Select Count(*) From Suppliers")))
            Flush(App, "admin", "admin", DialogResult.No)
            Assert.Equal(1L, CLng(Program.Scalar("Select Count(*) From Suppliers")))
            Assert.NotEmpty(App.Main.MdiChildren)

            ' Yes empties Suppliers and zeroes product stock and value while keeping the product.
            ' It also brings the chart back to 34 accounts with a zero balance, leaves one company
            ' and closes every MDI child.
            Flush(App, "admin", "admin")
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From Suppliers")))
            Assert.Equal({0.0, 0.0}, {CDbl(Program.Scalar("Select CurrentStockLoose From ProductsManager")), CDbl(Program.Scalar("Select CurrentValue From ProductsManager"))})
            Assert.Equal(34L, CLng(Program.Scalar("Select Count(*) From ChartOfAccounts")))
            Assert.Equal(0.0, CDbl(Program.Scalar("Select ClosingBalance From ChartOfAccounts Where AccountCode='100-001-002-001'")))
            Assert.Equal(1L, CLng(Program.Scalar("Select Count(*) From CompaniesManager")))
            Assert.Empty(App.Main.MdiChildren)
        End Using
    End Sub

    <Fact>
    Public Sub SuppliersAndCustomersAreAddedOnTheirScreens()
        Using App As New Program
            ' Each entry holds the menu item, the table, the account column and the account code,
            ' so one loop checks Suppliers and Customers alike. Screen(2) is both the
            ' vertical-grid row that is filled and the column that is read back.
            For Each Screen In {({App.Main.mnuSuppliers, "Suppliers", "PayableAccountCode", "200-001-001-001"}), ({App.Main.mnuCustomers, "Customers", "ReceivableAccountCode", "100-001-003-001"})}
                Answering(AddressOf DirectCast(Screen(0), ToolStripMenuItem).PerformClick, OnDialog:=
                    Sub(Dialog)
                        Press(Dialog, "New")
                        Fill(DirectCast(Dialog, LansatoEntityFormSimple), "Name", "Acme", "TermsCode", 2, Screen(2), Screen(3))
                        Press(Dialog, "Save")
                        Dialog.Close()
                    End Sub)
                ' Single holds only while the table starts empty. Code 1, Balance 0 and IsActive 1
                ' are set by the save, not filled in by the test.
                Dim Row = Program.Query("Select * From " & CStr(Screen(1))).Rows.Cast(Of DataRow).Single()
                Assert.Equal({"1", "Acme", "2", CStr(Screen(3)), "0", "1"}, {CStr(Row("Code")), CStr(Row("Name")), CStr(Row("TermsCode")), CStr(Row(CStr(Screen(2)))), CStr(Row("Balance")), CStr(Row("IsActive"))})
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PatientsAreAddedSavedAndDeleted()
        Using App As New Program
            Dim Patients = App.Open(Of LansatoEntityFormSimple)(App.Main.mnuPatients)
            Press(Patients, "New")
            ' Save on an empty new record is refused, naming the Name field. After filling, the
            ' first patient gets MRN 1 and is active.
            Press(Patients, "Save")
            Assert.Contains("The [Name] can't be empty.", Toasts())
            Fill(Patients, "Name", "Ali", "Age", 30, "Sex", "M")
            Press(Patients, "Save")
            Assert.Equal({"1", "Ali", "30", "M", "1"}, Program.Query("Select MRN, Name, Age, Sex, IsActive From Patients").Rows(0).ItemArray.Select(Function(v) CStr(v)))

            ' Clicking row 0 and saving updates MRN 1 in place rather than adding a patient.
            ClickRow(Patients, 0)
            Fill(Patients, "Name", "Ali Raza")
            Press(Patients, "Save")
            Assert.Equal("Ali Raza", Program.Scalar("Select Name From Patients Where MRN=1"))

            ' Delete, answered Yes, keeps the row but sets IsActive to 0, and the grid then has no
            ' rows, so an inactive patient drops out of it.
            Answering(Sub() Press(Patients, "Delete"), DialogResult.Yes)
            Assert.Equal(0L, CLng(Program.Scalar("Select IsActive From Patients Where MRN=1")))
            Assert.Equal(0, Patients.GridViewMain.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub IssuedTokenPrintsWithHospitalPatientAndDoctor()
        Using App As New Program
            Dim Hospital = App.Open(Of LansatoEntityFormSimple)(App.Main.mnuHospitalInfo)
            ' The hospital screen already has a row 0, which is edited rather than a new one
            ' added.
            ClickRow(Hospital, 0)
            Fill(Hospital, "Name", "City Hospital", "Address", "1 Mall Road")
            Press(Hospital, "Save")
            Dim Staff = App.Open(Of LansatoEntityFormSimple)(App.Main.mnuStaff)
            Press(Staff, "New")
            Fill(Staff, "Name", "Dr. Khan")
            Press(Staff, "Save")
            ' Patient MRN 4 is written straight to the table and then focused on the Patients
            ' grid. Issue Token opens the Tokens screen with that MRN filled in.
            Program.Execute("Insert Into Patients (MRN, Name, Age, AgeUnit, Sex, IsActive) Values (4, 'Ali', 30, 'Y', 'M', 1)")

            Dim Patients = App.Open(Of LansatoEntityFormSimple)(App.Main.mnuPatients)
            Patients.GridViewMain.FocusedRowHandle = 0
            Press(Patients, "Issue Token")
            Dim Tokens = App.Main.MdiChildren.OfType(Of LansatoEntityFormSimple)().Single(Function(f) f.DBTableName = "Tokens")
            Assert.Equal(4, CInt(Tokens.VGridControlDetails.Rows("MRN").Properties.Value))
            Fill(Tokens, "DoctorID", 1)
            ' Print Token saves the first visit, VisitID 1 with token 1, for MRN 4 and doctor 1,
            ' the staff member added above, and opens a print preview.
            Press(Tokens, "Print Token")
            Assert.Equal({"1", "1", "4", "1"}, Program.Query("Select VisitID, TokenNumber, MRN, DoctorID From Tokens").Rows(0).ItemArray.Select(Function(v) CStr(v)))

            Dim Preview = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Text = "Print Preview - XtraReportToken")
            ' The preview keeps its report in the private field _report. It is read here by
            ' reflection so the labels in each band can be checked.
            Dim Report = DirectCast(Preview.GetType().GetField("_report", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Preview), DevExpress.XtraReports.UI.XtraReport)
            Dim Text = Function(Band As String, Label As String) Report.Bands(Band).Controls(Label).Text
            Assert.Equal({"City Hospital", "1 Mall Road", "Ali", "Dr. Khan", "1"}, {Text("ReportHeader", "lblHospitalName"), Text("ReportHeader", "lblHospitalAddress"), Text("Detail", "lblPatient"), Text("Detail", "lblDoctor"), Text("Detail", "lblTokenNumber")})
            Preview.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReportGridLoadsPrintsAndKeepsItsLayout()
        ' The saved layouts go to a folder of this test's own, not the user's settings.
        Dim Config As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        ' A new GUID folder keeps each run apart. The value saved in Config is put back in
        ' Finally, and the folder is deleted, even when an assertion fails.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "telsazo-tests", Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        Try
            Using App As New Program
                Program.Execute("Insert Into ProductsManager (Code, Name, CompanyCode) Values (1, 'Soap', 1)")
                ' Two ledger movements of Soap: a purchase from 0 to 10 and a sale return from 10
                ' to 12. The grid's Quantity therefore shows 10 and 2, closing minus opening
                ' stock.
                Program.Execute("Insert Into InventoryLedger (LedgerDate, ProductCode, ReferenceNo, Source, OpeningStock, ClosingStock, OpeningValue, ClosingValue, CompanyCode) Values ('2024-01-02', 1, 1, 'Purchase Bill', 0, 10, 0, 100, 1)")
                Program.Execute("Insert Into InventoryLedger (LedgerDate, ProductCode, ReferenceNo, Source, OpeningStock, ClosingStock, OpeningValue, ClosingValue, CompanyCode) Values ('2024-01-03', 1, 1, 'Sale Return', 10, 12, 100, 120, 1)")
                Dim Grid = App.Open(Of InventoryLedgerReport)(App.Main.mnuInventoryLedger).XtraUserControlDevexGrid1
                Assert.Equal({10.0, 2.0}, {CDbl(Grid.GridView.GetRowCellValue(0, "Quantity")), CDbl(Grid.GridView.GetRowCellValue(1, "Quantity"))})

                ' The app setting PrinterOutputFolder names where printed pages are expected,
                ' falling back to a printer folder under the temp path. Files already there are
                ' set aside so only pages from this print count.
                Dim Printer As String = If(ConfigurationManager.AppSettings("PrinterOutputFolder"), Path.Combine(Path.GetTempPath(), "printer"))
                Directory.CreateDirectory(Printer)
                Dim Before = Directory.GetFiles(Printer, "XtraReportDynamic_*.png")
                Dim Shown As String() = Nothing
                ' Landscape chosen on the grid must carry into the report, where it is checked as
                ' the string True.
                Grid.rdLandscape.Checked = True
                Answering(AddressOf Grid.btnPrintReport.PerformClick, OnDialog:=
                    Sub(Preview)
                        Dim Report = DirectCast(Preview.GetType().GetField("_report", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Preview), DevExpress.XtraReports.UI.XtraReport)
                        ' Collects the report's title, its page-header captions joined by commas,
                        ' the Source of the second data row and its Landscape flag, for the
                        ' asserts after the dialog closes.
                        Shown = {Report.Bands("ReportHeader").Controls("lblTitle").Text, String.Join(",", Report.Bands("PageHeader").Controls.Cast(Of DevExpress.XtraReports.UI.XRControl)().Select(Function(c) c.Text)), CStr(DirectCast(Report.DataSource, DataSet).Tables(0).Rows(1)("Source")), CStr(Report.Landscape)}
                        ' Clicking Print on the preview's tool strip must write at least one new
                        ' XtraReportDynamic_*.png; these files are deleted again afterwards.
                        Preview.Controls.OfType(Of ToolStrip)().Single().Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Print").PerformClick()
                        Preview.Close()
                    End Sub)
                Assert.Equal("Inventory Ledger", Shown(0))
                Assert.Contains("Source", Shown(1))
                Assert.Equal("Sale Return", Shown(2))
                Assert.Equal("True", Shown(3))
                Dim Printed = Directory.GetFiles(Printer, "XtraReportDynamic_*.png").Except(Before).ToList()
                Assert.NotEmpty(Printed)
                Printed.ForEach(AddressOf File.Delete)

                ' Hides Source, saves the layout, then opens the report again from the menu. The
                ' newest window must load the saved layout, with Source hidden.
                Grid.GridView.Columns("Source").Visible = False
                Grid.btnSaveSettings.PerformClick()
                App.Main.mnuInventoryLedger.PerformClick()
                Assert.False(App.Main.MdiChildren.OfType(Of InventoryLedgerReport)().Last().XtraUserControlDevexGrid1.GridView.Columns("Source").Visible)
            End Using
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Config)
            If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        End Try
    End Sub

End Class
