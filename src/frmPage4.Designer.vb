<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPage4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPage4))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.gridLectureStaff = New AxFPSpread.AxvaSpread
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdStaff = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.AxvaSpread3 = New AxFPSpread.AxvaSpread
        Me.Label2 = New System.Windows.Forms.Label
        Me.AxvaSpread2 = New AxFPSpread.AxvaSpread
        Me.Label1 = New System.Windows.Forms.Label
        Me.gridPage4_2 = New AxFPSpread.AxvaSpread
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdPrintPage = New System.Windows.Forms.Button
        Me.cmdMenu = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridLectureStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxvaSpread3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxvaSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPage4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.gridLectureStaff)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmdStaff)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.AxvaSpread3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.AxvaSpread2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.gridPage4_2)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(951, 624)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(11, 444)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(846, 30)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(11, 432)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(512, 12)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "**Management staff, the principal and vice-principal of a public college as appoi" & _
            "nted by the Provincial Department Education."
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(11, 404)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(902, 28)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Location = New System.Drawing.Point(11, 391)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(575, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Part-time staff, an employee appointed to work fewer hours than a full-time emplo" & _
            "yee, i.e. less than the usual 35 to 40 hour working week."
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(11, 378)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(498, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Full-time staff, an employee appointed in a full-time substantive post that works" & _
            " a full week, i.e. 35 to 40 hours per week "
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(11, 365)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(260, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Permanent staff, staff employed on a permanent contract"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Location = New System.Drawing.Point(11, 378)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(682, 14)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Temporary staff, staff employed on a limited contract"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(11, 339)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(732, 18)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "AUDIT REQUIREMENT: An individual staff information form must be completed in Secti" & _
            "on 4 for every staff member counted in Table 2.1."
        '
        'gridLectureStaff
        '
        Me.gridLectureStaff.Location = New System.Drawing.Point(13, 490)
        Me.gridLectureStaff.Name = "gridLectureStaff"
        Me.gridLectureStaff.OcxState = CType(resources.GetObject("gridLectureStaff.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridLectureStaff.Size = New System.Drawing.Size(788, 125)
        Me.gridLectureStaff.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(10, 474)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(289, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Table 2.2 must be completed for all lecturing staff"
        '
        'cmdStaff
        '
        Me.cmdStaff.Location = New System.Drawing.Point(823, 339)
        Me.cmdStaff.Name = "cmdStaff"
        Me.cmdStaff.Size = New System.Drawing.Size(122, 23)
        Me.cmdStaff.TabIndex = 6
        Me.cmdStaff.Text = " Individual staff pages"
        Me.cmdStaff.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(748, 344)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Section 4: "
        '
        'AxvaSpread3
        '
        Me.AxvaSpread3.Location = New System.Drawing.Point(13, 112)
        Me.AxvaSpread3.Name = "AxvaSpread3"
        Me.AxvaSpread3.OcxState = CType(resources.GetObject("AxvaSpread3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxvaSpread3.Size = New System.Drawing.Size(932, 19)
        Me.AxvaSpread3.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(10, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(601, 32)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "The Central Office must complete STAFF TABLE 2.1 and Section 4 on STAFF DETAILS. " & _
            vbCrLf & "A campus must complete all tables for which they have STAFF and STUDENTS."
        '
        'AxvaSpread2
        '
        Me.AxvaSpread2.Location = New System.Drawing.Point(13, 50)
        Me.AxvaSpread2.Name = "AxvaSpread2"
        Me.AxvaSpread2.OcxState = CType(resources.GetObject("AxvaSpread2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxvaSpread2.Size = New System.Drawing.Size(936, 17)
        Me.AxvaSpread2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "STAFF TABLES"
        '
        'gridPage4_2
        '
        Me.gridPage4_2.Location = New System.Drawing.Point(13, 137)
        Me.gridPage4_2.Name = "gridPage4_2"
        Me.gridPage4_2.OcxState = CType(resources.GetObject("gridPage4_2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridPage4_2.Size = New System.Drawing.Size(932, 196)
        Me.gridPage4_2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdPrevious)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox2.Controls.Add(Me.cmdMenu)
        Me.GroupBox2.Controls.Add(Me.cmdNext)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Location = New System.Drawing.Point(960, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 539)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(6, 85)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(97, 23)
        Me.cmdPrevious.TabIndex = 18
        Me.cmdPrevious.Text = "Previous Page"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 299)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 45)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "ENTER to move between cells on grids"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 46)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "TAB button to move between controls"
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(6, 162)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(97, 23)
        Me.cmdPrintPage.TabIndex = 15
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Location = New System.Drawing.Point(6, 123)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(97, 23)
        Me.cmdMenu.TabIndex = 14
        Me.cmdMenu.Text = "Main Menu"
        Me.cmdMenu.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(6, 50)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(97, 23)
        Me.cmdNext.TabIndex = 13
        Me.cmdNext.Text = "Next Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(6, 11)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(97, 23)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Location = New System.Drawing.Point(11, 352)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(260, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Temporary Staff,  staff employed on a limited contract"
        '
        'frmPage4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1080, 632)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPage4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Personnel Staff Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridLectureStaff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxvaSpread3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxvaSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPage4_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AxvaSpread3 As AxFPSpread.AxvaSpread
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AxvaSpread2 As AxFPSpread.AxvaSpread
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridPage4_2 As AxFPSpread.AxvaSpread
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents gridLectureStaff As AxFPSpread.AxvaSpread
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdStaff As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
