Imports Xunit

Public Class WizardTests

    ''' <summary>
    ''' Holds the form opened by StartWizard; every helper below looks its controls up on this
    ''' instance, so StartWizard has to run before any of them.
    ''' </summary>
    Private wizard As Wizard1

    Private Sub Enter(ByVal name As String, ByVal text As String)
        Find(wizard, name).Text = text
    End Sub

    Private Sub Check(ByVal name As String, ByVal value As Boolean)
        Dim box As Control = Find(wizard, name)
        ' Radio buttons and check boxes are the only types handled; any other control makes the
        ' CType on the else branch throw InvalidCastException.
        If TypeOf box Is RadioButton Then
            CType(box, RadioButton).Checked = value
        Else
            CType(box, CheckBox).Checked = value
        End If
    End Sub

    Private Sub NextStep()
        ' PerformClick raises the button's Click as a user click would, so the wizard's own checks
        ' and step changes run.
        CType(Find(wizard, "NextButton"), Button).PerformClick()
    End Sub

    Private Sub BackStep()
        CType(Find(wizard, "BeforeButton"), Button).PerformClick()
    End Sub

    ''' <summary>Steps 1 and 2: the address and the mail servers.</summary>
    Private Sub StartWizard()
        EnterWorkFolder()
        ' An account is saved to Account.dat before the wizard opens, so the one the wizard writes
        ' is expected as the second entry; the tests read index 1 and expect a count of 2.
        Dim existing As New Account
        existing.setMailAddr("first@example.com")
        Call New AccountFile().AddAccount(existing, "Account.dat")
        wizard = New Wizard1
        wizard.Show()
        Enter("mail", "taro@example.com")
        NextStep()
        Enter("PopServer", "pop.example.com")
        Enter("SmtpServer", "smtp.example.com")
        Enter("Pop3Port", "110")
        Enter("SmtpPort", "25")
        ' After this second NextStep the wizard stands on step 3.
        NextStep()
    End Sub

    <Fact>
    Public Sub TenStepsWithSshForwardingAppendTheAccount()
        StartWizard()
        ' 3-5: SSH forwarding of POP3 and SMTP, local ports typed, SSH login each time
        NextStep()
        Check("OffAutoSetPort", True)
        Enter("LocalPOP3Port", "10111")
        Enter("LocalSMTPPort", "10026")
        NextStep()
        Enter("SSHHost", "ssh.example.com")
        Enter("SSHPort", "2222")
        Enter("SshID", "sshuser")
        Enter("SshPass", "ssh-secret")
        Check("OffOneConection", True)
        NextStep()
        ' 6-8: mail check on, POP3 login, APOP forwarding on; 9 is passed over since POP3 goes through SSH
        NextStep()
        Enter("UserID", "taro")
        Enter("UserPass", "pop3-secret")
        NextStep()
        NextStep()
        ' Back from 10 leads to 8, which went past 9
        BackStep()
        Assert.EndsWith("APOP認証機能", Find(wizard, "Title").Text)
        NextStep()
        NextStep()

        Dim accounts As ArrayList = LoadAccounts()
        Assert.Equal(2, accounts.Count)
        Dim a As Account = CType(accounts(1), Account)
        Assert.Equal("taro@example.com", a.getMailAddr)
        Assert.Equal("smtp.example.com", a.getSmtpHost)
        Assert.True(a.getPOP3Forward And a.getSMTPForward And a.getApopForward)
        Assert.Equal(10111, a.getLocalPOP3Port)
        Assert.Equal(10026, a.getLocalSMTPPort)
        Assert.Equal(2222, a.getSSHPort)
        Assert.Equal("ssh-secret", a.getsshPass)
        Assert.False(a.getSshOneConection)
        Assert.Equal("pop3-secret", a.getPop3Pass)
        ' No interval is typed on step 6, so 10 is the value that step keeps when left untouched.
        Assert.Equal(10, a.getInterval)
        Assert.False(wizard.Visible)
    End Sub

    <Fact>
    Public Sub PortThatIsNoNumberAndMissingIntervalAreWarnedOf()
        StartWizard()
        ' Going back from step 3 reaches step 2 again so its port can be changed.
        BackStep()
        Enter("Pop3Port", "abc")
        ' A POP3 port that is no number gives exactly one message box, and the title check shows
        ' the wizard staying on step 2.
        Assert.Equal(1, MessageBoxesShownBy(AddressOf NextStep))
        Assert.EndsWith("受信・送信用サーバ", Find(wizard, "Title").Text)
        Enter("Pop3Port", "110")
        NextStep()
        Check("OnSSHPOP3Forward", False)
        Check("OnSSHSMTPForward", False)
        NextStep()
        ' 6: no interval chosen: a warning with mail check on, none with it off
        CType(Find(wizard, "TimeInterval"), ComboBox).SelectedIndex = -1
        Enter("TimeInterval", "")
        Assert.Equal(1, MessageBoxesShownBy(AddressOf NextStep))
        Assert.EndsWith("メールチェック機能", Find(wizard, "Title").Text)
        Check("MailCheckOff", True)
        ' With mail check off, the POP3 login of step 7 is passed over as well, so the next title
        ' is that of step 8.
        NextStep()
        Assert.EndsWith("APOP認証機能", Find(wizard, "Title").Text)
    End Sub

    <Fact>
    Public Sub ApopLoginOfStep7IsKeptWithForwardingOff()
        StartWizard()
        Check("OnSSHPOP3Forward", False)
        Check("OnSSHSMTPForward", False)
        ' With both forwardings off, steps 4 and 5 are skipped: this goes from 3 to 6, and the
        ' next click goes to 7.
        NextStep()
        NextStep()
        Enter("UserID", "taro")
        Enter("UserPass", "pop3-secret")
        Check("ApopOn1", True)
        NextStep()
        ' Turning APOP forwarding off on step 8 must leave the APOP login chosen on step 7, as the
        ' two asserts below check.
        Check("FowardOff", True)
        NextStep()
        NextStep()

        Dim a As Account = CType(LoadAccounts()(1), Account)
        Assert.True(a.getApop)
        Assert.False(a.getApopForward)
    End Sub

End Class
