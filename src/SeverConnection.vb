Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Routrek
Imports Routrek.SSHC
Imports Routrek.UsefulMailer

''' <summary>
''' Routes POP3 and SMTP traffic either over a direct TCP socket or over a channel of an SSH link.
''' Every connect, read, write and close checks the account's forward flags to choose
''' pop3Reader/smtpReader or the NetworkStreams.
''' </summary>
Public Class SeverConnection

    Dim account As Account
    Dim pop3Socket As TcpClient
    Dim pop3NetStream As NetworkStream
    Dim smtpSocket As TcpClient
    Dim smtpNetStream As NetworkStream
    Dim sshcon As MySSH1Connection = Nothing
    Dim sshSock As TcpClient
    ''' <summary>
    ''' These readers are handed to the SSH connection; mainReader's Abilable serves as the
    ''' link-alive test, and the others carry the pop3 and smtp channels.
    ''' </summary>
    Dim mainReader As MyReader
    Dim smtpReader As MyReader
    Dim pop3Reader As MyReader

    Public Sub New(ByRef account As Account)
        Me.account = account
        'One Connectionのとき、あらかじめ接続を開く
        If ((account.getPOP3Forward Or account.getSMTPForward) And account.getSshOneConection) Then
            connectSsh()
        End If
    End Sub

    Public Sub connectSsh()
        ' Readers are recreated on every connect, replacing those of any earlier link.
        mainReader = New MyReader()
        smtpReader = New MyReader()
        pop3Reader = New MyReader()

        Dim sshPara As SSHConnectionParameter = New SSHConnectionParameter()
        sshPara.Protocol = SSHProtocol.SSH2
        sshPara.AuthenticationType = AuthenticationType.Password
        sshPara.UserName = account.getsshID
        sshPara.Password = account.getsshPass

        Try
            sshSock = New TcpClient(account.getSSHHost, account.getSSHPort)
            ' 1800000 ms equals 30 minutes of read inactivity allowed on the SSH socket.
            sshSock.ReceiveTimeout = 1800000
            Dim netStream As NetworkStream = sshSock.GetStream()
            sshcon = New MySSH1Connection(sshPara, netStream, mainReader, smtpReader, pop3Reader)
        Catch e As Exception
            ' Failure closes the half-open socket and is only reported; no exception reaches the
            ' caller.
            If (Not sshSock Is Nothing) Then
                sshSock.Close()
            End If
            MessageBox.Show("SSHサーバに接続できませんでした。" & vbCrLf & e.ToString, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub closeSsh()
        If (sshcon Is Nothing) Then
            Return
        End If
        ' A dead link gets its socket closed directly instead of an SSH disconnect.
        If (Not mainReader.Abilable()) Then
            sshSock.Close()
            sshcon = Nothing
            Return
        End If
        Try
            sshcon.Disconnect("")
            sshcon = Nothing
        Catch e As Threading.ThreadAbortException
            'Exitボタン用のcatch
        Catch e As Exception
            MessageBox.Show("SSHサーバとの切断に失敗しました。" & vbCrLf & e.ToString, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub connectPop3()
        Try
            If (account.getPOP3Forward()) Then
                ' Opens an SSH link if none exists, replaces a dead one, or reuses a live one.
                If (sshcon Is Nothing) Then
                    Console.Write("sshnewcon=1")
                    connectSsh()
                ElseIf (Not mainReader.Abilable()) Then
                    closeSsh()
                    Console.Write("sshnewcon=2")
                    connectSsh()
                End If
                '接続されてここが実行されていないときwhileであぼーん
                While (Not sshcon.ForwardSessionAvailable())
                End While
                ' Opens a forwarded channel tagged "pop3" to the POP3 host and port; traffic then
                ' flows through pop3Reader.
                sshcon.ForwardPortRequest("pop3", account.getPop3Host, account.getPop3Port)
            Else
                pop3Socket = New TcpClient(account.getPop3Host, account.getPop3Port)
                ' 60-second receive timeout, so a silent server makes a read throw instead of
                ' hanging.
                pop3Socket.ReceiveTimeout = 60000
                pop3NetStream = pop3Socket.GetStream
            End If
        Catch ex As Threading.ThreadAbortException
            'Exitボタン用のcatch
        Catch e As Exception
            ' Errors are reported here and not rethrown to the caller.
            MessageBox.Show("POP3サーバに接続できませんでした。" & vbCrLf & e.ToString, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub connectSmtp()
        Try
            If (account.getSMTPForward) Then
                If (sshcon Is Nothing) Then
                    connectSsh()
                ElseIf (Not mainReader.Abilable) Then
                    closeSsh()
                    connectSsh()
                End If
                '接続されてここが実行されていないときwhileであぼーん
                While (Not sshcon.ForwardSessionAvailable())
                End While
                ' Same as the POP3 path, with a channel tagged "smtp" read through smtpReader.
                sshcon.ForwardPortRequest("smtp", account.getSmtpHost, account.getSmtpPort)
            Else
                smtpSocket = New TcpClient(account.getSmtpHost, account.getSmtpPort)
                smtpSocket.ReceiveTimeout = 60000
                smtpNetStream = smtpSocket.GetStream
            End If
        Catch ex As Threading.ThreadAbortException
            'Exitボタン用のcatch
        Catch e As Exception
            MessageBox.Show("SMTPサーバに接続できませんでした。" & vbCrLf & e.ToString, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub closePop3()
        Try
            If (account.getPOP3Forward()) Then
                If (Not pop3Reader Is Nothing) Then
                    If (pop3Reader.Abilable()) Then
                        pop3Reader.close()
                    End If
                End If
                ' In one-connection mode only the pop3 channel closes and the SSH link stays for
                ' the next session; otherwise the whole link closes.
                If (account.getSshOneConection() = False) Then
                    closeSsh()
                End If
            Else
                If (Not pop3NetStream Is Nothing) Then
                    pop3NetStream.Close()
                End If
                If (Not pop3Socket Is Nothing) Then
                    pop3Socket.Close()
                End If
            End If
        Catch ex As Threading.ThreadAbortException
            'Exitボタン用のcatch
        Catch e As Exception
            MessageBox.Show("POP3サーバとの切断に失敗しました。" & vbCrLf & e.ToString, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub closeSmtp()
        Try
            If (account.getSMTPForward()) Then
                If (Not pop3Reader Is Nothing) Then
                    If (smtpReader.Abilable()) Then
                        smtpReader.close()
                    End If
                End If
                If (account.getSshOneConection() = False) Then
                    closeSsh()
                End If
            Else
                If (Not smtpNetStream Is Nothing) Then
                    smtpNetStream.Close()
                End If
                If (Not smtpSocket Is Nothing) Then
                    smtpSocket.Close()
                End If
            End If
        Catch ex As Threading.ThreadAbortException
            'Exitボタン用のcatch
        Catch e As Exception
            MessageBox.Show("SMTPサーバとの切断に失敗しました。" & vbCrLf & e.ToString, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub readPop3(ByRef data() As Byte, ByRef offset As Integer, ByRef length As Integer)
        If (account.getPOP3Forward()) Then
            ' Spins until the forwarded channel has data, with no timeout on this wait.
            While (Not pop3Reader.readAbilable())
            End While
            pop3Reader.read(data, offset, length)
        Else
            ' Direct path: length becomes the bytes actually read, 0 once the server has closed.
            length = pop3NetStream.Read(data, offset, length)
        End If
    End Sub

    Public Sub readSmtp(ByRef data() As Byte, ByRef offset As Integer, ByRef length As Integer)
        If (account.getSMTPForward()) Then
            While (Not smtpReader.readAbilable())
            End While
            smtpReader.read(data, offset, length)
        Else
            length = smtpNetStream.Read(data, offset, length)
        End If
    End Sub

    '読んだバイト数だけを、行末(LF)が来るか接続が終わるまで読み足す
    Public Function readPop3Line() As String
        ' Example: a reply arriving as "+OK 3" then " 4520\r\n" gets a second pass and returns
        ' "+OK 3 4520\r\n". The CRLF is kept, and bytes past the LF in the same chunk stay in the
        ' result.
        Dim data(1024) As Byte
        Dim line As String = ""
        Dim length As Integer
        Do
            length = data.Length
            readPop3(data, 0, length)
            line &= System.Text.Encoding.ASCII.GetString(data, 0, length)
        Loop Until line.EndsWith(vbLf) Or length = 0
        Return line
    End Function

    Public Function readSMTPLine() As String
        Dim data(1024) As Byte
        Dim line As String = ""
        Dim length As Integer
        Do
            length = data.Length
            readSmtp(data, 0, length)
            line &= System.Text.Encoding.ASCII.GetString(data, 0, length)
        Loop Until line.EndsWith(vbLf) Or length = 0
        Return line
    End Function

    Public Sub writePop3(ByRef data() As Byte, ByRef offset As Integer, ByRef length As Integer)
        If (account.getPOP3Forward()) Then
            ' Writes pick the channel or direct stream by the same flag that reads use.
            pop3Reader.write(data, offset, length)
        Else
            pop3NetStream.Write(data, offset, length)
        End If
    End Sub

    Public Sub writeSmtp(ByRef data() As Byte, ByRef offset As Integer, ByRef length As Integer)
        If (account.getSMTPForward()) Then
            smtpReader.write(data, offset, length)
        Else
            smtpNetStream.Write(data, offset, length)
        End If
    End Sub

End Class
