' Code-behind for the window that lists synchronization profiles in a grid bound to
' SyncApplications from the settings data. Add and edit open child dialogs resolved from the
' application container. Delete, import, export and the active checkbox go through
' ISettingsAccess. After every change the window calls UpdateData and reassigns ItemsSource to
' refresh the grid. Editing opens a lifetime scope that is kept in a field and disposed when the
' edit window closes.
Imports System.Linq
Imports System.Windows
Imports System.Windows.Controls.Primitives
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.ConfigurationTool.Interfaces
Imports SimpleInjector
Imports Microsoft.Win32
Imports System.Xml.Linq

Partial Public Class SyncManagerWindow

    Private ReadOnly m_applicationSettingsData As IApplicationSettingsData
    Private ReadOnly m_settingsAccess As ISettingsAccess
    ''' <summary>
    ''' Set by OpenSettingsWindow and disposed by EditAppWindow_Closed; it is only valid between
    ''' those two calls.
    ''' </summary>
    Private m_lifeTimeScope As Scope

    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs)
        DgdSynchronizations.ItemsSource = m_applicationSettingsData.SyncApplications
        ' The buttons stay disabled until a row is selected. Selecting the first row below raises
        ' SelectionChanged, which enables them.
        EditButton.IsEnabled = False
        DeleteButton.IsEnabled = False
        ExportButton.IsEnabled = False

        If m_applicationSettingsData.SyncApplications.Any Then
            DgdSynchronizations.SelectedItem = m_applicationSettingsData.SyncApplications.FirstOrDefault()
            DgdSynchronizations.Focus()
        End If

    End Sub

    Private Sub EditButton_Click(sender As Object, e As RoutedEventArgs) Handles EditButton.Click
        OpenSettingsWindow()
    End Sub

    Private Sub OpenSettingsWindow()
        Dim selectedRow = DgdSynchronizations.SelectedItem
        If selectedRow Is Nothing Then Return

        ' The scope must exist before SyncSettingsWindow is resolved so that its scoped
        ' dependencies belong to it. It stays open until the edit window's Closed handler runs.
        m_lifeTimeScope = ConfigurationToolApplication.GetLifetimeScope()
        Dim syncSettingsWindow = ConfigurationToolApplication.GetInstance(Of SyncSettingsWindow)()
        syncSettingsWindow.Profile = TryCast(selectedRow, SyncApplications)
        syncSettingsWindow.Owner = Me
        AddHandler syncSettingsWindow.Closed, AddressOf EditAppWindow_Closed
        syncSettingsWindow.ShowDialog()

    End Sub

    Private Sub AddButton_Click(sender As Object, e As RoutedEventArgs) Handles AddButton.Click
        Dim addSyncWindow = ConfigurationToolApplication.GetInstance(Of AddSyncWindow)()
        addSyncWindow.Owner = Me
        AddHandler addSyncWindow.Closed, AddressOf AddAppWindow_Closed
        addSyncWindow.ShowDialog()
    End Sub

    Private Sub AddAppWindow_Closed(sender As Object, e As EventArgs)
        ' Counts the rows before the refresh so a newly added profile can be detected. For
        ' example, 3 rows before and 4 after selects the last row.
        Dim syncAppCount = m_applicationSettingsData.SyncApplications.Count
        m_applicationSettingsData.UpdateData()
        DgdSynchronizations.ItemsSource = m_applicationSettingsData.SyncApplications
        If m_applicationSettingsData.SyncApplications.Count > syncAppCount Then
            DgdSynchronizations.SelectedItem = m_applicationSettingsData.SyncApplications.LastOrDefault()
            DgdSynchronizations.Focus()
        End If
    End Sub

    Private Sub EditAppWindow_Closed(sender As Object, e As EventArgs)
        m_lifeTimeScope.Dispose()
        ' Keeps the index rather than the item, because reassigning ItemsSource replaces the row
        ' objects. Restoring the index reselects the same position.
        Dim selectedAppIndex = DgdSynchronizations.SelectedIndex
        m_applicationSettingsData.UpdateData()
        DgdSynchronizations.ItemsSource = m_applicationSettingsData.SyncApplications
        DgdSynchronizations.SelectedIndex = selectedAppIndex
        DgdSynchronizations.Focus()
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As RoutedEventArgs) Handles DeleteButton.Click
        Dim currentApp = TryCast(DgdSynchronizations.SelectedItem, SyncApplications)
        If currentApp Is Nothing Then Return

        Dim result = MessageBox.Show(String.Format("Delete the profile '{0}'?", currentApp.Name), My.Resources.MainWindowTitle, MessageBoxButton.OKCancel, MessageBoxImage.Question)
        If result = MessageBoxResult.OK Then
            ' Removes the profile's related records (lookup mappings, mappings, sync settings and
            ' keys) first, and the profile row last. Choosing Cancel changes nothing.
            m_settingsAccess.DeleteLookupMapping(currentApp.SyncApplicationId)
            m_settingsAccess.DeleteMapping(currentApp.SyncApplicationId)
            m_settingsAccess.DeleteSyncSettings(currentApp.SyncApplicationId)
            m_settingsAccess.DeleteSyncKeys(currentApp.SyncApplicationId)
            m_settingsAccess.DeleteSyncApplication(currentApp.SyncApplicationId)
            m_applicationSettingsData.UpdateData()
            DgdSynchronizations.ItemsSource = m_applicationSettingsData.SyncApplications
        End If
    End Sub

    Private Sub DgdSynchronizations_SelectionChanged(sender As Object, e As Controls.SelectionChangedEventArgs) Handles DgdSynchronizations.SelectionChanged
        ' AddedItems is empty when the selection is cleared, for example after ItemsSource is
        ' reassigned, so the row-dependent buttons are disabled again.
        If e.AddedItems.Count > 0 Then
            EditButton.IsEnabled = True
            DeleteButton.IsEnabled = True
            ExportButton.IsEnabled = True
        Else
            EditButton.IsEnabled = False
            DeleteButton.IsEnabled = False
            ExportButton.IsEnabled = False
        End If
    End Sub

    Private Sub ExportButton_Click(sender As Object, e As RoutedEventArgs) Handles ExportButton.Click
        Dim saveDialog = ConfigurationToolApplication.GetInstance(Of SaveFileDialog)()
        saveDialog.Filter = My.Resources.zalnetiaSyncBackupExtensionName

        ' ShowDialog returns a nullable Boolean that is True only when the user confirms. Any
        ' failure while building or saving the XML is shown as a warning instead of being
        ' propagated.
        If saveDialog.ShowDialog().Value Then
            Try
                Dim backupData = m_settingsAccess.GetXMLData(TryCast(DgdSynchronizations.SelectedItem, SyncApplications).SyncApplicationId)
                backupData.Save(saveDialog.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
            End Try
        End If
    End Sub

    Private Sub ImportButton_Click(sender As Object, e As RoutedEventArgs) Handles ImportButton.Click
        Dim openDialog = ConfigurationToolApplication.GetInstance(Of OpenFileDialog)()
        openDialog.Filter = My.Resources.zalnetiaSyncBackupExtensionName

        If openDialog.ShowDialog().Value Then
            Try
                Dim xmlApp As XDocument = XDocument.Load(openDialog.FileName)
                Dim appDisplayName = ""
                ' The profile name shown in the overwrite prompt is whatever appDisplayName holds
                ' after IsAppExist returns. Answering anything but Yes leaves the stored settings
                ' untouched.
                If m_settingsAccess.IsAppExist(xmlApp, appDisplayName) Then
                    Dim resultOverwrite = MessageBox.Show(String.Format("Profile with the name '{0}' is present. All existing settings of this profile will be replaced with values from backup. Continue?", appDisplayName), My.Resources.MainWindowTitle, MessageBoxButton.YesNo, MessageBoxImage.Question)

                    If resultOverwrite <> MessageBoxResult.Yes Then Return
                End If

                ' Errors from loading or parsing the file, or from applying it, are caught below
                ' and shown as warnings.
                m_settingsAccess.LoadXMLData(xmlApp)
                MessageBox.Show(String.Format("The data was imported successfully.{0}Please keep in mind that for security reasons passwords from profiles are not exported\imported so you have to set them in the connection settings.", Environment.NewLine), My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Information)

                m_applicationSettingsData.UpdateData()
                DgdSynchronizations.ItemsSource = m_applicationSettingsData.SyncApplications

            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
            End Try
        End If

    End Sub

    Private Sub AppActive_CheckBox(sender As Object, e As EventArgs)
        Dim cb = TryCast(sender, Controls.CheckBox)
        Dim selectedApp = TryCast(cb.DataContext, SyncApplications)
        If selectedApp Is Nothing Then Return
        ' The active flag is stored as the text "Y" or "N". It is written at once through
        ' SettingsSubmitChanges, with no separate save step.
        selectedApp.IsActive = CStr(IIf(cb.IsChecked.Value, "Y", "N"))
        m_settingsAccess.SettingsSubmitChanges()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As RoutedEventArgs) Handles CloseButton.Click
        Close()
    End Sub


    Private Sub DgdSynchronizations_MouseDoubleClick(sender As Object, e As Input.MouseButtonEventArgs) Handles DgdSynchronizations.MouseDoubleClick
        OpenSettingsWindow()
    End Sub

    ''' <summary>
    ''' Both dependencies are supplied by the container when the window is resolved through
    ''' ConfigurationToolApplication.GetInstance.
    ''' </summary>
    Public Sub New(applicationSettingsData As IApplicationSettingsData, settingsAccess As ISettingsAccess)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_applicationSettingsData = applicationSettingsData
        m_settingsAccess = settingsAccess
    End Sub

End Class
