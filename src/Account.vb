Option Explicit On 

''' <summary>
''' Holds the settings of one mail account in private fields that are reached only through get and
''' set methods. The setters copy values without any checks, so a port, the interval or a host name
''' can hold any value. AccountFile writes each field as a Key=Value line and reads it back into a
''' fresh instance.
''' </summary>
Public Class Account
    Private mailAddr As String = ""
    Private pop3Host As String = ""
    ''' <summary>
    ''' The POP3, SMTP and SSH ports start at the well-known 110, 25 and 22. A new Account keeps
    ''' these values until a setter or a loaded file replaces them.
    ''' </summary>
    Private pop3Port As Integer = 110
    Private smtpHost As String = ""
    Private smtpPort As Integer = 25
    Private SSHHost As String = ""
    Private SSHPort As Integer = 22
    Private apop As Boolean = False
    Private sshOneConection As Boolean = True
    Private checkMail As Boolean = True
    ''' <summary>
    ''' This is the default check interval. setInterVal accepts any integer here, including zero or
    ''' a negative number.
    ''' </summary>
    Private intervalTime As Integer = 10
    Private noReadMail As Boolean = False
    Private pop3ID As String = ""
    ''' <summary>
    ''' Both passwords are kept in memory as plain text. Only AccountFile encrypts them, when it
    ''' writes them to the file.
    ''' </summary>
    Private pop3Pass As String = ""
    Private sshID As String = ""
    Private sshPass As String = ""
    Private apopForward As Boolean = True
    Private sshSMTPForward As Boolean = False
    Private sshPOP3Forward As Boolean = False
    ''' <summary>
    ''' Both local ports start at 0 and stay 0 unless they are set. AccountFile writes them as the
    ''' last two lines of each account, and LocalPOP3Port also ends the account's block when the
    ''' file is read.
    ''' </summary>
    Private localSMTPPort As Integer = 0
    Private localPOP3Port As Integer = 0

    Public Sub setMailAddr(ByVal mailAddr As String)
        Me.mailAddr = mailAddr
    End Sub
    Public Sub setPop3Host(ByVal pop3Host As String)
        Me.pop3Host = pop3Host
    End Sub
    Public Sub setPop3Port(ByVal pop3Port As Integer)
        Me.pop3Port = pop3Port
    End Sub
    Public Sub setSmtpHost(ByVal smtpHost As String)
        Me.smtpHost = smtpHost
    End Sub
    Public Sub setSmtpPort(ByVal smtpPort As Integer)
        Me.smtpPort = smtpPort
    End Sub
    Public Sub setSSHHost(ByVal SSHHost As String)
        Me.SSHHost = SSHHost
    End Sub
    Public Sub setSSHPort(ByVal SSHPort As Integer)
        Me.SSHPort = SSHPort
    End Sub
    Public Sub setApop(ByVal apop As Boolean)
        Me.apop = apop
    End Sub
    Public Sub setSshOneConection(ByVal one As Boolean)
        Me.sshOneConection = one
    End Sub
    Public Sub setCheckMail(ByVal check As Boolean)
        Me.checkMail = check
    End Sub
    Public Sub setInterVal(ByVal time As Integer)
        Me.intervalTime = time
    End Sub
    Public Sub setNoReadMail(ByVal noRead As Boolean)
        Me.noReadMail = noRead
    End Sub
    Public Sub setPop3ID(ByVal pop3ID As String)
        Me.pop3ID = pop3ID
    End Sub
    Public Sub setPop3Pass(ByVal pop3PASS As String)
        Me.pop3Pass = pop3PASS
    End Sub
    Public Sub setSshID(ByVal sshID As String)
        Me.sshID = sshID
    End Sub
    Public Sub setSshPass(ByVal sshPASS As String)
        Me.sshPass = sshPASS
    End Sub
    Public Sub setApopForward(ByVal apopforward As Boolean)
        Me.apopForward = apopforward
    End Sub
    ''' <summary>
    ''' This overload sets the APOP forwarding flag and the APOP flag in one call. The one-argument
    ''' version changes only the forwarding flag.
    ''' </summary>
    Public Sub setApopForward(ByVal forward As Boolean, ByVal apop As Boolean)
        Me.apopForward = forward
        Me.apop = apop
    End Sub
    Public Sub setSMTPForward(ByVal smtp As Boolean)
        Me.sshSMTPForward = smtp
    End Sub
    ''' <summary>
    ''' Stores its argument in the POP3 forwarding flag, whatever the parameter is called.
    ''' </summary>
    Public Sub setPOP3Forward(ByVal smtp As Boolean)
        Me.sshPOP3Forward = smtp
    End Sub
    Public Sub setLocalSMTPPort(ByVal port As Integer)
        Me.localSMTPPort = port
    End Sub
    Public Sub setLocalPOP3Port(ByVal port As Integer)
        Me.localPOP3Port = port
    End Sub




    ''' <summary>
    ''' This overload sets the mail check flag, the interval and the unread-mail flag together. The
    ''' one-argument setCheckMail leaves the interval and the unread flag as they were.
    ''' </summary>
    Public Sub setCheckMail(ByVal check As Boolean, ByVal time As Integer, ByVal noRead As Boolean)
        Me.checkMail = check
        Me.intervalTime = time
        Me.noReadMail = noRead
    End Sub
    ''' <summary>
    ''' Sets the POP3 user, password and APOP flag together. The password is stored exactly as
    ''' given.
    ''' </summary>
    Public Sub setPop3ID_Pass(ByVal userID As String, ByVal userPass As String, ByVal apop As Boolean)
        Me.pop3ID = userID
        Me.pop3Pass = userPass
        Me.apop = apop
    End Sub
    Public Sub setSshID_Pass(ByVal sshID As String, ByVal sshPass As String)
        Me.sshID = sshID
        Me.sshPass = sshPass

    End Sub

    Public Function getMailAddr() As String
        Return Me.mailAddr
    End Function
    Public Function getPop3Host() As String
        Return Me.pop3Host
    End Function
    Public Function getPop3Port() As Integer
        Return Me.pop3Port
    End Function
    Public Function getSmtpHost() As String
        Return Me.smtpHost
    End Function
    Public Function getSmtpPort() As Integer
        Return Me.smtpPort
    End Function
    Public Function getSSHHost() As String
        Return Me.SSHHost
    End Function
    Public Function getSSHPort() As Integer
        Return Me.SSHPort
    End Function
    Public Function getApop() As Boolean
        Return Me.apop
    End Function
    Public Function getSshOneConection() As Boolean
        Return Me.sshOneConection
    End Function
    Public Function getCheckMail() As Boolean
        Return Me.checkMail
    End Function
    ''' <summary>
    ''' Returns the value stored by setInterVal.
    ''' </summary>
    Public Function getInterval() As Integer
        Return Me.intervalTime
    End Function
    Public Function getNoReadMail() As Boolean
        Return Me.noReadMail
    End Function
    Public Function getPop3ID() As String
        Return Me.pop3ID
    End Function
    ''' <summary>
    ''' Returns the password as it was stored, in plain text, because decryption already happened in
    ''' AccountFile.LoadAccount.
    ''' </summary>
    Public Function getPop3Pass() As String
        Return Me.pop3Pass
    End Function
    Public Function getsshID() As String
        Return Me.sshID
    End Function
    Public Function getsshPass() As String
        Return Me.sshPass
    End Function
    Public Function getApopForward() As Boolean
        Return Me.apopForward
    End Function
    Public Function getSMTPForward() As Boolean
        Return Me.sshSMTPForward
    End Function
    Public Function getPOP3Forward() As Boolean
        Return Me.sshPOP3Forward
    End Function
    Public Function getLocalSMTPPort() As Integer
        Return Me.localSMTPPort
    End Function
    Public Function getLocalPOP3Port() As Integer
        Return Me.localPOP3Port
    End Function

End Class
