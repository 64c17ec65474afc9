' Stand-in for SQL Server: runs the statements that reach the TDS listener on SQLite, after
' turning the T-SQL that the project writes into SQLite's dialect.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>One result set: column names and .NET types, then the rows.</summary>
Public Class SqlResultSet
    Public ReadOnly Names As New List(Of String)
    Public ReadOnly Types As New List(Of Type)
    Public ReadOnly Rows As New List(Of Object())
End Class

''' <summary>What one batch gave back: its result sets and row count, or SQLite's error.</summary>
Public Class SqlOutcome
    Public ReadOnly ResultSets As New List(Of SqlResultSet)
    Public RecordsAffected As Integer
    Public ErrorMessage As String
End Class

Public Class SqliteBackend

    Private ReadOnly connection As SqliteConnection

    ''' <summary>Opens a new, empty database: a file (replaced if it exists) or ":memory:".</summary>
    Public Sub New(path As String)
        If path <> ":memory:" AndAlso File.Exists(path) Then File.Delete(path)
        connection = New SqliteConnection("Data Source=" & path)
        connection.Open()
    End Sub

    Public Sub RunScript(script As String)
        Dim outcome = Execute(script, New Dictionary(Of String, Object))
        If outcome.ErrorMessage IsNot Nothing Then Throw New InvalidOperationException(outcome.ErrorMessage)
    End Sub

    ''' <summary>T-SQL as the project writes it, in SQLite's words with SQL Server's meaning.</summary>
    Public Shared Function ToSqlite(sql As String) As String
        sql = Regex.Replace(sql, "\bINT(EGER)?\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+NULL)?(\s+PRIMARY\s+KEY)?",
                            "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
        ' The batch runs on the one connection, under its lock: the last row id is this batch's.
        sql = Regex.Replace(sql, "SCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", RegexOptions.IgnoreCase)
        ' Dates are kept as 'yyyy-MM-dd HH:mm:ss', which sorts and compares as the dates do.
        sql = Regex.Replace(sql, "'(\d{4})(\d{2})(\d{2}) (\d{2}:\d{2}:\d{2})'", "'$1-$2-$3 $4'")
        sql = Regex.Replace(sql, "'(\d{2})/(\d{2})/(\d{4}) (\d{2}:\d{2}:\d{2})'", "'$3-$2-$1 $4'")
        Return sql
    End Function

    Public Function Execute(sql As String, parameters As IDictionary(Of String, Object)) As SqlOutcome
        Dim outcome As New SqlOutcome
        SyncLock connection
            Try
                Using command = connection.CreateCommand()
                    command.CommandText = ToSqlite(sql)
                    For Each parameter In parameters
                        command.Parameters.AddWithValue(parameter.Key, parameter.Value)
                    Next
                    Using reader = command.ExecuteReader()
                        Do
                            If reader.FieldCount > 0 Then outcome.ResultSets.Add(ReadResultSet(reader))
                        Loop While reader.NextResult()
                        outcome.RecordsAffected = reader.RecordsAffected
                    End Using
                End Using
            Catch ex As SqliteException
                outcome.ErrorMessage = ex.Message.Replace(vbLf, ": ")
            End Try
        End SyncLock
        Return outcome
    End Function

    Private Shared Function ReadResultSet(reader As SqliteDataReader) As SqlResultSet
        Dim resultSet As New SqlResultSet
        Dim declared As New List(Of Type)
        For i = 0 To reader.FieldCount - 1
            resultSet.Names.Add(reader.GetName(i))
            declared.Add(DeclaredType(reader, i))
        Next
        Do While reader.Read()
            Dim row(reader.FieldCount - 1) As Object
            reader.GetValues(row)
            resultSet.Rows.Add(row)
        Loop
        ' An expression has no declared type: it takes its values' type.
        For i = 0 To reader.FieldCount - 1
            Dim column = i
            Dim value = resultSet.Rows.Select(Function(r) r(column)).FirstOrDefault(Function(v) Not IsDBNull(v))
            resultSet.Types.Add(If(declared(i), If(value Is Nothing, GetType(String), value.GetType())))
        Next
        Return resultSet
    End Function

    Private Shared Function DeclaredType(reader As SqliteDataReader, i As Integer) As Type
        Dim declaration = reader.GetDataTypeName(i)
        If String.IsNullOrEmpty(declaration) Then Return Nothing
        ' IDENTITY columns are declared INTEGER for SQLite's sake; SQL Server holds them as int.
        If String.Equals(declaration, "INTEGER", StringComparison.OrdinalIgnoreCase) Then Return GetType(Integer)
        Return reader.GetFieldType(i)
    End Function

End Class
