''' <summary>
''' Remoting object whose lookup returns "CE64" for any given IP address.
''' </summary>
Public Class CRemoteInterface
    Inherits MarshalByRefObject

    Public Function GetTypeOfSystemFromIPAddress(ByVal ipaddress As String) As String
        Return "CE64"
    End Function
End Class
