Imports System.Net.Sockets
Imports System.Security.Claims
Imports System.Threading
Imports System.Threading.Tasks
Imports Microsoft.DevTunnels.Ssh
Imports Microsoft.DevTunnels.Ssh.Events
Imports Microsoft.DevTunnels.Ssh.Messages
Imports Microsoft.DevTunnels.Ssh.Tcp
Imports Routrek.SSHC

Namespace Global.Routrek.UsefulMailer

    ''' <summary>
    ''' SSHサーバへのログインと、POP3・SMTP用のポートフォワーディング
    ''' </summary>
    Public Class MySSH1Connection

        ''' <summary>
        ''' The same session is handed to the login reader, whose Abilable reads its IsConnected.
        ''' </summary>
        Private session As SshClientSession
        ''' <summary>
        ''' These two readers receive the channels that ForwardPortRequest opens.
        ''' </summary>
        Private smtpReader As MyReader
        Private pop3Reader As MyReader

        ''' <summary>
        ''' 接続済みのstreamの上でSSHサーバにログインする。ログインできなければ例外を投げる
        ''' </summary>
        Public Sub New(ByVal param As SSHConnectionParameter, ByVal stream As NetworkStream, ByVal mainReader As MyReader, ByVal smtpReader As MyReader, ByVal pop3Reader As MyReader)
            Me.smtpReader = smtpReader
            Me.pop3Reader = pop3Reader

            Dim config As New SshSessionConfiguration()
            ' MonoではECDSAのホスト鍵を確かめられないので、RSAだけにする
            config.PublicKeyAlgorithms.Clear()
            config.PublicKeyAlgorithms.Add(SshAlgorithms.PublicKey.RsaWithSha512)
            config.PublicKeyAlgorithms.Add(SshAlgorithms.PublicKey.RsaWithSha256)
            ' Registers the library's port-forwarding service with the session configuration,
            ' alongside the direct-tcpip channels that ForwardPortRequest opens.
            config.AddService(GetType(PortForwardingService))

            session = New SshClientSession(config, New Diagnostics.TraceSource("UsefulMailer"))
            ' Attached before ConnectAsync, because the host key is checked during the handshake
            ' that ConnectAsync performs.
            AddHandler session.Authenticating, AddressOf session_Authenticating
            ' Blocks until the SSH handshake on the already-open stream completes; failures
            ' surface from Wait as an AggregateException.
            session.ConnectAsync(stream, CancellationToken.None).Wait()
            ' Result blocks until authentication completes; a False result means the credentials
            ' were refused, and the session is disposed before the exception is thrown.
            If Not session.AuthenticateAsync(New SshClientCredentials(param.UserName, param.Password), CancellationToken.None).Result Then
                session.Dispose()
                Throw New Exception("SSHサーバにログインできませんでした。ユーザIDとパスワードを確認してください。")
            End If
            ' The login reader gets the session only after a successful login, so until then its
            ' Abilable falls back to its ended flag.
            mainReader.session = session
        End Sub

        ''' <summary>
        ''' サーバのホスト鍵を受け入れる
        ''' </summary>
        Private Sub session_Authenticating(ByVal sender As Object, ByVal e As SshAuthenticatingEventArgs)
            ' Completing the task with a principal marks the server's host key as accepted,
            ' whatever key the server presents.
            e.AuthenticationTask = Task.FromResult(New ClaimsPrincipal())
        End Sub

        Public Function ForwardSessionAvailable() As Boolean
            Return session.IsConnected
        End Function

        ''' <summary>
        ''' SSHサーバからhost:portへのチャンネルを開き、nameのReaderに受け持たせる
        ''' </summary>
        Public Sub ForwardPortRequest(ByVal name As String, ByVal host As String, ByVal port As Integer)
            ' A direct-tcpip request asks the SSH server itself to connect to host:port; the
            ' originator is reported as loopback port 0.
            Dim message As New PortForwardChannelOpenMessage()
            message.ChannelType = "direct-tcpip"
            message.Host = host
            message.Port = CUInt(port)
            message.OriginatorIPAddress = "127.0.0.1"
            message.OriginatorPort = 0
            ' Blocks until the server opens the channel; a refusal surfaces as an exception from
            ' Result.
            Dim channel As SshChannel = session.OpenChannelAsync(message, Nothing, CancellationToken.None).Result
            ' Only the exact name "pop3" goes to the POP3 reader and any other name goes to the
            ' SMTP reader; binding drops that reader's unread bytes from its previous channel.
            If name.Equals("pop3") Then
                pop3Reader.bind(channel)
            Else
                smtpReader.bind(channel)
            End If
        End Sub

        Public Sub Disconnect(ByVal message As String)
            ' Closes with the ByApplication reason and the given message, waits for it, then
            ' disposes the session.
            session.CloseAsync(SshDisconnectReason.ByApplication, message).Wait()
            session.Dispose()
        End Sub

    End Class

End Namespace
