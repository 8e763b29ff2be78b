Imports System.Text.RegularExpressions

Public Class MailTests
    Private Shared Sub MailSettings(smtp As SmtpSink, admin As String)
        db_Query("UPDATE config_table SET mail_flg = 1, from_add = @p0, host = '127.0.0.1', port = @p1, admin_address = @p2 WHERE ID = 1", True, "shutai@example.com", smtp.Port.ToString, admin)
    End Sub

    <Fact>
    Public Sub StampMailsTheMemberAndShowsWhenSendingFails()
        Using smtp As New SmtpSink
            Ui.Run(Sub()
                       MailSettings(smtp, "")
                       db_Query("INSERT INTO user_table(user_id,user_name,card_id,user_enable,mail_enable,mail_address,message) VALUES('u1','山田','AAAA000000000001',1,1,'yamada@example.com',''),('u2','鈴木','AAAA000000000002',1,1,'suzuki@example.com','')", True)
                       Dim main = Ui.Main()
                       Dim shown As New List(Of String)
                       ' Only non-empty texts are recorded, so clearing msg2 between stamps adds
                       ' no entries.
                       AddHandler main.msg2.TextChanged, Sub() If main.msg2.Text <> "" Then shown.Add(main.msg2.Text)
                       Ui.PutCard("AAAA000000000001")
                       Ui.WaitFor(Function() shown.Count = 1)
                       ' Stopping the sink after the first stamp makes the second member's mail
                       ' fail.
                       smtp.Dispose()
                       Ui.PutCard("AAAA000000000002")
                       Ui.WaitFor(Function() shown.Count = 2)
                       ' The second stamp is expected to show the mail-failure text instead of a
                       ' greeting, yet the next check still expects both stamps in the history
                       ' table.
                       Assert.Equal({"おはようございます", "[メール送信失敗]"}, shown)
                       Assert.Equal(2, db_select("SELECT * FROM rireki_table").Rows.Count)
                   End Sub)
            ' Single also asserts that the sink received exactly one mail, the first member's.
            Dim mail = smtp.Received.Single()
            Assert.Contains("RCPT TO:<yamada@example.com>", mail)
            Assert.Contains("Subject: 出勤退勤システム_簡易版", mail)
            ' The body is expected to carry the member's name followed by the stamp type in
            ' brackets.
            Assert.Contains("山田さん [出勤]", mail)
        End Using
    End Sub

    <Fact>
    Public Sub HistoryCsvIsMailedToTheAdministrator()
        Using smtp As New SmtpSink
            Ui.Run(Sub()
                       MailSettings(smtp, "")
                       db_Query("INSERT INTO rireki_table(user_id,user_name,stamp_type,stamp_date,stamp_id) VALUES('u1','山田','出勤',@p0,'ID')", True, Now)
                       Dim main = Ui.Main()
                       Ui.OnOpen(Of maneg)(Sub(f)
                                               ' With the administrator address still empty, this
                                               ' first click is expected to give the not-configured
                                               ' message.
                                               f.Button2.PerformClick()
                                               ' The address is set while the window is open, and
                                               ' the next opening is expected to use it.
                                               MailSettings(smtp, "admin@example.com")
                                               f.Close()
                                           End Sub)
                       main.Button6.PerformClick()
                       Ui.OnOpen(Of maneg)(Sub(f)
                                               ' Reply("Yes") is set before the click that asks for
                                               ' confirmation.
                                               Ui.Reply("Yes")
                                               f.Button2.PerformClick()
                                               f.Close()
                                           End Sub)
                       main.Button6.PerformClick()
                       Assert.Equal({"送信先管理者メールアドレスまたは、メール設定されてません", "admin@example.com宛に送りますか？", "送信しました。"}, Ui.Messages)
                   End Sub)
            Dim mail = smtp.Received.Single()
            Assert.Contains("RCPT TO:<admin@example.com>", mail)
            Assert.Contains("Subject: 【出勤退勤システム】", mail)
            ' The attachment name is the history prefix plus fourteen digits, and the saved file
            ' of that name must match the mail's base64 once line breaks are removed, because MIME
            ' wraps base64 over lines.
            Dim name = Regex.Match(mail, "filename=""(履歴\d{14}\.csv)""").Groups(1).Value
            Assert.Contains(Convert.ToBase64String(File.ReadAllBytes(Ui.Dir & "csv" & Path.DirectorySeparatorChar & name)), mail.Replace(vbCrLf, ""))
        End Using
    End Sub
End Class
