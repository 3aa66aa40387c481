Imports System.Globalization
Imports System.Text.RegularExpressions
Imports brateRo.Common
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Managers
Imports brateRo.My.Resources
Imports brateRo.Resources

''' <summary>
''' Runs one sync pass for a single application. Set Application before calling Sync, because
''' both Sync and the error e-mail read it.
''' </summary>
Public Class SyncRunner

    Public Property Application As ISyncApplications
        Get
            ' Reading it before it has been set throws instead of returning Nothing.
            If m_application Is Nothing Then
                Throw New ArgumentException("Application is not set")
            End If
            Return m_application
        End Get
        Set(value As ISyncApplications)
            ' Only the first non-Nothing value is kept. Later assignments are silently
            ' ignored, so a runner cannot be pointed at another application.
            If m_application Is Nothing Then
                m_application = value
            End If
        End Set
    End Property


    Public Sub New(settingsManager As IApplicationSettingsManager, zalnetiaSettingsManager As IQACompleteSettingsManager, logManager As ILogManager, syncProcessFactory As SyncProcessSelector, syncKeyManager As ISyncKeyManager, zalnetiaSyncManager As IQACSyncManager, jiraSyncManager As IRestJIRASyncManager, newMappingManager As INewMappingManager, statistics As IStatistics)
        m_settingsManager = settingsManager
        m_zalnetiaSettingsManager = zalnetiaSettingsManager
        m_logManager = logManager
        m_syncProcessFactory = syncProcessFactory
        m_syncKeyManager = syncKeyManager
        m_zalnetiaSyncManager = zalnetiaSyncManager
        m_jiraSyncManager = jiraSyncManager
        m_newMappingManager = newMappingManager
        m_statistics = statistics

        ' Sync calls Initialize on these in this order, each with the same application id.
        m_initializable = {m_settingsManager, m_zalnetiaSettingsManager, m_newMappingManager, m_zalnetiaSyncManager, m_jiraSyncManager, m_syncKeyManager}
    End Sub

    ''' <summary>
    ''' A failure while initializing the managers (a server that does not answer), checking the
    ''' mappings or resolving the direction and the sync process is logged as "Initialization",
    ''' posted and mailed like a failure of the sync itself.
    ''' </summary>
    Public Sub Sync(eventLogPostMessage As Action(Of String))
        ' This catches failures of the initialization, the mapping check and the choice of the sync
        ' process, logged as "Initialization" without a stack trace.
        Try
            'инициализация классов
            Array.ForEach(m_initializable, Sub(item) item.Initialize(Application.SyncApplicationId))
            'проверка полей на баги (если сетевые, вывод в лог обнаруженные поля, вкладка End Sync, колонка Message)
            Dim corruptedFields As IEnumerable(Of String) = m_newMappingManager.CheckMappingFields(m_jiraSyncManager.GetNameFieldsForMapping()).ToList()

            'добавление проигнорированных полей в ResolvedFields 
            m_newMappingManager.ResolvedFields = m_jiraSyncManager.ResolveMissedFields(corruptedFields)

            ' This is counted before the direction is known, so failed runs are counted too.
            m_statistics.StartSyncCounter.IncCounter()

            'Получение ссылки на ZALNETIA/Saas
            Dim zalnetiaServiceUrl As String = m_zalnetiaSettingsManager.GetSettingValue(ZALNETIASyncSettings.psWSWebReferenceUrl)
            If LinkIsSaas(zalnetiaServiceUrl) Then
                m_statistics.SaasSyncCounter.IncCounter()
            End If

            Dim syncDirection As String = m_settingsManager.GetSyncDirection()
            Dim syncProces As ISyncProcess = m_syncProcessFactory.GetSyncProcess(syncDirection)

            ' Captured before ProcessSync so the logged duration covers the whole run.
            Dim beginSyncDate As DateTime = DateTime.Now
            m_logManager.WriteMessageToLog(String.Format(InformationMessages.SyncStart, beginSyncDate.ToString(New CultureInfo(My.Resources.Resources.enUS))), "Start sync", "Information")

            Try
                syncProces.ProcessSync()
                Dim endSync As DateTime = DateTime.Now
                ' The start time, not the end time, is stored, and only when ProcessSync did
                ' not throw.
                m_settingsManager.SetDateOfLastBeginSync(beginSyncDate)

                m_statistics.SuccessfulSyncCounter.IncCounter()
                ' Exact, case-sensitive match. Any other direction string increments no
                ' direction counter.
                Select Case syncDirection
                    Case "ToInternal"
                        m_statistics.ToInternalCounter.IncCounter()
                    Case "ToExternal"
                        m_statistics.ToExternalCounter.IncCounter()
                    Case "Both"
                        m_statistics.ToBothCounter.IncCounter()
                End Select

                ' "#0" rounds to whole seconds, e.g. 75.6 s is logged as "76".
                m_logManager.WriteMessageToLog(String.Format(InformationMessages.SyncEnd, (endSync - beginSyncDate).TotalSeconds.ToString("#0"), beginSyncDate.ToString(New CultureInfo(My.Resources.Resources.enUS)), endSync.ToString(New CultureInfo(My.Resources.Resources.enUS))), "End sync", "Information")
                ' The corrupted-field warning is written only after a successful sync.
                If corruptedFields IsNot Nothing AndAlso corruptedFields.Any() Then
                    m_logManager.WriteToLog(String.Format(InformationMessages.FoundCorruptedFields, String.Join(",", corruptedFields)), "End sync", "Warning", String.Empty, String.Empty)
                End If
            Catch ex As Exception
                ' Failures inside the sync itself are logged under "End sync" with the stack
                ' trace.
                m_logManager.WriteMessageToLog(ex.Message & vbCrLf & ex.StackTrace, "End sync", "Failure")
                eventLogPostMessage(ex.Message)
            End Try
        Catch ex As Exception
            m_logManager.WriteMessageToLog(ex.Message, "Initialization", "Failure")
            eventLogPostMessage(ex.Message)
        End Try

        ' Mail goes out whenever the log holds errors, whichever stage failed.
        If NeedSendEmail(m_logManager.GetErrorList) Then
            SendEmailWithErrors(m_settingsManager, m_logManager.GetErrorList, Application.Name)
        End If
    End Sub

    Private ReadOnly m_settingsManager As IApplicationSettingsManager
    Private ReadOnly m_zalnetiaSettingsManager As IQACompleteSettingsManager
    Private ReadOnly m_logManager As ILogManager
    Private ReadOnly m_syncProcessFactory As SyncProcessSelector
    Private ReadOnly m_syncKeyManager As ISyncKeyManager
    Private ReadOnly m_zalnetiaSyncManager As IQACSyncManager
    Private ReadOnly m_jiraSyncManager As IRestJIRASyncManager
    Private ReadOnly m_newMappingManager As INewMappingManager
    Private ReadOnly m_statistics As IStatistics

    Private m_application As ISyncApplications
    Private m_initializable As IInitializableByAppId()

    Private Function LinkIsSaas(zalnetiaLink As String) As Boolean
        Dim pattern As New Regex("\w+\.softwareplanner\.com")
        Return pattern.IsMatch(zalnetiaLink)
    End Function

    ''' <summary>
    ''' An empty list means no e-mail. The list must not be Nothing.
    ''' </summary>
    Private Function NeedSendEmail(objSyncLogs As List(Of ISyncLogs)) As Boolean
        Return (objSyncLogs.Count > 0)
    End Function

    ''' <summary>
    ''' Reads the mail settings, builds the body and sends it. A send failure is only logged, so
    ''' it never breaks the sync run.
    ''' </summary>
    Private Sub SendEmailWithErrors(objSettingsManager As IApplicationSettingsManager, objSyncLogs As List(Of ISyncLogs), applicationName As String)
        'Объявляем переменные в которые необходимо получить значения из файла настроек
        Dim EmailServerName As String               'Имя почтового сервера
        Dim EmailAccountName As String              'Имя учетной записи, использующейся для отправки писем с сервера приложений
        Dim EmailAccountPassword As String          'Пароль учетной записи
        Dim MessageFrom As String                   'От кого отправляется письмо
        Dim MessageTo As String                     'Кому получающий e-mail адрес
        Dim MessageBody As String                   'Тело письма
        'Читаем настройки из файла XML
        EmailServerName = objSettingsManager.GetEmailServerHostName
        EmailAccountName = objSettingsManager.GetEmailServerUserName
        EmailAccountPassword = objSettingsManager.GetEmailServerPassword
        MessageFrom = objSettingsManager.GetEmailFrom
        MessageTo = objSettingsManager.GetEmailTo
        'Генерируем текст письма-содержание ошибок
        MessageBody = GenerateEmailWithErrors(objSyncLogs, applicationName)
        Try
            ' The SMTP port is fixed at 25 and is not read from settings.
            Dim objEmailManager As New EmailManager(EmailServerName, 25, EmailAccountName, EmailAccountPassword)
            objEmailManager.SendMessage(MessageFrom, MessageTo, My.Resources.Resources.ErrorEmailSubject, MessageBody)
        Catch ex As Exception
            Me.m_logManager.WriteMessageToLog(String.Format(InformationMessages.SendEmailError, ex.Message), "End sync", "Failure")
        End Try
    End Sub

    ''' <summary>
    ''' Returns an HTML-style body that uses "&lt;br /&gt;" for line breaks. It returns an empty
    ''' string when there are no errors.
    ''' </summary>
    Private Function GenerateEmailWithErrors(objSyncLogs As List(Of ISyncLogs), ApplicationName As String) As String

        'Проверка, если нет ошибок, то нет необходимости их писать в файл
        If objSyncLogs.Count = 0 Then Return String.Empty

        Dim objStringBuilder As New Text.StringBuilder

        'Называем приложение, в котором возникли ошибки
        objStringBuilder.AppendLine(string.Format(InformationMessages.EmailWithErrorsAppName, ApplicationName))
        objStringBuilder.AppendLine("<br />")
        objStringBuilder.AppendLine("<br />")

        'Пробегаемся по объекту с ошибками и получаем все, что необходимо для записи в сообщение
        For Each objItem As SyncLogs In objSyncLogs
            'Направление
            objStringBuilder.AppendLine(string.Format(InformationMessages.EmailWithErrorsDirection, objItem.SyncDirection))
            objStringBuilder.AppendLine("<br />")
            'Действие, которое выполнялось
            objStringBuilder.AppendLine(string.Format(InformationMessages.EmailWithErrorsSyncAction, objItem.SyncAction))
            objStringBuilder.AppendLine("<br />")
            'Сообщение об ошибке
            objStringBuilder.AppendLine(string.Format(InformationMessages.EmailWithErrorsErrorMessage, objItem.Message))
            objStringBuilder.AppendLine("<br />")
            'Внутренний ключ, если он заполнен (строка массива ключей не пустая)
            If objItem.InternalPKValue.ToString.Length > 0 Then
                objStringBuilder.AppendLine(string.Format(InformationMessages.EmailWithErrorsInternalId, objItem.InternalPKValue))
                objStringBuilder.AppendLine("<br />")
            End If
            'Внешний ключ, если он заполнен (строка массива ключей не пустая)
            If objItem.ExternalPKValue.ToString.Length > 0 Then
                objStringBuilder.AppendLine(string.Format(InformationMessages.EmailWithErrorsExternalId, objItem.ExternalPKValue))
                objStringBuilder.AppendLine("<br />")
            End If
            'Красивость необходима, чтобы пустым строками отделять друг от друга ошибки в сообщении
            objStringBuilder.AppendLine("<br />")
            objStringBuilder.AppendLine("<br />")
        Next

        Return objStringBuilder.ToString
    End Function

End Class

Public Module Sync
    Public Sub Main()
        Main(Sub(s) Return, Nothing)
    End Sub

    Public Sub Main(eventLogPostMessage As Action(Of String), Optional syncApplication As SyncApplications = Nothing)
        Throw New NotImplementedException("Use SyncRunner")

    End Sub
End Module


Friend NotInheritable Class MySettings
End Class

Public Enum ManagerSyncRoles
    Internal = 0
    External = 1
End Enum
