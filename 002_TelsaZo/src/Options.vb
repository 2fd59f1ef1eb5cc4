Imports System.Drawing.Imaging
Imports System.IO
Imports System.Data.SqlServerCe
''' <summary>
''' Settings form. Options_Load reads each named row of the Options key/value table into a control,
''' and the OK handler writes every control back under the same Name strings. The two methods must
''' therefore agree on both names and encodings: "1"/"0" for check boxes, and fixed words such as
''' "Thermal" or "Pharmacy" for radio groups. The company logo is kept apart in BinaryOptions and
''' goes through LoadCompanyLogo and SaveCompanyLogo.
''' </summary>
Public Class Options

    ''' <summary>
    ''' Runs once as the form opens, using one connection for every read and closing it in Finally.
    ''' If any read throws, the remaining reads are skipped, so those controls keep the defaults set
    ''' in the designer, and the error text is shown in a message box.
    ''' </summary>
    Private Sub Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        
        Dim db As New DBConn
        Dim strSQL As String = ""
        Try
            db.Open()
          

            'Load Options
            strSQL = "Select Value From Options Where Name='ExpiryDays' "
            ' The scalar is assigned straight to Text. When no row exists for the name the result
            ' is Nothing and the box shows empty, which is why these plain text settings need no
            ' default branch.
            txtExpiryDays.Text = db.ExecuteScalar(strSQL)

            'Load Options
            strSQL = "Select Value From Options Where Name='BusinessTitle' "
            txtBusinessTitle.Text = db.ExecuteScalar(strSQL)

            'Load Options
            strSQL = "Select Value From Options Where Name='AddressLine1' "
            txtAddressLine1.Text = db.ExecuteScalar(strSQL)

            'Load Options
            strSQL = "Select Value From Options Where Name='AddressLine2' "
            txtAddressLine2.Text = db.ExecuteScalar(strSQL)

            'Load Options
            strSQL = "Select Value From Options Where Name='LicenseNo' "
            txtLicenseNo.Text = db.ExecuteScalar(strSQL)

            'Load Options
            strSQL = "Select Value From Options Where Name='Discount' "
            txtDiscount.Text = db.ExecuteScalar(strSQL)

            'Load Options
            strSQL = "Select Value From Options Where Name='Terms' "
            txtTerms.Text = db.ExecuteScalar(strSQL)


            strSQL = "Select Value From Options Where Name='BusinessCategory' "
            ' Missing row or "General Store" selects the store radio. A stored word matching none
            ' of the three cases changes nothing, so the designer's default (rdGeneralStore
            ' checked) stands. These words must match the ones built at save time in
            ' strBusinessCategory.
            Dim strBCat As Object = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing OrElse strBCat.ToString = "General Store" Then
                rdGeneralStore.Checked = True
            ElseIf strBCat.ToString = "Pharmacy" Then
                rdPharmacy.Checked = True
            ElseIf strBCat.ToString = "Distribution" Then
                rdDistribution.Checked = True
            End If

            strSQL = "Select Value From Options Where Name='AttributesCategory' "
            Dim AttributesCategory As Object = db.ExecuteScalar(strSQL)
            ' Same pattern as the business category: no row means global attributes, which is also
            ' the designer default, so only "Item Level Attributes" changes the selection.
            If AttributesCategory Is Nothing OrElse AttributesCategory.ToString = "Global Attributes" Then
                rdGlobalAttributes.Checked = True
            ElseIf AttributesCategory.ToString = "Item Level Attributes" Then
                rdItemLevelAttributes.Checked = True
            End If

            strSQL = "Select Value From Options Where Name='LoginScreen' "
            ' strBCat is reused from here on as the holder for every remaining single-value read.
            strBCat = db.ExecuteScalar(strSQL)
            ' Login screen defaults to off: only a stored value other than "0" ticks it. Ticking
            ' it raises chkLoginScreen_CheckedChanged, which untick the box again when
            ' EmployeeManager has no name, so a stored "1" can still load unticked.
            If strBCat Is Nothing OrElse strBCat.ToString = "0" Then
                chkLoginScreen.Checked = False
            Else
                chkLoginScreen.Checked = True
            End If

            strSQL = "Select Value From Options Where Name='DiscountDisableOnNewSale' "
            strBCat = db.ExecuteScalar(strSQL)
            ' Same rule as the login screen: off unless a row exists with something other than
            ' "0".
            If strBCat Is Nothing OrElse strBCat.ToString = "0" Then
                chkDiscountDisableOnNewSale.Checked = False
            Else
                chkDiscountDisableOnNewSale.Checked = True
            End If

       

            strSQL = "Select Value From Options Where Name='TutorialShow' "
            strBCat = db.ExecuteScalar(strSQL)
            ' Opposite default from the login screen: a missing row or "1" ticks the box, and any
            ' other stored text, for example "0", unticks it. The product code, barcode, alerts
            ' and ledger settings below follow the same rule.
            If strBCat Is Nothing OrElse strBCat.ToString = "1" Then
                chkTutorialShow.Checked = True
            Else
                chkTutorialShow.Checked = False
            End If

            strSQL = "Select Value From Options Where Name='ProductCodeField' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing OrElse strBCat.ToString = "1" Then
                chkShowProductCodeField.Checked = True
            Else
                chkShowProductCodeField.Checked = False
            End If

            strSQL = "Select Value From Options Where Name='BarcodeField' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing OrElse strBCat.ToString = "1" Then
                chkShowBarcodeField.Checked = True
            Else
                chkShowBarcodeField.Checked = False
            End If

            strSQL = "Select Value From Options Where Name='AlertsShow' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing OrElse strBCat.ToString = "1" Then
                chkAlertsShow.Checked = True
            Else
                chkAlertsShow.Checked = False
            End If

            strSQL = "Select Value From Options Where Name='LeftMargin' "
            strBCat = db.ExecuteScalar(strSQL)
            ' Margins are text in hundredths of an inch, as the Inches/100 labels show. A missing
            ' row gives "0", and a stored value is copied as text without being parsed.
            If strBCat Is Nothing Then
                txtLeftMargin.Text = "0"
            Else
                txtLeftMargin.Text = strBCat
            End If

           
            strSQL = "Select Value From Options Where Name='StickerHight' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing Then
                ' With no stored height, the sticker height defaults to "81.5" hundredths of an
                ' inch, i.e. 0.815 inch.
                txtStickerHight.Text = "81.5"
            Else
                txtStickerHight.Text = strBCat
            End If
            
            strSQL = "Select Value From Options Where Name='StickerWidth' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing Then
                txtStickerWidth.Text = "0"
            Else
                txtStickerWidth.Text = strBCat
            End If

            'Paper Width
            strSQL = "Select Value From Options Where Name='ThermalPageWidth' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing Then
                ' Index 0 is "2.5", the first designer item. A stored value is matched against the
                ' three item strings, so "3.0" selects the second item, but "3" matches none and
                ' leaves the combo without a selection.
                cmbThermalPageSize.SelectedIndex = 0
            Else
                cmbThermalPageSize.SelectedItem = strBCat
            End If

            strSQL = "Select Value From Options Where Name='TopMargin' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing Then
                txtTopMargin.Text = "0"
            Else
                txtTopMargin.Text = strBCat
            End If

            strSQL = "Select Value From Options Where Name='SaleReturnDeductionPercentage' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing Then
                txtSaleReturnDeductionPercentage.Text = "0"
            Else
                txtSaleReturnDeductionPercentage.Text = strBCat
            End If

            ' The key is spelled 'Salestax' here and must be spelled the same way in the save
            ' handler. The box is hidden but is still loaded and saved.
            strSQL = "Select Value From Options Where Name='Salestax' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing Then
                txtSalesTax.Text = "0"
            Else
                txtSalesTax.Text = strBCat
            End If

            strSQL = "Select Value From Options Where Name='AutomaticPartyLedgers' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing OrElse strBCat.ToString = "1" Then
                chkAutomaticPartyLedgers.Checked = True
            Else
                chkAutomaticPartyLedgers.Checked = False
            End If

            strSQL = "Select Value From Options Where Name='AutomaticBankLedgers' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing OrElse strBCat.ToString = "1" Then
                chkAutomaticBankLedgers.Checked = True
            Else
                chkAutomaticBankLedgers.Checked = False
            End If

            strSQL = "Select Value From Options Where Name='AutomaticInventoryLedgers' "
            strBCat = db.ExecuteScalar(strSQL)
            If strBCat Is Nothing OrElse strBCat.ToString = "1" Then
                chkAutomaticInventoryLedgers.Checked = True
            Else
                chkAutomaticInventoryLedgers.Checked = False
            End If

            'Invoice Type Load
            strSQL = "Select Value From Options Where Name='InvoicePageType' "
            strBCat = db.ExecuteScalar(strSQL)
            ' Anything other than a missing row or "Thermal", including "A4", selects the A4
            ' radio, so exactly one invoice radio ends up checked.
            If strBCat Is Nothing OrElse strBCat.ToString = "Thermal" Then
                rdThermalPrinter.Checked = True
            Else
                rdA4.Checked = True
            End If

            'Sticker Type Load
            strSQL = "Select Value From Options Where Name='StickerSize' "
            strBCat = db.ExecuteScalar(strSQL)
            ' The designer checks no sticker radio, so a stored word outside these four leaves all
            ' of them unchecked. Saving in that state then writes an empty string.
            If strBCat Is Nothing OrElse strBCat.ToString = "StickerThermal" Then
                rdStickerThermal.Checked = True
            ElseIf strBCat.ToString = "StickerA4" Then
                rdStickerA4.Checked = True
            ElseIf strBCat.ToString = "NameAndPrice" Then
                rdNameAndPrice.Checked = True
            ElseIf strBCat.ToString = "ThreeStickers" Then
                rdThreeStickers.Checked = True
            End If

            ' Sets the combo state directly because the CheckedChanged handler is wired only to
            ' rdThermalPrinter. Checking rdA4 from an all-unchecked start does not change
            ' rdThermalPrinter, so that event would not fire and the combo would stay enabled.
            If rdA4.Checked Then
                cmbThermalPageSize.Enabled = False
            Else
                cmbThermalPageSize.Enabled = True
            End If

            'Load Image
            LoadCompanyLogo()

            'CurrencyCode
            strSQL = "Select Code From Currency"
            Dim obj As Object
            ' Code and Name are read by two separate queries, each taking the first row returned.
            ' They belong together because the save path keeps Currency to a single row.
            obj = db.ExecuteScalar(strSQL)
            Me.txtCurrencyCode.Text = obj

            strSQL = "Select Name From Currency"
            obj = db.ExecuteScalar(strSQL)
            Me.TxtCurrencyName.Text = obj

        Catch ex As Exception
            ' The form still opens after an error, showing whatever values were loaded before the
            ' failure.
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try

    End Sub


    ''' <summary>
    ''' OK handler. It validates expiry days, then upserts each setting as its own statement on one
    ''' connection with no enclosing transaction. If a statement throws, settings written before it
    ''' stay saved and later ones keep their old stored values.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim DB As New DBConn
        Dim strSQL As String = ""

        ' Only expiry days is validated. On failure nothing is written and focus goes back to the
        ' box; every other numeric box is saved as typed.
        If Not mdlGeneral.IsNumeric(txtExpiryDays.Text) Then
            ShowMessageToast(Me, "Please enter numeric value for Expiry Days", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            txtExpiryDays.Focus()
            Exit Sub
        End If

        Try
            DB.Open()

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='ExpiryDays' ") Is Nothing Then
                ' Each upsert first checks whether a row for the name exists (scalar not Nothing),
                ' then updates or inserts. Doubling single quotes keeps typed text a valid
                ' literal, e.g. Baker's Mart is sent as 'Baker''s Mart'.
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtExpiryDays.Text, "'", "''") & "' Where Name='ExpiryDays'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('ExpiryDays','" & Replace(txtExpiryDays.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='SaleReturnDeductionPercentage' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtSaleReturnDeductionPercentage.Text, "'", "''") & "' Where Name='SaleReturnDeductionPercentage'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('SaleReturnDeductionPercentage','" & Replace(txtSaleReturnDeductionPercentage.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='Salestax' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtSalesTax.Text, "'", "''") & "' Where Name='Salestax'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('Salestax','" & Replace(txtSalesTax.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='BusinessTitle' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtBusinessTitle.Text, "'", "''") & "' Where Name='BusinessTitle'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('BusinessTitle','" & Replace(txtBusinessTitle.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='AddressLine1' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtAddressLine1.Text, "'", "''") & "' Where Name='AddressLine1'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('AddressLine1','" & Replace(txtAddressLine1.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='AddressLine2' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtAddressLine2.Text, "'", "''") & "' Where Name='AddressLine2'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('AddressLine2','" & Replace(txtAddressLine2.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='LicenseNo' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtLicenseNo.Text, "'", "''") & "' Where Name='LicenseNo'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('LicenseNo','" & Replace(txtLicenseNo.Text, "'", "''") & "')")
            End If


            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='Discount' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtDiscount.Text, "'", "''") & "' Where Name='Discount'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('Discount','" & Replace(txtDiscount.Text, "'", "''") & "')")
            End If


            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='Terms' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtTerms.Text, "'", "''") & "' Where Name='Terms'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('Terms','" & Replace(txtTerms.Text, "'", "''") & "')")
            End If

            ' The nested IIf tests Distribution first, then General Store, and falls back to
            ' Pharmacy. For example, with rdPharmacy checked both tests are False and "Pharmacy"
            ' is stored. The values are fixed words, so no quote doubling is needed.
            Dim strBusinessCategory As String = IIf(rdDistribution.Checked, "Distribution", IIf(rdGeneralStore.Checked, "General Store", "Pharmacy"))
            If Not DB.ExecuteScalar("Select Value From Options Where Name='BusinessCategory' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & strBusinessCategory & "' Where Name='BusinessCategory'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('BusinessCategory','" & strBusinessCategory & "')")
            End If

            ' Only two outcomes: anything but the global radio is stored as "Item Level
            ' Attributes".
            Dim strCategoryType As String = IIf(rdGlobalAttributes.Checked, "Global Attributes", "Item Level Attributes")
            If Not DB.ExecuteScalar("Select Value From Options Where Name='AttributesCategory' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & strCategoryType & "' Where Name='AttributesCategory'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('AttributesCategory','" & strCategoryType & "')")
            End If

            ' With neither invoice radio checked this still yields "A4", since only the thermal
            ' radio is tested.
            Dim strPrinterType As String = IIf(rdThermalPrinter.Checked, "Thermal", "A4")
            If Not DB.ExecuteScalar("Select Value From Options Where Name='InvoicePageType' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & strPrinterType & "' Where Name='InvoicePageType'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('InvoicePageType','" & strPrinterType & "')")
            End If

            'Save Options
            Dim strInvoicePageSize As String
           
            ' SelectedItem is Nothing when the combo has no selection. The & concatenation then
            ' treats it as empty, and '' is stored.
            strInvoicePageSize = cmbThermalPageSize.SelectedItem
                  
            If Not DB.ExecuteScalar("Select Value From Options Where Name='InvoicePageSize' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & strInvoicePageSize & "' Where Name='InvoicePageSize'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('InvoicePageSize','" & strInvoicePageSize & "')")
            End If


            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='InvoicePageSize' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & strInvoicePageSize & "' Where Name='InvoicePageSize'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('InvoicePageSize','" & strInvoicePageSize & "')")
            End If

            'Save Options
            If Len(Trim(txtCurrencyCode.Text)) > 0 And Len(Trim(TxtCurrencyName.Text)) > 0 Then
                ' Currency is written only when both code and name are non-blank after trimming.
                ' Trim of a missing scalar gives "", so an empty table takes the insert branch.
                ' The update has no Where clause and rewrites every row, keeping the single row
                ' that Options_Load reads.
                If Len(Trim(DB.ExecuteScalar("select code from Currency where Name<>''"))) > 0 Then
                    'Update
                    DB.ExecuteNonQuery("update Currency set Code = '" & Replace(txtCurrencyCode.Text, "'", "''") & "', Name='" & Replace(TxtCurrencyName.Text, "'", "''") & "'")
                Else
                    'Insert
                    DB.ExecuteNonQuery("Insert Into Currency (code,name) Values('" & Replace(txtCurrencyCode.Text, "'", "''") & "','" & Replace(TxtCurrencyName.Text, "'", "''") & "')")
                End If
            End If

            ' Stays "" when no sticker radio is checked, and that empty value is what gets stored
            ' below.
            Dim strStickerSize As String = ""

            ' The order of these tests only matters if more than one radio were checked; the four
            ' share GroupControl3, so at most one is.
            If rdThreeStickers.Checked Then
                strStickerSize = "ThreeStickers"
            ElseIf rdNameAndPrice.Checked Then
                strStickerSize = "NameAndPrice"
            ElseIf rdStickerA4.Checked Then
                strStickerSize = "StickerA4"
            ElseIf rdStickerThermal.Checked Then
                strStickerSize = "StickerThermal"
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='StickerSize' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & strStickerSize & "' Where Name='StickerSize'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('StickerSize','" & strStickerSize & "')")
            End If

            'LoginScreen
            Dim LoginScreen As String = If(chkLoginScreen.Checked = True, "1", "0")
            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='LoginScreen' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & LoginScreen & "' Where Name='LoginScreen'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('LoginScreen','" & LoginScreen & "')")
            End If

            'DiscountDisableOnNewSale
            Dim DiscountDisable As String = If(chkDiscountDisableOnNewSale.Checked = True, "1", "0")
            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='DiscountDisableOnNewSale' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & DiscountDisable & "' Where Name='DiscountDisableOnNewSale'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('DiscountDisableOnNewSale','" & DiscountDisable & "')")
            End If


            'Tutorial
            Dim TutorialShow As String = If(chkTutorialShow.Checked = True, "1", "0")
            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='TutorialShow' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & TutorialShow & "' Where Name='TutorialShow'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('TutorialShow','" & TutorialShow & "')")
            End If

            'ProductCodeShow
            Dim ProductCodeShow As String = If(chkShowProductCodeField.Checked = True, "1", "0")
            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='ProductCodeField' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & ProductCodeShow & "' Where Name='ProductCodeField'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('ProductCodeField','" & ProductCodeShow & "')")
            End If

            'BarcodeShow
            Dim BarcodeShow As String = If(chkShowBarcodeField.Checked = True, "1", "0")
            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='BarcodeField' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & BarcodeShow & "' Where Name='BarcodeField'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('BarcodeField','" & BarcodeShow & "')")
            End If


            'Alert
            Dim AlertShow As String = If(chkAlertsShow.Checked = True, "1", "0")
            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='AlertsShow' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & AlertShow & "' Where Name='AlertsShow'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('AlertsShow','" & AlertShow & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='LeftMargin' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtLeftMargin.Text, "'", "''") & "' Where Name='LeftMargin'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('LeftMargin','" & Replace(txtLeftMargin.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='TopMargin' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtTopMargin.Text, "'", "''") & "' Where Name='TopMargin'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('TopMargin','" & Replace(txtTopMargin.Text, "'", "''") & "')")
            End If

            'Paper Width
            If Not DB.ExecuteScalar("Select Value From Options Where Name='ThermalPageWidth' ") Is Nothing Then
                ' This is the key Options_Load reads back into cmbThermalPageSize, so the stored
                ' text must be one of the combo's item strings to reselect on the next load.
                DB.ExecuteNonQuery("Update Options set Value='" + cmbThermalPageSize.SelectedItem + "' Where Name='ThermalPageWidth'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('ThermalPageWidth','" + cmbThermalPageSize.SelectedItem + "')")
            End If


            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='StickerHight' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtStickerHight.Text, "'", "''") & "' Where Name='StickerHight'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('StickerHight','" & Replace(txtStickerHight.Text, "'", "''") & "')")
            End If

            'Save Options
            If Not DB.ExecuteScalar("Select Value From Options Where Name='StickerWidth' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & Replace(txtStickerWidth.Text, "'", "''") & "' Where Name='StickerWidth'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('StickerWidth','" & Replace(txtStickerWidth.Text, "'", "''") & "')")
            End If

            'Accounting
            Dim AutomaticPartyLedgers As String = If(chkAutomaticPartyLedgers.Checked = True, "1", "0")
            'AutomaticPartyLedgers
            If Not DB.ExecuteScalar("Select Value From Options Where Name='AutomaticPartyLedgers' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & AutomaticPartyLedgers & "' Where Name='AutomaticPartyLedgers'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('AutomaticPartyLedgers','" & AutomaticPartyLedgers & "')")
            End If


            'Accounting
            Dim AutomaticBankLedgers As String = If(chkAutomaticBankLedgers.Checked = True, "1", "0")
            'AutomaticBankLedgers
            If Not DB.ExecuteScalar("Select Value From Options Where Name='AutomaticBankLedgers' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & AutomaticBankLedgers & "' Where Name='AutomaticBankLedgers'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('AutomaticBankLedgers','" & AutomaticBankLedgers & "')")
            End If


            'Accounting
            Dim AutomaticInventoryLedgers As String = If(chkAutomaticInventoryLedgers.Checked = True, "1", "0")
            'AutomaticInventoryLedgers
            If Not DB.ExecuteScalar("Select Value From Options Where Name='AutomaticInventoryLedgers' ") Is Nothing Then
                DB.ExecuteNonQuery("Update Options set Value='" & AutomaticInventoryLedgers & "' Where Name='AutomaticInventoryLedgers'")
            Else
                DB.ExecuteNonQuery("Insert Into Options Values('AutomaticInventoryLedgers','" & AutomaticInventoryLedgers & "')")
            End If

            ' Runs after all text settings, with its own connection. An exception earlier in this
            ' method skips the logo save, the reload and the success toast.
            SaveCompanyLogo()

            ' Called only after every write above has finished, so it sees the values just saved.
            Utility.GlobalOptions.LoadOptions()
            ShowMessageToast(Me, "Options Saved.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

            'CurrencyCode
            CurrencyCode = DB.ExecuteScalar("Select Code From Currency")

        Catch ex As Exception
            ' Any failure shows the raw message. Values already written are not reverted.
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub
  

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Shown modally, so this form waits until FlushDataBase is closed.
        FlushDataBase.ShowDialog()
    End Sub

    Private Sub btnBrowsePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsePicture.Click
        ' Puts the chosen picture into the editor only. It reaches the database only when OK runs
        ' SaveCompanyLogo.
        PictureEditLogo.LoadImage()
    End Sub

    ''' <summary>
    ''' Serialises the editor's image and upserts it into BinaryOptions under 'CompanyLogo'. An
    ''' empty editor returns early, so clearing the picture never removes a stored logo.
    ''' </summary>
    Public Sub SaveCompanyLogo()

        If PictureEditLogo.Image Is Nothing Then
            Exit Sub
        End If

        Dim ms As New MemoryStream ' Declare a new memory stream ms
        ' RawFormat keeps the image's loaded format, so a PNG logo is written back as PNG bytes
        ' rather than re-encoded.
        PictureEditLogo.Image.Save(ms, PictureEditLogo.Image.RawFormat) ' Save PicBox.image to ms with the same format as PicBox.image

        Dim b As Byte() = ms.ToArray()
        '===================================
        'SAVING
        ms.Close()


        Dim DB As New DBConn

        Try
            DB.Open()
            ' Parameters are cleared first so none remain from earlier use of this connection.
            ' @Logo is bound once, before the existence check, and the update or insert that
            ' follows refers to it by that name.
            DB.ClearParameters()
            DB.AddParameter("@Logo", b)

            'Save Options
            If Not DB.ExecuteScalar("Select Value From BinaryOptions Where Name='CompanyLogo' ") Is Nothing Then
                DB.ExecuteNonQuery("Update BinaryOptions set Value=@Logo Where Name='CompanyLogo'")
            Else
                DB.ExecuteNonQuery("Insert Into BinaryOptions Values('CompanyLogo',@Logo)")
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Called from Options_Load while that method's connection is still open; it opens its own
    ''' DBConn for the read. A missing row or a null Value clears the picture.
    ''' </summary>
    Public Sub LoadCompanyLogo()
        'LOADING

        Dim DB As New DBConn

        Try

            DB.Open()

            Dim b As Object
            b = DB.ExecuteScalar("Select Value From BinaryOptions Where Name='CompanyLogo'")

            ' Both checks are needed because the row can exist with a null Value, which comes back
            ' as DBNull.Value rather than Nothing.
            If Not b Is Nothing And Not b Is DBNull.Value Then
                ' The column must come back as a byte array, otherwise this cast throws and the
                ' message box appears. The memory stream built from it is left open because
                ' Image.FromStream needs its stream for as long as the image is in use.
                Dim ArrayBytes() As Byte = CType(b, Byte())

                'Byte(s) array Incomimg to be read
                'Then insert to memory stream ns
                '=============================================
                Dim ms As New MemoryStream(ArrayBytes)
                'Finally pass ms memory stream value as the image source of the picture box
                '=============================================
                PictureEditLogo.Image = Global.System.Drawing.Image.FromStream(ms)
            Else
                PictureEditLogo.Image = Nothing
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing anything, so all edits, including a newly browsed logo, are
        ' discarded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the product catalogue. Products, categories and companies are deleted, then
    ''' refilled from their *_Medicines tables, all inside one transaction so that any failure
    ''' restores the old rows.
    ''' </summary>
    Private Sub btnLoadMedicines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadMedicines.Click
        Dim DB As New DBConn
        Dim strSQL As String = ""
        Try
            DB.Open()
            ' The transaction starts before the confirmation question. Answering No commits an
            ' empty transaction and changes nothing.
            DB.BeginTransaction(IsolationLevel.ReadCommitted)

            If MessageBox.Show("Are you sure you want to flush all your current inventory entries and load Medicines?", "Inventory Flush Warning", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                'Delete All Stock Entries
                DB.ExecuteNonQuery("Delete From ProductsManager")
                DB.ExecuteNonQuery("Delete From Categories")
                DB.ExecuteNonQuery("Delete From Companies")

                ' Select * copies columns by position, so each *_Medicines table must have the
                ' same column count and order as its target.
                DB.ExecuteNonQuery("Insert Into ProductsManager Select * From ProductsManager_Medicines")
                DB.ExecuteNonQuery("Insert Into Companies Select * From Companies_Medicines")
                DB.ExecuteNonQuery("Insert Into Categories Select * From Categories_Medicines")

                ShowMessageToast(Me, "Medicines Database Loaded.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            End If

            DB.CommitTransaction()

        Catch ex As Exception
            ' Rollback undoes the deletes too, so a failed copy leaves the previous catalogue in
            ' place.
            DB.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label23.Click

    End Sub

    ''' <summary>
    ''' Wired only to rdThermalPrinter. rdA4 and rdThermalPrinter share GroupControl1, so checking
    ''' either one flips rdThermalPrinter and raises this event. The width combo is enabled only
    ''' when A4 is not chosen.
    ''' </summary>
    Private Sub rdThermalPrinter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdThermalPrinter.CheckedChanged
        If rdA4.Checked Then
            cmbThermalPageSize.Enabled = False
        Else
            cmbThermalPageSize.Enabled = True
        End If
    End Sub

    Private Sub chkLoginScreen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoginScreen.CheckedChanged
        ' Runs on every change of Checked, including the one made in Options_Load and including
        ' unticking. Ticking is refused when no login exists.
        If CheckLoginInfo() = False Then
            ShowMessageToast(Me, "Login Not Created Please Create Login First.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
            chkLoginScreen.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Returns True when the EmployeeManager query yields a Name from any row. An empty table makes
    ''' the scalar Nothing and the result False. The connection is opened here and closed in a
    ''' Finally block.
    ''' </summary>
    Function CheckLoginInfo() As Boolean

        Dim db As New DBConn
        db.Open()
        Dim object1 As String = Nothing
        Try
            object1 = db.ExecuteScalar("Select Name From EmployeeManager")
        Finally
            db.Close()
        End Try

        If Not object1 Is Nothing Then
            Return True
        Else
            Return False
        End If
       
    End Function

End Class
