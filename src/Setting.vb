''' <summary>
''' アカウント設定を行うフォーム
''' </summary>
Public Class Setting

    Private accountList As ArrayList

    Private account As Account

    Private thisIndex As Integer

    ''' <summary>
    ''' The parameterless constructor leaves account unset, and Setting_Load reads account straight
    ''' away, so the form has to be created through the two-argument constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しはデザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates a new instance.
    ''' </summary>
    Public Sub New(ByRef accountList As ArrayList, ByVal index As Integer)
        ' Chaining to Me.New() runs InitializeComponent before any field is set, so the controls
        ' exist when Setting_Load fills them.
        Me.New()

        'InitializeComponent() 呼び出しの後に初期化を追加します。
        Me.accountList = accountList

        ' thisIndex is kept so that the delete button can remove this same position from
        ' accountList.
        thisIndex = index
        ' Throws if index is outside accountList or the entry is not an Account. The setters below
        ' act on this entry, while OK and delete write out the whole accountList rather than this
        ' object alone.
        account = CType(accountList(index), Account)
    End Sub

    ''' <summary>
    ''' キャンセル
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Nothing is written to Account.dat. The checkbox and port handlers' setter calls are
        ' thrown away when Form1 reloads Account.dat after this dialog closes with Cancel.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Assigning Checked or Text here raises the matching CheckedChanged or TextChanged handlers
    ''' whenever the value actually changes. Those handlers write straight back into account, and
    ''' they may allocate local ports, before the user has done anything.
    ''' </summary>
    Private Sub Setting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mail.Text = account.getMailAddr()

        pop3Host.Text = account.getPop3Host()
        pop3Port.Text = account.getPop3Port()

        smtpHost.Text = account.getSmtpHost()
        smtpPort.Text = account.getSmtpPort()

        ApopForward.Checked = account.getApopForward()
        ' Setting this text fires apopPop3LocalPort_TextChanged, which stores the same number back
        ' into LocalPOP3Port.
        apopPop3LocalPort.Text = account.getLocalPOP3Port.ToString

        pop3Forward.Checked = account.getPOP3Forward()
        smtpForward.Checked = account.getSMTPForward()

        sshHost.Text = account.getSSHHost()
        sshPort.Text = account.getSSHPort.ToString

        sshId.Text = account.getsshID()
        sshPass.Text = account.getsshPass()

        ' Called explicitly because CheckedChanged does not fire when the loaded value equals the
        ' default, so panel enablement would otherwise stay at its designer state. POP3 is handled
        ' before SMTP, and each handler ends by calling forward_CheckedChanged.
        pop3Forward_CheckedChanged(Nothing, Nothing)
        smtpForward_CheckedChanged(Nothing, Nothing)

        ' The two radio buttons mirror one boolean, and OK reads back only OnOneConection.
        OnOneConection.Checked = account.getSshOneConection
        OffOneConection.Checked = Not (account.getSshOneConection)

        'メールチェック機能
        checkmail.Checked = account.getCheckMail()
        pop3ID.Text = account.getPop3ID()
        pop3PASS.Text = account.getPop3Pass()

        apop1.Checked = account.getApop()

        interval.Text = account.getInterval.ToString
        readMail.Checked = account.getNoReadMail()

        ' Called explicitly for the same reason as the forwarding calls above: an unchanged
        ' Checked raises no event.
        checkmail_CheckedChanged(Nothing, Nothing)

        forward_CheckedChanged(Nothing, Nothing)

    End Sub


    ''' <summary>
    ''' メールチェック機能の有効・無効の設定
    ''' </summary>
    Private Sub checkmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkmail.CheckedChanged
        MailCheckSetting.Enabled = checkmail.Checked
    End Sub

    ''' <summary>
    ''' APOPのローカルポート設定の有効・無効の設定
    ''' </summary>
    Private Sub forward_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApopForward.CheckedChanged
        ' The flag is stored on account at once, not only when OK is pressed.
        account.setApopForward(ApopForward.Checked)
        ' The APOP local port panel is usable only while SSH POP3 forwarding is off, because both
        ' features share LocalPOP3Port. A zero port means none has been assigned, and one is found
        ' in 10110–10210.
        If ApopForward.Checked = True And account.getPOP3Forward = False Then
            ApopLocalPortSetting.Enabled = True

            'ポートが与えられていなければ、ポートを見つける
            If account.getLocalPOP3Port = 0 Then
                Dim findPort As New FindEnptyPort
                account.setLocalPOP3Port(findPort.getEnptyPort(10110, 10210))
            End If

        ElseIf ApopForward.Checked = False And account.getPOP3Forward = False Then
            ApopLocalPortSetting.Enabled = False
            account.setLocalPOP3Port(0)
        Else
            ' POP3 forwarding is on, so the port is left as it is. For example, with pop3Forward
            ' on and port 10111, unchecking APOP keeps 10111.
            ApopLocalPortSetting.Enabled = False
        End If
        ' This also triggers apopPop3LocalPort_TextChanged, which writes the same value back.
        apopPop3LocalPort.Text = account.getLocalPOP3Port.ToString
    End Sub

    ''' <summary>
    ''' Apop用ローカルポートを自動設定
    ''' </summary>
    Private Sub apopPop3AutoPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles apopPop3AutoPort.Click
        ' Only the text box is set here; account picks up the port through
        ' apopPop3LocalPort_TextChanged.
        Dim findPort As New FindEnptyPort
        apopPop3LocalPort.Text = findPort.getEnptyPort(10110, 10210)
    End Sub

    ''' <summary>
    ''' OKボタン、内容をアカウント設定を反映させて保存する
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        '入力チェック
        If mail.Text.Equals("") Then
            ' Each failed check returns with the dialog still open and nothing saved. Setters that
            ' already ran have still changed account, though: an empty smtpHost, for example,
            ' leaves the new mail address and POP3 host on the object.
            showMessage("メールアドレスが入力されていません。")
            Return
        End If
        account.setMailAddr(mail.Text)

        If pop3Host.Text.Equals("") Then
            showMessage("受信(pop3)メールサーバが入力されていません。")
            Return
        End If
        account.setPop3Host(pop3Host.Text)

        ' The parsed result is thrown away and Convert.ToInt32 parses the text again below. Only
        ' parseability is checked, not a port range.
        If Not Integer.TryParse(pop3Port.Text, Nothing) Then
            showMessage("受信(pop3)メールサーバのポート番号が入力されていません。")
            Return
        End If
        account.setPop3Port(Convert.ToInt32(pop3Port.Text))

        If smtpHost.Text.Equals("") Then
            showMessage("受信サーバ名が入力されていません。")
            Return
        End If
        account.setSmtpHost(smtpHost.Text)

        If Not Integer.TryParse(smtpPort.Text, Nothing) Then
            showMessage("送信(smtp)メールサーバのポート番号が入力されていません。")
            Return
        End If
        account.setSmtpPort(Convert.ToInt32(smtpPort.Text))

        account.setPOP3Forward(pop3Forward.Checked)
        account.setSMTPForward(smtpForward.Checked)

        ' SSH fields are checked and stored only when a forwarding box is on; otherwise the
        ' account's earlier SSH values stay untouched.
        If account.getPOP3Forward Or account.getSMTPForward Then   'SSH設定
            If sshHost.Text.Equals("") Then
                showMessage("SSHサーバ名が入力されていません。")
                Return
            End If
            account.setSSHHost(sshHost.Text)

            If Not Integer.TryParse(sshPort.Text, Nothing) Then
                showMessage("SSHサーバのポート番号が入力されていません。")
                Return
            End If
            account.setSSHPort(Convert.ToInt32(sshPort.Text))

            If sshId.Text.Equals("") Then
                showMessage("SSHサーバにログインするためのユーザIDが入力されていません。")
                Return
            End If
            account.setSshID(sshId.Text)

            If sshPass.Text.Equals("") Then
                showMessage("SSHサーバにログインするためのパスワードが入力されていません。")
                Return
            End If
            account.setSshPass(sshPass.Text)
            account.setSshOneConection(OnOneConection.Checked)

        End If

        account.setCheckMail(checkmail.Checked)

        ' POP3 ID and password are required only with mail checking on. When it is off, the stored
        ' values are left unchanged.
        If checkmail.Checked = True Then    'メールチェック機能のパラメータチェック
            If pop3ID.Text.Equals("") Then
                showMessage("受信(pop3)メールサーバのユーザアIDが入力されていません。")
                Return
            End If
            account.setPop3ID(pop3ID.Text)

            If pop3PASS.Text.Equals("") Then
                showMessage("パ受信(pop3)メールサーバのスワードが入力されていません。")
                Return
            End If
            account.setPop3Pass(pop3PASS.Text)
        End If

        account.setApop(apop1.Checked)
        ' The interval is read even when mail checking is off.
        If Not Integer.TryParse(interval.Text, Nothing) Then
            showMessage("メールチェックの間隔が入力されていません。")
            Return
        End If
        account.setInterVal(Convert.ToInt32(interval.Text))
        account.setNoReadMail(readMail.Checked)
        ' The handler has already stored this flag; it is set again here just before saving.
        account.setApopForward(ApopForward.Checked)

        Dim accFile As New AccountFile
        ' Everything in accountList is written to Account.dat in one go, resolved against the
        ' process's current directory.
        accFile.SaveAll(accountList, "Account.dat")

        Me.Close()
    End Sub

    ''' <summary>
    ''' このアカウントを削除ボタンを押されたとき
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The entry is removed and the file is saved at once, with no confirmation. The account
        ' field still refers to the removed entry.
        accountList.RemoveAt(thisIndex)
        Dim accFile As New AccountFile
        accFile.SaveAll(accountList, "Account.dat")
        Me.Close()
    End Sub

    ''' <summary>
    ''' メール受信時にsshフォワーディングを使用する
    ''' チェックされた時・はずれたときに呼ばれるイベント
    ''' </summary>
    Private Sub pop3Forward_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop3Forward.CheckedChanged
        ' This must run before forward_CheckedChanged at the end, because that method reads
        ' getPOP3Forward to decide the APOP panel state.
        account.setPOP3Forward(pop3Forward.Checked)
        ' The SSH server panels are enabled if either forwarding box is checked, so both handlers
        ' repeat this same test.
        If pop3Forward.Checked = True Or smtpForward.Checked = True Then
            sshSetting.Enabled = True
            sshLocalPortSetting.Enabled = True
        Else
            sshSetting.Enabled = False
            sshLocalPortSetting.Enabled = False
        End If

        If pop3Forward.Checked = True Then
            Lpop3LocalPort.Enabled = True
            'ポートが与えられていなければ、ポートを見つける
            If account.getLocalPOP3Port = 0 Then
                Dim findPort As New FindEnptyPort
                account.setLocalPOP3Port(findPort.getEnptyPort(10110, 10210))
            End If
            ' Setting the text fires sshPop3LocalPort_TextChanged, which stores the port again.
            sshPop3LocalPort.Text = account.getLocalPOP3Port.ToString
            sshPop3LocalPort.Enabled = True
            sshPop3AutoPort.Enabled = True
        Else
            Lpop3LocalPort.Enabled = False

            ' The port is kept while APOP forwarding still uses LocalPOP3Port.
            If Not account.getApopForward() Then
                account.setLocalPOP3Port(0)
            End If
            sshPop3LocalPort.Text = account.getLocalPOP3Port.ToString
            sshPop3LocalPort.Enabled = False

            sshPop3AutoPort.Enabled = False
        End If

        ' Recomputes the APOP panel and text now that the POP3 forwarding flag has changed.
        forward_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' SSHのメール送信時にsshフォワーディングを使用するのチェックボックスがチェックされた時・はずされたとき
    ''' </summary>
    Private Sub smtpForward_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smtpForward.CheckedChanged
        account.setSMTPForward(smtpForward.Checked)
        If pop3Forward.Checked = True Or smtpForward.Checked = True Then
            sshSetting.Enabled = True
            sshLocalPortSetting.Enabled = True
        Else
            sshSetting.Enabled = False
            sshLocalPortSetting.Enabled = False
        End If

        If smtpForward.Checked = True Then  'チェックされた時

            LsmtpLocalPort.Enabled = True
            'ポートが与えられていなければ、ポートを見つける
            If account.getLocalSMTPPort = 0 Then
                Dim findPort As New FindEnptyPort
                account.setLocalSMTPPort(findPort.getEnptyPort(10025, 10125))
            End If
            sshSmtpLocalPort.Text = account.getLocalSMTPPort.ToString
            sshSmtpLocalPort.Enabled = True

            sshSmtpAutoPort.Enabled = True
        Else
            LsmtpLocalPort.Enabled = False


            ' Nothing else shares the SMTP local port, so unchecking always clears it to 0.
            account.setLocalSMTPPort(0)
            sshSmtpLocalPort.Text = account.getLocalSMTPPort.ToString
            sshSmtpLocalPort.Enabled = False


            sshSmtpAutoPort.Enabled = False
        End If

        ' forward_CheckedChanged does not read SMTP state; the call only refreshes the APOP panel
        ' and port text.
        forward_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' SSHのPOP３のローカルポートを自動的にセットする
    ''' </summary>
    Private Sub sshPop3AutoPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sshPop3AutoPort.Click
        Dim findPort As New FindEnptyPort
        sshPop3LocalPort.Text = findPort.getEnptyPort(10110, 10210)
    End Sub

    ''' <summary>
    ''' SSHのSMTP用のローカルポートを自動設定する
    ''' </summary>
    Private Sub sshSmtpAutoPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sshSmtpAutoPort.Click
        Dim findPort As New FindEnptyPort
        sshSmtpLocalPort.Text = findPort.getEnptyPort(10025, 10125)
    End Sub

    ''' <summary>
    ''' 再描画されたときに呼ばれる、電子メールソフトへの設定のおおもと
    ''' </summary>
    Private Sub mailerSetting_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mailerSetting.Paint
        '、電子メールソフトへの設定をできるか、有効・無効
        If account.getLocalPOP3Port() <> 0 Or account.getLocalSMTPPort() <> 0 Then
            mailerSetting.Enabled = True
        Else
            mailerSetting.Enabled = False
        End If

        'POP3ポートの設定のラベル
        If account.getLocalPOP3Port() <> 0 Then
            OutputPop3Port.Text = "ポート番号：" & account.getLocalPOP3Port.ToString
            OutputPop3Port.Visible = True
            Label8.Visible = True
        Else
            OutputPop3Port.Visible = False
            Label8.Visible = False
        End If

        'SMTPポートの設定のラベル
        If account.getLocalSMTPPort() <> 0 Then
            OutputSmtpPort.Text = "ポート番号：" & account.getLocalSMTPPort.ToString
            OutputSmtpPort.Visible = True
            Label9.Visible = True
        Else
            OutputSmtpPort.Visible = False
            Label9.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' SSHのPOP3用のローカルポートの設定を変えたとき
    ''' </summary>
    Private Sub sshPop3LocalPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sshPop3LocalPort.TextChanged
        ' Text that fails to parse, including empty text, leaves the stored port unchanged. This
        ' box and apopPop3LocalPort both write LocalPOP3Port, so the last edit wins.
        Dim port As Integer
        If Integer.TryParse(sshPop3LocalPort.Text, port) Then
            account.setLocalPOP3Port(port)
        End If
    End Sub

    Private Sub sshSmtpLocalPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sshSmtpLocalPort.TextChanged
        Dim port As Integer
        ' Non-numeric text is ignored, keeping the previous SMTP local port.
        If Integer.TryParse(sshSmtpLocalPort.Text, port) Then
            account.setLocalSMTPPort(port)
        End If
    End Sub

    Private Sub apopPop3LocalPort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles apopPop3LocalPort.TextChanged
        Dim port As Integer
        ' Writes the same LocalPOP3Port field as sshPop3LocalPort_TextChanged.
        If Integer.TryParse(apopPop3LocalPort.Text, port) Then
            account.setLocalPOP3Port(port)
        End If
    End Sub

    Private Sub showMessage(ByVal mess As String)
        ' Every validation failure in the OK handler reports through this warning dialog with a
        ' fixed caption.
        MessageBox.Show(mess, "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

End Class
