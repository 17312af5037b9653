<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtherProgrammes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOtherProgrammes))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtL5 = New System.Windows.Forms.TextBox()
        Me.txtNSC = New System.Windows.Forms.TextBox()
        Me.txtAET = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gridAET = New AxFPSpread.AxvaSpread()
        Me.gridNSC = New AxFPSpread.AxvaSpread()
        Me.gridlevel5 = New AxFPSpread.AxvaSpread()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdPrintPage = New System.Windows.Forms.Button()
        Me.cmdMenu = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridAET, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridNSC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridlevel5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtL5)
        Me.GroupBox1.Controls.Add(Me.txtNSC)
        Me.GroupBox1.Controls.Add(Me.txtAET)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.gridAET)
        Me.GroupBox1.Controls.Add(Me.gridNSC)
        Me.GroupBox1.Controls.Add(Me.gridlevel5)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(743, 656)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtL5
        '
        Me.txtL5.Location = New System.Drawing.Point(660, 21)
        Me.txtL5.Name = "txtL5"
        Me.txtL5.ReadOnly = True
        Me.txtL5.Size = New System.Drawing.Size(66, 20)
        Me.txtL5.TabIndex = 8
        Me.txtL5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNSC
        '
        Me.txtNSC.Location = New System.Drawing.Point(658, 264)
        Me.txtNSC.Name = "txtNSC"
        Me.txtNSC.ReadOnly = True
        Me.txtNSC.Size = New System.Drawing.Size(66, 20)
        Me.txtNSC.TabIndex = 7
        Me.txtNSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAET
        '
        Me.txtAET.Location = New System.Drawing.Point(658, 456)
        Me.txtAET.Name = "txtAET"
        Me.txtAET.ReadOnly = True
        Me.txtAET.Size = New System.Drawing.Size(66, 20)
        Me.txtAET.TabIndex = 6
        Me.txtAET.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(314, 459)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(333, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Control Total: Table 2.5.13: Adult Education and Training"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(454, 267)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Control Total: Table 2.5.11: NSC"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(301, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Control Total: Table 2.5.10: Level 5 and higher Programmes"
        '
        'gridAET
        '
        Me.gridAET.Location = New System.Drawing.Point(9, 488)
        Me.gridAET.Name = "gridAET"
        Me.gridAET.OcxState = CType(resources.GetObject("gridAET.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridAET.Size = New System.Drawing.Size(724, 162)
        Me.gridAET.TabIndex = 2
        '
        'gridNSC
        '
        Me.gridNSC.Location = New System.Drawing.Point(13, 295)
        Me.gridNSC.Name = "gridNSC"
        Me.gridNSC.OcxState = CType(resources.GetObject("gridNSC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridNSC.Size = New System.Drawing.Size(720, 145)
        Me.gridNSC.TabIndex = 1
        '
        'gridlevel5
        '
        Me.gridlevel5.Location = New System.Drawing.Point(15, 55)
        Me.gridlevel5.Name = "gridlevel5"
        Me.gridlevel5.OcxState = CType(resources.GetObject("gridlevel5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridlevel5.Size = New System.Drawing.Size(718, 196)
        Me.gridlevel5.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox2.Controls.Add(Me.cmdMenu)
        Me.GroupBox2.Controls.Add(Me.cmdPrevious)
        Me.GroupBox2.Controls.Add(Me.cmdNext)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Location = New System.Drawing.Point(765, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(113, 656)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkRed
        Me.Label6.Location = New System.Drawing.Point(6, 412)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 131)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Green totals balance with the control table. Red totals do not balance with the c" & _
    "ontrol table and will result in an audit query."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 45)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "ENTER to move between cells on grids"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 234)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 46)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "TAB button to move between controls"
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(6, 170)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(100, 23)
        Me.cmdPrintPage.TabIndex = 9
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Location = New System.Drawing.Point(6, 132)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(100, 23)
        Me.cmdMenu.TabIndex = 8
        Me.cmdMenu.Text = "Main Menu"
        Me.cmdMenu.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(6, 93)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(100, 23)
        Me.cmdPrevious.TabIndex = 7
        Me.cmdPrevious.Text = "Previous Page"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(6, 55)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(100, 23)
        Me.cmdNext.TabIndex = 6
        Me.cmdNext.Text = "Next Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(6, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 23)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 254)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(435, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "THE TOTAL FOR TABLE 3.11 MUST EQUAL THE TOTAL OF ROW 2.5.10 in TABLE 2.5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 443)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(435, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "THE TOTAL FOR TABLE 3.12 MUST EQUAL THE TOTAL OF ROW 2.5.11 in TABLE 2.5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 657)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(435, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "THE TOTAL FOR TABLE 3.13 MUST EQUAL THE TOTAL OF ROW 2.5.13 in TABLE 2.5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmOtherProgrammes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 676)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOtherProgrammes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Other Programmes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridAET, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridNSC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridlevel5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtL5 As System.Windows.Forms.TextBox
    Friend WithEvents txtNSC As System.Windows.Forms.TextBox
    Friend WithEvents txtAET As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridAET As AxFPSpread.AxvaSpread
    Friend WithEvents gridNSC As AxFPSpread.AxvaSpread
    Friend WithEvents gridlevel5 As AxFPSpread.AxvaSpread
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
