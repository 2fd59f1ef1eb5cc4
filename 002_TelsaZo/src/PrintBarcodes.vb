Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraPrinting.BarCode
''' <summary>
''' Drives barcode label printing for one product at a time, backed by the ProductsManager and
''' Options tables. On load the StickerSize option decides which sticker controls are shown, and the
''' product list is filled with active products that have 11-character barcodes. Picking a product,
''' or generating a random barcode, fills the barcode box, the on-screen BarCodeControl1, the name,
''' the price and the stock. The preview and print buttons check the copies and starting-position
''' boxes, store the copy count in g_PrintCopies, then choose a report method from LabelPrinterType.
''' The A4 path splits the copies into pages of up to 40 stickers, refilling the shared
''' StickerObjects list before each report. CreateBarCode and its factory functions build standalone
''' XRBarCode controls, one symbology each.
''' </summary>
Public Class PrintBarcodes
    ''' <summary>
    ''' Selector for CreateBarCode, with one member per symbology; GS1DataBar and
    ''' UPCShippingContainer have no case there, so CreateBarCode returns Nothing for them.
    ''' </summary>
    Private Enum BarCodeTypes

        ''' <summary>
        ''' Represents a Codabar bar code.
        ''' </summary>
        Codabar

        ' Summary:
        '     Represents a code 11 bar code.
        Code11

        ' Summary:
        '     Represents a code 3 of 9 bar code.
        Code39

        ' Summary:
        '     Represents a extended code 3 of 9 bar code.
        Code39Extended

        ' Summary:
        '     Represents a code 93 bar code.
        Code93

        ' Summary:
        '     Represents an extended code 93 bar code.
        Code93Extended

        ' Summary:
        '     Represents a code 128 bar code.
        Code128

        ' Summary:
        '     Represents an EAN-8 bar code.
        EAN8

        ' Summary:
        '     Represents an EAN-13 (GTIN-13) bar code.
        EAN13

        ' Summary:
        '     Represents a GS1-128 bar code.
        GS1128

        ' Summary:
        '     Represents a GS1 DataBar Limited bar code.
        GS1DataBar

        ' Summary:
        '     Represents a DataMatrix bar code.
        DataMatrix

        ' Summary:
        '     Represents a DataMatrix bar code with the GS1 Application Identifiers syntax.
        DataMatrixGS1

        ' Summary:
        '     Represents an Industrial 2 of 5 bar code.
        Industrial2of5

        ' Summary:
        '     Represents an Intelligent Mail bar code.
        IntelligentMail

        ' Summary:
        '     Represents an Interleaved 2 of 5 bar code.
        Interleaved2of5

        ' Summary:
        '     Represents a Matrix 2 of 5 bar code.
        Matrix2of5

        ' Summary:
        '     Represents an MSI bar code.
        CodeMSI

        ' Summary:
        '     Represents a PDF417 bar-code.
        PDF417

        ' Summary:
        '     Represents a PostNet bar code.
        PostNet

        ' Summary:
        '     Represents a QR-Code.
        QRCode

        ' Summary:
        '     Represents a UPC-A bar code.
        UPCA

        ' Summary:
        '     Represents  a UPC-E0 bar code.
        UPCE0

        ' Summary:
        '     Represents a UPC-E1 bar code.
        UPCE1

        ' Summary:
        '     Represents a UPC Supplemental2 bar code.
        UPCSupplemental2

        ' Summary:
        '     Represents a UPC Supplemental5 bar code.
        UPCSupplemental5

        ' Summary:
        '     Represents a UPC Shipping Container bar code.
        UPCShippingContainer
    End Enum


    ''' <summary>
    ''' Returns a new XRBarCode configured for Type and holding Data, or Nothing when Type has no
    ''' case below; every call builds a fresh control, so callers own and place the result.
    ''' </summary>
    Private Function CreateBarCode(ByVal Type As BarCodeTypes, ByVal Data As String) As XRBarCode
        Dim ms As XRBarCode = Nothing

        ' Each case hands Data to the matching factory; Exit Select leaves right after the
        ' assignment, and ms keeps its Nothing default when no case matches.
        Select Case Type
            Case BarCodeTypes.Codabar
                ms = CreateCodabarBarCode(Data)
                Exit Select
            Case BarCodeTypes.Code11
                ms = CreateCode11BarCode(Data)
                Exit Select
            Case BarCodeTypes.Code39
                ms = CreateCode39BarCode(Data)
                Exit Select
            Case BarCodeTypes.Code39Extended
                ms = CreateCode39ExBarCode(Data)
                Exit Select
            Case BarCodeTypes.Code93
                ms = CreateCode93BarCode(Data)
                Exit Select
            Case BarCodeTypes.Code93Extended
                ms = CreateCode93ExBarCode(Data)
                Exit Select
            Case BarCodeTypes.Code128
                ms = CreateCode128BarCode(Data)
                Exit Select
            Case BarCodeTypes.EAN8
                ms = CreateEAN8BarCode(Data)
                Exit Select
            Case BarCodeTypes.EAN13
                ms = CreateEAN13BarCode(Data)
                Exit Select
            Case BarCodeTypes.GS1128
                ms = CreateGS1128BarCode(Data)
                Exit Select
            Case BarCodeTypes.DataMatrix
                ms = CreateDataMatrixBarCode(Data)
                Exit Select
            Case BarCodeTypes.DataMatrixGS1
                ms = CreateDataMatrixGS1BarCode(Data)
                Exit Select
            Case BarCodeTypes.Industrial2of5
                ms = CreateIndustrial2of5BarCode(Data)
                Exit Select
            Case BarCodeTypes.IntelligentMail
                ms = CreateIntelligentMailBarCode(Data)
                Exit Select
            Case BarCodeTypes.Interleaved2of5
                ms = CreateInterleaved2of5BarCode(Data)
                Exit Select
            Case BarCodeTypes.Matrix2of5
                ms = CreateMatrix2of5BarCode(Data)
                Exit Select
            Case BarCodeTypes.CodeMSI
                ms = CreateCodeMSIBarCode(Data)
                Exit Select
            Case BarCodeTypes.PDF417
                ms = CreatePDF417BarCode(Data)
                Exit Select
            Case BarCodeTypes.PostNet
                ms = CreatePostNetBarCode(Data)
                Exit Select
            Case BarCodeTypes.QRCode
                ms = CreateQRCodeBarCode(Data)
                Exit Select
            Case BarCodeTypes.UPCA
                ms = CreateUPCABarCode(Data)
                Exit Select
            Case BarCodeTypes.UPCE0
                ms = CreateUPCE0BarCode(Data)
                Exit Select
            Case BarCodeTypes.UPCE1
                ms = CreateUPCE1BarCode(Data)
                Exit Select
            Case BarCodeTypes.UPCSupplemental2
                ms = CreateUPCSupplemental2BarCode(Data)
                Exit Select
            Case BarCodeTypes.UPCSupplemental5
                ms = CreateUPCSupplemental5BarCode(Data)
                Exit Select
        End Select
        ' Callers must check for Nothing before using the result.
        Return ms
    End Function

    ''' <summary>
    ''' Codabar bar code, 300 by 100, with the B/N start-stop pair and a 2.5 wide-to-narrow bar
    ''' ratio.
    ''' </summary>
    Public Function CreateCodabarBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New CodabarGenerator()
        ms.Text = BarCodeText
        ms.Width = 300
        ms.Height = 100
        ' Symbology is typed as the base generator, so the cast reaches the Codabar-only settings;
        ' it always succeeds because the generator was created two lines above.
        DirectCast(ms.Symbology, CodabarGenerator).StartStopPair = CodabarStartStopPair.BN
        DirectCast(ms.Symbology, CodabarGenerator).WideNarrowRatio = 2.5F
        Return ms
    End Function

    ''' <summary>
    ''' Code 11 bar code at the 400 by 100 size used by most of the linear factories here.
    ''' </summary>
    Public Function CreateCode11BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Code11Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        Return ms
    End Function

    ''' <summary>
    ''' Code 39 bar code, 400 by 100, with a 2.5 wide-to-narrow ratio.
    ''' </summary>
    Public Function CreateCode39BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Code39Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        ' With CalcCheckSum off, only the given text is encoded and no check character is added.
        DirectCast(ms.Symbology, Code39Generator).CalcCheckSum = False
        DirectCast(ms.Symbology, Code39Generator).WideNarrowRatio = 2.5F
        Return ms
    End Function

    ''' <summary>
    ''' Extended Code 39 bar code: same size, no checksum and the same 2.5 ratio as plain Code 39.
    ''' </summary>
    Public Function CreateCode39ExBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Code39ExtendedGenerator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        DirectCast(ms.Symbology, Code39ExtendedGenerator).CalcCheckSum = False
        DirectCast(ms.Symbology, Code39Generator).WideNarrowRatio = 2.5F
        Return ms
    End Function

    ''' <summary>
    ''' Code 93 bar code, 400 by 100, encoding the text without an added checksum.
    ''' </summary>
    Public Function CreateCode93BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Code93Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        DirectCast(ms.Symbology, Code93Generator).CalcCheckSum = False
        Return ms
    End Function

    Public Function CreateCode93ExBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Code93ExtendedGenerator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        DirectCast(ms.Symbology, Code93ExtendedGenerator).CalcCheckSum = False
        Return ms
    End Function

    ''' <summary>
    ''' Code 128 bar code, 400 by 100, fixed to one character set.
    ''' </summary>
    Public Function CreateCode128BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Code128Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        ' Character set B is set explicitly, so the generator uses set B for this text.
        DirectCast(ms.Symbology, Code128Generator).CharacterSet = Code128Charset.CharsetB
        Return ms
    End Function

    ''' <summary>
    ''' EAN-8 bar code at the common 400 by 100 size.
    ''' </summary>
    Public Function CreateEAN8BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New EAN8Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        Return ms
    End Function

    ''' <summary>
    ''' EAN-13 bar code, sized like the UPC-A factory rather than the 400 by 100 linear default.
    ''' </summary>
    Public Function CreateEAN13BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New EAN13Generator()
        ms.Text = BarCodeText
        ' 275 wide by 200 high: twice the height of the 100-high linear codes.
        ms.Width = 275
        ms.Height = 200
        Return ms
    End Function

    ''' <summary>
    ''' GS1-128 bar code built on the EAN128 generator, 400 by 100, using character set B like the
    ''' Code 128 factory.
    ''' </summary>
    Public Function CreateGS1128BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New EAN128Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        DirectCast(ms.Symbology, EAN128Generator).CharacterSet = Code128Charset.CharsetB
        Return ms
    End Function

    ''' <summary>
    ''' DataMatrix bar code, 400 by 150, with text compaction and automatic matrix size.
    ''' </summary>
    Public Function CreateDataMatrixBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New DataMatrixGenerator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 150
        ms.AutoModule = True
        ' AutoModule on the line above, together with MatrixAuto here, leaves module size and
        ' matrix dimensions to the control, so longer text gives a denser symbol in the same 400
        ' by 150 box.
        DirectCast(ms.Symbology, DataMatrixGenerator).CompactionMode = DataMatrixCompactionMode.Text
        DirectCast(ms.Symbology, DataMatrixGenerator).MatrixSize = DataMatrixSize.MatrixAuto
        Return ms
    End Function

    ''' <summary>
    ''' GS1 DataMatrix in a square 200 by 200 box, showing text both through the control and through
    ''' the generator's human-readable option.
    ''' </summary>
    Public Function CreateDataMatrixGS1BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New DataMatrixGS1Generator()
        ms.AutoModule = True
        ms.Text = BarCodeText
        ms.ShowText = True
        ms.Width = 200
        ms.Height = 200
        ' A "#" in the input text is read as the FNC1 separator instead of a literal character.
        DirectCast(ms.Symbology, DataMatrixGS1Generator).FNC1Substitute = "#"
        DirectCast(ms.Symbology, DataMatrixGS1Generator).HumanReadableText = True
        DirectCast(ms.Symbology, DataMatrixGS1Generator).MatrixSize = DataMatrixSize.MatrixAuto
        Return ms
    End Function

    ''' <summary>
    ''' Industrial 2 of 5 bar code, 400 by 100, no checksum, with a 3.0 wide-to-narrow ratio.
    ''' </summary>
    Public Function CreateIndustrial2of5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Industrial2of5Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        DirectCast(ms.Symbology, Industrial2of5Generator).CalcCheckSum = False
        DirectCast(ms.Symbology, Industrial2of5Generator).WideNarrowRatio = 3.0F
        Return ms
    End Function


    ''' <summary>
    ''' Intelligent Mail bar code, 300 by 50, with visible text and automatic module width.
    ''' </summary>
    Public Function CreateIntelligentMailBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New IntelligentMailGenerator()
        ms.Text = BarCodeText
        ms.ShowText = True
        ' Size is set through the floating-point WidthF and HeightF properties; the other
        ' factories use the integer Width and Height.
        ms.WidthF = 300
        ms.HeightF = 50
        ms.AutoModule = True
        Return ms
    End Function

    ''' <summary>
    ''' Interleaved 2 of 5 bar code, 400 by 100, no checksum, 3.0 ratio.
    ''' </summary>
    Public Function CreateInterleaved2of5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Interleaved2of5Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        DirectCast(ms.Symbology, Interleaved2of5Generator).CalcCheckSum = False
        DirectCast(ms.Symbology, Interleaved2of5Generator).WideNarrowRatio = 3.0F
        Return ms
    End Function

    ''' <summary>
    ''' Matrix 2 of 5 bar code, 400 by 100, no checksum, with the ratio set through an
    ''' Industrial2of5Generator cast.
    ''' </summary>
    Public Function CreateMatrix2of5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New Matrix2of5Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        DirectCast(ms.Symbology, Matrix2of5Generator).CalcCheckSum = False
        DirectCast(ms.Symbology, Industrial2of5Generator).WideNarrowRatio = 3.0F
        Return ms
    End Function

    ''' <summary>
    ''' MSI bar code, 400 by 100.
    ''' </summary>
    Public Function CreateCodeMSIBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New CodeMSIGenerator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        ' Uses the double modulo-10 check scheme, so two check digits are appended to the data.
        DirectCast(ms.Symbology, CodeMSIGenerator).MSICheckSum = MSICheckSum.DoubleModulo10
        Return ms
    End Function

    ''' <summary>
    ''' PDF417 symbol, 400 by 150, automatic module size, numeric compaction and a fixed 1-column,
    ''' 9-row grid.
    ''' </summary>
    Public Function CreatePDF417BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New PDF417Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 150
        ms.AutoModule = True
        ' Columns, Rows and YToXRatio below fix the symbol's shape, so the text has to fit a 1 by
        ' 9 grid at error-correction level 2.
        DirectCast(ms.Symbology, PDF417Generator).Columns = 1
        DirectCast(ms.Symbology, PDF417Generator).CompactionMode = PDF417CompactionMode.Numeric
        DirectCast(ms.Symbology, PDF417Generator).ErrorCorrectionLevel = ErrorCorrectionLevel.Level2
        DirectCast(ms.Symbology, PDF417Generator).Rows = 9
        DirectCast(ms.Symbology, PDF417Generator).TruncateSymbol = False
        DirectCast(ms.Symbology, PDF417Generator).YToXRatio = 3.0F
        Return ms
    End Function

    ''' <summary>
    ''' PostNet bar code at the 400 by 100 size.
    ''' </summary>
    Public Function CreatePostNetBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New PostNetGenerator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        Return ms
    End Function

    ''' <summary>
    ''' QR code, 400 by 150, automatic module size and automatic version.
    ''' </summary>
    Public Function CreateQRCodeBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New QRCodeGenerator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 150
        ms.AutoModule = True
        ' Alphanumeric compaction with level H error correction, the highest QR level, so more of
        ' the symbol goes to redundancy and the version grows sooner as the text gets longer.
        DirectCast(ms.Symbology, QRCodeGenerator).CompactionMode = QRCodeCompactionMode.AlphaNumeric
        DirectCast(ms.Symbology, QRCodeGenerator).ErrorCorrectionLevel = QRCodeErrorCorrectionLevel.H
        DirectCast(ms.Symbology, QRCodeGenerator).Version = QRCodeVersion.AutoVersion
        Return ms
    End Function

    ''' <summary>
    ''' UPC-A bar code, 275 by 200, the same symbology as BarCodeControl1 on the form.
    ''' </summary>
    Public Function CreateUPCABarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New UPCAGenerator()
        ms.Text = BarCodeText
        ms.Width = 275
        ms.Height = 200
        Return ms
    End Function

    ''' <summary>
    ''' UPC-E0 bar code at 400 by 100.
    ''' </summary>
    Public Function CreateUPCE0BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New UPCE0Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        Return ms
    End Function

    ''' <summary>
    ''' UPC-E1 bar code at 400 by 100.
    ''' </summary>
    Public Function CreateUPCE1BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New UPCE1Generator()
        ms.Text = BarCodeText
        ms.Width = 400
        ms.Height = 100
        Return ms
    End Function

    ''' <summary>
    ''' Two-digit UPC supplement in a small 100 by 55 box.
    ''' </summary>
    Public Function CreateUPCSupplemental2BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New UPCSupplemental2Generator()
        ms.Text = BarCodeText
        ms.Width = 100
        ms.Height = 55
        Return ms
    End Function

    ''' <summary>
    ''' Five-digit UPC supplement, 150 by 55, wider than the two-digit one to fit the extra digits.
    ''' </summary>
    Public Function CreateUPCSupplemental5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim ms As New XRBarCode()
        ms.Symbology = New UPCSupplemental5Generator()
        ms.Text = BarCodeText
        ms.Width = 150
        ms.Height = 55
        Return ms
    End Function


    ''' <summary>
    ''' Reads the StickerSize option and sets which layout-specific controls are visible, then fills
    ''' the product list whether or not the option read succeeded.
    ''' </summary>
    Private Sub PrintBarcodes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Conn As New DBConn
        Dim SQL As String = ""
        Try
            Conn.Open()
            ' Only visibility depends on this value; the print buttons choose the report from
            ' LabelPrinterType.
            SQL = "Select Value From Options Where Name='StickerSize' "
            Dim obj As Object
            obj = Conn.ExecuteScalar(SQL)
            ' A missing option is handled like "StickerThermal": no sticker checkboxes and no
            ' starting position. A value matching no branch leaves the designer defaults, where
            ' every control is visible.
            If obj Is Nothing OrElse obj.ToString = "StickerThermal" Then
                Me.chkLeftSticker.Visible = False
                Me.chkMiddleSticker.Visible = False
                Me.chkRightSticker.Visible = False
                Me.lblstart.Visible = False
                Me.txtStartingPosition.Visible = False
            ElseIf obj.ToString = "StickerA4" Then
                ' The A4 layout shows the starting-position box and hides the three sticker
                ' checkboxes.
                Me.lblstart.Visible = True
                Me.txtStartingPosition.Visible = True
                Me.chkLeftSticker.Visible = False
                Me.chkMiddleSticker.Visible = False
                Me.chkRightSticker.Visible = False
                ' In A4 mode the copies box holds a count of stickers, which printcomand spreads
                ' across 40-slot pages.
                Me.lblcopies.Text = "Stickers"


            ElseIf obj.ToString = "NameAndPrice" Then
                ' NameAndPrice and ThreeStickers show the same controls, though only
                ' PrintReport_Stickers reads the checkboxes.
                Me.chkLeftSticker.Visible = True
                Me.chkMiddleSticker.Visible = True
                Me.chkRightSticker.Visible = True
                Me.lblstart.Visible = False
                Me.txtStartingPosition.Visible = False
            ElseIf obj.ToString = "ThreeStickers" Then
                Me.chkLeftSticker.Visible = True
                Me.chkMiddleSticker.Visible = True
                Me.chkRightSticker.Visible = True
                Me.lblstart.Visible = False
                Me.txtStartingPosition.Visible = False

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on failure, so the connection is closed before PopulateProducts
            ' opens its own.
            Conn.Close()
        End Try

        ' False limits the list to products with 11-character barcodes, the only ones
        ' PopulateBarcode can fully load.
        PopulateProducts(False)
    End Sub

    ''' <summary>
    ''' Puts a barcode from GetRandomBarcode into the text box and the on-screen control, then
    ''' blanks the product fields so the new code isn't paired with an earlier product's name or
    ''' price.
    ''' </summary>
    Private Sub btnGenerateBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateBarcode.Click
        Me.txtBarcode.Text = GetRandomBarcode()
        Me.BarCodeControl1.Text = Me.txtBarcode.Text
        ' The stock box is left as it was.
        cmbProducts.Text = String.Empty
        txtProductName.Text = String.Empty
        txtPrice.Text = String.Empty
    End Sub


    ''' <summary>
    ''' Preview button handler: validates the inputs, stores the copy count, then previews with the
    ''' report for the current LabelPrinterType.
    ''' </summary>
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' The starting-position checks below run only for A4 sheets, the one layout that reads
        ' that box; the others hide it.
        If Not IsNumericGreaterThanZero(txtCopies.Text) Then
            ShowMessageToast(Me, "Copies count should numeric and greater than zero.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        ElseIf LabelPrinterType = LabelPrinters.A4Stickers AndAlso Not IsNumericGreaterThanZero(txtStartingPosition.Text) Then
            ShowMessageToast(Me, "Starting Position should numeric and greater than zero.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        ElseIf LabelPrinterType = LabelPrinters.A4Stickers AndAlso Not IsBetweenRange(txtStartingPosition.Text) Then
            ' IsBetweenRange is the only range check on the starting position; its message states
            ' the accepted range as 1 to 40.
            ShowMessageToast(Me, "Starting Position should between 1 to 40", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)

        Else
            ' Int16 limits this to 32767; larger numbers fail this conversion.
            g_PrintCopies = CType(txtCopies.Text, Int16)


            ' A LabelPrinterType with no branch here does nothing after validation.
            If LabelPrinterType = LabelPrinters.Thermal Then
                PrintReport(True)
            ElseIf LabelPrinterType = LabelPrinters.NameAndPrice Then
                PrintReport_Price(True)
            ElseIf LabelPrinterType = LabelPrinters.A4Stickers Then
                printcomand(True)
            ElseIf LabelPrinterType = LabelPrinters.ThreeStickers Then
                PrintReport_Stickers(True)
            End If

        End If
    End Sub


    ''' <summary>
    ''' Splits the copies into A4 pages of up to 40 numbered slots. The first page starts at the
    ''' chosen position and later pages start at slot 1. Example: start 35 with 10 copies fills
    ''' slots 35 to 40, then a second page fills slots 1 to 4.
    ''' </summary>
    Public Sub printcomand(ByVal preview As Boolean)
        ' The copies now count stickers spread across the pages, so g_PrintCopies is reset to 1
        ' and each page report is produced once.
        g_PrintCopies = 1
        Dim numberofstickers As Integer = 0
        ' Both boxes are converted again here; anything that didn't pass the caller's checks makes
        ' these conversions throw.
        Dim startingposition As Integer = CType(txtStartingPosition.Text, Integer)
        Dim totalpages As Integer = CType(txtCopies.Text, Integer)


        ' Checks whether the remaining slots on the first page can hold every sticker. Start 31
        ' with 10 copies gives 41, so 40 - 31 + 1 = 10 stickers fit exactly; start 30 with 10
        ' gives 40 and takes the else branch.
        If startingposition + totalpages > 40 Then
            ' Stickers that fit on the first page, counting both the start slot and slot 40.
            numberofstickers = 40 - startingposition + 1

        Else
            numberofstickers = totalpages
        End If


        ' StickerObjects is shared state: it is cleared and refilled before every page report,
        ' since PrintReport_Stickers_A4_Dynamic is given no data directly.
        StickerObjects.Clear()
        For i = 1 To numberofstickers

            ' Each sticker records its slot number along with the name, price, encoded barcode
            ' text and business title.
            Dim barcode As StickerBarcode = New StickerBarcode(startingposition, txtProductName.Text, txtPrice.Text, Me.BarCodeControl1.Text, Utility.GlobalOptions.BusinessTitle)
            StickerObjects.Add(barcode)
            startingposition = startingposition + 1

        Next
        ' One report per page; in preview mode a separate preview dialog opens for each page.
        PrintReport_Stickers_A4_Dynamic(preview)
        ' What is left after the first page; zero or less means the While loop never runs.
        totalpages = totalpages - numberofstickers

        ' Full pages of 40 follow, then a last partial page, each numbered from slot 1.
        While totalpages > 0
            StickerObjects.Clear()
            If totalpages >= 40 Then
                numberofstickers = 40

            Else
                numberofstickers = totalpages
            End If

            For i = 1 To numberofstickers
                ' Here the slot number is the loop index, so every later page starts at the
                ' top-left slot.
                Dim barcode As New StickerBarcode(i, txtProductName.Text, txtPrice.Text, Me.BarCodeControl1.Text, Utility.GlobalOptions.BusinessTitle)

                StickerObjects.Add(barcode)


            Next
            PrintReport_Stickers_A4_Dynamic(preview)
            ' Subtracting a full 40 even on a short last page takes the count to zero or below,
            ' which ends the loop.
            totalpages = totalpages - 40
        End While
    End Sub


    ''' <summary>
    ''' Builds the name-and-price label from the form fields and encoded barcode, builds the
    ''' document, then previews or prints it.
    ''' </summary>
    Public Sub PrintReport_Price(ByVal Preview As Boolean)
        Dim Report As New BarcodeXtraReport_Price
        Report.Label = txtProductName.Text
        Report.ColorSize = txtColorSize.Text
        Report.Price = txtPrice.Text
        ' This turns off the checksum on the form's shared on-screen control, not on the report,
        ' and it stays off after the report closes.
        Me.BarCodeControl1.Symbology.CalcCheckSum = False
        Report.BarcodeData = Me.BarCodeControl1.Text
        AddHandler Report.PrintingSystem.StartPrint, New DevExpress.XtraPrinting.PrintDocumentEventHandler(AddressOf XtraReport1_PrintingSystem_StartPrint)
        Report.ShowPrintStatusDialog = False
        Report.ShowPrintMarginsWarning = False

        ' Builds the pages before showing them; PrintReport and PrintReport_Stickers skip this
        ' call and leave it to the preview or print call.
        Report.CreateDocument()


        If Preview Then
            Report.ShowPreviewDialog()
        Else
            Report.Print()
        End If
        Report.Dispose()
    End Sub

    ''' <summary>
    ''' Thermal label report filled with the same fields as PrintReport_Price, but without building
    ''' the document first or hiding the print status and margin warnings.
    ''' </summary>
    Public Sub PrintReport(ByVal Preview As Boolean)
        Dim Report As New BarcodeXtraReport
        Report.Label = txtProductName.Text
        Report.ColorSize = txtColorSize.Text
        Report.Price = txtPrice.Text
        Me.BarCodeControl1.Symbology.CalcCheckSum = False
        Report.BarcodeData = Me.BarCodeControl1.Text
        AddHandler Report.PrintingSystem.StartPrint, New DevExpress.XtraPrinting.PrintDocumentEventHandler(AddressOf XtraReport1_PrintingSystem_StartPrint)

        If Preview Then
            Report.ShowPreviewDialog()
        Else
            Report.Print()
        End If
    End Sub

    ''' <summary>
    ''' Three-across sticker report; the three checkbox states choose which of the left, middle and
    ''' right positions are filled.
    ''' </summary>
    Public Sub PrintReport_Stickers(ByVal Preview As Boolean)
        Dim Report As New BarcodeXtraReport_Stickers
        ' The report property names are used as declared, including bMiddleStciker.
        Report.bLeftSticker = chkLeftSticker.Checked
        Report.bMiddleStciker = chkMiddleSticker.Checked
        Report.bRightSticker = chkRightSticker.Checked
        Report.Label = txtProductName.Text
        Report.ColorSize = txtColorSize.Text
        Report.Price = txtPrice.Text
        Me.BarCodeControl1.Symbology.CalcCheckSum = False
        Report.BarcodeData = Me.BarCodeControl1.Text
        AddHandler Report.PrintingSystem.StartPrint, New DevExpress.XtraPrinting.PrintDocumentEventHandler(AddressOf XtraReport1_PrintingSystem_StartPrint)

        If Preview Then
            Report.ShowPreviewDialog()
        Else
            Report.Print()
        End If
    End Sub
    ''' <summary>
    ''' Creates a fresh A4 sticker report for one page and sets no data on it; printcomand fills
    ''' StickerObjects before each call.
    ''' </summary>
    Public Sub PrintReport_Stickers_A4_Dynamic(ByVal Preview As Boolean)
        Dim Report As New BarcodeXtraReport_StickersfournewFenlavik
        AddHandler Report.PrintingSystem.StartPrint, New DevExpress.XtraPrinting.PrintDocumentEventHandler(AddressOf XtraReport1_PrintingSystem_StartPrint)

        If Preview Then
            Report.ShowPreviewDialog()
        Else
            Report.Print()
        End If
    End Sub

    ''' <summary>
    ''' A4 report bound to a typed dataset holding copies of a single product row.
    ''' </summary>
    Public Sub PrintReport_A4Stickers(ByVal Preview As Boolean)
        Dim DSBarCode As New DSBarCode
        Dim counter As Integer = 0
        ' Do...Loop While tests after each pass: counter goes from 0 to 14 before the test fails,
        ' so 15 identical rows are added.
        Do
            ' The price text is converted to Double, so an empty or non-numeric price box throws
            ' here before any report is created.
            DSBarCode.BarCodeInfo.AddBarCodeInfoRow(CType(txtPrice.Text, Double), txtProductName.Text, txtBarcode.Text)
            counter += 1
        Loop While counter <= 14

        Dim Report As New BarcodeXtraReport_A4_Stickers
        AddHandler Report.PrintingSystem.StartPrint, New DevExpress.XtraPrinting.PrintDocumentEventHandler(AddressOf XtraReport1_PrintingSystem_StartPrint)
        Report.DataSource = DSBarCode

        If Preview Then
            Report.ShowPreviewDialog()
        Else
            Report.Print()
        End If
    End Sub


    ''' <summary>
    ''' Refills the product dropdown with active product names in name order; All = True drops the
    ''' 11-character barcode filter.
    ''' </summary>
    Public Sub PopulateProducts(ByVal All As Boolean)
        cmbProducts.Items.Clear()
        Dim Con As New DBConn()
        Try
            Con.Open()
            ' Names are the only column loaded; PopulateBarcode looks up the rest by name when one
            ' is chosen.
            Dim DT As DataTable = Con.ExecuteDataTable("Select Name From ProductsManager Where IsActive=1 " + IIf(All = True, "", "and len(barcode)=11") + "  Order By Name ")
            For Each DR As DataRow In DT.Rows
                cmbProducts.Items.Add(DR.Item("Name"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter runs the same lookup as a selection but leaves the starting position unchanged.
    ''' </summary>
    Private Sub cmbProducts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbProducts.KeyUp
        If e.KeyCode = Keys.Enter Then
            PopulateBarcode()
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen product, then copies the first character of the barcode box, when it holds
    ''' one, into the starting position.
    ''' </summary>
    Private Sub cmbProducts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProducts.SelectedIndexChanged
        PopulateBarcode()
        ' For example, the barcode 31234567890 sets the starting position to 3. An empty barcode
        ' box leaves it as it was.
        If Me.txtBarcode.Text <> "" Then Me.txtStartingPosition.Text = Me.txtBarcode.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, for example
    ''' Baker's Loaf becomes Baker''s Loaf; Nothing gives an empty string and other objects go
    ''' through CStr.
    ''' </summary>
    Private Function SqlQuote(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Loads barcode, price, stock and name for the chosen product. A product with an 11-character
    ''' barcode fills everything, including the on-screen barcode. One with any other barcode fills
    ''' only price, stock and name. With no barcode row, a toast is shown.
    ''' </summary>
    Public Sub PopulateBarcode()
        ' Fields are cleared first so a failed lookup leaves them blank rather than showing the
        ' previous product; the barcode and stock boxes are not cleared here.
        txtColorSize.Text = ""
        txtCopies.Text = "1"
        txtPrice.Text = ""
        txtProductName.Text = ""
        If cmbProducts.Text.Trim <> "" Then
            Dim Conn As New DBConn
            Try
                Conn.Open()
                ' The queries use SelectedItem, not the typed Text, so the lookup depends on the
                ' item the combo box actually has selected.
                Dim obj As Object = Conn.ExecuteScalar("Select Barcode from ProductsManager Where len(barcode)=11 and Name='" + SqlQuote(cmbProducts.SelectedItem) + "'")
                If obj IsNot Nothing Then
                    Me.txtBarcode.Text = CType(obj, String)
                    ' Price and stock are read one query each; CDbl throws if the column is null,
                    ' and the Catch shows the message. "N0" rounds to a whole number with
                    ' grouping, so 1234.6 shows as 1,235 under an en-US culture.
                    txtPrice.Text = CDbl(Conn.ExecuteScalar("Select LastSalePriceLoose from ProductsManager Where Name='" + SqlQuote(cmbProducts.SelectedItem) + "'")).ToString("N0")
                    Me.txtStockOnHand.Text = CDbl(Conn.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Name='" + SqlQuote(cmbProducts.SelectedItem) + "'")).ToString("N0")
                    Dim label As String = cmbProducts.SelectedItem
                    txtProductName.Text = label
                    Me.BarCodeControl1.Text = GetBarcodeCorrect(Me.txtBarcode.Text)
                Else
                    ' Fallback for products whose barcode isn't 11 characters: txtBarcode and
                    ' BarCodeControl1 keep whatever they held before.
                    obj = Conn.ExecuteScalar("Select Barcode from ProductsManager Where Name='" + SqlQuote(cmbProducts.SelectedItem) + "'")
                    If obj IsNot Nothing Then
                        txtPrice.Text = CDbl(Conn.ExecuteScalar("Select LastSalePriceLoose from ProductsManager Where Name='" + SqlQuote(cmbProducts.SelectedItem) + "'")).ToString("N0")
                        Me.txtStockOnHand.Text = CDbl(Conn.ExecuteScalar("Select CurrentStockLoose from ProductsManager Where Name='" + SqlQuote(cmbProducts.SelectedItem) + "'")).ToString("N0")
                        Dim label As String = cmbProducts.SelectedItem
                        txtProductName.Text = label

                    Else
                        ' Shown only when the product has no barcode row at all.
                        ShowMessageToast(Me, "Barcode not found or barcodes generated from this software can only be printed.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                Conn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Print button handler: same copy and starting-position checks as the preview handler except
    ''' the 1 to 40 range check, then sends the chosen layout straight to the printer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If Not IsNumericGreaterThanZero(txtCopies.Text) Then
            ShowMessageToast(Me, "Copies count should numeric and greater than zero.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        ElseIf LabelPrinterType = LabelPrinters.A4Stickers AndAlso Not IsNumericGreaterThanZero(txtStartingPosition.Text) Then
            ShowMessageToast(Me, "Starting Position should numeric and greater than zero.", LansatoEntityFormSimple.ToastPosition.ScreenCenter, LansatoEntityFormSimple.ToastIcon.Information)
        Else
            ' Same Int16 limit of 32767 as in the preview handler.
            g_PrintCopies = CType(txtCopies.Text, Int16)
            ' Every branch passes False, so each layout, A4 pages included, prints directly.
            If LabelPrinterType = LabelPrinters.Thermal Then
                PrintReport(False)
            ElseIf LabelPrinterType = LabelPrinters.NameAndPrice Then
                PrintReport_Price(False)
            ElseIf LabelPrinterType = LabelPrinters.ThreeStickers Then
                PrintReport_Stickers(False)
            ElseIf LabelPrinterType = LabelPrinters.A4Stickers Then
                printcomand(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a preview of the fixed 15-row A4 report built by PrintReport_A4Stickers.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PrintReport_A4Stickers(True)

    End Sub
End Class
