' Stand-in for one member of Visual Basic's run-time library that fails here: under Mono,
' My.Computer.Network.Ping to a host that can't be resolved throws a SocketException, where on
' Windows it throws the PingException that Frmacceso's registration code catches. My.Computer's
' Network answers with this class, which turns that SocketException into a PingException and
' leaves every other member to Visual Basic's own Network.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly pingNetwork As New PingNetwork

        Public Shadows ReadOnly Property Network As PingNetwork
            Get
                Return pingNetwork
            End Get
        End Property
    End Class

    Friend Class PingNetwork
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Shadows Function Ping(hostNameOrAddress As String, timeout As Integer) As Boolean
            Try
                Return MyBase.Ping(hostNameOrAddress, timeout)
            Catch ex As Net.Sockets.SocketException
                Throw New Net.NetworkInformation.PingException(ex.Message, ex)
            End Try
        End Function
    End Class
End Namespace
