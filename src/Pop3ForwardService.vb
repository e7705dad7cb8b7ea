Imports System.Threading
Imports System.Text
Imports System.IO
Imports System.Net.Sockets
Imports System.Windows
Imports System.Windows.Forms
Imports Routrek
Imports Routrek.SSHC
Imports System.Security.Cryptography


''' <summary>
''' Listens on a local POP3 port and relays one loopback client at a time to the mail server through
''' SeverConnection, using two pump threads per session. It can rewrite the client's USER/PASS login
''' into APOP.
''' </summary>
Public Class Pop3ForwardService

    Dim account As Account
    Dim connect As SeverConnection
    Dim waitThread As Thread
    Dim localThread As Thread
    Dim serverThread As Thread
    Dim localSock As Socket
    Dim localStream As NetworkStream
    ''' <summary>
    ''' First chunk received from the server this session, its greeting; LocalToServer takes the
    ''' APOP timestamp from it.
    ''' </summary>
    Dim times As String = ""

    Public Sub New(ByRef account As Account, ByRef connect As SeverConnection)
        Me.account = account
        Me.connect = connect
    End Sub

    Public Sub StartService()
        waitThread = New Thread(AddressOf WaitFunction)
        waitThread.Name = "POP3ForwardMainThread"
        waitThread.Start()
    End Sub

    Public Sub StopService()
        Try
            ' Aborting the wait thread runs its Finally, which aborts both pumps and closes
            ' listener and sockets; the catch covers a call before StartService.
            waitThread.Abort()
        Catch e As Exception
        End Try
    End Sub

    Public Sub WaitFunction()
        Dim listner As TcpListener
        Try
            listner = New TcpListener(account.getLocalPOP3Port)
            While (1)
                Try
                    While (1)
                        ' Stopping first lets the listener restart each pass after it was stopped
                        ' following the previous accept.
                        listner.Stop()
                        Try
                            listner.Start()
                        Catch e As Exception
                            MessageBox.Show("ポート(" & account.getLocalPOP3Port.ToString & ")のBindingに失敗しました。ポートは既に使用されています。" & vbCrLf & vbCrLf & e.ToString, "UserfulMailer")
                            ' A bind failure ends the service; Return leaves through the outer
                            ' Finally, which does the shutdown cleanup.
                            Return
                        End Try
                        ' Waiting in Thread.Sleep rather than blocking in AcceptSocket keeps the
                        ' thread where StopService's Abort can interrupt it.
                        While (Not listner.Pending())
                            Thread.Sleep(100)
                        End While
                        localSock = listner.AcceptSocket
                        ' 60-second receive timeout: an idle client makes LocalToServer's ReadLine
                        ' throw, which ends the session.
                        localSock.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, 60000)
                        localStream = New NetworkStream(localSock)
                        'listner.Stopでも接続したソケットは切れないので...
                        listner.Stop()
                        Dim clientAddress As String = CType(localSock.RemoteEndPoint, System.Net.IPEndPoint).Address.ToString
                        ' Only the exact IPv4 loopback string is accepted; other clients are
                        ' closed and reported, and the inner loop listens again.
                        If clientAddress.Equals("127.0.0.1") Then
                            Exit While
                        Else
                            localSock.Close()
                            MessageBox.Show(clientAddress & "から不正なアクセスがありました。接続をキャンセルしました。", "UsefulMailer")
                        End If
                    End While

                    ' The upstream POP3 connection is opened only after a client is accepted, one
                    ' per session.
                    connect.connectPop3()
                    serverThread = New Thread(AddressOf ServerToLocal)
                    localThread = New Thread(AddressOf LocalToServer)
                    serverThread.Name = "Pop3ServerThread"
                    localThread.Name = "Pop3LocalThread"
                    serverThread.Start()
                    localThread.Start()
                    'どちらのスレッドも終わるときにもう一方を止めるので、時間で打ち切らずに待つ
                    serverThread.Join()
                    localThread.Join()
                Catch e As SocketException
                    ' Socket errors are reported and the outer loop goes back to waiting for the
                    ' next client.
                    MessageBox.Show("ソケットに書き込み中にえらーが発生しました。" & vbCrLf & e.ToString, "UserfulMailer")
                Finally
                    Try
                        If (Not localStream Is Nothing) Then
                            localStream.Close()
                        End If
                        If (Not localSock Is Nothing) Then
                            localSock.Close()
                        End If
                        connect.closePop3()
                    Catch e As Exception
                    End Try
                    ' Clearing times makes the next session wait for and capture its own greeting.
                    times = ""
                End Try
            End While
        Catch e As Threading.ThreadAbortException
            Return
        Finally
            'listner.stopさえあれば残りも後始末されるらしい
            Try
                ' Pump threads are Nothing if no session ever started; the empty catches absorb
                ' that.
                serverThread.Abort()
            Catch e As Exception
            End Try
            Try
                localThread.Abort()
            Catch e As Exception
            End Try
            Try
                listner.Stop()
            Catch e As Exception
                Console.Write("AbortErr=" & e.ToString & vbCrLf)
            End Try
            Try
                If (Not localStream Is Nothing) Then
                    localStream.Close()
                End If
                If (Not localSock Is Nothing) Then
                    localSock.Close()
                End If
                connect.closePop3()
            Catch e As Exception
            End Try
        End Try
    End Sub

    Private Sub ServerToLocal()
        Dim recieve(1024) As Byte
        Dim len As Integer

        Try
            While 1
                ' len is reset to the full 1025-byte buffer each pass because readPop3 takes it
                ' ByRef and, on the direct path, overwrites it with the count read.
                len = recieve.Length
                connect.readPop3(recieve, 0, len)
                If (len > 0) Then
                    localStream.Write(recieve, 0, len)
                    ' Only the first chunk is stored, the greeting carrying the APOP timestamp
                    ' that LocalToServer waits for.
                    If (times.Equals("")) Then
                        times = Encoding.ASCII.GetString(recieve, 0, len)
                    End If
                End If
            End While
        Catch e As Threading.ThreadAbortException
            Return
        Catch e As Exception
            '正常な終了方法だが、エラーとして処理される
            Return
        Finally
            ' On any exit a closing +OK line goes to the client, then the client pump is aborted
            ' so both Joins in WaitFunction return.
            Dim close As Byte() = Encoding.ASCII.GetBytes("+OK signing off." + vbCrLf)
            Try
                localStream.Write(close, 0, close.Length)
            Catch e As Exception
            End Try
            localThread.Abort()
        End Try
    End Sub

    Private Sub LocalToServer()
        Dim send(1024) As Byte
        Dim len As Integer
        len = 0
        Dim temp As String
        Dim first As String
        Dim apopCommand As New StringBuilder("APOP ")
        Dim separate(0) As Char
        separate(0) = " "
        ' ReadLine strips the CRLF, which is re-added before forwarding.
        Dim reader As StreamReader = New StreamReader(localStream)

        Try
            While 1
                temp = reader.ReadLine
                ' The keyword is the first four characters upper-cased, e.g. "pass pw" gives
                ' "PASS"; shorter lines get "" and pass through unchanged.
                If temp.Length > 3 Then
                    first = temp.Substring(0, 4).ToUpper
                Else
                    first = ""
                End If

                ' With APOP forwarding, USER is answered locally and withheld, and PASS is
                ' replaced by one APOP line. E.g. "USER bob", "PASS pw" become "APOP bob " plus
                ' the hex digest.
                If account.getApopForward Then
                    Select Case first
                        Case "USER"
                            Dim tmparray() As String = temp.Split(separate)
                            If tmparray.Length > 1 Then
                                apopCommand.Append(tmparray(1) & " ")
                                temp = ""
                                Dim serverUserRequest As String = "+OK Password required for " & tmparray(1)
                                Dim serverUserRequestBytes As Byte() = Encoding.ASCII.GetBytes(serverUserRequest & vbCrLf)
                                Dim serverUserRequestLength As Integer = Encoding.ASCII.GetByteCount(serverUserRequest & vbCrLf)
                                ' Waits for the server greeting, so the client never gets this +OK
                                ' ahead of the real greeting and times is set before PASS arrives.
                                While times.Equals("")
                                    Thread.Sleep(100)
                                End While
                                localStream.Write(serverUserRequestBytes, 0, serverUserRequestLength)
                                ' Skips the forwarding below so the USER line never reaches the
                                ' server.
                                Continue While
                            End If
                        Case "PASS"
                            Dim tmparray() As String = temp.Split(separate)
                            If tmparray.Length > 1 Then
                                apopCommand.Append(md5make(times, tmparray(1)))

                                temp = apopCommand.ToString
                            End If
                    End Select
                End If
                ' Other lines, and USER/PASS without an argument, go to the server unchanged with
                ' CRLF added.
                send = Encoding.ASCII.GetBytes(temp + vbCrLf)
                len = Encoding.ASCII.GetByteCount(temp + vbCrLf)
                connect.writePop3(send, 0, len)

                ' QUIT is forwarded before the loop ends; Finally then aborts the server pump,
                ' which sends its closing line to the client.
                If (first.Equals("QUIT")) Then
                    Exit While
                End If
            End While
        Catch e As Threading.ThreadAbortException
        Catch e As Exception
        Finally
            ' Each pump aborts the other on exit, so either side ending tears down the session.
            serverThread.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' Same digest routine as CheckService uses: lowercase hex MD5 of the bracketed greeting
    ''' timestamp plus password, or an empty result when no brackets are found.
    ''' </summary>
    Private Function md5make(ByRef times As String, ByRef pass As String) As String
        Dim cSignString(1) As Char
        cSignString(0) = "<"
        cSignString(1) = ">"
        Dim times2 As String() = times.Split(cSignString)
        If times2.Length > 1 Then

            'パスワードをASCIIコードでバイト配列にする
            Dim pwd As String = "<" & times2(1) & ">" & pass
            Dim enc As New System.Text.ASCIIEncoding()
            Dim pwdBytes As Byte() = enc.GetBytes(pwd)

            'ハッシュ値を計算する
            Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim hashBytes As Byte() = md5.ComputeHash(pwdBytes)

            'バイト配列を16進数に
            Dim result As New StringBuilder()
            Dim b As Byte
            For Each b In hashBytes
                result.Append(b.ToString("x2"))
            Next b

            Return result.ToString()

        Else
            Return ""
        End If
    End Function

End Class
