' Stand-in for the DevExpress WinForms suite (bar-code generators and BarCodeControl; the bars are encoded by ZXing.Net), built on plain WinForms/System.Drawing; not the vendor's code.
Imports System.Windows.Forms
Imports ZXing
Imports ZXing.Common

Namespace DevExpress.XtraPrinting.BarCode

    Public Enum CodabarStartStopPair
        None
        AT
        BN
        CStar
        DE
    End Enum

    Public Enum Code128Charset
        CharsetAuto
        CharsetA
        CharsetB
        CharsetC
    End Enum

    Public Enum DataMatrixCompactionMode
        ASCII
        C40
        Text
        X12
        Edifact
        Binary
    End Enum

    Public Enum DataMatrixSize
        MatrixAuto
    End Enum

    Public Enum ErrorCorrectionLevel
        Level0
        Level1
        Level2
        Level3
        Level4
        Level5
        Level6
        Level7
        Level8
    End Enum

    Public Enum MSICheckSum
        None
        Modulo10
        DoubleModulo10
    End Enum

    Public Enum PDF417CompactionMode
        Binary
        Numeric
        Text
    End Enum

    Public Enum QRCodeCompactionMode
        Numeric
        AlphaNumeric
        [Byte]
    End Enum

    Public Enum QRCodeErrorCorrectionLevel
        L
        M
        Q
        H
    End Enum

    Public Enum QRCodeVersion
        AutoVersion
    End Enum

    ''' <summary>Common base of the symbologies: which ZXing format draws the bars (Nothing: the text is
    ''' drawn instead), the encoding hints, and the text actually encoded (with a check digit where the
    ''' symbology takes one and CalcCheckSum asks for it).</summary>
    Public MustInherit Class BarCodeGeneratorBase
        Public Property CalcCheckSum As Boolean = True

        Friend Overridable ReadOnly Property Format As BarcodeFormat?
            Get
                Return Nothing
            End Get
        End Property

        Friend Overridable Sub AddHints(ByVal hints As Dictionary(Of EncodeHintType, Object))
        End Sub

        Friend Overridable Function EncodedText(ByVal text As String) As String
            Return text
        End Function

        ''' <summary>Mod-10 check digit of a digit string (weights 3,1,3... from the right), as UPC/EAN/ITF use.</summary>
        Friend Shared Function Mod10(ByVal digits As String) As Char
            Dim sum As Integer = 0
            For i As Integer = 0 To digits.Length - 1
                sum += Val(digits(digits.Length - 1 - i)) * If(i Mod 2 = 0, 3, 1)
            Next
            Return CChar(((10 - sum Mod 10) Mod 10).ToString())
        End Function
    End Class

    ''' <summary>UPC/EAN: data digits plus a check digit, computed when missing or when CalcCheckSum is set.</summary>
    Public MustInherit Class UPCEANGeneratorBase
        Inherits BarCodeGeneratorBase

        Friend MustOverride ReadOnly Property DataLength As Integer

        Friend Overrides Function EncodedText(ByVal text As String) As String
            If text.Length = DataLength + 1 AndAlso CalcCheckSum Then text = text.Substring(0, DataLength)
            If text.Length = DataLength AndAlso text.All(AddressOf Char.IsDigit) Then text &= Mod10(text)
            Return text
        End Function
    End Class

    Public Class UPCAGenerator
        Inherits UPCEANGeneratorBase
        Friend Overrides ReadOnly Property DataLength As Integer = 11
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.UPC_A
    End Class

    Public Class EAN13Generator
        Inherits UPCEANGeneratorBase
        Friend Overrides ReadOnly Property DataLength As Integer = 12
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.EAN_13
    End Class

    Public Class EAN8Generator
        Inherits UPCEANGeneratorBase
        Friend Overrides ReadOnly Property DataLength As Integer = 7
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.EAN_8
    End Class

    Public Class UPCE0Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.UPC_E
    End Class

    Public Class UPCE1Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.UPC_E
    End Class

    ''' <summary>
    ''' This generator, like Supplemental5, Code11, Industrial2of5, Matrix2of5, IntelligentMail and
    ''' PostNet, sets no Format, so BarCodePainter prints its text in place of bars; DevExpress
    ''' draws these symbols.
    ''' </summary>
    Public Class UPCSupplemental2Generator
        Inherits BarCodeGeneratorBase
    End Class

    Public Class UPCSupplemental5Generator
        Inherits BarCodeGeneratorBase
    End Class

    Public Class CodabarGenerator
        Inherits BarCodeGeneratorBase
        Public Property StartStopPair As CodabarStartStopPair
        ''' <summary>
        ''' WideNarrowRatio is never read, here or in the Code39 and 2 of 5 generators. ZXing's
        ''' fixed bar widths are drawn, while DevExpress widens the wide elements by this ratio.
        ''' </summary>
        Public Property WideNarrowRatio As Single = 2
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.CODABAR

        ''' <summary>The pair's start and stop characters (T, N, *, E draw as A, B, C, D).</summary>
        Friend Overrides Function EncodedText(ByVal text As String) As String
            If StartStopPair = CodabarStartStopPair.None Then Return text
            Dim c As String = "ABCD".Substring(CInt(StartStopPair) - 1, 1)
            Return c & text & c
        End Function
    End Class

    Public Class Code11Generator
        Inherits BarCodeGeneratorBase
    End Class

    Public Class Code39Generator
        Inherits BarCodeGeneratorBase
        Private Const Chars As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%"
        Public Property WideNarrowRatio As Single = 3
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.CODE_39

        ''' <summary>Appends the modulo-43 check character when CalcCheckSum is set.</summary>
        Friend Overrides Function EncodedText(ByVal text As String) As String
            If Not CalcCheckSum OrElse text.Length = 0 Then Return text
            Dim sum As Integer = 0
            For Each ch As Char In text
                If Chars.IndexOf(ch) < 0 Then Return text
                sum += Chars.IndexOf(ch)
            Next
            Return text & Chars(sum Mod 43)
        End Function
    End Class

    Public Class Code39ExtendedGenerator
        Inherits Code39Generator
    End Class

    Public Class Code93Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.CODE_93
    End Class

    Public Class Code93ExtendedGenerator
        Inherits Code93Generator
    End Class

    Public Class Code128Generator
        Inherits BarCodeGeneratorBase
        ''' <summary>
        ''' Only CharsetB reaches ZXing, as a hint. CharsetA and CharsetC leave ZXing's automatic
        ''' choice, whereas DevExpress encodes in the chosen set.
        ''' </summary>
        Public Property CharacterSet As Code128Charset = Code128Charset.CharsetAuto
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.CODE_128

        Friend Overrides Sub AddHints(ByVal hints As Dictionary(Of EncodeHintType, Object))
            If CharacterSet = Code128Charset.CharsetB Then hints(EncodeHintType.CODE128_FORCE_CODESET_B) = True
        End Sub
    End Class

    Public Class EAN128Generator
        Inherits Code128Generator

        Friend Overrides Sub AddHints(ByVal hints As Dictionary(Of EncodeHintType, Object))
            MyBase.AddHints(hints)
            hints(EncodeHintType.GS1_FORMAT) = True
        End Sub
    End Class

    Public Class DataMatrixGenerator
        Inherits BarCodeGeneratorBase
        ''' <summary>
        ''' CompactionMode and MatrixSize are not passed to ZXing, which picks its own encodation
        ''' and size; DevExpress applies both.
        ''' </summary>
        Public Property CompactionMode As DataMatrixCompactionMode
        Public Property MatrixSize As DataMatrixSize
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.DATA_MATRIX
    End Class

    Public Class DataMatrixGS1Generator
        Inherits DataMatrixGenerator
        ''' <summary>
        ''' FNC1Substitute and HumanReadableText are never read, so a '#' in the text is encoded as
        ''' itself rather than replaced by the FNC1 separator as in DevExpress.
        ''' </summary>
        Public Property FNC1Substitute As String = "#"
        Public Property HumanReadableText As Boolean = True

        Friend Overrides Sub AddHints(ByVal hints As Dictionary(Of EncodeHintType, Object))
            hints(EncodeHintType.GS1_FORMAT) = True
        End Sub
    End Class

    Public Class Industrial2of5Generator
        Inherits BarCodeGeneratorBase
        Public Property WideNarrowRatio As Single = 2.5F
    End Class

    Public Class Matrix2of5Generator
        Inherits Industrial2of5Generator
    End Class

    Public Class Interleaved2of5Generator
        Inherits BarCodeGeneratorBase
        Public Property WideNarrowRatio As Single = 2.5F
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.ITF

        ''' <summary>Digits in pairs: a check digit when CalcCheckSum is set, and a leading 0 for an odd count.</summary>
        Friend Overrides Function EncodedText(ByVal text As String) As String
            If CalcCheckSum AndAlso text.Length > 0 AndAlso text.All(AddressOf Char.IsDigit) Then text &= Mod10(text)
            Return If(text.Length Mod 2 = 1, "0" & text, text)
        End Function
    End Class

    Public Class IntelligentMailGenerator
        Inherits BarCodeGeneratorBase
    End Class

    Public Class PostNetGenerator
        Inherits BarCodeGeneratorBase
    End Class

    Public Class CodeMSIGenerator
        Inherits BarCodeGeneratorBase
        ''' <summary>
        ''' MSICheckSum never reaches the encoder, unlike DevExpress, which appends the check digits
        ''' this setting selects.
        ''' </summary>
        Public Property MSICheckSum As MSICheckSum = MSICheckSum.Modulo10
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.MSI
    End Class

    Public Class PDF417Generator
        Inherits BarCodeGeneratorBase
        ''' <summary>
        ''' Columns, Rows, CompactionMode and YToXRatio are never passed to ZXing, which sizes and
        ''' encodes the symbol itself; DevExpress lays the symbol out by them.
        ''' </summary>
        Public Property Columns As Integer = 1
        Public Property Rows As Integer = 3
        Public Property CompactionMode As PDF417CompactionMode
        Public Property ErrorCorrectionLevel As ErrorCorrectionLevel = ErrorCorrectionLevel.Level2
        Public Property TruncateSymbol As Boolean
        Public Property YToXRatio As Single = 3
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.PDF_417

        Friend Overrides Sub AddHints(ByVal hints As Dictionary(Of EncodeHintType, Object))
            hints(EncodeHintType.ERROR_CORRECTION) = CInt(ErrorCorrectionLevel)
            hints(EncodeHintType.PDF417_COMPACT) = TruncateSymbol
        End Sub
    End Class

    Public Class QRCodeGenerator
        Inherits BarCodeGeneratorBase
        ''' <summary>
        ''' CompactionMode and Version are ignored and only ErrorCorrectionLevel reaches ZXing,
        ''' which picks mode and version itself, while DevExpress uses the chosen ones.
        ''' </summary>
        Public Property CompactionMode As QRCodeCompactionMode = QRCodeCompactionMode.AlphaNumeric
        Public Property ErrorCorrectionLevel As QRCodeErrorCorrectionLevel = QRCodeErrorCorrectionLevel.L
        Public Property Version As QRCodeVersion
        Friend Overrides ReadOnly Property Format As BarcodeFormat? = BarcodeFormat.QR_CODE

        Friend Overrides Sub AddHints(ByVal hints As Dictionary(Of EncodeHintType, Object))
            hints(EncodeHintType.ERROR_CORRECTION) = {ZXing.QrCode.Internal.ErrorCorrectionLevel.L, ZXing.QrCode.Internal.ErrorCorrectionLevel.M,
                                                      ZXing.QrCode.Internal.ErrorCorrectionLevel.Q, ZXing.QrCode.Internal.ErrorCorrectionLevel.H}(CInt(ErrorCorrectionLevel))
        End Sub
    End Class

    ''' <summary>Draws a symbology's bars (ZXing encodes them) into a rectangle, with the text under linear
    ''' codes; a symbology ZXing cannot encode, or text it refuses, is drawn as the text.</summary>
    Friend Module BarCodePainter

        ''' <param name="moduleWidth">width of the narrowest bar in drawing units; 0 fits the code to the width</param>
        Friend Sub Draw(ByVal g As Graphics, ByVal symbology As BarCodeGeneratorBase, ByVal text As String, ByVal r As RectangleF,
                        ByVal font As Font, ByVal color As Color, ByVal moduleWidth As Single, ByVal showText As Boolean, ByVal align As StringAlignment)
            If String.IsNullOrEmpty(text) OrElse r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim code As String = text
            Dim m As BitMatrix = Nothing
            If symbology IsNot Nothing Then
                code = symbology.EncodedText(text)
                If symbology.Format.HasValue Then
                    Dim hints As New Dictionary(Of EncodeHintType, Object)
                    hints(EncodeHintType.MARGIN) = 0
                    symbology.AddHints(hints)
                    Try
                        m = New MultiFormatWriter().encode(code, symbology.Format.Value, 0, 0, hints)
                    Catch ex As Exception
                        m = Nothing
                    End Try
                End If
            End If
            Using brush As New SolidBrush(color), f As New StringFormat()
                f.Alignment = align
                f.LineAlignment = If(m Is Nothing, StringAlignment.Center, StringAlignment.Far)
                Dim textHeight As Single = If(showText AndAlso m IsNot Nothing AndAlso m.Height = 1, font.GetHeight(g), 0)
                If m Is Nothing OrElse textHeight > 0 Then g.DrawString(code, font, brush, r, f)
                If m Is Nothing Then Return
                Dim barsHeight As Single = r.Height - textHeight
                ' linear codes: one row of modules stretched to the height; 2D codes: square modules
                Dim scale As Single
                Using t As Drawing2D.Matrix = g.Transform
                    scale = t.Elements(0)
                End Using
                Dim unit As Single = If(moduleWidth > 0, moduleWidth, r.Width / m.Width)
                If m.Height > 1 Then unit = Math.Min(unit, barsHeight / m.Height)
                If moduleWidth <= 0 AndAlso unit * scale >= 1 Then unit = CSng(Math.Floor(unit * scale) / scale)
                Dim rowHeight As Single = If(m.Height = 1, barsHeight, unit)
                Dim left As Single = r.Left
                If align = StringAlignment.Center Then left += (r.Width - unit * m.Width) / 2
                If align = StringAlignment.Far Then left += r.Width - unit * m.Width
                Dim top As Single = r.Top + If(m.Height = 1, 0, (barsHeight - unit * m.Height) / 2)
                ' device-pixel edges keep the bars sharp
                Dim snap As Func(Of Single, Single) = Function(v) CSng(Math.Round(v * scale) / scale)
                For y As Integer = 0 To m.Height - 1
                    Dim x As Integer = 0
                    While x < m.Width
                        If m(x, y) Then
                            Dim x2 As Integer = x
                            While x2 < m.Width AndAlso m(x2, y)
                                x2 += 1
                            End While
                            Dim x0 As Single = snap(left + x * unit), y0 As Single = snap(top + y * rowHeight)
                            g.FillRectangle(brush, x0, y0, snap(left + x2 * unit) - x0, snap(top + (y + 1) * rowHeight) - y0)
                            x = x2
                        Else
                            x += 1
                        End If
                    End While
                Next
            End Using
        End Sub

    End Module

End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>A control that shows its Text as the bars of its Symbology, with the text under them.</summary>
    Public Class BarCodeControl
        Inherits Control

        Private _symbology As XtraPrinting.BarCode.BarCodeGeneratorBase = New XtraPrinting.BarCode.Code128Generator()

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property Symbology As XtraPrinting.BarCode.BarCodeGeneratorBase
            Get
                Return _symbology
            End Get
            Set(ByVal value As XtraPrinting.BarCode.BarCodeGeneratorBase)
                _symbology = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As Rectangle = ClientRectangle
            r = New Rectangle(r.Left + Padding.Left, r.Top + Padding.Top, r.Width - Padding.Horizontal, r.Height - Padding.Vertical)
            ' A module width of 0 fits the code to the padded client area, and the text is always
            ' shown and centred. This stub lacks the AutoModule, Module, ShowText and alignment
            ' properties of DevExpress's BarCodeControl.
            XtraPrinting.BarCode.BarCodePainter.Draw(e.Graphics, _symbology, Text, r, Font, ForeColor, 0, True, StringAlignment.Center)
        End Sub
    End Class

End Namespace
