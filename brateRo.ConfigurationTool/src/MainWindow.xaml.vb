' Drives the main window of the configuration tool. It starts and stops the background service,
' lists sync applications with their synchronized keys and log, filters and exports that log, and
' launches a manual sync or a key repair for the selected application. The settings data object is
' reloaded before the combo box and grids are rebound, and FilterLog reloads logs before it
' filters them. Button states follow one rule: while the service runs, Run, Manage, Service
' Settings and Actions are off and Stop is on. Sync and repair run on worker tasks and go back to
' the UI thread through the Dispatcher to clear the busy indicator and rebind.
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows
Imports brateRo.Common.Data
Imports brateRo.Common.Exceptions
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.ConfigurationTool.Interfaces
Imports SimpleInjector

Public Class MainWindow


    ''' <summary>
    ''' Source of the application list, their keys and the sync log. Its collections are current
    ''' only after UpdateData or UpdateLogs.
    ''' </summary>
    Private ReadOnly _applicationSettingsData As IApplicationSettingsData
    ''' <summary>
    ''' Starts and stops the background service. IsServiceRun decides which buttons are enabled at
    ''' load and before a manual sync.
    ''' </summary>
    Private ReadOnly _serviceUtils As IServiceUtils
    ''' <summary>
    ''' Used here only to submit pending key inserts and deletions during a database repair.
    ''' </summary>
    Private ReadOnly _settingsAccess As ISettingsAccess

    Public Sub New(ByVal applicationSettingsData As IApplicationSettingsData, ByVal serviceUtils As IServiceUtils, ByVal settingsAccess As ISettingsAccess)
        InitializeComponent()
        Me._applicationSettingsData = applicationSettingsData
        Me._serviceUtils = serviceUtils
        Me._settingsAccess = settingsAccess
    End Sub

    ''' <summary>
    ''' On success, this applies the running-service layout, so nothing that edits settings or runs
    ''' a sync stays clickable while the service is active.
    ''' </summary>
    Private Sub RunService()
        Try
            _serviceUtils.StartService()
            RunServiceButton.IsEnabled = False
            StopServiceButton.IsEnabled = True
            ManageAppButton.IsEnabled = False
            ServiceSettingsButton.IsEnabled = False
            ActionsButton.IsEnabled = False
        Catch e1 As ServiceUtils.ServiceNotFoundException
            RunServiceButton.IsEnabled = False
            StopServiceButton.IsEnabled = False
            MessageBox.Show(e1.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        Catch e2 As ServiceUtils.ServiceAlreadyStartedException
            RunServiceButton.IsEnabled = False
            StopServiceButton.IsEnabled = True
            ManageAppButton.IsEnabled = False
            ServiceSettingsButton.IsEnabled = False
            ActionsButton.IsEnabled = False
            MessageBox.Show("The service is already running.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        Catch e3 As ServiceUtils.ServiceTimeOutException
            RunServiceButton.IsEnabled = True
            MessageBox.Show("Unable to start the service. The timeout elapsed.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        End Try
    End Sub

    Private Sub StopService()
        Try
            ' The wait dialog is resolved from the container and shown modally. The button updates
            ' below run only after it closes without throwing.
            Dim stopproc = ConfigurationToolApplication.GetInstance(Of StopProcessWaitDialog)

            stopproc.ShowDialog()
            StopServiceButton.IsEnabled = False
            ManageAppButton.IsEnabled = True
            ServiceSettingsButton.IsEnabled = True
            ' The log is refreshed after stopping so entries the service wrote while running
            ' become visible.
            FilterLog()
            RunServiceButton.IsEnabled = True
            ' Actions needs a selected application, so it is enabled only when the combo box has a
            ' selection.
            If ApplicationComboBox.SelectedIndex >= 0 Then
                ActionsButton.IsEnabled = True
            Else
                ActionsButton.IsEnabled = False
            End If

        Catch e2 As ServiceUtils.ServiceNotFoundException
            RunServiceButton.IsEnabled = False
            StopServiceButton.IsEnabled = False
            MessageBox.Show(e2.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        Catch e1 As ServiceUtils.ServiceAlreadyStoppedException
            RunServiceButton.IsEnabled = True
            StopServiceButton.IsEnabled = False
            ManageAppButton.IsEnabled = True
            ServiceSettingsButton.IsEnabled = True
            If ApplicationComboBox.Items.Count > 0 Then
                FilterLog()
            End If
            ActionsButton.IsEnabled = ApplicationComboBox.SelectedIndex >= 0
            MessageBox.Show("The service is already stopped.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        Catch e3 As ServiceUtils.ServiceTimeOutException
            ' After a stop timeout the service may still be running, so only Stop is re-enabled
            ' for another attempt.
            StopServiceButton.IsEnabled = True
            MessageBox.Show("Unable to stop the service. The timeout elapsed.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        Catch ex As Exception
            MessageBox.Show("An error occurred while stopping the service.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the data and reselects by position, not by id, so if the reloaded list is in a
    ''' different order another application may end up selected. With no selection (index -1) the
    ''' combo box keeps its old ItemsSource. Setting SelectedIndex after the rebind raises
    ''' SelectionChanged, which rebinds the keys grid and the log.
    ''' </summary>
    Private Sub UpdateDatagridsData()
        Dim selectApp As Integer = ApplicationComboBox.SelectedIndex
        _applicationSettingsData.UpdateData()
        If selectApp > -1 Then
            ApplicationComboBox.ItemsSource = _applicationSettingsData.SyncApplications
            ApplicationComboBox.SelectedIndex = selectApp
        End If
    End Sub

#Region " Event handlers "

    Private Sub ServiceSettingsButton_Click(sender As Object, e As RoutedEventArgs) Handles ServiceSettingsButton.Click
        Try
            ' The form comes from the container. A FileNotFoundException is reported with its own
            ' message, and anything else is reported as unexpected.
            Dim serviceSettingsForm = ConfigurationToolApplication.GetInstance(Of ServiceSettingsForm)
            serviceSettingsForm.ShowDialog()
        Catch ex As System.IO.FileNotFoundException
            MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Unexpected Error: " & ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Error)
        End Try
    End Sub

    Private Sub ManageAppButton_Click(sender As Object, e As RoutedEventArgs) Handles ManageAppButton.Click
        Try
            Dim managerWindow As SyncManagerWindow = ConfigurationToolApplication.GetInstance(Of SyncManagerWindow)
            ' Subscribing to Closing makes the application list reload as soon as the manager
            ' dialog is dismissed, because that dialog may add, change or remove applications.
            AddHandler managerWindow.Closing, AddressOf ManageWindow_Closing
            ' Setting the owner keeps the modal dialog centered on and above this window.
            managerWindow.Owner = Me
            managerWindow.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        End Try
    End Sub

    Private Sub ManageWindow_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try
            ' The selection is captured before the reload, because replacing ItemsSource clears
            ' it.
            Dim selectedApp As SyncApplications = TryCast(ApplicationComboBox.SelectedItem, SyncApplications)
            _applicationSettingsData.UpdateData()
            Try
                ApplicationComboBox.ItemsSource = _applicationSettingsData.SyncApplications
            Catch ex As IndexOutOfRangeException
                ' do nothing
            End Try
            If selectedApp IsNot Nothing Then
                ' The match is made by SyncApplicationId because the reload produces new objects,
                ' so the old instance would not be found by reference.
                Dim newSelectedApp As ISyncApplications = _applicationSettingsData.SyncApplications.FirstOrDefault(Function(x) x.SyncApplicationId = selectedApp.SyncApplicationId)
                If newSelectedApp IsNot Nothing Then
                    ApplicationComboBox.SelectedItem = newSelectedApp
                Else
                    ' If the previously selected application was deleted in the manager, the first
                    ' application is selected and its log shown.
                    ApplicationComboBox.SelectedIndex = 0
                    FilterLog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
        End Try
    End Sub

    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs)
        Dim currentAssembly As Assembly = Assembly.GetExecutingAssembly()
        Dim appVersion As Version = currentAssembly.GetName().Version
        ' The assembly version (major.minor.build.revision) is inserted into the resource format
        ' string.
        VersionLabel.Content = String.Format(My.Resources.Version, appVersion.ToString())

        _applicationSettingsData.UpdateData()

        ApplicationComboBox.ItemsSource = _applicationSettingsData.SyncApplications

        ' Actions is not set here. It stays in its designer state until an application is
        ' selected.
        If _serviceUtils.IsServiceRun Then
            RunServiceButton.IsEnabled = False
            StopServiceButton.IsEnabled = True
            ManageAppButton.IsEnabled = False
            ServiceSettingsButton.IsEnabled = False
        Else
            RunServiceButton.IsEnabled = True
            StopServiceButton.IsEnabled = False
            ManageAppButton.IsEnabled = True
            ServiceSettingsButton.IsEnabled = True
        End If

    End Sub

    Private Sub ApplicationComboBox_SelectionChanged(sender As Object, e As Controls.SelectionChangedEventArgs) Handles ApplicationComboBox.SelectionChanged
        ' AddedItems is empty when the selection is only cleared, for example by an ItemsSource
        ' rebind. In that case the grids keep their previous contents.
        If e.AddedItems.Count > 0 Then

            ' The keys grid binds directly to the application's SyncKeys collection, so it shows
            ' whatever that entity currently holds.
            Dim curApp As SyncApplications = TryCast(e.AddedItems(0), SyncApplications)
            dgdSyncKeys.ItemsSource = curApp.SyncKeys

            FilterLog()
            ' Export becomes available with the first selection and is never disabled again in
            ' this class.
            btnExportLog.IsEnabled = True

            ' Manual actions are allowed only while the service is stopped, so a manual run does
            ' not overlap the service.
            If Not _serviceUtils.IsServiceRun() AndAlso e.AddedItems.Count > 0 Then
                ActionsButton.IsEnabled = True
            Else
                ActionsButton.IsEnabled = False
            End If

        End If
    End Sub

    Private Sub RunServiceButton_Click(sender As Object, e As RoutedEventArgs) Handles RunServiceButton.Click
        RunService()
    End Sub

    Private Sub StopServiceButton_Click(sender As Object, e As RoutedEventArgs) Handles StopServiceButton.Click
        StopService()
    End Sub

    Private Sub dtpLogDateBegin_SelectedDateChanged(sender As Object, e As Controls.SelectionChangedEventArgs) Handles dtpLogDateBegin.SelectedDateChanged
        FilterLog()
    End Sub

    Private Sub dtpLogDateEnd_SelectedDateChanged(sender As Object, e As Controls.SelectionChangedEventArgs) Handles dtpLogDateEnd.SelectedDateChanged
        FilterLog()
    End Sub

    ''' <summary>
    ''' Rebinds the log grid for the selected application in one of two modes. With the checkbox on,
    ''' it shows the most recent run. Otherwise it shows a date range. Both modes sort newest first,
    ''' and with no selection it does nothing.
    ''' </summary>
    Private Sub FilterLog()
        If ApplicationComboBox.SelectedItem Is Nothing Then
            Return
        End If

        ' Logs are reloaded on every filter, so each date change or refresh reads current data.
        _applicationSettingsData.UpdateLogs()

        If chbLastSyncLog.IsChecked.GetValueOrDefault() Then
            Dim applicationId As Integer = DirectCast(ApplicationComboBox.SelectedItem, SyncApplications).SyncApplicationId

            ' LastOrDefault takes the last matching "Start sync" entry in the order of SyncLogs,
            ' so it finds the latest run only if that collection is ordered by creation.
            Dim lastSynkLog As ISyncLogsForRead = _applicationSettingsData.SyncLogs.LastOrDefault(Function(x) x.SyncApplicationId.HasValue AndAlso x.SyncApplicationId.Value = applicationId _
                                                                                                             And x.SyncAction = "Start sync")
            If lastSynkLog Is Nothing Then
                dgdSyncLog.ItemsSource = Nothing
                Return
            End If

            Dim logId As Integer = lastSynkLog.SyncLogId

            ' Everything for this application with a SyncLogId at or above the start entry is
            ' treated as belonging to the last run, including entries from later runs, if any
            ' exist.
            dgdSyncLog.ItemsSource = From c In _applicationSettingsData.SyncLogs
                         Where (c.SyncApplicationId.HasValue AndAlso c.SyncApplicationId.Value = applicationId) And (c.SyncLogId >= logId)
                         Order By c.DateCreated Descending
                         Select c
        Else

            Dim changableApplication As SyncApplications = TryCast(ApplicationComboBox.SelectedItem, SyncApplications)

            Dim BeginDate As DateTime
            Dim EndDate As DateTime
            ' A missing bound becomes open-ended, so with no dates picked every entry for the
            ' application passes.
            If Not dtpLogDateBegin.SelectedDate.HasValue Then
                BeginDate = DateTime.MinValue
            Else
                BeginDate = dtpLogDateBegin.SelectedDate.Value
            End If
            If Not dtpLogDateEnd.SelectedDate.HasValue Then
                EndDate = DateTime.MaxValue
            Else
                ' The end date from the picker is a midnight, and 24 hours are added so that the
                ' whole chosen day is included. For example, picking day D as the end gives a
                ' bound of midnight on D+1, and an entry from 23:59 on D passes the check below.
                EndDate = dtpLogDateEnd.SelectedDate.Value.AddHours(24)
            End If

            If changableApplication IsNot Nothing Then
                ' Both comparisons are strict, so an entry stamped exactly at midnight of the
                ' begin day falls outside the range.
                dgdSyncLog.ItemsSource = From c In _applicationSettingsData.SyncLogs
                                         Where (c.SyncApplicationId.HasValue AndAlso c.SyncApplicationId.Value = changableApplication.SyncApplicationId) And (c.DateCreated > BeginDate) And (c.DateCreated < EndDate)
                                         Order By c.DateCreated Descending
                                         Select c
            End If
        End If
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As RoutedEventArgs) Handles HelpButton.Click
        Process.Start(My.Settings.LinkToHelp)
    End Sub

    Private Sub RefreshButton_Click(sender As Object, e As RoutedEventArgs) Handles RefreshButton.Click
        ' FilterLog runs synchronously on the UI thread between these two lines.
        RefreshButton.IsEnabled = False
        FilterLog()
        RefreshButton.IsEnabled = True
    End Sub

    ''' <summary>
    ''' One handler serves both Checked and Unchecked, and it reads the new state from IsChecked.
    ''' </summary>
    Private Sub chbLastSyncLog_Checked(sender As Object, e As RoutedEventArgs) Handles chbLastSyncLog.Checked, chbLastSyncLog.Unchecked
        Dim curApplication As SyncApplications = TryCast(ApplicationComboBox.SelectedItem, SyncApplications)
        ' Clearing each date raises SelectedDateChanged, which calls FilterLog, so the log may be
        ' filtered up to three times here.
        dtpLogDateBegin.SelectedDate = Nothing
        dtpLogDateEnd.SelectedDate = Nothing
        If Not curApplication Is Nothing Then
            ' The date pickers are disabled in last-run mode because FilterLog ignores the dates
            ' in that mode.
            If chbLastSyncLog.IsChecked Then
                dtpLogDateBegin.IsEnabled = False
                dtpLogDateEnd.IsEnabled = False
            Else
                dtpLogDateBegin.IsEnabled = True
                dtpLogDateEnd.IsEnabled = True
            End If
            FilterLog()
        End If
    End Sub

    ''' <summary>
    ''' Resetting the checkbox raises Unchecked only if it was checked. The date resets refilter
    ''' through their own handlers.
    ''' </summary>
    Private Sub btnClearFilter_Click(sender As Object, e As RoutedEventArgs) Handles btnClearFilter.Click
        dtpLogDateBegin.SelectedDate = Nothing
        dtpLogDateEnd.SelectedDate = Nothing
        chbLastSyncLog.IsChecked = False
    End Sub

    Private Sub btnExportLog_Click(sender As Object, e As RoutedEventArgs) Handles btnExportLog.Click
        Dim curApplication As SyncApplications = TryCast(ApplicationComboBox.SelectedItem, SyncApplications)

        If Not curApplication Is Nothing Then
            ' The export ignores the current filter and writes every loaded log entry for the
            ' application, in the order of SyncLogs.
            Dim logList As List(Of ISyncLogsForRead) = (From c In _applicationSettingsData.SyncLogs Where (c.SyncApplicationId.HasValue AndAlso c.SyncApplicationId.Value = curApplication.SyncApplicationId)).ToList()
            If Not logList Is Nothing Then
                Dim sb As New StringBuilder()
                For Each logItem As ISyncLogsForRead In logList
                    ' Entries carrying either key get a form that shows both ids, with "-" in
                    ' place of the missing one. Entries with no keys get the short form
                    ' "[date][Action: x]: message".
                    If (Not String.IsNullOrEmpty(logItem.InternalPKValue)) Or (Not String.IsNullOrEmpty(logItem.ExternalPKValue)) Then
                        sb.AppendFormat("[{0}][Action: {1}][ZALNETIA ID: {2}, JIRA ID: {3}]: {4}{5}", logItem.DateCreated, logItem.SyncAction, IIf(String.IsNullOrEmpty(logItem.InternalPKValue), "-", logItem.InternalPKValue),
                                                                                          IIf(String.IsNullOrEmpty(logItem.ExternalPKValue), "-", logItem.ExternalPKValue), logItem.Message, Environment.NewLine)
                    Else
                        sb.AppendFormat("[{0}][Action: {1}]: {2}{3}", logItem.DateCreated, logItem.SyncAction, logItem.Message, Environment.NewLine)
                    End If
                Next
                ' The save dialog is resolved from the container like the other windows. The
                ' filter string comes from resources.
                Dim exportFile As Microsoft.Win32.SaveFileDialog = ConfigurationToolApplication.GetInstance(Of Microsoft.Win32.SaveFileDialog)
                exportFile.Filter = My.Resources.ExportLogExtension
                ' ShowDialog returns a nullable Boolean. The file is written only when the user
                ' confirms a name.
                If exportFile.ShowDialog().Value Then
                    Using writer As New System.IO.StreamWriter(exportFile.FileName)
                        writer.Write(sb)
                    End Using
                End If
            End If
        End If
    End Sub

    Private Sub CopySelectedMenuItem_Click(sender As Object, e As RoutedEventArgs)
        If dgdSyncLog.SelectedItem IsNot Nothing Then
            ' Rows in the log grid are ISyncLogsForRead because FilterLog binds only those, so the
            ' cast holds for any selected row.
            Clipboard.SetDataObject(DirectCast(dgdSyncLog.SelectedItem, ISyncLogsForRead).Message)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the local key table of one application from the remote side, on a worker thread.
    ''' Missing top-level pairs are added, missing child pairs under them are added, and local pairs
    ''' the remote side no longer reports are queued for deletion. UI work is sent back through the
    ''' Dispatcher.
    ''' </summary>
    Private Sub RestoreSyncKeys(ByVal application As SyncApplications)
        Try
            ' Scoped registrations resolved while this SimpleInjector scope is open share the
            ' scope and end with it.
            Using injectScope As Scope = ConfigurationToolApplication.GetLifetimeScope()
                _applicationSettingsData.UpdateData()

                ' The application is looked up again by id after the reload, because the instance
                ' from the combo box belongs to the previous data load.
                Dim changableApp As ISyncApplications = _applicationSettingsData.SyncApplications.FirstOrDefault(Function(x) (x.SyncApplicationId = application.SyncApplicationId))
                If changableApp IsNot Nothing Then

                    Dim zalnetiaSyncManager As IQACSyncManager = ConfigurationToolApplication.GetInstance(Of IQACSyncManager)()
                    zalnetiaSyncManager.Initialize(changableApp.SyncApplicationId)
                    ' The remote list of synchronized pairs is materialized once, because it
                    ' drives the add pass and the deletion check.
                    Dim syncKeysList As List(Of ISyncKeys) = zalnetiaSyncManager.GetSynchronizedKeys().ToList()

                    Dim syncKeyManager As ISyncKeyManager = ConfigurationToolApplication.GetInstance(Of ISyncKeyManager)()
                    syncKeyManager.Initialize(changableApp.SyncApplicationId)
                    For Each syncKey As ISyncKeys In syncKeysList
                        ' A pair that exists remotely but not locally is added as a top-level key.
                        ' ParentKeyId is cleared, and ChildType -1 marks it as top-level.
                        If Not (changableApp.SyncKeys.Any(Function(x) ((x.InternalPKValue = syncKey.InternalPKValue) And (x.ExternalPKValue = syncKey.ExternalPKValue)))) Then
                            syncKey.ParentKeyId = Nothing
                            syncKey.ChildType = -1
                            DirectCast(changableApp.SyncKeys, System.Data.Linq.EntitySet(Of SyncKeys)).Add(DirectCast(syncKey, SyncKeys))
                        End If
                        ' Changes are submitted before the lookup below, which expects a ChildType
                        ' -1 record for this pair. First throws if none exists, and the outer
                        ' catch reports it.
                        _settingsAccess.SettingsSubmitChanges()

                        Dim sk As ISyncKeys = changableApp.SyncKeys.First(Function(x) ((x.InternalPKValue = syncKey.InternalPKValue) And (x.ExternalPKValue = syncKey.ExternalPKValue) And (x.ChildType = -1)))
                        ' The child items of the remote item are fetched so they can be recorded
                        ' as child keys under sk.
                        Dim SyncObjects As List(Of ISyncObject) = zalnetiaSyncManager.GetChildItemsForItem(zalnetiaSyncManager.GetEmptySyncObject(syncKey.InternalPKValue), 0)
                        For Each so As ISyncObject In SyncObjects
                            Dim originalId As String = so.GetFieldValue("OriginalId")
                            ' A child is recorded only if it has a nonzero OriginalId and a
                            ' creation date. A non-numeric OriginalId makes Integer.Parse throw,
                            ' which ends the repair through the outer catch.
                            If (Not String.IsNullOrWhiteSpace(originalId)) AndAlso Integer.Parse(originalId) <> 0 Then
                                Dim dateGeneration As String = so.GetFieldValue("DateCreated")
                                If (Not String.IsNullOrWhiteSpace(dateGeneration)) Then
                                    ' The duplicate check matches the pair and the parent key, so
                                    ' the same child under a different parent is still added.
                                    If Not changableApp.SyncKeys.Any(Function(x) ((x.InternalPKValue = so.SyncObjectId) And (x.ExternalPKValue = originalId) And (x.ParentKeyId.HasValue) AndAlso (x.ParentKeyId.Value = sk.SyncKeyId))) Then
                                        ' Child keys use ChildType 0 and point at the top-level
                                        ' key through ParentKeyId. The removal pass depends on
                                        ' that marker.
                                        Dim NewKey As New SyncKeys With {
                                                .SyncApplicationId = changableApp.SyncApplicationId,
                                                .InternalPKValue = so.SyncObjectId,
                                                .ExternalPKValue = originalId,
                                                .ParentKeyId = sk.SyncKeyId,
                                                .DateCreated = DateTime.Parse(dateGeneration),
                                                .DateUpdated = so.DateUpdated.DateTime,
                                                .ChildType = 0}
                                        DirectCast(changableApp.SyncKeys, System.Data.Linq.EntitySet(Of SyncKeys)).Add(NewKey)
                                        ' Each child is submitted on its own, so children already
                                        ' added remain stored if a later item fails.
                                        _settingsAccess.SettingsSubmitChanges()
                                    End If
                                End If
                            End If
                        Next
                    Next

                    ' remove unexisting pair
                    For Each s As ISyncKeys In changableApp.SyncKeys
                        ' Child keys are checked one by one against the remote side and kept only
                        ' if GetChildItem still returns the item. They skip the top-level
                        ' comparison below.
                        If (s.ParentKeyId.HasValue) AndAlso s.ParentKeyId.Value <> 0 AndAlso s.ChildType = 0 Then
                            Dim so As ISyncObject = zalnetiaSyncManager.GetChildItem(s.InternalPKValue, String.Empty, 0)
                            If so IsNot Nothing Then
                                Continue For
                            End If
                            syncKeyManager.DeleteSyncKeyOnSubmit(s)
                            Continue For
                        End If
                        ' A non-child key is dropped when its pair is no longer among the remote
                        ' synchronized keys. The deletions are only queued here.
                        If Not syncKeysList.Any(Function(c) ((c.InternalPKValue = s.InternalPKValue) And (c.ExternalPKValue = s.ExternalPKValue))) Then
                            syncKeyManager.DeleteSyncKeyOnSubmit(s)
                        End If
                    Next
                    ' One submit applies all deletions queued in the loop above.
                    _settingsAccess.SettingsSubmitChanges()
                End If

                _applicationSettingsData.UpdateData()

                ' The worker thread cannot touch controls, so clearing the busy indicator and
                ' rebinding are queued on the UI thread.
                Me.Dispatcher.BeginInvoke(CType(Sub()
                                                    BusyIndicator.IsBusy = False

                                                    UpdateDatagridsData()

                                                    FilterLog()
                                                End Sub, [Delegate]))
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
            ' Whatever failed, the busy indicator is cleared on the UI thread so the window
            ' becomes usable again.
            Me.Dispatcher.BeginInvoke(CType(Sub()
                                                BusyIndicator.IsBusy = False
                                            End Sub, [Delegate]))
        End Try
    End Sub

    ''' <summary>
    ''' Runs one manual sync of the selected application after two checks: a confirmation when its
    ''' key table is empty, and a check that the service is stopped.
    ''' </summary>
    Private Sub SyncNowMenuItem_OnClick(sender As Object, e As RoutedEventArgs) Handles ActionsButton.Click
        Dim curApp As SyncApplications = TryCast(ApplicationComboBox.SelectedItem, SyncApplications)
        If curApp Is Nothing Then
            Return
        End If

        ' An empty keys grid leads to a prompt suggesting a repair first. Cancel aborts, and OK
        ' continues with the sync.
        If dgdSyncKeys.ItemsSource IsNot Nothing AndAlso dgdSyncKeys.ItemsSource.OfType(Of SyncKeys).Count() = 0 Then
            Dim toRunSync As MessageBoxResult = MessageBox.Show("The 'Synchronized Items' table is empty. Perhaps you should cancel the current operation and click the 'Repair Database' button. Proceed?",
                                            My.Resources.MainWindowTitle, MessageBoxButton.OKCancel, MessageBoxImage.Question)
            If toRunSync = MessageBoxResult.Cancel Then
                Return
            End If
        End If

        ' The busy indicator goes up before the service check, so that check has to lower it again
        ' on its early return.
        BusyIndicator.IsBusy = True
        BusyIndicator.BusyContent = "Synchronizing. This may take some time. Please wait."

        If _serviceUtils.IsServiceRun Then
            MessageBox.Show("Please stop the running service first.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
            BusyIndicator.IsBusy = False
            Return
        End If

        ' The sync runs on a thread-pool task so the window stays responsive. The task is not
        ' awaited, and it reports back through the Dispatcher.
        Task.Factory.StartNew(Sub() RunSyncOne(curApp))
    End Sub

    ''' <summary>
    ''' Runs the sync for one application inside a container scope. It then returns to the UI thread
    ''' to reload data, switch to the log tab and confirm, or to show an error that depends on the
    ''' exception type.
    ''' </summary>
    Private Sub RunSyncOne(ByVal syncApp As SyncApplications)
        Try
            Using injectScope As Scope = ConfigurationToolApplication.GetLifetimeScope()
                Dim syncRunner As SyncRunner = ConfigurationToolApplication.GetInstance(Of SyncRunner)()
                syncRunner.Application = syncApp
                ' The progress callback is empty, so no progress reaches the UI during the run.
                syncRunner.Sync(Sub(message As String)
                                End Sub)
            End Using
            ' Every UI update after the sync is queued through the Dispatcher, because this method
            ' runs on a worker thread.
            Me.Dispatcher.BeginInvoke(CType(Sub()
                                                BusyIndicator.IsBusy = False

                                                UpdateDatagridsData()
                                                tabSyncLog.IsSelected = True
                                                ' Scrolls to the last row of the grid's current
                                                ' binding. FilterLog then rebinds the grid with the
                                                ' fresh logs.
                                                If dgdSyncLog.ItemsSource IsNot Nothing AndAlso dgdSyncLog.ItemsSource.Cast(Of ISyncLogsForRead).Count > 0 Then
                                                    dgdSyncLog.ScrollIntoView(dgdSyncLog.ItemsSource.Cast(Of Object).ElementAtOrDefault(dgdSyncLog.ItemsSource.Cast(Of ISyncLogsForRead).Count - 1))
                                                End If
                                                FilterLog()
                                                MessageBox.Show(Me, "Synchronization completed. You can view the results in the synchronization log.",
                                                                My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Information, MessageBoxResult.OK)
                                            End Sub, [Delegate]))
        Catch e As ZalnetiaException
            ' The two connection-specific catches show the same message, each naming a different
            ' connection whose settings should be checked.
            Me.Dispatcher.BeginInvoke(CType(Sub()
                                                BusyIndicator.IsBusy = False
                                                MessageBox.Show(String.Format("Unable to run synchronization. Please check your {0} connection settings and try again.", "ALM/QAComplete"),
                                                                            My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Error)
                                            End Sub, [Delegate]))
        Catch e As RestException
            Me.Dispatcher.BeginInvoke(CType(Sub()
                                                BusyIndicator.IsBusy = False
                                                MessageBox.Show(String.Format("Unable to run synchronization. Please check your {0} connection settings and try again.", "JIRA"),
                                                                            My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Error)
                                            End Sub, [Delegate]))
        Catch ex As Exception
            ' Any other failure is shown with its own message appended.
            Me.Dispatcher.BeginInvoke(CType(Sub()
                                                BusyIndicator.IsBusy = False
                                                MessageBox.Show("Unable to run synchronization. " & ex.Message,
                                                                            My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Error)
                                            End Sub, [Delegate]))
        End Try
    End Sub

    ''' <summary>
    ''' Starts a key repair for the selected application on a worker task. With nothing selected it
    ''' does nothing.
    ''' </summary>
    Private Sub RepairDbMenuItem_Click(sender As Object, e As RoutedEventArgs)
        Dim changableApp As SyncApplications = TryCast(ApplicationComboBox.SelectedItem, SyncApplications)
        If changableApp Is Nothing Then
            Return
        End If

        BusyIndicator.IsBusy = True
        BusyIndicator.BusyContent = "Please wait..."
        ' The actions dropdown is closed first so it does not stay open over the busy indicator.
        ActionsButton.IsOpen = False
        Task.Factory.StartNew(Sub() RestoreSyncKeys(changableApp))
    End Sub

#End Region

End Class
