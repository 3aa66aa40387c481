Imports brateRo.Common.Data

''' <summary>
''' Sync log rows in LogDB.
''' </summary>
Public Class LogDatabaseTests

    <Fact>
    Public Sub LogRowsAreWrittenReadPerApplicationAndTrimmedFromTheOldest()
        Using objDatabases As New Databases()
            Dim objLog As ILogAccess = objDatabases.LogAccess
            ' Starts one second early so that a creation time stored with less precision than
            ' Date.Now still falls inside the range checked below.
            Dim datBefore As Date = Date.Now.AddSeconds(-1)
            For Each objRow In {(1, "first"), (2, "other profile"), (1, "second")}
                objLog.InsertRecord(New SyncLogs With {.SyncApplicationId = objRow.Item1, .Message = objRow.Item2,
                    .InternalPKValue = "ZAL-1", .ExternalPKValue = "JIRA-1", .Status = "Success", .SyncAction = "Update", .SyncDirection = "Both"})
            Next

            Dim lstRows = objLog.GetSyncLog(1)
            Assert.Equal({"first", "second"}, lstRows.Select(Function(r) r.Message))
            Assert.All(lstRows, Sub(r) Assert.InRange(r.DateCreated, datBefore, Date.Now))
            ' The count covers the rows of every profile, not only those of profile 1.
            Assert.Equal(3, objLog.GetRecordsCount())

            ' Rows go oldest first, whatever their profile: of the three inserted, "first" and
            ' "other profile" are removed, leaving only "second".
            objLog.DeleteFromStart(2)
            Assert.Equal({"second"}, objLog.GetSyncLogs().Select(Function(r) r.Message))
        End Using
    End Sub

End Class
