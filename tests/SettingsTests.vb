''' <summary>
''' Drives the user/settings screen through the main window's Button1 and checks both its dialogs
''' and what they write to the database. OpenSettings gets past the password prompt and hands the
''' open screen to each test, which then works the member, group, stamp-type, CSV-import or settings
''' part. Each test sets up the OnOpen handler for a dialog before the click that opens it.
''' Afterwards it compares the shown messages, first lines only, and the rows in user_table or
''' config_table. The last tests also check that the main window reflects saved stamp types and
''' settings.
''' </summary>
Public Class SettingsTests
    ' Opens ユーザー/設定 from the main window with the stored (empty) password and acts on it.
    Friend Shared Sub OpenSettings(main As frm_main, act As Action(Of user_settei))
        ' Both OnOpen handlers are set before Button1 is clicked, because that click opens the
        ' dialogs; act runs while the screen is open, and closebtn ends it afterwards.
        Ui.OnOpen(Of password)(Sub(f) f.entbtn.PerformClick())
        Ui.OnOpen(Of user_settei)(Sub(f)
                                      act(f)
                                      f.closebtn.PerformClick()
                                  End Sub)
        main.Button1.PerformClick()
    End Sub

    Private Shared Function Texts() As IEnumerable(Of String)
        ' Only the first line of each message, trimmed, is compared, so any lines a message has
        ' after a carriage return do not affect the checks.
        Return Ui.Messages.Select(Function(m) m.Split(vbCr)(0).Trim())
    End Function

    Private Shared Function Members() As DataTable
        ' Ordering by id keeps Rows(1) on the second member inserted.
        Return db_select("SELECT * FROM user_table ORDER BY id")
    End Function

    <Fact>
    Public Sub ScreenOpensOnlyWithTheAdminPassword()
        Ui.Run(Sub()
                   ' The password is changed before the main window is created, and the checks
                   ' below expect that new value to apply.
                   db_Query("UPDATE config_table SET admin_pass = @p0 WHERE ID = 1", True, "secret")
                   Dim main = Ui.Main()
                   Dim opened = 0
                   Ui.OnOpen(Of password)(Sub(f)
                                              f.admin_pass.Text = "wrong"
                                              f.entbtn.PerformClick()
                                          End Sub)
                   main.Button1.PerformClick()
                   Ui.OnOpen(Of password)(Sub(f)
                                              f.admin_pass.Text = "secret"
                                              f.entbtn.PerformClick()
                                          End Sub)
                   Ui.OnOpen(Of user_settei)(Sub(f)
                                                 opened += 1
                                                 f.closebtn.PerformClick()
                                             End Sub)
                   main.Button1.PerformClick()
                   ' One opening for the right password and a single error message for the wrong
                   ' one are expected.
                   Assert.Equal(1, opened)
                   Assert.Equal({"パスワードが違います"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddMemberSavesAndRefusesMissingOrTakenIds()
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   OpenSettings(main, Sub(s)
                                          Ui.OnOpen(Of entry)(Sub(f)
                                                                  Assert.Equal("新規", f.Text)
                                                                  ' An empty id is expected to be refused first, then
                                                                  ' an id without a name.
                                                                  f.entbtn.PerformClick()
                                                                  f.user_id.Text = "u1"
                                                                  f.entbtn.PerformClick()
                                                                  f.user_name.Text = "山田"
                                                                  f.card_id.Text = "0102030405060708"
                                                                  f.group_name.Text = "本社"
                                                                  ' With id and name filled the member is saved, and
                                                                  ' card and group are stored as typed.
                                                                  f.entbtn.PerformClick()
                                                              End Sub)
                                          s.user_new.PerformClick()
                                          Ui.OnOpen(Of entry)(Sub(f)
                                                                  f.user_id.Text = "u1"
                                                                  f.user_name.Text = "鈴木"
                                                                  ' The second dialog is expected to refuse the taken
                                                                  ' id, then a new id with a card already in use, and
                                                                  ' it is closed without saving.
                                                                  f.entbtn.PerformClick()
                                                                  f.user_id.Text = "u2"
                                                                  f.card_id.Text = "0102030405060708"
                                                                  f.entbtn.PerformClick()
                                                                  f.closebtn.PerformClick()
                                                              End Sub)
                                          s.user_new.PerformClick()
                                          ' Only the first member is expected to exist after both
                                          ' dialogs.
                                          Assert.Equal(1, s.user_list.Rows.Count)
                                      End Sub)
                   Assert.Equal({"ユーザーIDを入力してください", "名前を入力してください", "保存しました", "ユーザーIDが重複しています", "カードIDが重複しています"}, Texts())
                   Dim row = Members().Rows.Cast(Of DataRow).Single()
                   ' The test never sets user_enable or mail_enable, so the expected 1 and 0 are
                   ' what a new member gets.
                   Assert.Equal({"u1", "山田", "0102030405060708", "本社", "1", "0"}, {row("user_id"), row("user_name"), row("card_id"), row("group_name"), row("user_enable").ToString, row("mail_enable").ToString})
               End Sub)
    End Sub

    <Fact>
    Public Sub EditMemberLoadsSavesAndRefusesAnotherMembersCard()
        Ui.Run(Sub()
                   db_Query("INSERT INTO user_table(user_id,user_name,card_id,user_enable,mail_enable) VALUES('u1','山田','AAAA',1,0),('u2','鈴木','BBBB',1,0)", True)
                   Dim main = Ui.Main()
                   OpenSettings(main, Sub(s)
                                          ' Selecting row 1 makes the edit dialog open the second
                                          ' member.
                                          s.user_list.CurrentCell = s.user_list.Rows(1).Cells(0)
                                          Ui.OnOpen(Of entry)(Sub(f)
                                                                  Assert.Equal("編集", f.Text)
                                                                  Assert.Equal("鈴木", f.user_name.Text)
                                                                  ' The id is expected to be read-only in edit mode,
                                                                  ' so only the other fields can change.
                                                                  Assert.True(f.user_id.ReadOnly)
                                                                  f.card_id.Text = "AAAA"
                                                                  ' The other member's card is expected to be refused;
                                                                  ' after switching to an unused card the edit saves.
                                                                  f.entbtn.PerformClick()
                                                                  f.card_id.Text = "CCCC"
                                                                  f.user_name.Text = "鈴木一郎"
                                                                  f.user_enable.Checked = False
                                                                  f.entbtn.PerformClick()
                                                              End Sub)
                                          s.user_edit.PerformClick()
                                      End Sub)
                   Assert.Equal({"カードIDが重複しています", "保存しました"}, Texts())
                   Dim row = Members().Rows(1)
                   ' The expected row keeps the same id with the new name, card and disabled flag.
                   Assert.Equal({"u2", "鈴木一郎", "CCCC", "0"}, {row("user_id"), row("user_name"), row("card_id"), row("user_enable").ToString})
               End Sub)
    End Sub

    <Fact>
    Public Sub AddGroupRefusesEmptyNameAndShowsInTheMemberForm()
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   Dim groups As String() = Nothing
                   OpenSettings(main, Sub(s)
                                          Ui.OnOpen(Of grp_entry)(Sub(f)
                                                                      ' Saving with an empty group name is expected to be
                                                                      ' refused before the named group is saved.
                                                                      f.entbtn.PerformClick()
                                                                      f.user_group.Text = "営業"
                                                                      f.entbtn.PerformClick()
                                                                  End Sub)
                                          s.grp_btn.PerformClick()
                                          Ui.OnOpen(Of entry)(Sub(f)
                                                                  ' The group list is read from a newly opened member
                                                                  ' dialog, so the new group must already be offered
                                                                  ' there.
                                                                  groups = f.group_name.Items.Cast(Of String).ToArray()
                                                                  f.closebtn.PerformClick()
                                                              End Sub)
                                          s.user_new.PerformClick()
                                      End Sub)
                   Assert.Equal({"グループ名を入力してください", "保存しました"}, Texts())
                   Assert.Contains("営業", groups)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddAndEditStampTypeShowsOnTheMainWindow()
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   OpenSettings(main, Sub(s)
                                          Ui.OnOpen(Of triger_entry)(Sub(f)
                                                                         ' An empty name is expected to be refused first; the
                                                                         ' description is then saved together with the name.
                                                                         f.entbtn.PerformClick()
                                                                         f.bottun_name.Text = "休憩"
                                                                         f.discription.Text = "ごゆっくり"
                                                                         f.entbtn.PerformClick()
                                                                     End Sub)
                                          s.type_new.PerformClick()
                                          ' Row 3 is the fourth type, the one just added after the
                                          ' three the main window starts with.
                                          s.type_list.CurrentCell = s.type_list.Rows(3).Cells(0)
                                          Ui.OnOpen(Of triger_entry)(Sub(f)
                                                                         Assert.Equal("休憩", f.bottun_name.Text)
                                                                         f.bottun_name.Text = "休憩中"
                                                                         f.entbtn.PerformClick()
                                                                     End Sub)
                                          s.type_edit.PerformClick()
                                      End Sub)
                   Assert.Equal({"名前を入力してください", "保存しました", "保存しました"}, Texts())
                   ' The main window's buttons are expected to follow the renamed type in stored
                   ' order, with the description in the button's Tag.
                   Assert.Equal({"出勤", "退勤", "外出", "休憩中"}, main.bottuntypelist.Controls.Cast(Of Control).Select(Function(b) b.Text))
                   Assert.Equal("ごゆっくり", main.bottuntypelist.Controls(3).Tag)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportMembersFromShiftJisCsv()
        Dim csv = Path.Combine(Path.GetTempPath(), "shutai-members.csv")
        ' The header names ten columns; a data line with only two fields is used below to make a
        ' file invalid.
        Dim header = "user_id,user_name,card_id,user_address,user_telephone,group_name,user_enable,mail_address,message,bikou"
        Ui.Run(Sub()
                   db_Query("INSERT INTO user_table(user_id,user_name,user_enable) VALUES('u0','前田',1)", True)
                   Dim main = Ui.Main()
                   ' Each import writes the lines as Shift-JIS and sets the chosen file, then the
                   ' dialog gets the overwrite flag and Reply("Yes") before btnsave is clicked,
                   ' and btnBack closes it.
                   Dim import = Sub(s As user_settei, lines As String(), overwrite As Boolean)
                                    File.WriteAllLines(csv, lines, Text.Encoding.GetEncoding(932))
                                    Ui.ChooseFile(csv)
                                    Ui.OnOpen(Of CsvImport)(Sub(f)
                                                                Assert.Equal(csv, f.filename.Text)
                                                                f.allsave.Checked = overwrite
                                                                Ui.Reply("Yes")
                                                                f.btnsave.PerformClick()
                                                                f.btnBack.PerformClick()
                                                            End Sub)
                                    s.csv_btn.PerformClick()
                                End Sub
                   OpenSettings(main, Sub(s)
                                          ' Without overwrite the existing member is expected to
                                          ' stay, so two rows are expected.
                                          import(s, {header, "u1,山田,AAAA,東京,03,本社,1,a@example.com,こんにちは,"}, False)
                                          Assert.Equal(2, s.user_list.Rows.Count)
                                          ' With overwrite and the same id on two lines, the
                                          ' second line's name is expected in a message, and only
                                          ' the first line of the pair remains.
                                          import(s, {header, "u2,鈴木,BBBB,,,本社,1,,,", "u2,佐藤,CCCC,,,本社,1,,,"}, True)
                                          ' The short second line is expected to make the whole
                                          ' file invalid, so the line before it is not imported
                                          ' either.
                                          import(s, {header, "u3,田中,DDDD,,,本社,1,,,", "u4,高橋"}, True)
                                      End Sub)
                   Assert.Equal("保存しました。", Ui.Messages(1))
                   Assert.Contains("[佐藤]", Ui.Messages(3))
                   Assert.StartsWith("有効なファイルではありません", Ui.Messages(5))
                   ' Only the member from the second import is expected to remain, so overwriting
                   ' replaces the members that were there before.
                   Assert.Equal({"鈴木"}, Members().Rows.Cast(Of DataRow).Select(Function(r) r("user_name")))
               End Sub)
    End Sub

    <Fact>
    Public Sub SavedSettingsAreWrittenAndUsedByTheMainWindow()
        Ui.Run(Sub()
                   Dim main = Ui.Main()
                   ' The no-card buttons start visible because nocard_btn_flg is on in the initial
                   ' settings.
                   Assert.True(main.nocard_btns.Visible)
                   OpenSettings(main, Sub(s)
                                          Assert.True(s.nocard_btn_flg.Checked)
                                          Assert.Equal("なし", s.weather_area.Text)
                                          ' Flags and texts are changed here and written together
                                          ' by the single UPDATE that savebtn builds from the
                                          ' tagged controls.
                                          s.nocard_btn_flg.Checked = False
                                          s.mail_flg.Checked = True
                                          s.host.Text = "127.0.0.1"
                                          s.admin_address.Text = "admin@example.com"
                                          s.savebtn.PerformClick()
                                      End Sub)
                   Assert.Equal({"保存しました"}, Ui.Messages)
                   ' After the screen closes, the main window is expected to hide the no-card
                   ' buttons, and the shared host field is expected to hold the new value.
                   Assert.False(main.nocard_btns.Visible)
                   Assert.Equal("127.0.0.1", host)
                   Dim row = db_select("SELECT * FROM config_table WHERE ID = 1").Rows(0)
                   ' The check boxes are expected back as 1 and 0, and the untouched area keeps
                   ' its stored value.
                   Assert.Equal({"1", "0", "admin@example.com", "なし"}, {row("mail_flg").ToString, row("nocard_btn_flg").ToString, row("admin_address"), row("weather_area")})
               End Sub)
    End Sub
End Class
