Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' What the tests share: the program's working folder, free ports, a mail client's lines and a scripted
''' POP3 or SMTP server on 127.0.0.1.
''' </summary>
Module TestSupport

    ''' <summary>A new working folder holding version.bmp, as the output folder does; Account.dat is read from it.</summary>
    Public Function EnterWorkFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(Account).Assembly.Location), "version.bmp"), Path.Combine(dir, "version.bmp"))
        Environment.CurrentDirectory = dir
        Return dir
    End Function

    Public Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Public Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(20)
        While Not condition()
            If DateTime.Now > limit Then Throw New TimeoutException()
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>Runs action, closing each message box that it shows as the user does with OK; gives back how many showed.</summary>
    Public Function MessageBoxesShownBy(ByVal action As Action) As Integer
        Dim closed As New List(Of Form)
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  For Each box As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm" AndAlso Not closed.Contains(f)).ToList()
                                      closed.Add(box)
                                      box.Close()
                                  Next
                              End Sub
        poll.Start()
        Try
            action()
        Finally
            poll.Stop()
        End Try
        Return closed.Count
    End Function

    Public Function LoadAccounts() As ArrayList
        Dim list As New ArrayList
        Call New AccountFile().LoadAccount("Account.dat", list)
        Return list
    End Function

    ''' <summary>The lines of a mail client on 127.0.0.1:port, waiting until the program listens there.</summary>
    Public Class MailClient
        Private client As TcpClient
        Private reader As StreamReader

        Public Sub New(ByVal port As Integer)
            WaitFor(Function() Connects(port))
            client.ReceiveTimeout = 20000
            reader = New StreamReader(client.GetStream(), Encoding.ASCII)
        End Sub

        Private Function Connects(ByVal port As Integer) As Boolean
            Try
                client = New TcpClient("127.0.0.1", port)
                Return True
            Catch e As SocketException
                Return False
            End Try
        End Function

        Public Function ReadLine() As String
            Return reader.ReadLine()
        End Function

        Public Function Ask(ByVal line As String) As String
            Dim data As Byte() = Encoding.ASCII.GetBytes(line & vbCrLf)
            client.GetStream().Write(data, 0, data.Length)
            Return reader.ReadLine()
        End Function

        Public Sub Close()
            client.Close()
        End Sub
    End Class

    ''' <summary>
    ''' A server on 127.0.0.1 that greets each connection, records every line it receives and answers it
    ''' with answer(line) (Nothing: no answer); the connection ends after QUIT.
    ''' </summary>
    Public Class MailPeer
        Public ReadOnly Port As Integer
        Public ReadOnly Lines As New List(Of String)
        ''' <summary>Sends each greeting and answer in two pieces, the second a moment after the first.</summary>
        Public SplitReplies As Boolean
        Private listener As New TcpListener(IPAddress.Loopback, 0)

        Public Sub New(ByVal greeting As String, ByVal answer As Func(Of String, String))
            listener.Start()
            Port = CType(listener.LocalEndpoint, IPEndPoint).Port
            Dim t As New Thread(Sub() Serve(greeting, answer))
            t.IsBackground = True
            t.Start()
        End Sub

        Public Function Received(ByVal line As String) As Boolean
            SyncLock Lines
                Return Lines.Contains(line)
            End SyncLock
        End Function

        Private Sub Serve(ByVal greeting As String, ByVal answer As Func(Of String, String))
            Try
                Do
                    Dim client As TcpClient = listener.AcceptTcpClient()
                    Dim stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream, Encoding.ASCII)
                    Send(stream, greeting)
                    Do
                        Dim line As String = reader.ReadLine()
                        If line Is Nothing Then Exit Do
                        SyncLock Lines
                            Lines.Add(line)
                        End SyncLock
                        Send(stream, answer(line))
                        If line.ToUpper().StartsWith("QUIT") Then Exit Do
                    Loop
                    client.Close()
                Loop
            Catch e As Exception
            End Try
        End Sub

        Private Sub Send(ByVal stream As NetworkStream, ByVal text As String)
            If text Is Nothing Then Return
            Dim data As Byte() = Encoding.ASCII.GetBytes(text & vbCrLf)
            Dim first As Integer = If(SplitReplies, data.Length \ 2, data.Length)
            stream.Write(data, 0, first)
            If first < data.Length Then
                Thread.Sleep(200)
                stream.Write(data, first, data.Length - first)
            End If
        End Sub

        Public Sub [Stop]()
            listener.Stop()
        End Sub
    End Class

    Public Const Pop3Greeting As String = "+OK POP3 server ready <1896.697170952@mail.example>"

    ''' <summary>A POP3 server's answers: a maildrop of 3 messages.</summary>
    Public Function Pop3Answer(ByVal line As String) As String
        Select Case line.Split(" "c)(0).ToUpper()
            Case "STAT"
                Return "+OK 3 320"
            Case "RETR"
                Return "+OK 28 octets" & vbCrLf & "Subject: test" & vbCrLf & vbCrLf & "hello" & vbCrLf & "."
            Case "QUIT"
                Return "+OK bye"
            Case Else
                Return "+OK"
        End Select
    End Function

    ''' <summary>APOP's digest: MD5 of the greeting's timestamp and the password, in hex.</summary>
    Public Function ApopDigest(ByVal password As String) As String
        Dim hash As Byte() = System.Security.Cryptography.MD5.Create().ComputeHash(Encoding.ASCII.GetBytes("<1896.697170952@mail.example>" & password))
        Return BitConverter.ToString(hash).Replace("-", "").ToLower()
    End Function

End Module
