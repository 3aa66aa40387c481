' Holds the error, warning and confirmation texts that settings validation shows in the
' configuration tool, grouped by the comments into time period, field and mapping messages. All
' are compile-time constants. vbCrLf inside some of them splits the text into lines with Windows
' line breaks.
Namespace Resources
Public Class ValidationMessages
    ' Time Period errors
    Public Const TimePeriodFormatError As String =
                     "The specified period bounds are invalid. Make sure that -- " & vbCrLf &
                     "- The time format is HH:MM AM/PM, and" & vbCrLf &
                     "- The start and end times do not coincide."

    ''' <summary>
    ''' Covers only the coinciding-times case, which TimePeriodFormatError also lists.
    ''' </summary>
    Public Const TimePeriodIsZeroLength As String =
        "The start time and end time should not coincide."


    ' Fields validation errors
    Public Const RequiredFieldsNotFilled As String = "Unable to apply the changes. Some settings are wrong."
    Public Const FieldIsRequired As String =
        "Please specify a value."
    ''' <summary>
    ''' {0} takes the maximum allowed length; for example, 255 gives "Max length: 255."
    ''' </summary>
    Public Const FieldExceedsMaximumLength As String =
        "The string is too long. Max length: {0}."
    Public Const InvalidEmail As String =
        "The e-mail address is invalid."
    Public Const InvalidURL As String =
        "The URL is invalid."
    Public Const InvalidNumber As String =
        "Please specify a  numeric value."
    Public Const InvalidServerName As String =
        "The server name is invalid."
    Public Const TimeIntervalFormatError As String =
        "Please specify an interval."
    ''' <summary>
    ''' Shows as two lines: the warning, then the note about default settings.
    ''' </summary>
    Public Const TimePeriodsEmpty As String =
        "No periods are specified." & vbCrLf & "The default settings will be used."
    Public Const InvalidConnectionData As String =
        "Unable to view mapping settings. Specify connection properties first."
    Public Const CheckConnectionTrue As String =
        "Connection test succeeded."
    Public Const CheckConnectionFalse As String =
        "The test failed. The settings are invalid, or the network connection is down."
    Public Const ValidationErrorsOccured As String =
        "Unable to save the settings. Please fix errors."
    Public Const AppAlreadyExists As String =
        "A profile with the specified name already exists."

    ''' <summary>
    ''' Shares its wording with LookupMappingError apart from the first word, which tells plain
    ''' mapping entries from lookup mapping entries.
    ''' </summary>
    Public Const MappingEntryError As String =
        "Mapping entry is not fully filled with required data. " &
        "If error will not be corrected, this entry will be removed."
    Public Const LookupMappingError As String =
  "Lookup mapping entry is not fully filled with required data. " &
  "If error will not be corrected, this entry will be removed."
    Public Const NotAllFieldsFilled As String =
        "Please make sure that all fields are filled in."

    Public Const SaveWithErrorsQuestion As String =
        "Some settings are incorrect. Do you want to save the settings?"
    Public Const ProfileNameDuplicateOrInvalid As String =
        "Incorrect profile name. Make sure the correct name is specified."

    ' Mapping Lookup errors
    Public Const MappingFieldDuplicate As String =
        "Duplicate fields found in mapping settings. You can map a field only once. " &
        "The settings cannot be saved until you fix the issue."

    ''' <summary>
    ''' This text and NoJiraIssueTypeSelected end with the same instruction, because both need a
    ''' project and an issue type chosen first.
    ''' </summary>
    Public Const NoJiraProjectSelected As String =
        "No JIRA project was selected. Please select a JIRA project and issue type" &
                    " before opening this tab."

    Public Const NoJiraIssueTypeSelected As String =
        "No JIRA issue type was selected. Please select a JIRA project and issue type" &
                    " before opening this tab."
    Public Const InvalidUrlHttpOrHttps As String =
        "The URL is invalid. Scheme should be HTTP or HTTPS."
End Class
End Namespace
