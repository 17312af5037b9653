Option Strict Off
Option Explicit On
Imports System.IO
Imports ADODB
Module ModDatabaseConnection
    Public vpath As String
    Public vdatabase As String
    Public cn As ADODB.Connection
    ''' <summary>
    ''' Built once when the module initializes, before any caller can assign vpath, so it never
    ''' reflects a later path; OpenCon builds its own string instead.
    ''' </summary>
    Public constr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vpath & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    Public addFlag As Boolean = False
    ''' <summary>
    ''' Callers must set vpath first; if the file is missing or the open fails, the error goes to
    ''' ErrorMessage and cn stays an unopened connection.
    ''' </summary>
    Public Sub OpenCon()
        Try
            cn = New ADODB.Connection

            Dim attribute As FileAttributes = System.IO.File.GetAttributes(vpath)

            ' Xor clears only the read-only bit and keeps every other attribute, so the database
            ' file can be opened for writing.
            If ((attribute And FileAttributes.ReadOnly) = FileAttributes.ReadOnly) Then
                System.IO.File.SetAttributes(vpath, attribute Xor FileAttributes.ReadOnly)
            End If

            ' Rebuilt here so the Data Source uses vpath's current value.
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vpath & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            cn.Open()

        Catch w As Exception
            ErrorMessage("modDatabaseConnection", Err.Description, "Database Access Error", Err.Number)


        End Try

    End Sub

    Public Sub CloseCon()
        Try
            ' If OpenCon never ran, cn is Nothing and the resulting error is shown in a message
            ' box.
            cn.Close()
            ' Callers must run OpenCon again before using cn.
            cn = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Module
