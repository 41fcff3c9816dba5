' Declares an HTTP event callback that carries two strings and an HttpProcessor.
Imports System

Imports System.Net.Sockets


Namespace App_Code.HTTP
Public Delegate Sub HTTPEventHandler(ByVal tipo As String, ByVal dati As String, ByVal p As HttpProcessor)

End Namespace
