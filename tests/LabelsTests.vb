' Exercises the PrintBarcodes screen for each StickerSize label kind, checking both the report
' each preview shows and the page files sent to the printer. OpenLabels writes the options and a
' product row, reloads the options and only then opens the screen, so any other product a test
' wants in the list must be inserted before it is called. Previewed captures each preview's report
' and closes it, while Printed snapshots the printer folder, runs the job, insists that no preview
' appears and counts the new page files for one report. Price gives the expected price text from
' the Currency table.
Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraReports.UI
Imports TelsaZo

Public Class LabelsTests

    ''' <summary>Opens the label screen for the label kind (Options' StickerSize) with a product chosen.</summary>
    Private Shared Function OpenLabels(ByVal App As Program, ByVal StickerSize As String) As PrintBarcodes
        ' The value is pasted into the SQL text, so a kind containing a quote would break the
        ' statement; both option updates must come before LoadOptions, which must run before the
        ' screen opens.
        Program.Execute("Update Options Set Value='" & StickerSize & "' Where Name='StickerSize'")
        Program.Execute("Update Options Set Value='Corner Shop' Where Name='BusinessTitle'")
        ' Product code 1 with a loose sale price of 120 and barcode 12345678901; Price and every
        ' label assertion below depend on these two values.
        Program.Execute("Insert Into ProductsManager (Code, Name, CurrentStockLoose, LastSalePriceLoose, IsActive, Barcode, CompanyCode) Values (1, 'Green Tea', 7, 120, 1, '12345678901', 1)")
        Utility.GlobalOptions.LoadOptions()
        Dim Screen = App.Open(Of PrintBarcodes)(App.Main.mnuPrintBarcodes)
        Screen.cmbProducts.SelectedItem = "Green Tea"
        ' Checks that picking the product filled the price box from LastSalePriceLoose before any
        ' label is built from it.
        Assert.Equal("120", Screen.txtPrice.Text)
        Return Screen
    End Function

    ''' <summary>Runs Job and returns the reports of the previews it shows, closing each.</summary>
    Private Shared Function Previewed(ByVal Job As Action) As List(Of XtraReport)
        Dim Reports As New List(Of XtraReport)
        ' Answering must report nothing, so a preview that also raises a message fails here rather
        ' than later.
        Assert.Empty(Answering(Job, OnDialog:=
            Sub(Dialog)
                ' The report is read by reflection from the dialog's non-public instance field
                ' _report; if that field is absent, GetField returns Nothing and the call throws.
                Reports.Add(Dialog.GetType().GetField("_report", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog))
                ' Closing the dialog lets the modal preview return so the job can go on; a job
                ' that shows several previews adds one report per dialog, in the order they open.
                Dialog.Close()
            End Sub))
        Return Reports
    End Function

    ''' <summary>Runs Job and counts (and removes) the page files it sends to the printer for the report.</summary>
    Private Shared Function Printed(ByVal Report As String, ByVal Job As Action) As Integer
        ' The two-argument If takes the PrinterOutputFolder setting when it exists and otherwise
        ' falls back to a printer folder under the temp path.
        Dim Folder As String = If(ConfigurationManager.AppSettings("PrinterOutputFolder"), Path.Combine(Path.GetTempPath(), "printer"))
        Directory.CreateDirectory(Folder)
        ' The snapshot taken before the job keeps files left by earlier runs or other tests from
        ' being counted.
        Dim Before = Directory.GetFiles(Folder)
        Dim Previews As Integer = 0
        Assert.Empty(Answering(Job, OnDialog:=
            Sub(Dialog)
                Previews += 1
                Dialog.Close()
            End Sub))
        ' A print must go straight to the printer, so any preview dialog raised by the job fails
        ' the count.
        Assert.Equal(0, Previews)
        ' Only new files named as the report followed by "_2" count, so "BarcodeXtraReport" does
        ' not match "BarcodeXtraReport_Price_2…" files, because the character after the shared
        ' prefix differs.
        Dim Pages = Directory.GetFiles(Folder).Except(Before).Where(Function(f) Path.GetFileName(f).StartsWith(Report & "_2")).ToList()
        ' Each counted page is deleted, so the folder does not keep growing across tests.
        Pages.ForEach(AddressOf File.Delete)
        Return Pages.Count
    End Function

    Private Shared ReadOnly Property Price As String
        Get
            ' Currency code, a space and 120, taken from the database so the tests do not fix the
            ' currency code.
            Return Program.Scalar("Select Code From Currency") & " 120"
        End Get
    End Property

    <Fact>
    Public Sub ThermalLabel()
        Using App As New Program
            ' Milk is inserted before OpenLabels so it is in the list the screen loads; its
            ' barcode begins with 0.
            Program.Execute("Insert Into ProductsManager (Code, Name, CurrentStockLoose, LastSalePriceLoose, IsActive, Barcode, CompanyCode) Values (2, 'Milk', 3, 90, 1, '01234567890', 1)")
            Dim Screen = OpenLabels(App, "StickerThermal")
            Screen.txtColorSize.Text = "Large"
            ' Single also proves that exactly one preview opened.
            Dim Report = DirectCast(Previewed(AddressOf Screen.btnPrintPreview.PerformClick).Single(), BarcodeXtraReport)
            Assert.Equal("Green Tea", Report.lblDescription.Text)
            Assert.Equal("Large", Report.lblColorSize.Text)
            Assert.Equal(Price, Report.lblPrice.Text)
            Assert.Equal("12345678901", Report.BarCodeControl.Text)

            ' Two copies of one thermal label come out as two page files.
            Screen.txtCopies.Text = "2"
            Assert.Equal(2, Printed("BarcodeXtraReport", AddressOf Screen.btnPrint.PerformClick))

            ' The hidden starting position does not stop a barcode that starts with 0.
            Screen.cmbProducts.SelectedItem = "Milk"
            Assert.Equal("01234567890", DirectCast(Previewed(AddressOf Screen.btnPrintPreview.PerformClick).Single(), BarcodeXtraReport).BarCodeControl.Text)
            Assert.Equal(1, Printed("BarcodeXtraReport", AddressOf Screen.btnPrint.PerformClick))
            ' A product whose barcode changed after the list was loaded leaves the barcode box empty.
            Dim Fresh = App.Open(Of PrintBarcodes)(App.Main.mnuPrintBarcodes)
            ' The update runs after Fresh has loaded its list, so the list still holds Milk's old
            ' row while the database now holds barcode 123.
            Program.Execute("Update ProductsManager Set Barcode='123' Where Code=2")
            Fresh.cmbProducts.SelectedItem = "Milk"
            Assert.Equal("Milk", Fresh.txtProductName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NameAndPriceLabel()
        Using App As New Program
            Dim Screen = OpenLabels(App, "NameAndPrice")
            ' DirectCast fails if the NameAndPrice kind previews any report type other than
            ' BarcodeXtraReport_Price.
            Dim Report = DirectCast(Previewed(AddressOf Screen.btnPrintPreview.PerformClick).Single(), BarcodeXtraReport_Price)
            Assert.Equal("Green Tea", Report.lblDescription.Text)
            Assert.Equal(Price, Report.lblPrice.Text)
            Assert.Equal("12345678901", Report.BarCodeControl.Text)

            ' With the copies box left at its default, a single page goes to the printer.
            Assert.Equal(1, Printed("BarcodeXtraReport_Price", AddressOf Screen.btnPrint.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub ThreeAcrossLabelsWithoutTheMiddleOne()
        Using App As New Program
            Dim Screen = OpenLabels(App, "ThreeStickers")
            ' With the middle sticker off, the three-across row fills only slots 1 and 3.
            Screen.chkMiddleSticker.Checked = False
            Dim Report = DirectCast(Previewed(AddressOf Screen.btnPrintPreview.PerformClick).Single(), BarcodeXtraReport_Stickers)
            For Each Slot As Integer In {1, 3}
                ' Controls are found by name with the slot number appended, for example
                ' "lblPrice3".
                Assert.Equal("Green Tea", Report.Detail.Controls("lblDescription" & Slot).Text)
                Assert.Equal(Price, Report.Detail.Controls("lblPrice" & Slot).Text)
                Assert.Equal("12345678901", Report.Detail.Controls("BarCodeControl" & Slot).Text)
                Assert.True(Report.Detail.Controls("BarCodeControl" & Slot).Visible)
            Next
            Assert.False(Report.Detail.Controls("lblDescription2").Visible)
            Assert.False(Report.Detail.Controls("BarCodeControl2").Visible)

            Assert.Equal(1, Printed("BarcodeXtraReport_Stickers", AddressOf Screen.btnPrint.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub A4SheetFromAStartingPositionRunsOnToASecondPage()
        Using App As New Program
            Dim Screen = OpenLabels(App, "StickerA4")
            ' Ten copies from position 35 fill slots 35 to 40 of the first sheet (6 labels), and
            ' the other 4 run onto slots 1 to 4 of a second sheet.
            Screen.txtCopies.Text = "10"
            Screen.txtStartingPosition.Text = "41"
            ' Position 41 is outside 1 to 40, so no preview opens; the refusal is read from the
            ' first Label of the newest HintForm.
            Assert.Empty(Previewed(AddressOf Screen.btnPrintPreview.PerformClick))
            Assert.Equal("Starting Position should between 1 to 40", Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "HintForm").Controls.OfType(Of Label)().First().Text)
            Screen.txtStartingPosition.Text = "35"
            ' Each sheet is its own report, and its numbered label controls sit in the
            ' ReportHeader band.
            Dim Sheets = Previewed(AddressOf Screen.btnPrintPreview.PerformClick).Select(Function(r) r.Bands("ReportHeader")).ToList()
            Assert.Equal(2, Sheets.Count)
            For Each Slot As Integer In {35, 40}
                Assert.Equal("Green Tea", Sheets(0).Controls("lblDescription" & Slot).Text)
                ' On this report the price text is expected as "Rs.120", with no space.
                Assert.Equal("Rs.120", Sheets(0).Controls("lblPrice" & Slot).Text)
                Assert.Equal("12345678901", Sheets(0).Controls("BarCodeControl" & Slot).Text)
                ' lblName carries the BusinessTitle that OpenLabels set.
                Assert.Equal("Corner Shop", Sheets(0).Controls("lblName" & Slot).Text)
            Next
            ' Slot 34, just before the starting position, stays hidden; on the second sheet slot 4
            ' is the last filled slot, so slot 5 is hidden.
            Assert.False(Sheets(0).Controls("lblDescription34").Visible)
            Assert.Equal("Green Tea", Sheets(1).Controls("lblDescription4").Text)
            Assert.False(Sheets(1).Controls("BarCodeControl5").Visible)

            ' Two sheets give two page files.
            Assert.Equal(2, Printed("BarcodeXtraReport_StickersfournewFenlavik", AddressOf Screen.btnPrint.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub A4SheetOfFifteenFromTheBarcodeDataSet()
        Using App As New Program
            Dim Screen = OpenLabels(App, "StickerA4")
            ' PrintReport_A4Stickers is called directly with True instead of through a button, and
            ' its one preview must be a BarcodeXtraReport_A4_Stickers.
            Dim Report = DirectCast(Previewed(Sub() Screen.PrintReport_A4Stickers(True)).Single(), BarcodeXtraReport_A4_Stickers)
            ' The report's DSBarCode data set holds fifteen BarCodeInfo rows.
            Assert.Equal(15, DirectCast(Report.DataSource, DSBarCode).BarCodeInfo.Rows.Count)
            Assert.Equal("Green Tea", Report.lblDescription.Text)
            ' This report formats the price with two decimals, so ".00" follows the currency text.
            Assert.Equal(Price & ".00", Report.lblPrice.Text)
            Assert.Equal("12345678901", Report.BarCodeControl.Text)
        End Using
    End Sub

End Class
