Imports System.Linq
Imports Xunit

Public Class MailServiceTests

    ''' <summary>
    ''' Points the account at the scripted peer on loopback with the relay and mail checking off;
    ''' each test turns on only what it checks.
    ''' </summary>
    Private Function Pop3Account(ByVal peer As MailPeer, ByVal apop As Boolean) As Account
        Dim a As New Account
        a.setMailAddr("taro@example.com")
        a.setPop3Host("127.0.0.1")
        a.setPop3Port(peer.Port)
        a.setPop3ID_Pass("taro", "secret", apop)
        a.setApopForward(False)
        a.setCheckMail(False)
        Return a
    End Function

    ''' <summary>
    ''' Waits for the notice, reads its three labels and closes it as the user does; the next check comes
    ''' nextCheck minutes later.
    ''' </summary>
    Private Function ReadNotice(ByVal a As Account, ByVal nextCheck As Integer) As String()
        Dim n As notice = Nothing
        ' WaitFor polls up to 20 seconds for the service's notice to appear and become visible.
        WaitFor(Function()
                    n = Application.OpenForms.OfType(Of notice)().FirstOrDefault()
                    Return n IsNot Nothing AndAlso n.Visible
                End Function)
        Dim labels As String() = {Find(n, "Label2").Text, Find(n, "Label3").Text, Find(n, "Label4").Text}
        ' Set before closing so the check after this close uses it; a value of 0 lets the
        ' following check come at once, as the user/pass test needs for its second notice.
        a.setInterVal(nextCheck)
        ' Invoke runs Close on the thread that owns the notice, not on the test thread.
        n.Invoke(New MethodInvoker(AddressOf n.Close))
        ' Waiting for the form to leave OpenForms keeps the next ReadNotice from finding this same
        ' notice.
        WaitFor(Function() Not Application.OpenForms.OfType(Of notice)().Any())
        Return labels
    End Function

    <Fact>
    Public Sub MailCheckLogsInWithApopAndTellsTheCountsFromStat()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        Dim a As Account = Pop3Account(peer, True)
        a.setCheckMail(True, 0, False)
        Dim service As New Service(a)
        service.StartService()
        Try
            ' The peer's STAT reply of 3 messages appears as both the new and the unread count.
            Assert.Equal({"taro@example.comに", "3件の新着メール", "3件の未読メール"}, ReadNotice(a, 10))
            ' The digest is built from the peer's greeting timestamp and the password, so its
            ' presence shows that the login used APOP.
            Assert.True(peer.Received("APOP taro " & ApopDigest("secret")))
            Assert.True(peer.Received("stat"))
            Assert.True(peer.Received("quit"))
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub MailCheckReadsRepliesThatArriveInPieces()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        ' Each greeting and reply now arrives in two halves 200 ms apart, so the checker must join
        ' pieces into whole lines.
        peer.SplitReplies = True
        Dim a As Account = Pop3Account(peer, True)
        a.setCheckMail(True, 0, False)
        Dim service As New Service(a)
        service.StartService()
        Try
            ' The same count as in the unsplit test shows that a reply cut mid-line is still
            ' parsed.
            Assert.Equal("3件の新着メール", ReadNotice(a, 10)(1))
            Assert.True(peer.Received("APOP taro " & ApopDigest("secret")))
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub MailCheckWithUserPassKeepsTellingOfUnreadMail()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        Dim a As Account = Pop3Account(peer, False)
        a.setCheckMail(True, 0, True)
        Dim service As New Service(a)
        service.StartService()
        Try
            ' nextCheck 0 makes the service check again at once and show a second notice.
            Assert.Equal("3件の新着メール", ReadNotice(a, 0)(1))
            ' On the second check the same 3 messages are no longer new: the second label gives
            ' them as unread and the third is empty.
            Assert.Equal({"taro@example.comに", "3件の未読メール", ""}, ReadNotice(a, 10))
            ' Without APOP the plain USER and PASS commands reach the server.
            Assert.True(peer.Received("USER taro"))
            Assert.True(peer.Received("PASS secret"))
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Pop3RelayTurnsUserPassIntoApop()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        Dim a As Account = Pop3Account(peer, False)
        a.setApopForward(True)
        a.setLocalPOP3Port(FreePort())
        Dim service As New Service(a)
        service.StartService()
        Try
            Dim client As New MailClient(a.getLocalPOP3Port)
            Assert.Equal(Pop3Greeting, client.ReadLine())
            ' The peer answers every USER with a bare "+OK", so this longer reply comes from the
            ' relay itself, which holds the name back.
            Assert.Equal("+OK Password required for taro", client.Ask("USER taro"))
            ' PASS is the point at which the relay logs in upstream, with the digest checked
            ' below.
            Assert.Equal("+OK", client.Ask("PASS secret"))
            Assert.True(peer.Received("APOP taro " & ApopDigest("secret")))
            ' The client's USER never reaches the server.
            Assert.False(peer.Received("USER taro"))
            ' After login, commands and the peer's replies pass through unchanged.
            Assert.Equal("+OK 3 320", client.Ask("STAT"))
            Assert.Equal("+OK 28 octets", client.Ask("RETR 1"))
            ' RETR's multi-line reply is relayed line by line up to the closing dot.
            Assert.Equal({"Subject: test", "", "hello", "."}, {client.ReadLine(), client.ReadLine(), client.ReadLine(), client.ReadLine()})
            Assert.StartsWith("+OK", client.Ask("QUIT"))
            client.Close()
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Pop3RelaySessionOfOverTwoMinutesIsNotCutOff()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        Dim a As Account = Pop3Account(peer, False)
        a.setApopForward(True)
        a.setLocalPOP3Port(FreePort())
        Dim service As New Service(a)
        service.StartService()
        Try
            Dim client As New MailClient(a.getLocalPOP3Port)
            Assert.Equal(Pop3Greeting, client.ReadLine())
            client.Ask("USER taro")
            Assert.Equal("+OK", client.Ask("PASS secret"))
            ' A command every 42 seconds, within the relay's 60-second wait for the client's next line
            For i As Integer = 1 To 3
                System.Threading.Thread.Sleep(42000)
                Assert.Equal("+OK", client.Ask("NOOP"))
            Next
            ' Three gaps of 42 seconds add up to 126 seconds, over two minutes, and the session
            ' still answers.
            Assert.Equal("+OK 3 320", client.Ask("STAT"))
            client.Close()
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

End Class
