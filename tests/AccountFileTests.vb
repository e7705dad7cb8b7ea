Imports System.Collections
Imports System.IO
Imports Xunit

''' <summary>
''' Checks that AccountFile round-trips accounts and warns when a file cannot be written.
''' </summary>
Public Class AccountFileTests

    <Fact>
    Public Sub SaveAllThenLoadAccountGivesTheSameAccounts()
        Dim a As New Account
        a.setMailAddr("taro@example.com")
        a.setPop3Host("pop.example.com")
        a.setPop3ID_Pass("taro", "pop3-secret", True)
        a.setSshID_Pass("sshuser", "ssh-secret")
        a.setLocalPOP3Port(10110)
        Dim list As New ArrayList
        list.Add(a)
        ' GetTempFileName creates an empty file, so SaveAll writes into an existing path.
        Dim file As String = Path.GetTempFileName()
        Dim accountFile As New AccountFile
        accountFile.SaveAll(list, file)
        Dim loaded As New ArrayList
        accountFile.LoadAccount(file, loaded)
        Assert.Equal(1, loaded.Count)
        Dim b As Account = CType(loaded(0), Account)
        Assert.Equal("taro@example.com", b.getMailAddr)
        Assert.Equal("pop3-secret", b.getPop3Pass)
        Assert.Equal("ssh-secret", b.getsshPass)
        ' The whole file is read as text to show that the POP3 password is not stored as written.
        Assert.DoesNotContain("pop3-secret", System.IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub AFileThatCannotBeOpenedGivesItsWarning()
        ' The random folder is never created, so the file cannot be opened; each call is expected
        ' to show one warning and not throw.
        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "Account.dat")
        Dim list As New ArrayList({New Account})
        Assert.Equal(1, MessageBoxesShownBy(Sub() Call New AccountFile().SaveAll(list, file)))
        Assert.Equal(1, MessageBoxesShownBy(Sub() Call New AccountFile().AddAccount(New Account, file)))
    End Sub

End Class
