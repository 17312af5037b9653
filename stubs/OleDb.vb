' Stand-in for System.Data.OleDb as da.vb uses it: Mono's OleDb is not implemented, so these two
' classes, in a namespace of their own, run da.vb's statements through the Jet stand-in (Jet.vb).
Imports Mono.Data.Sqlite

Namespace Jet.OleDb
    Public Class OleDbConnection
        Implements IDisposable

        Friend Engine As SqliteConnection
        Public Property ConnectionString As String

        Public Sub Open()
            Engine = JetEngine.Open(ConnectionString)
        End Sub

        Public Sub Close()
            If Engine IsNot Nothing Then Engine.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            ConnectionString = ""
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly m_Query As String
        Private ReadOnly m_Connection As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            m_Query = selectCommandText
            m_Connection = selectConnection
        End Sub

        ''' <summary>Adds the statement's columns to the table, without rows; what the statement changes is undone.</summary>
        Public Function FillSchema(ByVal dataTable As DataTable, ByVal schemaType As SchemaType) As DataTable
            For Each column As DataColumn In Run(True).Columns
                If Not dataTable.Columns.Contains(column.ColumnName) Then dataTable.Columns.Add(column.ColumnName, column.DataType)
            Next
            Return dataTable
        End Function

        ''' <summary>Adds the statement's rows to the table; a closed connection is opened for it and closed after.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim result As DataTable = Run()
            dataTable.Merge(result, False, MissingSchemaAction.Add)
            Return result.Rows.Count
        End Function

        Private Function Run(Optional ByVal schemaOnly As Boolean = False) As DataTable
            Dim opened As Boolean = m_Connection.Engine Is Nothing OrElse m_Connection.Engine.State <> ConnectionState.Open
            If opened Then m_Connection.Open()
            Try
                If schemaOnly Then JetEngine.Execute(m_Connection.Engine, "SAVEPOINT schema")
                Try
                    Return JetEngine.Query(m_Connection.Engine, m_Query)
                Finally
                    If schemaOnly Then JetEngine.Execute(m_Connection.Engine, "ROLLBACK TO schema") : JetEngine.Execute(m_Connection.Engine, "RELEASE schema")
                End Try
            Finally
                If opened Then m_Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
