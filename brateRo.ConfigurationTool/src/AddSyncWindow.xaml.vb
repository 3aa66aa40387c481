Imports System
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Linq
Imports System.Reflection
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports brateRo.Common.Utils
Imports CommonData = brateRo.Common.Data
Imports CommonDataInt = brateRo.Common.Interfaces.Data
Imports Constants = brateRo.Common.Interfaces.Constants

Public Class AddSyncWindow

    ''' <summary>
    ''' The blank, active ("Y") application the form edits. Window_Loaded makes it the grid's
    ''' DataContext, and OkButton_Click replaces it with the object AddSyncApplicationItem returns,
    ''' so later steps use its assigned SyncApplicationId.
    ''' </summary>
    Private m_newSyncApp As CommonDataInt.ISyncApplications = New CommonData.SyncApplications With {.Name = "", .Description = "", .IsActive = "Y"}

    Private ReadOnly m_applicationSettingsData As Interfaces.IApplicationSettingsData
    Private ReadOnly m_settingsAccess As Common.Interfaces.ISettingsAccess

    Public Sub New(applicationSettingsData As Interfaces.IApplicationSettingsData,
                   settingsAccess As Common.Interfaces.ISettingsAccess)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_applicationSettingsData = applicationSettingsData
        m_settingsAccess = settingsAccess

        ' Existing applications are offered as templates. Leaving the box unselected makes OK
        ' create default settings instead of copying.
        SettingsCopyComboBox.ItemsSource = m_applicationSettingsData.SyncApplications
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub LoadWorkflowButton_Click(sender As Object, e As RoutedEventArgs) Handles LoadWorkflowButton.Click
        Dim fileDialog = ConfigurationToolApplication.GetInstance(Of Microsoft.Win32.OpenFileDialog)()
        fileDialog.Filter = My.Resources.JiraWorkflowExtensionName


        ' ShowDialog returns a nullable Boolean that is True when a file was chosen. Only the path
        ' is kept here; the file is read when OK is pressed.
        If fileDialog.ShowDialog().Value Then
            Try
                FileNameTextBlock.Text = fileDialog.FileName
                FileNameTextBlock.ToolTip = fileDialog.FileName
            Catch ex As Exception
                MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
            End Try

        End If
    End Sub

    Private Sub OkButton_Click(sender As Object, e As RoutedEventArgs) Handles OkButton.Click
        ' Pushing both boxes' text into m_newSyncApp here brings the bound object and its
        ' validation state up to date before the error checks. Any error returns and leaves the
        ' window open without saving.
        NameTextBox.GetBindingExpression(TextBox.TextProperty).UpdateSource()
        DescriptionTextBox.GetBindingExpression(TextBox.TextProperty).UpdateSource()

        If Validation.GetHasError(NameTextBox) Then Return
        If Validation.GetHasError(DescriptionTextBox) Then Return

        Try

            ' The application row is saved first, so its SyncApplicationId exists for the
            ' settings, copies and workflow nodes that follow.
            m_newSyncApp = m_settingsAccess.AddSyncApplicationItem(m_newSyncApp)

            ' Without a template, default settings are created for each of the three access
            ' levels.
            If SettingsCopyComboBox.SelectedItem Is Nothing Then
                AddSyncSettings(m_newSyncApp.SyncApplicationId, Constants.SettingsAccessLevel.ProfileSetting)
                AddSyncSettings(m_newSyncApp.SyncApplicationId, Constants.SettingsAccessLevel.ZALNETIASetting)
                AddSyncSettings(m_newSyncApp.SyncApplicationId, Constants.SettingsAccessLevel.JiraSetting)

            Else
                ' Combo items must be the concrete CommonData.SyncApplications type; any other
                ' type throws, and the Catch below shows the message.
                Dim selectedApp = DirectCast(SettingsCopyComboBox.SelectedItem, CommonData.SyncApplications)

                For Each syncSetting In selectedApp.SyncSettings
                    ' The template's DateOfLastBeginSync is not copied, so the new application
                    ' starts without that setting. Every other setting keeps its value and access
                    ' level.
                    If syncSetting.SettingCode = "DateOfLastBeginSync" Then Continue For

                    ' The interface collection is cast to the EntitySet so that Add attaches the
                    ' new child to m_newSyncApp. Nothing reaches the database until
                    ' SettingsSubmitChanges.
                    DirectCast(m_newSyncApp.SyncSettings, EntitySet(Of CommonData.SyncSettings)).Add(New CommonData.SyncSettings With
                                                 {.SettingCode = syncSetting.SettingCode,
                                                  .SettingValue = syncSetting.SettingValue,
                                                  .AccessLevel = syncSetting.AccessLevel,
                                                  .DateCreated = DateTime.Now,
                                                  .DateUpdated = DateTime.Now})
                Next

                For Each syncMapping In selectedApp.SyncMappings
                    DirectCast(m_newSyncApp.SyncMappings, EntitySet(Of CommonData.SyncMappings)).Add(New CommonData.SyncMappings With
                                                  {.DateCreated = DateTime.Now,
                                                   .DateUpdated = DateTime.Now,
                                                   .ExternalFieldKey = syncMapping.ExternalFieldKey,
                                                   .ExternalFieldName = syncMapping.ExternalFieldName,
                                                   .ExternalFieldType = syncMapping.ExternalFieldType,
                                                   .FieldType = syncMapping.FieldType,
                                                   .InternalFieldKey = syncMapping.InternalFieldKey,
                                                   .InternalFieldName = syncMapping.InternalFieldName,
                                                   .IsNoteMapping = syncMapping.IsNoteMapping,
                                                   .SyncDirection = syncMapping.SyncDirection})
                Next

                For Each syncTextMapping In selectedApp.SyncLookupMappings
                    DirectCast(m_newSyncApp.SyncLookupMappings, EntitySet(Of CommonData.SyncLookupMappings)).Add(New CommonData.SyncLookupMappings With
                                                        {.DateCreated = DateTime.Now,
                                                         .DateUpdated = DateTime.Now,
                                                         .ExternalFieldKey = syncTextMapping.ExternalFieldKey,
                                                         .ExternalFieldValue = syncTextMapping.ExternalFieldValue,
                                                         .InternalFieldKey = syncTextMapping.InternalFieldKey,
                                                         .InternalFieldValue = syncTextMapping.InternalFieldValue,
                                                         .IsUser = syncTextMapping.IsUser})
                Next

                For Each workflowNode In selectedApp.JiraWorkflowNodes
                    ' Unlike the other copied children, workflow nodes also get SyncApplicationId
                    ' set explicitly to the new application's id.
                    DirectCast(m_newSyncApp.JiraWorkflowNodes, EntitySet(Of CommonData.JiraWorkflowNodes)).Add(New CommonData.JiraWorkflowNodes With
                                                       {.ArcId = workflowNode.ArcId,
                                                        .ArcName = workflowNode.ArcName,
                                                        .EndNodeId = workflowNode.EndNodeId,
                                                        .EndNodeName = workflowNode.EndNodeName,
                                                        .EndStatusId = workflowNode.EndStatusId,
                                                        .StartNodeId = workflowNode.StartNodeId,
                                                        .StartNodeName = workflowNode.StartNodeName,
                                                        .StartStatusId = workflowNode.StartStatusId,
                                                        .SyncApplicationId = m_newSyncApp.SyncApplicationId})

                Next

                ' One submit writes all copied rows together. The default branch needs none
                ' because each setting goes through InsertSettingItem.
                m_settingsAccess.SettingsSubmitChanges()


            End If

            ' An empty path means no workflow file was picked. Otherwise the application's
            ' existing nodes, including any just copied from a template, are deleted before the
            ' file's nodes are saved, so the file's workflow replaces them rather than adding to
            ' them.
            If FileNameTextBlock.Text.Length > 0 Then
                Dim jiraWorkflow = brateRo.Common.Utils.JiraWorkflowUtils.GetJiraWorkflowFromFile(FileNameTextBlock.Text, m_newSyncApp.SyncApplicationId)
                m_settingsAccess.DeleteJiraWorkflowNodes(m_newSyncApp.SyncApplicationId)
                m_settingsAccess.SaveWorkflowNodes(m_newSyncApp.SyncApplicationId, jiraWorkflow)
            End If

            ' Reached only when every save succeeded. A failure anywhere above shows the message
            ' and keeps the window open with the entered values.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one setting per name defined for the level. Each gets a default value when its name
    ''' is recognised and an empty string otherwise. For ZALNETIASetting, "SyncManagerName"
    ''' lowercases to "syncmanagername" and gets "ZALNETIA", while "EntityName" gets "Bugs".
    ''' </summary>
    Private Sub AddSyncSettings(appId As Integer, level As Constants.SettingsAccessLevel)
        Dim appName As String = String.Empty
        Dim settingNames As List(Of String) = Nothing
        Dim culture As String = String.Empty
        Dim entityName As String = String.Empty

        Select Case level
            Case Constants.SettingsAccessLevel.ProfileSetting
                settingNames = GetSyncSettings(GetType(Constants.ProfileSyncSettings))
            Case Constants.SettingsAccessLevel.ZALNETIASetting
                culture = "en-US"
                settingNames = GetSyncSettings(GetType(ZALNETIA.My.Resources.ZALNETIASyncSettings))
                appName = "ZALNETIA"
                entityName = "Bugs"
            Case Constants.SettingsAccessLevel.JiraSetting
                culture = "en-US"
                settingNames = Constants.JiraSyncSettings.GetSettingsList
                appName = "JIRA"
                entityName = "Bug"
        End Select

        ' A level not handled above leaves settingNames Nothing, so nothing is inserted.
        If settingNames Is Nothing Then Return

        For Each settingName In settingNames
            Dim item As String = String.Empty
            ' Names are compared lowercased, so any casing matches. Each name equals at most one
            ' literal, so the order of these separate If lines does not matter.
            If settingName.ToLower = "syncmanagername" Then item = appName
            If settingName.ToLower = "cultureinfoname" Then item = culture
            ' The Integer 10000 is converted to the String "10000" on assignment.
            If settingName.ToLower = "cutoffsynclogsafterthisnumberofrecords" Then item = 10000
            If settingName.ToLower = "entityname" Then item = entityName
            If settingName.ToLower = "jirawsdllink" Then item = "https://[jira server host]/"
            If settingName.ToLower = "syncing-externalmask" Then item = "https://[jira server host]/browse/{CustomX}"
            If settingName.ToLower = "syncing-bugtrackername" Then item = "JIRA"
            If settingName.ToLower = "syncdirection" Then item = "Both"

            m_settingsAccess.InsertSettingItem(appId, settingName, item, level)
        Next
    End Sub

    ''' <summary>
    ''' Collects setting names from a type's member values, not its member names. It takes the
    ''' values of String properties first, then the values of literal String constants, both read
    ''' with a Nothing target. Cast(Of String) turns the Object values into the returned list of
    ''' strings.
    ''' </summary>
    Private Function GetSyncSettings(classType As Type) As List(Of String)

        Dim properties = classType.GetProperties()
        ' Resource classes name their settings in properties, ProfileSyncSettings in constants.
        Return (From prop In properties
                Where prop.PropertyType Is GetType(String)
                Select (prop.GetValue(Nothing, Nothing))).Concat(
                From fld In classType.GetFields() Where fld.IsLiteral AndAlso fld.FieldType Is GetType(String) Select fld.GetValue(Nothing)).Cast(Of String).ToList
    End Function

    ''' <summary>
    ''' Setting the DataContext here points the grid's bindings at m_newSyncApp, the object OK later
    ''' saves.
    ''' </summary>
    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs)
        AddApplicationGrid.DataContext = m_newSyncApp
    End Sub


    Private Sub AddSyncHelp_MouseDown(sender As Object, e As MouseButtonEventArgs)

        ' Opens the help link stored in the application settings with its default handler.
        Process.Start(My.Settings.LinkToAddSyncHelp)

    End Sub
End Class
