Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.ConfigurationTool.Resources
Imports brateRo.ConfigurationTool.ViewModels
Imports Constants = brateRo.Common.Interfaces.Constants
Imports ZalnetiaSettings = brateRo.ZALNETIA.My.Resources.ZALNETIASyncSettings

''' <summary>
''' Profile editor, opened by SyncManagerWindow inside a lifetime scope of its own. The controls
''' edit the profile's entities in place (name, description, active flag, setting rows, mappings
''' and lookup mappings) and OK stores them through ISettingsAccess. The passwords and the sync
''' direction are stored by their view models as soon as they change.
''' </summary>
Partial Public Class SyncSettingsWindow

    Private ReadOnly m_settingsAccess As ISettingsAccess
    Private ReadOnly m_profileSettingsData As IProfileSettingsData
    Private ReadOnly m_jiraConnectionFactory As IJiraConnectionFactory
    Private ReadOnly m_proxyManager As IProxyManager

    Private m_mappings As ObservableCollection(Of SyncMappings)
    Private m_lookups As List(Of SyncLookupMappings)
    Private m_shownMapping As SyncMappings
    Private ReadOnly m_deletedMappings As New List(Of SyncMappings)
    Private ReadOnly m_deletedLookups As New List(Of SyncLookupMappings)
    Private m_lookupsLoaded As Boolean

    ''' <summary>
    ''' Gets or sets the profile to edit. It must be set before the window is shown.
    ''' </summary>
    Public Property Profile As SyncApplications

    Public Sub New(settingsAccess As ISettingsAccess, profileSettingsData As IProfileSettingsData,
                   jiraConnectionFactory As IJiraConnectionFactory, proxyManager As IProxyManager)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_settingsAccess = settingsAccess
        m_profileSettingsData = profileSettingsData
        m_jiraConnectionFactory = jiraConnectionFactory
        m_proxyManager = proxyManager
    End Sub

    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs)
        GeneralGrid.DataContext = Profile
        ' The items follow the index order of SyncDirectionViewModel: Both, ToInternal, ToExternal.
        SyncDirectionComboBox.ItemsSource = {Constants.SyncDirections.ToBoth, Constants.SyncDirections.ToInternal, Constants.SyncDirections.ToExternal}.Select(Function(x) Constants.SyncDirections.Text(x)).ToList()
        SyncDirectionComboBox.DataContext = New SyncDirectionViewModel(GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.SyncDirection), m_settingsAccess)
        CutOffLogsTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.CutOffSyncLogsAfterThisNumberOfRecords)
        MaxAttachmentSizeTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.MaxAttachmentSize)

        ZalnetiaUrlTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.psWSWebReferenceUrl)
        ZalnetiaAppCodeTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.psWSAppCode)
        ZalnetiaDeptIdTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.psWSDeptId)
        ZalnetiaProjIdTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.psWSProjId)
        ZalnetiaUserIdTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.psWSUserId)
        ZalnetiaPasswordBox.DataContext = New PasswordViewModel(GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.psWSPassCode), m_settingsAccess)
        ZalnetiaEntityTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.EntityName)
        ZalnetiaExternalMaskTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.SyncingExternalMask)
        ZalnetiaBugTrackerTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ZALNETIASetting, ZalnetiaSettings.SyncingBugTrackerName)

        JiraUrlTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.JiraSetting, Constants.JiraSyncSettings.JiraWSDLLink)
        JiraLoginTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.JiraSetting, Constants.JiraSyncSettings.JiraLogin)
        JiraPasswordBox.DataContext = New PasswordViewModel(GetSetting(Constants.SettingsAccessLevel.JiraSetting, Constants.JiraSyncSettings.JiraPassword), m_settingsAccess)
        JiraProjectComboBox.DataContext = GetSetting(Constants.SettingsAccessLevel.JiraSetting, Constants.JiraSyncSettings.JiraProjectPKey)
        JiraIssueTypeComboBox.DataContext = GetSetting(Constants.SettingsAccessLevel.JiraSetting, Constants.JiraSyncSettings.EntityName)

        EmailFromTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.EmailFrom)
        EmailToTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.EmailTo)
        EmailServerTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.EmailServerHostName)
        EmailUserNameTextBox.DataContext = GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.EmailServerUserName)
        EmailPasswordBox.DataContext = New PasswordViewModel(GetSetting(Constants.SettingsAccessLevel.ProfileSetting, Constants.ProfileSyncSettings.EmailServerPassword), m_settingsAccess)

        ' Note mappings are listed with the others; the Note column tells them apart.
        m_mappings = New ObservableCollection(Of SyncMappings)(Profile.SyncMappings)
        AddHandler m_mappings.CollectionChanged, AddressOf Mappings_CollectionChanged
        m_lookups = Profile.SyncLookupMappings.ToList()
        FieldTypeColumn.ItemsSource = GetType(Constants.FieldType).GetFields().Where(Function(x) x.IsLiteral).Select(Function(x) CStr(x.GetValue(Nothing))).ToList()
        ' Until the field lists are loaded the grid is read-only and offers the stored names.
        InternalFieldColumn.ItemsSource = m_mappings.Select(Function(x) x.InternalFieldName).Distinct().ToList()
        ExternalFieldColumn.ItemsSource = m_mappings.Select(Function(x) x.ExternalFieldName).Distinct().ToList()
        MappingsDataGrid.ItemsSource = m_mappings
    End Sub

    ''' <summary>
    ''' Returns the profile's setting row. A row the profile lacks is added to it empty, and is
    ''' stored with the next save.
    ''' </summary>
    Private Function GetSetting(level As Constants.SettingsAccessLevel, code As String) As SyncSettings
        Dim setting As SyncSettings = Profile.SyncSettings.FirstOrDefault(Function(x) x.AccessLevel = level AndAlso x.SettingCode = code)
        If setting Is Nothing Then
            setting = New SyncSettings With {.SettingCode = code, .SettingValue = String.Empty, .AccessLevel = level,
                                             .DateCreated = DateTime.Now, .DateUpdated = DateTime.Now}
            Profile.SyncSettings.Add(setting)
        End If
        Return setting
    End Function

#Region " Mappings "

    Private Sub Mappings_CollectionChanged(sender As Object, e As NotifyCollectionChangedEventArgs)
        If e.NewItems IsNot Nothing Then
            For Each mapping As SyncMappings In e.NewItems
                mapping.SyncApplicationId = Profile.SyncApplicationId
                mapping.SyncDirection = String.Empty
            Next
        End If
        ' Rows not yet stored have id 0 and need no delete.
        If e.OldItems IsNot Nothing Then
            m_deletedMappings.AddRange(e.OldItems.Cast(Of SyncMappings)().Where(Function(x) x.SyncMappingId <> 0))
        End If
    End Sub

    Private Sub Lookups_CollectionChanged(sender As Object, e As NotifyCollectionChangedEventArgs)
        If e.NewItems IsNot Nothing Then
            ' User rows belong to no field mapping and carry "_" as both keys.
            Dim isUser As Boolean = m_shownMapping.FieldType = Constants.FieldType.UserType
            For Each lookup As SyncLookupMappings In e.NewItems
                lookup.SyncApplicationID = Profile.SyncApplicationId
                lookup.IsUser = isUser
                lookup.InternalFieldKey = If(isUser, "_", m_shownMapping.InternalFieldKey)
                lookup.ExternalFieldKey = If(isUser, "_", m_shownMapping.ExternalFieldKey)
                m_lookups.Add(lookup)
            Next
        End If
        If e.OldItems IsNot Nothing Then
            For Each lookup As SyncLookupMappings In e.OldItems
                m_lookups.Remove(lookup)
                If lookup.SyncLookupMappingId <> 0 Then m_deletedLookups.Add(lookup)
            Next
        End If
    End Sub

    Private Sub MappingsDataGrid_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles MappingsDataGrid.SelectionChanged
        ShowLookups(TryCast(MappingsDataGrid.SelectedItem, SyncMappings))
    End Sub

    ''' <summary>
    ''' Lists the value pairs of a lookup-type mapping (its own rows) or of a User mapping (the
    ''' profile's user rows), offering the values the loaded lookups hold for its type.
    ''' </summary>
    Private Sub ShowLookups(mapping As SyncMappings)
        m_shownMapping = mapping
        LookupMappingsDataGrid.ItemsSource = Nothing
        LookupMappingsDataGrid.IsEnabled = False
        If mapping Is Nothing Then Return
        Dim isUser As Boolean = mapping.FieldType = Constants.FieldType.UserType
        If Not (isUser OrElse Constants.FieldType.IsLookupType(mapping.FieldType)) Then Return
        SetMappingKeys(mapping)
        ' Value pairs are keyed by the fields of the mapping, so a mapping without both keys has none.
        If Not isUser AndAlso (String.IsNullOrEmpty(mapping.InternalFieldKey) OrElse String.IsNullOrEmpty(mapping.ExternalFieldKey)) Then Return

        Dim shownLookups As New ObservableCollection(Of SyncLookupMappings)(m_lookups.Where(Function(x) If(isUser, x.IsUser, Not x.IsUser AndAlso x.InternalFieldKey = mapping.InternalFieldKey AndAlso x.ExternalFieldKey = mapping.ExternalFieldKey)))
        AddHandler shownLookups.CollectionChanged, AddressOf Lookups_CollectionChanged
        LookupMappingsDataGrid.Resources("InternalLookupValues") = ToItems(GetInternalValues(mapping))
        LookupMappingsDataGrid.Resources("ExternalLookupValues") = ToItems(GetExternalValues(mapping))
        LookupMappingsDataGrid.ItemsSource = shownLookups
        LookupMappingsDataGrid.IsEnabled = True
    End Sub

    Private Function GetInternalValues(mapping As SyncMappings) As IEnumerable(Of KeyValuePair(Of String, String))
        If Not m_lookupsLoaded Then Return Nothing
        Select Case mapping.FieldType
            Case Constants.FieldType.StatusType
                Return m_profileSettingsData.ZALNETIAStatuses.Select(Function(x) New KeyValuePair(Of String, String)(x, x))
            Case Constants.FieldType.UserType
                Return m_profileSettingsData.ZALNETIAUsers
        End Select
        Return Nothing
    End Function

    Private Function GetExternalValues(mapping As SyncMappings) As IEnumerable(Of KeyValuePair(Of String, String))
        If Not m_lookupsLoaded Then Return Nothing
        Select Case mapping.FieldType
            Case Constants.FieldType.StatusType
                Return m_profileSettingsData.JIRAStatuses
            Case Constants.FieldType.PriorityType
                Return m_profileSettingsData.JIRAPriorities
            Case Constants.FieldType.ResolutionType
                Return m_profileSettingsData.JIRAResolutions
            Case Constants.FieldType.UserType
                Return m_profileSettingsData.JIRAUsers
        End Select
        Dim metadata As IFieldMetadata = Nothing
        If m_profileSettingsData.JIRAMetadata.TryGetValue(mapping.ExternalFieldKey, metadata) Then
            Return metadata.AllowedValuesAsDictionary()
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The names are shown; TextSearch.TextPath puts the key into the stored value.
    ''' </summary>
    Private Shared Function ToItems(values As IEnumerable(Of KeyValuePair(Of String, String))) As List(Of ComboboxItem)
        If values Is Nothing Then Return New List(Of ComboboxItem)
        Return values.Select(Function(x) New ComboboxItem(x.Value, x.Key)).ToList()
    End Function

    ''' <summary>
    ''' Takes the keys of the chosen field names from the loaded field lists. Before the lists are
    ''' loaded the stored keys stay.
    ''' </summary>
    Private Sub SetMappingKeys(mapping As SyncMappings)
        Dim fields As IMappingFields = m_profileSettingsData.MappingFields
        If fields Is Nothing OrElse mapping.InternalFieldName Is Nothing OrElse mapping.ExternalFieldName Is Nothing Then Return
        Dim key As String = Nothing
        If fields.InternalFields.TryGetValue(mapping.InternalFieldName, key) Then mapping.InternalFieldKey = key
        If fields.ExternalFields.TryGetValue(mapping.ExternalFieldName, key) Then mapping.ExternalFieldKey = key
    End Sub

#End Region

#Region " Connection "

    ''' <summary>
    ''' Tests the JIRA connection with the values in the form (loading its projects), then loads
    ''' the field lists and lookups of both systems through IProfileSettingsData and checks the
    ''' stored mappings against the JIRA fields.
    ''' </summary>
    Private Sub CheckConnectionButton_Click(sender As Object, e As RoutedEventArgs) Handles CheckConnectionButton.Click
        Mouse.OverrideCursor = Cursors.Wait
        Try
            m_profileSettingsData.JIRAProjects = m_jiraConnectionFactory.TestConnectionAndLoadProjects(New Uri(JiraUrlTextBox.Text), JiraLoginTextBox.Text, JiraPasswordBox.Password, m_proxyManager.GetGlobalProxy())
            JiraProjectComboBox.ItemsSource = m_profileSettingsData.JIRAProjects.Select(Function(x) New ComboboxItem(x.Name, x.Key)).ToList()

            ' The values in the form are passed, so unsaved connection choices are used.
            m_profileSettingsData.UpdateMappingFieldsAndLookups(Profile.SyncApplicationId, ZalnetiaUrlTextBox.Text, JiraUrlTextBox.Text, ZalnetiaProjIdTextBox.Text,
                                                                JiraProjectComboBox.Text, ZalnetiaEntityTextBox.Text, JiraIssueTypeComboBox.Text)
            m_lookupsLoaded = True
            InternalFieldColumn.ItemsSource = m_profileSettingsData.MappingFields.InternalFields.Keys.ToList()
            ExternalFieldColumn.ItemsSource = m_profileSettingsData.MappingFields.ExternalFields.Keys.ToList()
            MappingsDataGrid.IsReadOnly = False
            MappingHintLabel.Visibility = Visibility.Collapsed
            ShowLookups(m_shownMapping)
            Mouse.OverrideCursor = Nothing

            MessageBox.Show(ValidationMessages.CheckConnectionTrue, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Information)
            If Not m_profileSettingsData.CheckMappings(Profile.SyncApplicationId) Then
                MessageBox.Show(InformationMessages.CorruptedFieldsFound, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
            End If
        Catch ex As Exception
            Mouse.OverrideCursor = Nothing
            MessageBox.Show(ValidationMessages.CheckConnectionFalse & Environment.NewLine & ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
        End Try
    End Sub

    Private Sub JiraProjectComboBox_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles JiraProjectComboBox.SelectionChanged
        Dim selectedProject = TryCast(JiraProjectComboBox.SelectedItem, ComboboxItem)
        If selectedProject Is Nothing Then Return
        Dim project As IProjectMetadata = m_profileSettingsData.JIRAProjects.First(Function(x) x.Key = CStr(selectedProject.Value))
        JiraIssueTypeComboBox.ItemsSource = project.IssueTypesList?.Select(Function(x) New ComboboxItem(x.Name, x.Name)).ToList()
    End Sub

    Private Sub ProxySettingsButton_Click(sender As Object, e As RoutedEventArgs) Handles ProxySettingsButton.Click
        Dim proxyWindow = ConfigurationToolApplication.GetInstance(Of ProxySettingsWindow)()
        proxyWindow.Owner = Me
        proxyWindow.SetupProfile(Profile, m_settingsAccess)
        proxyWindow.ShowDialog()
    End Sub

#End Region

#Region " Save "

    ''' <summary>
    ''' Runs one synchronization of the saved profile; the results are in the synchronization log.
    ''' </summary>
    Private Sub RunOnceButton_Click(sender As Object, e As RoutedEventArgs) Handles RunOnceButton.Click
        If Not ValidateAndSave() Then Return

        Dim runOnceDialog = ConfigurationToolApplication.GetInstance(Of RunOnceWaitDialog)()
        runOnceDialog.Profile = Profile
        runOnceDialog.Owner = Me
        runOnceDialog.ShowDialog()
        MessageBox.Show(InformationMessages.SyncCompleted, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Information)
    End Sub

    Private Sub OkButton_Click(sender As Object, e As RoutedEventArgs) Handles OkButton.Click
        If ValidateAndSave() Then Close()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
        ' SyncManagerWindow rereads the database when this window closes, which drops unsaved edits.
        Close()
    End Sub

    Private Function ValidateAndSave() As Boolean
        ' A row that breaks its validation rule stays in edit, so its commit fails.
        If Not MappingsDataGrid.CommitEdit(DataGridEditingUnit.Row, True) OrElse
           Not LookupMappingsDataGrid.CommitEdit(DataGridEditingUnit.Row, True) OrElse
           HasErrors(SettingsTabControl) Then
            MessageBox.Show(ValidationMessages.ValidationErrorsOccured, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
            Return False
        End If

        Try
            SaveProfile()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks the logical tree, so the fields of the tabs not shown are checked too.
    ''' </summary>
    Private Shared Function HasErrors(element As DependencyObject) As Boolean
        Return Validation.GetHasError(element) OrElse LogicalTreeHelper.GetChildren(element).OfType(Of DependencyObject)().Any(AddressOf HasErrors)
    End Function

    ''' <summary>
    ''' Removed rows are deleted, every edit of the profile, its settings and its stored rows is
    ''' submitted with the profile, then new mapping and lookup rows are inserted. Blank new rows
    ''' are left out.
    ''' </summary>
    Private Sub SaveProfile()
        For Each mapping In m_deletedMappings
            m_settingsAccess.DeleteMappingItemOnSubmit(mapping)
        Next
        For Each lookup In m_deletedLookups
            m_settingsAccess.DeleteLookupMappingItemOnSubmit(lookup)
        Next
        m_deletedMappings.Clear()
        m_deletedLookups.Clear()
        For Each mapping In m_mappings
            SetMappingKeys(mapping)
        Next

        m_settingsAccess.UpdateSyncApplicationItem(Profile)

        For Each mapping In m_mappings.Where(Function(x) x.SyncMappingId = 0 AndAlso x.InternalFieldName IsNot Nothing AndAlso x.ExternalFieldName IsNot Nothing)
            m_settingsAccess.InsertSyncMappingItem(mapping)
        Next
        For Each lookup In m_lookups.Where(Function(x) x.SyncLookupMappingId = 0 AndAlso Not String.IsNullOrEmpty(x.InternalFieldValue))
            m_settingsAccess.InsertSyncLookupMappingItem(lookup)
        Next
    End Sub

#End Region

End Class
