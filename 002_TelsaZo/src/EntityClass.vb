''' <summary>
''' Plain holder of public fields; nothing here checks the values, so whatever is passed in is
''' stored as given.
''' </summary>
Public Class EntityClass
    ''' <summary>
    ''' Every member has an explicit number, so its integer value stays fixed even if members are
    ''' reordered.
    ''' </summary>
    Public Enum ControlTypes
        MemoExEdit = 0
        PickImage = 1
        Password = 2
        LookupEdit = 3
        TextBoxReadOnly = 4
        TextBoxUnicode = 5
        ComboBox = 6
        TextBox = 7
        CheckBox = 8
        Spin = 9
        DatePicker = 10
    End Enum
    Public Enum FieldVisibility
        Show = 0
        Hide = 1
    End Enum
    Public Enum ValidationRules
        OptionalValue = 0
        NotEmpty = 1
        IsNumeric = 2
        IsNumericGreatherThanZero = 3
    End Enum
    Public Category As String
    Public ColumnName As String
    Public ColumnDisplayName As String
    Public ValidationRule As ValidationRules
    Public Visble As FieldVisibility
    Public ControlType As ControlTypes
    ''' <summary>
    ''' Typed Object, so any value, including Nothing, is stored without checking it against
    ''' ControlType.
    ''' </summary>
    Public DefaultValue As Object
    Public IsReadonly As Boolean
    ''' <summary>
    ''' The constructor never sets this, so it stays Nothing until assigned directly.
    ''' </summary>
    Public CurrencyCode As String
    ''' <summary>
    ''' The parameters shadow the fields of the same name, hence the Me prefixes; readOnlyValue
    ''' defaults to False.
    ''' </summary>
    Public Sub New(ByVal Category As String, ByVal ColumnName As String, ByVal ColumnDisplayName As String, ByVal ValidationRule As ValidationRules, ByVal Visble As FieldVisibility, ByVal ControlType As ControlTypes, ByVal DefaultValue As Object, Optional ByVal readOnlyValue As Boolean = False)

        Me.Category = Category
        Me.ColumnName = ColumnName
        Me.ColumnDisplayName = ColumnDisplayName
        Me.ValidationRule = ValidationRule
        Me.Visble = Visble
        Me.ControlType = ControlType
        Me.DefaultValue = DefaultValue
        IsReadonly = readOnlyValue

    End Sub

End Class
