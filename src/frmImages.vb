''' <summary>
''' Declares a Windows Forms window type, usable only within its own assembly.
''' </summary>
Friend Class frmImages
	Inherits System.Windows.Forms.Form
End Class
