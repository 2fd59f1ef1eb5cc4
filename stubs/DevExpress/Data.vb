' Stand-in for the DevExpress WinForms suite (Data, Data.Filtering, and namespace placeholders), built on plain WinForms controls; not the vendor's code.

Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        DateTime
        [String]
        [Boolean]
        [Object]
    End Enum

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

End Namespace

Namespace DevExpress.Data.Filtering

    Public Enum BinaryOperatorType
        Equal
        NotEqual
        Greater
        Less
        LessOrEqual
        GreaterOrEqual
        [Like]
    End Enum

    Public Enum GroupOperatorType
        [And]
        [Or]
    End Enum

    Public MustInherit Class CriteriaOperator
    End Class

    ''' <summary>
    ''' The criteria classes here only store their values. DevExpress criteria operators can also be
    ''' parsed from and written back to criteria strings, which this stub lacks.
    ''' </summary>
    Public Class BinaryOperator
        Inherits CriteriaOperator
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property Value As Object
        Public ReadOnly Property OperatorType As BinaryOperatorType

        Public Sub New(propertyName As String, value As Object, type As BinaryOperatorType)
            Me.PropertyName = propertyName : Me.Value = value : OperatorType = type
        End Sub

        Public Sub New(propertyName As String, value As Object)
            Me.New(propertyName, value, BinaryOperatorType.Equal)
        End Sub
    End Class

    Public Class GroupOperator
        Inherits CriteriaOperator
        Public ReadOnly Property OperatorType As GroupOperatorType
        Public ReadOnly Property Operands As New List(Of CriteriaOperator)

        Public Sub New(type As GroupOperatorType, ParamArray operands() As CriteriaOperator)
            OperatorType = type
            Me.Operands.AddRange(operands)
        End Sub
    End Class

End Namespace

' Namespaces the project imports without using anything from them.
Namespace DevExpress.XtraBars
    Public NotInheritable Class BarManagerPlaceholder
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit
    Public NotInheritable Class RichEditPlaceholder
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.StyleFormatConditions
    Public NotInheritable Class StyleFormatConditionsPlaceholder
    End Class
End Namespace
