' Stand-in for Microsoft ActiveX Data Objects (ADODB) over Mono.Data.Sqlite: the program's Jet
' database is a SQLite file. Only the members that the program calls.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateOpen = 1
    End Enum

    Public Class Connection
        Friend Db As SqliteConnection

        ' The file that a Jet connection string's Data Source names, "\" read as the separator.
        Friend Shared Function DataSource(ByVal connectionString As String) As String
            Dim path As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Db Is Nothing, 0, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public Sub Open(ByVal ConnectionString As String)
            Dim path As String = DataSource(ConnectionString)
            ' Jet does not create a missing database file.
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("データベースが見つかりません。", path)
            Dim builder As New SqliteConnectionStringBuilder()
            builder.DataSource = path
            Db = New SqliteConnection(builder.ConnectionString)
            Db.Open()
        End Sub

        Public Sub Close()
            Db.Close()
            Db = Nothing
        End Sub

        Friend Function CreateCommand(ByVal sql As String, ByVal values As IEnumerable(Of Object)) As SqliteCommand
            Dim cmd As SqliteCommand = Db.CreateCommand()
            cmd.CommandText = sql
            For Each v As Object In values
                cmd.Parameters.Add(New SqliteParameter() With {.Value = If(v Is Nothing, DBNull.Value, v)})
            Next
            Return cmd
        End Function
    End Class

    Public Class Command
        Public ActiveConnection As Connection
        Public CommandText As String

        ' Runs CommandText with its ? placeholders bound to Parameters' values in order.
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing) As Recordset
            ' RecordsAffected is never assigned in this stub, unlike ADO, which sets it to the
            ' number of records the command affected.
            Dim rs As New Recordset
            rs.Run(ActiveConnection, CommandText, If(Parameters, New Object() {}), False)
            Return rs
        End Function
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly index As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer)
            Me.rs = rs
            Me.index = index
        End Sub

        Public Property Value As Object
            Get
                Return rs.Row(index)
            End Get
            Set(ByVal v As Object)
                rs.Row(index) = If(v Is Nothing, DBNull.Value, v)
                If Not rs.Changed.Contains(index) Then rs.Changed.Add(index)
            End Set
        End Property
    End Class

    Public Class Recordset
        Private cn As Connection
        ' The one table of an updatable select; Nothing when the rows can't be written back.
        Private table As String
        Private names As New List(Of String)
        Private rows As New List(Of Object())
        Private ids As New List(Of Long)
        Private pos As Integer
        Friend Changed As New List(Of Integer)

        Friend ReadOnly Property Row As Object()
            Get
                Return rows(pos)
            End Get
        End Property

        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Connection, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)
            ' CursorType is ignored in this stub. All rows are read into memory at once, and any
            ' lock type other than optimistic gives a read-only recordset.
            Run(ActiveConnection, CStr(Source), New Object() {}, LockType = LockTypeEnum.adLockOptimistic)
        End Sub

        Friend Sub Run(ByVal connection As Connection, ByVal source As String, ByVal values As IEnumerable(Of Object), ByVal updatable As Boolean)
            cn = connection
            Dim sql As String = source.Trim().TrimEnd(";"c)
            If Not sql.StartsWith("select", StringComparison.OrdinalIgnoreCase) Then
                ' Jet's "delete * from T" is SQLite's "delete from T".
                sql = Regex.Replace(sql, "^delete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
                Using cmd As SqliteCommand = cn.CreateCommand(sql, values)
                    cmd.ExecuteNonQuery()
                End Using
                Return
            End If
            Dim oneTable As Match = Regex.Match(sql, "^select\s.*?\sfrom\s+(\w+)(\s+where\s.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If updatable AndAlso oneTable.Success Then
                table = oneTable.Groups(1).Value
                sql = "select rowid," & sql.Substring(6)
            End If
            Using cmd As SqliteCommand = cn.CreateCommand(sql, values), reader As SqliteDataReader = cmd.ExecuteReader()
                Dim first As Integer = If(table Is Nothing, 0, 1)
                For i As Integer = first To reader.FieldCount - 1
                    names.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim record(names.Count - 1) As Object
                    For i As Integer = 0 To names.Count - 1
                        record(i) = reader.GetValue(i + first)
                    Next
                    rows.Add(record)
                    ids.Add(If(table Is Nothing OrElse reader.IsDBNull(0), 0, reader.GetInt64(0)))
                End While
            End Using
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields(ByVal Index As Object) As Field
            Get
                ' Index is always compared as text against column names, so an ordinal such as 0
                ' fails in this stub, unlike ADO, which also accepts field numbers.
                Dim i As Integer = names.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException("項目が見つかりません: " & CStr(Index))
                Return New Field(Me, i)
            End Get
        End Property

        Public Sub AddNew()
            Dim blank(names.Count - 1) As Object
            For i As Integer = 0 To blank.Length - 1
                blank(i) = DBNull.Value
            Next
            rows.Add(blank)
            ids.Add(-1)
            pos = rows.Count - 1
        End Sub

        Public Sub Update()
            If table Is Nothing Then Throw New InvalidOperationException("更新できないレコードセットです。")
            Dim cols As New List(Of String)
            Dim values As New List(Of Object)
            For Each i As Integer In Changed
                cols.Add("""" & names(i) & """")
                values.Add(Row(i))
            Next
            Changed.Clear()
            If ids(pos) = -1 Then
                Dim sql As String = "insert into " & table & " default values"
                If cols.Count > 0 Then sql = "insert into " & table & " (" & String.Join(", ", cols) & ") values (" & String.Join(", ", cols.ConvertAll(Function(c) "?")) & ")"
                Using cmd As SqliteCommand = cn.CreateCommand(sql & "; select last_insert_rowid()", values)
                    ids(pos) = CLng(cmd.ExecuteScalar())
                End Using
            ElseIf cols.Count > 0 Then
                values.Add(ids(pos))
                Using cmd As SqliteCommand = cn.CreateCommand("update " & table & " set " & String.Join(" = ?, ", cols) & " = ? where rowid = ?", values)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Delete(ByVal AffectRecords As Integer)
            If table Is Nothing Then Throw New InvalidOperationException("更新できないレコードセットです。")
            ' The row is deleted from the table at once and AffectRecords is ignored. The
            ' in-memory row stays current with its old values, whereas ADO raises an error when a
            ' deleted record's fields are read.
            Using cmd As SqliteCommand = cn.CreateCommand("delete from " & table & " where rowid = ?", New Object() {ids(pos)})
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub MoveNext()
            ' Pending field edits are not saved here and stay queued in Changed for the next
            ' Update, unlike ADO, which calls Update itself when moving off an edited record.
            pos += 1
        End Sub

        Public Sub Close()
            rows.Clear()
            ids.Clear()
            names.Clear()
            table = Nothing
            pos = 0
        End Sub
    End Class

End Namespace
