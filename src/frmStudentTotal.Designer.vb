<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStudentTotal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStudentTotal))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdPrintPage = New System.Windows.Forms.Button
        Me.cmdMenu = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.gridEnrolment = New AxFPSpread.AxvaSpread
        Me.AxvaSpread1 = New AxFPSpread.AxvaSpread
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridEnrolment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxvaSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdPrevious)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox2.Controls.Add(Me.cmdMenu)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmdNext)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Location = New System.Drawing.Point(915, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(110, 537)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(6, 92)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(97, 23)
        Me.cmdPrevious.TabIndex = 40
        Me.cmdPrevious.Text = "Previous Page"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 335)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 45)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "ENTER to move between cells on grids"
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(6, 168)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(97, 23)
        Me.cmdPrintPage.TabIndex = 37
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Location = New System.Drawing.Point(6, 130)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(97, 23)
        Me.cmdMenu.TabIndex = 36
        Me.cmdMenu.Text = "Main Menu"
        Me.cmdMenu.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 269)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 46)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "TAB button to move between controls"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(6, 57)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(97, 23)
        Me.cmdNext.TabIndex = 35
        Me.cmdNext.Text = "Next Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(6, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(97, 23)
        Me.cmdSave.TabIndex = 34
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gridEnrolment)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.AxvaSpread1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(909, 537)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(9, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(884, 30)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "In TABLE 2.3 and 2.4 each student that enrolled at the TVET College this year must" & _
            " be counted ONCE only even if they registered for more than one examination block" & _
            "."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(9, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(884, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "NO SUPPLEMENTARY/EXAMINATION STUDENTS SHOULD BE COUNTED ON THIS SURVEY INSTRUMENT " & _
            "IN ANY OF THE TABLES"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "STUDENT TOTALS"
        '
        'gridEnrolment
        '
        Me.gridEnrolment.Location = New System.Drawing.Point(12, 131)
        Me.gridEnrolment.Name = "gridEnrolment"
        Me.gridEnrolment.OcxState = CType(resources.GetObject("gridEnrolment.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridEnrolment.Size = New System.Drawing.Size(888, 402)
        Me.gridEnrolment.TabIndex = 4
        '
        'AxvaSpread1
        '
        Me.AxvaSpread1.Location = New System.Drawing.Point(9, 46)
        Me.AxvaSpread1.Name = "AxvaSpread1"
        Me.AxvaSpread1.OcxState = CType(resources.GetObject("AxvaSpread1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxvaSpread1.Size = New System.Drawing.Size(703, 19)
        Me.AxvaSpread1.TabIndex = 0
        '
        'frmStudentTotal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1031, 550)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStudentTotal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Student Totals"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridEnrolment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxvaSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gridEnrolment As AxFPSpread.AxvaSpread
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AxvaSpread1 As AxFPSpread.AxvaSpread
End Class
