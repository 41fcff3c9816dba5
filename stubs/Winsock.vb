' Stand-in for the Winsock_Orcas library (a Winsock-style TCP component for .NET), which no
' package registry serves. Real TCP over System.Net.Sockets; only the members vo-CE Tools calls.
' Events are raised on background threads, so the callers Invoke onto their forms.
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace Winsock_Orcas

    Public Enum WinsockStates
        Closed = 0
        Open = 1
        Listening = 2
        ConnectionPending = 3
        Connecting = 4
        Connected = 5
        Closing = 6
        [Error] = 7
    End Enum

    Public Enum WinsockProtocol
        TCP = 0
        UDP = 1
    End Enum

    Public Class WinsockConnectedEventArgs
        Inherits EventArgs
        Public ReadOnly SourceIP As String
        Public ReadOnly SourcePort As Integer
        Public Sub New(ByVal ip As String, ByVal port As Integer)
            SourceIP = ip
            SourcePort = port
        End Sub
    End Class

    Public Class WinsockErrorReceivedEventArgs
        Inherits EventArgs
        Public ReadOnly Message As String
        Public Sub New(ByVal msg As String)
            Message = msg
        End Sub
    End Class

    Public Class WinsockDataArrivalEventArgs
        Inherits EventArgs
        Public ReadOnly TotalBytes As Integer
        Public Sub New(ByVal count As Integer)
            TotalBytes = count
        End Sub
    End Class

    Public Class WinsockSendEventArgs
        Inherits EventArgs
        Public ReadOnly BytesSent As Integer
        Public Sub New(ByVal count As Integer)
            BytesSent = count
        End Sub
    End Class

    Public Class WinsockConnectionRequestEventArgs
        Inherits EventArgs
        Public ReadOnly Client As System.Net.Sockets.Socket
        Public Sub New(ByVal sock As System.Net.Sockets.Socket)
            Client = sock
        End Sub
    End Class

    Public Class Winsock
        Inherits Component

        Public Event Connected(ByVal sender As Object, ByVal e As WinsockConnectedEventArgs)
        Public Event Disconnected(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ErrorReceived(ByVal sender As Object, ByVal e As WinsockErrorReceivedEventArgs)
        Public Event DataArrival(ByVal sender As Object, ByVal e As WinsockDataArrivalEventArgs)
        Public Event SendComplete(ByVal sender As Object, ByVal e As WinsockSendEventArgs)
        Public Event ConnectionRequest(ByVal sender As Object, ByVal e As WinsockConnectionRequestEventArgs)

        Private mSock As System.Net.Sockets.Socket
        Private mListener As TcpListener
        Private mState As WinsockStates = WinsockStates.Closed
        Private ReadOnly mReceived As New List(Of Byte)
        Private ReadOnly mLock As New Object
        Private ReadOnly mMarshal As System.Windows.Forms.Control

        Public Sub New()
            ' Made on a UI thread, the component raises its events there through a control of its own.
            If TypeOf SynchronizationContext.Current Is System.Windows.Forms.WindowsFormsSynchronizationContext Then
                mMarshal = New System.Windows.Forms.Control()
                mMarshal.CreateControl()
            End If
        End Sub

        ''' <summary>Runs an event on the thread that made the component, waiting for it.</summary>
        Private Sub Raise(ByVal raiseAction As Action)
            If mMarshal Is Nothing OrElse Not mMarshal.InvokeRequired Then
                raiseAction()
            ElseIf Not mMarshal.IsDisposed Then
                mMarshal.Invoke(raiseAction)
            End If
        End Sub

        Public Property LegacySupport As Boolean
        Public Property BufferSize As Integer = 8192
        Public Property LocalPort As Integer = 8080
        Public Property RemoteHost As String = "localhost"
        Public Property RemotePort As Integer = 8080
        Public Property MaxPendingConnections As Integer = 1
        Public Property Protocol As WinsockProtocol = WinsockProtocol.TCP

        Public ReadOnly Property State As WinsockStates
            Get
                Return mState
            End Get
        End Property

        Public Sub Connect()
            Connect(RemoteHost, RemotePort)
        End Sub

        Public Sub Connect(ByVal host As String, ByVal port As Integer)
            Close()
            RemoteHost = host
            RemotePort = port
            mState = WinsockStates.Connecting
            Dim t As New Thread(Sub() ConnectWorker(host, port))
            t.IsBackground = True
            t.Start()
        End Sub

        Private Sub ConnectWorker(ByVal host As String, ByVal port As Integer)
            ' Protocol is never read, so a UDP setting still opens a TCP stream socket here,
            ' whereas the library also works over UDP.
            Dim sock As New System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Try
                sock.Connect(host, port)
            Catch ex As Exception
                sock.Close()
                mState = WinsockStates.Closed
                Raise(Sub() RaiseEvent ErrorReceived(Me, New WinsockErrorReceivedEventArgs(ex.Message)))
                Return
            End Try
            mSock = sock
            mState = WinsockStates.Connected
            Raise(Sub() RaiseEvent Connected(Me, New WinsockConnectedEventArgs(host, port)))
            ReceiveLoop(sock)
        End Sub

        Public Sub Listen()
            Close()
            mListener = New TcpListener(IPAddress.Any, LocalPort)
            mListener.Start(Math.Max(1, MaxPendingConnections))
            mState = WinsockStates.Listening
            Dim listener As TcpListener = mListener
            Dim t As New Thread(Sub() AcceptLoop(listener))
            t.IsBackground = True
            t.Start()
        End Sub

        Private Sub AcceptLoop(ByVal listener As TcpListener)
            Do
                Dim client As System.Net.Sockets.Socket
                Try
                    client = listener.AcceptSocket()
                Catch
                    Return
                End Try
                Raise(Sub() RaiseEvent ConnectionRequest(Me, New WinsockConnectionRequestEventArgs(client)))
            Loop
        End Sub

        ''' <summary>Takes over a socket handed in by a listener's ConnectionRequest.</summary>
        Public Sub Accept(ByVal client As System.Net.Sockets.Socket)
            Close()
            mSock = client
            Dim remote As IPEndPoint = CType(client.RemoteEndPoint, IPEndPoint)
            RemoteHost = remote.Address.ToString()
            RemotePort = remote.Port
            mState = WinsockStates.Connected
            Dim t As New Thread(Sub() ReceiveLoop(client))
            t.IsBackground = True
            t.Start()
            Raise(Sub() RaiseEvent Connected(Me, New WinsockConnectedEventArgs(RemoteHost, RemotePort)))
        End Sub

        Private Sub ReceiveLoop(ByVal sock As System.Net.Sockets.Socket)
            Dim buffer(Math.Max(1, BufferSize) - 1) As Byte
            Do
                Dim n As Integer
                Try
                    n = sock.Receive(buffer)
                Catch
                    n = 0
                End Try
                ' A socket closed here with Close raises nothing.
                If Not sock Is mSock Then Return
                If n = 0 Then
                    mSock = Nothing
                    sock.Close()
                    mState = WinsockStates.Closed
                    Raise(Sub() RaiseEvent Disconnected(Me, EventArgs.Empty))
                    Return
                End If
                SyncLock mLock
                    For i As Integer = 0 To n - 1
                        mReceived.Add(buffer(i))
                    Next
                End SyncLock
                Raise(Sub() RaiseEvent DataArrival(Me, New WinsockDataArrivalEventArgs(n)))
            Loop
        End Sub

        ''' <summary>Sends a String (one byte a character, as a legacy Winsock does) or a Byte().</summary>
        Public Sub Send(ByVal data As Object)
            Dim bytes As Byte()
            ' LegacySupport is never read, so every send goes out as raw bytes with no framing,
            ' and Get hands back raw bytes; the library does that only with LegacySupport on, and
            ' otherwise wraps each send in its own packet format.
            If TypeOf data Is Byte() Then
                bytes = CType(data, Byte())
            Else
                bytes = System.Text.Encoding.GetEncoding(28591).GetBytes(CStr(data))
            End If
            Dim sock As System.Net.Sockets.Socket = mSock
            If sock Is Nothing OrElse mState <> WinsockStates.Connected Then
                Raise(Sub() RaiseEvent ErrorReceived(Me, New WinsockErrorReceivedEventArgs("Not connected.")))
                Return
            End If
            Try
                sock.Send(bytes)
            Catch ex As Exception
                Raise(Sub() RaiseEvent ErrorReceived(Me, New WinsockErrorReceivedEventArgs(ex.Message)))
                Return
            End Try
            Raise(Sub() RaiseEvent SendComplete(Me, New WinsockSendEventArgs(bytes.Length)))
        End Sub

        ''' <summary>Returns the bytes received since the last call, as Byte().</summary>
        Public Function [Get]() As Object
            SyncLock mLock
                Dim data As Byte() = mReceived.ToArray()
                mReceived.Clear()
                Return data
            End SyncLock
        End Function

        Public Sub Close()
            Dim sock As System.Net.Sockets.Socket = mSock
            mSock = Nothing
            If sock IsNot Nothing Then
                Try
                    sock.Shutdown(SocketShutdown.Both)
                Catch
                End Try
                sock.Close()
            End If
            If mListener IsNot Nothing Then
                mListener.Stop()
                mListener = Nothing
            End If
            mState = WinsockStates.Closed
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Close()
            If mMarshal IsNot Nothing Then mMarshal.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
