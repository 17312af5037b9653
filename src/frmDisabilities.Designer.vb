<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisabilities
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDefinitions = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDefinitions
        '
        Me.lblDefinitions.Location = New System.Drawing.Point(12, 12)
        Me.lblDefinitions.Name = "lblDefinitions"
        Me.lblDefinitions.Size = New System.Drawing.Size(420, 300)
        Me.lblDefinitions.TabIndex = 0
        Me.lblDefinitions.Text = "The disability rows of the learner grid, from the first data row down:" & vbCrLf & vbCrLf & _
            "1  Attention deficit disorder, with or without hyperactivity" & vbCrLf & _
            "2  Autistic spectrum disorder" & vbCrLf & _
            "3  Behavioural disorder" & vbCrLf & _
            "4  Blind" & vbCrLf & _
            "5  Cerebral palsy" & vbCrLf & _
            "6  Deaf" & vbCrLf & _
            "7  Deaf-blind" & vbCrLf & _
            "8  Epilepsy" & vbCrLf & _
            "9  Hard of hearing" & vbCrLf & _
            "10  Mild to moderate intellectual disability" & vbCrLf & _
            "11  Severe to profound intellectual disability" & vbCrLf & _
            "12  Physical disability" & vbCrLf & _
            "13  Partially sighted" & vbCrLf & _
            "14  Psychiatric disorder" & vbCrLf & _
            "15  Specific learning disability" & vbCrLf & _
            "16  Other disability"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(332, 320)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmDisabilities
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(444, 362)
        Me.Controls.Add(Me.lblDefinitions)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDisabilities"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Definitions of Disabilities"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDefinitions As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
