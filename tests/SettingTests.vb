Imports System.Linq
Imports Xunit

Public Class SettingTests

    ''' <summary>
    ''' Uses a fresh working folder and saves two accounts to Account.dat, returning the same list
    ''' for Setting to edit.
    ''' </summary>
    Private Function SaveTwoAccounts() As ArrayList
        EnterWorkFolder()
        Dim list As New ArrayList
        For Each address As String In {"taro@example.com", "hanako@example.com"}
            Dim a As New Account
            a.setMailAddr(address)
            a.setPop3Host("pop.example.com")
            a.setSmtpHost("smtp.example.com")
            a.setPop3ID_Pass("user", "pop3-secret", False)
            a.setApopForward(False)
            list.Add(a)
        Next
        Call New AccountFile().SaveAll(list, "Account.dat")
        Return list
    End Function

    <Fact>
    Public Sub OkSavesTheChangedFieldToAccountDat()
        Dim list As ArrayList = SaveTwoAccounts()
        ' Index 1 selects the second account, which the mail field is then checked against.
        Dim setting As New Setting(list, 1)
        setting.Show()
        Assert.Equal("hanako@example.com", Find(setting, "mail").Text)
        Find(setting, "pop3Host").Text = "pop2.example.com"
        ' Button1 is OK; it saves the whole list, so the other account is written back too.
        CType(Find(setting, "Button1"), Button).PerformClick()

        Dim saved As ArrayList = LoadAccounts()
        Assert.Equal(2, saved.Count)
        ' Only the edited account's host changes; the first keeps its old value.
        Assert.Equal("pop2.example.com", CType(saved(1), Account).getPop3Host)
        Assert.Equal("pop.example.com", CType(saved(0), Account).getPop3Host)
    End Sub

    <Fact>
    Public Sub OkWarnsOfAPortOrIntervalThatIsNoNumber()
        Dim list As ArrayList = SaveTwoAccounts()
        Dim setting As New Setting(list, 1)
        setting.Show()
        Dim ok As Button = CType(Find(setting, "Button1"), Button)
        ' A port that is not a number gives exactly one warning per click of OK.
        Find(setting, "pop3Port").Text = "abc"
        Assert.Equal(1, MessageBoxesShownBy(AddressOf ok.PerformClick))
        Find(setting, "pop3Port").Text = "110"
        ' With the port fixed, an empty interval is rejected the same way.
        Find(setting, "interval").Text = ""
        Assert.Equal(1, MessageBoxesShownBy(AddressOf ok.PerformClick))
        ' The dialog stays open after each warning, so nothing has been saved or closed.
        Assert.True(setting.Visible)
        setting.Close()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheAccountFromAccountDat()
        Dim list As ArrayList = SaveTwoAccounts()
        ' Button4 deletes the account at index 0 and saves the list without it.
        Dim setting As New Setting(list, 0)
        setting.Show()
        CType(Find(setting, "Button4"), Button).PerformClick()

        Dim saved As ArrayList = LoadAccounts()
        Assert.Equal(1, saved.Count)
        Assert.Equal("hanako@example.com", CType(saved(0), Account).getMailAddr)
    End Sub

    ''' <summary>Acts on the Setting dialog that Form1 is about to open, once it shows, from the dialog's own message loop.</summary>
    Private Sub WhenSettingOpens(ByVal action As Action(Of Setting))
        ' Polls every 50 ms for a visible Setting dialog and acts on the first one found.
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  Dim setting As Setting = Application.OpenForms.OfType(Of Setting)().FirstOrDefault(Function(f) f.Visible)
                                  If setting Is Nothing Then Return
                                  ' Stopped before the action runs, so the action is called once
                                  ' even if it closes the dialog.
                                  poll.Stop()
                                  action(setting)
                              End Sub
        poll.Start()
    End Sub

    <Fact>
    Public Sub CancelThrowsAwayTheChangesThatALaterOkWouldSave()
        Dim list As ArrayList = SaveTwoAccounts()
        Dim port As Integer = FreePort()
        ' The second account is saved with the relay on and a known port, so a later save can show
        ' whether the cancelled change leaked.
        CType(list(1), Account).setApopForward(True)
        CType(list(1), Account).setLocalPOP3Port(port)
        Call New AccountFile().SaveAll(list, "Account.dat")

        Dim form As New Form1
        form.Show()
        Try
            Dim rows As ListView = CType(Find(form, "ListView1"), ListView)
            ' The selected row decides which account Button1 on Form1 opens the dialog for.
            rows.Items(1).Selected = True
            WhenSettingOpens(Sub(setting)
                                 CType(Find(setting, "ApopForward"), CheckBox).Checked = False
                                 ' Button2 cancels after the relay box has been unchecked.
                                 CType(Find(setting, "Button2"), Button).PerformClick()
                             End Sub)
            ' PerformClick returns only after the dialog has closed, so the action registered
            ' above has run by then.
            CType(Find(form, "Button1"), Button).PerformClick()
            ' The window has hidden itself to the tray meanwhile: the user shows it again.
            form.Show()
            rows.Items(0).Selected = True
            WhenSettingOpens(Sub(setting)
                                 Find(setting, "pop3Host").Text = "pop2.example.com"
                                 CType(Find(setting, "Button1"), Button).PerformClick()
                             End Sub)
            ' OK on the first account saves every account in the list, the second included.
            CType(Find(form, "Button1"), Button).PerformClick()

            Dim saved As ArrayList = LoadAccounts()
            Assert.Equal("pop2.example.com", CType(saved(0), Account).getPop3Host)
            ' The second account keeps its relay and port, so Cancel threw its change away instead
            ' of leaving it for this later save.
            Assert.True(CType(saved(1), Account).getApopForward)
            Assert.Equal(port, CType(saved(1), Account).getLocalPOP3Port)
        Finally
            form.Close()
        End Try
    End Sub

End Class
