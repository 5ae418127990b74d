Imports System.Convert

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    '
    ' Form Designer Variablen
    '
End Class
