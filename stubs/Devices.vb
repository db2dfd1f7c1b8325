' Stand-ins for devices and OS services that this machine doesn't have: the print spooler
' monitor (PrinterQueueWatch), the TWAIN scanner (TwainLib, Gdip), the webcam driver (capture)
' and the Windows shutdown call (WindowsController). Each lets the program's code run and
' reports "no device".

Namespace Global.PrinterQueueWatch

    ''' <summary>Stand-in for the spooler monitor: no spooler here, so it raises no job events.</summary>
    Public Class PrinterMonitorComponent
        Inherits System.ComponentModel.Component

        Public Enum MonitorJobEventInformationLevels
            Level1 = 1
            Level2 = 2
        End Enum

        Public Property MonitorJobEventInformationLevel As MonitorJobEventInformationLevels
        Public Property DeviceName As String = ""

        Public Event JobAdded As EventHandler
        Public Event JobDeleted As EventHandler
        Public Event JobSet As EventHandler
        Public Event JobWritten As EventHandler

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class PrintJob
        Public Property MachineName As String = ""
        Public Property Copies As Integer
        Public Property PagesPrinted As Integer
    End Class

    Public Class PrintJobEventArgs
        Inherits EventArgs
        Public Property PrintJob As PrintJob
    End Class
End Namespace

Namespace TwainLib
    Public Enum TwainCommand
        [Not] = -1
        Null = 0
        TransferReady = 1
        CloseRequest = 2
        CloseOk = 3
        DeviceEvent = 4
    End Enum

    ''' <summary>Stand-in for the TWAIN scanner: there is no scanner, so an acquire ends with CloseRequest.</summary>
    Public Class Twain
        Private acquiring As Boolean

        Public Sub Init(ByVal hwndp As IntPtr)
        End Sub

        Public Sub [Select]()
        End Sub

        Public Sub Acquire()
            acquiring = True
        End Sub

        Public Function PassMessage(ByRef m As Message) As TwainCommand
            If Not acquiring Then Return TwainCommand.Not
            acquiring = False
            Return TwainCommand.CloseRequest
        End Function

        Public Sub CloseSrc()
            acquiring = False
        End Sub

        Public Function TransferPictures() As ArrayList
            Return New ArrayList
        End Function
    End Class
End Namespace

''' <summary>Stand-in for the GDI+ DIB writer used after a scan; no scan ever reaches it here.</summary>
Public Class Gdip
    Public Shared Function SaveDIB(ByVal picname As String, ByVal bminfo As IntPtr, ByVal pixdat As IntPtr) As Boolean
        Return False
    End Function
End Class

''' <summary>Stand-in for the webcam capture driver (avicap32): no driver, so nothing is listed or connected.</summary>
Public Class capture
    Public Const WM_CAP_DRIVER_CONNECT As Integer = 1034
    Public Const WM_CAP_DRIVER_DISCONNECT As Integer = 1035
    Public Const WM_CAP_SET_PREVIEW As Integer = 1074
    Public Const WM_CAP_SET_PREVIEWRATE As Integer = 1076
    Public Const WM_CAP_SET_SCALE As Integer = 1077
    Public Const WS_CHILD As Integer = &H40000000
    Public Const WS_VISIBLE As Integer = &H10000000
    Public Const HWND_BOTTOM As Short = 1
    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOZORDER As Short = 4

    Public Shared Function capGetDriverDescriptionA(ByVal wDriver As Short, ByRef lpszName As String, ByVal cbName As Integer, ByRef lpszVer As String, ByVal cbVer As Integer) As Boolean
        Return False
    End Function

    Public Shared Function capCreateCaptureWindowA(ByVal lpszWindowName As String, ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Short, ByVal hWndParent As Integer, ByVal nID As Integer) As Integer
        Return 0
    End Function

    Public Shared Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Object) As Boolean
        Return False
    End Function

    Public Shared Function SetWindowPos(ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
        Return 0
    End Function

    Public Shared Function DestroyWindow(ByVal hndw As Integer) As Boolean
        Return True
    End Function
End Class

Public Enum RestartOptions
    LogOff = 0
    PowerOff = 8
    Reboot = 2
    ShutDown = 1
End Enum

''' <summary>Stand-in for the Windows shutdown call: it logs the request instead of rebooting this machine.</summary>
Public Class WindowsController
    Public Shared Sub ExitWindows(ByVal how As RestartOptions, ByVal force As Boolean)
        Console.WriteLine("WindowsController.ExitWindows(" & how.ToString() & ", " & force & ")")
    End Sub
End Class
