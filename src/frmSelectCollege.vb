' Fills a grid with the colleges and campuses recorded for the survey year in gYear, then lets the
' user add a new one or continue with the selected row; both paths open frmMainMenu and close this
' form. Continue copies the selected row's college and campus EMIS numbers into gCollegeEMIS and
' gCampusEMIS. The shared closingFlag is cleared around Me.Close so the closing handler does not
' end the application while moving on. Closing the form any other way exits.
Option Explicit On
Imports ADODB
Public Class frmSelectCollege
    Dim rs As Recordset
    Private Sub frmSelectCollege_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        OpenCon()
        GetSites()
    End Sub
    Private Sub GetSites()
        Try
            Dim n As Int16
            rs = New Recordset
            n = 1

            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "Select " & _
                    "collegename, collegeemisnumber, " & _
                    "CampusEMISnumber,CampusName,sitetype from tbl_Generalinformation " & _
                    "where surveyyear = ?"
            ' The year is bound as a wide-string input parameter of length 50, using gYear's text
            ' form.
            cmd.Parameters.Append(cmd.CreateParameter("surveyyear", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 50, gYear.ToString))
            rs.Open(cmd)
            ' With no rows for the year, Add and Continue are turned yellow to draw the user to
            ' them.
            If rs.EOF Then
                cmdAdd.BackColor = Color.Yellow
                cmdContinue.BackColor = Color.Yellow
            End If

            Do While Not rs.EOF


                ' Grid rows start at 1. Columns hold college name, college EMIS, campus name,
                ' campus EMIS and site type.
                gridcollege.SetText(1, n, rs.Fields("collegename").Value)
                gridcollege.SetText(2, n, rs.Fields("collegeEMISnumber").Value)
                gridcollege.SetText(3, n, rs.Fields("campusname").Value)
                gridcollege.SetText(4, n, rs.Fields("campusEmisnumber").Value)
                ' A sitetype of 1 shows as Central Office, and every other value shows as Campus.
                If rs.Fields("sitetype").Value = 1 Then
                    gridcollege.SetText(5, n, "Central Office")
                Else
                    gridcollege.SetText(5, n, "Campus")
                End If

                rs.MoveNext()
                n = n + 1

            Loop

            rs.Close()
            CloseCon()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub
 
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Me.Close raises FormClosing, so the flag is false here to stop that handler calling
        ' Application.Exit.
        closingFlag = False
        frmMainMenu.EditMode = "Add"
        frmMainMenu.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        closingFlag = False
        Dim n As Int16
        Dim col, camp As Object
        col = Nothing
        camp = Nothing
        ' Columns 2 and 4 of the active row hold the college and campus EMIS numbers.
        n = gridcollege.ActiveRow

        generalFlag = True

        gridcollege.GetText(2, n, col)
        gridcollege.GetText(4, n, camp)
        If camp Is Nothing OrElse String.IsNullOrEmpty(camp) Or camp Is Nothing OrElse String.IsNullOrEmpty(col) Then
            UserMessage("Please select a college or campus to continue")
        Else
            ' CDbl turns the grid text into numbers, so "12345" becomes 12345.
            gCampusEMIS = CDbl(camp)
            gCollegeEMIS = CDbl(col)
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Application.Exit()

    End Sub

    Private Sub frmSelectCollege_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The flag is true unless Add or Continue is mid-close, so only other ways of closing end
        ' the application.
        If closingFlag Then
            Application.Exit()
        End If
        
    End Sub
End Class
