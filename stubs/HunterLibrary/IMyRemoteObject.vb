' Stands in for the maker's HunterLibrary; written for this project from what PrileVia calls.
''' <summary>
''' The login and licence server's remote object, as XtraForm1 calls it.
''' </summary>
Public Interface IMyRemoteObject
    ''' <summary>The handshake: a server in service answers 3 to 7.</summary>
    Function ___c(ByVal value As Integer) As Integer
    ''' <summary>Login: the answer matches the key's third letter when the server takes the user.</summary>
    Function _c(ByVal user As String, ByVal password As String, ByVal key As String) As String
    ''' <summary>Session check: the answer matches the key's fourth letter while the session is valid.</summary>
    Function __c(ByVal key As String) As String
    ''' <summary>Logout.</summary>
    Sub _o(ByVal key As String)
End Interface
