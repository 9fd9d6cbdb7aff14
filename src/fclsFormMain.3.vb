Option Strict Off
Option Explicit On


Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form
End Class
