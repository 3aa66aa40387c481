' Rejects a new profile name that matches the name of any profile already in the application
' settings, ignoring case under the current culture, so "Sales" clashes with an existing "sales".
Imports brateRo.ConfigurationTool.Interfaces
Imports System.Globalization
Imports System.Windows.Controls

Public Class CreateApplicationNameRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As CultureInfo) As ValidationResult
        Dim name As String = TryCast(CommonUtils.GetBoundValue(value), String)

        Dim applicationSettings As IApplicationSettingsData = ConfigurationToolApplication.GetInstance(Of IApplicationSettingsData)()
        ' Any stops at the first match, and an empty profile list always passes.
        If applicationSettings.SyncApplications.Any(Function(x) [String].Equals(x.Name, name, StringComparison.CurrentCultureIgnoreCase)) Then
            Return New ValidationResult(False, "A profile with the specified name already exists.")
        End If

        Return New ValidationResult(True, Nothing)
    End Function
End Class
