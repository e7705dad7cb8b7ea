Imports System.Threading
Imports System.Windows.Forms
Imports System.Text
Imports System.Security.Cryptography


''' <summary>
''' Polls one POP3 mailbox on a background thread at the account's interval. It logs in through the
''' shared SeverConnection with USER/PASS or APOP, and shows a notice dialog when the STAT count
''' rises or unread mail remains.
''' </summary>
Public Class CheckService

    Dim account As Account
    Dim connect As SeverConnection
    Dim mailThread As Thread
    ''' <summary>
    ''' Message count from the previous STAT; starting at 0 makes the first poll report every
    ''' waiting message as new.
    ''' </summary>
    Private numMail As Integer = 0

    Public Sub New(ByRef account As Account, ByRef connect As SeverConnection)

        Me.account = account
        Me.connect = connect

    End Sub

    Public Sub StartService()

        mailThread = New Thread(AddressOf MailCheckFunction)
        mailThread.Name = "mailCheckMainThread"
        mailThread.Start()

    End Sub

    Public Sub StopService()
        If (Not mailThread Is Nothing) Then
            ' Abort raises ThreadAbortException in MailCheckFunction. The runtime re-raises it
            ' after the inner catch, so the outer handler closes POP3 and returns.
            mailThread.Abort()
        End If
    End Sub

    Public Sub MailCheckFunction()
        Dim sendASCII As New ASCIIEncoding
        Dim userCom As String
        If account.getApop Then
            userCom = "APOP " & account.getPop3ID & " "
        Else
            userCom = "USER " & account.getPop3ID & vbCrLf
        End If
        Dim userComBytes As Byte() = sendASCII.GetBytes(userCom)
        Dim userComByteLength As Integer = sendASCII.GetByteCount(userCom)
        Dim statCom As String = "stat" & vbCrLf
        Dim statComBytes As Byte() = sendASCII.GetBytes(statCom)
        Dim statComByteLength As Integer = sendASCII.GetByteCount(statCom)
        Dim quitCom As String = "quit" & vbCrLf
        Dim quitComBytes As Byte() = sendASCII.GetBytes(quitCom)
        Dim quitComByteLength As Integer = sendASCII.GetByteCount(quitCom)
        Dim checkNumMail As String
        Dim apopComBytes() As Byte
        Dim apopComByteLength As Integer
        Dim numMailTemp As Integer
        Dim numMailTempCharArray(0) As Char
        ' Single space separator for the STAT reply, e.g. "+OK 3 4520" splits into "+OK", "3",
        ' "4520".
        numMailTempCharArray(0) = " "


        Try
            While (1)
                ' Interval is in minutes: 5 sleeps 5*1000*60 = 300000 ms. The sleep precedes the
                ' first check, so nothing is polled immediately after StartService.
                Thread.Sleep(account.getInterval * 1000 * 60)
                Try
                    connect.connectPop3()
                    Dim greeting As String = connect.readPop3Line
                    If account.getApop Then
                        ' The greeting must be read first because its <...> timestamp feeds the
                        ' APOP digest, which therefore is rebuilt on every connection.
                        Dim digest As String = md5make(greeting, account.getPop3Pass)
                        Dim apopCom As String = "APOP " & account.getPop3ID & " " & digest & vbCrLf
                        apopComBytes = sendASCII.GetBytes(apopCom)
                        apopComByteLength = sendASCII.GetByteCount(apopCom)
                        connect.writePop3(apopComBytes, 0, apopComByteLength)
                    Else
                        connect.writePop3(userComBytes, 0, userComByteLength)
                        connect.readPop3Line()
                        Dim passCom As String = "PASS " & account.getPop3Pass() & vbCrLf
                        Dim passComBytes As Byte() = sendASCII.GetBytes(passCom)
                        Dim passComByteLength As Integer = sendASCII.GetByteCount(passCom)
                        connect.writePop3(passComBytes, 0, passComByteLength)
                    End If

                    ' Login replies are read to keep the exchange in step but are not inspected.
                    connect.readPop3Line()

                    connect.writePop3(statComBytes, 0, statComByteLength)
                    checkNumMail = connect.readPop3Line
                    connect.writePop3(quitComBytes, 0, quitComByteLength)
                    ' An empty reply (Nothing equals "" in VB string comparison) skips the count
                    ' update.
                    If (checkNumMail <> Nothing) Then
                        Dim newMessage() As String = checkNumMail.Split(numMailTempCharArray)
                        Console.Write("newMessage=" & newMessage(1))
                        numMailTemp = Convert.ToInt32(newMessage(1))
                        ' Worked case: previous count 2, STAT says 5 gives 3 new and 5 unread.
                        ' With no rise, the reminder appears only when the account enables it and
                        ' the box is non-empty.
                        If numMailTemp > numMail Then
                            Dim notice As New notice
                            notice.Label2.Text = account.getMailAddr & "に"
                            notice.Label3.Text = (numMailTemp - numMail).ToString & "件の新着メール"
                            notice.Label4.Text = numMailTemp.ToString + "件の未読メール"
                            ' ShowDialog blocks this polling thread until the notice is closed,
                            ' delaying the next sleep.
                            notice.ShowDialog()
                        ElseIf account.getNoReadMail() And numMailTemp > 0 Then
                            Dim notice As New notice
                            notice.Label2.Text = account.getMailAddr & "に"
                            notice.Label3.Text = numMailTemp.ToString & "件の未読メール"
                            notice.Label4.Text = ""
                            notice.ShowDialog()
                        End If
                        ' Kept even when the count falls, so later rises are measured from the
                        ' lower figure.
                        numMail = numMailTemp
                    End If

                Catch ex As Threading.ThreadAbortException
                    'Xボタン用のcatch
                Catch e As Exception
                    ' Any connect, login or parse failure is shown and the loop waits for the next
                    ' interval; Finally still closes the connection.
                    MessageBox.Show("受信サーバ(" & account.getPop3Host & ")への接続に失敗しました。パスワードや認証方法が正しいか確認してください。" & vbCrLf & e.ToString, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    Try
                        connect.closePop3()
                    Catch e As Exception
                    End Try
                End Try
            End While
        Catch ex As Threading.ThreadAbortException
            Try
                connect.closePop3()
            Catch e As Exception
            End Try
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Builds the APOP digest from the text between the first '&lt;' and '&gt;' of the greeting,
    ''' re-wrapped in brackets, followed by the password, as 32 lowercase hex characters. E.g. "+OK
    ''' ready &lt;77.12@host&gt;" yields MD5 of "&lt;77.12@host&gt;" &amp; password. With no
    ''' brackets the split has one element and an empty result returns.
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
