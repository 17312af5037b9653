' Runs SQL against the Jet database file at vpath through one module-level OleDbConnection. Each
' query call opens a fresh connection, fills a DataTable through an adapter, and closes the
' connection in Finally, so no connection stays open between calls. Failures are logged with the
' query text, shown to the user, and rethrown.
Imports System.Data
Imports Jet.OleDb
Module da

    Dim connection As New OleDbConnection
    Dim conStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vpath & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

    Public Sub OpenConnection()
        ' A new object is needed each time because CloseConnection disposes the previous one, and
        ' a disposed connection cannot be reopened.
        connection = New OleDbConnection
        connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vpath & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

        Try
            connection.Open()
        Catch ex As Exception
            LogError(ex, "")
            MsgBox("Could not open connection to database file")
            Throw
        End Try

    End Sub

    Public Sub CloseConnection()
        Try
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
            LogError(ex, "")
            MsgBox("Could not close connection")
        End Try
    End Sub
    Public Sub ExecuteNonResultQuery(ByVal query As String)

        Dim dataAdapter As OleDbDataAdapter
        Dim resultSet As DataTable = New DataTable

        Try
            'Open connection and retrieve records
            OpenConnection()
            ' The adapter is made on the connection just opened, not on the one it replaced.
            dataAdapter = New OleDbDataAdapter(query, connection)
            ' FillSchema gives the table the source's columns and keys before Fill loads rows;
            ' Fill also executes statements that return no rows.
            dataAdapter.FillSchema(resultSet, SchemaType.Source)
            dataAdapter.Fill(resultSet)

            dataAdapter.Dispose()

        Catch ex As Exception
            LogError(ex, query)
            MessageBox.Show("An ERROR has occured. Please check the log file for details.")
            Throw ex
        Finally
            CloseConnection()
        End Try


    End Sub

    Public Function ExecuteResultQuery(ByVal query As String) As DataTable

        ' Opened outside the Try, so a failed open is reported only by OpenConnection and the
        ' Finally close is not reached.
        OpenConnection()

        Dim dataAdapter As OleDbDataAdapter = New OleDbDataAdapter(query, connection)
        Dim resultSet As DataTable = New DataTable

        Try

            dataAdapter.FillSchema(resultSet, SchemaType.Source)
            dataAdapter.Fill(resultSet)

            dataAdapter.Dispose()

        Catch ex As Exception
            LogError(ex, query)
            MessageBox.Show("An ERROR has occured. Please check the log file for details.")
            Throw ex
        Finally
            CloseConnection()
        End Try

        ' The table keeps its rows in memory, so it stays usable after the connection is closed.
        Return resultSet

    End Function

End Module
