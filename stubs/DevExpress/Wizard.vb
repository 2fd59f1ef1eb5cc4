' Stand-in for the DevExpress WinForms suite (XtraWizard), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraWizard

    Public Class BaseWizardPage
        Inherits Panel

        Protected ReadOnly Property Wizard As WizardControl
            Get
                Return TryCast(Parent, WizardControl)
            End Get
        End Property
    End Class

    ''' <summary>The first/last pages: the wizard's Image on the left, the page title and its text on the right.</summary>
    Public Class ExteriorWizardPage
        Inherits BaseWizardPage
        Public Property ProceedText As String = ""

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overridable ReadOnly Property BodyText As String
            Get
                Return ""
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim left = 0
            If Wizard IsNot Nothing AndAlso Wizard.Image IsNot Nothing Then
                left = If(Wizard.ImageWidth > 0, Wizard.ImageWidth, Wizard.Image.Width)
                e.Graphics.DrawImage(Wizard.Image, New Rectangle(0, 0, left, Height))
            End If
            Using f As New Font(Font.FontFamily, 14, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, Text, f, New Rectangle(left + 16, 16, Width - left - 32, 60), ForeColor, TextFormatFlags.WordBreak)
            End Using
            TextRenderer.DrawText(e.Graphics, BodyText & If(ProceedText <> "", vbCrLf & vbCrLf & ProceedText, ""), Font, New Rectangle(left + 16, 84, Width - left - 32, Height - 100), ForeColor, TextFormatFlags.WordBreak)
        End Sub
    End Class

    Public Class WelcomeWizardPage
        Inherits ExteriorWizardPage
        Public Property IntroductionText As String = ""

        Protected Overrides ReadOnly Property BodyText As String
            Get
                Return IntroductionText
            End Get
        End Property
    End Class

    Public Class CompletionWizardPage
        Inherits ExteriorWizardPage
        Public Property FinishText As String = ""

        Protected Overrides ReadOnly Property BodyText As String
            Get
                Return FinishText
            End Get
        End Property
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage
        Public Property DescriptionText As String = ""
    End Class

    Public Class WizardPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseWizardPage)
        Private ReadOnly _owner As WizardControl

        Friend Sub New(owner As WizardControl)
            _owner = owner
        End Sub

        Public Sub AddRange(pages() As BaseWizardPage)
            For Each p In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseWizardPage)
            MyBase.InsertItem(index, item)
            If item.Parent IsNot _owner Then _owner.Controls.Add(item)
            _owner.ShowPage(Math.Max(0, _owner.SelectedPageIndex))
        End Sub
    End Class

    ''' <summary>
    ''' Pages shown one at a time with Back / Next / Cancel buttons; on the last page Next reads Finish.
    ''' Finish raises FinishClick and Cancel raises CancelClick; unless cancelled, the form is closed with
    ''' DialogResult OK / Cancel.
    ''' </summary>
    Public Class WizardControl
        Inherits UserControl
        Implements ISupportInitialize
        Private ReadOnly _header As New Panel With {.Dock = DockStyle.Top, .Height = 64, .BackColor = SystemColors.Window}
        Private ReadOnly _title As New Label With {.Left = 12, .Top = 10, .AutoSize = True}
        Private ReadOnly _description As New Label With {.Left = 24, .Top = 30, .Width = 114, .Height = 32, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
        Private ReadOnly _bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 44, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(8)}
        Private ReadOnly _back As New Button With {.Text = "< Back", .Width = 80}
        Private ReadOnly _next As New Button With {.Text = "Next >", .Width = 80}
        Private ReadOnly _cancel As New Button With {.Text = "Cancel", .Width = 80}
        Private _index As Integer = -1
        Public Property Image As Image
        ''' <summary>
        ''' Nothing in this stub reads ImageLayout, and the exterior pages always stretch the image
        ''' into the strip. DevExpress lays the image out according to this setting.
        ''' </summary>
        Public Property ImageLayout As ImageLayout
        Public Property ImageWidth As Integer
        Public ReadOnly Property Pages As WizardPageCollection
        Public Event FinishClick(sender As Object, e As CancelEventArgs)
        Public Event CancelClick(sender As Object, e As CancelEventArgs)

        Public Sub New()
            Pages = New WizardPageCollection(Me)
            _title.Font = New Font(Font, FontStyle.Bold)
            _header.Controls.AddRange(New Control() {_title, _description})
            _bar.Controls.AddRange(New Control() {_cancel, _next, _back})
            Controls.Add(_header)
            Controls.Add(_bar)
            AddHandler _back.Click, Sub() GoBack()
            AddHandler _next.Click, Sub() GoNext()
            AddHandler _cancel.Click, Sub() Cancel()
            _cancel.Margin = New Padding(12, 3, 3, 3)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is BaseWizardPage Then
                e.Control.Dock = DockStyle.Fill
                e.Control.Visible = Pages.IndexOf(CType(e.Control, BaseWizardPage)) = _index
                _header.SendToBack() : _bar.SendToBack()
            End If
        End Sub

        Public Property SelectedPageIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                ShowPage(value)
            End Set
        End Property

        Friend Sub ShowPage(index As Integer)
            If index < 0 OrElse index >= Pages.Count Then Return
            _index = index
            For i As Integer = 0 To Pages.Count - 1
                Pages(i).Visible = i = index
            Next
            Dim page = Pages(index)
            _header.Visible = TypeOf page Is WizardPage
            _title.Text = page.Text
            _description.Text = If(TypeOf page Is WizardPage, CType(page, WizardPage).DescriptionText, "")
            _back.Enabled = index > 0
            _next.Text = If(index = Pages.Count - 1, "Finish", "Next >")
        End Sub

        ''' <summary>
        ''' Neither GoBack nor GoNext raises an event when the page changes. DevExpress raises
        ''' PrevClick or NextClick and SelectedPageChanging, and handlers can cancel the move.
        ''' </summary>
        Private Sub GoBack()
            ShowPage(_index - 1)
        End Sub

        Private Sub GoNext()
            If _index = Pages.Count - 1 Then
                Dim args As New CancelEventArgs()
                RaiseEvent FinishClick(Me, args)
                If Not args.Cancel Then CloseForm(DialogResult.OK)
                Return
            End If
            ShowPage(_index + 1)
        End Sub

        Private Sub Cancel()
            Dim args As New CancelEventArgs()
            RaiseEvent CancelClick(Me, args)
            If Not args.Cancel Then CloseForm(DialogResult.Cancel)
        End Sub

        Private Sub CloseForm(result As DialogResult)
            Dim f = FindForm()
            If f Is Nothing Then Return
            If f.Modal Then f.DialogResult = result Else f.Close()
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit are empty in this stub. DevExpress uses them to hold off layout
        ''' until designer initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
