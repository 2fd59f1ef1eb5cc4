' Drives the ProductsManager screen: adding, finding, updating and deleting a product with an
' attribute and a picture, discount and pack price arithmetic, barcode generation, new lookup
' entries and the refusal messages. The helpers reach WinForms dialogs directly: All walks every
' nested control, Toast reads the newest hint window, InputBoxAnswer and Pressed fill a dialog's
' text box and click a button by caption, and KeyUp raises the key event that starts a search.
' Each test works on the fresh database of its own Program instance, so product codes and counts
' start from empty.
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports TelsaZo

Public Class ProductsTests

    ''' <summary>Every control inside Parent, at any depth.</summary>
    Private Shared Function All(ByVal Parent As Control) As IEnumerable(Of Control)
        ' Each control is yielded before its descendants; a control with no children ends the
        ' recursion.
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>The text of the toast (hint window) now showing.</summary>
    Private Shared Function Toast() As String
        ' LastOrDefault picks the newest hint in OpenForms order; with none open the result is an
        ' empty string.
        Dim Hint = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = "HintForm")
        Return If(Hint Is Nothing, "", All(Hint).OfType(Of Label)().First().Text)
    End Function

    ''' <summary>Answers VB's InputBox (a modal form with a text box and an OK button) with Text.</summary>
    Private Shared Function InputBoxAnswer(ByVal Text As String) As Action(Of Form)
        Return Sub(Dialog)
                   All(Dialog).OfType(Of TextBox)().First().Text = Text
                   Pressed(Dialog, "OK")
               End Sub
    End Function

    Private Shared Sub Pressed(ByVal Dialog As Form, ByVal Caption As String)
        ' The "&" mnemonic is stripped so "&Open" matches "Open"; First throws when no button has
        ' that caption.
        All(Dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = Caption).PerformClick()
    End Sub

    ''' <summary>A key released in Box, as typing raises it.</summary>
    Private Shared Sub KeyUp(ByVal Box As Control)
        ' OnKeyUp is protected on Control, so it is invoked through reflection; the key itself is
        ' arbitrary.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, {New KeyEventArgs(Keys.A)})
    End Sub

    <Fact>
    Public Sub AddFindUpdateAndDeleteAProductWithAttributesAndPicture()
        Using App As New Program
            ' The attributes category and two Colour values are stored before LoadOptions and
            ' before the screen opens, which is why lb1 shows "Colour".
            Program.Execute("Update Options Set Value='Item Level Attributes' Where Name='AttributesCategory'")
            Program.Execute("Insert Into ItemAttributes Values('Colour','Red','ListBox1')")
            Program.Execute("Insert Into ItemAttributes Values('Colour','Blue','ListBox1')")
            Utility.GlobalOptions.LoadOptions()
            ' The picture goes in the telsazo-tests folder that Program creates for its database.
            Dim Picture As String = Path.Combine(Path.GetTempPath(), "telsazo-tests", "tea.png")
            Using Bmp As New Bitmap(8, 8)
                Bmp.Save(Picture, Imaging.ImageFormat.Png)
            End Using

            Dim Screen = App.Open(Of ProductsManager)(App.Main.mnuProducts)
            Assert.True(Screen.lb1.Visible)
            Assert.Equal("Colour", Screen.lb1.Text)
            ' The screen offers a code for the new product; it is kept to look the row up later.
            Dim Code As String = Screen.txtCode.Text
            Screen.txtName.Text = "Green Tea"
            Screen.cmbCompany.SelectedItem = "Others"
            Screen.cmbCategory.SelectedItem = "General"
            Screen.cmbUnits.SelectedItem = "Pcs"
            Screen.txtSalePriceLoose.Text = "120"
            Screen.txtBarcode.Text = "12345678901"
            Screen.SearchLookUpEdit1.EditValue = "Red"
            Answering(AddressOf Screen.btnBrowsePicture.PerformClick, OnDialog:=
                Sub(Dialog)
                    ' In the open-file dialog the editable (DropDown) combo box is the file name
                    ' box; the path is typed there and Open is pressed.
                    All(Dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Picture
                    Pressed(Dialog, "Open")
                End Sub)
            Assert.NotNull(Screen.PictureEditLogo.Image)
            ' A successful add raises no message box and reports through the toast instead.
            Assert.Empty(Answering(AddressOf Screen.btnAdd.PerformClick))
            Assert.Equal("Product Added", Toast())

            Dim Row = Program.Query("Select * From ProductsManager Where Code=" & Code).Rows(0)
            Assert.Equal("Green Tea", Row!Name)
            Assert.Equal("Others", Row!Company)
            Assert.Equal("Pcs", Row!Unit)
            Assert.Equal(120.0, CDbl(Row!LastSalePriceLoose))
            Assert.Equal("12345678901", Row!Barcode)
            Assert.Equal("Red", Program.Scalar("Select Value From ProductAttributes Where ProductCode=" & Code & " And AttributeName='Colour'"))
            ' The picture is stored in BinaryOptions under "ProductImage" followed by the product
            ' code.
            Assert.NotNull(Program.Scalar("Select Value From BinaryOptions Where Name='ProductImage" & Code & "'"))
            Assert.Equal("", Screen.txtName.Text)
            ' After adding, the form is cleared and a different code is offered for the next
            ' product.
            Assert.NotEqual(Code, Screen.txtCode.Text)

            Screen.txtSelectProduct.Focus()
            Assert.Equal("", Screen.txtSelectProduct.Text)
            Screen.txtSelectProduct.Text = "gre"
            ' Lowercase "gre" finds "Green Tea", and selecting it loads the code, the attribute
            ' value and the picture back into the form.
            KeyUp(Screen.txtSelectProduct)
            Assert.Equal("Green Tea", Screen.ListProducts.SelectedItem)
            Assert.Equal(Code, Screen.txtCode.Text)
            Assert.Equal("Red", Screen.SearchLookUpEdit1.EditValue)
            Assert.NotNull(Screen.PictureEditLogo.Image)

            Screen.txtName.Text = "Black Tea"
            Screen.SearchLookUpEdit1.EditValue = "Blue"
            Screen.txtSalePriceLoose.Text = "150"
            ' Button2 saves changes to the selected product.
            Assert.Empty(Answering(AddressOf Screen.Button2.PerformClick))
            Assert.Equal("Product Updated", Toast())
            Row = Program.Query("Select * From ProductsManager Where Code=" & Code).Rows(0)
            Assert.Equal("Black Tea", Row!Name)
            Assert.Equal(150.0, CDbl(Row!LastSalePriceLoose))
            ' Scalar reads the first matching row, so this expects Blue as the product's first
            ' attribute value after the update.
            Assert.Equal("Blue", Program.Scalar("Select Value From ProductAttributes Where ProductCode=" & Code))
            ' The list now shows only the renamed product.
            Assert.Equal({"Black Tea"}, Screen.ListProducts.Items.Cast(Of String)())

            Screen.txtSelectProduct.Text = "bla"
            KeyUp(Screen.txtSelectProduct)
            ' Button1 deletes the selected product after a confirmation, which is answered Yes.
            Assert.Equal({"Selected product would be deleted. Proceed?"}, Answering(AddressOf Screen.Button1.PerformClick, DialogResult.Yes))
            Assert.Equal("Product Deleted", Toast())
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From ProductsManager")))
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From ProductAttributes")))
            ' Deleting removes the product's attributes and its stored picture as well as the
            ' product row.
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From BinaryOptions Where Name Like 'ProductImage%'")))
            Assert.Equal(0, Screen.ListProducts.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DiscountPercentAndAmountAndPackPriceFollowEachOther()
        Using App As New Program
            ' The Pharmacy business category is set and reloaded before the screen opens.
            Program.Execute("Update Options Set Value='Pharmacy' Where Name='BusinessCategory'")
            Utility.GlobalOptions.LoadOptions()
            Dim Screen = App.Open(Of ProductsManager)(App.Main.mnuProducts)
            Screen.txtName.Text = "Cough Syrup"
            Screen.txtPackQuantity1.Text = "10"
            Screen.txtPackQuantity2.Text = "2"
            Screen.txtSalePriceLoose.Text = "50"
            ' The pack price is loose price times both pack quantities: 50 × 10 × 2 = 1000.
            Assert.Equal("1000", Screen.txtSalePricePack.Text)
            Screen.txtdiscount.Text = "10"
            ' A 10 percent discount on 50 is 5; entering 12.5 as an amount turns the percentage
            ' into 25.
            Assert.Equal("5", Screen.txtDiscRs.Text)
            Screen.txtDiscRs.Text = "12.5"
            Assert.Equal("25", Screen.txtdiscount.Text)
            Screen.txtSalePriceLoose.Text = "80"
            Assert.Equal("1600", Screen.txtSalePricePack.Text)
            ' The 25 percent is kept when the price changes: 80 gives a pack price of 1600 and a
            ' discount of 20.
            Assert.Equal("20", Screen.txtDiscRs.Text)
            Screen.txtSalePriceLoose.Text = "0"
            ' A price of 0 gives a zero amount while the percentage stays 25, so returning to 80
            ' restores 20.
            Assert.Equal("0", Screen.txtDiscRs.Text)
            Screen.txtSalePriceLoose.Text = "80"

            Assert.Empty(Answering(AddressOf Screen.btnAdd.PerformClick))
            Dim Row = Program.Query("Select * From ProductsManager").Rows(0)
            ' Pack quantities are saved as "10X2".
            Assert.Equal("10X2", Row!PackQuantity)
            Assert.Equal(25.0, CDbl(Row!Discount))
            Assert.Equal(20.0, CDbl(Row!DiscountRs))
        End Using
    End Sub

    <Fact>
    Public Sub GeneratedBarcodeIsOneNoOtherProductHas()
        Using App As New Program
            ' mdlGeneral's non-public static RandomBarcode field is replaced by a Random seeded
            ' with 11, so the sequence of generated barcodes repeats.
            Dim Generator = GetType(ProductsManager).Assembly.GetType("TelsaZo.mdlGeneral").GetField("RandomBarcode", BindingFlags.NonPublic Or BindingFlags.Static)
            Generator.SetValue(Nothing, New Random(11))
            Dim Taken As String = GetRandomBarcode()
            ' Reseeding makes the screen's first candidate equal Taken, which product 1 already
            ' holds, so the generator has to move past it.
            Generator.SetValue(Nothing, New Random(11))
            Program.Execute("Insert Into ProductsManager (Code, Name, Barcode, CompanyCode, IsActive) Values (1, 'Green Tea', '" & Taken & "', 1, 1)")

            Dim Screen = App.Open(Of ProductsManager)(App.Main.mnuProducts)
            Screen.Button7.PerformClick()
            ' A generated barcode has 11 digits with no leading zero.
            Assert.Matches("^[1-9][0-9]{10}$", Screen.txtBarcode.Text)
            Assert.NotEqual(Taken, Screen.txtBarcode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddsACompanyACategoryAndAUnitFromTheScreen()
        Using App As New Program
            Dim Screen = App.Open(Of ProductsManager)(App.Main.mnuProducts)
            ' Button3, Button5 and Button6 add a company, a category and a unit, each through an
            ' InputBox, and select the new entry.
            Answering(AddressOf Screen.Button3.PerformClick, OnDialog:=InputBoxAnswer("Acme"))
            Answering(AddressOf Screen.Button5.PerformClick, OnDialog:=InputBoxAnswer("Snacks"))
            Answering(AddressOf Screen.Button6.PerformClick, OnDialog:=InputBoxAnswer("Dozen"))
            Assert.Equal("Acme", Screen.cmbCompany.SelectedItem)
            Assert.Equal("Snacks", Screen.cmbCategory.SelectedItem)
            Assert.Equal("Dozen", Screen.cmbUnits.SelectedItem)
            Assert.Equal(1L, CLng(Program.Scalar("Select Count(*) From Companies Where Name='Acme'")))
            Assert.Equal(1L, CLng(Program.Scalar("Select Count(*) From Categories Where Name='Snacks'")))
            Assert.Equal(1L, CLng(Program.Scalar("Select Count(*) From Units Where Name='Dozen'")))
            Answering(AddressOf Screen.Button3.PerformClick, OnDialog:=InputBoxAnswer("Acme"))
            ' Entering an existing company name is refused with a toast.
            Assert.Equal("Company already exists.", Toast())
        End Using
    End Sub

    <Fact>
    Public Sub RefusesAnEmptyNameADuplicateCodeAndADuplicateBarcode()
        Using App As New Program
            Dim Screen = App.Open(Of ProductsManager)(App.Main.mnuProducts)
            Dim Code As String = Screen.txtCode.Text
            ' With no name, the add is refused and no row is written.
            Screen.btnAdd.PerformClick()
            Assert.Equal("Please enter Product Name", Toast())
            Assert.Equal(0L, CLng(Program.Scalar("Select Count(*) From ProductsManager")))

            Screen.txtName.Text = "Green Tea"
            Screen.txtBarcode.Text = "12345678901"
            Screen.btnAdd.PerformClick()
            Assert.Equal("Product Added", Toast())

            ' The earlier code is reused with a new name, which is refused as a duplicate.
            Screen.txtCode.Text = Code
            Screen.txtName.Text = "Black Tea"
            Screen.btnAdd.PerformClick()
            Assert.Equal("Either code or name already exists. Please choose some other.", Toast())

            ' Reset offers a fresh code, so only the repeated barcode stands in the way.
            Screen.btnReset.PerformClick()
            Screen.txtName.Text = "Black Tea"
            Screen.txtBarcode.Text = "12345678901"
            Screen.btnAdd.PerformClick()
            Assert.Equal("This barcode already exists for [Green Tea]", Toast())
            ' Only the first product was ever saved.
            Assert.Equal({"Green Tea"}, Program.Query("Select Name From ProductsManager").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r!Name)))
        End Using
    End Sub

End Class
