Partial Class Setting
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents mail As System.Windows.Forms.TextBox
    Friend WithEvents checkmail As System.Windows.Forms.CheckBox
    Friend WithEvents apop1 As System.Windows.Forms.CheckBox
    Friend WithEvents interval As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents readMail As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage = New System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage = New System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents mailerSetting As System.Windows.Forms.GroupBox
    Friend WithEvents pop3Host As System.Windows.Forms.TextBox
    Friend WithEvents pop3Port As System.Windows.Forms.TextBox
    Friend WithEvents smtpHost As System.Windows.Forms.TextBox
    Friend WithEvents smtpPort As System.Windows.Forms.TextBox
    Friend WithEvents sshPop3AutoPort As System.Windows.Forms.Button
    Friend WithEvents sshPop3LocalPort As System.Windows.Forms.TextBox
    Friend WithEvents sshSmtpLocalPort As System.Windows.Forms.TextBox
    Friend WithEvents sshSmtpAutoPort As System.Windows.Forms.Button
    Friend WithEvents sshSetting As System.Windows.Forms.GroupBox
    Friend WithEvents sshHost As System.Windows.Forms.TextBox
    Friend WithEvents sshPort As System.Windows.Forms.TextBox
    Friend WithEvents sshId As System.Windows.Forms.TextBox
    Friend WithEvents sshPass As System.Windows.Forms.TextBox
    Friend WithEvents pop3Forward As System.Windows.Forms.CheckBox
    Friend WithEvents smtpForward As System.Windows.Forms.CheckBox
    Friend WithEvents pop3ID As System.Windows.Forms.TextBox
    Friend WithEvents pop3PASS As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage = New System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage = New System.Windows.Forms.TabPage
    Friend WithEvents ApopLocalPortSetting As System.Windows.Forms.GroupBox
    Friend WithEvents apopPop3AutoPort As System.Windows.Forms.Button
    Friend WithEvents apopPop3LocalPort As System.Windows.Forms.TextBox
    Friend WithEvents ApopForward As System.Windows.Forms.CheckBox
    Friend WithEvents sshLocalPortSetting As System.Windows.Forms.GroupBox
    Friend WithEvents MailCheckSetting As System.Windows.Forms.GroupBox
    Friend WithEvents OutputPop3Port As System.Windows.Forms.Label
    Friend WithEvents OutputSmtpPort As System.Windows.Forms.Label
    Friend WithEvents Lpop3LocalPort As System.Windows.Forms.Label
    Friend WithEvents LsmtpLocalPort As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OnOneConection As System.Windows.Forms.RadioButton
    Friend WithEvents OffOneConection As System.Windows.Forms.RadioButton

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Setting))
        Me.interval = New System.Windows.Forms.ComboBox
        Me.apop1 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pop3ID = New System.Windows.Forms.TextBox
        Me.pop3PASS = New System.Windows.Forms.TextBox
        Me.checkmail = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.readMail = New System.Windows.Forms.CheckBox
        Me.ApopLocalPortSetting = New System.Windows.Forms.GroupBox
        Me.apopPop3AutoPort = New System.Windows.Forms.Button
        Me.apopPop3LocalPort = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ApopForward = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.mailerSetting = New System.Windows.Forms.GroupBox
        Me.OutputPop3Port = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.OutputSmtpPort = New System.Windows.Forms.Label
        Me.pop3Host = New System.Windows.Forms.TextBox
        Me.pop3Port = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.mail = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.smtpHost = New System.Windows.Forms.TextBox
        Me.smtpPort = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.sshLocalPortSetting = New System.Windows.Forms.GroupBox
        Me.sshPop3AutoPort = New System.Windows.Forms.Button
        Me.sshPop3LocalPort = New System.Windows.Forms.TextBox
        Me.Lpop3LocalPort = New System.Windows.Forms.Label
        Me.LsmtpLocalPort = New System.Windows.Forms.Label
        Me.sshSmtpLocalPort = New System.Windows.Forms.TextBox
        Me.sshSmtpAutoPort = New System.Windows.Forms.Button
        Me.sshSetting = New System.Windows.Forms.GroupBox
        Me.OnOneConection = New System.Windows.Forms.RadioButton
        Me.OffOneConection = New System.Windows.Forms.RadioButton
        Me.sshHost = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.sshPort = New System.Windows.Forms.TextBox
        Me.sshId = New System.Windows.Forms.TextBox
        Me.sshPass = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.pop3Forward = New System.Windows.Forms.CheckBox
        Me.smtpForward = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.MailCheckSetting = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.ApopLocalPortSetting.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.mailerSetting.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.sshLocalPortSetting.SuspendLayout()
        Me.sshSetting.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.MailCheckSetting.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'interval
        '
        Me.interval.Items.AddRange(New Object() {"1", "3", "5", "8", "10", "15", "20", "25", "30", "60", "90", "120"})
        Me.interval.Location = New System.Drawing.Point(152, 128)
        Me.interval.Name = "interval"
        Me.interval.Size = New System.Drawing.Size(144, 20)
        Me.interval.TabIndex = 8
        '
        'apop1
        '
        Me.apop1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.apop1.Location = New System.Drawing.Point(152, 96)
        Me.apop1.Name = "apop1"
        Me.apop1.Size = New System.Drawing.Size(192, 16)
        Me.apop1.TabIndex = 7
        Me.apop1.Text = "APOP認証を使用する"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(56, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ユーザ名："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(56, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "パスワード："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pop3ID
        '
        Me.pop3ID.Location = New System.Drawing.Point(152, 48)
        Me.pop3ID.Name = "pop3ID"
        Me.pop3ID.Size = New System.Drawing.Size(144, 19)
        Me.pop3ID.TabIndex = 6
        Me.pop3ID.Text = ""
        '
        'pop3PASS
        '
        Me.pop3PASS.Location = New System.Drawing.Point(152, 72)
        Me.pop3PASS.Name = "pop3PASS"
        Me.pop3PASS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pop3PASS.Size = New System.Drawing.Size(144, 19)
        Me.pop3PASS.TabIndex = 5
        Me.pop3PASS.Text = ""
        '
        'checkmail
        '
        Me.checkmail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.checkmail.Location = New System.Drawing.Point(24, 24)
        Me.checkmail.Name = "checkmail"
        Me.checkmail.Size = New System.Drawing.Size(168, 16)
        Me.checkmail.TabIndex = 0
        Me.checkmail.Text = "メールチェック機能を使用する"
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(56, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "チェック間隔(分)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'readMail
        '
        Me.readMail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.readMail.Location = New System.Drawing.Point(152, 152)
        Me.readMail.Name = "readMail"
        Me.readMail.Size = New System.Drawing.Size(216, 16)
        Me.readMail.TabIndex = 7
        Me.readMail.Text = "未読メールがある場合は通知し続ける"
        '
        'ApopLocalPortSetting
        '
        Me.ApopLocalPortSetting.Controls.Add(Me.apopPop3AutoPort)
        Me.ApopLocalPortSetting.Controls.Add(Me.apopPop3LocalPort)
        Me.ApopLocalPortSetting.Controls.Add(Me.Label6)
        Me.ApopLocalPortSetting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ApopLocalPortSetting.Location = New System.Drawing.Point(8, 80)
        Me.ApopLocalPortSetting.Name = "ApopLocalPortSetting"
        Me.ApopLocalPortSetting.Size = New System.Drawing.Size(400, 96)
        Me.ApopLocalPortSetting.TabIndex = 4
        Me.ApopLocalPortSetting.TabStop = False
        Me.ApopLocalPortSetting.Text = "ローカルポートの設定"
        '
        'apopPop3AutoPort
        '
        Me.apopPop3AutoPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.apopPop3AutoPort.Location = New System.Drawing.Point(256, 40)
        Me.apopPop3AutoPort.Name = "apopPop3AutoPort"
        Me.apopPop3AutoPort.Size = New System.Drawing.Size(112, 24)
        Me.apopPop3AutoPort.TabIndex = 4
        Me.apopPop3AutoPort.Text = "自動設定"
        '
        'apopPop3LocalPort
        '
        Me.apopPop3LocalPort.Location = New System.Drawing.Point(144, 40)
        Me.apopPop3LocalPort.Name = "apopPop3LocalPort"
        Me.apopPop3LocalPort.Size = New System.Drawing.Size(88, 19)
        Me.apopPop3LocalPort.TabIndex = 3
        Me.apopPop3LocalPort.Text = ""
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(24, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "受信(POP3)ポート："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ApopForward
        '
        Me.ApopForward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ApopForward.Location = New System.Drawing.Point(24, 32)
        Me.ApopForward.Name = "ApopForward"
        Me.ApopForward.Size = New System.Drawing.Size(208, 16)
        Me.ApopForward.TabIndex = 0
        Me.ApopForward.Text = "APOP認証機能を使用する"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(336, 392)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "OK(&S)"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(232, 392)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 24)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "キャンセル(&C)"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(24, 392)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 24)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "このアカウントを削除"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(432, 376)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.mailerSetting)
        Me.TabPage1.Controls.Add(Me.pop3Host)
        Me.TabPage1.Controls.Add(Me.pop3Port)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.mail)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.smtpHost)
        Me.TabPage1.Controls.Add(Me.smtpPort)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(424, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本設定"
        '
        'mailerSetting
        '
        Me.mailerSetting.Controls.Add(Me.OutputPop3Port)
        Me.mailerSetting.Controls.Add(Me.Label8)
        Me.mailerSetting.Controls.Add(Me.Label9)
        Me.mailerSetting.Controls.Add(Me.OutputSmtpPort)
        Me.mailerSetting.Location = New System.Drawing.Point(24, 152)
        Me.mailerSetting.Name = "mailerSetting"
        Me.mailerSetting.Size = New System.Drawing.Size(376, 176)
        Me.mailerSetting.TabIndex = 2
        Me.mailerSetting.TabStop = False
        Me.mailerSetting.Text = "電子メールソフトへの設定"
        '
        'OutputPop3Port
        '
        Me.OutputPop3Port.Location = New System.Drawing.Point(88, 56)
        Me.OutputPop3Port.Name = "OutputPop3Port"
        Me.OutputPop3Port.Size = New System.Drawing.Size(184, 23)
        Me.OutputPop3Port.TabIndex = 1
        Me.OutputPop3Port.Text = "ポート番号：10110"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(248, 23)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "受信(POP3)メールサーバ：localhost"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(248, 23)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "送信(SMTP)メールサーバ：localhost"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputSmtpPort
        '
        Me.OutputSmtpPort.Location = New System.Drawing.Point(88, 120)
        Me.OutputSmtpPort.Name = "OutputSmtpPort"
        Me.OutputSmtpPort.Size = New System.Drawing.Size(184, 23)
        Me.OutputSmtpPort.TabIndex = 1
        Me.OutputSmtpPort.Text = "ポート番号：10110"
        '
        'pop3Host
        '
        Me.pop3Host.Location = New System.Drawing.Point(128, 72)
        Me.pop3Host.Name = "pop3Host"
        Me.pop3Host.Size = New System.Drawing.Size(208, 19)
        Me.pop3Host.TabIndex = 1
        Me.pop3Host.Text = ""
        '
        'pop3Port
        '
        Me.pop3Port.Location = New System.Drawing.Point(344, 72)
        Me.pop3Port.Name = "pop3Port"
        Me.pop3Port.Size = New System.Drawing.Size(56, 19)
        Me.pop3Port.TabIndex = 1
        Me.pop3Port.Text = ""
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "電子メールアドレス"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "受信(POP3)サーバ："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mail
        '
        Me.mail.Location = New System.Drawing.Point(128, 32)
        Me.mail.Name = "mail"
        Me.mail.Size = New System.Drawing.Size(232, 19)
        Me.mail.TabIndex = 1
        Me.mail.Text = ""
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(8, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "送信(SMTP)サーバ："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'smtpHost
        '
        Me.smtpHost.Location = New System.Drawing.Point(128, 96)
        Me.smtpHost.Name = "smtpHost"
        Me.smtpHost.Size = New System.Drawing.Size(208, 19)
        Me.smtpHost.TabIndex = 1
        Me.smtpHost.Text = ""
        '
        'smtpPort
        '
        Me.smtpPort.Location = New System.Drawing.Point(344, 96)
        Me.smtpPort.Name = "smtpPort"
        Me.smtpPort.Size = New System.Drawing.Size(56, 19)
        Me.smtpPort.TabIndex = 1
        Me.smtpPort.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.sshLocalPortSetting)
        Me.TabPage2.Controls.Add(Me.sshSetting)
        Me.TabPage2.Controls.Add(Me.pop3Forward)
        Me.TabPage2.Controls.Add(Me.smtpForward)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(424, 351)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "SSHフォワーディング"
        '
        'sshLocalPortSetting
        '
        Me.sshLocalPortSetting.Controls.Add(Me.sshPop3AutoPort)
        Me.sshLocalPortSetting.Controls.Add(Me.sshPop3LocalPort)
        Me.sshLocalPortSetting.Controls.Add(Me.Lpop3LocalPort)
        Me.sshLocalPortSetting.Controls.Add(Me.LsmtpLocalPort)
        Me.sshLocalPortSetting.Controls.Add(Me.sshSmtpLocalPort)
        Me.sshLocalPortSetting.Controls.Add(Me.sshSmtpAutoPort)
        Me.sshLocalPortSetting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.sshLocalPortSetting.Location = New System.Drawing.Point(16, 232)
        Me.sshLocalPortSetting.Name = "sshLocalPortSetting"
        Me.sshLocalPortSetting.Size = New System.Drawing.Size(392, 96)
        Me.sshLocalPortSetting.TabIndex = 2
        Me.sshLocalPortSetting.TabStop = False
        Me.sshLocalPortSetting.Text = "ローカルポート設定"
        '
        'sshPop3AutoPort
        '
        Me.sshPop3AutoPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.sshPop3AutoPort.Location = New System.Drawing.Point(248, 24)
        Me.sshPop3AutoPort.Name = "sshPop3AutoPort"
        Me.sshPop3AutoPort.TabIndex = 2
        Me.sshPop3AutoPort.Text = "自動設定"
        '
        'sshPop3LocalPort
        '
        Me.sshPop3LocalPort.Location = New System.Drawing.Point(160, 24)
        Me.sshPop3LocalPort.Name = "sshPop3LocalPort"
        Me.sshPop3LocalPort.Size = New System.Drawing.Size(72, 19)
        Me.sshPop3LocalPort.TabIndex = 1
        Me.sshPop3LocalPort.Text = ""
        '
        'Lpop3LocalPort
        '
        Me.Lpop3LocalPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Lpop3LocalPort.Location = New System.Drawing.Point(40, 24)
        Me.Lpop3LocalPort.Name = "Lpop3LocalPort"
        Me.Lpop3LocalPort.Size = New System.Drawing.Size(112, 23)
        Me.Lpop3LocalPort.TabIndex = 0
        Me.Lpop3LocalPort.Text = "受信(POP3)ポート："
        Me.Lpop3LocalPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LsmtpLocalPort
        '
        Me.LsmtpLocalPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LsmtpLocalPort.Location = New System.Drawing.Point(40, 64)
        Me.LsmtpLocalPort.Name = "LsmtpLocalPort"
        Me.LsmtpLocalPort.Size = New System.Drawing.Size(112, 23)
        Me.LsmtpLocalPort.TabIndex = 0
        Me.LsmtpLocalPort.Text = "送信(SMTP)ポート："
        Me.LsmtpLocalPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sshSmtpLocalPort
        '
        Me.sshSmtpLocalPort.Location = New System.Drawing.Point(160, 64)
        Me.sshSmtpLocalPort.Name = "sshSmtpLocalPort"
        Me.sshSmtpLocalPort.Size = New System.Drawing.Size(72, 19)
        Me.sshSmtpLocalPort.TabIndex = 1
        Me.sshSmtpLocalPort.Text = ""
        '
        'sshSmtpAutoPort
        '
        Me.sshSmtpAutoPort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.sshSmtpAutoPort.Location = New System.Drawing.Point(248, 64)
        Me.sshSmtpAutoPort.Name = "sshSmtpAutoPort"
        Me.sshSmtpAutoPort.TabIndex = 2
        Me.sshSmtpAutoPort.Text = "自動設定"
        '
        'sshSetting
        '
        Me.sshSetting.Controls.Add(Me.OnOneConection)
        Me.sshSetting.Controls.Add(Me.OffOneConection)
        Me.sshSetting.Controls.Add(Me.sshHost)
        Me.sshSetting.Controls.Add(Me.Label12)
        Me.sshSetting.Controls.Add(Me.sshPort)
        Me.sshSetting.Controls.Add(Me.sshId)
        Me.sshSetting.Controls.Add(Me.sshPass)
        Me.sshSetting.Controls.Add(Me.Label13)
        Me.sshSetting.Controls.Add(Me.Label14)
        Me.sshSetting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.sshSetting.Location = New System.Drawing.Point(16, 72)
        Me.sshSetting.Name = "sshSetting"
        Me.sshSetting.Size = New System.Drawing.Size(392, 152)
        Me.sshSetting.TabIndex = 1
        Me.sshSetting.TabStop = False
        Me.sshSetting.Text = "SSHサーバ設定"
        '
        'OnOneConection
        '
        Me.OnOneConection.Checked = True
        Me.OnOneConection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OnOneConection.Location = New System.Drawing.Point(48, 112)
        Me.OnOneConection.Name = "OnOneConection"
        Me.OnOneConection.Size = New System.Drawing.Size(280, 16)
        Me.OnOneConection.TabIndex = 7
        Me.OnOneConection.TabStop = True
        Me.OnOneConection.Text = "UsefulMailer起動時にSSHログインする。(推奨)"
        '
        'OffOneConection
        '
        Me.OffOneConection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OffOneConection.Location = New System.Drawing.Point(48, 128)
        Me.OffOneConection.Name = "OffOneConection"
        Me.OffOneConection.Size = New System.Drawing.Size(280, 16)
        Me.OffOneConection.TabIndex = 6
        Me.OffOneConection.Text = "メールの送受信のたびにSSHログインする"
        '
        'sshHost
        '
        Me.sshHost.Location = New System.Drawing.Point(88, 24)
        Me.sshHost.Name = "sshHost"
        Me.sshHost.Size = New System.Drawing.Size(232, 19)
        Me.sshHost.TabIndex = 1
        Me.sshHost.Text = ""
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 23)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "サーバ名："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sshPort
        '
        Me.sshPort.Location = New System.Drawing.Point(328, 24)
        Me.sshPort.Name = "sshPort"
        Me.sshPort.Size = New System.Drawing.Size(48, 19)
        Me.sshPort.TabIndex = 1
        Me.sshPort.Text = ""
        '
        'sshId
        '
        Me.sshId.Location = New System.Drawing.Point(128, 48)
        Me.sshId.Name = "sshId"
        Me.sshId.Size = New System.Drawing.Size(144, 19)
        Me.sshId.TabIndex = 1
        Me.sshId.Text = ""
        '
        'sshPass
        '
        Me.sshPass.Location = New System.Drawing.Point(128, 72)
        Me.sshPass.Name = "sshPass"
        Me.sshPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.sshPass.Size = New System.Drawing.Size(144, 19)
        Me.sshPass.TabIndex = 1
        Me.sshPass.Text = ""
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(56, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 23)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "ユーザ名："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Location = New System.Drawing.Point(56, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 23)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "パスワード："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pop3Forward
        '
        Me.pop3Forward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pop3Forward.Location = New System.Drawing.Point(24, 16)
        Me.pop3Forward.Name = "pop3Forward"
        Me.pop3Forward.Size = New System.Drawing.Size(352, 24)
        Me.pop3Forward.TabIndex = 0
        Me.pop3Forward.Text = "メール受信時(POP3)に使用する"
        '
        'smtpForward
        '
        Me.smtpForward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.smtpForward.Location = New System.Drawing.Point(24, 40)
        Me.smtpForward.Name = "smtpForward"
        Me.smtpForward.Size = New System.Drawing.Size(352, 24)
        Me.smtpForward.TabIndex = 0
        Me.smtpForward.Text = "メール送信時(SMTP)に使用する"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.MailCheckSetting)
        Me.TabPage3.Controls.Add(Me.checkmail)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(424, 351)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "メールチェック機能"
        '
        'MailCheckSetting
        '
        Me.MailCheckSetting.Controls.Add(Me.Label17)
        Me.MailCheckSetting.Controls.Add(Me.interval)
        Me.MailCheckSetting.Controls.Add(Me.apop1)
        Me.MailCheckSetting.Controls.Add(Me.Label3)
        Me.MailCheckSetting.Controls.Add(Me.Label4)
        Me.MailCheckSetting.Controls.Add(Me.pop3ID)
        Me.MailCheckSetting.Controls.Add(Me.pop3PASS)
        Me.MailCheckSetting.Controls.Add(Me.Label5)
        Me.MailCheckSetting.Controls.Add(Me.readMail)
        Me.MailCheckSetting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MailCheckSetting.Location = New System.Drawing.Point(8, 64)
        Me.MailCheckSetting.Name = "MailCheckSetting"
        Me.MailCheckSetting.Size = New System.Drawing.Size(392, 184)
        Me.MailCheckSetting.TabIndex = 3
        Me.MailCheckSetting.TabStop = False
        Me.MailCheckSetting.Text = "メールチェック機能の設定"
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Location = New System.Drawing.Point(16, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(160, 23)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "受信(POP3)サーバの設定"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.ApopLocalPortSetting)
        Me.TabPage4.Controls.Add(Me.ApopForward)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(424, 351)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "APOP認証機能"
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label18.Location = New System.Drawing.Point(16, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(392, 32)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "※SSHポートフォワーディング機能を使用する場合、ローカルポートの設定はSSHポートフォワーディング機能で設定したポート番号が優先さ" & _
        "せます。"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Setting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(448, 430)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(456, 464)
        Me.MinimumSize = New System.Drawing.Size(456, 464)
        Me.Name = "Setting"
        Me.Text = "UsefulMailer--アカウント設定"
        Me.ApopLocalPortSetting.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.mailerSetting.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.sshLocalPortSetting.ResumeLayout(False)
        Me.sshSetting.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.MailCheckSetting.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
