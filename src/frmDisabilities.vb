''' <summary>
''' Modal dialog of frmPage14's Definitions of Disabilities button: what the page's disability
''' codes 1 to 16 stand for. OK closes it.
''' </summary>
Public Class frmDisabilities
End Class
