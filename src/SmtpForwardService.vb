Imports System
Imports System.IO
Imports System.Threading
Imports System.Net.Sockets
Imports System.Net

''' <summary>
''' SMTPの中継を行うサーバ
''' </summary>
Public Class SmtpForwardService
    '設定
    Private account As Account

    '外部サーバとの接続
    Private connect As SeverConnection

    'ソケット関連
    Private waitThread As Thread
    Private localThread As Thread
    Private serverThread As Thread
    ''' <summary>
    ''' The socket and stream are shared by WaitFunction and both pump threads, and each accepted
    ''' client replaces them.
    ''' </summary>
    Private localSock As Socket
    Private localStream As NetworkStream

    Public Sub New(ByRef account As Account, ByRef connect As SeverConnection)
        Me.account = account
        Me.connect = connect
    End Sub

#Region "外部より操作される関数"
    ''' <summary>
    ''' サービスの開始
    ''' </summary>
    Public Sub StartService()
        waitThread = New Thread(AddressOf WaitFunction)
        waitThread.Name = "SMTPForwardMainThread"
        waitThread.Start()
    End Sub

    ''' <summary>
    ''' サービスの停止
    ''' </summary>
    Public Sub StopService()
        Try
            ' Aborting the wait thread runs WaitFunction's outer Finally, which also stops the
            ' pumps, the listener and both connections. Errors are swallowed, such as when
            ' StartService never ran and waitThread is Nothing.
            waitThread.Abort()
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' 入力を待つ関数
    ''' </summary>
    Public Sub WaitFunction()
        Dim localSockConnect As TcpListener = Nothing
        Dim localSockConnectIP As String
        Try
            localSockConnect = New TcpListener(account.getLocalSMTPPort)
            Do
                Try
                    Do
                        ' Stopping before starting rebinds the listener on every pass, including
                        ' after a rejected peer, because the listener is stopped while a client is
                        ' handled.
                        localSockConnect.Stop()
                        Try
                            localSockConnect.Start()
                        Catch ex As Exception
                            MessageBox.Show("ポート(" + account.getLocalSMTPPort.ToString + ")のBindingに失敗しました。ポートは既に使用されています。" + vbCrLf + vbCrLf + ex.ToString, "UserfulMailer")
                            Return
                        End Try
                        'ポーリングができるまで待つ
                        Do Until localSockConnect.Pending = True
                            ' Pending is polled every 100 ms, so the thread sleeps between checks
                            ' instead of blocking inside AcceptSocket.
                            Thread.Sleep(100)
                        Loop
                        'ポーリングができた場合処理
                        localSock = localSockConnect.AcceptSocket
                        ' With this 60000 ms receive timeout, ReadLine in LocalToServer throws
                        ' after a minute with no data, and that ends the client pump.
                        localSock.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, 60000)
                        localStream = New NetworkStream(localSock)
                        'シングルアクセスにするためストップさせる
                        localSockConnect.Stop()
                        'ローカルネットワークからかを見る
                        localSockConnectIP = CType(localSock.RemoteEndPoint, System.Net.IPEndPoint).Address.ToString
                        ' This is an exact string match on the IPv4 loopback, so a client
                        ' connecting over IPv6 ::1 is also rejected.
                        If localSockConnectIP.Equals("127.0.0.1") Then
                            Exit Do
                        Else
                            localSock.Close()
                            MessageBox.Show(localSockConnectIP + "から不正なアクセスがありました。接続をキャンセルしました。", "UsefulMailer")
                        End If
                    Loop
                    ' The upstream connection is opened only once an accepted local client has
                    ' passed the address check.
                    connect.connectSmtp()

                    'スレッドの生成開始
                    serverThread = New Thread(AddressOf ServerToLocal)
                    localThread = New Thread(AddressOf LocalToServer)

                    serverThread.Name = "SmtpServerThread"
                    localThread.Name = "SmtpLocalThread"

                    serverThread.Start()
                    localThread.Start()

                    ' The client's side ends on QUIT, on a disconnect or after 60 seconds without a
                    ' line, so it is waited for however long the session lasts. The server then has
                    ' 60 seconds for its closing reply before the Finally block closes the streams.
                    localThread.Join()
                    serverThread.Join(60000)

                Catch ex As SocketException
                    'ソケットに書き込み中にエラー
                    MessageBox.Show("ソケットに書き込み中にエラーが発生しました。" + vbCrLf + ex.ToString, "UserfulMailer")
                Finally
                    Try
                        ' This runs after every session or SocketException, so both sides are
                        ' closed before the outer loop listens again.
                        If localStream Is Nothing = False Then
                            localStream.Close()
                        End If
                        If localSock Is Nothing = False Then
                            localSock.Close()
                        End If
                        connect.closeSmtp()
                    Catch ex As Exception

                    End Try
                End Try
            Loop
        Finally
            'スレッド停止
            Try
                ' This is reached when the outer loop exits, through Return on a bind failure or
                ' through an abort. Any field may still be Nothing, so each cleanup step has its
                ' own Try.
                serverThread.Abort()
            Catch ex2 As Exception

            End Try
            Try
                localThread.Abort()
            Catch ex2 As Exception

            End Try
            Try
                localSockConnect.Stop()
            Catch ex2 As Exception

            End Try
            Try
                localStream.Close()
                localSock.Close()
                connect.closeSmtp()
            Catch ex2 As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' サーバからローカルに送る関数
    ''' </summary>
    Private Sub ServerToLocal()
        Try
            ' Declaring buf(1024) gives 1025 bytes.
            Dim buf(1024) As Byte
            Dim serverReadByteLength As Integer
            Dim serverReadByteData As String
            Do
                ' The count is reset to the buffer size before each read, and after the call it is
                ' treated as the number of bytes received.
                serverReadByteLength = buf.Length
                connect.readSmtp(buf, 0, serverReadByteLength)
                If serverReadByteLength > 0 Then
                    localStream.Write(buf, 0, serverReadByteLength)
                    serverReadByteData = System.Text.Encoding.ASCII.GetString(buf)
                    ' The whole buffer is decoded, so only its first three characters count. The
                    ' 221 closing reply is forwarded to the client before this pump returns.
                    If serverReadByteData.Substring(0, 3).Equals("221") Then
                        Return
                    End If
                End If
            Loop
        Catch ex As ThreadAbortException

        Catch ex As Exception
            '要は残ったスレッドを破棄
        End Try
    End Sub

    ''' <summary>
    ''' ローカルからサーバに送る関数
    ''' </summary>
    Private Sub LocalToServer()
        Dim localRead As String
        Dim command As String
        Dim localReadStream As StreamReader
        Dim buf(1024) As Byte
        Dim byteLength As Integer
        localReadStream = New StreamReader(localStream)
        Try
            Do
                localRead = localReadStream.ReadLine
                ' Lines shorter than four characters give an empty command. At end of stream
                ' ReadLine returns Nothing, so Length throws, the exception is caught below, and
                ' the pump ends.
                If localRead.Length > 3 Then
                    command = localRead.Substring(0, 4).ToUpper
                Else
                    command = ""
                End If
                ' ReadLine strips the line ending, so CRLF is added back. ASCII encoding turns
                ' non-ASCII characters into '?'.
                buf = System.Text.Encoding.ASCII.GetBytes(localRead + vbCrLf)
                byteLength = System.Text.Encoding.ASCII.GetByteCount(localRead + vbCrLf)
                connect.writeSmtp(buf, 0, byteLength)
                ' QUIT is sent upstream before returning, so the server can still send its 221
                ' reply through ServerToLocal.
                If command.Equals("QUIT") Then
                    Return
                End If
            Loop
        Catch ex As ThreadAbortException

        Catch ex As Exception
            '要は残ったスレッドを破棄
        End Try
    End Sub
End Class
