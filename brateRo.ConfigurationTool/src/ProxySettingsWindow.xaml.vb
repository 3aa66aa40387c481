' Dialog for editing proxy configuration in one of two modes, chosen by which setup method the
' caller runs after construction. SetupSettings loads an IProxySettings object, which OK
' overwrites from the controls. SetupProfile loads a profile's sync-setting rows, gives them to
' the controls and saves through ISettingsAccess on OK. The _profile field decides the mode: only
' SetupProfile sets it, and the OK and password handlers branch on it. One setup call must come
' before the window is used, because the OK handlers dereference the fields it fills.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports brateRo.Common.Data.SyncTypes
Imports brateRo.Common.SystemSettings
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Interfaces.Constants
Imports System.Net

''' <summary>
''' Interaction logic for ProxySettingsWindow.xaml
''' </summary>
Public Class ProxySettingsWindow
    ''' <summary>
    ''' Access level used to select rows from the profile's SyncSettings; every profile lookup in
    ''' this class filters on it together with the setting code.
    ''' </summary>
    Private ReadOnly _system As SettingsAccessLevel
    Private _profile As Common.Data.SyncApplications
    Private _settingsAccess As ISettingsAccess
    Private _proxySettings As IProxySettings

    Public Sub New()
        InitializeComponent()
        Title = My.Resources.Resources.ProxySettings
    End Sub

#Region "Form Control"
    ''' <summary>
    ''' Returns the object passed to SetupSettings, so after a True dialog result the caller reads
    ''' the edited values here; it is Nothing in profile mode.
    ''' </summary>
    Public ReadOnly Property ProxySettings As IProxySettings
        Get
            Return _proxySettings
        End Get
    End Property

    Public Sub SetupSettings(proxySettings As IProxySettings)
        _proxySettings = proxySettings
        CheckModeRadio(_proxySettings.ProxyMode)

        ' Each control gets a new anonymous object holding a copy of the value under SettingValue,
        ' so nothing written to these objects reaches _proxySettings; GlobalOkPressed reads the
        ' controls back instead.
        ProxyAddressTextBox.DataContext = New With {.SettingValue = _proxySettings.ProxyAddress}
        UseAuthCheckbox.DataContext = New With {.SettingValue = _proxySettings.ProxyUseAuth}
        ProxyUsernameTextBox.DataContext = New With {.SettingValue = _proxySettings.ProxyUsername}
        ProxyPasswordBox.DataContext = New With {.SettingValue = _proxySettings.ProxyPassword}
        BypassLocalCheckBox.DataContext = New With {.SettingValue = _proxySettings.BypassLocal}
    End Sub

    ''' <summary>
    ''' Profile mode: the controls edit the profile's own proxy rows (ProfileSyncSettings at the
    ''' profile level), and OK stores the mode through the settings access. Profile settings have no
    ''' bypass option, so that box is hidden.
    ''' </summary>
    Public Sub SetupProfile(profile As Common.Data.SyncApplications, settingsAccess As ISettingsAccess)
        ' Finds a row by code at the _system access level; the callers below use the result
        ' directly, so the profile must hold a row for each proxy code.
        Dim profileSetting = Function(code As String) profile.SyncSettings.FirstOrDefault(Function(x) x.AccessLevel = _system And x.SettingCode = code)
        Dim mode As Integer
        ' The mode is stored as integer text; if it does not parse, mode stays 0 and
        ' CheckModeRadio receives 0.
        Integer.TryParse(profileSetting(ProfileSyncSettings.ProxyMode).SettingValue, mode)
        CheckModeRadio(mode)

        ' Here the DataContext is the row object itself, so a binding that writes SettingValue
        ' changes the profile row directly.
        ProxyAddressTextBox.DataContext = profileSetting(ProfileSyncSettings.ProxyAddress)
        UseAuthCheckbox.DataContext = profileSetting(ProfileSyncSettings.ProxyUseAuth)
        ProxyUsernameTextBox.DataContext = profileSetting(ProfileSyncSettings.ProxyUsername)
        ' _profile is assigned only after this line, so the PasswordChanged event raised by this
        ' assignment does not write the value back.
        ProxyPasswordBox.Password = profileSetting(ProfileSyncSettings.ProxyPassword).SettingValue
        BypassLocalCheckBox.Visibility = Visibility.Collapsed
        _profile = profile
        _settingsAccess = settingsAccess
    End Sub

    ''' <summary>
    ''' A mode matching none of the three cases leaves the radio buttons as they were.
    ''' </summary>
    Private Sub CheckModeRadio(mode As Integer)
        Select Case mode
            Case ProxyMode.NoProxy
                NoProxyRadio.IsChecked = True
            Case ProxyMode.SystemProxy
                SystemProxyRadio.IsChecked = True
            Case ProxyMode.ProxySettings
                CustomProxyRadio.IsChecked = True
        End Select
    End Sub

    ''' <summary>
    ''' IsChecked is nullable and Nothing counts as unchecked. The auth fields are re-enabled only
    ''' while the custom grid is on, and then they follow the auth checkbox.
    ''' </summary>
    Private Sub CustomProxyRadio_CheckChanged(sender As Object, e As RoutedEventArgs)
        CustomProxyGrid.IsEnabled = CustomProxyRadio.IsChecked
        If CustomProxyGrid.IsEnabled Then
            SetIsEnabledToAuthData(UseAuthCheckbox.IsChecked)
        End If
    End Sub

    Private Sub UseAuthCheckbox_CheckChanged(sender As Object, e As RoutedEventArgs)
        SetIsEnabledToAuthData(UseAuthCheckbox.IsChecked)
    End Sub

    Private Sub SetIsEnabledToAuthData(isEnabled As Boolean)
        ProxyUsernameLabel.IsEnabled = isEnabled
        ProxyUsernameTextBox.IsEnabled = isEnabled

        ProxyPasswordLabel.IsEnabled = isEnabled
        ProxyPasswordBox.IsEnabled = isEnabled
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs)
        DialogResult = False
        Close()
    End Sub

    ''' <summary>
    ''' In global mode the settings object is updated only here; Cancel leaves it untouched.
    ''' </summary>
    Private Sub OkButton_Click(sender As Object, e As RoutedEventArgs)
        ' _profile is set only by SetupProfile, so Nothing here means the window was set up
        ' through SetupSettings.
        If _profile Is Nothing Then
            GlobalOkPressed()
        Else
            ProfileOkPressed()
        End If
        DialogResult = True
        Close()
    End Sub

    Private Sub GlobalOkPressed()
        If NoProxyRadio.IsChecked Then
            _proxySettings.ProxyMode = ProxyMode.NoProxy
        End If
        If SystemProxyRadio.IsChecked Then
            _proxySettings.ProxyMode = ProxyMode.SystemProxy
            ' GetProxy returns the target itself when no proxy applies to it, so that case stores
            ' an empty address and any other result stores the proxy's URI.
            Dim targetAddress = New Uri("http://google.com")
            Dim proxyAddress = WebRequest.DefaultWebProxy.GetProxy(targetAddress)
            If targetAddress = proxyAddress Then
                _proxySettings.ProxyAddress = String.Empty
            Else
                _proxySettings.ProxyAddress = proxyAddress.AbsoluteUri
            End If
        End If
        If CustomProxyRadio.IsChecked Then
            _proxySettings.ProxyMode = ProxyMode.ProxySettings
            _proxySettings.ProxyAddress = ProxyAddressTextBox.Text
            ' Flags are stored as 1 or 0. Credentials are overwritten only when auth is on, so
            ' turning auth off keeps the earlier username and password.
            _proxySettings.BypassLocal = If(BypassLocalCheckBox.IsChecked, 1, 0)
            _proxySettings.ProxyUseAuth = If(UseAuthCheckbox.IsChecked, 1, 0)
            If _proxySettings.ProxyUseAuth Then
                _proxySettings.ProxyUsername = ProxyUsernameTextBox.Text
                _proxySettings.ProxyPassword = ProxyPasswordBox.Password
            End If
        End If
    End Sub

    Private Sub ProfileOkPressed()
        ' Only the mode row, and for the system proxy the address row, is written here; the other
        ' profile fields are whatever the controls and the password handler left in the rows.
        Dim settingForChange = (From settingsData As Common.Data.SyncSettings In _profile.SyncSettings
            Where settingsData.AccessLevel = _system And settingsData.SettingCode = "ProxyMode").FirstOrDefault

        If SystemProxyRadio.IsChecked Then
            settingForChange.SettingValue = CInt(ProxyMode.SystemProxy).ToString
            Dim targetAddress = New Uri("http://google.com")
            Dim proxyAddress = WebRequest.DefaultWebProxy.GetProxy(targetAddress)
            If targetAddress = proxyAddress Then
                ' Proxy is not exists
                _profile.SyncSettings.Where(Function(x) x.AccessLevel = _system _
                                                        And x.SettingCode = "ProxyAddress") _
                    .FirstOrDefault().SettingValue = String.Empty
            Else
                _profile.SyncSettings.Where(Function(x) x.AccessLevel = _system _
                                        And x.SettingCode = "ProxyAddress") _
                    .FirstOrDefault().SettingValue = proxyAddress.AbsoluteUri
            End If
        ElseIf CustomProxyRadio.IsChecked Then
            settingForChange.SettingValue = CInt(ProxyMode.ProxySettings).ToString
        Else
            settingForChange.SettingValue = CInt(ProxyMode.NoProxy).ToString
        End If

        _settingsAccess.SettingsSubmitChanges()
    End Sub


    Private Sub ProxyPasswordBox_OnPasswordChanged(sender As Object, e As RoutedEventArgs)
        If _profile IsNot Nothing Then
            ProfilePasswordChanged()
        End If
    End Sub

    ''' <summary>
    ''' Writes every password edit into the profile's ProxyPassword row at once, because
    ''' PasswordBox.Password cannot be bound.
    ''' </summary>
    Private Sub ProfilePasswordChanged()
        _profile.SyncSettings.Where(Function(x) x.AccessLevel = _system _
                                                And x.SettingCode = "ProxyPassword") _
            .FirstOrDefault().SettingValue = ProxyPasswordBox.Password
    End Sub

#End Region

End Class
