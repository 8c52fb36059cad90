Imports System.Drawing.Drawing2D
Imports Microsoft.Reporting.WinForms
Imports System.Net.Mail

Partial Friend Class frmRation
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
