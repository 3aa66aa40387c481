' Presents a stored sync direction setting as text and as a list index for binding. Both,
' ToInternal and ToExternal map to indexes 0, 1 and 2, and unknown text reads as 0. Setting
' SelectedIndex writes and submits the matching text; setting SyncDirection only changes the
' in-memory setting.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Data

Namespace ViewModels
Public Class SyncDirectionViewModel

    Inherits ViewModelBase
    Private m_objSyncSettings As SyncSettings
    Private m_objSettingAccessManager As ISettingsAccess

    Private m_strSyncDirection As String
    Private m_intSelectedIndex As Integer

    Public Sub New(ByVal SyncSettings As SyncSettings, ByVal SettingAccess As ISettingsAccess)
        MyBase.New()
        m_objSyncSettings = SyncSettings
        m_objSettingAccessManager = SettingAccess
        ' m_strSyncDirection starts as Nothing, so a non-empty stored value passes the change test
        ' and sets the initial index.
        SyncDirection = m_objSyncSettings.SettingValue
    End Sub

    Public Property SyncDirection As String
        Get
            Return m_strSyncDirection
        End Get
        Set(ByVal value As String)
            If m_strSyncDirection <> value Then
                m_strSyncDirection = value
                ' Compared in lower case, so "TOEXTERNAL" gives index 2, while an unrecognised
                ' value such as "Sideways" gives 0.
                Select Case value.ToLower
                    Case "Both".ToLower
                        m_intSelectedIndex = 0
                    Case "ToInternal".ToLower
                        m_intSelectedIndex = 1
                    Case "ToExternal".ToLower
                        m_intSelectedIndex = 2
                    Case Else
                        m_intSelectedIndex = 0
                End Select

                OnPropertyChanged("SyncDirection")
            End If

            If Not m_objSyncSettings.SettingValue = value Then
                m_objSyncSettings.SettingValue = value
            End If

        End Set
    End Property

    Public Property SelectedIndex() As Integer
        Get
            Return m_intSelectedIndex
        End Get
        Set(ByVal value As Integer)
            Dim strDirection As String = String.Empty


            ' The raw index is stored even when out of range, so 5 is kept as 5 while "Both" is
            ' written to the setting. SyncDirection is not changed here, and no notification is
            ' raised.
            If m_intSelectedIndex <> value Then m_intSelectedIndex = value

            Select Case value
                Case 0
                    strDirection = "Both"
                Case 1
                    strDirection = "ToInternal"
                Case 2
                    strDirection = "ToExternal"
                Case Else
                    strDirection = "Both"
            End Select

            If Not m_objSyncSettings.SettingValue = strDirection Then
                m_objSyncSettings.SettingValue = strDirection
                m_objSyncSettings.DateUpdated = DateTime.Now
                m_objSettingAccessManager.SettingsSubmitChanges()
            End If

        End Set
    End Property
End Class
End Namespace
