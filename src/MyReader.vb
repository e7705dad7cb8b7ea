Imports System.Collections.Generic
Imports System.Threading
Imports Microsoft.DevTunnels.Ssh

Namespace Global.Routrek.UsefulMailer

    ''' <summary>
    ''' SSHのログイン(mainReader)、またはフォワードしたチャンネル(pop3Reader, smtpReader)からの受信を溜めておく
    ''' </summary>
    Public Class MyReader

        ''' <summary>
        ''' Set by MySSH1Connection only for the login reader; once set, Abilable reports the
        ''' session's connection and ignores the channel state.
        ''' </summary>
        Friend session As SshSession
        ''' <summary>
        ''' The channel last given to bind; the event handlers compare each sender with it, so
        ''' events from a channel that has since been replaced are dropped.
        ''' </summary>
        Private channel As SshChannel
        ''' <summary>
        ''' Bytes in arrival order, waiting to be read; the queue is also the lock object for the
        ''' reader's shared state.
        ''' </summary>
        Private received As New Queue(Of Byte)
        ''' <summary>
        ''' Starts True so a reader with no channel yet counts as not available and readAbilable
        ''' does not block its caller; bind sets it False, and peer EOF, the Closed event or close
        ''' set it back to True.
        ''' </summary>
        Private ended As Boolean = True

        ''' <summary>
        ''' mainReaderはログインが生きているか、チャンネル用はチャンネルが開いているか
        ''' </summary>
        Public Function Abilable() As Boolean
            ' A session takes precedence: a reader that has one never consults ended here.
            If Not session Is Nothing Then
                Return session.IsConnected
            End If
            Return Not ended
        End Function

        ''' <summary>
        ''' 受信したデータがあるか。チャンネルが終わったときもTrueを返し、読む側を待たせ続けない
        ''' </summary>
        Public Function readAbilable() As Boolean
            SyncLock received
                ' After the end this is True even with an empty queue, so the caller's next read
                ' returns length 0 instead of waiting forever.
                Return received.Count > 0 Or ended
            End SyncLock
        End Function

        ''' <summary>
        ''' 受信したデータを最大length バイトdataにコピーし、lengthにその数を入れる
        ''' </summary>
        Public Sub read(ByRef data() As Byte, ByVal offset As Integer, ByRef length As Integer)
            Dim count As Integer = 0
            SyncLock received
                ' Copies until length bytes are taken or the queue is empty; for example, length
                ' 10 with 4 bytes queued copies 4 and leaves length at 4.
                While count < length And received.Count > 0
                    data(offset + count) = received.Dequeue()
                    count += 1
                End While
            End SyncLock
            ' The caller learns through ByRef length how many bytes arrived; 0 means nothing was
            ' queued.
            length = count
            ' Only consumed bytes are given back to the channel's receive window, so the peer can
            ' send more as the queue drains; this is skipped once the channel has ended.
            If count > 0 And Not ended Then
                channel.AdjustWindow(CUInt(count))
            End If
        End Sub

        Public Sub write(ByRef data() As Byte, ByVal offset As Integer, ByVal length As Integer)
            ' Blocks until the send completes; a failure surfaces from Wait as an
            ' AggregateException.
            channel.SendAsync(Microsoft.DevTunnels.Ssh.Buffer.From(data, offset, length), CancellationToken.None).Wait()
        End Sub

        ''' <summary>
        ''' EOFを送り、書いたものが相手に届いて相手がチャンネルを終えるのを待ってから(最大5秒)閉じる
        ''' </summary>
        Public Sub close()
            Try
                ' Sending an empty buffer is the EOF of the summary; it runs first so the peer
                ' knows no more data follows.
                channel.SendAsync(Microsoft.DevTunnels.Ssh.Buffer.Empty, CancellationToken.None).Wait()
            Catch e As AggregateException
                ' 相手が先にチャンネルを閉じていれば、もう送れない
            End Try
            ' Polls every 50 ms for up to 5 seconds; ended is set on the event threads by an empty
            ' DataReceived or by Closed.
            Dim limit As DateTime = DateTime.Now.AddSeconds(5)
            While Not ended And DateTime.Now < limit
                Thread.Sleep(50)
            End While
            ' Forced True so that after close, readAbilable returns True and read no longer
            ' adjusts the window, even if the peer never ended.
            ended = True
            channel.CloseAsync(CancellationToken.None).Wait()
        End Sub

        ''' <summary>
        ''' 新しいチャンネルを受け持つ。前のチャンネルの残りは捨てる
        ''' </summary>
        Friend Sub bind(ByVal newChannel As SshChannel)
            ' The clear, the swap and the reset happen under one lock, so readAbilable never pairs
            ' the new channel with the old channel's leftover bytes.
            SyncLock received
                received.Clear()
                channel = newChannel
                ended = False
            End SyncLock
            ' The handlers are attached only after channel already points at newChannel; otherwise
            ' the sender check would drop the first events. Handlers on earlier channels stay
            ' attached and are filtered by that check.
            AddHandler newChannel.DataReceived, AddressOf channel_DataReceived
            AddHandler newChannel.Closed, AddressOf channel_Closed
        End Sub

        Private Sub channel_DataReceived(ByVal sender As Object, ByVal data As Microsoft.DevTunnels.Ssh.Buffer)
            If Not sender Is channel Then
                Return
            End If
            SyncLock received
                ' Count 0 は相手側の終わり(EOF)
                If data.Count = 0 Then
                    ended = True
                End If
                Dim i As Integer
                ' An empty buffer runs the loop zero times and adds nothing.
                For i = 0 To data.Count - 1
                    received.Enqueue(data(i))
                Next
            End SyncLock
        End Sub

        Private Sub channel_Closed(ByVal sender As Object, ByVal e As EventArgs)
            ' The same filter keeps the closing of a replaced channel from ending the current one.
            If sender Is channel Then
                ended = True
            End If
        End Sub

    End Class

End Namespace
