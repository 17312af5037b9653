Option Explicit On
Imports ADODB

Public Class frmStudentTotal

    Public Sub frmStudentTotal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()
        Try

            'column widths are set to 0 so that the columns can be hidden
            'required because the user is expected to enter the data in excel and then copy and paste it into the grid
            'the hidden columns are then shown on the print out only.

            Me.Text = Formcaption("General Information")

            gridEnrolment.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridEnrolment.SetText(1, 2, "Student Enrolment Information")

            'these rows are hidden at start up and will only be shown when the print page button is pressed
            For lCurrentRow As Int16 = 1 To 2
                ' Rows 1 and 2 hold the campus EMIS number and the page heading. They stay hidden
                ' on screen and are shown only while PrintAll prints.
                gridEnrolment.Row = lCurrentRow
                gridEnrolment.RowHidden = True
            Next
            gridEnrolment.Height = 368


            GetStudentData()
            GetAgreementData()
        Catch Ex As Exception
            ErrorMessage("frmStudentTotal", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' Close() below raises FormClosing, which ends the application while closingFlag is True.
        ' Clearing the flag first lets this form close while the next form stays open. It is set
        ' back to True so that closing the window directly still exits.
        closingFlag = False
        'before moving on check if the save button is enabled. If it is then ask user if the want to save.
        'if he selects yes then save the data and move on
        'if no then move on without saving
        'if cancel then stay on the form
        If CheckSaveButton(cmdSave, Me) Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Cleared for the same reason as in cmdMenu_Click, so that moving to frmPage3 does not end
        ' the application.
        closingFlag = False
        'before moving on check if the save button is enabled. If it is then ask user if the want to save.
        'if he selects yes then save the data and move on
        'if no then move on without saving
        'if cancel then stay on the form
        If CheckSaveButton(cmdSave, Me) Then
            frmPage3.Show()
            Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' Cleared for the same reason as in cmdMenu_Click, so that moving to frmPage4 does not end
        ' the application.
        closingFlag = False
        'before moving on check if the save button is enabled. If it is then ask user if the want to save.
        'if he selects yes then save the data and move on
        'if no then move on without saving
        'if cancel then stay on the form
        If CheckSaveButton(cmdSave, Me) Then
            frmPage4.Show()
            Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch Ex As Exception
            ErrorMessage("frmStudentTotal", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            SaveStudentTotals()
            GetNationalSum()
            SaveAgreements()
            cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch Ex As Exception
            ErrorMessage("frmStudentTotal", Err.Description, "SavePage Routine", Err.Number)
        End Try
    End Sub
    Private Sub SaveStudentTotals()

        Dim lQuantity As Object
        Dim Col, row, lProgrammeID, lGenderCode As Int16
        Dim lSACitizen As Int16
        'delete the existing student enrolments for this location and year
        cn.Execute("Delete * from tbl_StudentEnrolment where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)
        'loop through the rows, row=6 is SA Citizens, row=7 is Foreign Nationals
        For row = 6 To 7
            ' Each cell becomes one row in tbl_StudentEnrolment. Everything for this college,
            ' campus and year was just deleted, so a save replaces the whole set rather than
            ' updating it.
            For Col = 3 To 12  'enrolment
                If row = 6 Then
                    lSACitizen = 1
                Else
                    lSACitizen = 2
                End If
                If Col = 3 Or Col = 5 Or Col = 7 Or Col = 9 Or Col = 11 Then
                    lGenderCode = 1
                Else
                    lGenderCode = 2
                End If
                ' Programme pairs are not in ID order. Columns 7 and 8 hold programme 4, and
                ' columns 9 and 10 hold programme 3. Column 8, for example, is programme 4, gender
                ' 2. GetStudentData must keep the same mapping.
                If Col = 3 Or Col = 4 Then
                    lProgrammeID = 1
                ElseIf Col = 5 Or Col = 6 Then
                    lProgrammeID = 2
                ElseIf Col = 7 Or Col = 8 Then
                    lProgrammeID = 4
                ElseIf Col = 9 Or Col = 10 Then
                    lProgrammeID = 3
                ElseIf Col = 11 Or Col = 12 Then
                    lProgrammeID = 5
                End If
                If row = 6 Then
                    lQuantity = Nothing
                    gridEnrolment.GetText(Col, 6, lQuantity)
                Else
                    lQuantity = Nothing
                    gridEnrolment.GetText(Col, 7, lQuantity)
                End If
                ' Zero counts are never inserted. After the delete above, such a cell has no
                ' stored row, and on the next load it gets no value.
                If Not lQuantity Is Nothing Then
                    If Val(lQuantity) <> 0 Then
                        cn.Execute("Insert into tbl_StudentEnrolment(CollegeEmisNumber,CampusEmisnumber,ProgrammeTypeCD,GenderCD,SurveyYear,SACitizenOrForeignNational,Quantity)" & _
                                   "VALUES(" & _
                                    gCollegeEMIS & "," & _
                                    gCampusEMIS & "," & _
                                    lProgrammeID & "," & _
                                    lGenderCode & "," & _
                                    gYear & "," & _
                                    lSACitizen & "," & _
                                    Val(lQuantity) & ")")
                    End If
                End If
            Next
        Next
        GetNationalSum()
    End Sub
    Private Sub SaveAgreements()

        Dim lAgreementType As Int16
        Dim row, col, lProgrammeID, lGenderCode As Int16
        Dim lQuantity As Object

        'delete the existing student agreements for this location and year
        cn.Execute("Delete * from tbl_StudentAgreements where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)
        lQuantity = ""

        ' Grid rows 13, 14 and 15 give agreement types 1, 2 and 3 through row - 12.
        ' GetAgreementData adds the 12 back.
        For row = 13 To 15
            For col = 3 To 10
                If col = 3 Or col = 5 Or col = 7 Or col = 9 Then
                    lGenderCode = 1
                Else
                    lGenderCode = 2
                End If
                ' Agreements have no programme 4. Here programme 3 sits in columns 7 and 8, while
                ' in the enrolment rows it sits in columns 9 and 10. GetAgreementData mirrors this
                ' layout.
                If col = 3 Or col = 4 Then
                    lProgrammeID = 1
                ElseIf col = 5 Or col = 6 Then
                    lProgrammeID = 2
                ElseIf col = 7 Or col = 8 Then
                    lProgrammeID = 3
                ElseIf col = 9 Or col = 10 Then
                    lProgrammeID = 5
                End If

                'get the agreement type
                lAgreementType = row - 12

                lQuantity = Nothing
                gridEnrolment.GetText(col, row, lQuantity)
                If Not lQuantity Is Nothing Then
                    If Val(lQuantity) <> 0 Then
                        cn.Execute("Insert into tbl_StudentAgreements(CollegeEmisNumber,CampusEmisnumber,ProgrammeTypeCD,AgreementTypeCD,GenderCD,SurveyYear,Quantity)" & _
                                   "VALUES(" & _
                                    gCollegeEMIS & "," & _
                                    gCampusEMIS & "," & _
                                    lProgrammeID & "," & _
                                    lAgreementType & "," & _
                                    lGenderCode & "," & _
                                    gYear & "," & _
                                    Val(lQuantity) & ")")
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' This reads back what SaveStudentTotals wrote. The citizenship, programme and gender mapping
    ''' below must match that method cell for cell.
    ''' </summary>
    Private Sub GetStudentData()

        Dim rsStudent As Object = New ADODB.Recordset
        Dim col, row As Int16

        rsStudent.Open("Select * from tbl_studentEnrolment where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)

        Do While Not rsStudent.EOF
            If rsStudent.EOF <> True Then
                Select Case rsStudent.Fields("SACitizenOrForeignNational").Value
                    Case 1
                        row = 6
                    Case 2
                        row = 7
                End Select
                Select Case rsStudent.Fields("programmetypeCD").Value
                    Case 1
                        If rsStudent.Fields("genderCd").Value = 1 Then
                            col = 3
                        End If
                        If rsStudent.Fields("genderCd").Value = 2 Then
                            col = 4
                        End If
                    Case 2
                        If rsStudent.Fields("genderCd").Value = 1 Then
                            col = 5
                        End If
                        If rsStudent.Fields("genderCd").Value = 2 Then
                            col = 6
                        End If
                    Case 3
                        If rsStudent.Fields("genderCd").Value = 1 Then
                            col = 9
                        End If
                        If rsStudent.Fields("genderCd").Value = 2 Then
                            col = 10
                        End If
                    Case 4
                        If rsStudent.Fields("genderCd").Value = 1 Then
                            col = 7
                        End If
                        If rsStudent.Fields("genderCd").Value = 2 Then
                            col = 8
                        End If
                    Case 5
                        If rsStudent.Fields("genderCd").Value = 1 Then
                            col = 11
                        End If
                        If rsStudent.Fields("genderCd").Value = 2 Then
                            col = 12
                        End If
                End Select
                gridEnrolment.SetText(col, row, rsStudent.Fields("quantity").Value)
                rsStudent.MoveNext()
            End If
        Loop
        rsStudent.Close()
    End Sub
    Private Sub GetAgreementData()
        Dim rsAgreement As Object = New ADODB.Recordset
        Dim col, row As Int16

        rsAgreement.Open("Select * from tbl_studentagreements where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)

        Do While Not rsAgreement.EOF

            Select Case rsAgreement.Fields("programmetypeCD").Value
                Case 1
                    If rsAgreement.Fields("genderCd").Value = 1 Then
                        col = 3
                    End If
                    If rsAgreement.Fields("genderCd").Value = 2 Then
                        col = 4
                    End If
                Case 2
                    If rsAgreement.Fields("genderCd").Value = 1 Then
                        col = 5
                    End If
                    If rsAgreement.Fields("genderCd").Value = 2 Then
                        col = 6
                    End If
                Case 3
                    If rsAgreement.Fields("genderCd").Value = 1 Then
                        col = 7
                    End If
                    If rsAgreement.Fields("genderCd").Value = 2 Then
                        col = 8
                    End If
                Case 5
                    If rsAgreement.Fields("genderCd").Value = 1 Then
                        col = 9
                    End If
                    If rsAgreement.Fields("genderCd").Value = 2 Then
                        col = 10
                    End If
            End Select

            ' This is the inverse of row - 12 in SaveAgreements. Type 1 goes to grid row 13 and
            ' type 3 to row 15.
            row = rsAgreement.Fields("agreementtypecd").Value + 12
            gridEnrolment.SetText(col, row, rsAgreement.Fields("quantity").Value)
            rsAgreement.MoveNext()
        Loop
        rsAgreement.Close()
    End Sub
    Private Sub gridEnrolment_KeyDownEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridEnrolment.KeyDownEvent
        ' Any key press in the grid marks the page as changed by turning Save yellow.
        ' cmdSave_Click sets the colour back before saving.
        cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub
    Public Sub PrintAll(ByVal value As Int32)

        Dim lCurrentRow As Int16

        'show the heading rows for the print out
        For lCurrentRow = 1 To 2
            gridEnrolment.Row = lCurrentRow
            gridEnrolment.RowHidden = False
        Next

        ' The heading rows are visible only for the duration of this call.
        PrintGrid(gridEnrolment)

        'hide the heading rows again
        lCurrentRow = 0
        ' This restores the on-screen state that Load sets up.
        For lCurrentRow = 1 To 2
            gridEnrolment.Row = lCurrentRow
            gridEnrolment.RowHidden = True
        Next
    End Sub

    Private Sub frmStudentTotal_FormClosing_1(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The navigation buttons clear closingFlag around their Close() call. Only a close while
        ' it is True reaches Application.Exit.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
