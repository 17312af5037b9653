<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImages
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents picmessage As System.Windows.Forms.PictureBox
	Public WithEvents picSaved As System.Windows.Forms.PictureBox
	Public WithEvents picStop As System.Windows.Forms.PictureBox
	Public WithEvents picQuestion As System.Windows.Forms.PictureBox
	Public WithEvents picError As System.Windows.Forms.PictureBox
	Public WithEvents ImageList1 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmImages))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picmessage = New System.Windows.Forms.PictureBox
		Me.picSaved = New System.Windows.Forms.PictureBox
		Me.picStop = New System.Windows.Forms.PictureBox
		Me.picQuestion = New System.Windows.Forms.PictureBox
		Me.picError = New System.Windows.Forms.PictureBox
		Me.ImageList1 = New System.Windows.Forms.PictureBox
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Text = "Images"
		Me.ClientSize = New System.Drawing.Size(85, 126)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.BackgroundImage = CType(resources.GetObject("frmImages.BackgroundImage"), System.Drawing.Image)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmImages"
		Me.picmessage.BackColor = System.Drawing.Color.Yellow
		Me.picmessage.Size = New System.Drawing.Size(35, 36)
		Me.picmessage.Location = New System.Drawing.Point(45, 40)
		Me.picmessage.Image = CType(resources.GetObject("picmessage.Image"), System.Drawing.Image)
		Me.picmessage.TabIndex = 4
		Me.picmessage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picmessage.Dock = System.Windows.Forms.DockStyle.None
		Me.picmessage.CausesValidation = True
		Me.picmessage.Enabled = True
		Me.picmessage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picmessage.Cursor = System.Windows.Forms.Cursors.Default
		Me.picmessage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picmessage.TabStop = True
		Me.picmessage.Visible = True
		Me.picmessage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picmessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picmessage.Name = "picmessage"
		Me.picSaved.BackColor = System.Drawing.Color.Yellow
		Me.picSaved.Size = New System.Drawing.Size(38, 37)
		Me.picSaved.Location = New System.Drawing.Point(44, 84)
		Me.picSaved.Image = CType(resources.GetObject("picSaved.Image"), System.Drawing.Image)
		Me.picSaved.TabIndex = 3
		Me.picSaved.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picSaved.Dock = System.Windows.Forms.DockStyle.None
		Me.picSaved.CausesValidation = True
		Me.picSaved.Enabled = True
		Me.picSaved.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picSaved.Cursor = System.Windows.Forms.Cursors.Default
		Me.picSaved.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picSaved.TabStop = True
		Me.picSaved.Visible = True
		Me.picSaved.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picSaved.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picSaved.Name = "picSaved"
		Me.picStop.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me.picStop.Size = New System.Drawing.Size(36, 36)
		Me.picStop.Location = New System.Drawing.Point(3, 83)
		Me.picStop.Image = CType(resources.GetObject("picStop.Image"), System.Drawing.Image)
		Me.picStop.TabIndex = 2
		Me.picStop.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picStop.Dock = System.Windows.Forms.DockStyle.None
		Me.picStop.CausesValidation = True
		Me.picStop.Enabled = True
		Me.picStop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picStop.Cursor = System.Windows.Forms.Cursors.Default
		Me.picStop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picStop.TabStop = True
		Me.picStop.Visible = True
		Me.picStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picStop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picStop.Name = "picStop"
		Me.picQuestion.BackColor = System.Drawing.Color.Yellow
		Me.picQuestion.Size = New System.Drawing.Size(35, 37)
		Me.picQuestion.Location = New System.Drawing.Point(3, 42)
		Me.picQuestion.Image = CType(resources.GetObject("picQuestion.Image"), System.Drawing.Image)
		Me.picQuestion.TabIndex = 1
		Me.picQuestion.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picQuestion.Dock = System.Windows.Forms.DockStyle.None
		Me.picQuestion.CausesValidation = True
		Me.picQuestion.Enabled = True
		Me.picQuestion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picQuestion.Cursor = System.Windows.Forms.Cursors.Default
		Me.picQuestion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picQuestion.TabStop = True
		Me.picQuestion.Visible = True
		Me.picQuestion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picQuestion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picQuestion.Name = "picQuestion"
		Me.picError.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.picError.Size = New System.Drawing.Size(36, 35)
		Me.picError.Location = New System.Drawing.Point(45, 0)
		Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
		Me.picError.TabIndex = 0
		Me.picError.Visible = False
		Me.picError.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picError.Dock = System.Windows.Forms.DockStyle.None
		Me.picError.CausesValidation = True
		Me.picError.Enabled = True
		Me.picError.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picError.Cursor = System.Windows.Forms.Cursors.Default
		Me.picError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picError.TabStop = True
		Me.picError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picError.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picError.Name = "picError"
		Me.ImageList1.BackColor = System.Drawing.SystemColors.Window
		Me.ImageList1.Size = New System.Drawing.Size(80, 32)
		Me.ImageList1.Location = New System.Drawing.Point(3, 0)
		Me.ImageList1.TabIndex = 5
		Me.ImageList1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ImageList1.Dock = System.Windows.Forms.DockStyle.None
		Me.ImageList1.CausesValidation = True
		Me.ImageList1.Enabled = True
		Me.ImageList1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ImageList1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImageList1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ImageList1.TabStop = True
		Me.ImageList1.Visible = True
		Me.ImageList1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.ImageList1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ImageList1.Name = "ImageList1"
		Me.Controls.Add(picmessage)
		Me.Controls.Add(picSaved)
		Me.Controls.Add(picStop)
		Me.Controls.Add(picQuestion)
		Me.Controls.Add(picError)
		Me.Controls.Add(ImageList1)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
