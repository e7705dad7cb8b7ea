Imports System.Net
Imports System.Net.Sockets
Imports Xunit

Public Class FindEnptyPortTests

    <Fact>
    Public Sub APortInUseIsPassedOver()
        Dim used As New TcpListener(IPAddress.Any, 0)
        used.Start()
        Try
            Dim port As Integer = CType(used.LocalEndpoint, IPEndPoint).Port
            ' With port held, the search starting at port finds port+1 free; the next call
            ' returning -1 despite that shows the upper bound is not searched.
            Assert.Equal(port + 1, New FindEnptyPort().getEnptyPort(port, port + 5))
            Assert.Equal(-1, New FindEnptyPort().getEnptyPort(port, port + 1))
        Finally
            used.Stop()
        End Try
    End Sub

End Class
