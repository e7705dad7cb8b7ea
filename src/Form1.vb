' Main window of a mail helper that runs one background Service per configured account. On load it
' exits if another process with the same name is running, then StartService reads Account.dat into
' accountList, starts a Service for each account and adds one ListView row per account. When
' accounts change through the wizard or the settings dialog, StopService and then StartService
' run, so both lists are rebuilt from the file. Menu and button handlers also hide or show the
' window, show version info and help, or end the process.
Option Strict On
Option Explicit On
Imports System.Resources
Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#Region " 変数の宣言 "

    ''' <summary>
    ''' Filled by StartService in the same order as accountList; StopService walks it to stop every
    ''' running Service.
    ''' </summary>
    Private serviceList As ArrayList
    Private accountList As ArrayList

#End Region

    ''' <summary>
    ''' The wizard's result is ignored: services are always stopped and restarted, so whatever it
    ''' saved to Account.dat takes effect.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        Dim frmWizard As New Wizard1


        frmWizard.ShowDialog()

        Call StopService()
        Call StartService()


    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim thisProcess As String
        Dim existsProcess() As Process

        'すでに起動しているかチェック
        thisProcess = Process.GetCurrentProcess.ProcessName
        existsProcess = Process.GetProcessesByName(thisProcess)
        ' The returned array includes this process, so one instance gives UBound 0 and a second
        ' instance gives UBound 1.
        If UBound(existsProcess) > 0 Then
            MessageBox.Show("UserfulMailerは同時に複数起動できません。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Application.Exit()
            Return
        End If

        Call StartService()

        ' With no accounts the window is shown and the wizard opens at once; otherwise Timer1_Tick
        ' hides the window after its first tick.
        If accountList.Count < 1 Then
            Me.Visible = True
            MenuItem8_Click(Nothing, Nothing)
        Else
            Timer1.Enabled = True
            Dim f As New VerInfo
            f.Timer1.Enabled = True
            f.Show()
        End If

    End Sub

    Private Sub Form1_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Exceptions from stopping services are swallowed so closing still completes.
        Try
            Call StopService()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces both lists without stopping old services, so callers that already started services
    ''' must call StopService first.
    ''' </summary>
    Private Sub StartService()


        'アカウントファイルの読み込み
        accountList = New ArrayList
        Dim accountFile As New AccountFile
        accountFile.LoadAccount("Account.dat", accountList)
        ListView1.Items.Clear()

        serviceList = New ArrayList
        Dim i As Integer

        ' Rows are added in accountList order, so ListView index i matches accountList index i,
        ' which MenuItem7_Click depends on.
        For i = 0 To accountList.Count - 1
            Dim a As Account = CType(accountList.Item(i), Account)
            Call SetListBox(a)
            Dim s As Service = New Service(a)
            serviceList.Add(s)
            s.StartService()
        Next i

    End Sub

    Private Sub StopService()

        Dim i As Integer
        For i = 0 To serviceList.Count - 1
            Dim s As Service = CType(serviceList.Item(i), Service)
            s.StopService()
        Next i

    End Sub


    ''' <summary>
    ''' Builds a six-column row: address, check state, forwarding pair, APOP, local POP3 port and
    ''' local SMTP port.
    ''' </summary>
    Private Sub SetListBox(ByRef account As Account)

        Dim listString() As String
        Dim listItem As ListViewItem
        Dim pS As String
        Dim mailC As String
        Dim apopF As String

        If account.getCheckMail Then
            mailC = "　○(" & CStr(account.getInterval) & "分)"
        Else
            mailC = "　×"
        End If

        ' P marks POP3 forwarding and S marks SMTP forwarding; POP3 on with SMTP off gives "Ｐ・×".
        If account.getPOP3Forward And account.getSMTPForward Then
            pS = "Ｐ・Ｓ"
        ElseIf account.getPOP3Forward And Not account.getSMTPForward Then
            pS = "Ｐ・×"
        ElseIf Not account.getPOP3Forward And account.getSMTPForward Then
            pS = "×・Ｓ"
        Else
            pS = "×・×"
        End If

        If account.getApopForward Then
            apopF = "　○"
        Else
            apopF = "　×"
        End If

        Dim pop3, smtp As String
        ' A port of 0 is treated as not set and shown as ×.
        If account.getLocalPOP3Port <> 0 Then
            pop3 = CStr(account.getLocalPOP3Port)
        Else
            pop3 = "　×"
        End If
        If account.getLocalSMTPPort <> 0 Then
            smtp = CStr(account.getLocalSMTPPort)
        Else
            smtp = "　×"
        End If
        listString = New String() {account.getMailAddr, mailC, pS, apopF, pop3, smtp}
        listItem = New ListViewItem(listString)
        ListView1.Items.Add(listItem)

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click

        Dim listViewSelect As ListView.SelectedIndexCollection = ListView1.SelectedIndices
        Dim result As DialogResult

        If listViewSelect.Count = 0 Then
            MessageBox.Show("設定を変更するアカウントを選択してください。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Only the first selected row is edited, and its index is used directly as the accountList
        ' index.
        Dim frmSetting As New Setting(accountList, listViewSelect.Item(0))

        result = frmSetting.ShowDialog
        ' Setting never closes with OK: OK, Cancel and delete all end in Me.Close (Cancel), so
        ' Account.dat is reloaded and the services restart with what it holds after each of them.
        If result <> DialogResult.OK Then
            Call StopService()
            Call StartService()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        MenuItem7_Click(Nothing, Nothing)

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        ' The tray icon is disposed first because End terminates the process immediately.
        NotifyIcon1.Dispose()
        End
        Form1_Closed(Nothing, Nothing)

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        NotifyIcon1.Dispose()
        End
        Form1_Closed(Nothing, Nothing)

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        ' Hides the window without stopping the services.
        Me.Visible = False

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click

        Me.Visible = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Visible = False

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        Dim verInfoForm As New VerInfo
        verInfoForm.ShowDialog()

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        Call MenuItem6_Click(Nothing, Nothing)

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Help.ShowHelp(Me, "UsefulMailer.CHM")
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Runs once after startup because the timer disables itself.
        Me.Visible = False
        Timer1.Enabled = False

    End Sub
End Class
