<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEducatorTeaching1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEducatorTeaching1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdAddSubject = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.txtRow = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gridSubjects = New AxFPSpread.AxvaSpread()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboSubject = New System.Windows.Forms.ComboBox()
        Me.optNSC = New System.Windows.Forms.RadioButton()
        Me.optNCV = New System.Windows.Forms.RadioButton()
        Me.optReport191 = New System.Windows.Forms.RadioButton()
        Me.cmdGo = New System.Windows.Forms.Button()
        Me.optname = New System.Windows.Forms.RadioButton()
        Me.optCode = New System.Windows.Forms.RadioButton()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdPrintPage = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdForward = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridSubjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdAddSubject)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmdRemove)
        Me.GroupBox1.Controls.Add(Me.txtRow)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.gridSubjects)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(675, 625)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdAddSubject
        '
        Me.cmdAddSubject.Location = New System.Drawing.Point(494, 588)
        Me.cmdAddSubject.Name = "cmdAddSubject"
        Me.cmdAddSubject.Size = New System.Drawing.Size(109, 23)
        Me.cmdAddSubject.TabIndex = 7
        Me.cmdAddSubject.Text = "Add a subject"
        Me.cmdAddSubject.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 588)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(464, 33)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "If the subject is not on the drop down list at all, then please add the subject b" & _
            "y clicking on the add subject button"

        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(326, 560)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(292, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Data is only required for a maximum of 15 subjects"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(142, 555)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(166, 23)
        Me.cmdRemove.TabIndex = 4
        Me.cmdRemove.Text = "Remove data in line from grid"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'txtRow
        '
        Me.txtRow.Location = New System.Drawing.Point(94, 557)
        Me.txtRow.Name = "txtRow"
        Me.txtRow.Size = New System.Drawing.Size(31, 20)
        Me.txtRow.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 560)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Line Number:"
        '
        'gridSubjects
        '
        Me.gridSubjects.Location = New System.Drawing.Point(6, 182)
        Me.gridSubjects.Name = "gridSubjects"
        Me.gridSubjects.OcxState = CType(resources.GetObject("gridSubjects.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridSubjects.Size = New System.Drawing.Size(663, 367)
        Me.gridSubjects.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboSubject)
        Me.GroupBox2.Controls.Add(Me.optNSC)
        Me.GroupBox2.Controls.Add(Me.optNCV)
        Me.GroupBox2.Controls.Add(Me.optReport191)
        Me.GroupBox2.Controls.Add(Me.cmdGo)
        Me.GroupBox2.Controls.Add(Me.optname)
        Me.GroupBox2.Controls.Add(Me.optCode)
        Me.GroupBox2.Controls.Add(Me.txtsearch)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(640, 157)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "4.28 Subjects that staff member is qualified to teach for Report 191, NC(V) and N" & _
            "SC "
        '
        'cboSubject
        '
        Me.cboSubject.FormattingEnabled = True
        Me.cboSubject.Location = New System.Drawing.Point(171, 90)
        Me.cboSubject.Name = "cboSubject"
        Me.cboSubject.Size = New System.Drawing.Size(404, 21)
        Me.cboSubject.TabIndex = 11
        '
        'optNSC
        '
        Me.optNSC.AutoSize = True
        Me.optNSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNSC.Location = New System.Drawing.Point(308, 60)
        Me.optNSC.Name = "optNSC"
        Me.optNSC.Size = New System.Drawing.Size(47, 17)
        Me.optNSC.TabIndex = 10
        Me.optNSC.TabStop = True
        Me.optNSC.Text = "NSC"
        Me.optNSC.UseVisualStyleBackColor = True
        '
        'optNCV
        '
        Me.optNCV.AutoSize = True
        Me.optNCV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNCV.Location = New System.Drawing.Point(249, 58)
        Me.optNCV.Name = "optNCV"
        Me.optNCV.Size = New System.Drawing.Size(53, 17)
        Me.optNCV.TabIndex = 9
        Me.optNCV.TabStop = True
        Me.optNCV.Text = "NC(V)"
        Me.optNCV.UseVisualStyleBackColor = True
        '
        'optReport191
        '
        Me.optReport191.AutoSize = True
        Me.optReport191.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optReport191.Location = New System.Drawing.Point(171, 60)
        Me.optReport191.Name = "optReport191"
        Me.optReport191.Size = New System.Drawing.Size(78, 17)
        Me.optReport191.TabIndex = 8
        Me.optReport191.TabStop = True
        Me.optReport191.Text = "Report 191"
        Me.optReport191.UseVisualStyleBackColor = True
        '
        'cmdGo
        '
        Me.cmdGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGo.Location = New System.Drawing.Point(500, 23)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(75, 23)
        Me.cmdGo.TabIndex = 7
        Me.cmdGo.Text = "Search"
        Me.cmdGo.UseVisualStyleBackColor = True
        '
        'optname
        '
        Me.optname.AutoSize = True
        Me.optname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optname.Location = New System.Drawing.Point(426, 26)
        Me.optname.Name = "optname"
        Me.optname.Size = New System.Drawing.Size(68, 17)
        Me.optname.TabIndex = 6
        Me.optname.TabStop = True
        Me.optname.Text = "By Name"
        Me.optname.UseVisualStyleBackColor = True
        '
        'optCode
        '
        Me.optCode.AutoSize = True
        Me.optCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCode.Location = New System.Drawing.Point(355, 24)
        Me.optCode.Name = "optCode"
        Me.optCode.Size = New System.Drawing.Size(65, 17)
        Me.optCode.TabIndex = 5
        Me.optCode.TabStop = True
        Me.optCode.Text = "By Code"
        Me.optCode.UseVisualStyleBackColor = True
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(236, 23)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(100, 20)
        Me.txtsearch.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(6, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(569, 33)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "If the specific level of the subject is not available, select the nearest level a" & _
            "s the data is required per subject. A subject only needs to be selected once and" & _
            " not for each level."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Select a Subject:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "OR Select a Subject Type:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Search for a subject by name or code:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox3.Controls.Add(Me.cmdPrevious)
        Me.GroupBox3.Controls.Add(Me.cmdNext)
        Me.GroupBox3.Controls.Add(Me.cmdForward)
        Me.GroupBox3.Controls.Add(Me.cmdSave)
        Me.GroupBox3.Location = New System.Drawing.Point(693, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(105, 625)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 364)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 66)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "ENTER to move between cells on grids"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 275)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 65)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "TAB button to move between controls"
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(6, 182)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(92, 23)
        Me.cmdPrintPage.TabIndex = 4
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(6, 139)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(92, 23)
        Me.cmdPrevious.TabIndex = 3
        Me.cmdPrevious.Text = "Staff List"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(6, 98)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(92, 23)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.Text = "Previous Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdForward
        '
        Me.cmdForward.Location = New System.Drawing.Point(6, 57)
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(92, 23)
        Me.cmdForward.TabIndex = 1
        Me.cmdForward.Text = "Next Page"
        Me.cmdForward.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(6, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(92, 23)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmEducatorTeaching1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 633)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEducatorTeaching1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Educator Teaching"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridSubjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddSubject As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents txtRow As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gridSubjects As AxFPSpread.AxvaSpread
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboSubject As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents optname As System.Windows.Forms.RadioButton
    Friend WithEvents optCode As System.Windows.Forms.RadioButton
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdForward As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents optNSC As System.Windows.Forms.RadioButton
    Public WithEvents optNCV As System.Windows.Forms.RadioButton
    Public WithEvents optReport191 As System.Windows.Forms.RadioButton
End Class
