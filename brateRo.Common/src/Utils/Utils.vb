' Shared helpers for database file paths and logging next to the application, MIME extension
' lookup in the registry, loading an ISyncManager implementation by reflection, and reading SOAP
' fault details. ActionWithEventWaitHandle is the only instance member, reached through the
' UtilsInstance singleton. It runs an action while holding a machine-wide named event, chosen by
' release type, so log or settings work is serialized across processes. GetConnectionString and
' GetLogFilePathByConnectionString both depend on the DataSourceEqual-style resource text, so the
' two must stay consistent.
Imports System.Security.AccessControl
Imports System.Threading
Imports Microsoft.Win32
Imports System.Text
Imports System.IO
Imports brateRo.Common.Exceptions
Imports System.Data.Linq
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports System.Reflection
Imports System.ServiceModel.Channels
Imports System.Xml.Linq
Imports System.ServiceModel

Namespace Utils
Public Class Utils
    Implements brateRo.Common.Interfaces.IUtils

    Private Shared _instance As Utils = Nothing

    Private Sub New()
    End Sub

#Region "Public functions"

    ''' <summary>
    ''' Creates the single Utils on first access and returns that same object afterwards.
    ''' </summary>
    Public Shared ReadOnly Property UtilsInstance() As Utils
        Get
            If _instance Is Nothing Then
                _instance = New Utils()
            End If

            Return _instance
        End Get
    End Property

    Public Shared Function GetDefaultExtension(mimeType As String) As String
        Dim regkey As RegistryKey
        Dim mimeValue As Object

        ' Opens the key read-only. When the MIME type has no key, regkey is Nothing, the
        ' null-conditional calls are skipped, and the function returns an empty string.
        regkey = Registry.ClassesRoot.OpenSubKey("MIME\Database\Content Type\" & mimeType, False)

        mimeValue = regkey?.GetValue("Extension", Nothing)
        regkey?.Close()

        Return If(mimeValue IsNot Nothing, mimeValue.ToString(), String.Empty)
    End Function

    Public Shared Function GetConnectionString(RelativePathToDataBase As String) As String
        ' The format resource receives the application directory, the separator character and the
        ' relative path as arguments 0, 1 and 2.
        Return String.Format(My.Resources.DataSourceEqualWithParams, GetWorkDirectory(), System.IO.Path.DirectorySeparatorChar, RelativePathToDataBase)
    End Function

    Public Shared Function GetLogFilePathByConnectionString(ConnectionString As String) As String
        ' Removes the data-source prefix to get the directory. The file name part comes from the
        ' last path segment of the whole string, and its extension is swapped for the log
        ' extension.
        Return System.IO.Path.GetDirectoryName(ConnectionString.Replace(My.Resources.DataSourceEqual, String.Empty)) _
             & System.IO.Path.DirectorySeparatorChar _
             & System.IO.Path.GetFileNameWithoutExtension(ConnectionString) _
             & My.Resources.LogFileExtension
    End Function

    ''' <summary>
    ''' Function allows to parse object into the generic type (for generic lists)
    ''' </summary>
    ''' <typeparam name="T">Generic type</typeparam>
    ''' <param name="o">input parameter is passed by ref</param>
    ''' <returns>New generic type value</returns>
    Public Shared Function MakeCast(Of T)(ByRef o As Object) As T
        ' For a value type T, Nothing becomes T's default value, such as 0, instead of causing a
        ' failed cast.
        If o Is Nothing Then Return Nothing
        Return CType(o, T)
    End Function

    Public Shared Sub WriteToDbLogFile(FilePath As String, Message As String)
        Dim strmLogMessages As TextWriter
        Dim strbMessage As New StringBuilder()

        strbMessage.Append(My.Resources.SourceStringForLog)
        ' Records the database the log belongs to, by changing the log path's extension to the SDF
        ' extension.
        strbMessage.AppendLine(System.IO.Path.ChangeExtension(FilePath, My.Resources.SdfFileExtension))
        strbMessage.AppendLine(My.Resources.DestinationStringForLog)
        strbMessage.AppendLine(Message)
        strbMessage.Append(My.Resources.TimeStringForLog)
        strbMessage.AppendLine(System.DateTime.Now.ToString(My.Resources.DateTimeFormat))
        strbMessage.AppendLine()
        ' Opens in append mode, so each call adds a block to the end of the file and creates the
        ' file when it is absent.
        strmLogMessages = New StreamWriter(FilePath, True)

        strmLogMessages.Write(strbMessage.ToString())

        strmLogMessages.Close()
    End Sub

    Public Shared Function CreateInstance(ImplementationAssembly As String, ImplementationClass As String, args() As Object) As brateRo.Common.Interfaces.ISyncManager
        Dim asm As [Assembly]
        Dim objType As Type

        Dim manager As ISyncManager = Nothing

        Try
            ' AppDomain.Load takes an assembly name, not a file path. Failures are rethrown with
            ' the name and both exception messages.
            asm = AppDomain.CurrentDomain.Load(ImplementationAssembly)
        Catch ex As Exception
            Throw New Exception(String.Format("Cannot load the assembly '{0}'. {1} {2}", ImplementationAssembly, ex.Message, ex.InnerException?.Message))
        End Try
        Try
            ' Passing True makes a missing type throw instead of returning Nothing.
            objType = asm.GetType(ImplementationClass, True)
        Catch ex As Exception
            Throw New Exception(String.Format("Cannot load the class '{0}'. {1} {2}", ImplementationClass, ex.Message, ex.InnerException?.Message))
        End Try
        Try
            ' A constructor that throws is wrapped in a TargetInvocationException, so the inner
            ' message is the useful one. An object that does not implement ISyncManager becomes
            ' Nothing and is returned as Nothing.
            manager = TryCast(Activator.CreateInstance(objType, args), ISyncManager)
        Catch ex As Exception
            Throw New Exception(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
        End Try

        Return manager
    End Function

    Public Shared Function GetWorkDirectory() As String
        Return My.Application.Info.DirectoryPath
    End Function

#End Region

#Region "Private functions"

    ''' <summary>
    ''' Function returns event wait handle
    ''' </summary>
    ''' <param name="strEventWaitHandleName">wait handle name</param>
    ''' <returns></returns>
    ''' <remarks>Created only one time</remarks>
    Private Shared Function GetWaitEventHandle(strEventWaitHandleName As String) As EventWaitHandle
        Dim createdNew As Boolean
        Dim security As EventWaitHandleSecurity
        Dim evtHandle As EventWaitHandle = Nothing

        security = GetSecurityWithEveryoneAccessRule()

        ' The event is auto-reset and starts unsignaled. If another holder already created it,
        ' this thread blocks in WaitOne until that holder calls Set, and the auto-reset releases
        ' only one waiter each time.
        evtHandle = New EventWaitHandle(False, EventResetMode.AutoReset, strEventWaitHandleName, createdNew, security)

        If Not createdNew Then
            evtHandle.WaitOne()
        End If

        Return evtHandle
    End Function

    Private Shared Function GetSecurityWithEveryoneAccessRule() As System.Security.AccessControl.EventWaitHandleSecurity
        Dim allowEveryoneRule As EventWaitHandleAccessRule
        Dim securitySettings As EventWaitHandleSecurity = New EventWaitHandleSecurity()

        ' Grants full control to everyone, since opening an event that already exists through this
        ' constructor needs full control, also in a process that is not elevated; the security is
        ' applied only when the event is newly created.
        allowEveryoneRule = New EventWaitHandleAccessRule(New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing),
                                                          EventWaitHandleRights.FullControl,
                                                          AccessControlType.Allow)
        securitySettings.AddAccessRule(allowEveryoneRule)

        Return securitySettings
    End Function

#End Region

#Region "Public functions"

    ''' <summary>
    ''' Creates system wide wait handle. Action invokes inside of handle.
    ''' The handle after waiting releases as soon as invokation is finished.
    ''' </summary>
    ''' <param name="releaseType">Link var to resources</param>
    ''' <param name="action">Action to execute after waiting</param>
    Public Sub ActionWithEventWaitHandle(releaseType As brateRo.Common.Interfaces.Constants.WaitReleaseType, action As Action) Implements brateRo.Common.Interfaces.IUtils.ActionWithEventWaitHandle
        Dim evtWaitHandleName As String
        Dim evtHandle As EventWaitHandle

        ' Each release type maps to its own resource event name, so log and settings actions block
        ' only callers of the same type.
        Select Case releaseType
            Case brateRo.Common.Interfaces.Constants.WaitReleaseType.Log
                evtWaitHandleName = My.Resources.WaitForLogRelease
            Case brateRo.Common.Interfaces.Constants.WaitReleaseType.Setting
                evtWaitHandleName = My.Resources.WaitForSettingsRelease
        End Select

        'Created only one time. The security will set to wait handle object.
        evtHandle = Utils.GetWaitEventHandle(evtWaitHandleName)

        Try
            ' Keeps the event unsignaled while the action runs. The Finally block then signals it,
            ' even if the action throws, so a waiting process can proceed; Dispose closes only
            ' this process's handle.
            evtHandle.Reset()                  'others wait
            action.Invoke()
        Finally
            If evtHandle IsNot Nothing Then
                evtHandle.Set()              'others will continue
                evtHandle.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Function parses FaultException.CreateMessageFault() and return details of soap exception.
    ''' </summary>
    ''' <param name="exception"></param>
    ''' <returns></returns>
    Public Shared Function GetSoapFaultDetails(exception As FaultException) As String
        Dim messageFault As MessageFault
        Dim xAttr As XAttribute

        messageFault = exception.CreateMessageFault()
        ' The detail XML is used in order of preference: its "Text" attribute, then the whole
        ' element as text. With no detail, the fault actor is reported.
        xAttr = If(messageFault.HasDetail, messageFault.GetDetail(Of XElement).Attribute("Text"), Nothing)

        If xAttr IsNot Nothing Then
            Return xAttr.Value
        ElseIf messageFault.HasDetail Then
            Return messageFault.GetDetail(Of XElement).ToString
        Else
            Return String.Format("Fault actor: '{0}'", messageFault.Actor)
        End If
    End Function

#End Region

End Class
End Namespace
