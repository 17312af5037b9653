<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSubjects
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddSubjects))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdDone = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdSubjects = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.OptSearch = New System.Windows.Forms.RadioButton
        Me.OptSearch1 = New System.Windows.Forms.RadioButton
        Me.optFilterSubjects4 = New System.Windows.Forms.RadioButton
        Me.optFilterSubjects3 = New System.Windows.Forms.RadioButton
        Me.optFilterSubjects2 = New System.Windows.Forms.RadioButton
        Me.optFilterSubjects1 = New System.Windows.Forms.RadioButton
        Me.optFilterSubjects = New System.Windows.Forms.RadioButton
        Me.cmdSaveSubject = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboProgramme = New System.Windows.Forms.ComboBox
        Me.txtSubjectCode = New System.Windows.Forms.TextBox
        Me.txtSubjectName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.gridSubjectList = New AxFPSpread.AxvaSpread
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gridSubjectList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdDone)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.cmdSaveSubject)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboProgramme)
        Me.GroupBox1.Controls.Add(Me.txtSubjectCode)
        Me.GroupBox1.Controls.Add(Me.txtSubjectName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(457, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(305, 526)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Subject Details"
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(212, 484)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(75, 23)
        Me.cmdDone.TabIndex = 8
        Me.cmdDone.Text = "Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdSubjects)
        Me.GroupBox3.Controls.Add(Me.txtSearch)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.OptSearch)
        Me.GroupBox3.Controls.Add(Me.OptSearch1)
        Me.GroupBox3.Controls.Add(Me.optFilterSubjects4)
        Me.GroupBox3.Controls.Add(Me.optFilterSubjects3)
        Me.GroupBox3.Controls.Add(Me.optFilterSubjects2)
        Me.GroupBox3.Controls.Add(Me.optFilterSubjects1)
        Me.GroupBox3.Controls.Add(Me.optFilterSubjects)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(271, 210)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Filter Subjects"
        '
        'cmdSubjects
        '
        Me.cmdSubjects.Location = New System.Drawing.Point(204, 154)
        Me.cmdSubjects.Name = "cmdSubjects"
        Me.cmdSubjects.Size = New System.Drawing.Size(51, 23)
        Me.cmdSubjects.TabIndex = 9
        Me.cmdSubjects.Text = "GO"
        Me.cmdSubjects.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(13, 157)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(185, 20)
        Me.txtSearch.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Search by:"
        '
        'OptSearch
        '
        Me.OptSearch.AutoSize = True
        Me.OptSearch.Location = New System.Drawing.Point(80, 134)
        Me.OptSearch.Name = "OptSearch"
        Me.OptSearch.Size = New System.Drawing.Size(50, 17)
        Me.OptSearch.TabIndex = 6
        Me.OptSearch.TabStop = True
        Me.OptSearch.Text = "Code"
        Me.OptSearch.UseVisualStyleBackColor = True
        '
        'OptSearch1
        '
        Me.OptSearch1.AutoSize = True
        Me.OptSearch1.Location = New System.Drawing.Point(136, 134)
        Me.OptSearch1.Name = "OptSearch1"
        Me.OptSearch1.Size = New System.Drawing.Size(53, 17)
        Me.OptSearch1.TabIndex = 5
        Me.OptSearch1.TabStop = True
        Me.OptSearch1.Text = "Name"
        Me.OptSearch1.UseVisualStyleBackColor = True
        '
        'optFilterSubjects4
        '
        Me.optFilterSubjects4.AutoSize = True
        Me.optFilterSubjects4.Location = New System.Drawing.Point(7, 102)
        Me.optFilterSubjects4.Name = "optFilterSubjects4"
        Me.optFilterSubjects4.Size = New System.Drawing.Size(66, 17)
        Me.optFilterSubjects4.TabIndex = 4
        Me.optFilterSubjects4.TabStop = True
        Me.optFilterSubjects4.Text = "Show All"
        Me.optFilterSubjects4.UseVisualStyleBackColor = True
        '
        'optFilterSubjects3
        '
        Me.optFilterSubjects3.AutoSize = True
        Me.optFilterSubjects3.Location = New System.Drawing.Point(136, 55)
        Me.optFilterSubjects3.Name = "optFilterSubjects3"
        Me.optFilterSubjects3.Size = New System.Drawing.Size(47, 17)
        Me.optFilterSubjects3.TabIndex = 3
        Me.optFilterSubjects3.TabStop = True
        Me.optFilterSubjects3.Text = "NSC"
        Me.optFilterSubjects3.UseVisualStyleBackColor = True
        '
        'optFilterSubjects2
        '
        Me.optFilterSubjects2.AutoSize = True
        Me.optFilterSubjects2.Location = New System.Drawing.Point(7, 55)
        Me.optFilterSubjects2.Name = "optFilterSubjects2"
        Me.optFilterSubjects2.Size = New System.Drawing.Size(53, 17)
        Me.optFilterSubjects2.TabIndex = 2
        Me.optFilterSubjects2.TabStop = True
        Me.optFilterSubjects2.Text = "NC(V)"
        Me.optFilterSubjects2.UseVisualStyleBackColor = True
        '
        'optFilterSubjects1
        '
        Me.optFilterSubjects1.AutoSize = True
        Me.optFilterSubjects1.Location = New System.Drawing.Point(136, 20)
        Me.optFilterSubjects1.Name = "optFilterSubjects1"
        Me.optFilterSubjects1.Size = New System.Drawing.Size(78, 17)
        Me.optFilterSubjects1.TabIndex = 1
        Me.optFilterSubjects1.TabStop = True
        Me.optFilterSubjects1.Text = "Report 550"
        Me.optFilterSubjects1.UseVisualStyleBackColor = True
        '
        'optFilterSubjects
        '
        Me.optFilterSubjects.AutoSize = True
        Me.optFilterSubjects.Location = New System.Drawing.Point(7, 20)
        Me.optFilterSubjects.Name = "optFilterSubjects"
        Me.optFilterSubjects.Size = New System.Drawing.Size(78, 17)
        Me.optFilterSubjects.TabIndex = 0
        Me.optFilterSubjects.TabStop = True
        Me.optFilterSubjects.Text = "Report 191"
        Me.optFilterSubjects.UseVisualStyleBackColor = True
        '
        'cmdSaveSubject
        '
        Me.cmdSaveSubject.Location = New System.Drawing.Point(174, 134)
        Me.cmdSaveSubject.Name = "cmdSaveSubject"
        Me.cmdSaveSubject.Size = New System.Drawing.Size(113, 23)
        Me.cmdSaveSubject.TabIndex = 6
        Me.cmdSaveSubject.Text = "SAVE Subject"
        Me.cmdSaveSubject.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Programme"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Subject Code"
        '
        'cboProgramme
        '
        Me.cboProgramme.FormattingEnabled = True
        Me.cboProgramme.Items.AddRange(New Object() {"Report 191", "NC(V)", "NSC", "Report 550"})
        Me.cboProgramme.Location = New System.Drawing.Point(135, 90)
        Me.cboProgramme.Name = "cboProgramme"
        Me.cboProgramme.Size = New System.Drawing.Size(152, 21)
        Me.cboProgramme.TabIndex = 3
        '
        'txtSubjectCode
        '
        Me.txtSubjectCode.Location = New System.Drawing.Point(94, 63)
        Me.txtSubjectCode.Name = "txtSubjectCode"
        Me.txtSubjectCode.Size = New System.Drawing.Size(193, 20)
        Me.txtSubjectCode.TabIndex = 2
        '
        'txtSubjectName
        '
        Me.txtSubjectName.Location = New System.Drawing.Point(10, 36)
        Me.txtSubjectName.Name = "txtSubjectName"
        Me.txtSubjectName.Size = New System.Drawing.Size(277, 20)
        Me.txtSubjectName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name of Subject"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.gridSubjectList)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(447, 527)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Subject List"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(186, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Click on Column Header to sort the list"
        '
        'gridSubjectList
        '
        Me.gridSubjectList.Location = New System.Drawing.Point(9, 57)
        Me.gridSubjectList.Name = "gridSubjectList"
        Me.gridSubjectList.OcxState = CType(resources.GetObject("gridSubjectList.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridSubjectList.Size = New System.Drawing.Size(432, 464)
        Me.gridSubjectList.TabIndex = 0
        '
        'frmAddSubjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 550)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddSubjects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maintain Subject list"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.gridSubjectList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSubjects As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OptSearch As System.Windows.Forms.RadioButton
    Friend WithEvents OptSearch1 As System.Windows.Forms.RadioButton
    Friend WithEvents optFilterSubjects4 As System.Windows.Forms.RadioButton
    Friend WithEvents optFilterSubjects3 As System.Windows.Forms.RadioButton
    Friend WithEvents optFilterSubjects2 As System.Windows.Forms.RadioButton
    Friend WithEvents optFilterSubjects1 As System.Windows.Forms.RadioButton
    Friend WithEvents optFilterSubjects As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSaveSubject As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboProgramme As System.Windows.Forms.ComboBox
    Friend WithEvents txtSubjectCode As System.Windows.Forms.TextBox
    Friend WithEvents txtSubjectName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gridSubjectList As AxFPSpread.AxvaSpread
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
