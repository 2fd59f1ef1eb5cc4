' Stand-in for the DevExpress WinForms suite (XtraBars docking panels), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraBars.Docking

    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Enum DockVisibility
        Visible
        Hidden
        AutoHide
    End Enum

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
    End Class

    ''' <summary>
    ''' BeginInit and EndInit are empty, and Form, RootPanels and TopZIndexControls are only stored.
    ''' Unlike DevExpress, this DockManager neither hosts nor lays out any panel.
    ''' </summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Public Property Form As ContainerControl
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ControlContainer
        Inherits Panel

        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class

    ''' <summary>
    ''' A docked panel with a caption bar. Visibility AutoHide collapses it to a thin strip at its edge
    ''' (a click on the strip slides it out until HideImmediately or the pin button); Width stays the
    ''' width it has when shown.
    ''' </summary>
    Public Class DockPanel
        Inherits Panel
        Private Const StripSize As Integer = 22
        Private ReadOnly _header As New Label With {.Dock = DockStyle.Top, .Height = 20, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
        Private ReadOnly _pin As New Button With {.Dock = DockStyle.Right, .Width = 24, .Text = "<>", .TabStop = False, .FlatStyle = FlatStyle.Flat, .BackColor = SystemColors.Control, .ForeColor = SystemColors.ControlText}
        Private ReadOnly _strip As New Button With {.Dock = DockStyle.Fill, .Visible = False, .TabStop = False, .FlatStyle = FlatStyle.Flat}
        Private _dock As DockingStyle, _visibility As DockVisibility = DockVisibility.Visible
        Private _size As Size, _slidOut As Boolean
        Public Property FloatVertical As Boolean
        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public ReadOnly Property Options As New DockPanelOptions

        Public Sub New()
            _header.Controls.Add(_pin)
            Controls.Add(_header)
            Controls.Add(_strip)
            AddHandler _strip.Click, Sub()
                                         _slidOut = True
                                         Arrange()
                                     End Sub
            AddHandler _pin.Click, Sub() Visibility = If(_visibility = DockVisibility.Visible, DockVisibility.AutoHide, DockVisibility.Visible)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot _header AndAlso e.Control IsNot _strip Then _header.SendToBack() : e.Control.Visible = Not Collapsed
        End Sub

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : _header.Text = value : _strip.Text = ""
            End Set
        End Property

        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Left : MyBase.Dock = DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    ' Float only undocks the panel inside its parent, whereas DevExpress moves a
                    ' floating panel into its own window.
                    Case Else : MyBase.Dock = DockStyle.None
                End Select
                Arrange()
            End Set
        End Property

        Private ReadOnly Property Collapsed As Boolean
            Get
                Return _visibility = DockVisibility.AutoHide AndAlso Not _slidOut
            End Get
        End Property

        Private ReadOnly Property Horizontal As Boolean
            Get
                Return _dock = DockingStyle.Top OrElse _dock = DockingStyle.Bottom
            End Get
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(value As DockVisibility)
                _visibility = value
                _slidOut = False
                Arrange()
            End Set
        End Property

        ''' <summary>The width the panel has when shown (also while it is collapsed).</summary>
        Public Shadows Property Width As Integer
            Get
                Return If(Collapsed, _size.Width, MyBase.Width)
            End Get
            Set(value As Integer)
                _size.Width = value
                If Not Collapsed Then MyBase.Width = value
            End Set
        End Property

        Public Sub HideImmediately()
            _slidOut = False
            Arrange()
        End Sub

        Protected Overrides Sub OnResize(eventargs As EventArgs)
            If Not Collapsed Then _size = Size
            MyBase.OnResize(eventargs)
        End Sub

        Private Sub Arrange()
            MyBase.Visible = _visibility <> DockVisibility.Hidden
            Dim c = Collapsed
            SuspendLayout()
            For Each ctl As Control In Controls
                If ctl IsNot _strip Then ctl.Visible = Not c
            Next
            _strip.Visible = c
            ' When collapsed, the panel becomes a strip showing only an arrow, since the Text
            ' setter blanks the strip. DevExpress instead shows an auto-hide tab with the caption
            ' at the form edge.
            _strip.Text = If(c, If(_dock = DockingStyle.Right, "<", If(_dock = DockingStyle.Left, ">", "v")), "")
            If c Then
                If Horizontal Then MyBase.Height = StripSize Else MyBase.Width = StripSize
            ElseIf _size.Width > 0 Then
                If Horizontal Then MyBase.Height = _size.Height Else MyBase.Width = _size.Width
            End If
            ResumeLayout()
        End Sub
    End Class

End Namespace
