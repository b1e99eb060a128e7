Imports Mono.Data.Sqlite

<Assembly: Apartment(Threading.ApartmentState.STA)>

Module Helpers
    ' The folder of part.exe, which holds the blank database.
    Public ReadOnly AppDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)

    ' A new data folder holding the blank database, set as the program's sRegPath.
    Public Function NewDataFolder() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "bousai-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        IO.File.Copy(IO.Path.Combine(AppDir, sDBName), IO.Path.Combine(dir, sDBName))
        sRegPath = dir
        Return dir
    End Function

    Public Function Db(ByVal dir As String) As String
        Return IO.Path.Combine(dir, sDBName)
    End Function

    ' The first column of every row that sql selects from the database in dir.
    Public Function Column(ByVal dir As String, ByVal sql As String) As List(Of String)
        Dim result As New List(Of String)
        Using cn As New SqliteConnection("Data Source=" & Db(dir)), cmd As SqliteCommand = cn.CreateCommand()
            cn.Open()
            cmd.CommandText = sql
            Using r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    result.Add(Convert.ToString(r.GetValue(0)))
                End While
            End Using
        End Using
        Return result
    End Function
End Module
