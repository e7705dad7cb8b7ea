''' <summary>
''' Drives a ten-step account setup wizard in which each step has its own panel, and the Integer
''' state decides which panel, title text and highlighted M control are shown. Next calls SetVale,
''' which checks the current panel's input, copies it into the Account in wizardAccount and moves
''' state forward, skipping steps that earlier answers make unneeded. Back moves state along the
''' same skips in reverse. After either button, TitleControl, ButtonControl and PanelControl redraw
''' the form from the new state, so a change to the step numbering must be made in all of these
''' methods together. On the last step the Account is added to Account.dat through AccountFile and
''' the form closes.
''' </summary>
Public Class Wizard1

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Current step, from 1 to 10. Only SetVale and BeforeButton_Click change it, and the three
    ''' redraw methods read it.
    ''' </summary>
    Private state As Integer = 1
    ''' <summary>
    ''' Panel shown right now. PanelControl hides it before picking the next one, so it must already
    ''' be set (done in Load) before PanelControl first runs.
    ''' </summary>
    Private OpenPanel As Panel

    ''' <summary>
    ''' Account filled in step by step. Later steps read earlier answers from it, such as the
    ''' forwarding flags and local ports, to choose skips and what the summary shows.
    ''' </summary>
    Private wizardAccount As Account

    ''' <summary>
    ''' Panel1 is shown directly rather than through PanelControl, because PanelControl expects
    ''' OpenPanel to hold a panel already.
    ''' </summary>
    Private Sub Wizard1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '電子メールアドレス入力PanelとPanel1をひもづる
        OpenPanel = Me.Panel1
        OpenPanel.Visible = True

        '初期化
        TitleControl()
        ButtonControl()

        ' The Account is created after the first redraw, which is safe because TitleControl and
        ' ButtonControl never read wizardAccount.
        wizardAccount = New Account()
    End Sub

    ''' <summary>
    ''' Resets every M control to the light colour, then darkens only the one that matches state and
    ''' sets the step title. A state outside 1 to 10 leaves them all light and keeps the old title.
    ''' </summary>
    Private Sub TitleControl()
        '顔出し部分の設定
        M1.BackColor = System.Drawing.SystemColors.ControlLight
        M2.BackColor = System.Drawing.SystemColors.ControlLight
        M3.BackColor = System.Drawing.SystemColors.ControlLight
        M4.BackColor = System.Drawing.SystemColors.ControlLight
        M5.BackColor = System.Drawing.SystemColors.ControlLight
        M6.BackColor = System.Drawing.SystemColors.ControlLight
        M7.BackColor = System.Drawing.SystemColors.ControlLight
        M8.BackColor = System.Drawing.SystemColors.ControlLight
        M9.BackColor = System.Drawing.SystemColors.ControlLight
        M10.BackColor = System.Drawing.SystemColors.ControlLight

        Select Case state
            Case 1
                Me.Title.Text = ChrW(&H3000) & "電子メールアドレス"
                M1.BackColor = System.Drawing.SystemColors.ControlDark
            Case 2
                Me.Title.Text = ChrW(&H3000) & "受信・送信用サーバ"
                M2.BackColor = System.Drawing.SystemColors.ControlDark
            Case 3
                Me.Title.Text = ChrW(&H3000) & "SSHポートフォワーディング機能"
                M3.BackColor = System.Drawing.SystemColors.ControlDark
            Case 4
                Me.Title.Text = ChrW(&H3000) & "SSH用ローカルポートの設定"
                M4.BackColor = System.Drawing.SystemColors.ControlDark
            Case 5
                Me.Title.Text = ChrW(&H3000) & "SSH用情報入力・設定"
                M5.BackColor = System.Drawing.SystemColors.ControlDark
            Case 6
                Me.Title.Text = ChrW(&H3000) & "メールチェック機能"
                M6.BackColor = System.Drawing.SystemColors.ControlDark
            Case 7
                Me.Title.Text = ChrW(&H3000) & "ユーザアカウント・パスワード"
                M7.BackColor = System.Drawing.SystemColors.ControlDark
            Case 8
                Me.Title.Text = ChrW(&H3000) & "APOP認証機能"
                M8.BackColor = System.Drawing.SystemColors.ControlDark
            Case 9
                Me.Title.Text = ChrW(&H3000) & "APOP認証用ローカルポートの設定"
                M9.BackColor = System.Drawing.SystemColors.ControlDark
            Case 10
                Me.Title.Text = ChrW(&H3000) & "電子メールソフトの設定"
                M10.BackColor = System.Drawing.SystemColors.ControlDark
        End Select
    End Sub

    ''' <summary>
    ''' Hides the old panel, shows the panel for the current state and moves focus to that panel's
    ''' first input, or to the Next button on step 10.
    ''' </summary>
    Private Sub PanelControl()
        OpenPanel.Visible = False

        Select Case state
            Case 1
                OpenPanel = Panel1
                Me.mail.Focus()
            Case 2
                OpenPanel = Panel2
                Me.PopServer.Focus()
            Case 3
                OpenPanel = Panel3
                Me.OnSSHPOP3Forward.Focus()
            Case 4
                OpenPanel = Panel4
                Me.OnAutoSetPort.Focus()
            Case 5
                OpenPanel = Panel5
                Me.SSHHost.Focus()
            Case 6
                OpenPanel = Panel6
                Me.MailCheckOn.Focus()
            Case 7
                OpenPanel = Panel7
                Me.UserID.Focus()
            Case 8
                OpenPanel = Panel8
                Me.FowardOn.Focus()
            Case 9
                OpenPanel = Panel9
                Me.APOPSetAuto.Focus()
            Case 10
                OpenPanel = Panel10
                Me.NextButton.Focus()
        End Select
        OpenPanel.Visible = True

        ' Focus is set again once the panel is visible, because Control.Focus has no effect on a
        ' control that is not visible.
        Select Case state
            Case 1
                Me.mail.Focus()
            Case 2
                Me.PopServer.Focus()
            Case 3
                Me.OnSSHPOP3Forward.Focus()
            Case 4
                Me.OnAutoSetPort.Focus()
            Case 5
                Me.SSHHost.Focus()
            Case 6
                Me.MailCheckOn.Focus()
            Case 7
                Me.UserID.Focus()
            Case 8
                Me.FowardOn.Focus()
            Case 9
                Me.APOPSetAuto.Focus()
            Case 10
                Me.NextButton.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Back is disabled only on step 1. On step 10 Next is relabelled as the finish button, and the
    ''' &amp;N mnemonic keeps Alt+N working on both labels.
    ''' </summary>
    Private Sub ButtonControl()
        If state = 1 Then
            '最初のパネル
            Me.BeforeButton.Enabled = False
        Else
            Me.BeforeButton.Enabled = True
        End If
        If state = 10 Then
            '終了ボタン
            Me.NextButton.Text = "完了(&N)"
        Else
            Me.NextButton.Text = "次へ(&N)>"
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SetVale advances state only when the input is valid. When it is not, the redraw below shows
    ''' the same step again and the user can correct it.
    ''' </summary>
    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click
        '値の設定
        SetVale()

        '顔出し・ボタンの設定
        TitleControl()
        ButtonControl()
        'パネルの表示
        PanelControl()
    End Sub

    ''' <summary>
    ''' Each case undoes the jump SetVale makes from the step it lands on, reading the same Account
    ''' flags. Steps 4, 7 and 9 are only reached through their single predecessors, so they step
    ''' back by one.
    ''' </summary>
    Private Sub BeforeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeforeButton.Click
        '戻るボタン
        'パネル条件分岐
        Select Case state
            Case 1
                state = 1
            Case 2, 3, 4, 5, 7, 9
                state -= 1
            ' Step 6 follows step 5 only when some SSH forwarding was chosen. Otherwise step 3
            ' jumped straight to 6 (3 + 3), so Back returns there.
            Case 6
                If wizardAccount.getSMTPForward Or wizardAccount.getPOP3Forward Then
                    state -= 1
                Else
                    state = 3
                End If
            ' Step 8 follows step 7 only when mail checking is on. Otherwise step 6 jumped to 8,
            ' so Back returns to 6.
            Case 8
                If wizardAccount.getCheckMail Then
                    state -= 1
                Else
                    state = 6
                End If
            Case 10
                ' Going back from 10 leads to 9 when step 8 went on to it (APOP forwarding on and
                ' POP3 not forwarded through SSH), and to 8 otherwise.
                If wizardAccount.getApopForward And Not wizardAccount.getPOP3Forward Then
                    state -= 1
                Else
                    state = 8
                End If
        End Select

        '顔出し・ボタンの設定
        TitleControl()
        ButtonControl()
        'パネルの表示
        PanelControl()
    End Sub

    ''' <summary>
    ''' Checks the fields of the current step, stores them in wizardAccount and sets the next state.
    ''' Each warning box returns without changing state.
    ''' </summary>
    Private Sub SetVale()
        Select Case state
            'パネル１にアドレスが入力されていなければ警告
            Case 1
                ' Only an empty string is rejected. Any other text, including spaces, is stored as
                ' the address.
                If Not mail.Text.Equals("") Then
                    wizardAccount.setMailAddr(mail.Text)
                    state += 1
                Else
                    MessageBox.Show("メールアドレスが入力されていません。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            ' Host names are checked before ports, and the first failing field is the only one
            ' reported. TryParse runs before Integer.Parse, so the later Parse calls cannot throw
            ' on these texts.
            Case 2
                If PopServer.Text.Equals("") Then
                    MessageBox.Show("受信(POP3)サーバ名が入力されていません。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf SmtpServer.Text.Equals("") Then
                    MessageBox.Show("送信(SMTP)サーバ名が入力されていません。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf Not Integer.TryParse(Pop3Port.Text, Nothing) Then
                    MessageBox.Show("受信(POP3)サーバのポート番号を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf Not Integer.TryParse(SmtpPort.Text, Nothing) Then
                    MessageBox.Show("送信(SMTP)サーバのポート番号を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    wizardAccount.setPop3Host(PopServer.Text)
                    wizardAccount.setSmtpHost(SmtpServer.Text)
                    wizardAccount.setPop3Port(Integer.Parse(Pop3Port.Text))
                    wizardAccount.setSmtpPort(Integer.Parse(SmtpPort.Text))

                    state += 1
                End If
            ' Runs on every pass through step 3, including after coming back with Back. Earlier
            ' local ports and summary lines are therefore cleared before steps 4, 8 and 9 set them
            ' again.
            Case 3
                '初期化
                wizardAccount.setPOP3Forward(OnSSHPOP3Forward.Checked)
                wizardAccount.setSMTPForward(OnSSHSMTPForward.Checked)
                ' Both local ports are reset to 0, and their lines of the final summary hidden, on
                ' every pass through step 3. Later steps read 0 as "no local port" when choosing
                ' which lines of the final summary to show.
                wizardAccount.setLocalPOP3Port(0)
                wizardAccount.setLocalSMTPPort(0)
                L1003.Visible = False
                L1004.Visible = False
                L1005.Visible = False
                L1006.Visible = False
                LocalSMTPPort.Enabled = wizardAccount.getSMTPForward()
                LocalPOP3Port.Enabled = wizardAccount.getPOP3Forward()

                ' With no forwarding chosen, steps 4 and 5 (local ports and SSH login) are
                ' skipped, for example 3 + 3 = 6.
                If wizardAccount.getSMTPForward Or wizardAccount.getPOP3Forward Then
                    '割り込みあり
                    state += 1
                Else
                    '割り込みなし
                    state += 3
                End If
            ' Local ports come either from an automatic free-port search or from the text boxes.
            ' portsOk stays True only if every port needed for the chosen forwarding was obtained.
            Case 4
                '確認変数・空きポート検査クラスの生成
                Dim portsOk As Boolean = True
                Dim portFinder As FindEnptyPort
                Dim enptyPortNum As Integer

                If OnAutoSetPort.Checked Then
                    portFinder = New FindEnptyPort
                    ' The POP3 search covers 10110 to 10210 and runs whenever auto is checked,
                    ' even if only SMTP is forwarded. In that case its result is simply not
                    ' stored. A return of -1 means no free port was found.
                    enptyPortNum = portFinder.getEnptyPort(10110, 10210)
                    If wizardAccount.getPOP3Forward Then
                        If enptyPortNum <> -1 Then
                            wizardAccount.setLocalPOP3Port(enptyPortNum)
                        Else
                            MessageBox.Show("空きポートの自動検出に失敗しました。手動で設定してください。" & vbCrLf & "なおアンチウィルスソフトなどでファイアウォールを使用している場合は任意のポートを空けて手動設定してください。詳しくは付属のヘルプをお読みください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            portsOk = False
                        End If
                    End If
                    ' The SMTP search uses its own range, 10025 to 10125. A failure here still
                    ' leaves any POP3 port already stored above, and the next pass overwrites it.
                    If wizardAccount.getSMTPForward Then
                        enptyPortNum = portFinder.getEnptyPort(10025, 10125)
                        If enptyPortNum <> -1 Then
                            wizardAccount.setLocalSMTPPort(enptyPortNum)
                        Else
                            MessageBox.Show("空きポートの自動検出に失敗しました。手動で設定してください。" & vbCrLf & "なおアンチウィルスソフトなどでファイアウォールを使用している場合は任意のポートを空けて手動設定してください。詳しくは付属のヘルプをお読みください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            portsOk = False
                        End If
                    End If
                Else
                    ' Manual entry only checks that the text parses as an Integer. A field whose
                    ' forwarding is off is neither checked nor stored, so its port stays 0 from
                    ' step 3.
                    If wizardAccount.getPOP3Forward Then
                        If Not Integer.TryParse(LocalPOP3Port.Text, Nothing) Then
                            MessageBox.Show("ポート番号を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            portsOk = False
                        Else
                            wizardAccount.setLocalPOP3Port(Integer.Parse(LocalPOP3Port.Text))
                        End If
                    End If
                    If wizardAccount.getSMTPForward Then
                        If Not Integer.TryParse(LocalSMTPPort.Text, Nothing) Then
                            MessageBox.Show("ポート番号を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            portsOk = False
                        Else
                            wizardAccount.setLocalSMTPPort(Integer.Parse(LocalSMTPPort.Text))
                        End If
                    End If
                End If

                'ポートチェック完了
                If portsOk Then
                    state += 1
                End If
            ' The SSH host, port, user name and password are all required. The port is validated
            ' with TryParse before CInt converts it.
            Case 5
                'SSH設定
                If SSHHost.Text.Equals("") Then
                    MessageBox.Show("サーバ名を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf Not Integer.TryParse(SSHPort.Text, Nothing) Then
                    MessageBox.Show("ポート番号を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf SshID.Text.Equals("") Then
                    MessageBox.Show("ユーザ名を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf SshPass.Text.Equals("") Then
                    MessageBox.Show("パスワードを入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    wizardAccount.setSSHHost(SSHHost.Text)
                    wizardAccount.setSSHPort(CInt(SSHPort.Text))
                    wizardAccount.setSshID(SshID.Text)
                    wizardAccount.setSshPass(SshPass.Text)
                    wizardAccount.setSshOneConection(OnOneConection.Checked)

                    state += 1
                End If
            ' The interval must parse only when mail checking is on. With checking off, a blank
            ' box is accepted and interval stays 0.
            Case 6
                'メールチェック機能
                Dim interval As Integer
                ' Because And does not short-circuit, TryParse always runs and fills interval
                ' before MailCheckOn is tested.
                If Not Integer.TryParse(TimeInterval.Text, interval) And MailCheckOn.Checked Then
                    MessageBox.Show("チェック間隔を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
                ' Checking on leads to step 7 (user account). Checking off skips to 8, for example
                ' 6 + 2 = 8.
                wizardAccount.setCheckMail(MailCheckOn.Checked, interval, readMail.Checked)
                If MailCheckOn.Checked Then
                    '有効
                    state += 1
                Else
                    '無効
                    state += 2
                End If
            Case 7
                '名前登録
                If UserID.Text.Equals("") Then
                    MessageBox.Show("アカウント名が入力されていません。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf UserPass.Text.Equals("") Then
                    MessageBox.Show("パスワードが入力されていません。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    ' The user name and password are stored together with the ApopOn1 choice in a
                    ' single call.
                    wizardAccount.setPop3ID_Pass(UserID.Text, UserPass.Text, ApopOn1.Checked)
                    state += 1
                End If
            ' Step 9 asks for an APOP local port, so it is only needed when APOP forwarding is on
            ' and POP3 is not already forwarded over SSH. Otherwise 8 + 2 = 10.
            Case 8
                'ポート転送機能を有効にしていなかったらパスを分岐
                wizardAccount.setApopForward(FowardOn.Checked)
                If FowardOn.Checked And Not wizardAccount.getPOP3Forward Then
                    '割り込み有り
                    state += 1
                Else
                    '割り込み無し
                    state += 2
                    'SSH画面分岐
                    If wizardAccount.getLocalPOP3Port = 0 And wizardAccount.getLocalSMTPPort = 0 Then
                        ' With no local port set, the summary block on the last panel is hidden.
                        ' With one or more set, only the lines for ports that are not 0 are filled
                        ' in and shown.
                        SubPannel.Visible = False
                    Else
                        If wizardAccount.getLocalPOP3Port <> 0 Then
                            L1004.Text = "受信ポート番号 : " + wizardAccount.getLocalPOP3Port.ToString
                            L1003.Visible = True
                            L1004.Visible = True
                            SubPannel.Visible = True
                        End If
                        If wizardAccount.getLocalSMTPPort <> 0 Then
                            L1006.Text = "送信ポート番号 : " + wizardAccount.getLocalSMTPPort.ToString
                            L1005.Visible = True
                            L1006.Visible = True
                            SubPannel.Visible = True
                        End If
                    End If
                End If
            Case 9
                'ポート転送機能が既に有効だったらパスワードポート入力
                '確認変数・空きポート検査クラスの生成
                If APOPSetAuto.Checked Then
                    ' This uses the same POP3 search range as step 4, and the result is stored as
                    ' the local POP3 port. Step 9 is only reached when POP3 is not SSH-forwarded,
                    ' so the value replaces the 0 left by step 3.
                    Dim portFinder As FindEnptyPort = New FindEnptyPort
                    Dim enptyPortNum As Integer = portFinder.getEnptyPort(10110, 10210)
                    If enptyPortNum <> -1 Then
                        wizardAccount.setLocalPOP3Port(enptyPortNum)
                        state += 1
                    Else
                        MessageBox.Show("空きポートの自動検出に失敗しました。手動で設定してください。" & vbCrLf & "なおアンチウィルスソフトなどでファイアウォールを使用している場合は任意のポートを空けて手動設定してください。詳しくは付属のヘルプをお読みください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Question)
                    End If
                Else
                    If Not Integer.TryParse(ApopLocalPort.Text, Nothing) Then
                        MessageBox.Show("ポート番号を入力してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        wizardAccount.setLocalPOP3Port(Integer.Parse(ApopLocalPort.Text))
                        state += 1
                    End If
                End If

                'SSH画面分岐
                If wizardAccount.getLocalPOP3Port = 0 And wizardAccount.getLocalSMTPPort = 0 Then
                    ' The summary refresh runs even when getting the port above failed and state
                    ' stayed at 9. It reflects whatever ports are stored at that moment.
                    SubPannel.Visible = False
                Else
                    If wizardAccount.getLocalPOP3Port <> 0 Then
                        L1004.Text = "受信ポート番号 : " + wizardAccount.getLocalPOP3Port.ToString
                        L1003.Visible = True
                        L1004.Visible = True
                        SubPannel.Visible = True
                    End If
                    If wizardAccount.getLocalSMTPPort <> 0 Then
                        L1006.Text = "送信ポート番号 : " + wizardAccount.getLocalSMTPPort.ToString
                        L1005.Visible = True
                        L1006.Visible = True
                        SubPannel.Visible = True
                    End If
                End If
            ' Finish: the collected Account is added to Account.dat, and then the form closes.
            ' NextButton_Click's redraw still runs afterwards with state at 10.
            Case 10
                'ファイルの書き込み
                Dim accountWriter As AccountFile = New AccountFile
                accountWriter.AddAccount(wizardAccount, "Account.dat")

                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Choosing mail checking enables the interval and readMail inputs that step 6 reads.
    ''' </summary>
    Private Sub MailCheckOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailCheckOn.CheckedChanged
        L403.Enabled = True
        TimeInterval.Enabled = True
        readMail.Enabled = True
    End Sub

    ''' <summary>
    ''' Turning mail checking off greys out the same inputs. Step 6 then stores interval as whatever
    ''' parsed, or 0.
    ''' </summary>
    Private Sub MailCheckOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailCheckOff.CheckedChanged
        L403.Enabled = False
        TimeInterval.Enabled = False
        readMail.Enabled = False
    End Sub

    ''' <summary>
    ''' With automatic port search chosen, GroupBox1 is disabled, and step 4 then ignores the manual
    ''' port boxes.
    ''' </summary>
    Private Sub OnAutoSetPort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnAutoSetPort.CheckedChanged
        GroupBox1.Enabled = False
    End Sub

    Private Sub OffAutoSetPort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffAutoSetPort.CheckedChanged
        GroupBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' With automatic APOP port search chosen, the manual ApopLocalPort box and L903 are disabled,
    ''' matching step 9, which then ignores that box.
    ''' </summary>
    Private Sub APOPSetAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APOPSetAuto.CheckedChanged
        L903.Enabled = False
        ApopLocalPort.Enabled = False
    End Sub


    ''' <summary>
    ''' With the manual choice, the ApopLocalPort box and L903 are enabled again, and step 9 reads
    ''' the port from that box.
    ''' </summary>
    Private Sub APOPSetAutoOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APOPSetAutoOff.CheckedChanged
        L903.Enabled = True
        ApopLocalPort.Enabled = True
    End Sub


End Class
