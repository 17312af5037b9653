<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPage14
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPage14))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdDisabilities = New System.Windows.Forms.Button()
        Me.AxvaSpread1 = New AxFPSpread.AxvaSpread()
        Me.gridPage9_1 = New AxFPSpread.AxvaSpread()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdPrintPage = New System.Windows.Forms.Button()
        Me.cmdMenu = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AxvaSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPage9_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdDisabilities)
        Me.GroupBox1.Controls.Add(Me.AxvaSpread1)
        Me.GroupBox1.Controls.Add(Me.gridPage9_1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(682, 705)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdDisabilities
        '
        Me.cmdDisabilities.Location = New System.Drawing.Point(10, 652)
        Me.cmdDisabilities.Name = "cmdDisabilities"
        Me.cmdDisabilities.Size = New System.Drawing.Size(137, 23)
        Me.cmdDisabilities.TabIndex = 2
        Me.cmdDisabilities.Text = "Definitions of Disabilities"
        Me.cmdDisabilities.UseVisualStyleBackColor = True
        '
        'AxvaSpread1
        '
        Me.AxvaSpread1.Location = New System.Drawing.Point(9, 19)
        Me.AxvaSpread1.Name = "AxvaSpread1"
        Me.AxvaSpread1.OcxState = CType(resources.GetObject("AxvaSpread1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxvaSpread1.Size = New System.Drawing.Size(666, 17)
        Me.AxvaSpread1.TabIndex = 1
        '
        'gridPage9_1
        '
        Me.gridPage9_1.Location = New System.Drawing.Point(10, 42)
        Me.gridPage9_1.Name = "gridPage9_1"
        Me.gridPage9_1.OcxState = CType(resources.GetObject("gridPage9_1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.gridPage9_1.Size = New System.Drawing.Size(666, 633)
        Me.gridPage9_1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmdPrintPage)
        Me.GroupBox2.Controls.Add(Me.cmdMenu)
        Me.GroupBox2.Controls.Add(Me.cmdPrevious)
        Me.GroupBox2.Controls.Add(Me.cmdNext)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Location = New System.Drawing.Point(691, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(110, 705)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 307)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 45)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "ENTER to move between cells on grids"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 237)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 46)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "TAB button to move between controls"
        '
        'cmdPrintPage
        '
        Me.cmdPrintPage.Location = New System.Drawing.Point(6, 173)
        Me.cmdPrintPage.Name = "cmdPrintPage"
        Me.cmdPrintPage.Size = New System.Drawing.Size(98, 23)
        Me.cmdPrintPage.TabIndex = 16
        Me.cmdPrintPage.Text = "Print Page"
        Me.cmdPrintPage.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Location = New System.Drawing.Point(6, 135)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(98, 23)
        Me.cmdMenu.TabIndex = 15
        Me.cmdMenu.Text = "Main Menu"
        Me.cmdMenu.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(6, 96)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(98, 23)
        Me.cmdPrevious.TabIndex = 14
        Me.cmdPrevious.Text = "Previous Page"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(6, 58)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(98, 23)
        Me.cmdNext.TabIndex = 13
        Me.cmdNext.Text = "Next Page"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(6, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(98, 23)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmPage14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 714)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPage14"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Learner Information"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.AxvaSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPage9_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gridPage9_1 As AxFPSpread.AxvaSpread
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label 
    Friend WithEvents Label5 As System.Windows.Forms.Label 
    Friend WithEvents cmdPrintPage As System.Windows.Forms.Button 
    Friend WithEvents cmdMenu As System.Windows.Forms.Button 
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button 
    Friend WithEvents cmdNext As System.Windows.Forms.Button 
    Friend WithEvents cmdSave As System.Windows.Forms.Button 
    Friend WithEvents AxvaSpread1 As AxFPSpread.AxvaSpread
    Friend WithEvents cmdDisabilities As System.Windows.Forms.Button
End Class
