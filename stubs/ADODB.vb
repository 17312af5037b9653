' Stand-in for ADO (ADODB): Connection, Recordset, Command, Parameters and Fields with the members
' the program calls. Every statement goes to the Jet stand-in (Jet.vb). A Recordset reads all its
' rows when it opens, so RecordCount is known at once; values come back as the database holds them,
' NULL as DBNull.
Imports Mono.Data.Sqlite

Namespace ADODB
    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Class Connection
        Private m_Connection As SqliteConnection

        Public Property ConnectionString As String

        Public Sub Open()
            m_Connection = Jet.JetEngine.Open(ConnectionString)
        End Sub

        Public Sub Close()
            If m_Connection IsNot Nothing Then m_Connection.Close()
            m_Connection = Nothing
        End Sub

        ''' <summary>
        ''' Execute runs the statement and returns Nothing, whereas ADO's Connection.Execute returns
        ''' a Recordset.
        ''' </summary>
        Public Function Execute(ByVal CommandText As String) As Object
            Jet.JetEngine.Execute(Engine, CommandText)
            Return Nothing
        End Function

        ''' <summary>Statements on this connection wait for CommitTrans, or RollbackTrans undoes them.</summary>
        Public Function BeginTrans() As Integer
            Jet.JetEngine.Execute(Engine, "BEGIN")
            Return 1
        End Function

        Public Sub CommitTrans()
            Jet.JetEngine.Execute(Engine, "COMMIT")
        End Sub

        Public Sub RollbackTrans()
            Jet.JetEngine.Execute(Engine, "ROLLBACK")
        End Sub

        Friend ReadOnly Property Engine As SqliteConnection
            Get
                If m_Connection Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
                Return m_Connection
            End Get
        End Property
    End Class

    Public Class Parameter
        Public Property Value As Object
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)

        Public Sub Append(ByVal item As Parameter)
            Add(item)
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>
        ''' Only Value is kept. Name, Type, Direction and Size are dropped, whereas ADO stores each
        ''' of them on the Parameter it returns.
        ''' </summary>
        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = 0, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter With {.Value = Value}
        End Function

        ''' <summary>Runs the statement with the appended parameters, or with the values handed in.</summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing) As Object
            Dim values As IEnumerable(Of Object) = If(TryCast(Parameters, Object()), Me.Parameters.ConvertAll(Function(p) p.Value))
            RecordsAffected = Jet.JetEngine.Execute(ActiveConnection.Engine, CommandText, values)
            Return Nothing
        End Function

        Friend Function Query() As DataTable
            Return Jet.JetEngine.Query(ActiveConnection.Engine, CommandText, Parameters.ConvertAll(Function(p) p.Value))
        End Function
    End Class

    Public Class Field
        Private ReadOnly m_Record As Recordset
        Private ReadOnly m_Index As Integer

        Friend Sub New(ByVal record As Recordset, ByVal index As Integer)
            m_Record = record
            m_Index = index
        End Sub

        ''' <summary>
        ''' Value can only be read here. ADO's Field.Value can also be assigned to change the
        ''' current record.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return m_Record.CurrentRow()(m_Index)
            End Get
        End Property

        ''' <summary>A Field handed on as it is reads as its value, as ADO's default property does.</summary>
        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly m_Record As Recordset

        Friend Sub New(ByVal record As Recordset)
            m_Record = record
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim columns As DataColumnCollection = m_Record.Table.Columns
                If TypeOf Index Is String Then
                    If Not columns.Contains(CStr(Index)) Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
                    Return New Field(m_Record, columns(CStr(Index)).Ordinal)
                End If
                Return New Field(m_Record, CInt(Index))
            End Get
        End Property
    End Class

    Public Class Recordset
        Private m_Table As DataTable
        Private m_Position As Integer

        ''' <summary>
        ''' CursorType, LockType and Options are ignored here. ADO honours them, and with a
        ''' forward-only cursor its RecordCount gives -1.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            If TypeOf Source Is Command Then
                m_Table = DirectCast(Source, Command).Query()
            Else
                m_Table = Jet.JetEngine.Query(DirectCast(ActiveConnection, Connection).Engine, CStr(Source))
            End If
            m_Position = 0
        End Sub

        Public Sub Close()
            m_Table = Nothing
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            m_Position += 1
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return m_Position >= Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As New Fields(Me)

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Friend ReadOnly Property Table As DataTable
            Get
                If m_Table Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
                Return m_Table
            End Get
        End Property

        Friend Function CurrentRow() As DataRow
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return Table.Rows(m_Position)
        End Function
    End Class
End Namespace
