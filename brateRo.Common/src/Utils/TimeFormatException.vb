' Exception raised by the Time string constructor when the text does not match its format.
Namespace Utils
Public Class TimeFormatException
    Inherits Exception

    Public Sub New()
    End Sub
End Class
End Namespace
