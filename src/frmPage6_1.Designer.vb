<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPage6_1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPage6_1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gridPage6_2 = New AxFPSpread.AxvaSpread()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtN4 = New System.Windows.Forms.TextBox()
        Me.txtN5 = New System.Windows.Forms.TextBox()
        Me.txtN3 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdPrintPage = New System.Windows.Forms.Button()
        Me.cmdMenu = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridPage6_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gridPage6_2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtN4)
        Me.GroupBox1.Controls.Add(Me.txtN5)
        Me.GroupBox1.Controls.Add(Me.txtN3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(844, 648)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'gridPage6_2
        '
        Me.gridPage6_2.Location = New System.Drawing.Point(11, 44)
        Me.gridPage6_2.Name = "gridPage6_2"
        Me.gridPage6_2.OcxState = CType(resources.GetObject("gridPage6_2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridPage6_2.Size = New System.Drawing.Size(827, 595)
        Me.gridPage6_2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(611, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(177, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Control Total: Table 2.5.6: N6"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(355, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Control Total:Table 2.5.5:N5"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(106, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Control Total:Table 2.5.4:N4"
        '
        'txtN4
        '
        Me.txtN4.Location = New System.Drawing.Point(530, 18)
        Me.txtN4.Name = "txtN4"
        Me.txtN4.ReadOnly = True
        Me.txtN4.Size = New System.Drawing.Size(39, 20)
        Me.txtN4.TabIndex = 2
        Me.txtN4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtN5
        '
        Me.txtN5.Location = New System.Drawing.Point(794, 18)
        Me.txtN5.Name = "txtN5"
        Me.txtN5.ReadOnly = True
        Me.txtN5.Size = New System.Drawing.Size(39, 20)
        Me.txtN5.TabIndex = 1
        Me.txtN5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtN3
        '
        Me.txtN3.Location = New System.Drawing.Point(281, 18)
        Me.txtN3.Name = "txtN3"
        Me.txtN3.ReadOnly = True
        Me.txtN3.Size = New System.Drawing.Size(39, 20)
        Me.txtN3.TabIndex = 0
        Me.txtN3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cmdPrevious)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox2.Controls.Add(Me.cmdMenu)
        Me.GroupBox2.Controls.Add(Me.cmdNext)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Location = New System.Drawing.Point(862, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(110, 648)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(6, 422)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 140)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Green totals balance with the control table. Red totals do not balance with the co" & _
            "ntrol table and will result in an audit query."
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(6, 94)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(97, 23)
        Me.cmdPrevious.TabIndex = 32
        Me.cmdPrevious.Text = "Previous Page"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 343)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 45)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "ENTER to move between cells on grids"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 264)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 46)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "TAB button to move between controls"
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(6, 176)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(97, 23)
        Me.cmdPrintPage.TabIndex = 29
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Location = New System.Drawing.Point(6, 135)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(97, 23)
        Me.cmdMenu.TabIndex = 28
        Me.cmdMenu.Text = "Main Menu"
        Me.cmdMenu.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(6, 56)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(97, 23)
        Me.cmdNext.TabIndex = 27
        Me.cmdNext.Text = "Next Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(6, 16)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(97, 23)
        Me.cmdSave.TabIndex = 26
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmPage6_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 657)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPage6_1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Learner Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridPage6_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gridPage6_2 As AxFPSpread.AxvaSpread
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtN4 As System.Windows.Forms.TextBox
    Friend WithEvents txtN5 As System.Windows.Forms.TextBox
    Friend WithEvents txtN3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
