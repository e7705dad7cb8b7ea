Imports System.Windows.Forms
Imports System.Net.Sockets
Imports Routrek
Imports Routrek.SSHC


''' <summary>
''' Owns one account's services; one SeverConnection is shared by whichever of checking, POP3
''' forwarding and SMTP forwarding the account enables.
''' </summary>
Public Class Service

    Dim account As Account
    Dim connection As SeverConnection
    Dim checkService As CheckService
    Dim pop3ForwardService As Pop3ForwardService
    Dim smtpForwardService As SmtpForwardService

    Public Sub New(ByRef account As Account)
        Me.account = account
    End Sub

    Public Sub StartService()

        ' Created fresh on each start; its constructor may already open the SSH link.
        connection = New SeverConnection(account)
        If (account.getCheckMail()) Then
            checkService = New CheckService(account, connection)
            checkService.StartService()
        End If

        ' Both APOP rewriting and POP3-over-SSH need the local POP3 listener.
        If (account.getApopForward Or account.getPOP3Forward) Then
            pop3ForwardService = New Pop3ForwardService(account, connection)
            pop3ForwardService.StartService()
        End If

        If (account.getSMTPForward()) Then
            smtpForwardService = New SmtpForwardService(account, connection)
            smtpForwardService.StartService()
        End If
    End Sub

    Public Sub StopService()
        ' Disabled services leave their field Nothing; each stop has its own Try so one failure
        ' skips none of the rest, and SSH closes last.
        Try
            checkService.StopService()
        Catch e As Exception
        End Try
        Try
            pop3ForwardService.StopService()
        Catch e As Exception
        End Try
        Try
            smtpForwardService.StopService()
        Catch e As Exception
        End Try
        Try
            connection.closeSsh()
        Catch e As Exception
        End Try
    End Sub

End Class
