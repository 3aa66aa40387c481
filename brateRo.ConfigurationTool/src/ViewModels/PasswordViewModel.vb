' Exposes a stored setting as a bindable Password. A value that differs from the stored one is
' written, timestamped and submitted immediately.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Data

Namespace ViewModels
Public Class PasswordViewModel
    Inherits ViewModelBase

    Private m_objSyncSettings As SyncSettings
    Private m_objSettingAccessManager As ISettingsAccess
    Private m_strPassword As String


    Public Sub New(ByVal SyncSettings As SyncSettings, ByVal SettingAccess As ISettingsAccess)
        MyBase.New()
        m_objSyncSettings = SyncSettings
        m_objSettingAccessManager = SettingAccess
        ' This runs through the setter, but the setting already holds this value, so construction
        ' submits nothing.
        Password = m_objSyncSettings.SettingValue
    End Sub

    Public Property Password As String
        Get
            Return m_strPassword
        End Get
        Set(value As String)
            If m_strPassword <> value Then
                m_strPassword = value
                OnPropertyChanged("Password")
            End If


            ' Checked apart from the backing field, so a value that matches the field but not the
            ' setting is still saved.
            If Not m_objSyncSettings.SettingValue = value Then
                m_objSyncSettings.SettingValue = value
                m_objSyncSettings.DateUpdated = DateTime.Now
                m_objSettingAccessManager.SettingsSubmitChanges()
            End If

        End Set
    End Property
End Class
End Namespace
