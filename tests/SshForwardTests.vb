Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Through the SSH server that .ci/test starts on 127.0.0.1 (UM_SSH_PORT, UM_SSH_USER, UM_SSH_PASS; its log UM_SSH_LOG).
''' </summary>
Public Class SshForwardTests

    ''' <summary>
    ''' Logs in to the test SSH server with the credentials from the environment; oneConnection goes
    ''' to setSshOneConection, and the tests below show True sharing one login across sessions and
    ''' False logging in for each session.
    ''' </summary>
    Private Function SshAccount(ByVal oneConnection As Boolean) As Account
        Dim a As New Account
        a.setMailAddr("taro@example.com")
        a.setSSHHost("127.0.0.1")
        ' CInt fails if UM_SSH_PORT is unset, so these tests need the server's environment.
        a.setSSHPort(CInt(Environment.GetEnvironmentVariable("UM_SSH_PORT")))
        a.setSshID_Pass(Environment.GetEnvironmentVariable("UM_SSH_USER"), Environment.GetEnvironmentVariable("UM_SSH_PASS"))
        a.setSshOneConection(oneConnection)
        a.setApopForward(False)
        a.setCheckMail(False)
        Return a
    End Function

    ''' <summary>
    ''' Forwards POP3 through SSH to the scripted peer, with a free local port for the client.
    ''' </summary>
    Private Function Pop3Account(ByVal peer As MailPeer, ByVal oneConnection As Boolean) As Account
        Dim a As Account = SshAccount(oneConnection)
        a.setPOP3Forward(True)
        a.setPop3Host("127.0.0.1")
        a.setPop3Port(peer.Port)
        a.setLocalPOP3Port(FreePort())
        Return a
    End Function

    ''' <summary>
    ''' Counts regex matches in the whole SSH server log; the tests compare counts before and after,
    ''' so earlier entries do not matter.
    ''' </summary>
    Private Function SshdLogCount(ByVal pattern As String) As Integer
        Return Regex.Matches(File.ReadAllText(Environment.GetEnvironmentVariable("UM_SSH_LOG")), pattern).Count
    End Function

    <Fact>
    Public Sub Pop3SessionsGoThroughOneSshLogin()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        Dim a As Account = Pop3Account(peer, True)
        ' Baseline taken before the service starts, so later logins are measured from here.
        Dim logins As Integer = SshdLogCount("Accepted password")
        Dim service As New Service(a)
        service.StartService()
        Try
            ' Two POP3 sessions in a row through the same relay.
            For session As Integer = 1 To 2
                Dim client As New MailClient(a.getLocalPOP3Port)
                Assert.Equal(Pop3Greeting, client.ReadLine())
                ' The USER reply here is the peer's bare "+OK", because APOP forwarding is off and
                ' the commands pass straight through.
                Assert.Equal("+OK", client.Ask("USER taro"))
                Assert.Equal("+OK", client.Ask("PASS secret"))
                Assert.Equal("+OK 3 320", client.Ask("STAT"))
                Assert.StartsWith("+OK", client.Ask("QUIT"))
                client.Close()
            Next
            Assert.True(peer.Received("PASS secret"))
            ' One extra login for both sessions shows that the login is shared.
            Assert.Equal(logins + 1, SshdLogCount("Accepted password"))
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Pop3QuitReachesTheServerBeforeTheSshLoginPerSessionCloses()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        Dim a As Account = Pop3Account(peer, False)
        Dim service As New Service(a)
        service.StartService()
        Try
            Dim client As New MailClient(a.getLocalPOP3Port)
            Assert.Equal(Pop3Greeting, client.ReadLine())
            ' DELE before QUIT makes the QUIT matter, since the server acts on deletions at QUIT.
            Assert.Equal("+OK", client.Ask("DELE 1"))
            Assert.StartsWith("+OK", client.Ask("QUIT"))
            client.Close()
            ' The peer records each line before answering it; the wait confirms that QUIT reached
            ' it through the channel, not just that the client got a reply.
            WaitFor(Function() peer.Received("QUIT"))
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Shared by every call of SmtpAnswer; it is True between a DATA command and the closing dot.
    ''' </summary>
    Private inData As Boolean

    ''' <summary>An SMTP server's answers; the lines of a message get none.</summary>
    Private Function SmtpAnswer(ByVal line As String) As String
        If inData Then
            ' The closing dot ends the message and gets the one reply for the whole of it.
            If line = "." Then inData = False : Return "250 queued"
            Return Nothing
        End If
        ' The command is the first word, upper-cased, so lower-case commands match too.
        Select Case line.Split(" "c)(0).ToUpper()
            Case "DATA"
                inData = True
                Return "354 end with ."
            Case "QUIT"
                Return "221 bye"
            Case Else
                Return "250 ok"
        End Select
    End Function

    ''' <summary>
    ''' SMTP always uses a login per session here (oneConnection False), with a free local port.
    ''' </summary>
    Private Function SmtpAccount(ByVal peer As MailPeer) As Account
        Dim a As Account = SshAccount(False)
        a.setSMTPForward(True)
        a.setSmtpHost("127.0.0.1")
        a.setSmtpPort(peer.Port)
        a.setLocalSMTPPort(FreePort())
        Return a
    End Function

    <Fact>
    Public Sub SmtpSessionLogsInToSshAndClosesItAfterQuit()
        Dim peer As New MailPeer("220 mail.example ESMTP", AddressOf SmtpAnswer)
        Dim a As Account = SmtpAccount(peer)
        ' Baselines for logins and logouts, taken before the service starts.
        Dim logins As Integer = SshdLogCount("Accepted password")
        Dim closed As Integer = SshdLogCount("Disconnected from user")
        Dim service As New Service(a)
        service.StartService()
        Try
            ' Starting the service makes no login; the SMTP relay logs in only when a client
            ' connects.
            Assert.Equal(logins, SshdLogCount("Accepted password"))
            Dim client As New MailClient(a.getLocalSMTPPort)
            Assert.Equal("220 mail.example ESMTP", client.ReadLine())
            Assert.Equal("250 ok", client.Ask("HELO client.example"))
            Assert.Equal("250 ok", client.Ask("MAIL FROM:<taro@example.com>"))
            Assert.Equal("250 ok", client.Ask("RCPT TO:<hanako@example.com>"))
            Assert.Equal("354 end with .", client.Ask("DATA"))
            ' The message goes as one block: its lines get no answer, so the single ReadLine
            ' receives the reply to the dot.
            Assert.Equal("250 queued", client.Ask("Subject: test" & vbCrLf & vbCrLf & "hello" & vbCrLf & "."))
            Assert.Equal("221 bye", client.Ask("QUIT"))
            client.Close()
            Assert.True(peer.Received("hello"))
            ' One client session made exactly one login.
            Assert.Equal(logins + 1, SshdLogCount("Accepted password"))
            ' The logout can lag behind the client's close, so it is waited for and not asserted
            ' at once.
            WaitFor(Function() SshdLogCount("Disconnected from user") = closed + 1)
        Finally
            service.StopService()
            peer.Stop()
        End Try
        ' Services restart after the settings change: the stopped relay has let go of its local port.
        WaitFor(Function() New FindEnptyPort().getEnptyPort(a.getLocalSMTPPort, a.getLocalSMTPPort + 1) = a.getLocalSMTPPort)
    End Sub

    <Fact>
    Public Sub SmtpSessionOfOverTwoMinutesIsNotCutOff()
        Dim peer As New MailPeer("220 mail.example ESMTP", AddressOf SmtpAnswer)
        Dim a As Account = SmtpAccount(peer)
        Dim service As New Service(a)
        service.StartService()
        Try
            Dim client As New MailClient(a.getLocalSMTPPort)
            Assert.Equal("220 mail.example ESMTP", client.ReadLine())
            Assert.Equal("250 ok", client.Ask("HELO client.example"))
            ' A command every 42 seconds, within the relay's 60-second wait for the client's next line
            For i As Integer = 1 To 3
                System.Threading.Thread.Sleep(42000)
                ' NOOP falls through to "250 ok", keeping each wait between client lines to 42
                ' seconds.
                Assert.Equal("250 ok", client.Ask("NOOP"))
            Next
            ' After about 126 seconds the session still carries a full message through.
            Assert.Equal("250 ok", client.Ask("MAIL FROM:<taro@example.com>"))
            Assert.Equal("250 ok", client.Ask("RCPT TO:<hanako@example.com>"))
            Assert.Equal("354 end with .", client.Ask("DATA"))
            Assert.Equal("250 queued", client.Ask("Subject: test" & vbCrLf & vbCrLf & "hello" & vbCrLf & "."))
            Assert.Equal("221 bye", client.Ask("QUIT"))
            client.Close()
        Finally
            service.StopService()
            peer.Stop()
        End Try
    End Sub

End Class
