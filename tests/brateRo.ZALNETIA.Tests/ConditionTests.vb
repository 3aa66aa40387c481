''' <summary>
''' The condition XML NewSpSyncManager sends as LoadByCriteria's Condition: built by Common.vb's
''' ConditionBuilder, or taken from the XMLCondition* resource templates.
''' </summary>
Public Class ConditionTests

    ''' <summary>Operation and items of each condition element, e.g. opNULL(tField:OriginalId).</summary>
    Private Shared Function Describe(condition As XElement) As String
        ' Describe works recursively: nested Conditions are described first, then each item as
        ' Type:values, with values joined by "|". For example, an opIN over BugId with values 4
        ' and 7 gives opIN(tField:BugId,tArray:4|7).
        Dim parts = condition.Elements("Conditions").Select(AddressOf Describe).
            Concat(condition.Elements("Items").Select(Function(i) i.@Type & ":" & String.Join("|", i.Elements("Value").Select(Function(v) v.Value))))
        Return condition.@Operation & "(" & String.Join(",", parts) & ")"
    End Function

    ''' <summary>
    ''' Deserialises into Condition, whose ToString gives the filter text that the tests compare
    ''' against.
    ''' </summary>
    Private Shared Function Read(xml As String) As Condition
        Return CType(New XmlSerializer(GetType(Condition)).Deserialize(New IO.StringReader(xml)), Condition)
    End Function

    <Fact>
    Public Sub SynchronizedKeysConditionSerialisesAndReadsBack()
        Dim xml = New ConditionBuilder().NotEqual("OriginalId", 0).NotNull("OriginalId").AsAnd().ToXml()

        ' The first assert checks the XML shape; the second checks the filter text the same XML
        ' reads back as.
        Assert.Equal("opAND(opNOTEQU(tField:OriginalId,tConst:0),opNOTNULL(tField:OriginalId))", Describe(XElement.Parse(xml)))
        Assert.Equal("([OriginalId] <> 0) AND ([OriginalId] IS NOT NULL)", Read(xml).ToString())
    End Sub

    <Theory>
    <InlineData("4|7", "opAND(opIN(tField:BugId,tArray:4|7))", "([BugId] IN ('4' , '7'))")>
    <InlineData("4", "opAND(opIN(tField:BugId,tString:4))", "([BugId] IN ('4'))")>
    Public Sub ExistingIdsConditionListsTheIds(ids As String, shape As String, filter As String)
        ' Per the InlineData, two ids produce a tArray item, while a single id produces a tString
        ' item.
        Dim xml = New ConditionBuilder().In("BugId", ids.Split("|"c)).AsAnd().ToXml()

        Assert.Equal(shape, Describe(XElement.Parse(xml)))
        Assert.Equal(filter, Read(xml).ToString())
    End Sub

    <Fact>
    Public Sub ItemsFromDateTemplatesAreConditions()
        ' The template placeholders are filled in order: field and date, then, for the second
        ' template, the key field and its value.
        Dim gt = String.Format(Global.brateRo.ZALNETIA.My.Resources.XMLConditionGT, "DateUpdated", "2024/01/02 03:04:05.006")
        Dim gteOrNull = String.Format(Global.brateRo.ZALNETIA.My.Resources.XMLConditionGtOrEquOrNull, "DateUpdated", "2024/01/02 03:04:05.006", "OriginalId", 0)

        Assert.Equal("opAND(opGT(tField:DateUpdated,tDate:2024/01/02 03:04:05.006))", Describe(XElement.Parse(gt)))
        Assert.Equal("([DateUpdated] > '2024/01/02 03:04:05.006')", Read(gt).ToString())
        ' For the second template only the filter text is checked. It adds bugs with no update
        ' date whose OriginalId is 0.
        Assert.Equal("([DateUpdated] >= '2024/01/02 03:04:05.006') OR (([DateUpdated] IS NULL) AND ([OriginalId] = 0))", Read(gteOrNull).ToString())
    End Sub

    ''' <summary>
    ''' A German culture writes 1.5 as 1,5 and dates day first; the filter text must not follow it.
    ''' </summary>
    <Fact>
    Public Sub NumbersAndDatesReadTheSameInAnyCulture()
        ' The XML is built before the culture changes, so only reading and ToString run under
        ' de-DE. The expected text still has a dot in 1.5 and the month first.
        Dim xml = New ConditionBuilder().In("Estimate", New Object() {1.5, 2.5}).GreaterThan("DateUpdated", New DateTime(2024, 1, 2, 3, 4, 5)).AsAnd().ToXml()
        Dim current = Globalization.CultureInfo.CurrentCulture
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal("([Estimate] IN (1.5 , 2.5)) AND ([DateUpdated] > '01/02/2024 03:04:05')", Read(xml).ToString())
        Finally
            ' Restored in Finally so a failed assert does not leave de-DE on this thread.
            Globalization.CultureInfo.CurrentCulture = current
        End Try
    End Sub

    <Fact>
    Public Sub ParamIsWrittenAsAPlaceholder()
        ' Param renders as a bare ? placeholder, with no brackets or quotes.
        Assert.Equal("[DateUpdated] > ?", Condition.GT(Condition.Field("DateUpdated"), Condition.Param()).ToString())
    End Sub

    ''' <summary>
    ''' FieldNamesCompare, which orders the fields offered for mapping: names of digits only are
    ''' ordered by number too, and the sort ends.
    ''' </summary>
    <Fact>
    Public Sub DigitOnlyNamesSortByNumber()
        Dim names = {"10", "Col10", "9", "Col2"}
        ' The sort runs on a task, so a comparer that never returns fails the wait instead of
        ' hanging the test run.
        Dim sorting = Task.Run(Function() New SortedSet(Of String)(names, New FieldNamesCompare()).ToList())

        Assert.True(sorting.Wait(TimeSpan.FromSeconds(10)), "The sort did not end.")
        ' 9 comes before 10 by numeric value, and Col2 comes before Col10.
        Assert.Equal({"9", "10", "Col2", "Col10"}, sorting.Result)
    End Sub

End Class
