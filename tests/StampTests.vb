''' <summary>
''' Checks stamping in the main window: choosing the stamp type, stamping by card, stamping from the
''' name list without a card, and reading a card into the member form. Each test runs inside Ui.Run,
''' which starts from a fresh database on the UI thread and answers dialogs. Data goes in through
''' db_Query and through the card file that Ui.PutCard writes. Results are read back from labels and
''' buttons on screen and from rireki_table through Stamps.
''' </summary>
Public Class StampTests
    Private Shared Function Stamps() As DataTable
        ' Ordering by id returns the rows in the order they were stamped.
        Return db_select("SELECT * FROM rireki_table ORDER BY id")
    End Function

    <Fact>
    Public Sub TypeButtonBecomesTheCurrentType()
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   Dim buttons = main.bottuntypelist.Controls.Cast(Of Button).ToList()
                   ' Index 1 is the second type button. Only the clicked button should turn Navy,
                   ' and the label's Text and Tag should follow it.
                   buttons(1).PerformClick()
                   Assert.Equal({Drawing.Color.LightGray, Drawing.Color.Navy, Drawing.Color.LightGray}, buttons.Select(Function(b) b.BackColor))
                   Assert.Equal("退勤", main.toriger_label.Text)
                   Assert.Equal("お疲れさまでした", main.toriger_label.Tag)
               End Sub)
    End Sub

    <Fact>
    Public Sub CardStampsAnEnabledMemberOnly()
        Ui.Run(Sub()
                   ' Five members cover each branch: u2 is disabled, u3 and u4 share one card, and
                   ' u5 has its own message.
                   db_Query("INSERT INTO user_table(user_id,user_name,card_id,user_enable,mail_enable,message) VALUES('u1','山田','0102030405060708',1,0,''),('u2','鈴木','1111111111111111',0,0,''),('u3','佐藤','2222222222222222',1,0,''),('u4','田中','2222222222222222',1,0,''),('u5','高橋','3333333333333333',1,0,'今日も一日')", True)
                   Dim main = Ui.Main()
                   Dim shown As New List(Of String)
                   Dim onScreen = Diagnostics.Stopwatch.StartNew()
                   ' Records each non-empty msg1/msg2 pair and restarts the stopwatch. Clearing
                   ' msg2 stops the watch, so ElapsedMilliseconds then holds how long that message
                   ' stayed on screen.
                   AddHandler main.msg2.TextChanged, Sub()
                                                         If main.msg2.Text <> "" Then shown.Add(main.msg1.Text & "/" & main.msg2.Text) : onScreen.Restart() Else onScreen.Stop()
                                                     End Sub
                   ' The cards are an enabled member, an enabled member with a message, the
                   ' disabled member's card and the shared card, in the order the expected
                   ' messages are listed.
                   For Each idm In {"0102030405060708", "3333333333333333", "1111111111111111", "2222222222222222"}
                       Ui.PutCard(idm)
                       Dim n = shown.Count
                       Ui.WaitFor(Function() shown.Count > n)
                       ' The range holds only if the message was cleared, stopping the watch, by
                       ' the time the wait returned, so this checks a display time of three to
                       ' four seconds.
                       Assert.InRange(onScreen.ElapsedMilliseconds, 3000, 4000)
                   Next
                   ' The two card errors leave msg1 blank, and u5 shows its own message instead of
                   ' the greeting.
                   Assert.Equal({"山田さん/おはようございます", "高橋さん/今日も一日", "/無効のカードです", "/複数のユーザーがいます"}, shown)
                   Dim rows = Stamps().Rows.Cast(Of DataRow).ToList()
                   ' Only u1 and u5 are stamped; the disabled card and the shared card write no
                   ' row.
                   Assert.Equal({"u1", "u5"}, rows.Select(Function(r) r("user_id")))
                   Assert.Equal({"山田", "出勤", "0102030405060708"}, {rows(0)("user_name"), rows(0)("stamp_type"), rows(0)("stamp_id")})
                   ' stamp_date must fall within the last minute, so it has to come from the clock
                   ' at stamp time.
                   Assert.InRange(CDate(rows(0)("stamp_date")), Now.AddMinutes(-1), Now)
               End Sub)
    End Sub

    <Fact>
    Public Sub NameListStampsWithoutCardPageByPage()
        Ui.Run(Sub()
                   ' Creates fifteen members u01 to u15, with u14 disabled; the "00" format
                   ' zero-pads the ids.
                   For i = 1 To 15
                       db_Query("INSERT INTO user_table(user_id,user_name,user_enable,mail_enable) VALUES(@p0,@p1,@p2,0)", True, "u" & i.ToString("00"), "名前" & i, If(i = 14, 0, 1))
                   Next
                   Dim main = Ui.Main()
                   ' Reads the user_id held in each button's Tag on the page currently shown.
                   Dim page = Function() main.user_listpanel.Controls.Cast(Of Button).Select(Function(b) b.Tag.ToString).ToArray()
                   ' The button toggles: showing the list stops the card reader timer, and hiding
                   ' it starts the timer again.
                   main.nocard_btns.PerformClick()
                   Assert.True(main.user_listpanel.Visible)
                   Assert.False(main.cardrd_time.Enabled)
                   ' A page holds twelve members, so page two has only u13 and u15, because u14 is
                   ' disabled.
                   Assert.Equal(Enumerable.Range(1, 12).Select(Function(i) "u" & i.ToString("00")), page())
                   Assert.Equal("u01" & vbCrLf & "名前1", main.user_listpanel.Controls(0).Text)
                   main.next_btn.PerformClick()
                   Assert.Equal({"u13", "u15"}, page())
                   main.prev_btn.PerformClick()
                   ' The second press goes back past page one, and the test expects the list to
                   ' stay on page one.
                   main.prev_btn.PerformClick()
                   Assert.Equal("u01", page()(0))
                   main.nocard_btns.PerformClick()
                   Assert.False(main.user_listpanel.Visible)
                   Assert.True(main.cardrd_time.Enabled)

                   main.nocard_btns.PerformClick()
                   ' Controls(2) is the third button, u03, since the reopened list starts again on
                   ' page one.
                   CType(main.user_listpanel.Controls(2), Button).PerformClick()
                   Assert.False(main.user_listpanel.Visible)
                   Assert.Equal("カードなし", main.nocard_btns.Text)
                   Assert.True(main.cardrd_time.Enabled)
                   Dim row = Stamps().Rows.Cast(Of DataRow).Single()
                   ' With no card, stamp_id holds "カードなし" where a card IDm would otherwise go.
                   Assert.Equal({"u03", "名前3", "出勤", "カードなし"}, {row("user_id"), row("user_name"), row("stamp_type"), row("stamp_id")})
               End Sub)
    End Sub

    <Fact>
    Public Sub MemberFormReadsTheCardOnTheReader()
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   SettingsTests.OpenSettings(main, Sub(s)
                                                        ' The step is queued before user_new is clicked, so
                                                        ' it is waiting when the entry form opens.
                                                        Ui.OnOpen(Of entry)(Sub(f)
                                                                                Ui.PutCard("0123456789ABCDEF")
                                                                                f.IDScan.PerformClick()
                                                                                Assert.Equal("0123456789ABCDEF", f.card_id.Text)
                                                                                ' A second scan with the same card still on the
                                                                                ' reader must leave the same id in place.
                                                                                f.IDScan.PerformClick()
                                                                                Assert.Equal("0123456789ABCDEF", f.card_id.Text)
                                                                                f.closebtn.PerformClick()
                                                                            End Sub)
                                                        s.user_new.PerformClick()
                                                    End Sub)
                   ' No message box may appear while the member form reads the card.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
