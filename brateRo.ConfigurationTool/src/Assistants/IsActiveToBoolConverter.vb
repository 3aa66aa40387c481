' Maps a "Y"/"N" flag string to a Boolean for WPF bindings, and back again.
Imports System.Globalization
Imports System.Windows.Data

Namespace Assistants
  Public Class IsActiveToBoolConverter
    Implements IValueConverter

#Region " Implements Interface IValueConverter "
    Public Function Convert(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
      ' Only exactly "Y" gives True; "N", lowercase "y" and Nothing all give False.
      Return CStr(value) = "Y"
    End Function

    Public Function ConvertBack(ByVal value As Object, ByVal targetType As System.Type, ByVal parameter As Object, ByVal culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
      ' True gives "Y" and False gives "N", so "Y" round-trips unchanged.
      Return IIf(CBool(value), "Y", "N")
    End Function
#End Region

  End Class
End Namespace
