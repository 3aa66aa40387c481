' Builds trees of filter conditions that render as SQL WHERE-style text, serialize to XML and can
' be checked against an object's public properties. A Condition node holds either child conditions
' (AND, OR, NOT) or ConditionItem operands, and its shared factory methods wrap plain values into
' ConditionItems. ToString walks the tree recursively, and each ConditionItem quotes or escapes
' its value according to its type. ConditionBuilder collects comparisons in a list and joins them
' with AND or OR at the end. FieldNamesCompare orders names that share a prefix by their numeric
' suffix.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Collections.Generic

''' <summary>
''' The message is kept in its own field and not passed to the base constructor, so it can be read
''' only through GetMessage, while Exception.Message carries the framework's default text.
''' </summary>
<System.Serializable()>
Public Class ConditionException
    Inherits Exception
    Private m_message As String

    Public Sub New(ByVal message As String)
        MyBase.New()
        m_message = message
    End Sub

    Public Function GetMessage() As String
        Return m_message
    End Function
End Class

''' <summary>
''' A node is either logical, with m_conditions filled and m_items left Nothing, or a comparison,
''' with m_items filled. The fields are public and carry Xml attributes, so XmlSerializer writes and
''' reads them directly.
''' </summary>
<XmlRoot("Conditions")> _
Public Class Condition
    <XmlAttribute("Operation")> _
    Public m_operation As enumOperation
    <XmlElement("Conditions")> _
    Public m_conditions() As Condition
    <XmlElement("Items")> _
    Public m_items() As ConditionItem
    Private m_cache As String


    ''' <summary>
    ''' AND and OR keep the passed array itself. NOT keeps only the first argument and ignores the
    ''' rest. An empty argument list throws IndexOutOfRangeException for NOT.
    ''' </summary>
    Private Sub New(ByVal operation As enumOperation, ByVal ParamArray args() As Condition)
        Select Case operation
            Case enumOperation.opAND, enumOperation.opOR
                m_operation = operation
                m_conditions = args
            Case enumOperation.opNOT
                m_operation = operation
                ReDim m_conditions(0)
                m_conditions(0) = args(0)
        End Select
        m_cache = String.Empty
    End Sub

    ''' <summary>
    ''' Binary operators keep exactly the first two items and throw if fewer are given. IN and NOT
    ''' IN keep the whole array, which from the factories below is the field plus one list item.
    ''' NULL tests keep one item.
    ''' </summary>
    Private Sub New(ByVal operation As enumOperation, ByVal ParamArray args() As ConditionItem)
        m_operation = operation
        Select Case operation
            Case enumOperation.opLT, enumOperation.opLTE, enumOperation.opEQU, enumOperation.opNOTEQU, enumOperation.opGT, enumOperation.opGTE, enumOperation.opLIKE, enumOperation.opNOTLIKE
                ReDim m_items(1)
                m_items(0) = args(0)
                m_items(1) = args(1)
            Case enumOperation.opIN, enumOperation.opNOTIN
                m_items = args
            Case enumOperation.opNULL, enumOperation.opNOTNULL
                ReDim m_items(0)
                m_items(0) = args(0)
        End Select
        m_cache = String.Empty
    End Sub

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor, and it leaves every field for the
    ''' deserializer to fill.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' With no arguments the result has an empty child array, so ToString returns an empty string
    ''' and AssertConditionValid passes.
    ''' </summary>
    Public Shared Function [AND](ByVal ParamArray con() As Condition) As Condition
        [AND] = New Condition(enumOperation.opAND, con)
    End Function
    Public Shared Function [OR](ByVal ParamArray con() As Condition) As Condition
        [OR] = New Condition(enumOperation.opOR, con)
    End Function
    Public Shared Function [NOT](ByVal con As Condition) As Condition
        [NOT] = New Condition(enumOperation.opNOT, con)
    End Function

    '--------------------------------------------------
    Public Shared Function [IN](ByVal con As ConditionItem, ByVal ParamArray arr() As Object) As Condition
        ' All values go into one ConditionItem, so IN(Field("Id"), 1, 2, 3) renders "[Id] IN (1 ,
        ' 2 , 3)". A single value becomes a plain item that still prints inside the parentheses,
        ' and no values at all throw IndexOutOfRangeException in the ConditionItem constructor.
        [IN] = New Condition(enumOperation.opIN, con, New ConditionItem(arr))
    End Function
    ''' <summary>
    ''' Same packing as IN, rendered with NOT IN.
    ''' </summary>
    Public Shared Function notIN(ByVal con As ConditionItem, ByVal ParamArray arr() As Object) As Condition
        notIN = New Condition(enumOperation.opNOTIN, con, New ConditionItem(arr))
    End Function

    ''' <summary>
    ''' A ConditionItem on the right is used as it is, so Field or Param items stay column names or
    ''' placeholders. Any other value is wrapped and classified by type, so LT(Field("Age"), 30)
    ''' renders "[Age] &lt; 30".
    ''' </summary>
    Public Shared Function LT(ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        LT = New Condition(enumOperation.opLT, con, rightItem)
    End Function
    Public Shared Function LTE(ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        LTE = New Condition(enumOperation.opLTE, con, rightItem)
    End Function
    Public Shared Function GT(ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        GT = New Condition(enumOperation.opGT, con, rightItem)
    End Function
    Public Shared Function GTE(ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        GTE = New Condition(enumOperation.opGTE, con, rightItem)
    End Function
    Public Shared Function EQU(ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        EQU = New Condition(enumOperation.opEQU, con, rightItem)
    End Function
    Public Shared Function notEQU(ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        notEQU = New Condition(enumOperation.opNOTEQU, con, rightItem)
    End Function

    ''' <summary>
    ''' A string pattern is wrapped as a quoted literal, so [LIKE](Field("Name"), "A%") renders
    ''' "[Name] LIKE 'A%'".
    ''' </summary>
    Public Shared Function [LIKE](ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        [LIKE] = New Condition(enumOperation.opLIKE, con, rightItem)
    End Function
    Public Shared Function notLIKE(ByVal con As ConditionItem, ByVal con2 As Object) As Condition
        Dim rightItem As ConditionItem
        If Not (TypeOf (con2) Is ConditionItem) Then
            rightItem = New ConditionItem(con2)
        Else
            rightItem = con2
        End If
        notLIKE = New Condition(enumOperation.opNOTLIKE, con, rightItem)
    End Function

    ''' <summary>
    ''' Only the field operand is stored, and ToString appends IS NULL to it.
    ''' </summary>
    Public Shared Function NULL(ByVal con As ConditionItem) As Condition
        NULL = New Condition(enumOperation.opNULL, con)
    End Function
    Public Shared Function notNULL(ByVal con As ConditionItem) As Condition
        notNULL = New Condition(enumOperation.opNOTNULL, con)
    End Function

    ''' <summary>
    ''' Only one or two name parts are kept and any further parts are dropped. Two-part names are
    ''' later rejected by both ToString and AssertConditionValid.
    ''' </summary>
    Public Shared Function Field(ByVal ParamArray FieldName() As String) As ConditionItem
        Field = New ConditionItem(enumConditionType.tField, FieldName)
    End Function
    ''' <summary>
    ''' Any text is accepted here, and it is checked only when ConditionItem.ToString renders it.
    ''' </summary>
    Public Shared Function SQL(ByVal str As String) As ConditionItem
        SQL = New ConditionItem(enumConditionType.tSQLstring, str)
    End Function


    ''' <summary>
    ''' Renders verbatim as a "?" positional placeholder.
    ''' </summary>
    Public Shared Function Param() As ConditionItem
        Param = New ConditionItem(enumConditionType.tSQLstring, "?")
    End Function


    ''' <summary>
    ''' Children of AND and OR are each wrapped in parentheses and joined, so AND(EQU(Field("A"),
    ''' 1), NOT(NULL(Field("B")))) gives "([A] = 1) AND (NOT ([B] IS NULL))". An operation not
    ''' listed below renders as "1=1", which is always true.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim str As String = String.Empty
        Select Case m_operation
            Case enumOperation.opAND, enumOperation.opOR
                For Each Con As Condition In m_conditions
                    If Not String.IsNullOrEmpty(str) Then
                        If m_operation = enumOperation.opAND Then
                            str = str & " AND "
                        Else
                            str = str & " OR "
                        End If
                    End If
                    str = str & "(" & Con.ToString & ")"
                Next
            Case enumOperation.opNOT
                str = "NOT (" & m_conditions(0).ToString & ")"
            Case enumOperation.opGT
                str = m_items(0).ToString & " > " & m_items(1).ToString
            Case enumOperation.opGTE
                str = m_items(0).ToString & " >= " & m_items(1).ToString
            Case enumOperation.opLT
                str = m_items(0).ToString & " < " & m_items(1).ToString
            Case enumOperation.opLTE
                str = m_items(0).ToString & " <= " & m_items(1).ToString
            Case enumOperation.opEQU
                str = m_items(0).ToString & " = " & m_items(1).ToString
            Case enumOperation.opNOTEQU
                str = m_items(0).ToString & " <> " & m_items(1).ToString
            Case enumOperation.opIN
                ' m_items(1) is the list item, whose ToString supplies the comma-separated values.
                str = m_items(0).ToString & " IN (" & m_items(1).ToString & ")"
            Case enumOperation.opNOTIN
                str = m_items(0).ToString & " NOT IN (" & m_items(1).ToString & ")"
            Case enumOperation.opNULL
                str = m_items(0).ToString & " IS NULL"
            Case enumOperation.opNOTNULL
                str = m_items(0).ToString & " IS NOT NULL"
            Case enumOperation.opLIKE
                str = m_items(0).ToString & " LIKE " & m_items(1).ToString
            Case enumOperation.opNOTLIKE
                str = m_items(0).ToString & " NOT LIKE " & m_items(1).ToString
            Case Else
                str = "1=1"
        End Select
        m_cache = str
        Return m_cache
    End Function

    ''' <summary>
    ''' Walks the tree and throws ConditionException for a node with neither items nor children, for
    ''' a two-part field name, or for a name that Type.GetProperty does not find on obj. GetProperty
    ''' matches public properties by case-sensitive name. Only field items are checked, and obj is
    ''' dereferenced only when a field item is reached.
    ''' </summary>
    Public Sub AssertConditionValid(ByVal obj As Object)
        Dim prop As Reflection.PropertyInfo, ttype As Type

        If m_items Is Nothing Then
            If m_conditions Is Nothing Then Throw New ConditionException("Invalid condition")
            For Each Con As Condition In m_conditions
                Con.AssertConditionValid(obj)
            Next
        Else
            For Each ci As ConditionItem In m_items
                If ci.m_type = enumConditionType.tField Then
                    ' Parts are joined with no separator, so "Order" and "Id" appear as "OrderId"
                    ' in the message.
                    If ci.m_value.Length > 1 Then
                        Dim sstr As String = Nothing
                        'Получаем строку составного проперти
                        For Each s As String In ci.m_value
                            sstr = sstr & s
                        Next
                        Throw New ConditionException("Invalid field name: " & sstr & " in condition")
                    End If
                    ttype = obj.GetType
                    prop = ttype.GetProperty(ci.m_value(0).ToString)

                    If prop Is Nothing Then Throw New ConditionException("Invalid field name: " & ci.m_value(0).ToString & " in condition")
                End If
            Next
        End If
    End Sub


End Class

''' <summary>
''' An operand of a comparison. m_type selects how ToString renders it, and m_value holds one value,
''' or for a list every value. The public fields and parameterless constructor serve XmlSerializer.
''' </summary>
Public Class ConditionItem
    <XmlAttribute("Type")> _
    Public m_type As enumConditionType
    <XmlElement("Value")> _
    Public m_value() As Object

    ''' <summary>
    ''' tSQLstring keeps the first value, and tField keeps one or two name parts. Any other type
    ''' passed here leaves m_value Nothing.
    ''' </summary>
    Friend Sub New(ByVal conType As enumConditionType, ByVal ParamArray value() As Object)
        m_type = conType
        Select Case conType
            Case enumConditionType.tSQLstring
                ReDim m_value(0)
                m_value(0) = value(0)
            Case enumConditionType.tField
                If value.Length = 1 Then
                    ReDim m_value(0)
                    m_value(0) = value(0)
                Else
                    ReDim m_value(1)
                    m_value(0) = value(0)
                    m_value(1) = value(1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' More than one value makes a tArray holding the array as passed. A single value is classified
    ''' by its runtime type: String, DateTime, ConditionItem, or otherwise a constant. An empty
    ''' array throws at value(0).
    ''' </summary>
    Friend Sub New(ByVal ParamArray value() As Object)
        If value.Length > 1 Then
            m_type = enumConditionType.tArray
            m_value = value
        Else
            If TypeOf (value(0)) Is String Then
                m_type = enumConditionType.tString
                ReDim m_value(0)
                m_value(0) = value(0)
            ElseIf TypeOf (value(0)) Is DateTime Then
                m_type = enumConditionType.tDate
                ReDim m_value(0)
                m_value(0) = value(0)
            ElseIf TypeOf (value(0)) Is ConditionItem Then
                m_type = enumConditionType.tConditionItem
                ReDim m_value(0)
                m_value(0) = value(0)
            Else
                m_type = enumConditionType.tConst
                ReDim m_value(0)
                m_value(0) = value(0)
            End If
        End If
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Field names are bracketed with every "]" doubled, so a]b becomes [a]]b]. A name containing a
    ''' period, or a two-part name, throws ConditionException. "And" evaluates both tests, which is
    ''' harmless here.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim str As String = String.Empty
        Select Case m_type
            Case enumConditionType.tField
                If InStr(CStr(m_value(0)), ".") = 0 And m_value.Length = 1 Then
                    str = "[" & m_value(0).ToString.Replace("]", "]]") & "]"
                Else
                    Throw New ConditionException("Incorrect format of field's name")
                End If
            ' Each element passes through the inferring constructor again, so strings are quoted
            ' and dates formatted one by one. For example, 1, "x" and "o'k" give "1 , 'x' ,
            ' 'o''k'", and two Param items give "? , ?".
            Case enumConditionType.tArray
                Dim c As ConditionItem
                For Each obj As Object In m_value
                    If Not String.IsNullOrEmpty(str) Then str = str & " , "
                    c = New ConditionItem(obj)
                    str = str & c.ToString
                Next
            Case enumConditionType.tString
                ' Doubling the single quote keeps the literal closed, so O'Brien becomes
                ' 'O''Brien'.
                str = "'" & CStr(m_value(0)).Replace("'", "''") & "'"
            Case enumConditionType.tDate
                ' The date text is written in the invariant culture, whatever the current one.
                str = "'" & Convert.ToString(m_value(0), Globalization.CultureInfo.InvariantCulture).Replace("'", "''") & "'"
            Case enumConditionType.tSQLstring
                ' Raw SQL text is written out only when it is exactly "getdate()" or Param's "?".
                ' Every other tSQLstring value throws when the filter text is built, not when the
                ' item is created.
                If CStr(m_value(0)) = "getdate()" OrElse CStr(m_value(0)) = "?" Then
                    str = m_value(0).ToString
                Else
                    Throw New ConditionException("You can use only getdate() SQL function")
                End If
            Case Else
                ' Covers tConst and tConditionItem. A string is still quoted even when it arrives
                ' under one of these types.
                If TypeOf (m_value(0)) Is String Then
                    str = "'" & CStr(m_value(0)).Replace("'", "''") & "'"
                Else
                    ' Non-string constants are written in the invariant culture, so 1.5 keeps its
                    ' point. A nested ConditionItem prints through its own ToString.
                    str = Convert.ToString(m_value(0), Globalization.CultureInfo.InvariantCulture)
                End If
        End Select
        Return str
    End Function
End Class

''' <summary>
''' Each fluent call appends one condition and returns the same instance, so calls chain and
''' accumulate. AsAnd and AsOr copy the list into a new array, so conditions added afterwards do not
''' change a Condition already returned. An empty builder yields a node that renders as an empty
''' string.
''' </summary>
Public Class ConditionBuilder : Implements IConditionBuilder
    Private ReadOnly _conditions As List(Of Condition)

    Public Sub New()
        _conditions = New List(Of Condition)
    End Sub

    Public Function LessThan(field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.LessThan
        Dim condField = CreateField(field)
        Dim newCondition = Condition.LT(condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function LessOrEqual(field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.LessOrEqual
        Dim condField = CreateField(field)
        Dim newCondition = Condition.LTE(condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function GreaterThan(field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.GreaterThan
        Dim condField = CreateField(field)
        Dim newCondition = Condition.GT(condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function GreaterOrEqual(field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.GreaterOrEqual
        Dim condField = CreateField(field)
        Dim newCondition = Condition.GTE(condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function Equal(field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.Equal
        Dim condField = CreateField(field)
        Dim newCondition = Condition.EQU(condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function NotEqual(field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.NotEqual
        Dim condField = CreateField(field)
        Dim newCondition = Condition.notEQU(condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function [Like](field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.[Like]
        Dim condField = CreateField(field)
        Dim newCondition = Condition.[LIKE](condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function NotLike(field As String, value As Object) As IConditionBuilder Implements IConditionBuilder.NotLike
        Dim condField = CreateField(field)
        Dim newCondition = Condition.notLIKE(condField, value)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function IsNull(field As String) As IConditionBuilder Implements IConditionBuilder.IsNull
        Dim condField = CreateField(field)
        Dim newCondition = Condition.NULL(condField)
        _conditions.Add(newCondition)
        Return Me
    End Function

    Public Function NotNull(field As String) As IConditionBuilder Implements IConditionBuilder.NotNull
        Dim condField = CreateField(field)
        Dim newCondition = Condition.notNULL(condField)
        _conditions.Add(newCondition)
        Return Me
    End Function

    ''' <summary>
    ''' The condition is added without field-name validation, unlike the field-based methods.
    ''' </summary>
    Public Function Add(condition As Condition) As IConditionBuilder Implements IConditionBuilder.Add
        _conditions.Add(condition)
        Return Me
    End Function

    Public Function AsAnd() As Condition Implements IConditionBuilder.AsAnd
        Return Condition.[AND](_conditions.ToArray())
    End Function

    Public Function AsOr() As Condition Implements IConditionBuilder.AsOr
        Return Condition.[OR](_conditions.ToArray())
    End Function

    ''' <summary>
    ''' Rejects names that are one character or shorter, or that contain a period. For example, "A"
    ''' and "T.Id" throw ArgumentException, while "Id" passes. Checking here moves the period error
    ''' from render time to build time. "Or" evaluates both tests, and a Nothing name throws
    ''' NullReferenceException.
    ''' </summary>
    Private Function CreateField(fieldName As String) As ConditionItem
        If fieldName.Contains(".") Or fieldName.Length <= 1 Then
            Throw New ArgumentException("FieldName should be greater than 1 character and cannot contain periods (.)")
        Else
            Return Condition.Field(fieldName)
        End If
    End Function

    ''' <summary>
    ''' Not part of IConditionBuilder, so it is reachable only through a ConditionBuilder reference.
    ''' In("Id", 1, 2) adds a condition that renders "[Id] IN (1 , 2)".
    ''' </summary>
    Public Function [In](field As String, ParamArray arr() As Object) As ConditionBuilder
        Dim condField = CreateField(field)
        Dim newCondition = Condition.[IN](condField, arr)
        _conditions.Add(newCondition)
        Return Me
    End Function
End Class

Public Module ConditionExtensions

    ''' <summary>
    ''' XmlSerializer takes its names from the Xml attributes: root Conditions with an Operation
    ''' attribute, nested Conditions, and Items with a Type attribute and Value elements.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToXml(condition As Condition) As String
        Using writer = New StringWriter()
            Dim serializer = New XmlSerializer(GetType(Condition))
            Dim xmlOut = XmlWriter.Create(writer)
            serializer.Serialize(xmlOut, condition)
            Return writer.ToString()
        End Using
    End Function
End Module

''' <summary>
''' Names with the same prefix and a numeric suffix compare by number, so "Field2" sorts before
''' "Field10". A plain string comparison would put "Field10" first.
''' </summary>
Public Class FieldNamesCompare
    Implements IComparer(Of String)
    Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare

        If x = y Then Return 0
        Dim xx, yy As Integer

        Dim i As Integer = 0
        ' The numeric path is taken only when both names end in a digit. Otherwise the strings are
        ' compared directly.
        If Integer.TryParse(Right(x, 1), i) Then
            If Integer.TryParse(Right(y, 1), i) Then
                ' Tracing the example, "Field2" gives prefix length 5 and xx = 2, and "Field10"
                ' gives prefix length 5 and yy = 10. The prefixes match, so the result is -1.
                ' Names that are entirely numeric have an empty prefix, so "9" sorts before "10".
                If Left(x, GetNumPosition(x, xx)) = Left(y, GetNumPosition(y, yy)) Then
                    If xx > yy Then
                        Return 1
                    Else
                        Return -1
                    End If
                End If
            End If
        End If

        Return IIf(x < y, -1, 1)
    End Function

    ''' <summary>
    ''' Grows the suffix from the right while it still parses as an Integer. It sets num to the last
    ''' value that parsed and returns the length of the part before that suffix. A suffix too long
    ''' for Integer stops growing once parsing fails, so num keeps the shorter tail.
    ''' </summary>
    Private Function GetNumPosition(ByVal str As String, ByRef num As Integer) As Integer
        Dim pos As Integer = 1
        Dim i As Integer
        Do While pos <= Len(str) AndAlso Integer.TryParse(Right(str, pos), i)
            pos = pos + 1
            num = i
        Loop
        Return Len(str) - pos + 1
    End Function
End Class
