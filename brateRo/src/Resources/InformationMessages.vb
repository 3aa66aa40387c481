' Holds composite format strings for sync log entries and the error mail, and SyncRunner fills
' each {0}, {1} or {2} placeholder through String.Format.
Namespace Resources

    Public Class InformationMessages

#Region " Service Messages Area "

        'Сообщения о синхронизации

        Public Const SyncEnd As String = "Synchronization stopped. Work time: {0} s, from {1} till {2}."
        ''' <summary>
        ''' Takes only the start time, formatted with the enUS culture.
        ''' </summary>
        Public Const SyncStart As String = "Synchronization started at {0}."

#End Region

        Public Const GetLogManagerError As String = "An exception occurred within a GetLogManager method call: {0}"
        Public Const SendEmailError As String = "Cannot send an email message: {0}"

        ''' <summary>
        ''' Each error-mail line is appended with AppendLine, followed by "&lt;br /&gt;" breaks.
        ''' </summary>
        Public Const EmailWithErrorsAppName As String = "Application Name: {0}"
        Public Const EmailWithErrorsDirection As String = "Direction: {0}"
        Public Const EmailWithErrorsSyncAction As String = "Sync action: {0}"
        Public Const EmailWithErrorsErrorMessage As String = "Error message: {0}"
        ''' <summary>
        ''' The Internal Id and External Id lines are written only when that key's string is
        ''' non-empty.
        ''' </summary>
        Public Const EmailWithErrorsInternalId As String = "Internal Id: {0}"
        Public Const EmailWithErrorsExternalId As String = "External Id: {0}"
        Public Const SettingsAccessManagerError As String = "An exception occurred while obtaining the Settings Access Manager: {0}"
        ''' <summary>
        ''' {0} receives the field names joined by commas.
        ''' </summary>
        Public Const FoundCorruptedFields As String = "Some fields were detected to be not completely supported by the JIRA service, please check your mappings and fix them. Fields: '{0}'."

    End Class

End Namespace
