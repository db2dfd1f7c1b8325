Imports Microsoft.Win32


Imports System.Security
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.Security.Principal

''' <summary>
''' Exception subclass with two constructors: one parameterless, one passing a message to the base.
''' </summary>
Public Class PrivilegeException
    Inherits Exception

    Sub New()
    End Sub

    Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
