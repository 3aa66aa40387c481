Imports System.IO

''' <summary>
''' A database file that is no database: the check before a reread finds it, the repair fails and
''' the reread reports the repair's error. Both providers share one SqlCeEngine, so each reread must
''' check its own file.
''' </summary>
Public Class DamagedDatabaseTests

    <Fact>
    Public Sub RereadOfAFileThatIsNoDatabaseReportsTheFailedRepair()
        Using objDatabases As New Databases()
            File.WriteAllText(objDatabases.LogPath, New String("x"c, 4096))
            objDatabases.SettingsAccess.RereadDatabase()
            Dim objLogError As Exception = Assert.Throws(Of Exception)(Sub() objDatabases.LogAccess.RereadDatabase())
            Assert.Contains("not a database", objLogError.Message)

            File.WriteAllText(objDatabases.SettingsPath, New String("x"c, 4096))
            Assert.Throws(Of Exception)(Sub() objDatabases.SettingsAccess.RereadDatabase())
        End Using
    End Sub

End Class
