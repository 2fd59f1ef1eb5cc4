' Stand-in for the DevExpress WinForms suite (XtraReports: reports, bands, report controls), built on plain WinForms/System.Drawing; not the vendor's code.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports

    Public Enum ScriptLanguage
        CSharp
        VisualBasic
    End Enum

End Namespace

Namespace DevExpress.XtraReports.UI

    ''' <summary>
    ''' A report: bands of controls laid out on pages of PageWidth x PageHeight (1/100 inch). BeforePrint is
    ''' raised when the document is made; the detail band repeats once per row of DataSource/DataMember.
    ''' </summary>
    Public Class XtraReport
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _bands As New BandCollection()
        Private ReadOnly _ps As New DevExpress.XtraPrinting.PrintingSystem()
        Private _paperKind As PaperKind = PaperKind.Letter

        Public Event BeforePrint As PrintEventHandler

        Public ReadOnly Property Bands As BandCollection
            Get
                Return _bands
            End Get
        End Property

        Public ReadOnly Property PrintingSystem As PrintingSystemBase
            Get
                Return _ps
            End Get
        End Property

        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PageWidth As Integer = 850
        Public Property PageHeight As Integer = 1100
        Public Property Landscape As Boolean
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property ScriptLanguage As ScriptLanguage
        Public Property SnapToGrid As Boolean = True
        Public Property Version As String = ""
        Public Property ShowPrintStatusDialog As Boolean = True
        Public Property ShowPrintMarginsWarning As Boolean = True
        Public ReadOnly Property DesignerOptions As New ReportDesignerOptions()
        Public ReadOnly Property DefaultPrinterSettingsUsing As New PrinterSettingsUsing()

        ''' <summary>Setting a known paper kind sets the page size to it (1/100 inch, portrait).</summary>
        Public Property PaperKind As PaperKind
            Get
                Return _paperKind
            End Get
            Set(ByVal value As PaperKind)
                _paperKind = value
                Dim size As Size = PaperSizeOf(value)
                If Not size.IsEmpty Then
                    PageWidth = size.Width
                    PageHeight = size.Height
                End If
            End Set
        End Property

        Friend Shared Function PaperSizeOf(ByVal kind As PaperKind) As Size
            ' Only six paper kinds map to a size here, and any other kind gives Size.Empty, so
            ' setting the PaperKind property to it leaves PageWidth and PageHeight as they were;
            ' DevExpress sizes the page for the other standard paper kinds too.
            Select Case kind
                Case PaperKind.A4 : Return New Size(827, 1169)
                Case PaperKind.A4Plus : Return New Size(827, 1299)
                Case PaperKind.A3 : Return New Size(1169, 1654)
                Case PaperKind.A5 : Return New Size(583, 827)
                Case PaperKind.Letter : Return New Size(850, 1100)
                Case PaperKind.Legal : Return New Size(850, 1400)
            End Select
            Return Size.Empty
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Raises BeforePrint and lays the bands out on pages (PrintingSystem.Pages).</summary>
        Public Sub CreateDocument()
            RaiseEvent BeforePrint(Me, New PrintEventArgs())
            _ps.PageSettings.PaperKind = PaperKind
            _ps.PageSettings.Landscape = Landscape
            Dim w As Integer = If(Landscape, PageHeight, PageWidth)
            Dim h As Integer = If(Landscape, PageWidth, PageHeight)
            Dim header As Band = FindBand(GetType(ReportHeaderBand)), footer As Band = FindBand(GetType(ReportFooterBand))
            Dim pageHeader As Band = FindBand(GetType(PageHeaderBand)), pageFooter As Band = FindBand(GetType(PageFooterBand))
            Dim detail As Band = FindBand(GetType(DetailBand))
            Dim topBand As Band = FindBand(GetType(TopMarginBand)), bottomBand As Band = FindBand(GetType(BottomMarginBand))
            Dim limit As Single = h - Margins.Bottom - If(IsShown(pageFooter), pageFooter.HeightF, 0)
            Dim table As DataTable = ReportTable(DataSource, DataMember)
            Dim rows As New List(Of DataRow)
            If table Is Nothing Then
                rows.Add(Nothing)
            Else
                For Each r As DataRow In table.Rows
                    If r.RowState <> DataRowState.Deleted Then rows.Add(r)
                Next
            End If
            Dim pages As New List(Of Page)
            Dim page As Page = Nothing
            Dim y As Single, contentTop As Single
            Dim startPage As Action = Sub()
                                          page = New Page(w, h)
                                          pages.Add(page)
                                          PlaceBand(page, topBand, 0, Nothing)
                                          y = Margins.Top
                                          ' on the first page the page header follows the report header
                                          If pages.Count > 1 OrElse Not IsShown(header) Then y += PlaceBand(page, pageHeader, y, Nothing)
                                          contentTop = y
                                      End Sub
            Dim put As Action(Of Band, DataRow) = Sub(band As Band, row As DataRow)
                                                      If Not IsShown(band) Then Return
                                                      If page Is Nothing Then startPage()
                                                      If y + band.HeightF > limit AndAlso y > contentTop Then
                                                          EndPage(page, pageFooter, bottomBand, limit, h)
                                                          startPage()
                                                      End If
                                                      y += PlaceBand(page, band, y, row)
                                                  End Sub
            put(header, Nothing)
            If IsShown(header) AndAlso pages.Count = 1 Then y += PlaceBand(page, pageHeader, y, Nothing)
            For Each row As DataRow In rows
                put(detail, row)
            Next
            put(footer, Nothing)
            If page Is Nothing Then startPage()
            EndPage(page, pageFooter, bottomBand, limit, h)
            _ps.Pages.Clear()
            _ps.Pages.AddRange(pages)
            _ps.HasDocument = True
        End Sub

        Private Sub EndPage(ByVal page As Page, ByVal pageFooter As Band, ByVal bottomBand As Band, ByVal limit As Single, ByVal h As Integer)
            PlaceBand(page, pageFooter, limit, Nothing)
            PlaceBand(page, bottomBand, h - Margins.Bottom, Nothing)
        End Sub

        Private Function FindBand(ByVal kind As Type) As Band
            For Each b As Band In _bands
                If kind.IsInstanceOfType(b) Then Return b
            Next
            Return Nothing
        End Function

        Private Shared Function IsShown(ByVal band As Band) As Boolean
            Return band IsNot Nothing AndAlso band.Visible
        End Function

        ''' <summary>Applies the data bindings, raises BeforePrint of the band and its controls, and puts the
        ''' visible controls on the page at height y. Returns the height the band takes.</summary>
        Private Function PlaceBand(ByVal page As Page, ByVal band As Band, ByVal y As Single, ByVal row As DataRow) As Single
            If Not IsShown(band) Then Return 0
            ApplyBindings(band, row)
            If Not band.OnBeforePrint() Then Return 0
            For Each c As XRControl In band.Controls
                ApplyBindings(c, row)
                If c.Visible AndAlso c.OnBeforePrint() AndAlso c.Visible Then
                    page.Add(c.Snapshot(), New RectangleF(Margins.Left + c.LocationFloat.X, y + c.LocationFloat.Y, c.WidthF, c.HeightF))
                End If
            Next
            ' The band always takes its set HeightF and each control keeps its set size, so long
            ' text is only clipped or trimmed when drawn; DevExpress grows a label and its band to
            ' fit the text when CanGrow is on, which it is by default for labels.
            Return band.HeightF
        End Function

        Private Sub ApplyBindings(ByVal c As XRControl, ByVal row As DataRow)
            For Each b As XRBinding In c.DataBindings
                Dim member As String = If(b.DataMember, "")
                Dim dot As Integer = member.LastIndexOf("."c)
                Dim table As DataTable = ReportTable(If(b.DataSource, DataSource), If(dot > 0, member.Substring(0, dot), DataMember))
                Dim column As String = member.Substring(dot + 1)
                Dim value As Object = Nothing
                If table IsNot Nothing AndAlso table.Columns.Contains(column) Then
                    Dim r As DataRow = row
                    If r Is Nothing OrElse r.Table IsNot table Then r = If(table.Rows.Count > 0, table.Rows(0), Nothing)
                    If r IsNot Nothing Then value = r(column)
                End If
                Dim text As String = If(value Is Nothing OrElse IsDBNull(value), "", If(String.IsNullOrEmpty(b.FormatString), value.ToString(), String.Format(b.FormatString, value)))
                If b.PropertyName = "Text" Then c.Text = text Else CallByName(c, b.PropertyName, CallType.Let, value)
            Next
        End Sub

        ''' <summary>The table a data source and member name point at: a DataTable itself, or the named (else
        ''' the first) table of a DataSet.</summary>
        Private Shared Function ReportTable(ByVal source As Object, ByVal member As String) As DataTable
            If TypeOf source Is DataTable Then Return DirectCast(source, DataTable)
            Dim ds As DataSet = TryCast(source, DataSet)
            If ds Is Nothing Then Return Nothing
            If Not String.IsNullOrEmpty(member) AndAlso ds.Tables.Contains(member) Then Return ds.Tables(member)
            Return If(ds.Tables.Count > 0, ds.Tables(0), Nothing)
        End Function

        Private Sub EnsureDocument()
            If Not _ps.HasDocument Then CreateDocument()
        End Sub

        ''' <summary>Prints the pages on the printer stand-in (PNG files, see PrintingSystemBase.Print).</summary>
        Public Sub Print()
            EnsureDocument()
            _ps.Print(Me.GetType().Name)
        End Sub

        Public Sub ShowPreview()
            EnsureDocument()
            Dim f As New PrintPreviewFormEx(Me)
            f.Show()
        End Sub

        Public Sub ShowPreviewDialog()
            EnsureDocument()
            Using f As New PrintPreviewFormEx(Me)
                f.ShowDialog()
            End Using
        End Sub

        Public Sub ShowRibbonPreviewDialog()
            ' This opens the same preview window as ShowPreviewDialog; DevExpress opens a preview
            ' window with a ribbon toolbar here.
            ShowPreviewDialog()
        End Sub

        ''' <summary>The end-user designer is a host program of its own; its stand-in shows the preview.</summary>
        Public Sub ShowRibbonDesignerDialog()
            EnsureDocument()
            Using f As New UserDesigner.XRDesignFormEx(Me)
                f.ShowDialog()
            End Using
        End Sub
    End Class

    Public Class ReportDesignerOptions
        Public Property ShowExportWarnings As Boolean = True
        Public Property ShowPrintingWarnings As Boolean = True
    End Class

    Public Class PrinterSettingsUsing
        Public Property UseMargins As Boolean
    End Class

    ''' <summary>A list of report items that also finds an item by its Name.</summary>
    Public Class NamedCollection(Of T As XRControl)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each c As T In Me
                    If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(ByVal items As T())
            For Each c As T In items
                Add(c)
            Next
        End Sub
    End Class

    Public Class BandCollection
        Inherits NamedCollection(Of Band)
    End Class

    Public Class XRControlCollection
        Inherits NamedCollection(Of XRControl)
    End Class

    ''' <summary>A printable element: position and size in 1/100 inch, text, look, bindings and BeforePrint.</summary>
    Public Class XRControl
        Private Shared ReadOnly DefaultFont As New Font("Times New Roman", 9.75F)
        Private _controls As XRControlCollection
        Private _bindings As XRBindingCollection
        Private _style As StylePriority

        Public Event BeforePrint As PrintEventHandler

        Public Property Name As String = ""
        Public Overridable Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property LocationFloat As Utils.PointFloat
        Public Property SizeF As SizeF = New SizeF(100, 23)
        Public Property Font As Font = DefaultFont
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property BorderColor As Color = Color.Black
        Public Property Borders As BorderSide = BorderSide.None
        Public Property BorderWidth As Single = 1
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property WordWrap As Boolean = True
        Public Property Tag As Object

        Public Property WidthF As Single
            Get
                Return SizeF.Width
            End Get
            Set(ByVal value As Single)
                SizeF = New SizeF(value, SizeF.Height)
            End Set
        End Property

        Public Property HeightF As Single
            Get
                Return SizeF.Height
            End Get
            Set(ByVal value As Single)
                SizeF = New SizeF(SizeF.Width, value)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return CInt(WidthF)
            End Get
            Set(ByVal value As Integer)
                WidthF = value
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return CInt(HeightF)
            End Get
            Set(ByVal value As Integer)
                HeightF = value
            End Set
        End Property

        Public ReadOnly Property Controls As XRControlCollection
            Get
                If _controls Is Nothing Then _controls = New XRControlCollection()
                Return _controls
            End Get
        End Property

        Public ReadOnly Property DataBindings As XRBindingCollection
            Get
                If _bindings Is Nothing Then _bindings = New XRBindingCollection()
                Return _bindings
            End Get
        End Property

        Public ReadOnly Property StylePriority As StylePriority
            Get
                If _style Is Nothing Then _style = New StylePriority()
                Return _style
            End Get
        End Property

        ''' <summary>Raises BeforePrint; False when a handler cancelled printing of this element.</summary>
        Friend Function OnBeforePrint() As Boolean
            Dim e As New PrintEventArgs()
            RaiseEvent BeforePrint(Me, e)
            Return Not e.Cancel
        End Function

        ''' <summary>A copy of the control as it is now (text, look), kept on the page it was laid out on.</summary>
        Friend Function Snapshot() As XRControl
            Return DirectCast(MemberwiseClone(), XRControl)
        End Function

        ''' <summary>Draws background, content and borders into bounds (page units).</summary>
        Friend Sub Paint(ByVal g As Graphics, ByVal bounds As RectangleF)
            If BackColor.A > 0 Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, bounds)
                End Using
            End If
            Dim k As Single = If(Padding.Dpi > 0, 100.0F / Padding.Dpi, 1.0F)
            Dim inner As New RectangleF(bounds.X + Padding.Left * k, bounds.Y + Padding.Top * k,
                                        bounds.Width - (Padding.Left + Padding.Right) * k, bounds.Height - (Padding.Top + Padding.Bottom) * k)
            DrawContent(g, inner)
            If Borders <> BorderSide.None AndAlso BorderWidth > 0 Then
                Using p As New Pen(BorderColor, BorderWidth)
                    If (Borders And BorderSide.Left) <> 0 Then g.DrawLine(p, bounds.Left, bounds.Top, bounds.Left, bounds.Bottom)
                    If (Borders And BorderSide.Top) <> 0 Then g.DrawLine(p, bounds.Left, bounds.Top, bounds.Right, bounds.Top)
                    If (Borders And BorderSide.Right) <> 0 Then g.DrawLine(p, bounds.Right, bounds.Top, bounds.Right, bounds.Bottom)
                    If (Borders And BorderSide.Bottom) <> 0 Then g.DrawLine(p, bounds.Left, bounds.Bottom, bounds.Right, bounds.Bottom)
                End Using
            End If
        End Sub

        Friend Overridable Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)
            If String.IsNullOrEmpty(Text) Then Return
            Using f As StringFormat = TextFormat(TextAlignment), b As New SolidBrush(ForeColor)
                If Not WordWrap Then f.FormatFlags = f.FormatFlags Or StringFormatFlags.NoWrap
                f.Trimming = StringTrimming.Character
                g.DrawString(Text, Font, b, r, f)
            End Using
        End Sub

        Friend Shared Function TextFormat(ByVal a As TextAlignment) As StringFormat
            Dim f As New StringFormat()
            Dim v As Integer = CInt(a)
            f.Alignment = If((v And &H444) <> 0, StringAlignment.Far, If((v And &H222) <> 0, StringAlignment.Center, StringAlignment.Near))
            f.LineAlignment = If(v >= &H100, StringAlignment.Far, If(v >= &H10, StringAlignment.Center, StringAlignment.Near))
            Return f
        End Function
    End Class

    Public Class StylePriority
        Public Property UseBackColor As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseBorderWidth As Boolean = True
        Public Property UseFont As Boolean = True
        Public Property UseForeColor As Boolean = True
        Public Property UsePadding As Boolean = True
        Public Property UseTextAlignment As Boolean = True
    End Class

    ''' <summary>Binds a property of a control to a column: DataMember "Table.Column" (or "Column" of the
    ''' report's table); DataSource Nothing means the report's DataSource.</summary>
    Public Class XRBinding
        Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, Optional ByVal formatString As String = "")
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            Me.FormatString = formatString
        End Sub

        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String
    End Class

    Public Class XRBindingCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRBinding)

        Public Overloads Function Add(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, Optional ByVal formatString As String = "") As XRBinding
            Dim b As New XRBinding(propertyName, dataSource, dataMember, formatString)
            Add(b)
            Return b
        End Function
    End Class

    Public Class XRLabel
        Inherits XRControl
    End Class

    ''' <summary>Draws its Text as bars of the Symbology (see DevExpress.XtraPrinting.BarCode).</summary>
    Public Class XRBarCode
        Inherits XRControl

        Public Property Symbology As DevExpress.XtraPrinting.BarCode.BarCodeGeneratorBase = New DevExpress.XtraPrinting.BarCode.Code128Generator()
        ''' <summary>Width of the narrowest bar in 1/100 inch; AutoModule fits the bars to the width instead.</summary>
        Public Property [Module] As Single = 2
        Public Property AutoModule As Boolean
        Public Property ShowText As Boolean = True

        Friend Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)
            DevExpress.XtraPrinting.BarCode.BarCodePainter.Draw(g, Symbology, Text, r, Font, ForeColor, If(AutoModule, 0, [Module]), ShowText, TextFormat(TextAlignment).Alignment)
        End Sub
    End Class

    Public Class Band
        Inherits XRControl
    End Class

    Public Class DetailBand
        Inherits Band
        Public Property Expanded As Boolean = True
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

End Namespace

Namespace DevExpress.XtraReports.UserDesigner

    ''' <summary>Stand-in for the end-user report designer window: the designer is a host program of its own,
    ''' so this shows the report's pages like the preview.</summary>
    Public Class XRDesignFormEx
        Inherits PrintPreviewFormEx

        Public Sub New(ByVal report As UI.XtraReport)
            MyBase.New(report)
            Text = "Report Designer - " & report.GetType().Name
        End Sub
    End Class

End Namespace
