Imports System.Windows
Imports System.Windows.Controls

Namespace Assistants

    ''' <summary>
    ''' Attached properties that keep the string BoundSelectedIndex and a ComboBox's SelectedIndex
    ''' in step in both directions, while BindSelectedIndex is True.
    ''' </summary>
    Public NotInheritable Class ComboBoxAssistant

        ''' <summary>
        ''' Held as a string, default empty; every change goes through OnBoundSelectedIndexChanged.
        ''' </summary>
        Public Shared ReadOnly BoundSelectedIndex As DependencyProperty =
            DependencyProperty.RegisterAttached("BoundSelectedIndex",
                                    GetType(String),
                                    GetType(ComboBoxAssistant),
                                    New FrameworkPropertyMetadata(String.Empty, AddressOf OnBoundSelectedIndexChanged))

        ''' <summary>
        ''' The default True raises no change callback, so for a combo that never sets it, the
        ''' selection handler is attached on the first BoundSelectedIndex change instead.
        ''' </summary>
        Public Shared ReadOnly BindSelectedIndex As DependencyProperty =
            DependencyProperty.RegisterAttached("BindSelectedIndex",
                                    GetType(Boolean), GetType(ComboBoxAssistant),
                                    New PropertyMetadata(True, AddressOf OnBindSelectedIndexChanged))
        ''' <summary>
        ''' Set while the combo writes its own index back, so the change callback does not set
        ''' SelectedIndex again.
        ''' </summary>
        Private Shared ReadOnly UpdatingSelectedIndex As DependencyProperty =
            DependencyProperty.RegisterAttached("UpdatingSelectedIndex",
                                    GetType(Boolean), GetType(ComboBoxAssistant))

        Private Shared Sub OnBoundSelectedIndexChanged(d As DependencyObject, e As DependencyPropertyChangedEventArgs)

            Dim combo = TryCast(d, ComboBox)

            If d Is Nothing OrElse Not GetBindSelectedIndex(d) Then
                Return
            End If

            ' Removing and then re-adding the handler leaves exactly one subscription, whatever
            ' the previous state was.
            RemoveHandler combo.SelectionChanged, AddressOf HandleSelectedIndexChanged

            Dim selectedIndex As Integer
            Try
                ' A non-numeric or empty value falls back to 0, so "" selects index 0 and "2"
                ' selects index 2.
                selectedIndex = Integer.Parse(CStr(e.NewValue))
            Catch ex As Exception
                selectedIndex = 0
            End Try

            If Not GetUpdatingSelectedIndex(combo) Then
                combo.SelectedIndex = selectedIndex
            End If
            AddHandler combo.SelectionChanged, AddressOf HandleSelectedIndexChanged
        End Sub

        Private Shared Sub OnBindSelectedIndexChanged(dp As DependencyObject, e As DependencyPropertyChangedEventArgs)
            Dim combo = TryCast(dp, ComboBox)

            If combo Is Nothing Then
                Return
            End If

            Dim previous = CBool(e.OldValue)
            Dim current = CBool(e.NewValue)

            ' A True to False change detaches the handler, and False to True attaches it.
            If previous Then
                RemoveHandler combo.SelectionChanged, AddressOf HandleSelectedIndexChanged
            End If
            If current Then
                AddHandler combo.SelectionChanged, AddressOf HandleSelectedIndexChanged
            End If
        End Sub

        Private Shared Sub HandleSelectedIndexChanged(sender As Object, e As RoutedEventArgs)
            Dim combo = TryCast(sender, ComboBox)

            ' The flag brackets the write-back, so when the user picks item 3, BoundSelectedIndex
            ' becomes "3" and the callback sees the flag and skips resetting the selection.
            SetUpdatingSelectedIndex(combo, True)
            SetBoundSelectedIndex(combo, CStr(combo.SelectedIndex))
            SetUpdatingSelectedIndex(combo, False)
        End Sub

        Public Shared Sub SetBindSelectedIndex(dp As DependencyObject, value As Boolean)
            dp.SetValue(BindSelectedIndex, value)
        End Sub

        Public Shared Function GetBindSelectedIndex(dp As DependencyObject) As Boolean
            Return CBool(dp.GetValue(BindSelectedIndex))
        End Function

        Public Shared Function GetBoundSelectedIndex(dp As DependencyObject) As String
            Return DirectCast(dp.GetValue(BoundSelectedIndex), String)
        End Function

        Public Shared Sub SetBoundSelectedIndex(dp As DependencyObject, value As String)
            dp.SetValue(BoundSelectedIndex, value)
        End Sub

        Private Shared Function GetUpdatingSelectedIndex(dp As DependencyObject) As Boolean
            Return CBool(dp.GetValue(UpdatingSelectedIndex))
        End Function

        Private Shared Sub SetUpdatingSelectedIndex(dp As DependencyObject, value As Boolean)
            dp.SetValue(UpdatingSelectedIndex, value)
        End Sub
    End Class
End Namespace
