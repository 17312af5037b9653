<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectEducator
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectEducator))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.gridEducator = New AxFPSpread.AxvaSpread
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chAll = New System.Windows.Forms.CheckBox
        Me.cmdMenu = New System.Windows.Forms.Button
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.cmdPrintSurvey = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdUpdateID = New System.Windows.Forms.Button
        Me.cmdLoad = New System.Windows.Forms.Button
        Me.cmdStaffteaching = New System.Windows.Forms.Button
        Me.cmdSpecialisation = New System.Windows.Forms.Button
        Me.cmdLoad2 = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdAddNew = New System.Windows.Forms.Button
        Me.AxvaSpreadArray1 = New AxvaSpreadArray.AxvaSpreadArray(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridEducator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AxvaSpreadArray1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.gridEducator)
        Me.GroupBox1.Controls.Add(Me.txtNumber)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 537)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(11, 485)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(584, 43)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'gridEducator
        '
        Me.gridEducator.Location = New System.Drawing.Point(14, 49)
        Me.gridEducator.Name = "gridEducator"
        Me.gridEducator.OcxState = CType(resources.GetObject("gridEducator.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridEducator.Size = New System.Drawing.Size(581, 423)
        Me.gridEducator.TabIndex = 3
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(523, 22)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Size = New System.Drawing.Size(61, 20)
        Me.txtNumber.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(388, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Number of Staff members:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(259, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CLICK on a name to select the Staff Member"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chAll)
        Me.GroupBox2.Controls.Add(Me.cmdMenu)
        Me.GroupBox2.Controls.Add(Me.cmdPrevious)
        Me.GroupBox2.Controls.Add(Me.cmdPrintSurvey)
        Me.GroupBox2.Controls.Add(Me.cmdPrint)
        Me.GroupBox2.Controls.Add(Me.cmdDelete)
        Me.GroupBox2.Controls.Add(Me.cmdUpdateID)
        Me.GroupBox2.Controls.Add(Me.cmdLoad)
        Me.GroupBox2.Controls.Add(Me.cmdStaffteaching)
        Me.GroupBox2.Controls.Add(Me.cmdSpecialisation)
        Me.GroupBox2.Controls.Add(Me.cmdLoad2)
        Me.GroupBox2.Controls.Add(Me.cmdEdit)
        Me.GroupBox2.Controls.Add(Me.cmdAddNew)
        Me.GroupBox2.Location = New System.Drawing.Point(616, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(156, 537)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'chAll
        '
        Me.chAll.Location = New System.Drawing.Point(17, 390)
        Me.chAll.Name = "chAll"
        Me.chAll.Size = New System.Drawing.Size(121, 24)
        Me.chAll.TabIndex = 12
        Me.chAll.Text = "Print for all staff"
        Me.chAll.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Location = New System.Drawing.Point(16, 449)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(132, 23)
        Me.cmdMenu.TabIndex = 11
        Me.cmdMenu.Text = "Main Menu"
        Me.cmdMenu.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(17, 420)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(131, 23)
        Me.cmdPrevious.TabIndex = 10
        Me.cmdPrevious.Text = "Previous Section"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'cmdPrintSurvey
        '
        Me.cmdPrintSurvey.Location = New System.Drawing.Point(17, 361)
        Me.cmdPrintSurvey.Name = "cmdPrintSurvey"
        Me.cmdPrintSurvey.Size = New System.Drawing.Size(131, 23)
        Me.cmdPrintSurvey.TabIndex = 9
        Me.cmdPrintSurvey.Text = "Print Full Staff Survey"
        Me.cmdPrintSurvey.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(17, 332)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(131, 23)
        Me.cmdPrint.TabIndex = 8
        Me.cmdPrint.Text = "Print Staff List"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(17, 303)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(131, 23)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.Text = "Remove Staff Member"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdUpdateID
        '
        Me.cmdUpdateID.Location = New System.Drawing.Point(17, 274)
        Me.cmdUpdateID.Name = "cmdUpdateID"
        Me.cmdUpdateID.Size = New System.Drawing.Size(131, 23)
        Me.cmdUpdateID.TabIndex = 6
        Me.cmdUpdateID.Text = "Update Staff Member ID"
        Me.cmdUpdateID.UseVisualStyleBackColor = True
        '
        'cmdLoad
        '
        Me.cmdLoad.Location = New System.Drawing.Point(15, 186)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(133, 35)
        Me.cmdLoad.TabIndex = 5
        Me.cmdLoad.Text = "Lecturer Teaching Details 2015"
        Me.cmdLoad.UseVisualStyleBackColor = True
        '
        'cmdStaffteaching
        '
        Me.cmdStaffteaching.Location = New System.Drawing.Point(16, 146)
        Me.cmdStaffteaching.Name = "cmdStaffteaching"
        Me.cmdStaffteaching.Size = New System.Drawing.Size(132, 34)
        Me.cmdStaffteaching.TabIndex = 4
        Me.cmdStaffteaching.Text = "Subjects Qualified to Teach 2015"
        Me.cmdStaffteaching.UseVisualStyleBackColor = True
        '
        'cmdSpecialisation
        '
        Me.cmdSpecialisation.Location = New System.Drawing.Point(16, 117)
        Me.cmdSpecialisation.Name = "cmdSpecialisation"
        Me.cmdSpecialisation.Size = New System.Drawing.Size(132, 23)
        Me.cmdSpecialisation.TabIndex = 3
        Me.cmdSpecialisation.Text = "Staff Qualifications"
        Me.cmdSpecialisation.UseVisualStyleBackColor = True
        '
        'cmdLoad2
        '
        Me.cmdLoad2.Location = New System.Drawing.Point(16, 227)
        Me.cmdLoad2.Name = "cmdLoad2"
        Me.cmdLoad2.Size = New System.Drawing.Size(132, 41)
        Me.cmdLoad2.TabIndex = 2
        Me.cmdLoad2.Text = "Teaching Details 2015 cont."
        Me.cmdLoad2.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(16, 77)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(132, 34)
        Me.cmdEdit.TabIndex = 1
        Me.cmdEdit.Text = "View/Update General Details"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdAddNew
        '
        Me.cmdAddNew.Location = New System.Drawing.Point(16, 49)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.Size = New System.Drawing.Size(132, 23)
        Me.cmdAddNew.TabIndex = 0
        Me.cmdAddNew.Text = "Add New Staff Member"
        Me.cmdAddNew.UseVisualStyleBackColor = True
        '
        'frmSelectEducator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(777, 545)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmSelectEducator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PERSONNEL LIST"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridEducator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AxvaSpreadArray1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gridEducator As AxFPSpread.AxvaSpread
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdPrintSurvey As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdUpdateID As System.Windows.Forms.Button
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents cmdStaffteaching As System.Windows.Forms.Button
    Friend WithEvents cmdSpecialisation As System.Windows.Forms.Button
    Friend WithEvents cmdLoad2 As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdAddNew As System.Windows.Forms.Button
    Friend WithEvents AxvaSpreadArray1 As AxvaSpreadArray.AxvaSpreadArray
End Class
