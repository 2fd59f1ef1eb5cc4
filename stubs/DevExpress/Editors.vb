' Stand-in for the DevExpress WinForms suite (XtraEditors: forms, labels, buttons and editors), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum PopupFilterMode
        [Default]
        StartsWith
        Contains
    End Enum

    Public Class XtraForm
        Inherits Form
    End Class

    Public Class XtraUserControl
        Inherits UserControl
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AutoSize = True
            Appearance.Owner = Me
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Friend Shared ReadOnly Tips As New ToolTip()
        Private _toolTip As String = "", _imageLocation As ImageLocation

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = value : Tips.SetToolTip(Me, value)
            End Set
        End Property

        Public Property ImageLocation As ImageLocation
            Get
                Return _imageLocation
            End Get
            Set(value As ImageLocation)
                _imageLocation = value
                ' In this stub only MiddleLeft and MiddleCenter change the button's layout, and
                ' every other location is stored with no effect. The vendor's SimpleButton places
                ' the image at each of these positions.
                If value = ImageLocation.MiddleLeft Then
                    ImageAlign = ContentAlignment.MiddleLeft : TextImageRelation = TextImageRelation.ImageBeforeText
                ElseIf value = ImageLocation.MiddleCenter Then
                    ImageAlign = ContentAlignment.MiddleCenter
                End If
            End Set
        End Property
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property AppearanceCaption As New AppearanceObject

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Base of the editors: a container around one plain WinForms control (Inner). EditValue is the
    ''' edited object; EditValueChanged is raised only when it really changes (5 and "5" are the same).
    ''' Properties is the editor's repository item, which editors made by RepositoryItem.CreateEditor share.
    ''' </summary>
    Public Class BaseEdit
        Inherits Control
        Friend _item As RepositoryItem
        Protected _value As Object
        Protected Inner As Control
        Private _updating As Integer
        Public Event EditValueChanged As EventHandler
        Public Property EnterMoveNextControl As Boolean

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _item = CreateItem()
            AddHandler _item.Changed, AddressOf ItemChanged
            Size = New Size(100, 20)
        End Sub

        Protected Overridable Function CreateItem() As RepositoryItem
            Return New RepositoryItem()
        End Function

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _item
            End Get
        End Property

        ''' <summary>Makes this editor use the given item (shared with its other editors) as its Properties.</summary>
        Friend Sub AttachItem(item As RepositoryItem)
            RemoveHandler _item.Changed, AddressOf ItemChanged
            _item = item
            AddHandler _item.Changed, AddressOf ItemChanged
            ApplyItem()
        End Sub

        Private Sub ItemChanged(sender As Object, e As EventArgs)
            ApplyItem()
        End Sub

        Protected Overridable Sub ApplyItem()
            _item.Appearance.Owner = Me
        End Sub

        Protected Sub SetInner(c As Control)
            Inner = c
            c.Dock = DockStyle.Fill
            Controls.Add(c)
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Handled AndAlso FindForm() IsNot Nothing Then
                FindForm().SelectNextControl(Inner, True, True, True, True)
                e.Handled = True
            End If
        End Sub

        Public Shadows Function Focus() As Boolean
            If Inner IsNot Nothing Then Return Inner.Focus()
            Return MyBase.Focus()
        End Function

        Public Overrides Property Text As String
            Get
                If Inner IsNot Nothing Then Return Inner.Text
                Return MyBase.Text
            End Get
            Set(value As String)
                If Inner IsNot Nothing Then Inner.Text = value Else MyBase.Text = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                Dim changed As Boolean = Not SameValue(_value, value)
                _value = value
                _updating += 1
                Try
                    ShowValue()
                Finally
                    _updating -= 1
                End Try
                If changed Then OnEditValueChanged(EventArgs.Empty)
            End Set
        End Property

        Friend ReadOnly Property InnerControl As Control
            Get
                Return If(Inner, Me)
            End Get
        End Property

        Protected ReadOnly Property Updating As Boolean
            Get
                Return _updating > 0
            End Get
        End Property

        ''' <summary>Puts EditValue into the inner control.</summary>
        Protected Overridable Sub ShowValue()
        End Sub

        ''' <summary>Takes a value the user entered; raises EditValueChanged when it differs.</summary>
        Protected Sub SetValueFromUser(value As Object, Optional show As Boolean = False)
            If _updating > 0 Then Return
            Dim changed As Boolean = Not SameValue(_value, value)
            _value = value
            If show Then
                _updating += 1
                Try
                    ShowValue()
                Finally
                    _updating -= 1
                End Try
            End If
            If changed Then OnEditValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnEditValueChanged(e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub

        Friend Shared Function IsEmpty(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Friend Shared Function ToText(v As Object) As String
            Return If(IsEmpty(v), "", Convert.ToString(v))
        End Function

        ''' <summary>Equal values, both empty, or the same text (a key 5 read back as "5").</summary>
        Friend Shared Function SameValue(a As Object, b As Object) As Boolean
            If IsEmpty(a) OrElse IsEmpty(b) Then Return IsEmpty(a) AndAlso IsEmpty(b)
            If a.Equals(b) Then Return True
            If TypeOf a Is Byte() OrElse TypeOf b Is Byte() OrElse TypeOf a Is Image OrElse TypeOf b Is Image Then Return False
            Return Convert.ToString(a) = Convert.ToString(b)
        End Function
    End Class

    Public Class TextEdit
        Inherits BaseEdit

        Public Sub New()
            SetInner(CreateInner())
            Dim tb = TryCast(Inner, TextBox)
            If tb IsNot Nothing Then AddHandler tb.TextChanged, Sub() SetValueFromUser(tb.Text)
            ApplyItem()
        End Sub

        Protected Overridable Function CreateInner() As Control
            Return New TextBox()
        End Function

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemTextEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return CType(_item, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyItem()
            MyBase.ApplyItem()
            Dim tb = TryCast(Inner, TextBox)
            If tb Is Nothing Then Return
            tb.ReadOnly = Properties.ReadOnly
            tb.PasswordChar = Properties.PasswordChar
        End Sub

        Protected Overrides Sub ShowValue()
            If TypeOf Inner Is TextBox Then Inner.Text = ToText(_value)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Dim tb = CType(Inner, TextBox)
            tb.Multiline = True : tb.ScrollBars = ScrollBars.Vertical : tb.AcceptsReturn = True
        End Sub

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemMemoEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return CType(_item, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>A text box with the Properties.Buttons shown as small buttons on its right.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Private _strip As Panel
        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            _strip = New Panel With {.Dock = DockStyle.Right, .Width = 0}
            Controls.Add(_strip)
            ApplyItem()
        End Sub

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemButtonEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(_item, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>Whether Combo/DropDown buttons are left to the inner control's own arrow.</summary>
        Protected Overridable ReadOnly Property HasOwnDropButton As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Sub ApplyItem()
            MyBase.ApplyItem()
            If _strip Is Nothing Then Return
            Dim tb = TryCast(Inner, TextBox)
            If tb IsNot Nothing Then
                tb.ReadOnly = Properties.ReadOnly OrElse Properties.TextEditStyle <> TextEditStyles.Standard
                tb.Visible = Properties.TextEditStyle <> TextEditStyles.HideTextEditor
            End If
            For Each c As Control In _strip.Controls.Cast(Of Control).ToList()
                c.Dispose()
            Next
            Dim x As Integer = 0
            For Each eb As EditorButton In Properties.Buttons
                If Not eb.Visible Then Continue For
                If HasOwnDropButton AndAlso (eb.Kind = ButtonPredefines.Combo OrElse eb.Kind = ButtonPredefines.DropDown) Then Continue For
                Dim b As New Button With {.Tag = eb, .Enabled = eb.Enabled, .TabStop = False, .Image = eb.Image}
                b.Text = If(eb.Caption <> "" OrElse eb.Image IsNot Nothing, eb.Caption, KindText(eb.Kind))
                b.TextImageRelation = If(eb.ImageLocation = ImageLocation.MiddleLeft, TextImageRelation.ImageBeforeText, TextImageRelation.ImageAboveText)
                Dim w = TextRenderer.MeasureText(b.Text, Font).Width + 10
                If eb.Image IsNot Nothing Then w = If(eb.ImageLocation = ImageLocation.MiddleLeft, w + eb.Image.Width, Math.Max(w, eb.Image.Width + 10))
                If eb.Width > 0 Then w = eb.Width
                b.SetBounds(x, 0, Math.Max(w, 20), _strip.Height)
                b.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
                If eb.ToolTip <> "" Then SimpleButton.Tips.SetToolTip(b, eb.ToolTip)
                AddHandler b.Click, Sub() PerformClick(eb)
                _strip.Controls.Add(b)
                x += b.Width
            Next
            _strip.Width = x
        End Sub

        ''' <summary>
        ''' Predefined button kinds show here as short text captions such as "v" or "X". The
        ''' vendor's editor draws a glyph image for each kind instead.
        ''' </summary>
        Private Shared Function KindText(kind As ButtonPredefines) As String
            Select Case kind
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.Redo : Return "Redo"
                Case ButtonPredefines.Undo : Return "Undo"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "X"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Search : Return "Find"
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down : Return "v"
                Case ButtonPredefines.Up : Return "^"
                Case ButtonPredefines.Left : Return "<"
                Case ButtonPredefines.Right : Return ">"
                Case Else : Return "..."
            End Select
        End Function

        ''' <summary>
        ''' Takes the user's picks from a drop-down list: a change of the selection while the list is closed and
        ''' the box has the focus, or the item the list closes on with Enter or a click. Mono moves the selection
        ''' at each arrow step in the open list and keeps it on Escape, so those steps are not picks and a list
        ''' closed otherwise shows the value again. Mono gives no keys to a box clicked after a window such as
        ''' a hint has shown, so a click focuses the box.
        ''' </summary>
        Protected Sub TakePicks(combo As ComboBox, pick As Action)
            Dim picked As Boolean
            AddHandler combo.DropDown, Sub() picked = False
            AddHandler combo.PreviewKeyDown, Sub(s, e) If combo.DroppedDown AndAlso e.KeyCode = Keys.Enter Then picked = True
            AddHandler combo.SelectionChangeCommitted, Sub() picked = combo.DroppedDown
            AddHandler combo.SelectedIndexChanged, Sub() If Not combo.DroppedDown AndAlso combo.ContainsFocus AndAlso combo.SelectedItem IsNot Nothing Then pick()
            AddHandler combo.DropDownClosed, Sub() If picked AndAlso combo.SelectedItem IsNot Nothing Then pick() Else EditValue = _value
            AddHandler combo.MouseDown, Sub() If Not combo.Focused Then combo.Focus()
        End Sub

        ''' <summary>Raises ButtonClick for the button, on the editor and on its Properties (sender is the editor).</summary>
        Public Sub PerformClick(button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            Properties.RaiseButtonClick(Me, e)
            RaiseEvent ButtonClick(Me, e)
        End Sub
    End Class

    Public Class HyperLinkEdit
        Inherits BaseEdit
        Private ReadOnly _link As LinkLabel
        Public Event OpenLink(sender As Object, e As OpenLinkEventArgs)

        Public Sub New()
            _link = New LinkLabel With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
            SetInner(_link)
            ' This stub only raises OpenLink and never opens the link itself. The vendor's
            ' HyperLinkEdit starts the link after the event unless a handler marks it handled.
            AddHandler _link.LinkClicked, Sub() RaiseEvent OpenLink(Me, New OpenLinkEventArgs(EditValue))
        End Sub

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return CType(_item, RepositoryItemHyperLinkEdit)
            End Get
        End Property

        Protected Overrides Sub ShowValue()
            _link.Text = ToText(_value)
        End Sub
    End Class

    ''' <summary>
    ''' Common part of LookUpEdit and SearchLookUpEdit: a drop-down list of the rows of Properties.DataSource;
    ''' EditValue is the picked row's ValueMember. The list shows the popup columns side by side.
    ''' </summary>
    Public Class LookUpEditBase
        Inherits ButtonEdit
        Private _combo As ComboBox

        Private Class Entry
            Public Row As DataRowView, Text As String
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        Public Sub New()
            _combo = CType(Inner, ComboBox)
            TakePicks(_combo, Sub() SetValueFromUser(LookupItem.KeyOf(CType(_combo.SelectedItem, Entry).Row)))
            AddHandler _combo.DrawItem, AddressOf DrawEntry
            ApplyItem()
        End Sub

        Protected Overrides Function CreateInner() As Control
            Return New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DrawMode = DrawMode.OwnerDrawFixed, .IntegralHeight = False}
        End Function

        Protected Overrides ReadOnly Property HasOwnDropButton As Boolean
            Get
                Return True
            End Get
        End Property

        Private ReadOnly Property LookupItem As RepositoryItemLookUpEditBase
            Get
                Return CType(_item, RepositoryItemLookUpEditBase)
            End Get
        End Property

        Protected Overrides Sub ApplyItem()
            MyBase.ApplyItem()
            If _combo Is Nothing Then Return
            _combo.Enabled = Not LookupItem.ReadOnly
            _combo.BeginUpdate()
            _combo.Items.Clear()
            Dim list = LookupItem.GetList()
            If list IsNot Nothing Then
                For Each r As DataRowView In list
                    _combo.Items.Add(New Entry With {.Row = r, .Text = LookupItem.TextOf(r)})
                Next
            End If
            _combo.EndUpdate()
            _combo.MaxDropDownItems = Math.Max(1, Math.Min(100, LookupItem.DropDownRows))
            OnSizeChanged(EventArgs.Empty)
            ShowValue()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _combo Is Nothing Then Return
            Dim w = LookupItem.PopupColumns().Sum(Function(c) Math.Max(c.Value, 20)) + 20
            _combo.DropDownWidth = Math.Max(Math.Max(_combo.Width, 20), Math.Max(LookupItem.PopupWidth, w))
        End Sub

        Protected Overrides Sub ShowValue()
            If _combo Is Nothing Then Return
            Dim idx As Integer = -1
            If Not IsEmpty(_value) Then
                For i As Integer = 0 To _combo.Items.Count - 1
                    If SameValue(LookupItem.KeyOf(CType(_combo.Items(i), Entry).Row), _value) Then idx = i : Exit For
                Next
            End If
            _combo.SelectedIndex = idx
        End Sub

        Private Sub DrawEntry(sender As Object, e As DrawItemEventArgs)
            e.DrawBackground()
            Dim fg = If((e.State And DrawItemState.Selected) <> 0, SystemColors.HighlightText, _combo.ForeColor)
            Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            If e.Index < 0 Then
                TextRenderer.DrawText(e.Graphics, LookupItem.NullText, e.Font, e.Bounds, SystemColors.GrayText, flags)
                Return
            End If
            Dim entry = CType(_combo.Items(e.Index), Entry)
            Dim cols = LookupItem.PopupColumns()
            If cols.Count = 0 OrElse (e.State And DrawItemState.ComboBoxEdit) <> 0 OrElse e.Bounds.Width < cols.Sum(Function(c) Math.Max(c.Value, 20)) * 0.8 Then
                TextRenderer.DrawText(e.Graphics, entry.Text, e.Font, e.Bounds, fg, flags)
            Else
                Dim x = e.Bounds.X
                For Each c In cols
                    Dim w = Math.Max(c.Value, 20)
                    Dim t = If(entry.Row.DataView.Table.Columns.Contains(c.Key), Convert.ToString(entry.Row(c.Key)), "")
                    TextRenderer.DrawText(e.Graphics, t, e.Font, New Rectangle(x, e.Bounds.Y, w - 4, e.Bounds.Height), fg, flags)
                    x += w
                Next
            End If
            e.DrawFocusRectangle()
        End Sub
    End Class

    Public Class LookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemLookUpEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return CType(_item, RepositoryItemLookUpEdit)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' In this stub SearchLookUpEdit gets the same plain drop-down list as LookUpEdit, with no
    ''' search box. The vendor's editor drops down a grid view with a find panel.
    ''' </summary>
    Public Class SearchLookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemSearchLookUpEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSearchLookUpEdit
            Get
                Return CType(_item, RepositoryItemSearchLookUpEdit)
            End Get
        End Property
    End Class

    ''' <summary>A date picker that can also be empty (EditValue Nothing/DBNull shows a blank box).</summary>
    Public Class DateEdit
        Inherits ButtonEdit
        Private _picker As DateTimePicker

        Public Sub New()
            _picker = CType(Inner, DateTimePicker)
            AddHandler _picker.ValueChanged, Sub() Pick()
            AddHandler _picker.CloseUp, Sub() If IsEmpty(_value) Then Pick()
            ShowValue()
        End Sub

        Protected Overrides Function CreateInner() As Control
            Return New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = " "}
        End Function

        Protected Overrides ReadOnly Property HasOwnDropButton As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemDateEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return CType(_item, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As Date
            Get
                Return If(TypeOf _value Is Date, CDate(_value), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Private Function DisplayPattern() As String
            Dim f = Properties.DisplayFormat.FormatString
            Return If(f <> "" AndAlso Not f.Contains("{"), f, Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern)
        End Function

        Private Sub Pick()
            If Updating Then Return
            Dim d = _picker.Value
            If Not DisplayPattern().ToLower().Contains("h") Then d = d.Date
            _picker.CustomFormat = DisplayPattern()
            SetValueFromUser(d)
        End Sub

        Protected Overrides Sub ShowValue()
            If _picker Is Nothing Then Return
            Dim d As Date
            If Not IsEmpty(_value) AndAlso Date.TryParse(Convert.ToString(_value), d) OrElse TypeOf _value Is Date Then
                If TypeOf _value Is Date Then d = CDate(_value)
                If d < DateTimePicker.MinimumDateTime Then d = DateTimePicker.MinimumDateTime
                If d > DateTimePicker.MaximumDateTime Then d = DateTimePicker.MaximumDateTime
                _picker.Value = d
                _picker.CustomFormat = DisplayPattern()
            Else
                _picker.CustomFormat = " "
            End If
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits ButtonEdit
        Private _combo As ComboBox

        Public Sub New()
            _combo = CType(Inner, ComboBox)
            TakePicks(_combo, Sub() SetValueFromUser(_combo.SelectedItem))
            AddHandler _combo.TextChanged, Sub() If _combo.DropDownStyle = ComboBoxStyle.DropDown AndAlso Not _combo.DroppedDown Then SetValueFromUser(_combo.Text)
            ApplyItem()
        End Sub

        Protected Overrides Function CreateInner() As Control
            Return New ComboBox()
        End Function

        Protected Overrides ReadOnly Property HasOwnDropButton As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemComboBox()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return CType(_item, RepositoryItemComboBox)
            End Get
        End Property



        Protected Overrides Sub ApplyItem()
            MyBase.ApplyItem()
            If _combo Is Nothing Then Return
            _combo.Items.Clear()
            _combo.Items.AddRange(Properties.Items.ToArray())
            _combo.DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            _combo.Enabled = Not Properties.ReadOnly
            ShowValue()
        End Sub

        Protected Overrides Sub ShowValue()
            If _combo Is Nothing Then Return
            Dim idx As Integer = -1
            For i As Integer = 0 To _combo.Items.Count - 1
                If SameValue(_combo.Items(i), _value) Then idx = i : Exit For
            Next
            If _combo.DropDownStyle = ComboBoxStyle.DropDownList OrElse idx >= 0 Then _combo.SelectedIndex = idx
            If _combo.DropDownStyle = ComboBoxStyle.DropDown AndAlso idx < 0 Then _combo.Text = ToText(_value)
        End Sub
    End Class

    Public Class CheckEdit
        Inherits BaseEdit
        Private ReadOnly _box As CheckBox
        Public Event CheckedChanged As EventHandler

        Public Sub New()
            _box = New CheckBox()
            SetInner(_box)
            _value = False
            AddHandler _box.CheckedChanged, Sub()
                                                SetValueFromUser(_box.Checked)
                                                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
                                            End Sub
            ApplyItem()
        End Sub

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemCheckEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return CType(_item, RepositoryItemCheckEdit)
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return _box.Checked
            End Get
            Set(value As Boolean)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub ApplyItem()
            MyBase.ApplyItem()
            If _box Is Nothing Then Return
            _box.Text = Properties.Caption
            _box.AutoCheck = Not Properties.ReadOnly
        End Sub

        Protected Overrides Sub ShowValue()
            Dim b As Boolean = False
            If Not IsEmpty(_value) Then
                Try
                    b = CBool(_value)
                Catch ex As InvalidCastException
                End Try
            End If
            _box.Checked = b
        End Sub
    End Class

    ''' <summary>A picture box; EditValue is the Image, or its bytes when Properties.PictureStoreMode is ByteArray.</summary>
    Public Class PictureEdit
        Inherits BaseEdit
        Private ReadOnly _pic As PictureBox

        Public Sub New()
            _pic = New PictureBox With {.BorderStyle = BorderStyle.FixedSingle}
            SetInner(_pic)
            ' The menu here offers only Load and Delete. The vendor's PictureEdit menu also has
            ' Cut, Copy, Paste and Save.
            Dim menu As New ContextMenuStrip()
            menu.Items.Add("Load...", Nothing, Sub() LoadImage())
            menu.Items.Add("Delete", Nothing, Sub() SetValueFromUser(Nothing, True))
            _pic.ContextMenuStrip = menu
            ApplyItem()
        End Sub

        Protected Overrides Function CreateItem() As RepositoryItem
            Return New RepositoryItemPictureEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return CType(_item, RepositoryItemPictureEdit)
            End Get
        End Property

        Public Property Image As Image
            Get
                Return _pic.Image
            End Get
            Set(value As Image)
                EditValue = If(Properties.PictureStoreMode = PictureStoreMode.ByteArray AndAlso value IsNot Nothing, ImageBytes(value), CType(value, Object))
            End Set
        End Property

        ''' <summary>Lets the user pick a picture file into the editor.</summary>
        Public Sub LoadImage()
            Using dlg As New OpenFileDialog With {.Filter = "Image files|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.tif;*.tiff|All files|*.*"}
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                Dim bytes = File.ReadAllBytes(dlg.FileName)
                Dim img = Image.FromStream(New MemoryStream(bytes))
                SetValueFromUser(If(Properties.PictureStoreMode = PictureStoreMode.ByteArray, CType(bytes, Object), img), True)
            End Using
        End Sub

        Private Shared Function ImageBytes(img As Image) As Byte()
            Using ms As New MemoryStream()
                Dim fmt = If(img.RawFormat.Guid = Imaging.ImageFormat.MemoryBmp.Guid, Imaging.ImageFormat.Png, img.RawFormat)
                img.Save(ms, fmt)
                Return ms.ToArray()
            End Using
        End Function

        Protected Overrides Sub ApplyItem()
            MyBase.ApplyItem()
            If _pic Is Nothing Then Return
            Select Case Properties.SizeMode
                Case PictureSizeMode.Clip : _pic.SizeMode = PictureBoxSizeMode.Normal
                Case PictureSizeMode.Stretch : _pic.SizeMode = PictureBoxSizeMode.StretchImage
                Case Else : _pic.SizeMode = PictureBoxSizeMode.Zoom
            End Select
        End Sub

        Protected Overrides Sub ShowValue()
            If TypeOf _value Is Byte() AndAlso CType(_value, Byte()).Length > 0 Then
                Try
                    _pic.Image = Image.FromStream(New MemoryStream(CType(_value, Byte())))
                Catch ex As ArgumentException
                    _pic.Image = Nothing
                End Try
            Else
                _pic.Image = TryCast(_value, Image)
            End If
        End Sub
    End Class

End Namespace
