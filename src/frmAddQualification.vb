' Adds a qualification to lst_occupationalqualification through ADODB, using the shared connection
' opened by OpenCon and closed by CloseCon. Combo and text handlers record the field number and
' level and colour the save button yellow. Save checks the four inputs and rejects an NQF ID that
' already exists before inserting. Any close, whether after a save or a cancel, refills the
' selection combo on frmPage12_1 from the same table.
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class frmAddQualification
    ''' <summary>
    ''' Recordset shared by the duplicate check in save and by the combo refill on closing.
    ''' </summary>
    Dim rs As Recordset
    Dim vfield As Integer
    Dim vtitle As String
    Dim vid As Double
    Dim vlevel As String
    Private Sub frmAddQualification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The form closes only when CheckSaveButton, given the save button that edits turn yellow,
        ' returns True.
        If Not CheckSaveButton(cmdSave, Me) = True Then

            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            Dim Msgstr As String
            vtitle = txtTitle.Text
            ' Val reads leading digits, so "12abc" gives 12, while blank or non-numeric text gives
            ' 0 and fails the check below.
            vid = Val(txtNQFID.Text)


            ' A field of 0 means no list item was ever chosen, because the selection handler
            ' stores one-based numbers.
            If vfield = 0 Then
                Msgstr = "You must select the NQF field"
                UserMessage(Msgstr)
                cboField.Focus()
                Exit Sub
            End If


            If String.IsNullOrEmpty(vtitle) Then
                Msgstr = "You must enter the qualification title"
                UserMessage(Msgstr)
                txtTitle.Focus()
                Exit Sub
            End If

            If vid = 0 Then
                Msgstr = "You must enter the NQF ID number"
                UserMessage(Msgstr)
                txtNQFID.Focus()
                Exit Sub
            End If

            If vlevel Is Nothing Or String.IsNullOrEmpty(vlevel) = True Then
                Msgstr = "You must enter the qualification level"
                UserMessage(Msgstr)
                cboLevel.Focus()
                Exit Sub
            End If

            OpenCon()
            rs = New Recordset
            ' Looks up the ID first so a duplicate can be reported with the title that already
            ' uses it.
            rs.Open("Select NQFid, qualificationtitle from lst_occupationalqualification where NQFID =" & vid, cn)
            If Not rs.EOF Then
                Msgstr = "Please enter a new NQFID as the ID already exists for the qualification " & rs.Fields("qualificationtitle").Value
                UserMessage(Msgstr)
                txtNQFID.Text = ""
                txtNQFID.Focus()
                rs.Close()
                CloseCon()
                Exit Sub
            End If
            rs.Close()
            ' Doubling single quotes lets titles and levels containing an apostrophe pass as SQL
            ' string literals.
            cn.Execute("insert into lst_occupationalqualification(NQFField,NQFId,QualificationTitle,NQFLevel)VALUES(" & vfield & "," & vid & ",'" & Replace(vtitle, "'", "''") & "','" & Replace(vlevel, "'", "''") & "')")

            CloseCon()


            ' Clears the entered values before closing, which triggers the combo refill.
            vfield = Nothing
            vtitle = ""
            vid = Nothing
            vlevel = ""
            Me.Close()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message)
        End Try
    End Sub


    Private Sub cboField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboField.SelectedIndexChanged
        If cboField.SelectedIndex <> -1 Then
            ' The field number is the one-based list position, so the third item stores 3.
            vfield = cboField.SelectedIndex + 1
            cmdSave.BackColor = Color.Yellow
        End If
    End Sub


    Private Sub cboField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboField.KeyPress

        ' Every keystroke is replaced with character 0 and marked handled, so a field can only be
        ' picked from the list.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = 0
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cboLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLevel.SelectedIndexChanged

        If cboLevel.Text Is Nothing OrElse String.IsNullOrEmpty(cboLevel.Text) = False Then

            vlevel = cboLevel.Text
            cmdSave.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub txtNQFID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNQFID.KeyDown
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub txtTitle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTitle.KeyDown
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub frmAddQualification_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, saved or not, so the other form's combo reflects the table's
        ' current contents.
        Fillsubjectcombo2()
    End Sub

    Private Sub Fillsubjectcombo2()
        With frmPage12_1.cboSelect
            .Items.Clear()
        End With

        Try
            OpenCon()
            rs = New Recordset
            ' Rows ordered by NQFID then title, and only those with NQFField of 1 or more.
            rs.Open("Select NQFField,NQFID,QualificationTitle,NQFLevel from lst_OccupationalQualification where NQFField >= 1 order by NQFID,QualificationTitle ", cn)
            While Not rs.EOF
                ' Rows with NQFID 0 are skipped, and each item shows the ID then the title, such
                ' as "1234 Welding", with the ID also stored as item data at the new item's index.
                If rs.Fields("NQFID").Value <> 0 Then frmPage12_1.cboSelect.Items.Add(rs.Fields("NQFID").Value & " " & rs.Fields("QualificationTitle").Value) : SetItemData(frmPage12_1.cboSelect, frmPage12_1.cboSelect.Items.Count - 1, rs.Fields("NQFID").Value)

                rs.MoveNext()
            End While

            rs.Close()

            CloseCon()
        Catch myerror As Exception
            ' The connection is closed on failure too, so the next OpenCon starts from a closed
            ' state.
            CloseCon()
            MessageBox.Show(myerror.Message)

        End Try
    End Sub

End Class
