' Implements ISyncManager for one kind of entity on a remote psWS SOAP service, chosen by the
' EntityName setting: bugs, test cases or functional specs, plus their notes. The constructor
' reads the settings, builds the authentication data that every later call sends, checks access,
' caches the server's time-zone offset and writes two filter preferences, so it must finish before
' any other member is used. Outgoing items pass through the ConvertTo* methods. These build a
' service object or load one, then copy fields onto it by reflection in AddDataToEntityObject,
' with ParseFieldValueByTypeFromSyncObject normalizing each value. Incoming service objects pass
' through ConvertFromSpEntity or ConvertFromNote, where ParseFieldValueByTypeToSyncObject turns
' each value into a culture-fixed string. Web and SOAP failures are rethrown as
' ConnectionException or a plain Exception that carries the server's fault detail text.
Imports System.Globalization
Imports System.Reflection
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Utils.Utils
Imports brateRo.Common.Exceptions
Imports System.Text
Imports System.Net
Imports System.Web.Services.Protocols

''' <summary>
''' One instance serves a single entity kind for its whole life, because the entity name, the
''' timestamp field name and the server offset are fixed in the constructor and never reassigned.
''' </summary>
Public Class SPSyncManager
    Implements ISyncManager
    'sp web service instance
    Private m_objService As psWS.Service
    ''' <summary>
    ''' Sent as the first argument of every service call; it is filled once in the constructor, and
    ''' its UserId is also stamped on notes that are added or updated.
    ''' </summary>
    Private m_objAuthData As psWS.AuthenticationData

    ''' <summary>
    ''' Name of the service property treated as the last-update timestamp. It is matched ignoring
    ''' case in ConvertFromSpEntity and ConvertFromNote and handed to every SPSyncObject that is
    ''' created.
    ''' </summary>
    Private m_strDateUpdatedFieldName As String
    'the difference between server local time and UTC time
    Private m_tspTimeZoneOffset As TimeSpan

    Private m_objSettingsManager As ISettingsManager
    Private m_objLogManager As ILogManager
    ''' <summary>
    ''' Selects the branch in every per-entity Select Case. Only the six listed spellings are
    ''' recognized; any other value makes AddItem return an empty id, GetItem return Nothing,
    ''' DeleteItem and UpdateItem do nothing, and GetNameFieldsForMapping throw. It also serves as
    ''' the entity code for note calls.
    ''' </summary>
    Private m_strEntityName As String
    ''' <summary>
    ''' Written to the server as a project preference in the constructor; GetItemsFromDate reads the
    ''' setting again to choose its filter condition.
    ''' </summary>
    Private m_strSyncingExternalMask As String
    Private m_strSyncingBugTrackerName As String
    ''' <summary>
    ''' Maps a field name to its type label: "String", "RichText", "DateTime", "Numeric" or
    ''' "Lookup". Fields with any other label pass through unchanged, and fields missing from the
    ''' map are not normalized at all.
    ''' </summary>
    Private m_dicFieldsNameAndType As Dictionary(Of String, String)
    Private m_strCultureInfoName As String


    Public Sub New(ByVal settings As ISettingsManager, ByVal fieldsNameAndType As Dictionary(Of String, String), ByVal logManager As ILogManager)
        ' Both managers are assigned before the first GetSettingValue call, because that helper
        ' reads through the settings manager and logs its failures through the log manager.
        m_objLogManager = logManager
        m_objSettingsManager = settings

        m_strCultureInfoName = GetSettingValue(My.Resources.CultureInfoName)

        m_dicFieldsNameAndType = fieldsNameAndType

        m_strDateUpdatedFieldName = GetSettingValue(My.Resources.ZALNETIASyncSettings.LastUpdateField)
        ' An empty or whitespace setting falls back to "DateUpdated", the same default that
        ' GetInitialSettings offers, so the timestamp field always has a name.
        If String.IsNullOrWhiteSpace(m_strDateUpdatedFieldName) Then
            m_strDateUpdatedFieldName = "DateUpdated"
        End If

        m_strSyncingExternalMask = GetSettingValue(My.Resources.ZALNETIASyncSettings.SyncingExternalMask)
        m_strSyncingBugTrackerName = GetSettingValue(My.Resources.ZALNETIASyncSettings.SyncingBugTrackerName)
        m_strEntityName = GetSettingValue(My.Resources.ZALNETIASyncSettings.EntityName)

        ' Order matters from here on: the service and m_objAuthData must exist before the access
        ' check, GetServerTime and SetPreferenceInSP call the server, and m_tspTimeZoneOffset must
        ' be set before any SPSyncObject is built.
        m_objService = New psWS.Service()

        'set authorization data
        Try
            ' A UriFormatException raised in this block is reported as an invalid connection URI;
            ' any other exception keeps only its message, prefixed by a fixed failure text.
            m_objService.Url = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSWebReferenceUrl)

            m_objAuthData = New psWS.AuthenticationData()
            m_objAuthData.AppCode = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSAppCode)
            m_objAuthData.DeptId = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSDeptId)
            m_objAuthData.ProjId = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSProjId)
            m_objAuthData.PassCode = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSPassCode)
            m_objAuthData.UserId = GetSettingValue(My.Resources.ZALNETIASyncSettings.psWSUserId)

        Catch ex As UriFormatException
            Throw New Exception("Connection URI is not valid")
        Catch ex As Exception
            Throw New Exception(String.Format("Failed to send authentication data to the ALM/QAComplete web service.{0}{1}", Environment.NewLine, ex.Message))
        End Try

        ' These are the first round trips to the server. The generic Catch rewraps an exception
        ' with the same message, so the not-authorized text thrown inside the block reaches the
        ' caller unchanged. For SOAP faults the message is the inner text of the first attribute
        ' of the first child of the fault detail, the pattern used throughout this class.
        Try
            If m_objService.Preferences_IsExtensionRestricted(m_objAuthData, My.Resources.HasAccessPrefCode) Then
                Throw New Exception("You are not authorized to use the brateRo extension of ALM/QAComplete.")
            End If

            'set difference time with server
            m_tspTimeZoneOffset = Me.GetServerTime.Offset

            'add preferences to SP to filter purposes
            SetPreferenceInSP(String.Format(My.Resources.SyncingExternalMask, m_strEntityName), m_strSyncingExternalMask)
            ' As on the line above, the preference code is a resource template formatted with the
            ' entity name, so each entity kind keeps its own mask and tracker name on the server.
            SetPreferenceInSP(String.Format(My.Resources.SyncingBugTrackerName, m_strEntityName), m_strSyncingBugTrackerName)

        Catch ex As SoapException
            Throw New Exception(ex.Detail.ChildNodes(0).Attributes(0).InnerText)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a project preference only when it is needed. Blank values are skipped, and a value is
    ''' added only when the server has none or a different one, so building the manager again with
    ''' the same settings costs one read per preference. Only WebException is converted here; SOAP
    ''' faults go on to the constructor's handler.
    ''' </summary>
    Private Sub SetPreferenceInSP(ByVal PreferenceCode As String, ByVal PreferenceValue As String)
        If Len(PreferenceValue.Trim) = 0 Then Return
        Try
            Dim strPreference As String = m_objService.Preferences_GetProjPreferenceByCode(m_objAuthData, PreferenceCode)
            Dim objPreference As psWS.Preference
            ' Example: a stored "" or "A" with the new value "B" both lead to
            ' Preferences_ProjPreferenceAdd, while a stored "B" leaves the server untouched.
            If Len(strPreference) = 0 Or strPreference <> PreferenceValue Then
                objPreference = New psWS.Preference
                objPreference.Code = PreferenceCode
                objPreference.Value = PreferenceValue
                m_objService.Preferences_ProjPreferenceAdd(m_objAuthData, objPreference)
            End If
        Catch objEx As WebException
            Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", objEx.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new service object from the item and returns the new server id as text. An empty id
    ''' is passed to the converter, so nothing is loaded from the server first. Each entity kind
    ''' accepts two spellings of its name.
    ''' </summary>
    Public Function AddItem(ByVal item As ISyncObject) As String Implements ISyncManager.AddItem
        'Select Case on sp type and add obj
        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    Return m_objService.Bugs_Add(m_objAuthData, Me.ConvertToBug(item, String.Empty), String.Empty, String.Empty).ToString
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to add an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "TestCases", "Test Cases"
                Try
                    Return m_objService.TestCases_Add(m_objAuthData, Me.ConvertToTestCase(item, String.Empty), String.Empty, String.Empty, String.Empty).ToString
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to add an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    Return m_objService.FunctionalSpecs_Add(m_objAuthData, Me.ConvertToRequirement(item, String.Empty), String.Empty, String.Empty).ToString
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to add an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
        End Select
        ' Reached only when the entity name matches none of the cases; the caller then gets an
        ' empty id instead of an exception.
        Return String.Empty
    End Function


    ''' <summary>
    ''' Generic conversion target for AddDataToEntityObject. That method looks it up by name, closes
    ''' it over a property's type and invokes it with Nothing as the instance, so it must stay
    ''' public, Shared and generic in exactly one type parameter. CType from Object to a type
    ''' parameter converts at run time under Visual Basic rules, so a string such as "42" can become
    ''' an Integer. Because that conversion follows the current culture, the caller switches the
    ''' culture first.
    ''' </summary>
    Public Shared Function MakeCast(Of T)(ByRef o As [Object]) As T
        ' Nothing maps to the default of T, for example 0 for Integer. AddDataToEntityObject only
        ' calls this method when the value is not Nothing.
        If o Is Nothing Then Return Nothing
        Return CType(o, T)
    End Function

    ''' <summary>
    ''' Produces the requirement to send. An empty itemId gives a fresh object whose OriginalId is
    ''' the sync object's id; any other itemId gives the server's current copy. When
    ''' isUpdateOriginalId is True, only OriginalId is set, from the OriginalId field, and no other
    ''' field is copied. Otherwise every field of the sync object is copied by
    ''' AddDataToEntityObject.
    ''' </summary>
    Private Function ConvertToRequirement(ByVal spObject As brateRo.Common.Interfaces.ISyncObject, ByVal itemId As String, Optional ByVal isUpdateOriginalId As Boolean = False) As psWS.FunctionalSpec

        Dim objFunctionalSpec As psWS.FunctionalSpec

        If Len(itemId) = 0 Then
            objFunctionalSpec = New psWS.FunctionalSpec
            ' TryParse writes back through the ByRef property, so a non-numeric id such as "abc"
            ' leaves OriginalId at 0 instead of throwing.
            Integer.TryParse(spObject.SyncObjectId, objFunctionalSpec.OriginalId)
        Else
            Try
                ' Loading the server copy first keeps its values for properties the sync object
                ' does not carry, because AddDataToEntityObject only sets properties whose names
                ' appear among the object's keys.
                objFunctionalSpec = m_objService.FunctionalSpecs_Load(m_objAuthData, itemId)
            Catch ex As WebException
                Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
            End Try
            If isUpdateOriginalId Then
                Integer.TryParse(spObject.GetFieldValue(My.Resources.OriginalId), objFunctionalSpec.OriginalId)
            End If
        End If
        If isUpdateOriginalId = False Then AddDataToEntityObject(spObject, objFunctionalSpec, GetType(psWS.FunctionalSpec))
        Return objFunctionalSpec
    End Function

    ''' <summary>
    ''' Follows the same build-or-load rules as ConvertToRequirement, producing a bug for Bugs_Add
    ''' or Bugs_Update.
    ''' </summary>
    Private Function ConvertToBug(ByVal SPObject As ISyncObject, ByVal IdItem As String, Optional ByVal IsUpdateOriginalId As Boolean = False) As psWS.Bug
        Dim objBug As psWS.Bug
        If Len(IdItem) = 0 Then
            objBug = New psWS.Bug
            Integer.TryParse(SPObject.SyncObjectId, objBug.OriginalId)
        Else
            Try
                objBug = m_objService.Bugs_Load(m_objAuthData, IdItem)
            Catch ex As WebException
                Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
            End Try
            If IsUpdateOriginalId Then
                Integer.TryParse(SPObject.GetFieldValue(My.Resources.OriginalId), objBug.OriginalId)
            End If
        End If
        If IsUpdateOriginalId = False Then AddDataToEntityObject(SPObject, objBug, GetType(psWS.Bug))
        Return objBug

    End Function

    ''' <summary>
    ''' Follows the same build-or-load pattern as ConvertToBug. The one difference: when only the
    ''' original id is updated, the value comes from the sync object's own SyncObjectId rather than
    ''' from its OriginalId field.
    ''' </summary>
    Private Function ConvertToTestCase(ByVal SPObject As ISyncObject, ByVal IDItem As String, Optional ByVal IsUpdateOriginalId As Boolean = False) As psWS.TestCase
        Dim objTestCase As psWS.TestCase
        If Len(IDItem) = 0 Then
            objTestCase = New psWS.TestCase
            Integer.TryParse(SPObject.SyncObjectId, objTestCase.OriginalId)
        Else
            Try
                objTestCase = m_objService.TestCases_Load(m_objAuthData, IDItem)
            Catch ex As WebException
                Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
            End Try
            If IsUpdateOriginalId Then
                Integer.TryParse(SPObject.SyncObjectId, objTestCase.OriginalId)
            End If
        End If

        If IsUpdateOriginalId = False Then AddDataToEntityObject(SPObject, objTestCase, GetType(psWS.TestCase))

        Return objTestCase
    End Function

    ''' <summary>
    ''' Leaves characters below 128 as they are and rewrites every other code point as
    ''' AmpersandAndSharp, then the decimal code point, then SemiColumn. For example, a character
    ''' with code point 233 becomes that prefix, "233" and the suffix. Nothing in gives Nothing out,
    ''' and an empty string gives an empty string.
    ''' </summary>
    Private Function ConvertLettersToUnicodeCode(ByVal value As String) As String
        Dim sb As Text.StringBuilder
        Dim iUnicode As Integer
        If value Is Nothing Then Return Nothing
        sb = New Text.StringBuilder
        For C As Integer = 0 To value.Count - 1
            ' Char.ConvertToUtf32 at the high surrogate already returned the code point of the
            ' whole pair, so the low surrogate that follows is skipped to avoid emitting it twice.
            ' Example: a character above U+FFFF at positions 3 and 4 produces one entity at
            ' position 3 and nothing at position 4.
            If C > 0 AndAlso Char.IsSurrogatePair(value, C - 1) Then Continue For
            iUnicode = Char.ConvertToUtf32(value, C)
            If iUnicode >= 128 Then 'keep printable ascii as is
                sb.Append(My.Resources.AmpersandAndSharp & iUnicode.ToString & My.Resources.SemiColumn) 'replace character with html entity
            Else
                sb.Append(value(C))
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Turns a value read from a service object into the string stored in a sync object, choosing
    ''' the rule by the type label from the field map. Blank text and DateTime.MinValue both become
    ''' Nothing, so an empty value has one form on the sync side. Any failure is logged under
    ''' "Parse" and yields Nothing, so one bad field does not abort the whole item.
    ''' </summary>
    Private Function ParseFieldValueByTypeToSyncObject(ByVal spFieldName As String, ByVal spFieldValue As Object, ByVal spFieldType As String) As String
        Dim strOut As String = Nothing
        Dim dblOut As Double
        Dim dtOut As DateTime

        Try
            If (spFieldValue Is Nothing) Then
                strOut = Nothing
                Exit Try
            End If

            Select Case spFieldType
                Case "String"
                    If (Len(spFieldValue.ToString.Trim) = 0) Then
                        strOut = Nothing
                    Else
                        strOut = spFieldValue
                    End If
                Case "RichText"
                    If (Len(spFieldValue.ToString.Trim) = 0) Then
                        strOut = Nothing
                    Else
                        strOut = CStr(spFieldValue)
                        ' The order of the three replacements matters. A line feed already
                        ' followed by HtmlTagBr is collapsed first so the tag is not doubled, CR
                        ' LF is handled before a lone LF so no CR is left behind, and any
                        ' remaining LF becomes HtmlTagBr. Example: "a" CR LF "b" becomes "a" +
                        ' HtmlTagBr + "b", and "a" LF HtmlTagBr becomes "a" + HtmlTagBr.
                        strOut = strOut.Replace(ControlChars.Lf + My.Resources.HtmlTagBr, My.Resources.HtmlTagBr)
                        strOut = strOut.Replace(ControlChars.Cr + ControlChars.Lf, My.Resources.HtmlTagBr)
                        strOut = strOut.Replace(ControlChars.Lf, My.Resources.HtmlTagBr)
                    End If
                Case "DateTime"
                    ' A boxed DateTime is used directly. Text is parsed with the culture named by
                    ' the enUS resource, and blank text is treated as MinValue, so it ends up as
                    ' Nothing below.
                    If TypeOf spFieldValue Is DateTime Then
                        dtOut = CDate(spFieldValue)
                    Else
                        If (Len(spFieldValue.ToString.Trim) = 0) Then
                            dtOut = DateTime.MinValue
                        Else
                            dtOut = DateTime.Parse(CStr(spFieldValue), New CultureInfo(My.Resources.enUS))
                        End If
                    End If
                    If DateTime.Compare(dtOut, DateTime.MinValue) = 0 Then
                        strOut = Nothing
                    Else
                        ' Dates are written in InnerDateTimeFormat, the same format that
                        ' ParseFieldValueByTypeFromSyncObject expects through ParseExact, so the
                        ' values round-trip.
                        strOut = dtOut.ToString(My.Resources.InnerDateTimeFormat, New CultureInfo(My.Resources.enUS))
                    End If
                Case "Numeric"
                    If (Len(spFieldValue.ToString.Trim) = 0) Then
                        strOut = Nothing
                    Else
                        ' Parsing and then formatting again with one fixed culture normalizes the
                        ' text; trailing fractional zeros disappear because Double.ToString prints
                        ' the shortest form. A value that does not parse lands in the Catch and
                        ' the field becomes Nothing.
                        dblOut = Double.Parse(CStr(spFieldValue), NumberStyles.Float, New CultureInfo(My.Resources.enUS))
                        'invariant culture is used to prevent culture formats
                        strOut = dblOut.ToString(New CultureInfo(My.Resources.enUS))
                    End If
                Case "Lookup"
                    If (Len(spFieldValue.ToString.Trim) = 0) Then
                        strOut = Nothing
                    Else
                        strOut = CStr(spFieldValue)
                    End If
                Case Else
                    strOut = CStr(spFieldValue)
            End Select
        Catch ex As Exception
            Dim strFieldValueToString As String
            strFieldValueToString = spFieldValue.ToString.ToString((New CultureInfo(My.Resources.enUS)))
            Dim message As String = String.Format("Failed to convert the value of the {0} fied ({1}) to the {2} type (converting an ALM/QAComplete item to internal data). {3}", spFieldName, strFieldValueToString, spFieldType, ex.Message)
            m_objLogManager.WriteMessageToLog(message, "Parse", "Failure")
            Return Nothing
        End Try

        Return strOut

    End Function

    ''' <summary>
    ''' Inverse of ParseFieldValueByTypeToSyncObject: turns a sync object's string into a value that
    ''' MakeCast can convert to the service property's type. Fields whose lowercased names match the
    ''' CustomFieldOneDigit or CustomFieldTwoDigit Like patterns get an empty string for a missing
    ''' or blank value; other fields get Nothing, DateTime.MinValue or 0, depending on the type.
    ''' Parse errors are not caught here; AddDataToEntityObject reports them.
    ''' </summary>
    Private Function ParseFieldValueByTypeFromSyncObject(ByVal SPFieldName As String, ByVal SPFieldValue As String, ByVal SPFieldType As String) As Object
        Dim obOut As [Object] = Nothing
        Dim dblOut As Double
        Dim dtOut As DateTime


        If (SPFieldValue Is Nothing) Then
            ' Lowercasing both the name and the pattern makes the Like match ignore case whatever
            ' the Option Compare setting is.
            If SPFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower Or SPFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                obOut = String.Empty
            Else
                obOut = Nothing
            End If
        Else
            Select Case SPFieldType
                Case "RichText", "String"
                    If (Len(SPFieldValue.Trim) = 0) Then
                        If SPFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower Or SPFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                            obOut = String.Empty
                        Else
                            obOut = Nothing
                        End If
                    Else
                        Dim strReplaceChar As String
                        ' Code points are escaped first and the angle characters replaced second,
                        ' so the replacement text from ReplaceGreaterAndSmallerCharacters is never
                        ' escaped itself.
                        strReplaceChar = ConvertLettersToUnicodeCode(SPFieldValue)
                        obOut = Me.ReplaceGreaterAndSmallerCharacters(SPFieldType, strReplaceChar)
                    End If
                Case "DateTime"
                    ' Custom fields receive the date as text formatted again into DateTimeFormat,
                    ' while other fields receive a DateTime object. Both parse the incoming text
                    ' exactly in InnerDateTimeFormat, so any other layout throws.
                    If SPFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower Or SPFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                        If (Len(SPFieldValue.Trim) = 0) Then
                            obOut = String.Empty
                        Else
                            dtOut = DateTime.ParseExact(SPFieldValue, My.Resources.InnerDateTimeFormat, New CultureInfo(My.Resources.enUS), DateTimeStyles.None)
                            obOut = dtOut.ToString(My.Resources.DateTimeFormat, New CultureInfo(My.Resources.enUS))
                        End If
                    Else
                        If (Len(SPFieldValue.Trim) = 0) Then
                            obOut = DateTime.MinValue
                        Else
                            obOut = DateTime.ParseExact(SPFieldValue, My.Resources.InnerDateTimeFormat, New CultureInfo(My.Resources.enUS), DateTimeStyles.None)
                        End If
                    End If
                    'invariant culture is used to prevent culture format, very important
                Case "Numeric"
                    If (Len(SPFieldValue.Trim) = 0) Then
                        If SPFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower Or SPFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                            obOut = String.Empty
                        Else
                            ' Blank non-custom numbers and blank non-custom lookups both become 0,
                            ' so the property is set to zero instead of keeping its loaded value.
                            obOut = 0
                        End If
                    Else
                        ' Returned as text, not as a Double; MakeCast later converts it to the
                        ' property's numeric type under the switched culture.
                        dblOut = Double.Parse(SPFieldValue, NumberStyles.Float, New CultureInfo(My.Resources.enUS))
                        'invariant culture is used to prevent culture format, very important
                        obOut = dblOut.ToString(New CultureInfo(My.Resources.enUS))
                    End If
                Case "Lookup"
                    If (Len(SPFieldValue.Trim) = 0) Then
                        If SPFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower Or SPFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                            obOut = String.Empty
                        Else
                            obOut = 0
                        End If
                    Else
                        obOut = SPFieldValue
                    End If
                Case Else
                    obOut = SPFieldValue
            End Select
        End If

        Return obOut

    End Function


    ''' <summary>
    ''' Copies a sync object's fields onto a service object by matching each key to a public
    ''' instance property of objType. Keys found in the field map are normalized by type first;
    ''' other keys are copied as raw values. A failing field does not stop the loop: the error is
    ''' logged, and the property receives an empty string for custom-field names or Nothing
    ''' otherwise. Keys with no matching property are skipped.
    ''' </summary>
    Private Sub AddDataToEntityObject(ByVal SPObject As ISyncObject, ByVal EntityObject As Object, ByVal objType As Type)
        Dim strFieldName As String = String.Empty
        Dim strErrorMessageType As String = String.Empty
        Dim clrFrom As System.Type
        Dim letCast As Object
        Dim objValue As Object
        ' Saved so that the Finally below can restore the application culture after each
        ' conversion.
        Dim strCultureName As String = My.Application.Culture.Name
        ' IgnoreCase lets a key reach a property whose name differs from it only in letter case.
        Dim enumFlags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase
        Dim msgErrorDetail As String
        For Each strFieldName In SPObject.GetKeys
            Try
                If m_dicFieldsNameAndType.ContainsKey(strFieldName) Then
                    Try
                        objValue = ParseFieldValueByTypeFromSyncObject(strFieldName, SPObject.GetFieldValue(strFieldName), m_dicFieldsNameAndType(strFieldName))
                    Catch ex As Exception
                        strErrorMessageType = "Parse"
                        msgErrorDetail = String.Format("Failed to convert the value of the {0} field ({1}) to the {2} type (converting internal data to the ALM/QAComplete format). {3}", strFieldName, SPObject.GetFieldValue(strFieldName).ToString.ToString(New CultureInfo(My.Resources.enUS)), m_dicFieldsNameAndType(strFieldName).ToString.ToString(New CultureInfo(My.Resources.enUS)), ex.Message)
                        Throw New Exception(msgErrorDetail)
                    End Try
                Else
                    objValue = SPObject.GetFieldValue(strFieldName)
                End If
                ' A Nothing value skips the cast but still reaches the SetValue call below, so the
                ' matching property is cleared.
                If ((objType.GetProperty(strFieldName, enumFlags) IsNot Nothing) AndAlso (objValue IsNot Nothing)) Then
                    clrFrom = objType.GetProperty(strFieldName, enumFlags).PropertyType

                    'Check if it is Nullable
                    If (clrFrom.GetGenericArguments().Count > 0) Then
                        clrFrom = clrFrom.GetGenericArguments().Single
                    End If

                    'trying to change the objValue into the proper type for setting the property value
                    Try
                        ' MakeCast's run-time conversion follows the current culture, so the
                        ' culture is pinned to the one named by the enUS resource here and
                        ' restored in Finally, even when the cast fails.
                        My.Application.ChangeCulture(My.Resources.enUS)

                        ' The method is found by the name held in the MakeCast resource, closed
                        ' over the target type and then invoked with no instance.
                        Dim mi As MethodInfo = Me.GetType().GetMethod(My.Resources.MakeCast)
                        Dim mcast As MethodInfo = mi.MakeGenericMethod(New Type() {clrFrom})

                        letCast = mcast
                        Try
                            objValue = letCast.Invoke(Nothing, New Object() {objValue})
                        Catch ex As Exception
                            strErrorMessageType = "Cast"
                            msgErrorDetail = String.Format("Cannot convert the value of the {0} field ({1}) to the {2} type. {3}", strFieldName, objValue.ToString.ToString(New CultureInfo(My.Resources.enUS)), clrFrom.ToString.ToString(New CultureInfo(My.Resources.enUS)), ex.Message)
                            Throw New Exception(msgErrorDetail)
                        End Try
                    Finally
                        My.Application.ChangeCulture(strCultureName)
                    End Try
                End If

            Catch ex As Exception
                m_objLogManager.WriteMessageToLog(ex.Message, strErrorMessageType, "Failure")

                ' Fallback value for the failed field; the same custom-field name patterns as in
                ' ParseFieldValueByTypeFromSyncObject decide between an empty string and Nothing.
                If strFieldName.ToLower Like My.Resources.CustomFieldOneDigit.ToLower Or strFieldName.ToLower Like My.Resources.CustomFieldTwoDigit.ToLower Then
                    objValue = String.Empty
                Else
                    objValue = Nothing
                End If
            End Try

            ' Runs for every key that has a matching property, including after a failure, with the
            ' fallback value set in the Catch.
            objType.GetProperty(strFieldName, enumFlags)?.SetValue(EntityObject, objValue, Nothing)
        Next
    End Sub


    ''' <summary>
    ''' Deletes by server id for the configured entity kind; unknown entity names do nothing. Only
    ''' the bug branch singles out a missing item: a SOAP fault whose Actor equals the
    ''' InternalException resource becomes NotFindItemToDeleteException, so callers can treat a bug
    ''' that is already gone differently from other failures.
    ''' </summary>
    Public Sub DeleteItem(ByVal itemId As String) Implements ISyncManager.DeleteItem
        'Select Case on sp type and add obj

        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    m_objService.Bugs_Delete(m_objAuthData, itemId)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    If ex.Actor = My.Resources.InternalException Then
                        Throw New NotFindItemToDeleteException(String.Format("Unable to find the work item to be deleted: Id={0}.", itemId), ex)
                    Else
                        Throw New Exception(String.Format("Failed to delete an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                    End If
                End Try
            Case "TestCases", "Test Cases"
                Try
                    m_objService.TestCases_Delete(m_objAuthData, itemId)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to delete an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    m_objService.FunctionalSpecs_Delete(m_objAuthData, itemId)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to delete an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Loads the current server copy, overlays the sync object's fields on it (or only OriginalId
    ''' when isUpdateOriginalId is True) and sends it back. The conversion's own load runs inside
    ''' the Try, so its errors get the same wrapping.
    ''' </summary>
    Public Sub UpdateItem(ByVal syncObject As ISyncObject, ByVal idItem As String, Optional ByVal isUpdateOriginalId As Boolean = False) Implements ISyncManager.UpdateItem
        'Select Case on sp type and add obj
        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    m_objService.Bugs_Update(m_objAuthData, Me.ConvertToBug(syncObject, idItem, isUpdateOriginalId), String.Empty)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to update an ALM/QAComplete item.{0}{1}", ex.Message, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "TestCases", "Test Cases"
                Try
                    m_objService.TestCases_Update(m_objAuthData, Me.ConvertToTestCase(syncObject, idItem, isUpdateOriginalId), String.Empty, String.Empty)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to update an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    m_objService.FunctionalSpecs_Update(m_objAuthData, Me.ConvertToRequirement(syncObject, idItem, isUpdateOriginalId), String.Empty)
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to update an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Builds a sync object from any of the three service types by reading their public properties
    ''' through reflection. Only properties listed in the field map, plus the timestamp property,
    ''' are copied. The timestamp is always treated as DateTime, even if the map says otherwise, so
    ''' change detection gets a normalized date string. Every copied value goes through
    ''' ParseFieldValueByTypeToSyncObject, so each stored value is a string or Nothing.
    ''' </summary>
    Private Function ConvertFromSpEntity(objectId As Integer, spObject As Object, objectType As Type) As ISyncObject
        Dim sObject As ISyncObject = New SPSyncObject(m_strEntityName, objectId.ToString(), m_tspTimeZoneOffset, m_strDateUpdatedFieldName)

        Dim objFields As Reflection.PropertyInfo() = objectType.GetProperties()
        Dim fieldName, fieldType, fieldValue As String
        For Each field As Reflection.PropertyInfo In objFields
            fieldName = field.Name
            ' The timestamp comparison ignores case, while the map lookup uses the dictionary's
            ' own comparer.
            If m_dicFieldsNameAndType.ContainsKey(fieldName) Or fieldName.ToLower = m_strDateUpdatedFieldName.ToLower() Then
                If fieldName.ToLower = m_strDateUpdatedFieldName.ToLower() Then
                    fieldType = "DateTime"
                Else
                    fieldType = m_dicFieldsNameAndType(fieldName)
                End If
                fieldValue = ParseFieldValueByTypeToSyncObject(fieldName, field.GetValue(spObject, Nothing), fieldType)
                sObject.SetFieldValue(fieldName, fieldValue)
            End If
        Next

        Return sObject
    End Function

    ''' <summary>
    ''' Unlike ConvertFromSpEntity, copies every Notes property with its raw value, regardless of
    ''' the field map. Only the property matching the timestamp name, ignoring case, is normalized
    ''' into a date string. The note's own id becomes the sync object's id.
    ''' </summary>
    Private Function ConvertFromNote(note As psWS.Notes) As ISyncObject
        Dim sObject As ISyncObject = New SPSyncObject(m_strEntityName, note.NotesId.ToString(), m_tspTimeZoneOffset, m_strDateUpdatedFieldName)

        Dim objFields As Reflection.PropertyInfo() = GetType(psWS.Notes).GetProperties()
        Dim fieldName As String
        Dim value As Object
        For Each field As Reflection.PropertyInfo In objFields
            fieldName = field.Name
            value = field.GetValue(note, Nothing)

            If (String.Equals(field.Name, m_strDateUpdatedFieldName, StringComparison.InvariantCultureIgnoreCase)) Then
                value = ParseFieldValueByTypeToSyncObject(fieldName, value, "DateTime")
            End If
            sObject.SetFieldValue(fieldName, value)
        Next

        Return sObject
    End Function

    Private Function ConvertFromBug(ByRef objBug As psWS.Bug) As ISyncObject
        ' BugId becomes the sync object's id; the ByRef object is only read.
        Return ConvertFromSpEntity(objBug.BugId, objBug, GetType(psWS.Bug))
    End Function

    Private Function ConvertFromTestCase(ByVal objTestCase As psWS.TestCase) As ISyncObject
        Return ConvertFromSpEntity(objTestCase.TestCaseId, objTestCase, GetType(psWS.TestCase))
    End Function

    Private Function ConvertFromRequirement(ByRef objRequirement As psWS.FunctionalSpec) As ISyncObject
        Return ConvertFromSpEntity(objRequirement.FunctSpecId, objRequirement, GetType(psWS.FunctionalSpec))
    End Function

    ''' <summary>
    ''' Collects every item of the configured kind that changed after dateFrom. It pages through
    ''' LoadByCriteria ten items at a time, starting at page 1 and stopping at the first empty page.
    ''' Items locked on the server are left out of this pass. The count and the elapsed time are
    ''' logged as information.
    ''' </summary>
    Public Function GetItemsFromDate(ByVal dateFrom As System.DateTimeOffset) As System.Collections.Generic.List(Of ISyncObject) Implements ISyncManager.GetItemsFromDate
        Dim arrbugs() As psWS.Bug
        Dim arrRequirement() As psWS.FunctionalSpec
        Dim arrTestCases() As psWS.TestCase

        ' True only when the external mask setting holds non-blank text; Nothing or a failure
        ' while reading it also leaves the flag False through the Catch.
        Dim consiterPreferenceForExternalMask As Boolean = False
        Dim PageNumber As Integer
        Dim PageSize As Integer = 10
        PageNumber = 1
        Dim spObjectList As List(Of ISyncObject)
        Dim Condition As String
        Dim OrderBy As String


        Try
            If Len(GetSettingValue(My.Resources.ZALNETIASyncSettings.SyncingExternalMask).Trim) = 0 Then
                consiterPreferenceForExternalMask = False
            Else
                consiterPreferenceForExternalMask = True
            End If
        Catch ex As Exception
            consiterPreferenceForExternalMask = False
        End Try

        'start stopwatch
        Dim watch As Stopwatch = New Stopwatch()
        watch.Start()

        spObjectList = New List(Of ISyncObject)

        ' MinValue means there was no previous sync, so the lower bound becomes 1900-01-01 in the
        ' server offset. Otherwise the instant is shifted into the server offset, and its clock
        ' time goes into the condition: 12:00 at +00:00 with a server offset of +02:00 becomes
        ' 14:00.
        If dateFrom = DateTimeOffset.MinValue Then
            dateFrom = New DateTimeOffset(1900, 1, 1, 0, 0, 0, m_tspTimeZoneOffset)
        Else 'convert datetime last sync time to server specified time
            dateFrom = dateFrom.ToOffset(m_tspTimeZoneOffset)
        End If

        ' Without an external mask the condition compares only the SPDateUpdated field against the
        ' bound. With a mask, the XMLConditionGtOrEquOrNull template is used instead, and it also
        ' receives the OriginalId name and 0.
        If consiterPreferenceForExternalMask = False Then
            Condition = String.Format(My.Resources.XMLConditionGT, My.Resources.SPDateUpdated, dateFrom.DateTime.ToString(My.Resources.ConditionDateTimeFormat, New CultureInfo(My.Resources.enUS)))
        Else
            Condition = String.Format(My.Resources.XMLConditionGtOrEquOrNull, My.Resources.SPDateUpdated, dateFrom.DateTime.ToString(My.Resources.ConditionDateTimeFormat, New CultureInfo(My.Resources.enUS)), My.Resources.OriginalId, 0)
        End If

        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    OrderBy = My.Resources.SPBugId
                    Dim objBug As psWS.Bug
                    arrbugs = m_objService.Bugs_LoadByCriteria(m_objAuthData, Condition, OrderBy, PageSize, PageNumber)
                    ' Page numbers keep growing until the service returns an empty array. At ten
                    ' per page, 25 items take pages 1 to 3 plus one empty fetch of page 4.
                    While arrbugs.Count > 0
                        For Each objBug In arrbugs
                            If m_objService.Locks_CheckLock(m_objAuthData, My.Resources.SPBugs, objBug.BugId) Then
                                'In this case we do not add bug to list but when the bug will be unlocked
                                'the date of last update will be changed
                            Else
                                spObjectList.Add(Me.ConvertFromBug(objBug))
                            End If
                        Next
                        PageNumber = PageNumber + 1
                        arrbugs = m_objService.Bugs_LoadByCriteria(m_objAuthData, Condition, OrderBy, PageSize, PageNumber)
                    End While
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to find and load items by criteria.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "TestCases", "Test Cases"
                Try
                    OrderBy = My.Resources.SPTestCaseId
                    Dim objTestCase As psWS.TestCase
                    arrTestCases = m_objService.TestCases_LoadByCriteria(m_objAuthData, Condition, OrderBy, PageSize, PageNumber)
                    While arrTestCases.Count > 0
                        For Each objTestCase In arrTestCases
                            If m_objService.Locks_CheckLock(m_objAuthData, My.Resources.SPTestCases, objTestCase.TestCaseId) Then
                                'In this case we do not add bug to list but when the bug will be unlocked
                                'the date of last update will be changed
                            Else
                                spObjectList.Add(Me.ConvertFromTestCase(objTestCase))
                            End If
                        Next
                        PageNumber = PageNumber + 1
                        arrTestCases = m_objService.TestCases_LoadByCriteria(m_objAuthData, Condition, OrderBy, PageSize, PageNumber)
                    End While
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to find and load test cases by criteria.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    ' Requirements use literal names for ordering and for the lock check, where
                    ' the other two kinds use resource values.
                    OrderBy = "FunctSpecId"
                    Dim objRequirement As psWS.FunctionalSpec
                    arrRequirement = m_objService.FunctionalSpecs_LoadByCriteria(m_objAuthData, Condition, OrderBy, PageSize, PageNumber)
                    While arrRequirement.Count > 0
                        For Each objRequirement In arrRequirement
                            If m_objService.Locks_CheckLock(m_objAuthData, "FunctionalSpecs", objRequirement.FunctSpecId) Then
                                'In this case we do not add bug to list but when the bug will be unlocked
                                'the date of last update will be changed
                            Else
                                spObjectList.Add(Me.ConvertFromRequirement(objRequirement))
                            End If
                        Next
                        PageNumber = PageNumber + 1
                        arrRequirement = m_objService.FunctionalSpecs_LoadByCriteria(m_objAuthData, Condition, OrderBy, PageSize, PageNumber)
                    End While
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to find and load requirements by criteria.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                End Try
        End Select

        watch.Stop()
        ' The elapsed seconds are formatted with SecondsFormat in the fixed culture, so the log
        ' text does not depend on the machine's settings.
        m_objLogManager.WriteMessageToLog(String.Format("Loaded {0} records for {1} seconds from ALM/QAComplete.", spObjectList.Count, watch.Elapsed.TotalSeconds.ToString(My.Resources.SecondsFormat, (New CultureInfo(My.Resources.enUS)))), "Load", "Information")
        Return spObjectList
    End Function

    ''' <summary>
    ''' Loads one item by server id and converts it; unknown entity names return Nothing. Errors
    ''' raised during conversion reach the last Catch of each branch and are rethrown with the
    ''' original message appended.
    ''' </summary>
    Public Function GetItem(ByVal itemId As String) As ISyncObject Implements ISyncManager.GetItem
        'Select Case on sp type and add obj

        Select Case m_strEntityName
            Case "Defects", "Bugs"
                Try
                    Return ConvertFromBug(m_objService.Bugs_Load(m_objAuthData, itemId))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to obtain information on an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                Catch ex As Exception
                    Throw New Exception(String.Format("Failed to obtain information on an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Message))
                End Try
            Case "TestCases", "Test Cases"
                Try
                    Return ConvertFromTestCase(m_objService.TestCases_Load(m_objAuthData, itemId))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to obtain information on an ALM/QAComplete item.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                Catch ex As Exception
                    Throw New Exception(String.Format("Failed to obtain information on an ALM/QAComplete test case.{0}{1}", Environment.NewLine, ex.Message))
                End Try
            Case "Requirements", "FunctionalSpecs"
                Try
                    Return ConvertFromRequirement(m_objService.FunctionalSpecs_Load(m_objAuthData, itemId))
                Catch ex As WebException
                    Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", ex.Message))
                Catch ex As SoapException
                    Throw New Exception(String.Format("Failed to obtain information on an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Detail.ChildNodes(0).Attributes(0).InnerText))
                Catch ex As Exception
                    Throw New Exception(String.Format("Failed to obtain information on an ALM/QAComplete requirement.{0}{1}", Environment.NewLine, ex.Message))
                End Try

        End Select

        Return Nothing
    End Function

    ''' <summary>
    ''' Reports the server's clock with the server's own offset, derived as local time minus UTC
    ''' time from the server properties. Example: local 15:30 and UTC 12:00 give 210 minutes, so the
    ''' result is 15:30 +03:30. The constructor keeps only the Offset of this result for later date
    ''' conversions.
    ''' </summary>
    Public Function GetServerTime() As System.DateTimeOffset Implements ISyncManager.GetServerTime
        Dim offSetMinutes As Integer
        Try
            Dim properties As psWS.ServerProperty = m_objService.ServerProperties_GetServerProperties(m_objAuthData)

            ' CInt rounds the minute difference, because DateTimeOffset accepts only whole-minute
            ' offsets; a fraction of a minute between the two readings disappears.
            offSetMinutes = CInt((properties.ServerLocalTime - properties.ServerUTCTime).TotalMinutes)

            ' Rebuilding the DateTime from Ticks drops its Kind. With a Local or Utc kind, the
            ' DateTimeOffset constructor would reject an offset that does not match that kind.
            Return New DateTimeOffset(New DateTime(properties.ServerLocalTime.Ticks),
                                      New TimeSpan(0, offSetMinutes, 0))
        Catch objEx As WebException
            Throw New ConnectionException(String.Format("An error occurred while connecting to the ALM/QAComplete server: {0}", objEx.Message))
        End Try
    End Function

    ''' <summary>
    ''' Creates an empty sync object bound to this entity kind, offset and timestamp field, without
    ''' contacting the server.
    ''' </summary>
    Public Function GetSyncObject(ByVal syncObjectId As String) As ISyncObject Implements ISyncManager.GetSyncObject
        Return New SPSyncObject(m_strEntityName, syncObjectId, m_tspTimeZoneOffset, m_strDateUpdatedFieldName)
    End Function

    ''' <summary>
    ''' Lists the mappable property names of the configured service type as name-to-same-name pairs,
    ''' sorted with FieldNamesCompare. Names containing "CustomFieldName" in any letter case, and
    ''' the eight names in arrExceptionNamesFromProject, are left out. An unknown entity name throws
    ''' instead of returning an empty list.
    ''' </summary>
    Public Function GetNameFieldsForMapping() As SortedDictionary(Of String, String) Implements ISyncManager.GetNameFieldsForMapping
        Dim arrFields As System.Reflection.PropertyInfo() = Nothing
        Dim FieldSP As System.Reflection.PropertyInfo
        Dim FieldSPType As String

        ' PlannerDemand_EntityField computes itself, we can not change it
        Dim arrExceptionNamesFromProject As String() = New String() {My.Resources.EstFinish, My.Resources.EstStart, _
                                                                     My.Resources.EstHrs, My.Resources.EstHrsRemaining, _
                                                                     My.Resources.PctComplete, My.Resources.ActFinish, _
                                                                     My.Resources.ActHrs, My.Resources.ActStart}
        Dim dic As SortedDictionary(Of String, String)

        dic = New SortedDictionary(Of String, String)(New FieldNamesCompare)

        FieldSPType = m_strEntityName
        Select Case FieldSPType
            Case "Defects", "Bugs"
                arrFields = GetType(psWS.Bug).GetProperties()
            Case "TestCases", "Test Cases"
                arrFields = GetType(psWS.TestCase).GetProperties()
            Case "Requirements", "FunctionalSpecs"
                arrFields = GetType(psWS.FunctionalSpec).GetProperties()
            Case Else
                Throw New Exception("Failed to set the ALM\QAComplete item type. Use one of the following values: Defects, Bugs, TestCases, Test Cases, Requirements, FunctionalSpecs.")
        End Select

        If arrFields Is Nothing Then
            Return Nothing
        End If

        For Each FieldSP In arrFields
            'Add field to list (add to dictionary with key = value)
            If FieldSP.Name.IndexOf("CustomFieldName", StringComparison.OrdinalIgnoreCase) = -1 Then ' custom field name is used for display only, not for storing
                ' Array.IndexOf compares exactly, so a name that differs from an excluded one only
                ' in letter case is still listed.
                If Array.IndexOf(arrExceptionNamesFromProject, FieldSP.Name) = -1 Then
                    ' Assigning through Item instead of Add means a repeated property name
                    ' overwrites its entry rather than throwing.
                    dic.Item(FieldSP.Name) = FieldSP.Name
                End If
            End If
        Next

        Return dic
    End Function

    ''' <summary>
    ''' Same shape for note fields, but sorted with the default string comparer. Only the property
    ''' named by SPCustomFields is dropped; arrExceptions is empty, so it excludes nothing further.
    ''' </summary>
    Public Function GetNotesFieldsForMapping() As SortedDictionary(Of String, String) Implements ISyncManager.GetNotesFieldsForMapping
        Dim arrExceptions() As String = New String() {}

        Dim dic As SortedDictionary(Of String, String) = New SortedDictionary(Of String, String)()
        Dim arrFields As System.Reflection.PropertyInfo() = GetType(psWS.Notes).GetProperties()
        If arrFields Is Nothing Then
            Return Nothing
        End If

        For Each FieldSP In arrFields
            'Add field to list (add to dictionary with key = value)
            If FieldSP.Name <> My.Resources.SPCustomFields Then
                If Array.IndexOf(arrExceptions, FieldSP.Name) = -1 Then
                    dic.Item(FieldSP.Name) = FieldSP.Name
                End If
            End If
        Next

        Return dic
    End Function


    ''' <summary>
    ''' Returns every setting key this class reads, with its default: the timestamp field defaults
    ''' to "DateUpdated", matching the constructor's fallback, and the culture to "en-US"; most
    ''' others start empty. Dictionary.Add throws on a repeated key, so the resource key names must
    ''' stay distinct.
    ''' </summary>
    Public Function GetInitialSettings() As Dictionary(Of String, String) Implements ISyncManager.GetInitialSettings
        Dim initialSettings As Dictionary(Of String, String)
        initialSettings = New Dictionary(Of String, String)

        initialSettings.Add(My.Resources.ZALNETIASyncSettings.WhereClause, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.PKName, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.psWSAppCode, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.psWSDeptId, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.psWSProjId, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.psWSPassCode, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.LastUpdateField, "DateUpdated")
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.EntityName, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.psWSUserId, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.SyncManagerName, "Software Planner")
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.SyncingExternalMask, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.SyncingBugTrackerName, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.psWSWebReferenceUrl, [String].Empty)
        initialSettings.Add(My.Resources.ZALNETIASyncSettings.CultureInfoName, "en-US")

        Return initialSettings
    End Function


    ''' <summary>
    ''' Fetches the notes attached to the item, by its sync id under the entity name, and converts
    ''' each with ConvertFromNote; service errors are not wrapped here.
    ''' </summary>
    Public Function GetNotesForItem(item As ISyncObject) As List(Of ISyncObject) Implements ISyncManager.GetNotesForItem
        Dim arrNotes As psWS.Notes() = m_objService.Notes_GetList(m_objAuthData, m_strEntityName, item.SyncObjectId)
        Return arrNotes.Select(Function(arrNote) ConvertFromNote(arrNote)).ToList()
    End Function


    ''' <summary>
    ''' Any exception from the load or from the conversion becomes Nothing instead of propagating.
    ''' </summary>
    Public Function GetNote(noteId As String) As ISyncObject Implements ISyncManager.GetNote
        Try
            Dim objNote = m_objService.Notes_Get(m_objAuthData, m_strEntityName, noteId)
            Return ConvertFromNote(objNote)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Creates a note of type "Notes" under the parent item, from the source's "body" field and
    ''' stamped with the configured user id, and returns what Notes_Add returns. A Nothing or empty
    ''' body throws instead of creating an empty note.
    ''' </summary>
    Public Function AddNote(parentEntity As ISyncObject, noteObj As ISyncObject) As String Implements ISyncManager.AddNote
        Dim noteString As String = noteObj.GetFieldValue("body")

        If Not String.IsNullOrEmpty(noteString) Then
            Dim tempNote As New psWS.Notes()
            tempNote.FKId = parentEntity.SyncObjectId
            tempNote.EntityCode = m_strEntityName
            tempNote.Description = noteString
            tempNote.UpdateUserId = m_objAuthData.UserId
            tempNote.NotesTypeCode = "Notes"
            '(Note: When adding a note, the @Seq value is generally ignored by the Web method.)
            tempNote.Seq = 1
            Dim note As psWS.Notes = tempNote
            Return m_objService.Notes_Add(m_objAuthData, note)
        End If

        Throw New Exception("Couldn't add note. Please check that note body isn't empty")
    End Function


    ''' <summary>
    ''' Copies the body of source onto the server note whose id is the receiver's "NotesId" field.
    ''' The note is loaded first, so its other fields are kept. Returns the converted updated note,
    ''' or Nothing when the server returns no note for that id; a missing id or body throws.
    ''' </summary>
    Public Function UpdateNote(source As ISyncObject, receiver As ISyncObject) As ISyncObject Implements ISyncManager.UpdateNote
        Dim noteId = receiver.GetFieldValue("NotesId")
        Dim noteBody = source.GetFieldValue("body")

        If Not String.IsNullOrEmpty(noteId) AndAlso Not String.IsNullOrEmpty(noteBody) Then
            Dim targetNote = m_objService.Notes_Get(m_objAuthData, m_strEntityName, noteId)

            If targetNote IsNot Nothing Then
                targetNote.Description = noteBody
                targetNote.UpdateUserId = m_objAuthData.UserId
                Dim updNote = m_objService.Notes_Update(m_objAuthData, targetNote)

                Return ConvertFromNote(updNote)
            End If
        Else
            Throw New Exception("Unable to update the note. Please check that the note id and the note body are specified.")
        End If

        Return Nothing
    End Function


    Public Sub DeleteNote(entity As ISyncObject, note As ISyncObject) Implements ISyncManager.DeleteNote
        ' Deletes by the note's sync id under the configured entity name.
        Dim noteId = note.SyncObjectId
        m_objService.Notes_Delete(m_objAuthData, m_strEntityName, noteId)
    End Sub

    Public Function GetExistingItemIdsFromList(itemIds As System.Collections.Generic.IEnumerable(Of String)) As System.Collections.Generic.IEnumerable(Of String) Implements Common.Interfaces.ISyncManager.GetExistingItemIdsFromList
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Replaces the greater and smaller character resource texts with replacements specific to
    ''' plain-string or rich-text fields. The type match ignores case, and any other type is
    ''' returned unchanged.
    ''' </summary>
    Private Function ReplaceGreaterAndSmallerCharacters(ByVal SPFieldType As String, ByVal SPFieldValue As String) As String
        Select Case SPFieldType.ToLower
            Case "String".ToLower
                SPFieldValue = SPFieldValue.Replace(My.Resources.GreaterСharacter, My.Resources.GreaterСharacterStringType)
                SPFieldValue = SPFieldValue.Replace(My.Resources.SmallerСharacter, My.Resources.SmallerСharacterStringType)
            Case "RichText".ToLower
                SPFieldValue = SPFieldValue.Replace(My.Resources.GreaterСharacter, My.Resources.GreaterСharacterRichTextType)
                SPFieldValue = SPFieldValue.Replace(My.Resources.SmallerСharacter, My.Resources.SmallerСharacterRichTextType)
        End Select

        Return SPFieldValue
    End Function

    ''' <summary>
    ''' Never throws: a failing settings lookup is logged under "Get setting" and becomes an empty
    ''' string, which the constructor's fallback and SetPreferenceInSP's blank check then handle.
    ''' </summary>
    Private Function GetSettingValue(ByVal settingName As String) As String
        Dim settingValue As String
        Try
            settingValue = m_objSettingsManager.GetSettingValue(settingName)
        Catch ex As Exception
            m_objLogManager.WriteMessageToLog(ex.Message, "Get setting", "Error")
            settingValue = String.Empty
        End Try

        Return settingValue
    End Function

End Class
