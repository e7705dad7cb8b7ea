Option Explicit On 

Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.IO

''' <summary>
''' Finds a local TCP port that can be both listened on and reached. For each candidate it opens a
''' listener and sends a fixed text to it from a second thread.
''' </summary>
Public Class FindEnptyPort
    ''' <summary>
    ''' The port under test is shared by getEnptyPort, openPort and the writer thread.
    ''' </summary>
    Private port As Integer
    ''' <summary>
    ''' Tries ports from startPort to endPort - 1 in order and returns the first one that passes
    ''' openPort, or -1. For example, with 5000 and 5003 it tries 5000, 5001 and 5002; if all three
    ''' fail, i reaches 5003 and -1 is returned. When startPort is not below endPort, it returns -1
    ''' at once.
    ''' </summary>
    Public Function getEnptyPort(ByVal startPort As Integer, ByVal endPort As Integer) As Integer
        Dim i As Integer = startPort

        While i < endPort
            port = i
            Try
                openPort()
            Catch ex As System.Exception
                i = i + 1
                Continue While
            End Try

            Exit While

        End While


        If i < endPort Then
            Return i
        Else
            Return -1
        End If
    End Function


    Private Sub openPort()
        Dim netStream As NetworkStream
        Dim tcpClient As TcpClient
        Dim writerThread As Thread
        Try
            Dim reader As StreamReader
            Dim readText As String
            Dim listener As New TcpListener(port)
            listener.Start()

            writerThread = New Thread(AddressOf writeSocket)
            writerThread.Start()
            '書き込み側が接続できなかったときは、来ない接続を待たない
            writerThread.Join()
            ' The writer thread has already finished, so Pending shows whether its connection
            ' arrived.
            If Not listener.Pending() Then
                listener.Stop()
                Throw New System.Exception
            End If
            tcpClient = listener.AcceptTcpClient()
            netStream = tcpClient.GetStream
            reader = New StreamReader(netStream)
            ' The listener is stopped right after accepting, so the port is free again once the
            ' check succeeds.
            listener.Stop()
            ' The writer sends no line break, so ReadLine returns the text at the end of the
            ' stream. If nothing arrived, readText is Nothing and the Equals call fails, which
            ' also counts as a failed port.
            readText = reader.ReadLine()

            If Not readText.Equals("UsefulMailerText") Then
                Throw New System.Exception
            End If

        Catch ex As System.Exception
            ' Every failure becomes a plain Exception, which is the signal getEnptyPort uses to
            ' move on to the next port.
            Throw New System.Exception

        Finally
            writerThread.Abort()

            netStream.Close()
            tcpClient.Close()
        End Try

        End Sub


    ''' <summary>
    ''' Runs on the writer thread. It connects to localhost at the port under test and sends the
    ''' marker text that openPort compares against.
    ''' </summary>
    Private Sub writeSocket()
        Dim clientStream As NetworkStream
        Dim tcpClient As TcpClient
        Try

            tcpClient = New TcpClient("localhost", port)
            clientStream = tcpClient.GetStream()

            ' 送信するデータを用意
            Dim sendBytes() As Byte
            Dim length As Integer
            Dim enc As New System.Text.ASCIIEncoding
            sendBytes = enc.GetBytes("UsefulMailerText")
            length = enc.GetByteCount("UsefulMailerText")

            ' データの送信
            clientStream.Write(sendBytes, 0, length)

        Catch ex As System.Exception
            '別スレッドなので投げ直さない。接続がないことはopenPortが見る

        Finally

            If Not clientStream Is Nothing Then
                clientStream.Close()
            End If
            If Not tcpClient Is Nothing Then
                tcpClient.Close()
            End If

        End Try


    End Sub


End Class
