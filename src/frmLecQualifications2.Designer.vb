<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLecQualifications2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLecQualifications2))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gridQual = New AxFPSpread.AxvaSpread
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.cmdPrintPage = New System.Windows.Forms.Button
        Me.cmdEducatorList = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridQual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.gridQual)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(615, 556)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(6, 533)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(599, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "NOTE: Workplace experience refers to field experience, if you were not teaching i" & _
            "n the previous years."
        '
        'gridQual
        '
        Me.gridQual.Location = New System.Drawing.Point(7, 20)
        Me.gridQual.Name = "gridQual"
        Me.gridQual.OcxState = CType(resources.GetObject("gridQual.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridQual.Size = New System.Drawing.Size(598, 510)
        Me.gridQual.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Command1)
        Me.GroupBox2.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox2.Controls.Add(Me.cmdEducatorList)
        Me.GroupBox2.Controls.Add(Me.cmdNext)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(625, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(103, 556)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(9, 59)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(84, 23)
        Me.Command1.TabIndex = 11
        Me.Command1.Text = "Next Page"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(9, 177)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(84, 23)
        Me.cmdPrintPage.TabIndex = 10
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdEducatorList
        '
        Me.cmdEducatorList.Location = New System.Drawing.Point(9, 136)
        Me.cmdEducatorList.Name = "cmdEducatorList"
        Me.cmdEducatorList.Size = New System.Drawing.Size(84, 23)
        Me.cmdEducatorList.TabIndex = 9
        Me.cmdEducatorList.Text = "Staff List"
        Me.cmdEducatorList.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(9, 97)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(84, 23)
        Me.cmdNext.TabIndex = 8
        Me.cmdNext.Text = "Previous Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(9, 20)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(84, 23)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 73)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ENTER to move between cells on grids"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 252)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 66)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "TAB button to move between controls"
        '
        'frmLecQualifications2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 566)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmLecQualifications2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lecturer Qualifications"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gridQual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridQual As AxFPSpread.AxvaSpread
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button
    Friend WithEvents cmdEducatorList As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Command1 As System.Windows.Forms.Button
End Class
