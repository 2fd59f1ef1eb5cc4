' Stand-in for the DevExpress WinForms suite (editor settings: repository items, editor buttons, event args), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        Numeric
        RegEx
        Simple
        Regular
    End Enum

    Public Class MaskProperties
        Public Property MaskType As MaskType
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Ellipsis
        Glyph
        Close
        Right
        Left
        Up
        Down
        OK
        Plus
        Minus
        Redo
        Undo
        Delete
        Search
        Clear
        Combo
        DropDown
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum PictureStoreMode
        [Default]
        [Object]
        ByteArray
        Image
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    ''' <summary>One button of a ButtonEdit-like editor. Changing it refreshes the editors that show it.</summary>
    Public Class EditorButton
        Private _caption As String = "", _enabled As Boolean = True, _visible As Boolean = True, _image As Image
        Friend Collection As EditorButtonCollection
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property ImageLocation As ImageLocation
        Public Property Shortcut As KeyShortcut
        Public Property Appearance As AppearanceObject = New SerializableAppearanceObject()
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip
        Public Property EnableImageTransparency As Boolean

        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String)
            Me.Kind = kind : _caption = caption
        End Sub

        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As AppearanceObject,
                       toolTip As String, tag As Object, superTip As SuperToolTip, enableImageTransparency As Boolean)
            Me.Kind = kind : _caption = caption : Me.Width = width : _enabled = enabled : _visible = visible : Me.IsLeft = isLeft
            Me.ImageLocation = imageLocation : _image = image : Me.Shortcut = shortcut : Me.Appearance = appearance
            Me.ToolTip = toolTip : Me.Tag = tag : Me.SuperTip = superTip : Me.EnableImageTransparency = enableImageTransparency
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Changed()
            End Set
        End Property

        Private Sub Changed()
            If Collection IsNot Nothing Then Collection.Changed()
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Private ReadOnly _owner As Repository.RepositoryItem

        Friend Sub New(owner As Repository.RepositoryItem)
            _owner = owner
        End Sub

        Friend Sub Changed()
            _owner.OnChanged()
        End Sub

        Public Sub AddRange(buttons() As EditorButton)
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            item.Collection = Me
            MyBase.InsertItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class OpenLinkEventArgs
        Inherits EventArgs
        Public Property EditValue As Object
        Public Property Handled As Boolean
        Public Sub New(editValue As Object)
            Me.EditValue = editValue
        End Sub
    End Class

    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)
        Private ReadOnly _owner As Repository.RepositoryItem

        Friend Sub New(owner As Repository.RepositoryItem)
            _owner = owner
        End Sub

        Public Sub AddRange(items() As Object)
            For Each x In items
                Add(x)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            _owner.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.OnChanged()
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(fieldName As String)
            Me.FieldName = fieldName : Caption = fieldName
        End Sub

        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName : Me.Caption = caption
        End Sub

        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of LookUpColumnInfo)

        Default Public Overloads ReadOnly Property Item(fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings of an editor; shared by the editor controls made from it (CreateEditor).</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Private _readOnly As Boolean
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Friend Event Changed As EventHandler

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>An editor control that uses this item as its Properties.</summary>
        Public Overridable Function CreateEditor() As BaseEdit
            Return New TextEdit()
        End Function

        Public Overridable Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToString(value)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _passwordChar As Char = ChrW(0)
        Public Property Mask As New Mask.MaskProperties
        Public Property NullText As String = ""
        Public Property DisplayFormat As New FormatInfo
        Public Property EditFormat As New FormatInfo

        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                _passwordChar = value : OnChanged()
            End Set
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New TextEdit() : ed.AttachItem(Me) : Return ed
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If DisplayFormat.FormatString <> "" AndAlso value IsNot Nothing AndAlso Not TypeOf value Is DBNull Then Return DisplayFormat.GetDisplayText(value)
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New MemoEdit() : ed.AttachItem(Me) : Return ed
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As TextEditStyles
        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            Buttons = New EditorButtonCollection(Me)
        End Sub

        Public ReadOnly Property Buttons As EditorButtonCollection

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnChanged()
            End Set
        End Property

        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New ButtonEdit() : ed.AttachItem(Me) : Return ed
        End Function
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemButtonEdit
        Public Property ShowIcon As Boolean = True
        Public Property AcceptsTab As Boolean

        Public Overrides Function CreateEditor() As BaseEdit
            ' This gives a plain MemoEdit without calling AttachItem, so the editor is not tied to
            ' this item; DevExpress gives a MemoExEdit, whose text is edited in a drop-down memo.
            Return New MemoEdit()
        End Function
    End Class

    ''' <summary>
    ''' No member is added, so CreateEditor comes from RepositoryItemButtonEdit and gives a
    ''' ButtonEdit; DevExpress gives a HyperLinkEdit, which shows its value as a link that can be
    ''' opened.
    ''' </summary>
    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property IsFloatValue As Boolean = True

        Public Overrides Function CreateEditor() As BaseEdit
            ' This gives a plain TextEdit without calling AttachItem, so there are no spin buttons
            ' and IsFloatValue has no effect; DevExpress gives a SpinEdit with up and down
            ' buttons.
            Return New TextEdit()
        End Function
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemButtonEdit

        Public Overrides Function CreateEditor() As BaseEdit
            ' This gives a plain TextEdit without calling AttachItem; DevExpress gives a CalcEdit,
            ' which has a drop-down calculator.
            Return New TextEdit()
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemButtonEdit

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New DateEdit() : ed.AttachItem(Me) : Return ed
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            If TypeOf value Is Date AndAlso DisplayFormat.FormatString = "" Then Return CDate(value).ToShortDateString()
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public Sub New()
            Items = New ComboBoxItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As ComboBoxItemCollection

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New ComboBoxEdit() : ed.AttachItem(Me) : Return ed
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged()
            End Set
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New CheckEdit() : ed.AttachItem(Me) : Return ed
        End Function
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private _sizeMode As PictureSizeMode
        Public Property PictureStoreMode As PictureStoreMode

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                _sizeMode = value : OnChanged()
            End Set
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New PictureEdit() : ed.AttachItem(Me) : Return ed
        End Function
    End Class

    ''' <summary>Common part of the lookup editors: a list (DataSource) whose ValueMember is the edit value.</summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemButtonEdit
        Private _source As Object, _valueMember As String = "", _displayMember As String = ""
        Public Property PopupWidth As Integer
        Public Property DropDownRows As Integer = 7

        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value : OnChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "") : OnChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "") : OnChanged()
            End Set
        End Property

        ''' <summary>The rows of DataSource (a DataTable, DataView or the first table of a DataSet), or Nothing.</summary>
        Friend Function GetList() As DataView
            If TypeOf _source Is DataView Then Return CType(_source, DataView)
            If TypeOf _source Is DataTable Then Return CType(_source, DataTable).DefaultView
            If TypeOf _source Is DataSet AndAlso CType(_source, DataSet).Tables.Count > 0 Then Return CType(_source, DataSet).Tables(0).DefaultView
            Return Nothing
        End Function

        Friend Function KeyOf(row As DataRowView) As Object
            Dim f = If(_valueMember <> "", _valueMember, _displayMember)
            If f = "" OrElse Not row.DataView.Table.Columns.Contains(f) Then Return Nothing
            Return row(f)
        End Function

        Friend Function TextOf(row As DataRowView) As String
            Dim f = If(_displayMember <> "", _displayMember, _valueMember)
            If f = "" OrElse Not row.DataView.Table.Columns.Contains(f) Then Return ""
            Return Convert.ToString(row(f))
        End Function

        ''' <summary>The list row whose key equals the value; 5 and "5" count as equal.</summary>
        Friend Function FindRow(key As Object) As DataRowView
            Dim list = GetList()
            If list Is Nothing OrElse key Is Nothing OrElse TypeOf key Is DBNull Then Return Nothing
            For Each r As DataRowView In list
                If BaseEdit.SameValue(KeyOf(r), key) Then Return r
            Next
            Return Nothing
        End Function

        Public Function GetDisplayTextByKeyValue(keyValue As Object) As String
            Dim r = FindRow(keyValue)
            Return If(r Is Nothing, "", TextOf(r))
        End Function

        Public Overrides Function GetDisplayText(value As Object) As String
            Return GetDisplayTextByKeyValue(value)
        End Function

        ''' <summary>Field names and widths shown side by side in the drop-down list.</summary>
        Friend Overridable Function PopupColumns() As List(Of KeyValuePair(Of String, Integer))
            Return New List(Of KeyValuePair(Of String, Integer))
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection

        Public Sub PopulateColumns()
            Columns.Clear()
            Dim list = GetList()
            If list Is Nothing Then Return
            For Each c As DataColumn In list.Table.Columns
                Columns.Add(New LookUpColumnInfo(c.ColumnName, c.ColumnName, 80))
            Next
            OnChanged()
        End Sub

        Friend Overrides Function PopupColumns() As List(Of KeyValuePair(Of String, Integer))
            Return Columns.Where(Function(c) c.Visible).Select(Function(c) New KeyValuePair(Of String, Integer)(c.FieldName, c.Width)).ToList()
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New LookUpEdit() : ed.AttachItem(Me) : Return ed
        End Function
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Private _view As XtraGrid.Views.Grid.GridView
        Public Property PopupFilterMode As PopupFilterMode

        Public Sub New()
            View = New XtraGrid.Views.Grid.GridView()
        End Sub

        ''' <summary>The view whose visible columns make up the drop-down list.</summary>
        Public Property View As XtraGrid.Views.Grid.GridView
            Get
                Return _view
            End Get
            Set(value As XtraGrid.Views.Grid.GridView)
                _view = value
                If value IsNot Nothing Then value.OwnerItem = Me
                OnChanged()
            End Set
        End Property

        Friend Overrides Function PopupColumns() As List(Of KeyValuePair(Of String, Integer))
            If _view Is Nothing Then Return MyBase.PopupColumns()
            Return _view.VisibleColumns.Select(Function(c) New KeyValuePair(Of String, Integer)(c.FieldName, c.Width)).ToList()
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New SearchLookUpEdit() : ed.AttachItem(Me) : Return ed
        End Function
    End Class

    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)

        Default Public Overloads ReadOnly Property Item(name As String) As RepositoryItem
            Get
                Return Me.FirstOrDefault(Function(r) r.Name = name)
            End Get
        End Property

        Public Sub AddRange(items() As RepositoryItem)
            For Each x In items
                Add(x)
            Next
        End Sub
    End Class

End Namespace
