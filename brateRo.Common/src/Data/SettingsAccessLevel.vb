' Integer levels 0 to 2, passed with settings reads and writes in ISettingsAccess.
Namespace Data

    Public Enum SettingsAccessLevel
        Application = 0
        Internal = 1
        External = 2
    End Enum

End Namespace
