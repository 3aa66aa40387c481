' Groups the configuration tool's informational, confirmation and progress texts as constants, so
' dialogs refer to them by name. Texts containing {0} are composite-format strings whose slot must
' be filled before display. Texts split over several lines are joined with & into a single
' constant at compile time.
Namespace Resources
Public Class InformationMessages
    ''' <summary>
    ''' {0} takes the profile name, which the text shows in quotes.
    ''' </summary>
    Public Const ConfirmApplicationDeletion As String = "Delete the profile '{0}'?"
    ''' <summary>
    ''' The {0} sits between two sentences, so whatever fills it must also separate them.
    ''' </summary>
    Public Const BackupWasloaded As String = "The data was imported successfully.{0}Please keep " &
                                             "in mind that for security reasons passwords from profiles are not exported\imported " &
                                             "so you have to set them in the connection settings."
    Public Const InternalServiceError As String = "An error occurred while stopping the service."
    Public Const PeriodsWasMerged As String = "Some periods overlapped and were merged."
    Public Const QuestionAboutDelete As String = "Delete the period?"
    ''' <summary>
    ''' {0} takes the name of the service that could not be found.
    ''' </summary>
    Public Const ServiceNotFound As String = "The service '{0}' was not found."
    Public Const ServiceStartedAlready As String = "The service is already running."
    Public Const ServiceStoppedAlready As String = "The service is already stopped."
    Public Const SyncCompleted As String = "Synchronization completed. You can view the results " &
                                           "in the synchronization log."
    Public Const TimeoutStartingService As String = "Unable to start the service. The timeout elapsed."
    Public Const TimeoutStoppingService As String = "Unable to stop the service. The timeout elapsed."
    Public Const WaitForStoppingswpSyncDotNETservice As String = "Stopping the service..."
    Public Const WaitForswpSyncDotNETRunOnce As String = "Synchronizing. This may take some time. " &
                                                         "Please wait."
    ''' <summary>
    ''' {0} takes the clashing profile name; confirming means the existing profile's settings are
    ''' replaced from the backup.
    ''' </summary>
    Public Const ImportWithExistingName As String =
                     "Profile with the name '{0}' is present. All existing settings of this profile " &
                      "will be replaced with values from backup. Continue?"
    Public Const SyncNowStopServiceFirst As String = "Please stop the running service first."
    Public Const BusyIndicatorPleaseWait As String = "Please wait..."

    Public Const ProceedWithoutRunRepair As String = "The 'Synchronized Items' table is empty. " &
                                                     "Perhaps you should cancel the current " &
                                                     "operation and click the 'Repair Database' " &
                                                     "button. Proceed?"
    Public Const PleaseWaitLoadingIssueTypes As String = "Loading issue type..."
    ''' <summary>
    ''' CantLoadIssueTypes and CantLoadProjects give the same advice and differ only in what failed
    ''' to load.
    ''' </summary>
    Public Const CantLoadIssueTypes As String = "An error occurred while loading JIRA's issue types. " &
                                                "Please check your connection settings and " &
                                                "try again."
    Public Const ConnectionTimeout As String = "Unable to connect to the service. The timeout elapsed."

    ''' <summary>
    ''' No space follows {0}, so the text filling it must end with its own space or be empty, unlike
    ''' UnableToRunSyncOnce, where spaces surround the slot.
    ''' </summary>
    Public Const UnableToLoadMapping As String = "Unable to load mapping settings. Please check " &
                                                 "your {0}connection settings and try again."
    Public Const CorruptedFieldsFound As String = "Some fields on the Field Mapping tabbed page " &
                                                  "are not supported by the JIRA service. Please " &
                                                  "check your mapping settings."
    Public Const UnableToRunSyncOnce As String = "Unable to run synchronization. Please check your " &
                                                 "{0} connection settings and try again."
    Public Const CantLoadProjects As String = "An error occurred while loading JIRA's projects. " &
                                                "Please check your connection settings and " &
                                                "try again."
    Public Const PleaseWaitLoadingProjects As String = "Loading projects..."
End Class
End Namespace
