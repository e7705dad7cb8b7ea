Option Explicit On 

Imports System
Imports System.Text
Imports System.Collections
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.IO


''' <summary>
''' Stores a list of Account objects in a Shift_JIS text file of Key=Value lines, one block of lines
''' per account, and restores them from it. The two password fields are encrypted and Base64-encoded
''' on write and reversed on read. Every other value is written as plain text.
''' </summary>
Public Class AccountFile

    ''' <summary>
    ''' Appends one account's block to the end of the file. FileMode.Append creates the file when it
    ''' is missing and leaves existing accounts in place. Any failure, including the exception
    ''' rethrown by printItem, is shown in a warning box instead of reaching the caller.
    ''' </summary>
    Public Sub AddAccount(ByRef account As Account, ByVal filename As String)
        Dim fileStream As FileStream
        Dim fileWriter As StreamWriter


        Try

            fileStream = New FileStream(filename, FileMode.Append)

            fileWriter = New StreamWriter(fileStream, System.Text.Encoding.GetEncoding("shift_jis"))

            printItem(account, fileWriter)

        Catch ex As Exception
            MessageBox.Show("設定ファイル(" + filename + ")に書き込めませんでした", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' The null checks cover a failure while opening, when the writer or the stream was
            ' never assigned.
            If Not fileWriter Is Nothing Then
                fileWriter.Close()
            End If
            If Not fileStream Is Nothing Then
                fileStream.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the whole file from the list. FileMode.Create truncates an existing file, so
    ''' accounts that are not in the list are dropped. If a write fails partway, the file keeps only
    ''' the blocks written before the failure.
    ''' </summary>
    Public Sub SaveAll(ByRef array As ArrayList, ByVal filename As String)
        Dim fileStream As FileStream
        Dim fileWriter As StreamWriter
        Try

            fileStream = New FileStream(filename, FileMode.Create)

            fileWriter = New StreamWriter(fileStream, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim i As Integer
            ' Elements are written in list order. Each element is converted to Account for
            ' printItem, so an element of another type fails the conversion and ends the save with
            ' the warning.
            For i = 0 To array.Count - 1
                printItem(array.Item(i), fileWriter)
            Next

        Catch ex As Exception
            MessageBox.Show("設定ファイル(" + filename + ")に書き込めませんでした", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally

            If Not fileWriter Is Nothing Then
                fileWriter.Close()
            End If
            If Not fileStream Is Nothing Then
                fileStream.Close()
            End If


        End Try

    End Sub

    ''' <summary>
    ''' Writes the 20 lines of one account in a fixed order. AccountName must stay first because
    ''' LoadAccount starts a new account on it. LocalPOP3Port must stay last because LoadAccount
    ''' adds the account to its list only when it reads that key. Booleans come out of ToString as
    ''' "True" or "False", the exact spellings LoadAccount accepts.
    ''' </summary>
    Private Sub printItem(ByRef account As Account, ByRef fileWriter As StreamWriter)
        ' No.Iterm
        'AccountName
        'PopMailServer
        'PopServerPort
        'SmtpMailServer
        'SmtpServerPort
        'SSHServer
        'SSHServerPort
        'APOP
        'SshOneConection
        'MailCheck
        'CheckInterval
        'NoReadMail
        'Pop3ID
        'Pop3Pass
        'SshID
        'SshPass
        'ApopForward
        'SshSMTPForward
        'SshPOP3Forward

        Try
            fileWriter.Write("AccountName=" + account.getMailAddr + vbCrLf)
            fileWriter.Write("PopMailServer=" + account.getPop3Host + vbCrLf)
            fileWriter.Write("PopServerPort=" + account.getPop3Port.ToString() + vbCrLf)
            fileWriter.Write("SmtpMailServer=" + account.getSmtpHost + vbCrLf)
            fileWriter.Write("SmtpServerPort=" + account.getSmtpPort.ToString() + vbCrLf)
            fileWriter.Write("SSHServer=" + account.getSSHHost + vbCrLf)
            fileWriter.Write("SSHServerPort=" + account.getSSHPort.ToString() + vbCrLf)
            fileWriter.Write("APOP=" + account.getApop.ToString() + vbCrLf)
            fileWriter.Write("SshOneConection=" + account.getSshOneConection.ToString() + vbCrLf)
            fileWriter.Write("MailCheck=" + account.getCheckMail.ToString() + vbCrLf)
            fileWriter.Write("CheckInterval=" + account.getInterval.ToString() + vbCrLf)
            fileWriter.Write("NoReadMail=" + account.getNoReadMail.ToString() + vbCrLf)
            fileWriter.Write("Pop3ID=" + account.getPop3ID + vbCrLf)
            ' Only the two passwords go through DESEncord. The Base64 text can end in "=", and
            ' LoadAccount keeps it because it splits each line at the first "=" only.
            fileWriter.Write("Pop3Pass=" + DESEncord(account.getPop3Pass) + vbCrLf)
            fileWriter.Write("SshID=" + account.getsshID + vbCrLf)
            fileWriter.Write("SshPass=" + DESEncord(account.getsshPass) + vbCrLf)
            fileWriter.Write("ApopForward=" + account.getApopForward.ToString() + vbCrLf)
            fileWriter.Write("SshSMTPForward=" + account.getSMTPForward.ToString() + vbCrLf)
            fileWriter.Write("SshPOP3Forward=" + account.getPOP3Forward.ToString() + vbCrLf)
            fileWriter.Write("LocalSMTPPort=" + account.getLocalSMTPPort.ToString() + vbCrLf)
            fileWriter.Write("LocalPOP3Port=" + account.getLocalPOP3Port.ToString() + vbCrLf)
            ' Flushing after each account pushes the buffered text through to the file stream
            ' before the writer is closed.
            fileWriter.Flush()

        Catch ex As System.Exception
            ' Any write failure is replaced by a plain Exception, which the calling method's Catch
            ' turns into its warning box.
            Throw New Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the file line by line and adds one Account to the list for each complete block. An
    ''' AccountName line creates a new Account, a LocalPOP3Port line adds it to the list, and
    ''' unknown keys are skipped. Any error stops the read with a warning, and accounts already
    ''' added stay in the list.
    ''' </summary>
    Public Sub LoadAccount(ByVal filename As String, ByRef array As ArrayList)
        Dim fileReader As StreamReader
        Dim fileStream As FileStream
        Dim account As Account

        Try

            fileStream = New FileStream(filename, FileMode.Open)
            fileReader = New StreamReader(fileStream, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim readString As String
            Dim splitChar(0) As Char
            splitChar(0) = "="
            Dim itemName As String

            readString = fileReader.ReadLine()
            ' Visual Basic compares Nothing as an empty string here. The loop therefore stops at
            ' the end of the file and also at the first empty line.
            While readString <> Nothing
                Dim readSplit(2) As String
                ' A count of 2 cuts each line only at the first "=", so "Pop3Pass=ab+c==" gives
                ' "Pop3Pass" and "ab+c==". A line with no "=" yields a single element, so reading
                ' readSplit(1) for a known key fails and ends the load.
                readSplit = readString.Split(splitChar, 2)
                itemName = readSplit(0)
                If itemName = "AccountName" Then
                    account = New Account
                    account.setMailAddr(readSplit(1))
                ElseIf itemName = "PopMailServer" Then
                    ' A key other than AccountName that appears before any AccountName line finds
                    ' account still Nothing. The call then fails and ends the load with the read
                    ' warning.
                    account.setPop3Host(readSplit(1))
                ElseIf itemName = "PopServerPort" Then
                    ' Convert.ToInt32 throws FormatException for text such as "abc", which leads
                    ' to the content-error message. A number too large for Integer throws
                    ' OverflowException and gets the general read message instead.
                    account.setPop3Port(Convert.ToInt32(readSplit(1)))
                ElseIf itemName = "SmtpMailServer" Then
                    account.setSmtpHost(readSplit(1))
                ElseIf itemName = "SmtpServerPort" Then
                    account.setSmtpPort(Convert.ToInt32(readSplit(1)))
                ElseIf itemName = "SSHServer" Then
                    account.setSSHHost(readSplit(1))
                ElseIf itemName = "SSHServerPort" Then
                    account.setSSHPort(Convert.ToInt32(readSplit(1)))

                ElseIf itemName = "APOP" Then
                    If readSplit(1).Equals("True") Then
                        account.setApop(True)
                    ElseIf readSplit(1).Equals("False") Then
                        account.setApop(False)
                    Else
                        ' Boolean values must match "True" or "False" exactly, including case. Any
                        ' other text is treated as a content error.
                        Throw New FormatException
                    End If

                ElseIf itemName = "SshOneConection" Then
                    If readSplit(1).Equals("True") Then
                        account.setSshOneConection(True)
                    ElseIf readSplit(1).Equals("False") Then
                        account.setSshOneConection(False)
                    Else
                        Throw New FormatException
                    End If

                ElseIf itemName = "MailCheck" Then
                    ' Unlike the other flags, MailCheck accepts other text without an error. It
                    ' leaves the current value, which is True on a fresh Account.
                    If readSplit(1).Equals("True") Then
                        account.setCheckMail(True)
                    ElseIf readSplit(1).Equals("False") Then
                        account.setCheckMail(False)
                    End If
                ElseIf itemName = "CheckInterval" Then
                    account.setInterVal(Convert.ToInt32(readSplit(1)))
                ElseIf itemName = "NoReadMail" Then
                    If readSplit(1).Equals("True") Then
                        account.setNoReadMail(True)
                    ElseIf readSplit(1).Equals("False") Then
                        account.setNoReadMail(False)
                    Else
                        Throw New FormatException
                    End If
                ElseIf itemName = "Pop3ID" Then
                    account.setPop3ID(readSplit(1))
                ElseIf itemName = "Pop3Pass" Then
                    ' A password that is not valid Base64 raises FormatException and shows the
                    ' content-error message. A failure inside the cipher shows the general read
                    ' message instead.
                    account.setPop3Pass(DESDecord(readSplit(1)))
                ElseIf itemName = "SshID" Then
                    account.setSshID(readSplit(1))
                ElseIf itemName = "SshPass" Then
                    account.setSshPass(DESDecord(readSplit(1)))
                ElseIf itemName = "ApopForward" Then
                    If readSplit(1).Equals("True") Then
                        account.setApopForward(True)
                    ElseIf readSplit(1).Equals("False") Then
                        account.setApopForward(False)
                    Else
                        Throw New FormatException
                    End If
                ElseIf itemName = "SshSMTPForward" Then
                    If readSplit(1).Equals("True") Then
                        account.setSMTPForward(True)
                    ElseIf readSplit(1).Equals("False") Then
                        account.setSMTPForward(False)
                    Else
                        Throw New FormatException
                    End If

                ElseIf itemName = "SshPOP3Forward" Then
                    If readSplit(1).Equals("True") Then
                        account.setPOP3Forward(True)
                    ElseIf readSplit(1).Equals("False") Then
                        account.setPOP3Forward(False)
                    Else
                        Throw New FormatException
                    End If

                ElseIf itemName = "LocalSMTPPort" Then
                    account.setLocalSMTPPort(Convert.ToInt32(readSplit(1)))
                ElseIf itemName = "LocalPOP3Port" Then
                    account.setLocalPOP3Port(Convert.ToInt32(readSplit(1)))
                    ' Adding the account here makes LocalPOP3Port the end marker of a block. A
                    ' block without this line is never added, and the next AccountName line
                    ' replaces it with a new Account.
                    array.Add(account)
                End If

                readString = fileReader.ReadLine()

            End While
        Catch ex As FormatException
            MessageBox.Show("設定ファイルの内容にエラーがあります。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Catch ex As Exception
            MessageBox.Show("設定ファイル(" + filename + ")から読み込めませんでした。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            ' Closing has its own Try because either object may still be Nothing when opening the
            ' file failed. Errors from closing are ignored.
            Try
                fileReader.Close()
                fileStream.Close()
            Catch ex As Exception

            End Try
        End Try
    End Sub


    ''' <summary>
    ''' Encrypts the ASCII bytes of the text with the default symmetric algorithm from
    ''' SymmetricAlgorithm.Create and two fixed byte arrays. It returns Base64 so the result fits on
    ''' one text line.
    ''' </summary>
    Private Function DESEncord(ByRef sorce As String) As String
        Dim cs As CryptoStream
        Dim source As Byte()
        Dim key As Byte()
        Dim iv As Byte()
        Dim ms As MemoryStream
        Dim des As SymmetricAlgorithm
        des = SymmetricAlgorithm.Create
        key = Encoding.ASCII.GetBytes("REPLACE_WITH_KEY")
        iv = Encoding.ASCII.GetBytes("REPL_IV8")
        ms = New MemoryStream
        ' DESDecord passes the same two arrays in the same order, which keeps the two methods
        ' inverse to each other. Changing either call on its own makes files written earlier
        ' unreadable.
        cs = New CryptoStream(ms, des.CreateEncryptor(iv, key), CryptoStreamMode.Write)

        source = Encoding.ASCII.GetBytes(sorce)
        cs.Write(source, 0, source.Length)
        ' FlushFinalBlock writes the padded last block. Without it, the trailing bytes would be
        ' missing from ms.
        cs.FlushFinalBlock()
        cs.Flush()
        cs.Close()
        ms.Close()

        ' MemoryStream.ToArray still returns the contents after the stream has been closed.
        Return Convert.ToBase64String(ms.ToArray())

    End Function

    ''' <summary>
    ''' Reverses DESEncord by turning the Base64 text into bytes, decrypting them with the same
    ''' algorithm and arrays, and reading the result back as ASCII. Text that was not produced this
    ''' way throws, and LoadAccount reports the error.
    ''' </summary>
    Private Function DESDecord(ByRef sorce As String) As String
        Dim cs As CryptoStream
        Dim source As Byte()
        Dim key As Byte()
        Dim iv As Byte()
        Dim ms As MemoryStream
        Dim des As SymmetricAlgorithm
        des = SymmetricAlgorithm.Create
        key = Encoding.ASCII.GetBytes("REPLACE_WITH_KEY")
        iv = Encoding.ASCII.GetBytes("REPL_IV8")
        ms = New MemoryStream
        cs = New CryptoStream(ms, des.CreateDecryptor(iv, key), CryptoStreamMode.Write)

        source = Convert.FromBase64String(sorce)
        cs.Write(source, 0, source.Length)
        ' Here the padding of the last block is checked and removed. Damaged text or different
        ' arrays make decryption fail at this point.
        cs.FlushFinalBlock()
        cs.Flush()
        cs.Close()
        ms.Close()

        Return Encoding.ASCII.GetString(ms.ToArray())

    End Function

End Class
