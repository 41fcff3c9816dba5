' Declares the handler signatures for socket events: client connection, data arrival,
' disconnection, send completion, receive errors and an established connection, each taking a
' sender and an event-argument object.
Imports System
Imports Winsock_Orcas

Public Delegate Sub ClientConnectedEventHandler(ByVal sender As Object, ByVal e As ConnectedEventArgs)
Public Delegate Sub SocketDatiRicevuti(ByVal sender As Object, ByVal e As WinsockDataArrivalEventArgs)
Public Delegate Sub SocketDisconnessa(ByVal sender As Object, ByVal e As EventArgs)
Public Delegate Sub SocketInvioCompleto(ByVal sender As Object, ByVal e As WinsockSendEventArgs)
Public Delegate Sub SocketErroreRicezione(ByVal sender As Object, ByVal e As WinsockErrorReceivedEventArgs)
Public Delegate Sub SocketConnessa(ByVal sender As Object, ByVal e As WinsockConnectedEventArgs)
