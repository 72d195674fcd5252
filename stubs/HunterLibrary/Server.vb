' Stands in for the maker's login and licence server; written for this project. It serves
' MyRemoteObject over .NET Remoting TCP on 127.0.0.1:4046 as MyRemoteObject.soap and refuses every
' time: the handshake never answers 3, the login and the session check answer an empty string, and
' the logout does nothing.
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp

Public Class MyRemoteObject
    Inherits MarshalByRefObject
    Implements IMyRemoteObject

    Public Function ___c(ByVal value As Integer) As Integer Implements IMyRemoteObject.___c
        Return 0
    End Function

    Public Function _c(ByVal user As String, ByVal password As String, ByVal key As String) As String Implements IMyRemoteObject._c
        Return ""
    End Function

    Public Function __c(ByVal key As String) As String Implements IMyRemoteObject.__c
        Return ""
    End Function

    Public Sub _o(ByVal key As String) Implements IMyRemoteObject._o
    End Sub
End Class

Module Server
    Sub Main()
        ChannelServices.RegisterChannel(New TcpServerChannel(New Hashtable From {{"port", 4046}, {"bindTo", "127.0.0.1"}}, Nothing), False)
        RemotingConfiguration.RegisterWellKnownServiceType(GetType(MyRemoteObject), "MyRemoteObject.soap", WellKnownObjectMode.SingleCall)
        Console.WriteLine("Licence server stand-in on tcp://127.0.0.1:4046/MyRemoteObject.soap: it refuses every login.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
