<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEducatorTeaching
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEducatorTeaching))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboSubject = New System.Windows.Forms.ComboBox()
        Me.cmdGo = New System.Windows.Forms.Button()
        Me.optname = New System.Windows.Forms.RadioButton()
        Me.optCode = New System.Windows.Forms.RadioButton()
        Me.opt550 = New System.Windows.Forms.RadioButton()
        Me.optNSC = New System.Windows.Forms.RadioButton()
        Me.optNCV = New System.Windows.Forms.RadioButton()
        Me.optReport191 = New System.Windows.Forms.RadioButton()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.AxvaSpread1 = New AxFPSpread.AxvaSpread()
        Me.txtRow = New System.Windows.Forms.TextBox()
        Me.cmdSubject = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gridmonths = New AxFPSpread.AxvaSpread()
        Me.gridSubjects = New AxFPSpread.AxvaSpread()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdPrintPage = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdForward = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AxvaSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridmonths, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridSubjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboSubject)
        Me.GroupBox1.Controls.Add(Me.cmdGo)
        Me.GroupBox1.Controls.Add(Me.optname)
        Me.GroupBox1.Controls.Add(Me.optCode)
        Me.GroupBox1.Controls.Add(Me.opt550)
        Me.GroupBox1.Controls.Add(Me.optNSC)
        Me.GroupBox1.Controls.Add(Me.optNCV)
        Me.GroupBox1.Controls.Add(Me.optReport191)
        Me.GroupBox1.Controls.Add(Me.txtsearch)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(637, 124)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "4.30 Teaching Subjects in 2015 for Report 191, NC(V) and NSC "
        '
        'cboSubject
        '
        Me.cboSubject.FormattingEnabled = True
        Me.cboSubject.Location = New System.Drawing.Point(179, 92)
        Me.cboSubject.Name = "cboSubject"
        Me.cboSubject.Size = New System.Drawing.Size(433, 21)
        Me.cboSubject.TabIndex = 11
        '
        'cmdGo
        '
        Me.cmdGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGo.Location = New System.Drawing.Point(537, 26)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(75, 23)
        Me.cmdGo.TabIndex = 10
        Me.cmdGo.Text = "Search"
        Me.cmdGo.UseVisualStyleBackColor = True
        '
        'optname
        '
        Me.optname.AutoSize = True
        Me.optname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optname.Location = New System.Drawing.Point(463, 29)
        Me.optname.Name = "optname"
        Me.optname.Size = New System.Drawing.Size(68, 17)
        Me.optname.TabIndex = 9
        Me.optname.TabStop = True
        Me.optname.Text = "By Name"
        Me.optname.UseVisualStyleBackColor = True
        '
        'optCode
        '
        Me.optCode.AutoSize = True
        Me.optCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCode.Location = New System.Drawing.Point(387, 27)
        Me.optCode.Name = "optCode"
        Me.optCode.Size = New System.Drawing.Size(65, 17)
        Me.optCode.TabIndex = 8
        Me.optCode.TabStop = True
        Me.optCode.Text = "By Code"
        Me.optCode.UseVisualStyleBackColor = True
        '
        'opt550
        '
        Me.opt550.AutoSize = True
        Me.opt550.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt550.Location = New System.Drawing.Point(387, 57)
        Me.opt550.Name = "opt550"
        Me.opt550.Size = New System.Drawing.Size(78, 17)
        Me.opt550.TabIndex = 7
        Me.opt550.TabStop = True
        Me.opt550.Text = "Report 550"
        Me.opt550.UseVisualStyleBackColor = True
        '
        'optNSC
        '
        Me.optNSC.AutoSize = True
        Me.optNSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNSC.Location = New System.Drawing.Point(321, 59)
        Me.optNSC.Name = "optNSC"
        Me.optNSC.Size = New System.Drawing.Size(47, 17)
        Me.optNSC.TabIndex = 6
        Me.optNSC.TabStop = True
        Me.optNSC.Text = "NSC"
        Me.optNSC.UseVisualStyleBackColor = True
        '
        'optNCV
        '
        Me.optNCV.AutoSize = True
        Me.optNCV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNCV.Location = New System.Drawing.Point(262, 59)
        Me.optNCV.Name = "optNCV"
        Me.optNCV.Size = New System.Drawing.Size(53, 17)
        Me.optNCV.TabIndex = 5
        Me.optNCV.TabStop = True
        Me.optNCV.Text = "NC(V)"
        Me.optNCV.UseVisualStyleBackColor = True
        '
        'optReport191
        '
        Me.optReport191.AutoSize = True
        Me.optReport191.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optReport191.Location = New System.Drawing.Point(178, 59)
        Me.optReport191.Name = "optReport191"
        Me.optReport191.Size = New System.Drawing.Size(78, 17)
        Me.optReport191.TabIndex = 4
        Me.optReport191.TabStop = True
        Me.optReport191.Text = "Report 191"
        Me.optReport191.UseVisualStyleBackColor = True
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(237, 26)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(144, 20)
        Me.txtsearch.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(67, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Select a Subject:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "OR Select a Subject Type:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Search for a subject by name or code:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AxvaSpread1)
        Me.GroupBox2.Controls.Add(Me.txtRow)
        Me.GroupBox2.Controls.Add(Me.cmdSubject)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmdRemove)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.gridmonths)
        Me.GroupBox2.Controls.Add(Me.gridSubjects)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(767, 597)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'AxvaSpread1
        '
        Me.AxvaSpread1.Location = New System.Drawing.Point(11, 19)
        Me.AxvaSpread1.Name = "AxvaSpread1"
        Me.AxvaSpread1.OcxState = CType(resources.GetObject("AxvaSpread1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxvaSpread1.Size = New System.Drawing.Size(632, 17)
        Me.AxvaSpread1.TabIndex = 8
        '
        'txtRow
        '
        Me.txtRow.Location = New System.Drawing.Point(140, 569)
        Me.txtRow.Name = "txtRow"
        Me.txtRow.Size = New System.Drawing.Size(46, 20)
        Me.txtRow.TabIndex = 7
        '
        'cmdSubject
        '
        Me.cmdSubject.Location = New System.Drawing.Point(569, 567)
        Me.cmdSubject.Name = "cmdSubject"
        Me.cmdSubject.Size = New System.Drawing.Size(86, 23)
        Me.cmdSubject.TabIndex = 6
        Me.cmdSubject.Text = "Add a subject"
        Me.cmdSubject.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(399, 572)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Only 15 subjects can be selected"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(203, 567)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(174, 23)
        Me.cmdRemove.TabIndex = 4
        Me.cmdRemove.Text = "Remove data in line from grid"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(52, 572)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Line Number:"
        '
        'gridmonths
        '
        Me.gridmonths.Location = New System.Drawing.Point(10, 43)
        Me.gridmonths.Name = "gridmonths"
        Me.gridmonths.OcxState = CType(resources.GetObject("gridmonths.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridmonths.Size = New System.Drawing.Size(633, 66)
        Me.gridmonths.TabIndex = 2
        '
        'gridSubjects
        '
        Me.gridSubjects.Location = New System.Drawing.Point(10, 245)
        Me.gridSubjects.Name = "gridSubjects"
        Me.gridSubjects.OcxState = CType(resources.GetObject("gridSubjects.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridSubjects.Size = New System.Drawing.Size(752, 316)
        Me.gridSubjects.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox3.Controls.Add(Me.cmdPrevious)
        Me.GroupBox3.Controls.Add(Me.cmdNext)
        Me.GroupBox3.Controls.Add(Me.cmdForward)
        Me.GroupBox3.Controls.Add(Me.cmdSave)
        Me.GroupBox3.Location = New System.Drawing.Point(776, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(106, 597)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(10, 185)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(88, 23)
        Me.cmdPrintPage.TabIndex = 4
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(10, 141)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(88, 23)
        Me.cmdPrevious.TabIndex = 3
        Me.cmdPrevious.Text = "Staff List"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(10, 103)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(88, 23)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.Text = "Previous Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdForward
        '
        Me.cmdForward.Location = New System.Drawing.Point(10, 62)
        Me.cmdForward.Name = "cmdForward"
        Me.cmdForward.Size = New System.Drawing.Size(88, 23)
        Me.cmdForward.TabIndex = 1
        Me.cmdForward.Text = "Next Page"
        Me.cmdForward.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(10, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 23)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'frmEducatorTeaching
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 606)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEducatorTeaching"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Educator Teaching"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.AxvaSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridmonths, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridSubjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboSubject As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents optname As System.Windows.Forms.RadioButton
    Friend WithEvents optCode As System.Windows.Forms.RadioButton
    Friend WithEvents opt550 As System.Windows.Forms.RadioButton
    Friend WithEvents optNSC As System.Windows.Forms.RadioButton
    Friend WithEvents optNCV As System.Windows.Forms.RadioButton
    Friend WithEvents optReport191 As System.Windows.Forms.RadioButton
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRow As System.Windows.Forms.TextBox
    Friend WithEvents cmdSubject As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gridmonths As AxFPSpread.AxvaSpread
    Friend WithEvents gridSubjects As AxFPSpread.AxvaSpread
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdForward As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents AxvaSpread1 As AxFPSpread.AxvaSpread
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
