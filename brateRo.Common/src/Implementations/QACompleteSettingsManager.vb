' Settings manager for the source side, reading only settings stored at the SourceSyncManager
' access level.
Imports brateRo.Common.Interfaces

Namespace Implementations
    Public Class QACompleteSettingsManager
        Inherits SettingsManager
        Implements IQACompleteSettingsManager

        Public Sub New(ByVal settingsAccess As ISettingsAccess)
            MyBase.New(settingsAccess, Constants.SettingsAccessLevel.SourceSyncManager)
        End Sub
    End Class
End Namespace
