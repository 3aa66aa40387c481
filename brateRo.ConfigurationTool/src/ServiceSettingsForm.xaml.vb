' A WPF dialog for editing service launch settings: a grid of start/end time periods, a numeric
' interval, and the global proxy settings edited in a child window. The constructor reads the
' settings from a Settings.xml file, and the grid's Loaded handler pushes them into the form. Cell
' and row edit events validate input and keep two flags, editing and row validity. The editing
' flag disables OK, and the validity flag gates ValidateForm. On OK, ValidateForm checks the
' interval and strips blank rows, then SaveSettings normalizes and merges the periods through the
' settings manager, rebinds the grid and writes the result to the manager's default path.
Imports System.Linq
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Windows.Input

Imports brateRo.Common.Exceptions
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Sharp.Extensions
Imports brateRo.Common.Sharp.Model
Imports brateRo.Common.Utils
Imports brateRo.ZALNETIA
Imports System
Imports SimpleInjector


''' <summary>
''' Interaction logic for ServiceSettingsForm.xaml
''' </summary>
Public Class ServiceSettingsForm

	Private ReadOnly m_serviceSettingManager As IServiceSettingManager
	''' <summary>
	''' False after a cell or row edit fails validation, and True again after a successful or
	''' cancelled one; ValidateForm refuses to save while it is False.
	''' </summary>
	Private m_blnPeiodRowIsValid As Boolean
	''' <summary>
	''' True from BeginningEdit until a cell edit ends validly or is cancelled; while it is set, the
	''' OK button is disabled and the Delete key is ignored.
	''' </summary>
	Private m_blnEditing As Boolean
	Private m_serviceLaunchSetting As IServiceSettingsInfo
	''' <summary>
	''' The grid's ItemsSource; it is replaced whenever the grid is filled or saved, so edits and
	''' deletions act on whichever collection is current.
	''' </summary>
	Private m_periodCollection As ObservableCollection(Of IPeriod)
	''' <summary>
	''' Set by SaveSettings when the manager merged overlapping periods; the OK handler then keeps
	''' the window open so the merged list can be seen.
	''' </summary>
	Private m_periodIsMerdged As Boolean = False


	Public Sub New(serviceSettingManager As IServiceSettingManager)

		' This call is required by the designer.
		Me.InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

		m_serviceSettingManager = serviceSettingManager
		' Settings must be loaded here because the grid's Loaded handler fills the form from them.
		Me.ReadConfig()
		Me.SetFormAtCenter()
		m_blnPeiodRowIsValid = True
	End Sub

	Private Sub dgdTimeIntervalSettings_AutoGeneratingColumn(ByVal sender As Object, ByVal e As DataGridAutoGeneratingColumnEventArgs) Handles dgdTimeIntervalSettings.AutoGeneratingColumn
		' The two period time properties get no column. Every other property gets a text column
		' whose binding runs TimePeriodColumnRule, and StartTime and EndTime get resource headers
		' that CellEditEnding later matches to decide which property to update.
		Select Case e.Column.Header.ToString.ToLower
			Case "periodendtime", "periodstarttime"
				e.Cancel = True
			Case Else

				Dim d_Column = New DataGridTextColumn
				Dim valBinding = New Binding
				valBinding.ValidationRules.Add(New TimePeriodColumnRule())

				valBinding.Path = New PropertyPath(e.PropertyName)


				Select Case e.PropertyName.ToLower
					Case "starttime"
						d_Column.Header = My.Resources.StartTime
					Case "endtime"
						d_Column.Header = My.Resources.EndTime
				End Select

				d_Column.Binding = valBinding
				e.Column = d_Column
		End Select
	End Sub
	Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button_Ok.Click
		Try
			If ValidateForm() Then
				SaveSettings()
				' After a merge the window stays open showing the merged periods; pressing OK
				' again saves once more and closes if nothing else merges.
				If m_periodIsMerdged Then
					MessageBox.Show("Some periods overlapped and were merged.", My.Resources.MainWindowTitle, MessageBoxButton.OK,
									MessageBoxImage.Information)
				Else
					Me.Close()
				End If

			End If
		Catch ex As Exception
			' ValidateForm and SaveSettings report problems by throwing, so their messages reach
			' the user here.
			MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
		End Try

	End Sub

	Private Sub dgdTimeIntervalSettings_LoadingRow(ByVal sender As Object, ByVal e As DataGridRowEventArgs) Handles dgdTimeIntervalSettings.LoadingRow
		e.Row.Style = TryCast(Resources(My.Resources.RowStyle), System.Windows.Style)
		' A row-level binding group held in edit mode lets RowEditEnding commit or reject all
		' cells of a row together.
		e.Row.BindingGroup = New BindingGroup()
		e.Row.BindingGroup.BeginEdit()
	End Sub

	Private Sub dgdTimeIntervalSettings_RowEditEnding(ByVal sender As Object, ByVal e As DataGridRowEditEndingEventArgs) Handles dgdTimeIntervalSettings.RowEditEnding
		' The row counts as invalid until it passes both TimePeriodRowRule and the binding-group
		' commit.
		m_blnPeiodRowIsValid = False
		If e.EditAction = DataGridEditAction.Commit Then
			Try
				If TimePeriodRowRule.ValidateRule(TryCast(e.Row.Item, IPeriod)) Then
					If e.Row.BindingGroup.CommitEdit() Then
						m_blnPeiodRowIsValid = True
						' After a successful commit the group is reopened for further edits, and a
						' blank Period is appended as the next row to fill; ValidateForm later
						' drops blank rows.
						e.Row.BindingGroup.BeginEdit()
						Dim currentItemsSource As ObservableCollection(Of IPeriod) = DirectCast(dgdTimeIntervalSettings.ItemsSource, ObservableCollection(Of IPeriod))
						currentItemsSource.Add(New Period())
					Else
						MessageBox.Show("Unable to apply the changes. Some settings are wrong.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
					End If
				Else
					MessageBox.Show("Unable to apply the changes. Some settings are wrong.", My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Exclamation)
				End If
			Catch ex As Exception
				MessageBox.Show(ex.Message, My.Resources.MainWindowTitle, MessageBoxButton.OK, MessageBoxImage.Error)
			End Try
		End If



		If e.EditAction = DataGridEditAction.Cancel Then
			m_blnPeiodRowIsValid = True
		End If

	End Sub

	Private Sub dgdTimeIntervalSettings_PreviewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgdTimeIntervalSettings.PreviewKeyDown
		' Delete is ignored while a cell is being edited and for the grid's new-item placeholder
		' row; only the row of the first selected cell is removed.
		If e.Key = Key.Delete And m_blnEditing = False AndAlso dgdTimeIntervalSettings.SelectedCells.Count > 0 Then
			Dim cellItem As DataGridCellInfo = dgdTimeIntervalSettings.SelectedCells(0)
			If cellItem.Item IsNot CollectionView.NewItemPlaceholder Then
				If MessageBox.Show("Delete the period?", My.Resources.PleaseConfirm, MessageBoxButton.YesNo, MessageBoxImage.Question) =
				   MessageBoxResult.Yes Then
					Me.RemoveElement(dgdTimeIntervalSettings.SelectedCells(0).Item)
				End If
			End If
		End If
	End Sub


	Private Sub dgdTimeIntervalSettings_Loaded(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles dgdTimeIntervalSettings.Loaded
		FillForm(m_serviceLaunchSetting)
	End Sub

	Private Sub dgdTimeIntervalSettings_CellEditEnding(ByVal sender As Object, ByVal e As DataGridCellEditEndingEventArgs) Handles dgdTimeIntervalSettings.CellEditEnding
		If e.EditAction = DataGridEditAction.Commit Then
			' An invalid value leaves m_blnEditing set and OK disabled, so the form cannot be
			' submitted until the cell is corrected or the edit is cancelled.
			If Not TimePeriodColumnRule.ValidateRule(TryCast(e.EditingElement.GetValue(TextBox.TextProperty), String)) Then
				m_blnPeiodRowIsValid = False
				Return
			Else
				m_blnEditing = False
				Button_Ok.IsEnabled = True
				m_blnPeiodRowIsValid = True
			End If
			' The property to set is chosen by comparing the header with the resource texts
			' assigned in AutoGeneratingColumn, and the value is written only when it differs.
			Select Case e.Column.Header.ToString
				Case My.Resources.StartTime
					If (DirectCast(e.Row.Item, IPeriod).StartTime <> TryCast(e.EditingElement.GetValue(TextBox.TextProperty), String)) Then
						DirectCast(e.Row.Item, IPeriod).StartTime = TryCast(e.EditingElement.GetValue(TextBox.TextProperty), String)
					End If
				Case My.Resources.EndTime
					If (DirectCast(e.Row.Item, IPeriod).EndTime <> TryCast(e.EditingElement.GetValue(TextBox.TextProperty), String)) Then
						DirectCast(e.Row.Item, IPeriod).EndTime = TryCast(e.EditingElement.GetValue(TextBox.TextProperty), String)
					End If
			End Select

		End If

		If e.EditAction = DataGridEditAction.Cancel Then
			m_blnEditing = False
			Button_Ok.IsEnabled = True
		End If
	End Sub
	Private Sub dgdTimeIntervalSettings_BeginningEdit(ByVal sender As Object, ByVal e As DataGridBeginningEditEventArgs) Handles dgdTimeIntervalSettings.BeginningEdit
		m_blnEditing = True
		Button_Ok.IsEnabled = False
	End Sub

	Private Sub CancelButton_Click(Byval sender As System.Object, byval e As System.Windows.RoutedEventArgs) Handles CancelButton.Click
		Me.Close()
	End Sub

	Private Sub ProxySettingsButton_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles ProxySettingsButton.Click
		' ShowDialog returns a nullable Boolean, so the proxy settings change only when it returns
		' True. The change stays in memory until OK saves the whole settings object.
		Dim window = ConfigurationToolApplication.GetInstance(Of ProxySettingsWindow)()
		window.Owner = Me
		window.SetupSettings(m_serviceLaunchSetting.GlobalProxySettings)
		If window.ShowDialog() Then
			m_serviceLaunchSetting.GlobalProxySettings = window.ProxySettings
		End If
	End Sub

	Private Sub ReadConfig()
		' Settings.xml in the work directory is used first; if it is absent, the copy in the
		' configured service folder is read. Saving writes to the manager's default path, which
		' need not be either of these.
		Dim settingsFilePath = Utils.GetWorkDirectory() & IO.Path.DirectorySeparatorChar & "Settings.xml"

		If (New IO.FileInfo(settingsFilePath).Exists = False) Then
			settingsFilePath = My.Settings.PathToService & IO.Path.DirectorySeparatorChar & "Settings.xml"
		End If

		m_serviceLaunchSetting = m_serviceSettingManager.ReadSetting(settingsFilePath)
	End Sub

	Private Sub FillForm(ByVal serviceSettings As IServiceSettingsInfo)
		FillTimeIntervalDataGrid(serviceSettings.Times)
		TimeInterval.Text = serviceSettings.Interval
	End Sub

	Private Sub FillTimeIntervalDataGrid(ByVal sourceCollection As IEnumerable(Of IPeriod))
		' The collection is built from the loaded settings' Times, the same sequence FillForm
		' passes in.
		m_periodCollection = New ObservableCollection(Of IPeriod)(m_serviceLaunchSetting.Times)

		If sourceCollection.Count = 0 Then
			dgdTimeIntervalSettings.ItemsSource = m_periodCollection
			' For an empty list, one Period is inserted and removed right after binding, so the
			' grid receives add and remove notifications while the collection ends empty.
			m_periodCollection.Insert(0, New Period())

			m_periodCollection.RemoveAt(0)
		Else
			dgdTimeIntervalSettings.ItemsSource = m_periodCollection
		End If

	End Sub

	Private Sub SetFormAtCenter()
		Dim workingRectangle As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
		' Only the primary screen's working-area size is used; for example, a 1920x1040 area and
		' an 800x600 window give Top 220 and Left 560.
		Me.Top = (workingRectangle.Height - Me.Height) / 2
		Me.Left = (workingRectangle.Width - Me.Width) / 2
	End Sub

	Public Sub SaveSettings()
		' The loaded settings object is changed in place, so proxy settings chosen earlier are
		' saved along with the periods.
		Dim resultSettings As IServiceSettingsInfo = m_serviceLaunchSetting
		Dim resultedPeriodCollection As New List(Of Period)()

		' Each item is cast to Period. ValidateForm has already removed fully blank rows, so any
		' row still missing a start or an end aborts the save before anything is written.
		For Each rowItem As Period In dgdTimeIntervalSettings.ItemsSource
			If String.IsNullOrEmpty(rowItem.EndTime) Or String.IsNullOrEmpty(rowItem.StartTime) Then
				Throw New Exception("The specified period bounds are invalid. Make sure that -- " & vbCrLf & "- The time format is HH:MM AM/PM, and" & vbCrLf & "- The start and end times do not coincide.")
			End If
			resultedPeriodCollection.Add(rowItem)
		Next

		resultSettings.Times = resultedPeriodCollection

		resultSettings.Interval = TimeInterval.Text

		resultSettings.Times.CorrectSettingTimeFormat()

		' ReduceTimePeriods returns True when it merged overlapping periods, and the Times left on
		' the settings afterwards are rebound to the grid.
		If m_serviceSettingManager.ReduceTimePeriods(resultSettings) Then
			m_periodIsMerdged = True
		Else
			m_periodIsMerdged = False
		End If

		m_periodCollection = New ObservableCollection(Of IPeriod)(resultSettings.Times)
		dgdTimeIntervalSettings.ItemsSource = m_periodCollection

		Dim userSettingsPath = m_serviceSettingManager.DefaultPath()

		' Save errors reach the OK handler, which shows them and keeps the window open.
		m_serviceSettingManager.SaveSetting(userSettingsPath, resultSettings)
	End Sub

	Public Function ValidateForm() As Boolean
		Dim intValue As Integer

		' For example, "0", "-5" or "abc" fail here, while "15" passes.
		If Not Integer.TryParse(TimeInterval.Text, intValue) OrElse intValue < 1 Then
			Throw New Exception("Please specify an interval.")
		End If

		' With no rows other than blank ones the defaults are put into the form and an
		' exception is thrown, so the user sees them and must press OK again.
		If Not Me.m_periodCollection.Any(Function(item) Not (String.IsNullOrEmpty(item.StartTime) AndAlso String.IsNullOrEmpty(item.EndTime))) Then
			Me.FillFormDefaultValues()
			Throw New Exception("No periods are specified." & vbCrLf & "The default settings will be used.")
		End If

		If m_blnPeiodRowIsValid = False Then
			Throw New Exception("The specified period bounds are invalid. Make sure that -- " & vbCrLf & "- The time format is HH:MM AM/PM, and" & vbCrLf & "- The start and end times do not coincide.")
		End If

		' Only rows with both bounds empty are removed, including the blank row appended after
		' each committed edit. A row with just one bound passed the check above and is rejected
		' later by SaveSettings.
		Dim itemsToRemove As List(Of IPeriod) = (From item In m_periodCollection Where String.IsNullOrEmpty(item.StartTime) AndAlso String.IsNullOrEmpty(item.EndTime)).ToList()
		For Each item As IPeriod In itemsToRemove
			Me.m_periodCollection.Remove(item)
		Next

		' The function either returns True or throws, so callers rely on the exception to learn of
		' failures.
		Return True
	End Function

	Private Sub FillFormDefaultValues()
		Dim defaultPeriod As New Period() With {
			.EndTime = My.Resources.DefaultServiceSetting_PeriodEnd,
			.StartTime = My.Resources.DefaultServiceSetting_PeriodStart
			}
		' The default period is appended after any existing blank rows, which ValidateForm removes
		' on the next OK.
		Me.m_periodCollection.Add(defaultPeriod)
		TimeInterval.Text = My.Resources.DefaultServiceSetting_Interval
	End Sub

	Public Sub RemoveElement(ByVal obj As Object)
		' Anything that is not a Period becomes Nothing before removal, so only Period rows are
		' taken out.
		Me.m_periodCollection.Remove(TryCast(obj, Period))
	End Sub

End Class
