' Stand-in for the Jet database engine (Microsoft.Jet.OLEDB.4.0). The Data Source of the code's
' connection string, the .mdb that the user picks, is a SQLite database opened through
' Mono.Data.Sqlite. A missing file is not created but fails to open, as with Jet. Statements pass
' through as written; only the Jet forms that the program's own statements use and SQLite lacks are
' translated here. The database password in the string has no counterpart and is ignored.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Jet
    Public Module JetEngine

        Public Function Open(ByVal connectionString As String) As SqliteConnection
            Dim path As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            If path = "" OrElse Not File.Exists(path) Then
                Throw New FileNotFoundException("Could not find file '" & path & "'.")
            End If
            Dim connection As New SqliteConnection("Data Source=" & path.Replace("\"c, "/"c))
            connection.Open()
            Return connection
        End Function

        ''' <summary>Jet's "DELETE * FROM" is SQLite's "DELETE FROM".</summary>
        Public Function Translate(ByVal sql As String) As String
            Return Regex.Replace(sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
        End Function

        ''' <summary>A command for the statement, its ? parameters bound in order.</summary>
        Public Function CreateCommand(ByVal connection As SqliteConnection, ByVal sql As String, ByVal values As IEnumerable(Of Object)) As SqliteCommand
            Dim command As New SqliteCommand(Translate(sql), connection)
            If values IsNot Nothing Then
                For Each value As Object In values
                    command.Parameters.Add(New SqliteParameter With {.Value = If(value, DBNull.Value)})
                Next
            End If
            Return command
        End Function

        ''' <summary>Runs a statement and returns its rows, with the column names and types as read.</summary>
        Public Function Query(ByVal connection As SqliteConnection, ByVal sql As String, Optional ByVal values As IEnumerable(Of Object) = Nothing) As DataTable
            Dim table As New DataTable
            Using command As SqliteCommand = CreateCommand(connection, sql, values), reader As SqliteDataReader = command.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    ' Jet names a column that is an expression without an alias Expr1000, Expr1001, ...
                    Dim name As String = reader.GetName(i)
                    If Not Regex.IsMatch(name, "^[A-Za-z_][A-Za-z0-9_]*$") Then name = "Expr" & (1000 + i)
                    While table.Columns.Contains(name)
                        name &= "_"
                    End While
                    table.Columns.Add(name, GetType(Object))
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    table.Rows.Add(row)
                End While
            End Using
            Return table
        End Function

        Public Function Execute(ByVal connection As SqliteConnection, ByVal sql As String, Optional ByVal values As IEnumerable(Of Object) = Nothing) As Integer
            Using command As SqliteCommand = CreateCommand(connection, sql, values)
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Module
End Namespace
