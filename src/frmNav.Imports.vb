Imports Microsoft.WindowsCE.Forms
Imports System.Threading
Imports System.Threading.Timer
Imports System.IO.Ports

Partial Public Class frmNav
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
