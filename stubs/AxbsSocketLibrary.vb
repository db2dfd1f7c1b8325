' Stand-in for the AxbsSocketLibrary ActiveX TCP control (AxBSSockLibX), which can't be had here.
' Real TCP through System.Net.Sockets. A packet is [Int32 command][Int32 length][payload]; the
' payload is UTF-8 text or raw bytes. Handles start at 1. Events are raised on the thread that
' called StartListening (the UI thread in the program), in the order they happened; an exception in
' a handler is handed to Application.OnThreadException, as the message loop does for window events.
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace Global.AxbsSocketLibrary

    Public Class IBSSockLibXEvents_OnSessionInvokedEvent
        Public aHandle As Integer
        Public Sub New(ByVal aHandle As Integer)
            Me.aHandle = aHandle
        End Sub
    End Class

    Public Class IBSSockLibXEvents_OnSessionCreatedEvent
        Public aHandle As Integer
        Public Sub New(ByVal aHandle As Integer)
            Me.aHandle = aHandle
        End Sub
    End Class

    Public Class IBSSockLibXEvents_OnSessionClosedEvent
        Public aHandle As Integer
        Public Sub New(ByVal aHandle As Integer)
            Me.aHandle = aHandle
        End Sub
    End Class

    Public Class IBSSockLibXEvents_OnPacketReceivedEvent
        Public aHandle As Integer
        Public Sub New(ByVal aHandle As Integer)
            Me.aHandle = aHandle
        End Sub
    End Class

    Public Class AxBSSockLibX
        Inherits Control
        Implements ISupportInitialize

        Private Class Session
            Public Client As TcpClient
            Public Remote As IPEndPoint
            Public RcvdCmnd As Integer
            Public RcvdBuffer As Byte() = New Byte() {}
            Public SendBuffer As Byte() = New Byte() {}
        End Class

        Public Event OnSessionInvoked(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnSessionInvokedEvent)
        Public Event OnSessionCreated(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnSessionCreatedEvent)
        Public Event OnSessionClosed(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnSessionClosedEvent)
        Public Event OnPacketReceived(ByVal sender As Object, ByVal e As IBSSockLibXEvents_OnPacketReceivedEvent)

        ''' <summary>
        ''' OcxState and ContainingControl are only stored in this stub and nothing reads them,
        ''' whereas in an AxHost wrapper OcxState carries the ActiveX control's persisted property
        ''' state and is applied to the control.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl
        Public Property SecurityMode As Integer
        Public Property SecretKey As String = ""
        Public Property UseCompression As Boolean

        Private listener As TcpListener
        Private context As SynchronizationContext
        Private ReadOnly sessions As New Dictionary(Of Integer, Session)
        Private nextHandle As Integer = 0

        ' The control draws nothing: at run time it is not seen on the form.
        Public Sub New()
            Visible = False
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, unlike an AxHost wrapper, whose EndInit
        ''' ends the designer's initialisation and can create the hosted ActiveX control once the
        ''' wrapper has a parent.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property LocalIP As String
            Get
                For Each a As IPAddress In Dns.GetHostAddresses(Dns.GetHostName())
                    If a.AddressFamily = AddressFamily.InterNetwork AndAlso Not IPAddress.IsLoopback(a) Then Return a.ToString()
                Next
                Return "127.0.0.1"
            End Get
        End Property

        Public Sub StartListening(ByVal port As Integer)
            context = SynchronizationContext.Current
            listener = New TcpListener(IPAddress.Any, port)
            listener.Start()
            Dim t As New Thread(AddressOf AcceptLoop)
            t.IsBackground = True
            t.Start(listener)
        End Sub

        Public Sub StopListening()
            If listener Is Nothing Then Exit Sub
            listener.Stop()
            listener = Nothing
            SyncLock sessions
                For Each s As Session In sessions.Values
                    s.Client.Close()
                Next
            End SyncLock
        End Sub

        Private Sub AcceptLoop(ByVal state As Object)
            Dim l As TcpListener = DirectCast(state, TcpListener)
            Try
                Do
                    Dim c As TcpClient = l.AcceptTcpClient()
                    Dim s As New Session With {.Client = c, .Remote = DirectCast(c.Client.RemoteEndPoint, IPEndPoint)}
                    Dim h As Integer
                    SyncLock sessions
                        nextHandle += 1
                        h = nextHandle
                        sessions(h) = s
                    End SyncLock
                    Raise(Sub()
                              RaiseEvent OnSessionInvoked(Me, New IBSSockLibXEvents_OnSessionInvokedEvent(h))
                              RaiseEvent OnSessionCreated(Me, New IBSSockLibXEvents_OnSessionCreatedEvent(h))
                          End Sub)
                    Dim t As New Thread(Sub() ReadLoop(h, s))
                    t.IsBackground = True
                    t.Start()
                Loop
            Catch ex As Exception
                ' The listener was stopped.
            End Try
        End Sub

        Private Sub ReadLoop(ByVal h As Integer, ByVal s As Session)
            Try
                Dim st As NetworkStream = s.Client.GetStream()
                Do
                    Dim head As Byte() = ReadExact(st, 8)
                    If head Is Nothing Then Exit Do
                    Dim cmd As Integer = BitConverter.ToInt32(head, 0)
                    Dim data As Byte() = ReadExact(st, BitConverter.ToInt32(head, 4))
                    If data Is Nothing Then Exit Do
                    Raise(Sub()
                              s.RcvdCmnd = cmd
                              s.RcvdBuffer = data
                              RaiseEvent OnPacketReceived(Me, New IBSSockLibXEvents_OnPacketReceivedEvent(h))
                          End Sub)
                Loop
            Catch ex As Exception
                ' The connection dropped.
            End Try
            s.Client.Close()
            SyncLock sessions
                sessions.Remove(h)
            End SyncLock
            Raise(Sub() RaiseEvent OnSessionClosed(Me, New IBSSockLibXEvents_OnSessionClosedEvent(h)))
        End Sub

        Friend Shared Function ReadExact(ByVal st As IO.Stream, ByVal n As Integer) As Byte()
            Dim b(n - 1) As Byte
            Dim got As Integer = 0
            While got < n
                Dim r As Integer = st.Read(b, got, n - got)
                If r <= 0 Then Return Nothing
                got += r
            End While
            Return b
        End Function

        Private ReadOnly order As New Object

        Private Sub Raise(ByVal a As Action)
            If context IsNot Nothing Then
                ' An error in a handler goes where the message loop sends it for any window event.
                context.Post(Sub(o)
                                 Try
                                     a()
                                 Catch ex As Exception
                                     Application.OnThreadException(ex)
                                 End Try
                             End Sub, Nothing)
            Else
                SyncLock order
                    a()
                End SyncLock
            End If
        End Sub

        Private Function Find(ByVal h As Integer) As Session
            SyncLock sessions
                Dim s As Session = Nothing
                sessions.TryGetValue(h, s)
                Return s
            End SyncLock
        End Function

        Public Function GetRemoteAddress(ByVal h As Integer) As String
            Dim s As Session = Find(h)
            Return If(s Is Nothing, "", s.Remote.Address.ToString())
        End Function

        Public Function GetRemotePort(ByVal h As Integer) As Integer
            Dim s As Session = Find(h)
            Return If(s Is Nothing, 0, s.Remote.Port)
        End Function

        Public Function GetRcvdCmnd(ByVal h As Integer) As Integer
            Dim s As Session = Find(h)
            Return If(s Is Nothing, 0, s.RcvdCmnd)
        End Function

        Public Function TextFromBuffer(ByVal h As Integer) As String
            Dim s As Session = Find(h)
            Return If(s Is Nothing, "", System.Text.Encoding.UTF8.GetString(s.RcvdBuffer))
        End Function

        Public Sub TextToBuffer(ByVal h As Integer, ByVal txt As String)
            BytesToBuffer(h, System.Text.Encoding.UTF8.GetBytes(If(txt, "")))
        End Sub

        Public Sub BytesToBuffer(ByVal h As Integer, ByVal b As Byte())
            Dim s As Session = Find(h)
            If s IsNot Nothing Then s.SendBuffer = b
        End Sub

        Public Sub SendPacket(ByVal h As Integer, ByVal cmd As Integer)
            Dim s As Session = Find(h)
            If s Is Nothing Then Exit Sub
            Dim packet(7 + s.SendBuffer.Length) As Byte
            BitConverter.GetBytes(cmd).CopyTo(packet, 0)
            BitConverter.GetBytes(s.SendBuffer.Length).CopyTo(packet, 4)
            s.SendBuffer.CopyTo(packet, 8)
            s.SendBuffer = New Byte() {}
            Try
                s.Client.GetStream().Write(packet, 0, packet.Length)
            Catch ex As Exception
                ' The reader thread reports the closed session.
            End Try
        End Sub
    End Class
End Namespace
