' Stand-in for JRO (Jet and Replication Objects): CompactDatabase writes a compacted copy with
' SQLite's VACUUM INTO.
Imports Mono.Data.Sqlite

Namespace JRO

    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim cn As New ADODB.Connection
            cn.Open(SourceConnection)
            Try
                Using cmd As SqliteCommand = cn.CreateCommand("vacuum into ?", New Object() {ADODB.Connection.DataSource(Destconnection)})
                    cmd.ExecuteNonQuery()
                End Using
            Finally
                cn.Close()
            End Try
        End Sub
    End Class

End Namespace
