' Shared state and helper routines for the survey data-entry forms. The college number, campus
' number and survey year held here are concatenated into every query, so they must be set before
' any form loads, deletes or totals data. Grid helpers blank, lock, colour and number cells on the
' spreadsheet control, and the total functions read registration and enrolment sums back from the
' database. DoTotalsMatch first calls CalculateTableTotals to refill the _25x fields from
' registration sums, then compares those fields with the totals typed into the grid and marks the
' grid cells through SetCellBackground. Errors can be appended to a text log, whose folder and
' file are created on demand.
Imports ADODB
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module modGeneral
    'BEGIN ADDED ON 20070925
    Public gCampusEMIS As Double?
    Public gCollegeEMIS As Double?
    Public gProvCD As Short
    ''' <summary>
    ''' Used as the surveyyear filter in GetNationalSum and CalculateTableTotals, and as the base
    ''' year for SetYearNumbering.
    ''' </summary>
    Public gYear As Short = 2015
    Public selrow As Short
    'END OF ADDITION
    Private rs As ADODB.Recordset
    Public vInstitution As Short
    Public vInstitutionName As String
    Public generalFlag As Boolean
    Public studentFlag As Boolean
    Public closingFlag As Boolean = True
    Public disclaimer As Boolean = True

    ''' <summary>
    ''' GetNationalSum resets and refills these two counters.
    ''' </summary>
    Public gTotalSouthAfricans As Integer = 0
    Public gTotalForeignNationals As Integer = 0

    Public TableTotalsAreSet As Boolean = False
    Public Field_Array_Table_Seqno() As Short
    Public Quest_Array() As String


    ''' <summary>
    ''' CalculateTableTotals fills these. Each one holds sum(Quantity) from tbl_studentRegistration
    ''' for one ProgrammeRegistrationTypeCD and GenderCD 1. _251 to _256 map to codes 1 to 6, and
    ''' _257 to _2514 map to codes 9 to 16. A field stays 0 when no rows match.
    ''' </summary>
    Public _251 As Integer = 0
    Public _252 As Integer = 0
    Public _253 As Integer = 0
    Public _254 As Integer = 0
    Public _255 As Integer = 0
    Public _256 As Integer = 0
    Public _257 As Integer = 0
    Public _258 As Integer = 0
    Public _259 As Integer = 0
    Public _2510 As Integer = 0
    Public _2511 As Integer = 0
    Public _2512 As Integer = 0
    Public _2513 As Integer = 0
    Public _2514 As Integer = 0
    ''' <summary>
    ''' The same mapping as the fields above, but summed for GenderCD 2.
    ''' </summary>
    Public _251f As Integer = 0
    Public _252f As Integer = 0
    Public _253f As Integer = 0
    Public _254f As Integer = 0
    Public _255f As Integer = 0
    Public _256f As Integer = 0
    Public _257f As Integer = 0
    Public _258f As Integer = 0
    Public _259f As Integer = 0
    Public _2510f As Integer = 0
    Public _2511f As Integer = 0
    Public _2512f As Integer = 0
    Public _2513f As Integer = 0
    Public _2514f As Integer = 0

    'For educators and student tables
    Public AnotherFormIsOpen As Boolean = False


    ''' <summary>
    ''' Evaluated once, when the module is first used. The folder and file are only created when
    ''' LogError runs through CreateErrorFolder and CreateErrorFile.
    ''' </summary>
    Dim Logpath As String = Windows.Forms.Application.StartupPath & "\Log"
    Dim ErrorFile As String = Logpath & "\Error.txt"

    ''' <summary>
    ''' A yellow Save button is taken to mean unsaved changes. The function returns False only when
    ''' the user answers No. On Yes it closes frm itself and returns True. When the button is not
    ''' yellow it also returns True but leaves the form open, so a True result does not tell the
    ''' caller whether frm was closed.
    ''' </summary>
    Public Function CheckSaveButton(ByRef cmd As Windows.Forms.Button, ByRef frm As Windows.Forms.Form) As Boolean
        Dim vAnswer As Integer
        ' Comparing ToOle values compares only RGB. A Color read back from a control can be
        ' unnamed, and then it would not equal the named Color.Yellow.
        If System.Drawing.ColorTranslator.ToOle(cmd.BackColor) = System.Drawing.ColorTranslator.ToOle(Color.Yellow) Then
            ' The DialogResult is stored as its integer value and compared against DialogResult.No
            ' below.
            vAnswer = MessageBox.Show("You have NOT saved your data. Are you sure you want to continue without saving?", "Data has NOT been Saved", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If vAnswer = DialogResult.No Then
                CheckSaveButton = False
            Else
                CheckSaveButton = True
                frm.Close()
            End If
        Else
            CheckSaveButton = True
        End If
    End Function
    ''' <summary>
    ''' Visits every cell in the inclusive rectangle startrow..vrow by startcol..vcol, making each
    ''' cell current through Row and Col. Only text that is exactly "0" is blanked, so "00" or "0.0"
    ''' stays as it is. If startrow is greater than vrow, or startcol is greater than vcol, nothing
    ''' happens. None of the ByRef arguments are changed.
    ''' </summary>
    Public Sub SuppressZero(ByRef grid As AxFPSpread.AxvaSpread, ByRef vrow As Short, ByRef vcol As Short, ByRef startrow As Short, ByRef startcol As Short)
        Dim row1, col As Short
        For row1 = startrow To vrow
            For col = startcol To vcol
                grid.Row = row1
                grid.Col = col
                If grid.Text = "0" Then grid.Text = ""
            Next col
        Next row1
    End Sub
    ''' <summary>
    ''' Uses the same inclusive rectangle walk as SuppressZero. cellLock is compared as text:
    ''' "False" unlocks and "True" locks. "Nothing", or any other string, leaves the lock unchanged.
    ''' Clean set to True blanks the text of white cells.
    ''' </summary>
    Public Sub CleanGrid(ByRef grid As AxFPSpread.AxvaSpread, ByRef cellLock As String, ByRef Clean As Boolean, ByRef vrow As Short, ByRef vcol As Short, ByRef startrow As Short, ByRef startcol As Short)
        Dim row1, col As Short
        For row1 = startrow To vrow
            For col = startcol To vcol
                With grid
                    .Row = row1
                    .Col = col
                    ' Only white cells are touched, so coloured cells, such as total cells marked
                    ' red or lime, keep their lock state and text. The colours are compared by their
                    ' RGB value through ToOle, as the control may return white as an unnamed colour.
                    If ColorTranslator.ToOle(.BackColor) = ColorTranslator.ToOle(Color.White) Then
                        ' These are the literal strings "False", "True" and "Nothing", not the
                        ' Boolean values or the Nothing keyword.
                        If cellLock = "False" Then
                            .Lock = False
                        ElseIf cellLock = "True" Then
                            .Lock = True
                        ElseIf cellLock = "Nothing" Then

                        End If

                        If Clean = True Then
                            .Text = ""
                        ElseIf Clean = False Then

                        End If
                    End If
                End With
            Next col
        Next row1
    End Sub
    ''' <summary>
    ''' Performs a linear search that returns the index of the first item whose display text equals
    ''' strSearchValue. It returns -1 when nothing matches or the list is empty. For items "A", "B",
    ''' "B", searching for "B" returns 1.
    ''' </summary>
    Public Function FindComboBoxIndex(ByRef cbComboBox As Windows.Forms.ComboBox, ByRef strSearchValue As String) As Short
        Dim iCounter As Short

        'loop through the combo box items checking for the item that equals the search value
        For iCounter = 0 To cbComboBox.Items.Count - 1
            ' GetItemString returns the text the combo box shows for that item, rather than the
            ' item object itself.
            If VB6.GetItemString(cbComboBox, iCounter) = strSearchValue Then
                'found item, return index
                FindComboBoxIndex = iCounter
                Exit Function
            End If
        Next iCounter

        'not found return -1
        FindComboBoxIndex = -1
    End Function
    ''' <summary>
    ''' Delcontrol chooses the WHERE clause. 1 matches IDNumber to LectureID, quoted and passed
    ''' through safesql. 2 matches the current campus. 3 matches the campus plus vHeadCountType. 4
    ''' matches the current college. Any other value runs no statement. vtablename is inserted into
    ''' the statement exactly as given.
    ''' </summary>
    Public Sub DeleteRec(ByRef vtablename As String, ByRef Delcontrol As Short, Optional ByRef LectureID As String = "", Optional ByRef vHeadCountType As Short = 0)
        If Delcontrol = 1 Then
            cn.Execute("DELETE * FROM " & vtablename & " WHERE IDNumber = '" & safesql(LectureID) & "'")
        ElseIf Delcontrol = 2 Then
            ' Numeric keys are written unquoted, so gCampusEMIS and gCollegeEMIS must already hold
            ' values when this runs.
            cn.Execute("DELETE * FROM " & vtablename & " WHERE CampusEmisNumber = " & gCampusEMIS)
        ElseIf Delcontrol = 3 Then
            cn.Execute("DELETE * FROM " & vtablename & " WHERE CampusEmisNumber = " & gCampusEMIS & " and HeadCountTableTypeCD = " & vHeadCountType)
        ElseIf Delcontrol = 4 Then
            cn.Execute("DELETE * FROM " & vtablename & " WHERE CollegeEmisNumber = " & gCollegeEMIS)
        End If
    End Sub

    ''' <summary>
    ''' Doubles every single quote, so the value can be placed between single quotes in a SQL
    ''' literal. For example, it's becomes it''s.
    ''' </summary>
    Public Function safesql(ByRef text As String) As String
        Return Replace(text, "'", "''")
    End Function
    ''' <summary>
    ''' FormIdentifier is not read, so every form gets the same caption with the current campus
    ''' number. There is no As clause, so the function returns the string as Object.
    ''' </summary>
    Public Function Formcaption(ByRef FormIdentifier As String)
        Formcaption = " TVET ANNUAL Survey -  Emis Number : " & gCampusEMIS
    End Function

    ''' <summary>
    ''' The query groups the rows by college, campus, year and programme type, and HAVING keeps only
    ''' vprogramme. The Total of the first row is returned, or 0 when no group matches. On an
    ''' exception a message box is shown and the function returns Integer's default of 0.
    ''' </summary>
    Public Function GetcontrolTotal(ByRef vprogramme As Short) As Integer
        Call OpenCon()
        Try
            rs = New ADODB.Recordset
            rs.Open("SELECT tbl_StudentRegistration.CollegeEmisNumber, tbl_StudentRegistration.CampusEmisNumber, tbl_StudentRegistration.SurveyYear,  tbl_StudentRegistration.ProgrammeRegistrationTypeCD, Sum(tbl_StudentRegistration.Quantity) AS Total From tbl_StudentRegistration Where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " GROUP BY tbl_StudentRegistration.CollegeEmisNumber, tbl_StudentRegistration.CampusEmisNumber, tbl_StudentRegistration.SurveyYear, tbl_StudentRegistration.ProgrammeRegistrationTypeCD HAVING tbl_StudentRegistration.ProgrammeRegistrationTypeCD = " & vprogramme, cn)
            ' EOF is True straight after Open when the query returned no rows.
            If Not rs.EOF Then
                GetcontrolTotal = CInt(rs.Fields("total").Value)
            Else
                GetcontrolTotal = 0
            End If
            rs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message) 'temporary for debugging
        End Try
    End Function
    ''' <summary>
    ''' This is the same query as GetcontrolTotal, restricted to genderCD = 1. It returns 0 when
    ''' that programme type has no such rows.
    ''' </summary>
    Public Function GetcontrolTotalMale(ByRef vprogramme As Short) As Integer
        Call OpenCon()
        Try
            rs = New ADODB.Recordset
            rs.Open("SELECT tbl_StudentRegistration.CollegeEmisNumber, tbl_StudentRegistration.CampusEmisNumber, tbl_StudentRegistration.SurveyYear,  tbl_StudentRegistration.ProgrammeRegistrationTypeCD, Sum(tbl_StudentRegistration.Quantity) AS Total From tbl_StudentRegistration Where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and genderCD = 1" & " GROUP BY tbl_StudentRegistration.CollegeEmisNumber, tbl_StudentRegistration.CampusEmisNumber, tbl_StudentRegistration.SurveyYear, tbl_StudentRegistration.ProgrammeRegistrationTypeCD HAVING tbl_StudentRegistration.ProgrammeRegistrationTypeCD = " & vprogramme, cn)
            If Not rs.EOF Then
                GetcontrolTotalMale = CInt(rs.Fields("total").Value)
            Else
                GetcontrolTotalMale = 0
            End If
            rs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message) 'temporary for debugging
        End Try
    End Function
    ''' <summary>
    ''' This is the same query as GetcontrolTotal, restricted to genderCD = 2. The male and female
    ''' results add up to GetcontrolTotal only when every matching row has genderCD 1 or 2.
    ''' </summary>
    Public Function GetcontrolTotalFemale(ByRef vprogramme As Short) As Integer
        Call OpenCon()
        Try
            rs = New ADODB.Recordset
            rs.Open("SELECT tbl_StudentRegistration.CollegeEmisNumber, tbl_StudentRegistration.CampusEmisNumber, tbl_StudentRegistration.SurveyYear,  tbl_StudentRegistration.ProgrammeRegistrationTypeCD, Sum(tbl_StudentRegistration.Quantity) AS Total From tbl_StudentRegistration Where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and genderCD = 2" & " GROUP BY tbl_StudentRegistration.CollegeEmisNumber, tbl_StudentRegistration.CampusEmisNumber, tbl_StudentRegistration.SurveyYear, tbl_StudentRegistration.ProgrammeRegistrationTypeCD HAVING tbl_StudentRegistration.ProgrammeRegistrationTypeCD = " & vprogramme, cn)
            If Not rs.EOF Then
                GetcontrolTotalFemale = CInt(rs.Fields("total").Value)
            Else
                GetcontrolTotalFemale = 0
            End If
            rs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message) 'temporary for debugging
        End Try
    End Function
    ''' <summary>
    ''' Sums Quantity over tbl_StudentEnrolment for the current college and campus, and returns the
    ''' first group's Total or 0. There is no Try block, so any query error reaches the caller.
    ''' </summary>
    Public Function GetTotal() As Integer
        Call OpenCon()
        rs = New ADODB.Recordset
        rs.Open("SELECT Sum(tbl_StudentEnrolment.Quantity) AS Total From tbl_StudentEnrolment Where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " GROUP BY tbl_StudentEnrolment.CollegeEmisNumber, tbl_StudentEnrolment.CampusEmisNumber, tbl_StudentEnrolment.SurveyYear ", cn)
        If Not rs.EOF Then
            GetTotal = CInt(rs.Fields("total").Value)
        Else
            GetTotal = 0
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Appends one block to the error file: a timestamp line, then "Error Executing:" with the
    ''' command in double quotes if one is given, then "Reason:" with ex.Message, then a blank line.
    ''' If the folder or file cannot be created, the user has already been told and nothing is
    ''' written.
    ''' </summary>
    Public Sub LogError(ByVal ex As Exception, Optional ByVal command As String = "")
        If CreateErrorFolder() Then
            If CreateErrorFile() Then
                ' Each AppendAllText call opens and closes the file. DateTime.Now is turned into
                ' text in the current culture's format.
                IO.File.AppendAllText(ErrorFile, DateTime.Now & vbCrLf)
                If Not command = "" Then
                    IO.File.AppendAllText(ErrorFile, "Error Executing: """ & command & """" & vbCrLf)
                End If
                IO.File.AppendAllText(ErrorFile, "Reason: " & ex.Message.ToString & vbCrLf)
                IO.File.AppendAllText(ErrorFile, vbCrLf)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the same block layout as the Exception overload, but uses the given message as the
    ''' reason and does not wrap the command in quotes.
    ''' </summary>
    Public Sub LogError(ByVal msg As String, Optional ByVal command As String = "")
        If CreateErrorFolder() Then
            If CreateErrorFile() Then
                IO.File.AppendAllText(ErrorFile, DateTime.Now & vbCrLf)
                If Not command = "" Then
                    IO.File.AppendAllText(ErrorFile, "Error Executing: " & command & vbCrLf)
                End If
                IO.File.AppendAllText(ErrorFile, "Reason: " & msg & vbCrLf)
                IO.File.AppendAllText(ErrorFile, vbCrLf)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the file already exists or has just been created. On failure it shows the
    ''' log folder path and returns False.
    ''' </summary>
    Private Function CreateErrorFile() As Boolean
        CreateErrorFile = False

        If Not IO.File.Exists(ErrorFile) Then
            Try
                ' Create returns an open stream. Disposing it at once releases the handle, so that
                ' the AppendAllText calls that follow can open the file.
                IO.File.Create(ErrorFile).Dispose()
                CreateErrorFile = True
            Catch ex As Exception
                MessageBox.Show("The application is unable to create an Error log File in " & vbCrLf & Logpath)
                CreateErrorFile = False
            End Try
        Else
            CreateErrorFile = True
        End If
    End Function

    ''' <summary>
    ''' Returns True when the log folder exists or has just been created. If creation throws, it
    ''' shows the startup path and returns False.
    ''' </summary>
    Private Function CreateErrorFolder() As Boolean
        CreateErrorFolder = False
        If Not IO.Directory.Exists(Logpath) Then
            Try
                IO.Directory.CreateDirectory(Logpath)
                CreateErrorFolder = True
            Catch ex As Exception
                MessageBox.Show("The application is unable to create an Error log Folder in " & vbCrLf & Windows.Forms.Application.StartupPath)
                CreateErrorFolder = False
            End Try
        Else
            CreateErrorFolder = True
        End If
    End Function
    ''' <summary>
    ''' Writes consecutive years down one column, starting 15 years before gYear and a year earlier
    ''' each row. With gYear 2015 and rows 1 to 5 the column reads "&gt;=2000", 1999, 1998, 1997,
    ''' "&lt;=1996". The last year is gYear - 15 - (endRow - startRow).
    ''' </summary>
    Public Sub SetYearNumbering(grid As AxFPSpread.AxvaSpread, startRow As Integer, endRow As Integer, col As Integer)
        Dim strYear As Object
        ' Clears the column range first, so text written by an earlier call on these rows does not
        ' remain.
        grid.ClearRange(col, startRow, col, endRow, True)
        Dim range As Integer = 15
        Dim currentyear As Integer
        For row As Integer = startRow To endRow
            ' range starts at 15 and rises by 1 on each row. With gYear 2015, row startRow gets
            ' 2000, the next row 1999, and so on downward.
            currentyear = gYear - range
            grid.SetText(col, row, currentyear)
            range += 1
        Next

        ' The first and last cells are read back through GetText's ByRef argument, then rewritten
        ' with the prefix added. If startRow equals endRow both prefixes fall on one cell, so with
        ' gYear 2015 that cell reads "<=>=2000".
        strYear = Nothing
        grid.GetText(col, startRow, strYear)
        grid.SetText(col, startRow, String.Format(">={0}", CStr(strYear)))

        strYear = Nothing
        grid.GetText(col, endRow, strYear)
        grid.SetText(col, endRow, String.Format("<={0}", CStr(strYear)))
        strYear = Nothing
    End Sub


    ''' <summary>
    ''' Loads every enrolment row for the current college, campus and gYear, and adds each row's
    ''' quantity to one of the two global counters.
    ''' </summary>
    Sub GetNationalSum()
        Dim dt As DataTable
        dt = da.ExecuteResultQuery("Select * from tbl_studentEnrolment where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)

        ' The counters are zeroed first, so calling the routine again replaces the totals rather
        ' than adding to them.
        gTotalSouthAfricans = 0
        gTotalForeignNationals = 0

        For Each dr As DataRow In dt.Rows
            ' Only a flag value of 1 goes to gTotalSouthAfricans. Any other value, such as 2, is
            ' added to gTotalForeignNationals. For example, rows (1, 30), (2, 4) and (1, 6) give
            ' totals of 36 and 4.
            If CInt(dr.Item("SACitizenOrForeignNational").ToString) = 1 Then
                gTotalSouthAfricans += CInt(dr.Item("quantity").ToString)
            Else
                gTotalForeignNationals += CInt(dr.Item("quantity").ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets landscape orientation and fixed top and left margins, then sends the whole sheet of the
    ''' given grid to the printer.
    ''' </summary>
    Sub PrintGrid(grid As AxFPSpread.AxvaSpread)
        grid.PrintOrientation = FPSpread.PrintOrientationConstants.PrintOrientationLandscape
        grid.PrintMarginTop = 530
        grid.PrintMarginLeft = 490
        grid.PrintSheet()
    End Sub

    ''' <summary>
    ''' "3.17" refreshes all 28 _25x fields. "3.4" refreshes only the fields for codes 1 to 3 and
    ''' leaves the rest as they were. Any other table number changes nothing. Every field is set to
    ''' 0 before it is queried, so a code with no rows keeps 0.
    ''' </summary>
    Public Sub CalculateTableTotals(Table_Number As String)
        Select Case Table_Number
            Case "3.17"
                Dim dt As DataTable = Nothing
                Dim strquery As String
                _251 = 0
                _252 = 0
                _253 = 0
                _254 = 0
                _255 = 0
                _256 = 0
                _257 = 0
                _258 = 0
                _259 = 0
                _2510 = 0
                _2511 = 0
                _2512 = 0
                _2513 = 0
                _2514 = 0
                _251f = 0
                _252f = 0
                _253f = 0
                _254f = 0
                _255f = 0
                _256f = 0
                _257f = 0
                _258f = 0
                _259f = 0
                _2510f = 0
                _2511f = 0
                _2512f = 0
                _2513f = 0
                _2514f = 0
                Try
                    ' When no rows match, sum(Quantity) still returns one row, holding NULL. Its
                    ' ToString is "", so CInt throws, and the empty Catch leaves the field at 0.
                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 1 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    ' This inner Try covers only the conversion. A failure inside
                    ' ExecuteResultQuery goes to the outer Catch instead.
                    Try
                        _251 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 1 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _251f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 2 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _252 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 2 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _252f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 3 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _253 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 3 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _253f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 4 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _254 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 4 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _254f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 5 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _255 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 5 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _255f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 6 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _256 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 6 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _256f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    ' The sequence jumps from code 6 to code 9, so _257 holds code 9. Codes 7 and
                    ' 8 are not read for this table.
                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 9 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _257 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 9 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _257f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 10 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _258 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 10 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _258f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 11 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _259 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 11 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _259f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 12 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2510 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 12 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2510f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 13 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2511 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 13 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2511f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 14 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2512 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 14 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2512f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 15 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2513 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 15 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2513f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 16 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2514 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 16 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _2514f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try


                Catch ex As Exception
                    ' A bare Throw rethrows with the original stack trace, so a query failure
                    ' stops the remaining sums and reaches the caller of DoTotalsMatch.
                    Throw
                End Try

            ' Only codes 1 to 3 are needed by the "3.4" check in DoTotalsMatch, so only their six
            ' fields are reset and reloaded here.
            Case "3.4"
                Dim dt As DataTable = Nothing
                Dim strquery As String

                _251 = 0
                _251f = 0
                _252 = 0
                _252f = 0
                _253 = 0
                _253f = 0
                Try
                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 1 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _251 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 1 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _251f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 2 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _252 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 2 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _252f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 3 and GenderCD = 1 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _253 = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                    strquery = "Select sum(Quantity) from tbl_studentRegistration where ProgrammeRegistrationTypeCD = 3 and GenderCD = 2 and collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear
                    dt = da.ExecuteResultQuery(strquery)

                    Try
                        _253f = CInt(dt.Rows(0).Item(0).ToString())
                    Catch
                    End Try

                Catch ex As Exception
                    Throw
                End Try

            ' Unknown table numbers leave every _25x field unchanged.
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Recomputes the totals, then checks them against the grid, which must be supplied for both
    ''' known tables. For "3.17" every row-33 cell is checked, with no early exit, and each is
    ''' coloured Lime on a match or Red on a mismatch. "3.4" only returns the result. Any other
    ''' table number returns False.
    ''' </summary>
    Public Function DoTotalsMatch(Table_Number As String, Optional Table_Total As Object = Nothing, Optional grid As AxFPSpread.AxvaSpread = Nothing) As Boolean
        CalculateTableTotals(Table_Number)

        Select Case Table_Number
            Case "3.17"
                DoTotalsMatch = True
                Dim col As Object = Nothing
                Dim col_f As Object = Nothing
                ' In row 33 each even column is compared with GenderCD 1 sums and the odd column
                ' beside it with GenderCD 2 sums: columns 2 and 3 with codes 1 to 3, 4 and 5 with
                ' codes 4 to 6, and 6 and 7 with codes 9 to 11.
                grid.GetText(2, 33, col)
                grid.GetText(3, 33, col_f)
                ' col is an Object filled from the cell text, so the comparison is late-bound and
                ' numeric. A cell reading "25" matches _251 = 10, _252 = 12 and _253 = 3.
                If col <> _251 + _252 + _253 Then
                    DoTotalsMatch = False
                    ' Once a cell is Red or Lime it is no longer white, so CleanGrid will
                    ' afterwards skip it when locking or clearing.
                    SetCellBackground(grid, 2, 33, Color.Red)
                Else
                    SetCellBackground(grid, 2, 33, Color.Lime)
                End If
                If col_f <> _251f + _252f + _253f Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 3, 33, Color.Red)
                Else
                    SetCellBackground(grid, 3, 33, Color.Lime)
                End If

                col = Nothing
                col_f = Nothing
                grid.GetText(4, 33, col)
                grid.GetText(5, 33, col_f)
                If col <> _254 + _255 + _256 Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 4, 33, Color.Red)
                Else
                    SetCellBackground(grid, 4, 33, Color.Lime)
                End If
                If col_f <> _254f + _255f + _256f Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 5, 33, Color.Red)
                Else
                    SetCellBackground(grid, 5, 33, Color.Lime)
                End If

                col = Nothing
                col_f = Nothing
                grid.GetText(6, 33, col)
                grid.GetText(7, 33, col_f)
                If col <> _257 + _258 + _259 Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 6, 33, Color.Red)
                Else
                    SetCellBackground(grid, 6, 33, Color.Lime)
                End If
                If col_f <> _257f + _258f + _259f Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 7, 33, Color.Red)
                Else
                    SetCellBackground(grid, 7, 33, Color.Lime)
                End If

                col = Nothing
                col_f = Nothing
                grid.GetText(8, 33, col)
                grid.GetText(9, 33, col_f)
                ' Columns 8 and 9 are compared with a single code, 13, rather than a sum of three.
                If col <> _2511 Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 8, 33, Color.Red)
                Else
                    SetCellBackground(grid, 8, 33, Color.Lime)
                End If
                If col_f <> _2511f Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 9, 33, Color.Red)
                Else
                    SetCellBackground(grid, 9, 33, Color.Lime)
                End If

                col = Nothing
                col_f = Nothing
                grid.GetText(10, 33, col)
                grid.GetText(11, 33, col_f)
                ' Columns 10 and 11 are likewise compared with code 14 alone.
                If col <> _2512 Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 10, 33, Color.Red)
                Else
                    SetCellBackground(grid, 10, 33, Color.Lime)
                End If
                If col_f <> _2512f Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 11, 33, Color.Red)
                Else
                    SetCellBackground(grid, 11, 33, Color.Lime)
                End If

                col = Nothing
                col_f = Nothing
                grid.GetText(12, 33, col)
                grid.GetText(13, 33, col_f)
                ' Columns 12 and 13 combine codes 12, 15 and 16.
                If col <> _2510 + _2513 + _2514 Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 12, 33, Color.Red)
                Else
                    SetCellBackground(grid, 12, 33, Color.Lime)
                End If
                If col_f <> _2510f + _2513f + _2514f Then
                    DoTotalsMatch = False
                    SetCellBackground(grid, 13, 33, Color.Red)
                Else
                    SetCellBackground(grid, 13, 33, Color.Lime)
                End If

                Return DoTotalsMatch
            ' For row 34, columns 3, 6, 8, 10 and 12 are added into col, and columns 5, 7, 9, 11
            ' and 13 into col_f. Column 4 is not read. No cells are coloured in this case.
            Case "3.4"
                Dim col, col_f, col_Text, col_f_Text As Object
                col = Nothing
                col_f = Nothing
                col_Text = Nothing
                grid.GetText(3, 34, col_Text)
                ' col starts as Nothing, and Nothing + a number gives the number, so the first
                ' cell needs no separate assignment. Val reads an empty or non-numeric cell as 0.
                col += Val(col_Text)

                col_Text = Nothing
                grid.GetText(6, 34, col_Text)
                ' Val reads the leading number of the text, so "12abc" adds 12.
                col += Val(col_Text)

                col_Text = Nothing
                grid.GetText(8, 34, col_Text)
                col += Val(col_Text)

                col_Text = Nothing
                grid.GetText(10, 34, col_Text)
                col += Val(col_Text)

                col_Text = Nothing
                grid.GetText(12, 34, col_Text)
                col += Val(col_Text)

                col_f_Text = Nothing
                grid.GetText(5, 34, col_f_Text)
                col_f += Val(col_f_Text)

                col_f_Text = Nothing
                grid.GetText(7, 34, col_f_Text)
                col_f += Val(col_f_Text)

                col_f_Text = Nothing
                grid.GetText(9, 34, col_f_Text)
                col_f += Val(col_f_Text)

                col_f_Text = Nothing
                grid.GetText(11, 34, col_f_Text)
                col_f += Val(col_f_Text)

                col_f_Text = Nothing
                grid.GetText(13, 34, col_f_Text)
                col_f += Val(col_f_Text)


                ' Or evaluates both sides, and either mismatch gives False. For example, cells
                ' totalling 20 and 9 against sums of 12 + 5 + 3 and 4 + 4 + 1 give True.
                If col <> _251 + _252 + _253 Or col_f <> _251f + _252f + _253f Then
                    Return False
                Else
                    Return True
                End If

            ' CalculateTableTotals has already done nothing for this table number, so no fields
            ' changed either.
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Makes the cell current through Col and Row, then sets BackColor, which applies to that
    ''' current cell, the same way CleanGrid reads it back. The grid stays positioned on this cell
    ''' afterwards.
    ''' </summary>
    Public Sub SetCellBackground(grid As AxFPSpread.AxvaSpread, col As Integer, row As Integer, Color As Color)
        grid.Col = col
        grid.Row = row
        grid.BackColor = Color
    End Sub

End Module
