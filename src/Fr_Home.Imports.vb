Imports VelriTec.Module1
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Data.OleDb
Imports System.Management

Partial Public Class Fr_Home
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

#End Region

End Class
