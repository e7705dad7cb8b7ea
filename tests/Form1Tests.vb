Imports Xunit

Public Class Form1Tests

    <Fact>
    Public Sub StartListsEachAccountInSixColumnsAndStartsItsServices()
        ' Form1 reads Account.dat from the current folder, so a fresh folder gives it only the
        ' accounts saved below.
        EnterWorkFolder()
        Dim peer As New MailPeer(Pop3Greeting, AddressOf Pop3Answer)
        Dim relayPort As Integer = FreePort()
        Dim relayed As New Account
        relayed.setMailAddr("taro@example.com")
        relayed.setPop3Host("127.0.0.1")
        relayed.setPop3Port(peer.Port)
        ' The first account has mail checking off and an APOP relay on its local port; the second
        ' keeps the other defaults apart from its relay turned off.
        relayed.setCheckMail(False)
        relayed.setLocalPOP3Port(relayPort)
        Dim checked As New Account
        checked.setMailAddr("hanako@example.com")
        checked.setApopForward(False)
        Call New AccountFile().SaveAll(New ArrayList({relayed, checked}), "Account.dat")

        Dim form As New Form1
        form.Show()
        Try
            Dim rows As ListView.ListViewItemCollection = CType(Find(form, "ListView1"), ListView).Items
            Assert.Equal(2, rows.Count)
            ' Each row has six cell texts, the mail address first; the first account's fifth cell
            ' holds its local POP3 port.
            Assert.Equal({"taro@example.com", "　×", "×・×", "　○", relayPort.ToString, "　×"}, Texts(rows(0)))
            Assert.Equal({"hanako@example.com", "　○(10分)", "×・×", "　×", "　×", "　×"}, Texts(rows(1)))
            ' The first account's APOP relay listens on its local port and reaches its POP3 server.
            Dim client As New MailClient(relayPort)
            ' The peer's greeting reaching the client unchanged shows that the relay forwarded the
            ' connection.
            Assert.Equal(Pop3Greeting, client.ReadLine())
            client.Close()
        Finally
            form.Close()
            peer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' SubItems starts with the item's own text, so the array holds the address followed by the
    ''' other five columns.
    ''' </summary>
    Private Function Texts(ByVal row As ListViewItem) As String()
        Dim result As New List(Of String)
        For Each cell As ListViewItem.ListViewSubItem In row.SubItems
            result.Add(cell.Text)
        Next
        Return result.ToArray()
    End Function

End Class
