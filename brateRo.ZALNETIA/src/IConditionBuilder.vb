''' <summary>
''' Fluent contract for building field conditions: each comparison method returns the builder so
''' calls can chain. AsAnd and AsOr return a Condition instead, so either one ends a chain.
''' </summary>
Public Interface IConditionBuilder

    Function LessThan(ByVal field As String, ByVal value As Object) As IConditionBuilder

    Function LessOrEqual(ByVal field As String, ByVal value As Object) As IConditionBuilder

    Function GreaterThan(ByVal field As String, ByVal value As Object) As IConditionBuilder

    Function GreaterOrEqual(ByVal field As String, ByVal value As Object) As IConditionBuilder

    Function Equal(ByVal field As String, ByVal value As Object) As IConditionBuilder

    Function NotEqual(ByVal field As String, ByVal value As Object) As IConditionBuilder

    Function [Like](ByVal field As String, ByVal value As Object) As IConditionBuilder

    Function NotLike(ByVal field As String, ByVal value As Object) As IConditionBuilder

    ''' <summary>
    ''' IsNull and NotNull take no value because they test the field alone.
    ''' </summary>
    Function IsNull(ByVal field As String) As IConditionBuilder

    Function NotNull(ByVal field As String) As IConditionBuilder

    ''' <summary>
    ''' Add takes a Condition that is already built, so the result of another builder can nest
    ''' inside this one.
    ''' </summary>
    Function Add(ByVal condition As Condition) As IConditionBuilder

    Function AsAnd() As Condition

    Function AsOr() As Condition

End Interface
