' Checks, while a profile is edited, that no other profile in the application settings shares its
' name, compared case-insensitively under the current culture.
Imports brateRo.ConfigurationTool.Interfaces
Imports brateRo.Common.Data
Imports System.Globalization
Imports System.Windows.Data
Imports System.Windows.Controls

Public Class EditApplicationNameRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As CultureInfo) As ValidationResult
        ' The name is read from the binding's data item, not from the entered value; DirectCast
        ' throws if value is not a BindingExpression.
        Dim application As SyncApplications = TryCast(DirectCast(value, BindingExpression).DataItem, SyncApplications)
        Dim applicationSettings As IApplicationSettingsData = ConfigurationToolApplication.GetInstance(Of IApplicationSettingsData)()
        Dim count As Integer = applicationSettings.SyncApplications.Where(Function(x) [String].Equals(x.Name, application.Name, StringComparison.CurrentCultureIgnoreCase)).Count()
        ' One match passes; two or more fail.
        If count > 1 Then
            Return New ValidationResult(False, "A profile with the specified name already exists.")
        End If

        Return New ValidationResult(True, Nothing)
    End Function
End Class
