Imports System.Windows.Data

Public Module CommonUtils

  ''' <summary>
  ''' Returns any value other than a BindingExpression unchanged. For a binding, it reads the
  ''' property named by the binding path from the bound item. A dotted path or an unset DataItem
  ''' finds no property and throws.
  ''' </summary>
  Function GetBoundValue(value As Object) As Object
    If TypeOf value Is BindingExpression Then
      ' Get the BindingExpression value and confirm it returns what is expected.
      Dim binding As BindingExpression = CType(value, BindingExpression)

      ' With the BindingExpression object also get its parent source DataItem object
      ' and the property the binding path resolves to.
      ' From there we can ask the data source object (x) what property (p) to get from the binding
      ' and what its value (which equals the expression definition) is.
      Dim x As Object = binding.DataItem
      Dim p As String = binding.ParentBinding.Path.Path
      Return x.[GetType]().GetProperty(p).GetValue(x, Nothing)
    End If
    Return value
  End Function

  ''' <summary>
  ''' Text is shown in the combo box because ToString returns it.
  ''' </summary>
  Public Class ComboboxItem
    Public Sub New(text As String, value As Object)
      Me.Text = text
      Me.Value = value
    End Sub

    Public Property Text() As String
      Get
        Return m_Text
      End Get

      Set(value As String)
        m_Text = value
      End Set
    End Property

    Private m_Text As String

    Public Property Value() As Object
      Get
        Return m_Value
      End Get
      Set(value As Object)
        ' The value is kept as given, whatever its type.
        m_Value = value
      End Set
    End Property

    Private m_Value As Object

    Public Overrides Function ToString() As String
      Return Text
    End Function
  End Class

End Module
