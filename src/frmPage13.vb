Imports ADODB
Public Class frmPage13
  Dim rs As ADODB.Recordset

  Public Sub frmPage13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      Me.Text = Formcaption("STUDENT INFORMATION")

      gridPage13_1.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
      gridPage13_1.SetText(1, 2, "Student Boarder Information")
      'hide the student boarder country section
      For i As Int16 = 1 To 2
        gridPage13_1.Row = i
        gridPage13_1.RowHidden = True
      Next
      gridPage13_1.Height = 422

      ' The connection must be open before GetBoarders uses cn.
      OpenCon()

      GetBoarders()

    Catch ex As Exception
      ErrorMessage("frmPage13", Err.Description, "GetPage Routine", Err.Number)
    End Try
  End Sub

  Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
    'function to ask to save changes if the save button is yellow
    closingFlag = False
    ' closingFlag is cleared so that Me.Close moves to another page without the FormClosing
    ' handler exiting the application.
    If CheckSaveButton(cmdSave, Me) = True Then
      frmMainMenu.EditMode = "Edit"
      frmMainMenu.Show()
      Me.Close()
    End If
    closingFlag = True
  End Sub

  Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
    'function to ask to save changes if the save button is yellow
    closingFlag = False
    If CheckSaveButton(cmdSave, Me) = True Then
      frmAnnexure2.Show()
      Me.Close()
    End If
    closingFlag = True
  End Sub

  Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
    'function to ask to save changes if the save button is yellow
    closingFlag = False
    If CheckSaveButton(cmdSave, Me) = True Then
      frmPage14.Show()
      Me.Close()
    End If
    closingFlag = True
  End Sub

  Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
    Try
      PrintAll(1)
    Catch ex As Exception
      ErrorMessage("frmPage13", Err.Description, "Print Routine", Err.Number)
    End Try
  End Sub

  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
    Try
      SaveBoarders()
      ' This returns Save to the system button colour once the save has run. Yellow marks
      ' unsaved edits, which CheckSaveButton checks before the page is left.
      cmdSave.BackColor = System.Drawing.SystemColors.Control
    Catch ex As Exception
      ErrorMessage("frmPage13", Err.Description, "SavePage Routine", Err.Number)
    End Try
  End Sub

  Private Sub gridPage13_1_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage13_1.KeyDownEvent
    cmdSave.BackColor = Drawing.Color.Yellow
  End Sub

  Private Sub SaveBoarders()
    'student boarders
    Dim male, female As Integer
    Dim ProvinceName As String
    Dim provCD As Int16
    Dim CountryName As String
    Dim row As Int16



    'delete existing data for that year
    cn.Execute("Delete * from tbl_StudentBoarders where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)

    ' Province rows are 5 to 13, with the name in column 1, the male count in column 5 and the
    ' female count in column 6.
    row = 5
    'save the state data
    Do
      Dim varMaleEnrol As Object = Nothing
      Dim varfemaleEnrol As Object = Nothing

      gridPage13_1.GetText(5, row, varMaleEnrol)
      If Val(varMaleEnrol) <> 0 Then
        male = Val(varMaleEnrol)
      Else
        male = 0
      End If

      gridPage13_1.GetText(6, row, varfemaleEnrol)
      If Val(varfemaleEnrol) <> 0 Then
        female = Val(varfemaleEnrol)
      Else
        female = 0
      End If

      ProvinceName = Nothing
      provCD = 0

      gridPage13_1.GetText(1, row, ProvinceName)

      ' A name not listed here leaves provCD at 0.
      Select Case ProvinceName
        'national provinces
        Case "Western Cape"
          provCD = 1
        Case "Eastern Cape"
          provCD = 2
        Case "Northern Cape"
          provCD = 3
        Case "Free State"
          provCD = 4
        Case "KwaZulu Natal"
          provCD = 5
        Case "North West"
          provCD = 6
        Case "Gauteng"
          provCD = 7
        Case "Mpumalanga"
          provCD = 8
        Case "Limpopo"
          provCD = 9

      End Select

      ' A province with both counts zero is not stored, so it shows blank when the page is loaded
      ' again.
      If male <> 0 Or female <> 0 Then

        'save the state data
        cn.Execute("Insert into tbl_StudentBoarders(CollegeEmisNumber,CampusEmisnumber,ProvinceCD,MaleEnrolment,FemaleEnrolment,SurveyYear)" & _
                                                  "VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & provCD & "," & male & "," & female & "," & gYear & ")")
      End If
      row += 1
    Loop While row <= 13

    'save the country data
    row = 15
    ' Country rows are 15 to 24. They are stored with ProvinceCD 10 and the country name, which is
    ' how they are told apart from provinces.
    Do

      Dim varMaleEnrol As Object = Nothing
      Dim varfemaleEnrol As Object = Nothing
      Dim CountryDesc As Object = Nothing
      CountryName = Nothing

      gridPage13_1.GetText(1, row, CountryDesc)

      If Not (CountryDesc IsNot Nothing AndAlso String.IsNullOrEmpty(CountryDesc)) Then
        CountryName = safesql(CStr(CountryDesc))
      End If


      gridPage13_1.GetText(5, row, varMaleEnrol)
      If Val(varMaleEnrol) <> 0 Then
        male = Val(varMaleEnrol)
      Else
        male = 0
      End If


      gridPage13_1.GetText(6, row, varfemaleEnrol)
      If varfemaleEnrol IsNot Nothing Then
        female = Val(varfemaleEnrol)
      Else
        female = 0
      End If


      If CountryName IsNot Nothing Then

        'save the country data
        cn.Execute("Insert into tbl_StudentBoarders(CollegeEmisNumber,CampusEmisnumber,ProvinceCD,Country,MaleEnrolment,FemaleEnrolment,SurveyYear)" & _
                                                  "VALUES(" & gCollegeEMIS & "," & gCampusEMIS & ",10,'" & CountryName & "'," & male & "," & female & "," & gYear & ")")
      End If
      row += 1
    Loop While row <= 24

  End Sub

  Private Sub GetBoarders()
    Dim row As Int16
    Dim provinceRow As Int16
    Dim provCD As Int16

    rs = New Recordset
    rs.Open("Select * from tbl_StudentBoarders where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)

    'the disabled rows start at 15 and go to 24 the position on the grid starts at 1 through to 10
    row = 15

    Do While rs.EOF = False
      ' Province codes 1 to 9 map to the grid row that holds that province's name, the reverse of
      ' the name lookup in SaveBoarders. For example, code 2 goes to row 5 and code 1 to row 13.
      ' Keep both mappings in step with the names in column 1. Country records (code 10) fill no
      ' province row.
      If rs.Fields("provincecd").Value >= 1 And rs.Fields("provincecd").Value <= 9 Then
        provCD = CShort(rs.Fields("provincecd").Value)
        Select Case provCD
          Case 1
            provinceRow = 13
          Case 2
            provinceRow = 5
          Case 3
            provinceRow = 11
          Case 4
            provinceRow = 6
          Case 5
            provinceRow = 8
          Case 6
            provinceRow = 12
          Case 7
            provinceRow = 7
          Case 8
            provinceRow = 10
          Case 9
            provinceRow = 9
        End Select

        gridPage13_1.SetText(5, provinceRow, rs.Fields("maleenrolment").Value)
        gridPage13_1.SetText(6, provinceRow, rs.Fields("femaleenrolment").Value)

      End If

      ' Country records fill rows 15 onward in recordset order. The row counter moves on only when
      ' a record has a country.
      If IsDBNull(rs.Fields("country").Value) = False Then
        gridPage13_1.SetText(1, row, rs.Fields("country").Value)
        gridPage13_1.SetText(5, row, rs.Fields("maleenrolment").Value)
        gridPage13_1.SetText(6, row, rs.Fields("femaleenrolment").Value)
        row += 1
      End If

      rs.MoveNext()
    Loop

    rs.Close()
  End Sub

  Public Sub PrintAll(ByVal value As Short)
    'unhide the student boarder country section
    Dim row As Int16
    ' Rows 1 and 2 hold the campus number and page title. They are shown only while printing and
    ' are hidden again afterwards.
    For row = 1 To 2
      gridPage13_1.Row = row
      gridPage13_1.RowHidden = False
    Next

    If value = 1 Then
      gridPage13_1.PrintSheet(True)
    Else
      gridPage13_1.PrintSheet()
    End If

    'hide the student boarder country section again
    row = 0
    For row = 1 To 2
      gridPage13_1.Row = row
      gridPage13_1.RowHidden = True
    Next
  End Sub

  Private Sub frmPage13_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' With the flag set, closing the window any other way ends the whole application.
    If closingFlag = True Then
      Application.Exit()
    End If
  End Sub
End Class
