' Base class for settings managers. Each instance is bound to one access level; after Initialize
' sets the application id, it loads that application's settings at that level into a name-to-value
' dictionary on first use. Later reads come from this cache, and Initialize clears it so the next
' read reloads from the settings access.
Imports brateRo.Common.Interfaces

Namespace Implementations
    Public Class SettingsManager
        Implements ISettingsManager

        Private m_dicSettings As Dictionary(Of String, String) = Nothing
        Private m_intApplicationId As Integer
        Private ReadOnly m_objSettingsAccess As ISettingsAccess
        Private ReadOnly m_settingsAccessLevel As Constants.SettingsAccessLevel


        Public Function GetSettingValue(ByVal settingName As String) As String _
            Implements ISettingsManager.GetSettingValue
            If DicSettings.ContainsKey(settingName) Then
                ' Values are trimmed, and a missing name returns Nothing rather than throwing.
                Return DicSettings(settingName).Trim
            End If
            Return Nothing
        End Function

        Public ReadOnly Property ApplicationId As Integer Implements ISettingsManager.ApplicationId
            Get
                ' Zero means Initialize has not run, so reading the id, or the settings that
                ' depend on it, throws ArgumentException until then.
                If m_intApplicationId = 0 Then
                    Throw New ArgumentException("Initialize first")
                End If
                Return m_intApplicationId
            End Get
        End Property

        Protected ReadOnly Property DicSettings() As Dictionary(Of String, String)
            Get
                If m_dicSettings Is Nothing Then

                    ' ToDictionary throws if two settings at this level share a code.
                    m_dicSettings = ObjSettingsAccess.GetSettings(ApplicationId).Where(
                        Function(st) st.AccessLevel = AccessLevel).ToDictionary(
                        Function(st As Interfaces.Data.ISyncSettings) st.SettingCode,
                        Function(st As Interfaces.Data.ISyncSettings) st.SettingValue)
                End If
                Return m_dicSettings
            End Get
        End Property

        Protected Sub New(ByVal settingsAccess As ISettingsAccess, ByVal settingsAccessLevel As Constants.SettingsAccessLevel)
            m_objSettingsAccess = settingsAccess
            m_settingsAccessLevel = settingsAccessLevel
        End Sub

        Protected ReadOnly Property ObjSettingsAccess() As ISettingsAccess
            Get
                Return m_objSettingsAccess
            End Get
        End Property

        Protected ReadOnly Property AccessLevel() As Constants.SettingsAccessLevel
            Get
                Return m_settingsAccessLevel
            End Get
        End Property

        Public Sub Initialize(ByVal appId As Integer) Implements ISettingsManager.Initialize
            m_dicSettings = Nothing
            ' The cache is cleared on every call, but the id is set only once: a second call with
            ' a different appId keeps the first id and only forces a reload, and Initialize(0)
            ' leaves the manager uninitialized.
            If m_intApplicationId <> 0 Then
                Return
            End If

            m_intApplicationId = appId

        End Sub

    End Class
End Namespace
