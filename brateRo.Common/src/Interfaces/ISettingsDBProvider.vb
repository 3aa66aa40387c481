' Contract for supplying a SettingsDB, through an overload with or without a Boolean argument.
Imports brateRo.Common.Data

Namespace Interfaces
    Public Interface ISettingsDBProvider
        Function GetSettingsDB(needsReread As Boolean) As SettingsDB
        Function GetSettingsDB() As SettingsDB
    End Interface
End Namespace
