<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents cboCampus As System.Windows.Forms.ComboBox
    Friend WithEvents cboCollege As System.Windows.Forms.ComboBox
    Friend WithEvents cboProvince As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optCampus As System.Windows.Forms.RadioButton
    Friend WithEvents optHO As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCamEmis As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtColEmis As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintSurvey As System.Windows.Forms.Button
    Friend WithEvents cmdStaff As System.Windows.Forms.Button
    Friend WithEvents cmdStafffSummary As System.Windows.Forms.Button
    Friend WithEvents cmdHostel As System.Windows.Forms.Button
    Friend WithEvents cmdGeneral As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLearner14 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner11 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner8 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner5 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner2 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner13 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner10 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner7 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner4 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner1 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner12 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner9 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner6 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner3 As System.Windows.Forms.Button
    Friend WithEvents cmdLearner As System.Windows.Forms.Button
    Friend WithEvents cmdLearner15 As System.Windows.Forms.Button
    Friend WithEvents cmdDisclaimer As System.Windows.Forms.Button
    Friend WithEvents cmdList As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents AxvaSpreadArray1 As AxvaSpreadArray.AxvaSpreadArray

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.cboCampus = New System.Windows.Forms.ComboBox()
        Me.cboCollege = New System.Windows.Forms.ComboBox()
        Me.cboProvince = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optCampus = New System.Windows.Forms.RadioButton()
        Me.optHO = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCamEmis = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtColEmis = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdPrintSurvey = New System.Windows.Forms.Button()
        Me.cmdStaff = New System.Windows.Forms.Button()
        Me.cmdStafffSummary = New System.Windows.Forms.Button()
        Me.cmdHostel = New System.Windows.Forms.Button()
        Me.cmdGeneral = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdLearner15 = New System.Windows.Forms.Button()
        Me.cmdLearner14 = New System.Windows.Forms.Button()
        Me.cmdLearner11 = New System.Windows.Forms.Button()
        Me.cmdLearner8 = New System.Windows.Forms.Button()
        Me.cmdLearner5 = New System.Windows.Forms.Button()
        Me.cmdLearner2 = New System.Windows.Forms.Button()
        Me.cmdLearner13 = New System.Windows.Forms.Button()
        Me.cmdLearner10 = New System.Windows.Forms.Button()
        Me.cmdLearner7 = New System.Windows.Forms.Button()
        Me.cmdLearner4 = New System.Windows.Forms.Button()
        Me.cmdLearner1 = New System.Windows.Forms.Button()
        Me.cmdLearner12 = New System.Windows.Forms.Button()
        Me.cmdLearner9 = New System.Windows.Forms.Button()
        Me.cmdLearner6 = New System.Windows.Forms.Button()
        Me.cmdLearner3 = New System.Windows.Forms.Button()
        Me.cmdLearner = New System.Windows.Forms.Button()
        Me.cmdDisclaimer = New System.Windows.Forms.Button()
        Me.cmdList = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.AxvaSpreadArray1 = New AxvaSpreadArray.AxvaSpreadArray(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.AxvaSpreadArray1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(752, 109)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdContinue)
        Me.GroupBox1.Controls.Add(Me.cboCampus)
        Me.GroupBox1.Controls.Add(Me.cboCollege)
        Me.GroupBox1.Controls.Add(Me.cboProvince)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.optCampus)
        Me.GroupBox1.Controls.Add(Me.optHO)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 114)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(727, 145)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'cmdContinue
        '
        Me.cmdContinue.Location = New System.Drawing.Point(569, 102)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(99, 23)
        Me.cmdContinue.TabIndex = 10
        Me.cmdContinue.Text = "Continue"
        Me.cmdContinue.UseVisualStyleBackColor = True
        '
        'cboCampus
        '
        Me.cboCampus.FormattingEnabled = True
        Me.cboCampus.Location = New System.Drawing.Point(429, 60)
        Me.cboCampus.Name = "cboCampus"
        Me.cboCampus.Size = New System.Drawing.Size(239, 21)
        Me.cboCampus.TabIndex = 9
        '
        'cboCollege
        '
        Me.cboCollege.FormattingEnabled = True
        Me.cboCollege.Location = New System.Drawing.Point(199, 60)
        Me.cboCollege.Name = "cboCollege"
        Me.cboCollege.Size = New System.Drawing.Size(181, 21)
        Me.cboCollege.TabIndex = 8
        '
        'cboProvince
        '
        Me.cboProvince.FormattingEnabled = True
        Me.cboProvince.Location = New System.Drawing.Point(9, 60)
        Me.cboProvince.Name = "cboProvince"
        Me.cboProvince.Size = New System.Drawing.Size(165, 21)
        Me.cboProvince.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(426, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Select Site/Campus:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(196, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Select College:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Please select your province:"
        '
        'optCampus
        '
        Me.optCampus.AutoSize = True
        Me.optCampus.Location = New System.Drawing.Point(554, 16)
        Me.optCampus.Name = "optCampus"
        Me.optCampus.Size = New System.Drawing.Size(100, 17)
        Me.optCampus.TabIndex = 3
        Me.optCampus.TabStop = True
        Me.optCampus.Text = "College campus"
        Me.optCampus.UseVisualStyleBackColor = True
        '
        'optHO
        '
        Me.optHO.AutoSize = True
        Me.optHO.Location = New System.Drawing.Point(406, 16)
        Me.optHO.Name = "optHO"
        Me.optHO.Size = New System.Drawing.Size(124, 17)
        Me.optHO.TabIndex = 2
        Me.optHO.TabStop = True
        Me.optHO.Text = "College central office"
        Me.optHO.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Please identify your site as the college central office or a campus"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtCamEmis)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtColEmis)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 87)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(478, 50)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'txtCamEmis
        '
        Me.txtCamEmis.Location = New System.Drawing.Point(370, 17)
        Me.txtCamEmis.Name = "txtCamEmis"
        Me.txtCamEmis.ReadOnly = True
        Me.txtCamEmis.Size = New System.Drawing.Size(100, 20)
        Me.txtCamEmis.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(247, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Campus EMIS Number:"
        '
        'txtColEmis
        '
        Me.txtColEmis.Location = New System.Drawing.Point(127, 17)
        Me.txtColEmis.Name = "txtColEmis"
        Me.txtColEmis.ReadOnly = True
        Me.txtColEmis.Size = New System.Drawing.Size(100, 20)
        Me.txtColEmis.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "College EMIS Number:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 265)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(727, 38)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(403, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(248, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Signature page prints with general information page"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(192, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Select a menu item to enter data"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdPrintSurvey)
        Me.GroupBox3.Controls.Add(Me.cmdStaff)
        Me.GroupBox3.Controls.Add(Me.cmdStafffSummary)
        Me.GroupBox3.Controls.Add(Me.cmdHostel)
        Me.GroupBox3.Controls.Add(Me.cmdGeneral)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(13, 318)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(332, 219)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Main Menu (Central office and campus)"
        '
        'cmdPrintSurvey
        '
        Me.cmdPrintSurvey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintSurvey.Location = New System.Drawing.Point(92, 159)
        Me.cmdPrintSurvey.Name = "cmdPrintSurvey"
        Me.cmdPrintSurvey.Size = New System.Drawing.Size(136, 23)
        Me.cmdPrintSurvey.TabIndex = 4
        Me.cmdPrintSurvey.Text = "Print Campus Survey"
        Me.cmdPrintSurvey.UseVisualStyleBackColor = True
        '
        'cmdStaff
        '
        Me.cmdStaff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStaff.Location = New System.Drawing.Point(92, 129)
        Me.cmdStaff.Name = "cmdStaff"
        Me.cmdStaff.Size = New System.Drawing.Size(136, 23)
        Me.cmdStaff.TabIndex = 3
        Me.cmdStaff.Text = "Individual Staff Data"
        Me.cmdStaff.UseVisualStyleBackColor = True
        '
        'cmdStafffSummary
        '
        Me.cmdStafffSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStafffSummary.Location = New System.Drawing.Point(92, 99)
        Me.cmdStafffSummary.Name = "cmdStafffSummary"
        Me.cmdStafffSummary.Size = New System.Drawing.Size(136, 23)
        Me.cmdStafffSummary.TabIndex = 2
        Me.cmdStafffSummary.Text = "Staff Summary Data"
        Me.cmdStafffSummary.UseVisualStyleBackColor = True
        '
        'cmdHostel
        '
        Me.cmdHostel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHostel.Location = New System.Drawing.Point(92, 70)
        Me.cmdHostel.Name = "cmdHostel"
        Me.cmdHostel.Size = New System.Drawing.Size(136, 23)
        Me.cmdHostel.TabIndex = 1
        Me.cmdHostel.Text = "Hostel Accommodation"
        Me.cmdHostel.UseVisualStyleBackColor = True
        '
        'cmdGeneral
        '
        Me.cmdGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeneral.Location = New System.Drawing.Point(92, 39)
        Me.cmdGeneral.Name = "cmdGeneral"
        Me.cmdGeneral.Size = New System.Drawing.Size(136, 23)
        Me.cmdGeneral.TabIndex = 0
        Me.cmdGeneral.Text = "General Information"
        Me.cmdGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdLearner15)
        Me.GroupBox5.Controls.Add(Me.cmdLearner14)
        Me.GroupBox5.Controls.Add(Me.cmdLearner11)
        Me.GroupBox5.Controls.Add(Me.cmdLearner8)
        Me.GroupBox5.Controls.Add(Me.cmdLearner5)
        Me.GroupBox5.Controls.Add(Me.cmdLearner2)
        Me.GroupBox5.Controls.Add(Me.cmdLearner13)
        Me.GroupBox5.Controls.Add(Me.cmdLearner10)
        Me.GroupBox5.Controls.Add(Me.cmdLearner7)
        Me.GroupBox5.Controls.Add(Me.cmdLearner4)
        Me.GroupBox5.Controls.Add(Me.cmdLearner1)
        Me.GroupBox5.Controls.Add(Me.cmdLearner12)
        Me.GroupBox5.Controls.Add(Me.cmdLearner9)
        Me.GroupBox5.Controls.Add(Me.cmdLearner6)
        Me.GroupBox5.Controls.Add(Me.cmdLearner3)
        Me.GroupBox5.Controls.Add(Me.cmdLearner)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(383, 318)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(357, 219)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Student Menu (Data to be completed by each campus)"
        '
        'cmdLearner15
        '
        Me.cmdLearner15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner15.Location = New System.Drawing.Point(235, 187)
        Me.cmdLearner15.Name = "cmdLearner15"
        Me.cmdLearner15.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner15.TabIndex = 15
        Me.cmdLearner15.Text = "Annexure A"
        Me.cmdLearner15.UseVisualStyleBackColor = True
        '
        'cmdLearner14
        '
        Me.cmdLearner14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner14.Location = New System.Drawing.Point(235, 158)
        Me.cmdLearner14.Name = "cmdLearner14"
        Me.cmdLearner14.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner14.TabIndex = 14
        Me.cmdLearner14.Text = "3.19"
        Me.cmdLearner14.UseVisualStyleBackColor = True
        '
        'cmdLearner11
        '
        Me.cmdLearner11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner11.Location = New System.Drawing.Point(235, 129)
        Me.cmdLearner11.Name = "cmdLearner11"
        Me.cmdLearner11.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner11.TabIndex = 13
        Me.cmdLearner11.Text = "3.18"
        Me.cmdLearner11.UseVisualStyleBackColor = True
        '
        'cmdLearner8
        '
        Me.cmdLearner8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner8.Location = New System.Drawing.Point(235, 98)
        Me.cmdLearner8.Name = "cmdLearner8"
        Me.cmdLearner8.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner8.TabIndex = 12
        Me.cmdLearner8.Text = "3.17"
        Me.cmdLearner8.UseVisualStyleBackColor = True
        '
        'cmdLearner5
        '
        Me.cmdLearner5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner5.Location = New System.Drawing.Point(235, 67)
        Me.cmdLearner5.Name = "cmdLearner5"
        Me.cmdLearner5.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner5.TabIndex = 11
        Me.cmdLearner5.Text = "3.16"
        Me.cmdLearner5.UseVisualStyleBackColor = True
        '
        'cmdLearner2
        '
        Me.cmdLearner2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner2.Location = New System.Drawing.Point(235, 38)
        Me.cmdLearner2.Name = "cmdLearner2"
        Me.cmdLearner2.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner2.TabIndex = 10
        Me.cmdLearner2.Text = "3.15"
        Me.cmdLearner2.UseVisualStyleBackColor = True
        '
        'cmdLearner13
        '
        Me.cmdLearner13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner13.Location = New System.Drawing.Point(124, 158)
        Me.cmdLearner13.Name = "cmdLearner13"
        Me.cmdLearner13.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner13.TabIndex = 9
        Me.cmdLearner13.Text = "3.14"
        Me.cmdLearner13.UseVisualStyleBackColor = True
        '
        'cmdLearner10
        '
        Me.cmdLearner10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner10.Location = New System.Drawing.Point(124, 128)
        Me.cmdLearner10.Name = "cmdLearner10"
        Me.cmdLearner10.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner10.TabIndex = 8
        Me.cmdLearner10.Text = "3.11 - 3.13"
        Me.cmdLearner10.UseVisualStyleBackColor = True
        '
        'cmdLearner7
        '
        Me.cmdLearner7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner7.Location = New System.Drawing.Point(124, 99)
        Me.cmdLearner7.Name = "cmdLearner7"
        Me.cmdLearner7.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner7.TabIndex = 7
        Me.cmdLearner7.Text = "3.10"
        Me.cmdLearner7.UseVisualStyleBackColor = True
        '
        'cmdLearner4
        '
        Me.cmdLearner4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner4.Location = New System.Drawing.Point(124, 68)
        Me.cmdLearner4.Name = "cmdLearner4"
        Me.cmdLearner4.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner4.TabIndex = 6
        Me.cmdLearner4.Text = "3.9"
        Me.cmdLearner4.UseVisualStyleBackColor = True
        '
        'cmdLearner1
        '
        Me.cmdLearner1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner1.Location = New System.Drawing.Point(124, 39)
        Me.cmdLearner1.Name = "cmdLearner1"
        Me.cmdLearner1.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner1.TabIndex = 5
        Me.cmdLearner1.Text = "3.8"
        Me.cmdLearner1.UseVisualStyleBackColor = True
        '
        'cmdLearner12
        '
        Me.cmdLearner12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner12.Location = New System.Drawing.Point(9, 159)
        Me.cmdLearner12.Name = "cmdLearner12"
        Me.cmdLearner12.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner12.TabIndex = 4
        Me.cmdLearner12.Text = "3.5 - 3.7"
        Me.cmdLearner12.UseVisualStyleBackColor = True
        '
        'cmdLearner9
        '
        Me.cmdLearner9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner9.Location = New System.Drawing.Point(9, 129)
        Me.cmdLearner9.Name = "cmdLearner9"
        Me.cmdLearner9.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner9.TabIndex = 3
        Me.cmdLearner9.Text = "3.1 - 3.4"
        Me.cmdLearner9.UseVisualStyleBackColor = True
        '
        'cmdLearner6
        '
        Me.cmdLearner6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner6.Location = New System.Drawing.Point(9, 98)
        Me.cmdLearner6.Name = "cmdLearner6"
        Me.cmdLearner6.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner6.TabIndex = 2
        Me.cmdLearner6.Text = "2.5"
        Me.cmdLearner6.UseVisualStyleBackColor = True
        '
        'cmdLearner3
        '
        Me.cmdLearner3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner3.Location = New System.Drawing.Point(9, 69)
        Me.cmdLearner3.Name = "cmdLearner3"
        Me.cmdLearner3.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner3.TabIndex = 1
        Me.cmdLearner3.Text = "2.3 - 2.4"
        Me.cmdLearner3.UseVisualStyleBackColor = True
        '
        'cmdLearner
        '
        Me.cmdLearner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLearner.Location = New System.Drawing.Point(9, 39)
        Me.cmdLearner.Name = "cmdLearner"
        Me.cmdLearner.Size = New System.Drawing.Size(100, 23)
        Me.cmdLearner.TabIndex = 0
        Me.cmdLearner.Text = "2.1 - 2.2"
        Me.cmdLearner.UseVisualStyleBackColor = True
        '
        'cmdDisclaimer
        '
        Me.cmdDisclaimer.Location = New System.Drawing.Point(22, 543)
        Me.cmdDisclaimer.Name = "cmdDisclaimer"
        Me.cmdDisclaimer.Size = New System.Drawing.Size(147, 23)
        Me.cmdDisclaimer.TabIndex = 5
        Me.cmdDisclaimer.Text = "Version + Disclaimer"
        Me.cmdDisclaimer.UseVisualStyleBackColor = True
        '
        'cmdList
        '
        Me.cmdList.Location = New System.Drawing.Point(442, 543)
        Me.cmdList.Name = "cmdList"
        Me.cmdList.Size = New System.Drawing.Size(174, 23)
        Me.cmdList.TabIndex = 6
        Me.cmdList.Text = "Return to College/Campus list"
        Me.cmdList.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(644, 543)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(96, 23)
        Me.cmdExit.TabIndex = 7
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 576)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdList)
        Me.Controls.Add(Me.cmdDisclaimer)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Main Menu"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.AxvaSpreadArray1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
