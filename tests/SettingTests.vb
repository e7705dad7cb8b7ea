Imports Xunit

Public Class SettingTests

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
        Dim setting As New Setting(list, 1)
        setting.Show()
        Assert.Equal("hanako@example.com", Find(setting, "mail").Text)
        Find(setting, "pop3Host").Text = "pop2.example.com"
        CType(Find(setting, "Button1"), Button).PerformClick()

        Dim saved As ArrayList = LoadAccounts()
        Assert.Equal(2, saved.Count)
        Assert.Equal("pop2.example.com", CType(saved(1), Account).getPop3Host)
        Assert.Equal("pop.example.com", CType(saved(0), Account).getPop3Host)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheAccountFromAccountDat()
        Dim list As ArrayList = SaveTwoAccounts()
        Dim setting As New Setting(list, 0)
        setting.Show()
        CType(Find(setting, "Button4"), Button).PerformClick()

        Dim saved As ArrayList = LoadAccounts()
        Assert.Equal(1, saved.Count)
        Assert.Equal("hanako@example.com", CType(saved(0), Account).getMailAddr)
    End Sub

End Class
