' Stand-in for the DevExpress WinForms suite (Utils: appearance, images, tool tips), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
    End Class

    ''' <summary>Font and colours; when an Owner control is set, they are applied to it as they are set.</summary>
    Public Class AppearanceObject
        Private _font As Font, _fore As Color = Color.Empty, _back As Color = Color.Empty
        Private _owner As Control
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BackColor2 As Color = Color.Empty

        Friend Property Owner As Control
            Get
                Return _owner
            End Get
            Set(value As Control)
                _owner = value
                Apply()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = value IsNot Nothing : Apply()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Options.UseForeColor = Not value.IsEmpty : Apply()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Options.UseBackColor = Not value.IsEmpty : Apply()
            End Set
        End Property

        Private Sub Apply()
            If _owner Is Nothing Then Return
            If _font IsNot Nothing Then _owner.Font = _font
            If Not _fore.IsEmpty Then _owner.ForeColor = _fore
            If Not _back.IsEmpty Then
                Try
                    _owner.BackColor = _back
                Catch ex As ArgumentException
                End Try
            End If
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        ''' <summary>Formats a value with FormatString, either a standard format ("c") or a composite one ("{0:n2}").</summary>
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If FormatString = "" OrElse FormatType = FormatType.None Then Return Convert.ToString(value)
            Return Format(FormatString, value)
        End Function

        Friend Shared Function Format(fmt As String, value As Object) As String
            Try
                If fmt.Contains("{") Then Return String.Format(fmt, value)
                If TypeOf value Is IFormattable Then Return CType(value, IFormattable).ToString(fmt, Nothing)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(value)
        End Function
    End Class

    ''' <summary>The pictures of an ImageCollection as a resource file carries them (serialized, or a picture strip).</summary>
    <Serializable>
    Public Class ImageCollectionStreamer
        Public Property Images As New List(Of Image)

        Public Sub New()
        End Sub

        ''' <summary>Reads a picture strip: square images side by side, each as high as the strip.</summary>
        Public Sub New(stream As IO.Stream)
            Using strip As New Bitmap(stream)
                Dim side = strip.Height
                For x As Integer = 0 To strip.Width - side Step Math.Max(1, side)
                    Dim img As New Bitmap(side, side)
                    Using g = Graphics.FromImage(img)
                        g.DrawImage(strip, New Rectangle(0, 0, side, side), New Rectangle(x, 0, side, side), GraphicsUnit.Pixel)
                    End Using
                    Images.Add(img)
                Next
            End Using
        End Sub
    End Class

    Public Class ImageCollectionImages
        Inherits List(Of Image)

        ''' <summary>Names an image; kept for the designer, the pictures are found by index.</summary>
        Public Sub SetKeyName(index As Integer, name As String)
        End Sub
    End Class

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Private _stream As ImageCollectionStreamer
        Public Property ImageSize As New Size(16, 16)
        Public ReadOnly Property Images As New ImageCollectionImages

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ImageStream As ImageCollectionStreamer
            Get
                Return _stream
            End Get
            Set(value As ImageCollectionStreamer)
                _stream = value
                If value IsNot Nothing Then
                    For Each img In value.Images
                        Images.Add(img)
                    Next
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
    End Class

    Public Class ToolTipItemCollection
        Friend ReadOnly Lines As New List(Of String)

        Public Sub Add(item As ToolTipItem)
            Lines.Add(item.Text)
        End Sub

        Public Sub AddTitle(title As String)
            Lines.Add(title)
        End Sub

        Public Sub AddSeparator()
            Lines.Add("")
        End Sub
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection
    End Class

    Public Class ToolTipControllerShowEventArgs
        Inherits EventArgs
        Public Property ToolTip As String = ""
        Public Property Title As String = ""
        Public Property ShowBeak As Boolean
        Public Property ToolTipType As ToolTipType
    End Class

    ''' <summary>
    ''' Shows hints: ShowHint opens a small borderless window at a screen point (icon from ImageList at
    ''' ImageIndex, text in Appearance.Font) that closes after AutoPopDelay milliseconds or on a click.
    ''' SetToolTip and its kin go to an ordinary WinForms ToolTip.
    ''' </summary>
    Public Class ToolTipController
        Inherits Component
        Private ReadOnly _tip As New ToolTip()
        Private _hint As Form
        ''' <summary>
        ''' DevExpress hints take their colours from Appearance and their title look from
        ''' AppearanceTitle; this stub's ShowHint reads only Appearance.Font.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceTitle As New AppearanceObject
        ''' <summary>
        ''' AllowHtmlText and Rounded are stored but not used. DevExpress renders HTML tags and
        ''' rounded corners, while this stub shows plain text in a square window.
        ''' </summary>
        Public Property AllowHtmlText As Boolean
        Public Property AutoPopDelay As Integer = 5000
        ''' <summary>
        ''' DevExpress uses this to decide whether a click closes the hint; this stub ignores it and
        ''' closes the hint on any click.
        ''' </summary>
        Public Property CloseOnClick As DefaultBoolean = DefaultBoolean.Default
        Public Property ImageIndex As Integer = -1
        Public Property ImageList As Object
        Public Property Rounded As Boolean
        Public Property ToolTipType As ToolTipType

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub ShowHint(toolTip As String, location As Point)
            HideHint()
            Dim f As New HintForm()
            Dim img As Image = Nothing
            Dim col = TryCast(ImageList, ImageCollection)
            If col IsNot Nothing AndAlso ImageIndex >= 0 AndAlso ImageIndex < col.Images.Count Then img = col.Images(ImageIndex)
            Dim il = TryCast(ImageList, System.Windows.Forms.ImageList)
            If il IsNot Nothing AndAlso ImageIndex >= 0 AndAlso ImageIndex < il.Images.Count Then img = il.Images(ImageIndex)
            f.Setup(toolTip, If(Appearance.Font, Control.DefaultFont), img, location, AutoPopDelay)
            _hint = f
            f.Show()
            f.Location = location
        End Sub


        Public Sub HideHint()
            If _hint IsNot Nothing AndAlso Not _hint.IsDisposed Then _hint.Close()
            _hint = Nothing
        End Sub

        Public Sub SetToolTip(control As Control, text As String)
            _tip.SetToolTip(control, text)
        End Sub

        Public Sub SetTitle(control As Control, title As String)
            ' DevExpress keeps a title for each control; this stub ignores the control and sets
            ' one title on the shared ToolTip, so the last call wins for every control.
            _tip.ToolTipTitle = title
        End Sub

        Public Sub SetToolTipIconType(control As Control, type As ToolTipIconType)
            ' As with SetTitle, the icon here is shared by all controls rather than kept for each
            ' control as in DevExpress.
            Select Case type
                Case ToolTipIconType.Error, ToolTipIconType.Hand : _tip.ToolTipIcon = ToolTipIcon.Error
                Case ToolTipIconType.Warning, ToolTipIconType.Exclamation : _tip.ToolTipIcon = ToolTipIcon.Warning
                Case ToolTipIconType.None : _tip.ToolTipIcon = ToolTipIcon.None
                Case Else : _tip.ToolTipIcon = ToolTipIcon.Info
            End Select
        End Sub

        Public Sub SetSuperTip(control As Control, superTip As SuperToolTip)
            ' DevExpress shows a formatted super tip with a title and separators; here its lines
            ' are joined into plain text, with each separator as an empty line.
            _tip.SetToolTip(control, String.Join(Environment.NewLine, superTip.Items.Lines))
        End Sub

        Public Function CreateShowArgs() As ToolTipControllerShowEventArgs
            Return New ToolTipControllerShowEventArgs With {.ToolTipType = ToolTipType, .ShowBeak = True}
        End Function

        Private Class HintForm
            Inherits Form
            Private ReadOnly _timer As New Timer()

            Public Sub New()
                FormBorderStyle = FormBorderStyle.None
                ShowInTaskbar = False
                TopMost = True
                StartPosition = FormStartPosition.Manual
                BackColor = SystemColors.Info
                ForeColor = SystemColors.InfoText
                Padding = New Padding(8)
                AddHandler _timer.Tick, Sub() Close()
            End Sub

            Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
                Get
                    Return True
                End Get
            End Property

            Public Sub Setup(text As String, font As Font, img As Image, location As Point, delay As Integer)
                Dim lbl As New Label With {.Text = text, .Font = font, .AutoSize = True, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
                Controls.Add(lbl)
                Dim w As Integer = 0, h As Integer = 0
                If img IsNot Nothing Then
                    Dim pic As New PictureBox With {.Image = img, .SizeMode = PictureBoxSizeMode.AutoSize, .Dock = DockStyle.Left}
                    Controls.Add(pic)
                    w = img.Width + 6 : h = img.Height
                End If
                Dim sz = TextRenderer.MeasureText(text, font)
                ClientSize = New Size(w + sz.Width + 20, Math.Max(h, sz.Height) + 18)
                Location = location
                For Each c As Control In Controls
                    AddHandler c.Click, Sub() Close()
                Next
                AddHandler Click, Sub() Close()
                _timer.Interval = Math.Max(500, delay)
                _timer.Start()
            End Sub

            Protected Overrides Sub Dispose(disposing As Boolean)
                If disposing Then _timer.Dispose()
                MyBase.Dispose(disposing)
            End Sub
        End Class
    End Class

End Namespace
