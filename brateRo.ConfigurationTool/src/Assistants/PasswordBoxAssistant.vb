Imports System.Windows
Imports System.Windows.Controls

Namespace Assistants
  ''' <summary>
  ''' PasswordBox.Password is not a dependency property and cannot be bound, so these attached
  ''' properties copy it to and from BoundPassword.
  ''' </summary>
  Public NotInheritable Class PasswordBoxAssistant
#Region " Dependency Property Registration "
    Public Shared ReadOnly BoundPassword As DependencyProperty =
        DependencyProperty.RegisterAttached("BoundPassword", GetType(String), GetType(PasswordBoxAssistant),
            New FrameworkPropertyMetadata(String.Empty, AddressOf OnBoundPasswordChanged))
    ''' <summary>
    ''' Defaults to True, so setting it to True raises no change callback. The handler is then
    ''' attached on the first BoundPassword change instead.
    ''' </summary>
    Public Shared ReadOnly BindPassword As DependencyProperty =
        DependencyProperty.RegisterAttached("BindPassword", GetType(Boolean), GetType(PasswordBoxAssistant),
            New PropertyMetadata(True, AddressOf OnBindPasswordChanged))

    ''' <summary>
    ''' Marks a box while it pushes its own text into BoundPassword.
    ''' </summary>
    Private Shared ReadOnly UpdatingPassword As DependencyProperty =
        DependencyProperty.RegisterAttached("UpdatingPassword", GetType(Boolean), GetType(PasswordBoxAssistant))
#End Region

#Region " Dependency Property Value Changed Callbacks "
    Private Shared Sub OnBoundPasswordChanged(ByVal d As DependencyObject, ByVal e As DependencyPropertyChangedEventArgs)
      Dim box = TryCast(d, PasswordBox)

      ' only handle this event when the property is attached to a PasswordBox  
      ' and when the BindPassword attached property has been set to true  
      If box Is Nothing OrElse Not GetBindPassword(d) Then
        Return
      End If

      ' avoid recursive updating by ignoring the box's changed event  
      RemoveHandler box.PasswordChanged, AddressOf HandlePasswordChanged

      ' The handler is detached while writing so that setting Password does not raise
      ' PasswordChanged and write the value straight back.
      Dim newPassword As String = CStr(e.NewValue)
      ' When the change came from the box itself, its text is already current and is not assigned
      ' again.
      If Not GetUpdatingPassword(box) Then
        box.Password = newPassword
      End If

      ' Removing the handler above before adding it here keeps exactly one subscription, however
      ' often BoundPassword changes.
      AddHandler box.PasswordChanged, AddressOf HandlePasswordChanged
    End Sub

    Private Shared Sub OnBoundPasswordReadOnlyChanged(ByVal d As DependencyObject, ByVal e As DependencyPropertyChangedEventArgs)
      Dim box As PasswordBox = TryCast(d, PasswordBox)

      ' only handle this event when the property is attached to a PasswordBox  
      If d Is Nothing Then
        Return
      End If

    End Sub

    Private Shared Sub OnBindPasswordChanged(ByVal dp As DependencyObject, ByVal e As DependencyPropertyChangedEventArgs)
      ' when the BindPassword attached property is set on a PasswordBox,  
      ' start listening to its PasswordChanged event  

      Dim box = TryCast(dp, PasswordBox)

      If box Is Nothing Then
        Return
      End If

      Dim wasBound As Boolean = CBool(e.OldValue)
      Dim needToBind As Boolean = CBool(e.NewValue)

      ' Removing before adding keeps a re-bound box from collecting duplicate handlers.
      If wasBound Then
        RemoveHandler box.PasswordChanged, AddressOf HandlePasswordChanged
      End If

      If needToBind Then
        AddHandler box.PasswordChanged, AddressOf HandlePasswordChanged
      End If
    End Sub

    Private Shared Sub HandlePasswordChanged(ByVal sender As Object, ByVal e As RoutedEventArgs)
      Dim box As PasswordBox = TryCast(sender, PasswordBox)

      If box Is Nothing Then
        Return
      End If

      ' set a flag to indicate that we're updating the password  
      SetUpdatingPassword(box, True)
      ' push the new password into the BoundPassword property  
      SetBoundPassword(box, box.Password)
      ' Cleared afterwards so that later changes from the binding reach the box again.
      SetUpdatingPassword(box, False)
    End Sub
#End Region

#Region " Attached Property Definitions "
    Public Shared Sub SetBindPassword(ByVal dp As DependencyObject, ByVal value As Boolean)
      dp.SetValue(BindPassword, value)
    End Sub

    Public Shared Function GetBindPassword(ByVal dp As DependencyObject) As Boolean
      Return CBool(dp.GetValue(BindPassword))
    End Function

    Public Shared Function GetBoundPassword(ByVal dp As DependencyObject) As String
      Return CStr(dp.GetValue(BoundPassword))
    End Function

    Public Shared Sub SetBoundPassword(ByVal dp As DependencyObject, ByVal value As String)
      dp.SetValue(BoundPassword, value)
    End Sub

    Private Shared Function GetUpdatingPassword(ByVal dp As DependencyObject) As Boolean
      Return CBool(dp.GetValue(UpdatingPassword))
    End Function

    Private Shared Sub SetUpdatingPassword(ByVal dp As DependencyObject, ByVal value As Boolean)
      dp.SetValue(UpdatingPassword, value)
    End Sub
#End Region
  End Class
End Namespace
