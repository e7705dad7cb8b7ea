Partial Class Wizard1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BeforeButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents L102 As System.Windows.Forms.Label
    Friend WithEvents mail As System.Windows.Forms.TextBox
    Friend WithEvents L103 As System.Windows.Forms.Label
    Friend WithEvents L101 As System.Windows.Forms.Label
    Friend WithEvents Title As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents L202 As System.Windows.Forms.Label
    Friend WithEvents PopServer As System.Windows.Forms.TextBox
    Friend WithEvents L203 As System.Windows.Forms.Label
    Friend WithEvents L201 As System.Windows.Forms.Label
    Friend WithEvents UserID As System.Windows.Forms.TextBox
    Friend WithEvents UserPass As System.Windows.Forms.TextBox
    Friend WithEvents MailCheckOn As System.Windows.Forms.RadioButton
    Friend WithEvents L403 As System.Windows.Forms.Label
    Friend WithEvents MailCheckOff As System.Windows.Forms.RadioButton
    Friend WithEvents FowardOff As System.Windows.Forms.RadioButton
    Friend WithEvents FowardOn As System.Windows.Forms.RadioButton
    Friend WithEvents ApopOn1 As System.Windows.Forms.CheckBox
    Friend WithEvents TimeInterval As System.Windows.Forms.ComboBox
    Friend WithEvents SubPannel As System.Windows.Forms.Panel
    Friend WithEvents readMail As System.Windows.Forms.CheckBox
    Friend WithEvents L204 As System.Windows.Forms.Label
    Friend WithEvents L205 As System.Windows.Forms.Label
    Friend WithEvents Pop3Port As System.Windows.Forms.TextBox
    Friend WithEvents SmtpServer As System.Windows.Forms.TextBox
    Friend WithEvents SmtpPort As System.Windows.Forms.TextBox
    Friend WithEvents L206 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents LA703 As System.Windows.Forms.Label
    Friend WithEvents LA705 As System.Windows.Forms.Label
    Friend WithEvents LA702 As System.Windows.Forms.Label
    Friend WithEvents LA704 As System.Windows.Forms.Label
    Friend WithEvents LA701 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LA601 As System.Windows.Forms.Label
    Friend WithEvents LA602 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents L801 As System.Windows.Forms.Label
    Friend WithEvents L802 As System.Windows.Forms.Label
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LA301 As System.Windows.Forms.Label
    Friend WithEvents LA302 As System.Windows.Forms.Label
    Friend WithEvents LA303 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LA501 As System.Windows.Forms.Label
    Friend WithEvents LA502 As System.Windows.Forms.Label
    Friend WithEvents SSHHost As System.Windows.Forms.TextBox
    Friend WithEvents SSHPort As System.Windows.Forms.TextBox
    Friend WithEvents LA503 As System.Windows.Forms.Label
    Friend WithEvents SshID As System.Windows.Forms.TextBox
    Friend WithEvents LA504 As System.Windows.Forms.Label
    Friend WithEvents SshPass As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LA401 As System.Windows.Forms.Label
    Friend WithEvents OnSSHSMTPForward As System.Windows.Forms.CheckBox
    Friend WithEvents OnSSHPOP3Forward As System.Windows.Forms.CheckBox
    Friend WithEvents LA402 As System.Windows.Forms.Label
    Friend WithEvents OnAutoSetPort As System.Windows.Forms.RadioButton
    Friend WithEvents OffAutoSetPort As System.Windows.Forms.RadioButton
    Friend WithEvents LocalPOP3Port As System.Windows.Forms.TextBox
    Friend WithEvents LocalSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents OnOneConection As System.Windows.Forms.RadioButton
    Friend WithEvents OffOneConection As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents L1002 As System.Windows.Forms.Label
    Friend WithEvents L1003 As System.Windows.Forms.Label
    Friend WithEvents L1004 As System.Windows.Forms.Label
    Friend WithEvents L1005 As System.Windows.Forms.Label
    Friend WithEvents L1006 As System.Windows.Forms.Label
    Friend WithEvents L1001 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents L901 As System.Windows.Forms.Label
    Friend WithEvents L902 As System.Windows.Forms.Label
    Friend WithEvents APOPSetAutoOff As System.Windows.Forms.RadioButton
    Friend WithEvents APOPSetAuto As System.Windows.Forms.RadioButton
    Friend WithEvents L903 As System.Windows.Forms.Label
    Friend WithEvents ApopLocalPort As System.Windows.Forms.TextBox
    Friend WithEvents M3 As System.Windows.Forms.Label
    Friend WithEvents M2 As System.Windows.Forms.Label
    Friend WithEvents M1 As System.Windows.Forms.Label
    Friend WithEvents M4 As System.Windows.Forms.Label
    Friend WithEvents M5 As System.Windows.Forms.Label
    Friend WithEvents M6 As System.Windows.Forms.Label
    Friend WithEvents M7 As System.Windows.Forms.Label
    Friend WithEvents M8 As System.Windows.Forms.Label
    Friend WithEvents M9 As System.Windows.Forms.Label
    Friend WithEvents M10 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Wizard1))
        Me.Title = New System.Windows.Forms.Label
        Me.BeforeButton = New System.Windows.Forms.Button
        Me.NextButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.L102 = New System.Windows.Forms.Label
        Me.mail = New System.Windows.Forms.TextBox
        Me.L103 = New System.Windows.Forms.Label
        Me.L101 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.L202 = New System.Windows.Forms.Label
        Me.PopServer = New System.Windows.Forms.TextBox
        Me.L203 = New System.Windows.Forms.Label
        Me.L201 = New System.Windows.Forms.Label
        Me.Pop3Port = New System.Windows.Forms.TextBox
        Me.L204 = New System.Windows.Forms.Label
        Me.SmtpServer = New System.Windows.Forms.TextBox
        Me.SmtpPort = New System.Windows.Forms.TextBox
        Me.L205 = New System.Windows.Forms.Label
        Me.L206 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.ApopOn1 = New System.Windows.Forms.CheckBox
        Me.LA703 = New System.Windows.Forms.Label
        Me.UserPass = New System.Windows.Forms.TextBox
        Me.LA705 = New System.Windows.Forms.Label
        Me.LA702 = New System.Windows.Forms.Label
        Me.UserID = New System.Windows.Forms.TextBox
        Me.LA704 = New System.Windows.Forms.Label
        Me.LA701 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.readMail = New System.Windows.Forms.CheckBox
        Me.TimeInterval = New System.Windows.Forms.ComboBox
        Me.MailCheckOff = New System.Windows.Forms.RadioButton
        Me.LA601 = New System.Windows.Forms.Label
        Me.LA602 = New System.Windows.Forms.Label
        Me.MailCheckOn = New System.Windows.Forms.RadioButton
        Me.L403 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.FowardOff = New System.Windows.Forms.RadioButton
        Me.L801 = New System.Windows.Forms.Label
        Me.L802 = New System.Windows.Forms.Label
        Me.FowardOn = New System.Windows.Forms.RadioButton
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.SubPannel = New System.Windows.Forms.Panel
        Me.L1002 = New System.Windows.Forms.Label
        Me.L1003 = New System.Windows.Forms.Label
        Me.L1004 = New System.Windows.Forms.Label
        Me.L1005 = New System.Windows.Forms.Label
        Me.L1006 = New System.Windows.Forms.Label
        Me.L1001 = New System.Windows.Forms.Label
        Me.PanelA = New System.Windows.Forms.Panel
        Me.M3 = New System.Windows.Forms.Label
        Me.M2 = New System.Windows.Forms.Label
        Me.M1 = New System.Windows.Forms.Label
        Me.M4 = New System.Windows.Forms.Label
        Me.M5 = New System.Windows.Forms.Label
        Me.M6 = New System.Windows.Forms.Label
        Me.M7 = New System.Windows.Forms.Label
        Me.M8 = New System.Windows.Forms.Label
        Me.M9 = New System.Windows.Forms.Label
        Me.M10 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.OnSSHSMTPForward = New System.Windows.Forms.CheckBox
        Me.LA301 = New System.Windows.Forms.Label
        Me.LA302 = New System.Windows.Forms.Label
        Me.LA303 = New System.Windows.Forms.Label
        Me.OnSSHPOP3Forward = New System.Windows.Forms.CheckBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.OnOneConection = New System.Windows.Forms.RadioButton
        Me.SSHHost = New System.Windows.Forms.TextBox
        Me.LA501 = New System.Windows.Forms.Label
        Me.LA502 = New System.Windows.Forms.Label
        Me.SSHPort = New System.Windows.Forms.TextBox
        Me.LA503 = New System.Windows.Forms.Label
        Me.SshID = New System.Windows.Forms.TextBox
        Me.LA504 = New System.Windows.Forms.Label
        Me.SshPass = New System.Windows.Forms.TextBox
        Me.OffOneConection = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LocalPOP3Port = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.LocalSMTPPort = New System.Windows.Forms.TextBox
        Me.OffAutoSetPort = New System.Windows.Forms.RadioButton
        Me.OnAutoSetPort = New System.Windows.Forms.RadioButton
        Me.LA402 = New System.Windows.Forms.Label
        Me.LA401 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.L901 = New System.Windows.Forms.Label
        Me.L902 = New System.Windows.Forms.Label
        Me.APOPSetAutoOff = New System.Windows.Forms.RadioButton
        Me.APOPSetAuto = New System.Windows.Forms.RadioButton
        Me.L903 = New System.Windows.Forms.Label
        Me.ApopLocalPort = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SubPannel.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.White
        Me.Title.Location = New System.Drawing.Point(0, 0)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(568, 40)
        Me.Title.TabIndex = 0
        Me.Title.Text = "電子メールアドレス"
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BeforeButton
        '
        Me.BeforeButton.Enabled = False
        Me.BeforeButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BeforeButton.Location = New System.Drawing.Point(304, 240)
        Me.BeforeButton.Name = "BeforeButton"
        Me.BeforeButton.Size = New System.Drawing.Size(72, 24)
        Me.BeforeButton.TabIndex = 1
        Me.BeforeButton.Text = "<戻る(&B)"
        '
        'NextButton
        '
        Me.NextButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.NextButton.Location = New System.Drawing.Point(384, 240)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(72, 24)
        Me.NextButton.TabIndex = 1
        Me.NextButton.Text = "次へ(&N)>"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CancelButton.Location = New System.Drawing.Point(480, 240)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(72, 24)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "キャンセル"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.L102)
        Me.Panel1.Controls.Add(Me.mail)
        Me.Panel1.Controls.Add(Me.L103)
        Me.Panel1.Controls.Add(Me.L101)
        Me.Panel1.Location = New System.Drawing.Point(168, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(384, 176)
        Me.Panel1.TabIndex = 5
        Me.Panel1.Visible = False
        '
        'L102
        '
        Me.L102.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L102.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L102.Location = New System.Drawing.Point(12, 64)
        Me.L102.Name = "L102"
        Me.L102.Size = New System.Drawing.Size(104, 24)
        Me.L102.TabIndex = 7
        Me.L102.Text = "電子メールアドレス："
        Me.L102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mail
        '
        Me.mail.Location = New System.Drawing.Point(132, 64)
        Me.mail.Name = "mail"
        Me.mail.Size = New System.Drawing.Size(236, 19)
        Me.mail.TabIndex = 6
        Me.mail.Text = ""
        '
        'L103
        '
        Me.L103.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L103.Location = New System.Drawing.Point(132, 88)
        Me.L103.Name = "L103"
        Me.L103.Size = New System.Drawing.Size(120, 16)
        Me.L103.TabIndex = 5
        Me.L103.Text = "例) user@mail.example"
        '
        'L101
        '
        Me.L101.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L101.Location = New System.Drawing.Point(8, 16)
        Me.L101.Name = "L101"
        Me.L101.Size = New System.Drawing.Size(360, 24)
        Me.L101.TabIndex = 3
        Me.L101.Text = "アカウント設定ウィザードはUsefulMailerで使用するアカウントを新規登録する手順をご案内します。" & _
            ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.L202)
        Me.Panel2.Controls.Add(Me.PopServer)
        Me.Panel2.Controls.Add(Me.L203)
        Me.Panel2.Controls.Add(Me.L201)
        Me.Panel2.Controls.Add(Me.Pop3Port)
        Me.Panel2.Controls.Add(Me.L204)
        Me.Panel2.Controls.Add(Me.SmtpServer)
        Me.Panel2.Controls.Add(Me.SmtpPort)
        Me.Panel2.Controls.Add(Me.L205)
        Me.Panel2.Controls.Add(Me.L206)
        Me.Panel2.Location = New System.Drawing.Point(168, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(384, 176)
        Me.Panel2.TabIndex = 6
        Me.Panel2.Visible = False
        '
        'L202
        '
        Me.L202.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L202.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L202.Location = New System.Drawing.Point(16, 48)
        Me.L202.Name = "L202"
        Me.L202.Size = New System.Drawing.Size(104, 24)
        Me.L202.TabIndex = 7
        Me.L202.Text = "受信(POP3)サーバ："
        Me.L202.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PopServer
        '
        Me.PopServer.Location = New System.Drawing.Point(128, 48)
        Me.PopServer.Name = "PopServer"
        Me.PopServer.Size = New System.Drawing.Size(192, 19)
        Me.PopServer.TabIndex = 6
        Me.PopServer.Text = ""
        '
        'L203
        '
        Me.L203.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L203.Location = New System.Drawing.Point(128, 72)
        Me.L203.Name = "L203"
        Me.L203.Size = New System.Drawing.Size(120, 16)
        Me.L203.TabIndex = 5
        Me.L203.Text = "例) pop3.mail.example"
        '
        'L201
        '
        Me.L201.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L201.Location = New System.Drawing.Point(16, 16)
        Me.L201.Name = "L201"
        Me.L201.Size = New System.Drawing.Size(352, 24)
        Me.L201.TabIndex = 3
        Me.L201.Text = "メールの送受信に使用するサーバ(POP3・SMTP)名を入力してください。"
        '
        'Pop3Port
        '
        Me.Pop3Port.Location = New System.Drawing.Point(328, 48)
        Me.Pop3Port.Name = "Pop3Port"
        Me.Pop3Port.Size = New System.Drawing.Size(40, 19)
        Me.Pop3Port.TabIndex = 6
        Me.Pop3Port.Text = "110"
        '
        'L204
        '
        Me.L204.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L204.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L204.Location = New System.Drawing.Point(16, 104)
        Me.L204.Name = "L204"
        Me.L204.Size = New System.Drawing.Size(112, 24)
        Me.L204.TabIndex = 7
        Me.L204.Text = "送信(SMTP)サーバ："
        Me.L204.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SmtpServer
        '
        Me.SmtpServer.Location = New System.Drawing.Point(128, 104)
        Me.SmtpServer.Name = "SmtpServer"
        Me.SmtpServer.Size = New System.Drawing.Size(192, 19)
        Me.SmtpServer.TabIndex = 6
        Me.SmtpServer.Text = ""
        '
        'SmtpPort
        '
        Me.SmtpPort.Location = New System.Drawing.Point(328, 104)
        Me.SmtpPort.Name = "SmtpPort"
        Me.SmtpPort.Size = New System.Drawing.Size(40, 19)
        Me.SmtpPort.TabIndex = 6
        Me.SmtpPort.Text = "25"
        '
        'L205
        '
        Me.L205.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L205.Location = New System.Drawing.Point(128, 128)
        Me.L205.Name = "L205"
        Me.L205.Size = New System.Drawing.Size(120, 16)
        Me.L205.TabIndex = 5
        Me.L205.Text = "例) smtp.mail.example"
        '
        'L206
        '
        Me.L206.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L206.Location = New System.Drawing.Point(144, 152)
        Me.L206.Name = "L206"
        Me.L206.Size = New System.Drawing.Size(232, 16)
        Me.L206.TabIndex = 5
        Me.L206.Text = "※サーバ名の右側の数字はポート番号です。"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.ApopOn1)
        Me.Panel7.Controls.Add(Me.LA703)
        Me.Panel7.Controls.Add(Me.UserPass)
        Me.Panel7.Controls.Add(Me.LA705)
        Me.Panel7.Controls.Add(Me.LA702)
        Me.Panel7.Controls.Add(Me.UserID)
        Me.Panel7.Controls.Add(Me.LA704)
        Me.Panel7.Controls.Add(Me.LA701)
        Me.Panel7.Location = New System.Drawing.Point(168, 48)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(384, 176)
        Me.Panel7.TabIndex = 7
        Me.Panel7.Visible = False
        '
        'ApopOn1
        '
        Me.ApopOn1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ApopOn1.Location = New System.Drawing.Point(152, 136)
        Me.ApopOn1.Name = "ApopOn1"
        Me.ApopOn1.Size = New System.Drawing.Size(152, 24)
        Me.ApopOn1.TabIndex = 11
        Me.ApopOn1.Text = "APOP認証を使用する"
        '
        'LA703
        '
        Me.LA703.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA703.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LA703.Location = New System.Drawing.Point(16, 96)
        Me.LA703.Name = "LA703"
        Me.LA703.Size = New System.Drawing.Size(104, 24)
        Me.LA703.TabIndex = 10
        Me.LA703.Text = "パスワード："
        Me.LA703.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UserPass
        '
        Me.UserPass.Location = New System.Drawing.Point(136, 96)
        Me.UserPass.Name = "UserPass"
        Me.UserPass.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.UserPass.Size = New System.Drawing.Size(156, 19)
        Me.UserPass.TabIndex = 9
        Me.UserPass.Text = ""
        '
        'LA705
        '
        Me.LA705.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA705.Location = New System.Drawing.Point(144, 120)
        Me.LA705.Name = "LA705"
        Me.LA705.Size = New System.Drawing.Size(120, 16)
        Me.LA705.TabIndex = 8
        Me.LA705.Text = "例) ****"
        '
        'LA702
        '
        Me.LA702.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA702.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LA702.Location = New System.Drawing.Point(16, 48)
        Me.LA702.Name = "LA702"
        Me.LA702.Size = New System.Drawing.Size(104, 24)
        Me.LA702.TabIndex = 7
        Me.LA702.Text = "アカウント名："
        Me.LA702.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UserID
        '
        Me.UserID.Location = New System.Drawing.Point(136, 48)
        Me.UserID.Name = "UserID"
        Me.UserID.Size = New System.Drawing.Size(156, 19)
        Me.UserID.TabIndex = 6
        Me.UserID.Text = ""
        '
        'LA704
        '
        Me.LA704.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA704.Location = New System.Drawing.Point(144, 72)
        Me.LA704.Name = "LA704"
        Me.LA704.Size = New System.Drawing.Size(120, 16)
        Me.LA704.TabIndex = 5
        Me.LA704.Text = "例) user"
        '
        'LA701
        '
        Me.LA701.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA701.Location = New System.Drawing.Point(8, 16)
        Me.LA701.Name = "LA701"
        Me.LA701.Size = New System.Drawing.Size(304, 24)
        Me.LA701.TabIndex = 3
        Me.LA701.Text = "メールを受信するアカウント名とパスワードを入力してください。"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.readMail)
        Me.Panel6.Controls.Add(Me.TimeInterval)
        Me.Panel6.Controls.Add(Me.MailCheckOff)
        Me.Panel6.Controls.Add(Me.LA601)
        Me.Panel6.Controls.Add(Me.LA602)
        Me.Panel6.Controls.Add(Me.MailCheckOn)
        Me.Panel6.Controls.Add(Me.L403)
        Me.Panel6.Location = New System.Drawing.Point(168, 48)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(384, 176)
        Me.Panel6.TabIndex = 8
        Me.Panel6.Visible = False
        '
        'readMail
        '
        Me.readMail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.readMail.Location = New System.Drawing.Point(72, 112)
        Me.readMail.Name = "readMail"
        Me.readMail.Size = New System.Drawing.Size(208, 16)
        Me.readMail.TabIndex = 8
        Me.readMail.Text = "未読メールがある場合は通知し続ける"
        '
        'TimeInterval
        '
        Me.TimeInterval.Items.AddRange(New Object() {"1", "3", "5", "8", "10", "15", "20", "25", "30", "60", "90", "120"})
        Me.TimeInterval.Location = New System.Drawing.Point(136, 88)
        Me.TimeInterval.Name = "TimeInterval"
        Me.TimeInterval.Size = New System.Drawing.Size(64, 20)
        Me.TimeInterval.TabIndex = 7
        Me.TimeInterval.Text = "10"
        '
        'MailCheckOff
        '
        Me.MailCheckOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MailCheckOff.Location = New System.Drawing.Point(40, 136)
        Me.MailCheckOff.Name = "MailCheckOff"
        Me.MailCheckOff.Size = New System.Drawing.Size(136, 24)
        Me.MailCheckOff.TabIndex = 4
        Me.MailCheckOff.Text = "いいえ、使用しません"
        '
        'LA601
        '
        Me.LA601.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA601.Location = New System.Drawing.Point(8, 16)
        Me.LA601.Name = "LA601"
        Me.LA601.Size = New System.Drawing.Size(264, 16)
        Me.LA601.TabIndex = 3
        Me.LA601.Text = "受信メールチェック機能を有効にしますか？"
        '
        'LA602
        '
        Me.LA602.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA602.Location = New System.Drawing.Point(24, 40)
        Me.LA602.Name = "LA602"
        Me.LA602.Size = New System.Drawing.Size(336, 24)
        Me.LA602.TabIndex = 3
        Me.LA602.Text = "受信メールチェック機能を有効にすると、電子メールソフトを起動していなくてもメールの到着をお知らせします。"
        Me.LA602.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MailCheckOn
        '
        Me.MailCheckOn.Checked = True
        Me.MailCheckOn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MailCheckOn.Location = New System.Drawing.Point(40, 64)
        Me.MailCheckOn.Name = "MailCheckOn"
        Me.MailCheckOn.Size = New System.Drawing.Size(136, 24)
        Me.MailCheckOn.TabIndex = 4
        Me.MailCheckOn.TabStop = True
        Me.MailCheckOn.Text = "はい、有効にします"
        '
        'L403
        '
        Me.L403.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L403.Location = New System.Drawing.Point(72, 88)
        Me.L403.Name = "L403"
        Me.L403.Size = New System.Drawing.Size(200, 16)
        Me.L403.TabIndex = 6
        Me.L403.Text = "チェック間隔　　　　　　　　　　　　分"
        Me.L403.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.FowardOff)
        Me.Panel8.Controls.Add(Me.L801)
        Me.Panel8.Controls.Add(Me.L802)
        Me.Panel8.Controls.Add(Me.FowardOn)
        Me.Panel8.Location = New System.Drawing.Point(168, 48)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(384, 176)
        Me.Panel8.TabIndex = 9
        Me.Panel8.Visible = False
        '
        'FowardOff
        '
        Me.FowardOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FowardOff.Location = New System.Drawing.Point(40, 128)
        Me.FowardOff.Name = "FowardOff"
        Me.FowardOff.Size = New System.Drawing.Size(136, 24)
        Me.FowardOff.TabIndex = 4
        Me.FowardOff.Text = "いいえ、使用しません"
        '
        'L801
        '
        Me.L801.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L801.Location = New System.Drawing.Point(16, 16)
        Me.L801.Name = "L801"
        Me.L801.Size = New System.Drawing.Size(232, 16)
        Me.L801.TabIndex = 3
        Me.L801.Text = "APOP認証機能を有効にしますか？"
        '
        'L802
        '
        Me.L802.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L802.Location = New System.Drawing.Point(16, 40)
        Me.L802.Name = "L802"
        Me.L802.Size = New System.Drawing.Size(352, 40)
        Me.L802.TabIndex = 3
        Me.L802.Text = "APOP認証機能を有効にすると、サーバのポートをローカルホストのポートへ転送します。APOP認証に非対応のメールソフトでAPOP認証を行いたい場合は有効にしてください" & _
            "。"
        Me.L802.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FowardOn
        '
        Me.FowardOn.Checked = True
        Me.FowardOn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FowardOn.Location = New System.Drawing.Point(40, 96)
        Me.FowardOn.Name = "FowardOn"
        Me.FowardOn.Size = New System.Drawing.Size(136, 24)
        Me.FowardOn.TabIndex = 4
        Me.FowardOn.TabStop = True
        Me.FowardOn.Text = "はい、有効にします"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.SubPannel)
        Me.Panel10.Controls.Add(Me.L1001)
        Me.Panel10.Location = New System.Drawing.Point(168, 48)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(384, 176)
        Me.Panel10.TabIndex = 11
        Me.Panel10.Visible = False
        '
        'SubPannel
        '
        Me.SubPannel.Controls.Add(Me.L1002)
        Me.SubPannel.Controls.Add(Me.L1003)
        Me.SubPannel.Controls.Add(Me.L1004)
        Me.SubPannel.Controls.Add(Me.L1005)
        Me.SubPannel.Controls.Add(Me.L1006)
        Me.SubPannel.Location = New System.Drawing.Point(8, 40)
        Me.SubPannel.Name = "SubPannel"
        Me.SubPannel.Size = New System.Drawing.Size(368, 128)
        Me.SubPannel.TabIndex = 4
        '
        'L1002
        '
        Me.L1002.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L1002.Location = New System.Drawing.Point(8, 8)
        Me.L1002.Name = "L1002"
        Me.L1002.Size = New System.Drawing.Size(352, 32)
        Me.L1002.TabIndex = 6
        Me.L1002.Text = "UsefulMailerを使用するために、お使いのメールソフトに以下の設定をしてください。"
        Me.L1002.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'L1003
        '
        Me.L1003.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L1003.Location = New System.Drawing.Point(16, 40)
        Me.L1003.Name = "L1003"
        Me.L1003.Size = New System.Drawing.Size(248, 16)
        Me.L1003.TabIndex = 5
        Me.L1003.Text = "受信メールサーバ(POP3)：localhost"
        Me.L1003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L1003.Visible = False
        '
        'L1004
        '
        Me.L1004.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L1004.Location = New System.Drawing.Point(16, 56)
        Me.L1004.Name = "L1004"
        Me.L1004.Size = New System.Drawing.Size(248, 16)
        Me.L1004.TabIndex = 4
        Me.L1004.Text = "受信ポート番号：10110"
        Me.L1004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L1004.Visible = False
        '
        'L1005
        '
        Me.L1005.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L1005.Location = New System.Drawing.Point(16, 80)
        Me.L1005.Name = "L1005"
        Me.L1005.Size = New System.Drawing.Size(248, 16)
        Me.L1005.TabIndex = 5
        Me.L1005.Text = "送信信メールサーバ(SMTP)：localhost"
        Me.L1005.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L1005.Visible = False
        '
        'L1006
        '
        Me.L1006.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L1006.Location = New System.Drawing.Point(16, 96)
        Me.L1006.Name = "L1006"
        Me.L1006.Size = New System.Drawing.Size(248, 16)
        Me.L1006.TabIndex = 4
        Me.L1006.Text = "送信ポート番号：10110"
        Me.L1006.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.L1006.Visible = False
        '
        'L1001
        '
        Me.L1001.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L1001.Location = New System.Drawing.Point(8, 16)
        Me.L1001.Name = "L1001"
        Me.L1001.Size = New System.Drawing.Size(200, 16)
        Me.L1001.TabIndex = 3
        Me.L1001.Text = "新規アカウントの設定は完了しました。"
        '
        'PanelA
        '
        Me.PanelA.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelA.Controls.Add(Me.M3)
        Me.PanelA.Controls.Add(Me.M2)
        Me.PanelA.Controls.Add(Me.M1)
        Me.PanelA.Controls.Add(Me.M4)
        Me.PanelA.Controls.Add(Me.M5)
        Me.PanelA.Controls.Add(Me.M6)
        Me.PanelA.Controls.Add(Me.M7)
        Me.PanelA.Controls.Add(Me.M8)
        Me.PanelA.Controls.Add(Me.M9)
        Me.PanelA.Controls.Add(Me.M10)
        Me.PanelA.Location = New System.Drawing.Point(8, 48)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(160, 216)
        Me.PanelA.TabIndex = 12
        '
        'M3
        '
        Me.M3.Location = New System.Drawing.Point(8, 56)
        Me.M3.Name = "M3"
        Me.M3.Size = New System.Drawing.Size(144, 16)
        Me.M3.TabIndex = 13
        Me.M3.Text = "3.SSHPortForward"
        '
        'M2
        '
        Me.M2.Location = New System.Drawing.Point(8, 32)
        Me.M2.Name = "M2"
        Me.M2.Size = New System.Drawing.Size(144, 16)
        Me.M2.TabIndex = 13
        Me.M2.Text = "2.メールサーバの設定"
        '
        'M1
        '
        Me.M1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.M1.Location = New System.Drawing.Point(8, 8)
        Me.M1.Name = "M1"
        Me.M1.Size = New System.Drawing.Size(144, 16)
        Me.M1.TabIndex = 13
        Me.M1.Text = "1.メールアドレスの入力"
        '
        'M4
        '
        Me.M4.Location = New System.Drawing.Point(16, 72)
        Me.M4.Name = "M4"
        Me.M4.Size = New System.Drawing.Size(136, 16)
        Me.M4.TabIndex = 13
        Me.M4.Text = "A.ローカルポートの設定"
        '
        'M5
        '
        Me.M5.Location = New System.Drawing.Point(16, 88)
        Me.M5.Name = "M5"
        Me.M5.Size = New System.Drawing.Size(136, 16)
        Me.M5.TabIndex = 13
        Me.M5.Text = "B.SSHの設定"
        '
        'M6
        '
        Me.M6.Location = New System.Drawing.Point(8, 112)
        Me.M6.Name = "M6"
        Me.M6.Size = New System.Drawing.Size(144, 16)
        Me.M6.TabIndex = 13
        Me.M6.Text = "4.ﾒｰﾙﾁｪｯｸ機能の設定"
        '
        'M7
        '
        Me.M7.Location = New System.Drawing.Point(16, 128)
        Me.M7.Name = "M7"
        Me.M7.Size = New System.Drawing.Size(136, 16)
        Me.M7.TabIndex = 13
        Me.M7.Text = "A.アカウントの設定"
        '
        'M8
        '
        Me.M8.Location = New System.Drawing.Point(8, 152)
        Me.M8.Name = "M8"
        Me.M8.Size = New System.Drawing.Size(144, 16)
        Me.M8.TabIndex = 13
        Me.M8.Text = "5.APOP認証機能の設定"
        '
        'M9
        '
        Me.M9.Location = New System.Drawing.Point(16, 168)
        Me.M9.Name = "M9"
        Me.M9.Size = New System.Drawing.Size(136, 16)
        Me.M9.TabIndex = 13
        Me.M9.Text = "A.ローカルポートの設定"
        '
        'M10
        '
        Me.M10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.M10.Location = New System.Drawing.Point(8, 192)
        Me.M10.Name = "M10"
        Me.M10.Size = New System.Drawing.Size(144, 16)
        Me.M10.TabIndex = 13
        Me.M10.Text = "6.電子メールソフトの設定"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.OnSSHSMTPForward)
        Me.Panel3.Controls.Add(Me.LA301)
        Me.Panel3.Controls.Add(Me.LA302)
        Me.Panel3.Controls.Add(Me.LA303)
        Me.Panel3.Controls.Add(Me.OnSSHPOP3Forward)
        Me.Panel3.Location = New System.Drawing.Point(168, 48)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(384, 176)
        Me.Panel3.TabIndex = 13
        Me.Panel3.Visible = False
        '
        'OnSSHSMTPForward
        '
        Me.OnSSHSMTPForward.Checked = True
        Me.OnSSHSMTPForward.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OnSSHSMTPForward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OnSSHSMTPForward.Location = New System.Drawing.Point(40, 104)
        Me.OnSSHSMTPForward.Name = "OnSSHSMTPForward"
        Me.OnSSHSMTPForward.Size = New System.Drawing.Size(200, 16)
        Me.OnSSHSMTPForward.TabIndex = 5
        Me.OnSSHSMTPForward.Text = "メール送信(SMTP)時に使用する"
        '
        'LA301
        '
        Me.LA301.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA301.Location = New System.Drawing.Point(8, 16)
        Me.LA301.Name = "LA301"
        Me.LA301.Size = New System.Drawing.Size(264, 16)
        Me.LA301.TabIndex = 3
        Me.LA301.Text = "SSHポートフォワード機能を有効にしますか？"
        '
        'LA302
        '
        Me.LA302.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA302.Location = New System.Drawing.Point(24, 32)
        Me.LA302.Name = "LA302"
        Me.LA302.Size = New System.Drawing.Size(336, 24)
        Me.LA302.TabIndex = 3
        Me.LA302.Text = "SSHポートフォワード機能を有効にすると、ファイヤウォールで守られたメールサーバを使ってのメールの送受信が可能になります。"
        Me.LA302.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LA303
        '
        Me.LA303.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LA303.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA303.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LA303.Location = New System.Drawing.Point(28, 144)
        Me.LA303.Name = "LA303"
        Me.LA303.Size = New System.Drawing.Size(304, 16)
        Me.LA303.TabIndex = 3
        Me.LA303.Text = "※ファイヤウォール内にSSHログインできるサーバが必要です。"
        Me.LA303.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OnSSHPOP3Forward
        '
        Me.OnSSHPOP3Forward.Checked = True
        Me.OnSSHPOP3Forward.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OnSSHPOP3Forward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OnSSHPOP3Forward.Location = New System.Drawing.Point(40, 80)
        Me.OnSSHPOP3Forward.Name = "OnSSHPOP3Forward"
        Me.OnSSHPOP3Forward.Size = New System.Drawing.Size(200, 16)
        Me.OnSSHPOP3Forward.TabIndex = 5
        Me.OnSSHPOP3Forward.Text = "メール受信(POP3)時に使用する"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.OnOneConection)
        Me.Panel5.Controls.Add(Me.SSHHost)
        Me.Panel5.Controls.Add(Me.LA501)
        Me.Panel5.Controls.Add(Me.LA502)
        Me.Panel5.Controls.Add(Me.SSHPort)
        Me.Panel5.Controls.Add(Me.LA503)
        Me.Panel5.Controls.Add(Me.SshID)
        Me.Panel5.Controls.Add(Me.LA504)
        Me.Panel5.Controls.Add(Me.SshPass)
        Me.Panel5.Controls.Add(Me.OffOneConection)
        Me.Panel5.Location = New System.Drawing.Point(168, 48)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(384, 176)
        Me.Panel5.TabIndex = 14
        Me.Panel5.Visible = False
        '
        'OnOneConection
        '
        Me.OnOneConection.Checked = True
        Me.OnOneConection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OnOneConection.Location = New System.Drawing.Point(40, 128)
        Me.OnOneConection.Name = "OnOneConection"
        Me.OnOneConection.Size = New System.Drawing.Size(280, 16)
        Me.OnOneConection.TabIndex = 5
        Me.OnOneConection.TabStop = True
        Me.OnOneConection.Text = "UsefulMailer起動時にSSHログインする。(推奨)"
        '
        'SSHHost
        '
        Me.SSHHost.Location = New System.Drawing.Point(88, 40)
        Me.SSHHost.Name = "SSHHost"
        Me.SSHHost.Size = New System.Drawing.Size(224, 19)
        Me.SSHHost.TabIndex = 4
        Me.SSHHost.Text = ""
        '
        'LA501
        '
        Me.LA501.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA501.Location = New System.Drawing.Point(8, 16)
        Me.LA501.Name = "LA501"
        Me.LA501.Size = New System.Drawing.Size(344, 16)
        Me.LA501.TabIndex = 3
        Me.LA501.Text = "SSHログインに関する情報を入力してください。"
        '
        'LA502
        '
        Me.LA502.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA502.Location = New System.Drawing.Point(8, 40)
        Me.LA502.Name = "LA502"
        Me.LA502.Size = New System.Drawing.Size(80, 16)
        Me.LA502.TabIndex = 3
        Me.LA502.Text = "SSHサーバ名："
        Me.LA502.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SSHPort
        '
        Me.SSHPort.Location = New System.Drawing.Point(328, 40)
        Me.SSHPort.Name = "SSHPort"
        Me.SSHPort.Size = New System.Drawing.Size(40, 19)
        Me.SSHPort.TabIndex = 4
        Me.SSHPort.Text = "22"
        '
        'LA503
        '
        Me.LA503.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA503.Location = New System.Drawing.Point(40, 64)
        Me.LA503.Name = "LA503"
        Me.LA503.Size = New System.Drawing.Size(56, 16)
        Me.LA503.TabIndex = 3
        Me.LA503.Text = "ユーザ名："
        Me.LA503.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SshID
        '
        Me.SshID.Location = New System.Drawing.Point(112, 64)
        Me.SshID.Name = "SshID"
        Me.SshID.Size = New System.Drawing.Size(120, 19)
        Me.SshID.TabIndex = 4
        Me.SshID.Text = ""
        '
        'LA504
        '
        Me.LA504.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA504.Location = New System.Drawing.Point(40, 88)
        Me.LA504.Name = "LA504"
        Me.LA504.Size = New System.Drawing.Size(64, 16)
        Me.LA504.TabIndex = 3
        Me.LA504.Text = "パスワード："
        Me.LA504.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SshPass
        '
        Me.SshPass.Location = New System.Drawing.Point(112, 88)
        Me.SshPass.Name = "SshPass"
        Me.SshPass.PasswordChar = Microsoft.VisualBasic.ChrW(42)
        Me.SshPass.Size = New System.Drawing.Size(120, 19)
        Me.SshPass.TabIndex = 4
        Me.SshPass.Text = ""
        '
        'OffOneConection
        '
        Me.OffOneConection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OffOneConection.Location = New System.Drawing.Point(40, 144)
        Me.OffOneConection.Name = "OffOneConection"
        Me.OffOneConection.Size = New System.Drawing.Size(280, 16)
        Me.OffOneConection.TabIndex = 5
        Me.OffOneConection.Text = "メールの送受信のたびにSSHログインする"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Controls.Add(Me.OffAutoSetPort)
        Me.Panel4.Controls.Add(Me.OnAutoSetPort)
        Me.Panel4.Controls.Add(Me.LA402)
        Me.Panel4.Controls.Add(Me.LA401)
        Me.Panel4.Location = New System.Drawing.Point(168, 48)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(384, 176)
        Me.Panel4.TabIndex = 15
        Me.Panel4.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LocalPOP3Port)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.LocalSMTPPort)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(24, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 64)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'LocalPOP3Port
        '
        Me.LocalPOP3Port.Location = New System.Drawing.Point(112, 16)
        Me.LocalPOP3Port.Name = "LocalPOP3Port"
        Me.LocalPOP3Port.Size = New System.Drawing.Size(72, 19)
        Me.LocalPOP3Port.TabIndex = 1
        Me.LocalPOP3Port.Text = "10110"
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(16, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "POP3用ポート："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(16, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "SMTP用ポート："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LocalSMTPPort
        '
        Me.LocalSMTPPort.Location = New System.Drawing.Point(112, 40)
        Me.LocalSMTPPort.Name = "LocalSMTPPort"
        Me.LocalSMTPPort.Size = New System.Drawing.Size(72, 19)
        Me.LocalSMTPPort.TabIndex = 1
        Me.LocalSMTPPort.Text = "10025"
        '
        'OffAutoSetPort
        '
        Me.OffAutoSetPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OffAutoSetPort.Location = New System.Drawing.Point(24, 80)
        Me.OffAutoSetPort.Name = "OffAutoSetPort"
        Me.OffAutoSetPort.Size = New System.Drawing.Size(104, 16)
        Me.OffAutoSetPort.TabIndex = 6
        Me.OffAutoSetPort.Text = "手動設定"
        '
        'OnAutoSetPort
        '
        Me.OnAutoSetPort.Checked = True
        Me.OnAutoSetPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OnAutoSetPort.Location = New System.Drawing.Point(24, 56)
        Me.OnAutoSetPort.Name = "OnAutoSetPort"
        Me.OnAutoSetPort.Size = New System.Drawing.Size(104, 16)
        Me.OnAutoSetPort.TabIndex = 5
        Me.OnAutoSetPort.TabStop = True
        Me.OnAutoSetPort.Text = "自動設定"
        '
        'LA402
        '
        Me.LA402.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA402.Location = New System.Drawing.Point(16, 32)
        Me.LA402.Name = "LA402"
        Me.LA402.Size = New System.Drawing.Size(344, 24)
        Me.LA402.TabIndex = 4
        Me.LA402.Text = "通常は自動設定を選択してください。ネットワークの知識のある方は手動で設定することも可能です。"
        Me.LA402.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LA401
        '
        Me.LA401.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LA401.Location = New System.Drawing.Point(8, 16)
        Me.LA401.Name = "LA401"
        Me.LA401.Size = New System.Drawing.Size(320, 16)
        Me.LA401.TabIndex = 3
        Me.LA401.Text = "SSHポートフォワードで使用するローカルポートの設定を行います。"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.L901)
        Me.Panel9.Controls.Add(Me.L902)
        Me.Panel9.Controls.Add(Me.APOPSetAutoOff)
        Me.Panel9.Controls.Add(Me.APOPSetAuto)
        Me.Panel9.Controls.Add(Me.L903)
        Me.Panel9.Controls.Add(Me.ApopLocalPort)
        Me.Panel9.Location = New System.Drawing.Point(168, 48)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(384, 176)
        Me.Panel9.TabIndex = 11
        Me.Panel9.Visible = False
        '
        'L901
        '
        Me.L901.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L901.Location = New System.Drawing.Point(8, 16)
        Me.L901.Name = "L901"
        Me.L901.Size = New System.Drawing.Size(344, 16)
        Me.L901.TabIndex = 3
        Me.L901.Text = "APOP認証機能で使用すローカルポートの設定を行います。"
        '
        'L902
        '
        Me.L902.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L902.Location = New System.Drawing.Point(8, 40)
        Me.L902.Name = "L902"
        Me.L902.Size = New System.Drawing.Size(344, 24)
        Me.L902.TabIndex = 4
        Me.L902.Text = "通常は自動設定を選択してください。ネットワークの知識のある方は手動で設定することも可能です。"
        Me.L902.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'APOPSetAutoOff
        '
        Me.APOPSetAutoOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.APOPSetAutoOff.Location = New System.Drawing.Point(40, 104)
        Me.APOPSetAutoOff.Name = "APOPSetAutoOff"
        Me.APOPSetAutoOff.Size = New System.Drawing.Size(104, 16)
        Me.APOPSetAutoOff.TabIndex = 6
        Me.APOPSetAutoOff.Text = "手動設定"
        '
        'APOPSetAuto
        '
        Me.APOPSetAuto.Checked = True
        Me.APOPSetAuto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.APOPSetAuto.Location = New System.Drawing.Point(40, 72)
        Me.APOPSetAuto.Name = "APOPSetAuto"
        Me.APOPSetAuto.Size = New System.Drawing.Size(104, 16)
        Me.APOPSetAuto.TabIndex = 5
        Me.APOPSetAuto.TabStop = True
        Me.APOPSetAuto.Text = "自動設定"
        '
        'L903
        '
        Me.L903.Enabled = False
        Me.L903.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.L903.Location = New System.Drawing.Point(72, 128)
        Me.L903.Name = "L903"
        Me.L903.Size = New System.Drawing.Size(96, 16)
        Me.L903.TabIndex = 0
        Me.L903.Text = "POP3用ポート："
        Me.L903.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ApopLocalPort
        '
        Me.ApopLocalPort.Enabled = False
        Me.ApopLocalPort.Location = New System.Drawing.Point(168, 128)
        Me.ApopLocalPort.Name = "ApopLocalPort"
        Me.ApopLocalPort.Size = New System.Drawing.Size(72, 19)
        Me.ApopLocalPort.TabIndex = 1
        Me.ApopLocalPort.Text = "10110"
        '
        'Wizard1
        '
        Me.AcceptButton = Me.NextButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(568, 278)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.BeforeButton)
        Me.Controls.Add(Me.Title)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(576, 312)
        Me.MinimumSize = New System.Drawing.Size(576, 312)
        Me.Name = "Wizard1"
        Me.Text = "UsefulMailer アカウント設定ウィザード"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.SubPannel.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
