' Stand-in for the Routrek.SSHC library (an outside SSH client library that no registry serves).
' It holds only what SeverConnection sets: the connection parameter and its two enums.
' The connection itself is made by Routrek.UsefulMailer.MySSH1Connection with Microsoft.DevTunnels.Ssh,
' which speaks SSH2, the protocol that SeverConnection asks for.
Namespace Global.Routrek.SSHC

    Public Enum SSHProtocol
        SSH2
    End Enum

    Public Enum AuthenticationType
        Password
    End Enum

    Public Class SSHConnectionParameter
        Public Protocol As SSHProtocol
        Public AuthenticationType As AuthenticationType
        Public UserName As String
        Public Password As String
    End Class

End Namespace
