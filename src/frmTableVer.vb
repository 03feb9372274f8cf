Option Strict Off
Option Explicit On
''' <summary>
''' Declares the table version form, which adds no members of its own.
''' </summary>
Friend Class frmTableVer
	Inherits System.Windows.Forms.Form
End Class
