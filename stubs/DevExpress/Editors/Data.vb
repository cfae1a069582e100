' Stand-in for DevExpress.Data and DevExpress.Data.Filtering (DevExpress WinForms): sort and summary
' enums, and criteria operators that write themselves in the criteria language ([FIELD] = 'x') and
' evaluate against a row.
Imports System.ComponentModel
Imports System.Globalization

Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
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

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
        [Object]
    End Enum

End Namespace

Namespace DevExpress.Data.Filtering

    ''' <summary>
    ''' Only the comparison and Like members are here, whereas the DevExpress enum also has
    ''' arithmetic and bitwise operators such as Plus, Minus, Multiply and BitwiseAnd.
    ''' </summary>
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

    ''' <summary>
    ''' Only three functions are here, whereas the DevExpress enum has many more, such as Iif,
    ''' IsNull, Len, Substring and Upper.
    ''' </summary>
    Public Enum FunctionOperatorType
        Contains
        StartsWith
        EndsWith
    End Enum

    ''' <summary>A filter condition in the criteria language.</summary>
    Partial Public MustInherit Class CriteriaOperator

        Public Overloads Shared Function ToString(criteria As CriteriaOperator) As String
            Return If(criteria Is Nothing, "", criteria.ToString())
        End Function

        ''' <summary>The value of this operand or condition for a row (a DataRowView or any object with properties).</summary>
        Friend MustOverride Function Evaluate(row As Object) As Object

        ''' <summary>Whether a row meets this condition.</summary>
        Friend Function Fit(row As Object) As Boolean
            Dim v = Evaluate(row)
            Return TypeOf v Is Boolean AndAlso CBool(v)
        End Function

        Friend Shared Function FormatValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return "Null"
            If TypeOf value Is String OrElse TypeOf value Is Char Then Return "'" & value.ToString().Replace("'", "''") & "'"
            If TypeOf value Is Date Then Return "#" & CDate(value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "#"
            If TypeOf value Is Boolean Then Return If(CBool(value), "True", "False")
            Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End Function
    End Class

    Partial Public Class OperandProperty
        Inherits CriteriaOperator

        Public Sub New(propertyName As String)
            Me.PropertyName = propertyName
        End Sub

        Public Property PropertyName As String

        Public Overrides Function ToString() As String
            Return "[" & PropertyName & "]"
        End Function

        Friend Overrides Function Evaluate(row As Object) As Object
            If row Is Nothing Then Return Nothing
            Dim pd = TypeDescriptor.GetProperties(row).Find(PropertyName, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(row))
        End Function
    End Class

    Partial Public Class OperandValue
        Inherits CriteriaOperator

        Public Sub New(value As Object)
            Me.Value = value
        End Sub

        Public Property Value As Object

        Public Overrides Function ToString() As String
            Return FormatValue(Value)
        End Function

        Friend Overrides Function Evaluate(row As Object) As Object
            Return Value
        End Function
    End Class

    Partial Public Class BinaryOperator
        Inherits CriteriaOperator

        Public Sub New(propertyName As String, value As Object)
            Me.New(propertyName, value, BinaryOperatorType.Equal)
        End Sub

        Public Sub New(propertyName As String, value As Object, type As BinaryOperatorType)
            LeftOperand = New OperandProperty(propertyName)
            RightOperand = New OperandValue(value)
            OperatorType = type
        End Sub

        Public Property LeftOperand As CriteriaOperator
        Public Property RightOperand As CriteriaOperator
        Public Property OperatorType As BinaryOperatorType

        Public Overrides Function ToString() As String
            Dim op = New String() {"=", "<>", ">", "<", "<=", ">=", "Like"}(OperatorType)
            Return LeftOperand.ToString() & " " & op & " " & RightOperand.ToString()
        End Function

        Friend Overrides Function Evaluate(row As Object) As Object
            Dim a = LeftOperand.Evaluate(row), b = RightOperand.Evaluate(row)
            If a Is Nothing OrElse TypeOf a Is DBNull OrElse b Is Nothing OrElse TypeOf b Is DBNull Then Return False
            If OperatorType = BinaryOperatorType.Like Then
                Return CStr(a) Like CStr(b).Replace("%", "*").Replace("_", "?")
            End If
            Dim c As Integer
            If TypeOf a Is String OrElse TypeOf b Is String Then
                c = String.Compare(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase)
            Else
                c = Comparer.Default.Compare(a, Convert.ChangeType(b, a.GetType(), CultureInfo.InvariantCulture))
            End If
            Select Case OperatorType
                Case BinaryOperatorType.Equal : Return c = 0
                Case BinaryOperatorType.NotEqual : Return c <> 0
                Case BinaryOperatorType.Greater : Return c > 0
                Case BinaryOperatorType.Less : Return c < 0
                Case BinaryOperatorType.LessOrEqual : Return c <= 0
                Case Else : Return c >= 0
            End Select
        End Function
    End Class

    Partial Public Class FunctionOperator
        Inherits CriteriaOperator

        ''' <summary>A function of operands; a plain value among them stands for an OperandValue.</summary>
        Public Sub New(type As FunctionOperatorType, ParamArray operands As Object())
            OperatorType = type
            For Each o In operands
                Me.Operands.Add(If(TryCast(o, CriteriaOperator), New OperandValue(o)))
            Next
        End Sub

        Public Property OperatorType As FunctionOperatorType
        Public ReadOnly Property Operands As New List(Of CriteriaOperator)

        Public Overrides Function ToString() As String
            Return OperatorType.ToString() & "(" & String.Join(", ", Operands.Select(Function(o) o.ToString())) & ")"
        End Function

        Friend Overrides Function Evaluate(row As Object) As Object
            Dim a = Convert.ToString(Operands(0).Evaluate(row), CultureInfo.CurrentCulture)
            Dim b = Convert.ToString(Operands(1).Evaluate(row), CultureInfo.CurrentCulture)
            Select Case OperatorType
                Case FunctionOperatorType.StartsWith : Return a.StartsWith(b, StringComparison.CurrentCultureIgnoreCase)
                Case FunctionOperatorType.EndsWith : Return a.EndsWith(b, StringComparison.CurrentCultureIgnoreCase)
                Case Else : Return a.IndexOf(b, StringComparison.CurrentCultureIgnoreCase) >= 0
            End Select
        End Function
    End Class

    Partial Public Class GroupOperator
        Inherits CriteriaOperator

        Public Sub New(type As GroupOperatorType, operands As IEnumerable(Of CriteriaOperator))
            OperatorType = type
            Me.Operands.AddRange(operands)
        End Sub

        Public Property OperatorType As GroupOperatorType
        Public ReadOnly Property Operands As New List(Of CriteriaOperator)

        Public Overrides Function ToString() As String
            Return String.Join(" " & OperatorType.ToString() & " ", Operands.Select(Function(o) If(TypeOf o Is GroupOperator, "(" & o.ToString() & ")", o.ToString())))
        End Function

        Friend Overrides Function Evaluate(row As Object) As Object
            If OperatorType = GroupOperatorType.And Then Return Operands.All(Function(o) o.Fit(row))
            Return Operands.Any(Function(o) o.Fit(row))
        End Function
    End Class

End Namespace

Namespace DevExpress.Data.Linq

    ''' <summary>A server-mode data source (designer component); the stand-in holds the settings only.</summary>
    Partial Public Class LinqServerModeSource
        Inherits Component
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
