''' <summary>
''' A Module, so that GlobalOptions and AccountInfoForVoucher can also be named without the
''' Utility prefix (PurchaseBill.Lines and PurchaseBill.TotalsAndLabels).
''' </summary>
Public Module Utility

    ''' <summary>
    ''' The settings of the Options table as the screens read them. LoadOptions fills them, and the
    ''' mdlGeneral switches that come from the same rows, after every save of the options, the
    ''' wizard and a database flush.
    ''' </summary>
    Public Class GlobalOptions
        Public Shared bItemAttributes As Boolean = False
        ''' <summary>"0" hides the barcode field on the bill screens; a missing row shows it.</summary>
        Public Shared BarcodeField As String = "1"
        ''' <summary>"0" hides the product code field on the bill screens; a missing row shows it.</summary>
        Public Shared ProductCodeField As String = "1"
        Public Shared BusinessTitle As String = ""
        ''' <summary>Report margins in hundredths of an inch.</summary>
        Public Shared LeftMargins As Integer = 0
        Public Shared TopMargins As Integer = 0

        ''' <summary>
        ''' Reads every Options row and the currency code, and sets the options above and the
        ''' global switches of mdlGeneral. A missing row takes the default the Options screen
        ''' shows for it.
        ''' </summary>
        Public Shared Sub LoadOptions()
            Dim Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim db As New DBConn
            Try
                db.Open()
                For Each r As DataRow In db.ExecuteDataTable("Select Name, Value From Options").Rows
                    Values(r("Name").ToString) = If(r("Value") Is DBNull.Value, "", r("Value").ToString)
                Next
                Dim Currency As Object = db.ExecuteScalar("Select Code From Currency")
                CurrencyCode = If(Currency Is Nothing OrElse Currency Is DBNull.Value, "", Currency.ToString)
            Finally
                db.Close()
            End Try

            Dim GetValue = Function(Name As String, DefaultValue As String) As String
                               Return If(Values.ContainsKey(Name), Values(Name), DefaultValue)
                           End Function

            Select Case GetValue("BusinessCategory", "General Store")
                Case "Pharmacy" : BusinessType = BusinessTypes.Pharmacy
                Case "Distribution" : BusinessType = BusinessTypes.Distribution
                Case Else : BusinessType = BusinessTypes.GeneralRetail
            End Select

            Select Case GetValue("StickerSize", "StickerThermal")
                Case "NameAndPrice" : LabelPrinterType = LabelPrinters.NameAndPrice
                Case "StickerA4" : LabelPrinterType = LabelPrinters.A4Stickers
                Case "ThreeStickers" : LabelPrinterType = LabelPrinters.ThreeStickers
                Case Else : LabelPrinterType = LabelPrinters.Thermal
            End Select

            g_AttributesCategory = GetValue("AttributesCategory", "Global Attributes")
            bItemAttributes = GetValue("EnableAttributes", "0") = "1"
            ' The wizard's accounting switch turns on the accounting screens, the voucher buttons and
            ' the editable (custom) chart of accounts with its linked accounts.
            g_bAccountingModule = GetValue("EnableAccounting", "0") = "1"
            g_bCustomChartOfAccountsSetup = g_bAccountingModule
            g_bShowVoucherButtons = g_bAccountingModule
            g_bAutomaticPartyLedgers = GetValue("AutomaticPartyLedgers", "1") = "1"
            g_bAutomaticInventoryLedgers = GetValue("AutomaticInventoryLedgers", "1") = "1"

            BarcodeField = GetValue("BarcodeField", "1")
            ProductCodeField = GetValue("ProductCodeField", "1")
            BusinessTitle = GetValue("BusinessTitle", "")
            LeftMargins = CInt(Val(GetValue("LeftMargin", "0")))
            TopMargins = CInt(Val(GetValue("TopMargin", "0")))
        End Sub
    End Class

    ''' <summary>
    ''' One posted journal line as the JournalVoucher screen shows it.
    ''' </summary>
    Public Class AccountInfoForVoucher
        Public AccountCode As String
        Public AccountName As String
        Public Narration As String
        Public Debit As Double
        Public Credit As Double

        Public Sub New(ByVal AccountCode As String, ByVal AccountName As String, ByVal Narration As String, ByVal Debit As Double, ByVal Credit As Double)
            Me.AccountCode = AccountCode
            Me.AccountName = AccountName
            Me.Narration = Narration
            Me.Debit = Debit
            Me.Credit = Credit
        End Sub
    End Class

End Module
