Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' A fresh survey database made from the shipped template in a folder of its own, opened the way
''' the program opens one, and read back straight from the file.
''' </summary>
Friend Module Survey
    Public Const College As Double = 700000001
    Public Const Campus As Double = 700000003
    Public Const CentralOffice As Double = 700000002

    Public ReadOnly Property Forms As Global.SolveVia.My.MyProject.MyForms
        Get
            Return Global.SolveVia.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property ProgramFolder As String
        Get
            Return Windows.Forms.Application.StartupPath
        End Get
    End Property

    ''' <summary>Copies the template to a new folder and makes it the program's database.</summary>
    Public Function NewDatabase() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "solvevia-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, "Test.mdb")
        IO.File.Copy(Path.Combine(ProgramFolder, "TvetAnnualPRIRIFEN.mdb"), file)
        ModDatabaseConnection.vpath = file
        ModDatabaseConnection.OpenCon()
        Return file
    End Function

    ''' <summary>A database whose sample campus is registered for 2015 and chosen, as Select college leaves it.</summary>
    Public Function CampusSite() As String
        Dim file As String = NewDatabase()
        Execute("update tbl_GeneralInformation set SurveyYear = 2015")
        modGeneral.gYear = 2015
        modGeneral.gCollegeEMIS = College
        modGeneral.gCampusEMIS = Campus
        modGeneral.closingFlag = False
        Return file
    End Function

    Public Function Query(ByVal sql As String) As DataTable
        Using connection As New SqliteConnection("Data Source=" & ModDatabaseConnection.vpath)
            connection.Open()
            Dim table As New DataTable
            Using adapter As New SqliteDataAdapter(sql, connection)
                adapter.Fill(table)
            End Using
            Return table
        End Using
    End Function

    Public Function Scalar(ByVal sql As String) As Object
        Dim table As DataTable = Query(sql)
        Return If(table.Rows.Count = 0, Nothing, table.Rows(0)(0))
    End Function

    ''' <summary>Makes the database refuse every insert into the table, as a failing database does.</summary>
    Public Sub RefuseInserts(ByVal table As String)
        Execute("create trigger refuse before insert on " & table & " begin select raise(abort, 'refused'); end")
    End Sub

    Public Sub Execute(ByVal sql As String)
        Using connection As New SqliteConnection("Data Source=" & ModDatabaseConnection.vpath)
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Types a value into a grid cell as a user does: the cell's text and a key press.</summary>
    Public Sub Type(ByVal grid As AxFPSpread.AxvaSpread, ByVal col As Integer, ByVal row As Integer, ByVal value As Object)
        grid.SetText(col, row, value)
        grid.CurrentCell = grid.Rows(row - 1).Cells(col - 1)
        For Each key As String In New String() {"OnKeyDown", "OnKeyUp"}
            grid.GetType().GetMethod(key, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {New KeyEventArgs(Keys.D1)})
        Next
    End Sub

    ''' <summary>Clicks a grid cell as a user does: it becomes the active cell and the grid's click is raised.</summary>
    Public Sub Click(ByVal grid As AxFPSpread.AxvaSpread, ByVal col As Integer, ByVal row As Integer)
        grid.SetActiveCell(col, row)
        grid.GetType().GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(col - 1, row - 1)})
    End Sub

    Public Function Cell(ByVal grid As AxFPSpread.AxvaSpread, ByVal col As Integer, ByVal row As Integer) As String
        Dim value As Object = Nothing
        grid.GetText(col, row, value)
        Return Convert.ToString(value)
    End Function

    ''' <summary>A form's control, or a default instance, by name.</summary>
    Public Function Member(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType().GetProperty(name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner)
    End Function

    Public Function Shown() As String()
        Return Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name).ToArray()
    End Function
End Module
