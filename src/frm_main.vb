' Runs a time-clock kiosk form. A timer polls a FeliCa reader through CFelicaLib, and each card
' ID, or a user picked from a paged list, is matched in user_table. A match writes a stamp row to
' rireki_table, labelled with the stamp type chosen on the bottun_type buttons, and can send the
' user an email. A second, one-second timer updates the clock and once every 60 ticks renders
' weather HTML into WebBrowser1. start_read loads config_table and builds the buttons; it runs at
' load and again after either settings dialog. Card polling is stopped while a stamp, the user
' list or a dialog is active.
Imports System.Data
Imports System.Text
Imports System.IO
Imports System.Net

Public Class frm_main
    ''' <summary>
    ''' Matches processes by name only, so the running process counts itself; a count above one
    ''' means another process with the same name is running.
    ''' </summary>
    Public Shared Function PrevInstance() As Boolean
        '現在のプロセス名を取得し、同じプロセスがないか調べる
        Dim myProcName As String =
        System.Diagnostics.Process.GetCurrentProcess.ProcessName
        If System.Diagnostics.Process.GetProcessesByName(myProcName).Length > 1 Then
            '2つ以上あった時
            Return True
        Else
            '2つ以上なかった時
            Return False
        End If
    End Function

    ''' <summary>
    ''' One reader wrapper shared by start_read, the polling tick and id_input, which each reconnect
    ''' or poll through it.
    ''' </summary>
    Dim felicalib As New CFelicaLib        'クラス CFelicaLib
    ''' <summary>
    ''' Reused by bottun_set and cardlist; each ReDim to Count gives Count+1 slots, one more than
    ''' the loop fills.
    ''' </summary>
    Dim userbtn() As Button
    ''' <summary>
    ''' Both wait times are kept as strings: sleeptime1 becomes the polling interval in ms, and
    ''' sleeptime2 the pause in ms after a stamp.
    ''' </summary>
    Dim sleeptime1 As String
    Dim sleeptime2 As String
    ''' <summary>
    ''' Any nonzero value from config_table enables stamp emails; the user's own mail_enable must
    ''' also be "1".
    ''' </summary>
    Dim mail_flg As Integer
    ''' <summary>
    ''' Zero hides the no-card button; any other value shows it.
    ''' </summary>
    Dim nocard_btn As Integer
    Dim weather_area As String
    ''' <summary>
    ''' Appended to the URL from the ini file to form the weather request.
    ''' </summary>
    Dim weather_area_id As String

    Dim IDM As String = ""
    ''' <summary>
    ''' Counts clock ticks from 0 to 59, and weather refreshes only on 0, e.g. at ticks 0, 60, 120
    ''' (about once a minute at 1000 ms).
    ''' </summary>
    Dim time_1min As Integer = 0
    ''' <summary>
    ''' Toggles 0/1 on each weather refresh, so the table view and the description view take turns.
    ''' </summary>
    Dim html_flg As Integer = 0

    'ユーザー
    Dim next_count As Integer = 12
    ''' <summary>
    ''' Number of enabled users skipped before the shown page, moved by next_count (12) per page.
    ''' </summary>
    Dim offset As Integer = 0

    '定数
    Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef lpdwFlags As Integer, ByVal dwReserved As Integer) As Boolean

    'SQL 文字列用のエスケープ
    Private Shared Function sql_esc(value As String) As String
        ' Nothing is passed back unchanged; otherwise each single quote is doubled so the value
        ' can sit inside a '...' literal, e.g. O'Brien becomes O''Brien.
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    ''' <summary>
    ''' The wait times are read before start_read because it assigns sleeptime1 to the polling
    ''' timer's interval.
    ''' </summary>
    Private Sub frm_main_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not PrevInstance() Then
            '初回起動時の処理
        Else
            MessageBox.Show("既に起動しています")
            Me.Close()
            Application.Exit()
        End If
        My.Application.Log.WriteEntry("アプリケーション開始")
        sleeptime1 = get_ini("WaitTime", "sleeptime1")
        sleeptime2 = get_ini("WaitTime", "sleeptime2")
        ' Reads config, connects the reader and builds the buttons before the clock starts.
        Call start_read()

        ' 1000 ms ticks drive both the clock text and the 60-tick weather cycle.
        nowtime.Interval = 1000
        nowtime.Start()
        ver.Text = "ver" + ver_txt

    End Sub

    ''' <summary>
    ''' Runs again after the settings dialogs, so it rebuilds the stamp-type buttons and resets the
    ''' user-list controls.
    ''' </summary>
    Sub start_read()
        infotext.Text = "起動中..."
        If Not isDLLExists() Then
            MessageBox.Show("felicalib.dll がありません。", Me.Text)
            Application.Exit()
            Exit Sub
        End If

        ' When the reader can't be opened, the polling timer is not started and only the no-card
        ' list can stamp.
        If Not felicalib.Pasori_Connect() Then
            MessageBox.Show("PaSoRi は無効です", Me.Text)
        Else
            'タイマーの取得間隔の指定（単位：ミリ秒）
            cardrd_time.Interval = sleeptime1
            'タイマーの開始
            cardrd_time.Start()
        End If

        Dim strsql As String = ""

        Dim table As DataTable = New DataTable
        ' Only the row with ID 1 is read; with no such row, the mail, admin and weather fields
        ' keep their earlier values.
        strsql = "SELECT * FROM config_table WHERE ID = 1"
        table = db_select(strsql)
        If table.Rows.Count > 0 Then
            mail_flg = table.Rows(0)("mail_flg")
            nocard_btn = table.Rows(0)("nocard_btn_flg")
            from_add = table.Rows(0)("from_add").ToString
            host = table.Rows(0)("host").ToString
            port = table.Rows(0)("port").ToString
            user = table.Rows(0)("username").ToString
            pass = table.Rows(0)("pass").ToString
            admin_pass_txt = table.Rows(0)("admin_pass").ToString
            admin_address_txt = table.Rows(0)("admin_address").ToString

            weather_area = table.Rows(0)("weather_area").ToString
            ' Turns the configured area name into its area_no for the weather URL.
            strsql = "SELECT area_no FROM weather_area WHERE area = '" & sql_esc(weather_area) & "'"
            table = db_select(strsql)
            weather_area_id = table.Rows(0)("area_no").ToString
        End If

        title = "出勤退勤システム_簡易版"

        If nocard_btn = 0 Then
            nocard_btns.Visible = False
        Else
            nocard_btns.Visible = True
        End If

        ' Rebuilds the stamp-type buttons, and clicking the first one sets toriger_label.
        Call bottun_set()

        ' Puts the user list in the closed state that nocard_btns_Click expects for its toggle.
        user_listpanel.Visible = False
        user_listpanel.Location = New System.Drawing.Point(294, 0)
        prev_btn.Visible = False
        next_btn.Visible = False
        nocard_btns.Text = "カードなし"

        msg1.Text = ""
        msg2.Text = ""
        infotext.Text = ""
        PictureBox2.ImageLocation = ".\pict\q_img.png"


    End Sub

    ''' <summary>
    ''' Runs every sleeptime1 ms; a non-empty IDm is stamped as a card ("CD") lookup.
    ''' </summary>
    Private Sub cardrd_time_Tick(sender As Object, e As EventArgs) Handles cardrd_time.Tick
        If felicalib.Polling() Then
            IDM = felicalib.getIDm
            If IDM <> "" Then
                Call id_input(IDM, "CD")
            End If
        End If
    End Sub

    ''' <summary>
    ''' "CD" matches card_id and records the IDm as stamp_id; "ID" matches user_id and records
    ''' "カードなし". Polling stops for the whole stamp and resumes only if the reader reconnects.
    ''' </summary>
    Sub id_input(id As String, type As String)
        cardrd_time.Stop()
        WebBrowser1.Visible = False

        Dim strsql As String = ""
        Dim table As DataTable = New DataTable
        Dim stamp_id As String = id

        If type = "CD" Then
            strsql = "SELECT * FROM user_table WHERE card_id = '" & sql_esc(id) & "' AND user_enable = 1"
        ElseIf type = "ID" Then
            strsql = "SELECT * FROM user_table WHERE user_id = '" & sql_esc(id) & "' AND user_enable = 1"
            stamp_id = "カードなし"
        End If

        table = db_select(strsql)
        ' Exactly one enabled match stamps; several matches and no match each play the NG sound
        ' with their own message.
        If table.Rows.Count = 1 Then
            Dim userid = table.Rows(0)("user_id").ToString
            Dim username = table.Rows(0)("user_name").ToString
            Dim usermail = table.Rows(0)("mail_address").ToString
            Dim mailenable = table.Rows(0)("mail_enable").ToString
            Dim message = table.Rows(0)("message").ToString

            ' The stamp type is the caption of the button last selected in bottun_name_btn_Click.
            Dim torig = toriger_label.Text
            Dim time = Now
            Call soundstart("oksound.wav")
            msg1.Text = username + "さん"
            Me.Refresh()
            Dim err_txt = ""
            ' The time is wrapped in # as a date literal for the database's SQL dialect.
            strsql = ("INSERT INTO rireki_table(user_id,user_name,stamp_type,stamp_date,stamp_id) VALUES('" & sql_esc(userid) & "','" & sql_esc(username) & "','" & sql_esc(torig) & "',#" & time & "#,'" & sql_esc(stamp_id) & "')")
            If db_Query(strsql, True) = False Then
                err_txt = "履歴書き込み失敗"
            End If
            ' Mail goes out only when mail_flg is nonzero, mail_enable is "1" and an address is
            ' set; any result other than "OK" counts as failure.
            If mail_flg <> 0 Then
                If mailenable = "1" And Not usermail = "" Then
                    Dim write_txt = ""
                    write_txt = time & vbCrLf & username + "さん [" & torig & "]" & vbCrLf & vbCrLf & "このメールには」返信しないでください_制限"
                    Dim ret = mailsend(from_add, usermail, title, write_txt, host, port, user, pass, "", from_add)
                    If ret <> "OK" Then
                        err_txt = "[メール送信失敗]"
                    End If
                End If
            End If
            ' The second line shows the error text first, then the user's own message, then the
            ' description in the selected button's Tag. If both writes fail, the mail text
            ' replaces the history text.
            If err_txt = "" Then
                If Not message = "" Then
                    msg2.Text = message
                Else
                    msg2.Text = toriger_label.Tag
                End If
            Else
                msg2.Text = err_txt
            End If
            Me.Refresh()
        ElseIf table.Rows.Count > 1 Then
            Call soundstart("ngsound.wav")
            msg2.Text = "複数のユーザーがいます"
            Me.Refresh()
        Else
            Call soundstart("ngsound.wav")
            msg2.Text = "無効のカードです"
            Me.Refresh()
        End If

        ' Mono's Me.Refresh does not paint the child controls; the pending paints are done here.
        Application.DoEvents()
        ' The pause runs on the UI thread, so the form takes no input for sleeptime2 ms.
        Threading.Thread.Sleep(CInt(sleeptime2))
        msg1.Text = ""
        msg2.Text = ""
        WebBrowser1.Visible = True
        ' Reconnecting before restarting keeps the timer from polling a reader that didn't open.
        If felicalib.Pasori_Connect() Then
            cardrd_time.Start()
        End If
    End Sub

    ''' <summary>
    ''' Updates the time and date each second, and on tick 0 of each 60 refreshes the network icon
    ''' and the weather HTML.
    ''' </summary>
    Private Sub NowTime_Tick(sender As Object, e As EventArgs) Handles nowtime.Tick

        timer_Label.Text = Format(DateTime.Now, "HH:mm:ss")
        hiduke_Label.Text = Format(DateTime.Now, "yyyy年MM月dd日")
        If time_1min = 0 Then
            Dim txt = ""
            Dim inet_flg As Integer
            ' Offline, only the NG icon is set and txt stays "", so the browser is blanked.
            If InternetGetConnectedState(inet_flg, 0) = True Then
                PictureBox1.ImageLocation = ".\pict\inet_ok.png"

                'weather
                If Not weather_area = "なし" Then
                    Try

                        Dim json_read = getJson(get_ini("Weather", "url") + weather_area_id.ToString)
                        Dim json = Newtonsoft.Json.Linq.JObject.Parse(json_read)
                        Dim now_telop = "-"
                        Dim now_image = ""
                        Dim now_min = "-"
                        Dim now_max = "-"
                        Dim new_telop = "-"
                        Dim new_image = ""
                        Dim new_min = "-"
                        Dim new_max = "-"
                        Dim new_comment = "-"

                        ' Each field is read in its own Try so a missing key keeps its "-"
                        ' default; a failed fetch or parse hits the outer Try and leaves txt
                        ' empty.
                        Try '今日天気
                            now_telop = json("forecasts")(0)("telop").ToString.Replace("""", "")
                        Catch ex As Exception
                        End Try

                        Try '今日最低気温
                            ' Quotes are stripped, and a value that reads as "null" is shown as
                            ' "-".
                            now_min = json("forecasts")(0)("temperature")("min")("celsius").ToString.Replace("""", "")
                            If now_min = "null" Then
                                now_min = "-"
                            End If
                        Catch ex As Exception
                        End Try

                        Try '今日最高気温
                            now_max = json("forecasts")(0)("temperature")("max")("celsius").ToString.Replace("""", "")
                            If now_max = "null" Then
                                now_max = "-"
                            End If
                        Catch ex As Exception
                        End Try

                        Try '明日天気
                            new_telop = json("forecasts")(1)("telop").ToString.Replace("""", "")
                        Catch ex As Exception
                        End Try

                        Try '明日最低気温
                            new_min = json("forecasts")(1)("temperature")("min")("celsius").ToString.Replace("""", "")
                            If new_min = "null" Then
                                new_min = "-"
                            End If
                        Catch ex As Exception
                        End Try

                        Try '明日最高気温
                            new_max = json("forecasts")(1)("temperature")("max")("celsius").ToString.Replace("""", "")
                            If new_max = "null" Then
                                new_max = "-"
                            End If
                        Catch ex As Exception
                        End Try

                        Try '概況
                            ' Pairs of line feeds become <br/> so paragraph breaks survive in the
                            ' HTML cell.
                            new_comment = json("description")("text").ToString.Replace("""", "").Replace(vbLf & vbLf, "<br/>")
                        Catch ex As Exception
                        End Try

                        ' Flag 0 builds the today/tomorrow table and sets 1; flag 1 builds the
                        ' description table and sets 0, so the views alternate each refresh.
                        If html_flg = 0 Then
                            txt = "<html><head><style type='text/css'>td {padding:10px;}</style></head><body>"
                            txt = txt + "<table border='1'  align='center' style='border: 2px solid #999999;width:50%; text-align: center; font-family: HG明朝B; font-size: 20px; border-collapse: collapse; '><tr style='background-color: #a7b7f5'><td colspan='2'>" + weather_area + "</td></tr><tr  style='background-color: #ecf0ff'><td style='width:50%;'>今日</td><td>明日</td></tr>"
                            txt = txt + "<tr><td>" + now_image + " " + now_telop + "</td><td>" + new_image + new_telop + "</td></tr>"
                            txt = txt + "<tr><td><span style='color: #0000FF'>" + now_min + "℃</span> / <span style='color: #FF0000'>" + now_max + "℃</span></td><td><span style='color: #0000FF'>" + new_min + "℃</span> / <span style='color: #FF0000'>" + new_max + "℃</span></td></tr></table>"
                            txt += "</body></html>"
                            html_flg = 1
                        ElseIf html_flg = 1 Then
                            txt = "<html><head><style type='text/css'>td {padding:5px;}</style></head><body>"
                            txt = txt + "<table border='1' style='border: 2px solid #999999;width:100%;  font-family: HG明朝B; font-size: 15px; border-collapse: collapse;'><tr style='background-color: #a7b7f5'><td>" + weather_area + "</td></tr><tr  style='background-color: #ecf0ff'><td>" + new_comment + "</td></tr></table>"
                            txt += "</body></html>"
                            html_flg = 0
                        End If

                    Catch ex As Exception
                    End Try

                End If
            Else
                PictureBox1.ImageLocation = ".\pict\inet_ng.png"
            End If
            WebBrowser1.DocumentText = txt
            Me.Refresh()
        End If
        time_1min = time_1min + 1
        ' Wraps the counter so the next tick is 0 again, e.g. after tick 59.
        If time_1min = 60 Then
            time_1min = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing, otherwise the token's text.
    ''' </summary>
    Function json_txt(json_parse As Newtonsoft.Json.Linq.JValue) As String
        Dim write_txt = ""
        If json_parse IsNot Nothing Then
            write_txt = json_parse.ToString()
        End If
        Return write_txt
    End Function

    ''' <summary>
    ''' Plain GET read as UTF-8; any network exception propagates to the caller's Try.
    ''' </summary>
    Private Function getJson(url As System.String) As String
        Dim req As System.Net.HttpWebRequest = WebRequest.Create(url)

        req.Method = "GET"
        req.ContentType = "text/html"
        Dim data As String = ""
        Dim res As System.Net.HttpWebResponse = req.GetResponse()
        Using resStrm As System.IO.Stream = res.GetResponseStream()
            Using resSR As System.IO.StreamReader _
               = New System.IO.StreamReader(resStrm, System.Text.Encoding.UTF8)
                data = resSR.ReadToEnd()
            End Using
        End Using

        Return data
    End Function

    ''' <summary>
    ''' Toggles the user list. Opening it stops card polling and closing it restarts polling;
    ''' opening reloads the page at the current offset.
    ''' </summary>
    Private Sub nocard_btns_Click(sender As Object, e As EventArgs) Handles nocard_btns.Click
        If user_listpanel.Visible = True Then
            nocard_btns.Text = "カードなし"
            prev_btn.Visible = False
            next_btn.Visible = False
            user_listpanel.Visible = False
            cardrd_time.Start()
        Else
            Call cardlist(offset)
            nocard_btns.Text = "戻る"
            prev_btn.Visible = True
            next_btn.Visible = True
            user_listpanel.Visible = True
            cardrd_time.Stop()
        End If
    End Sub

    Private Sub next_btn_Click(sender As Object, e As EventArgs) Handles next_btn.Click
        ' e.g. offset 0 becomes 12, and cardlist steps it back if that page is empty.
        offset = offset + next_count
        Call cardlist(offset)
    End Sub

    Private Sub prev_btn_Click(sender As Object, e As EventArgs) Handles prev_btn.Click
        ' Clamped at zero, e.g. 12 goes to 0 and 0 stays 0.
        offset = offset - next_count
        If offset < 0 Then
            offset = 0
        End If
        Call cardlist(offset)
    End Sub

    ''' <summary>
    ''' Clears the panel and adds one button per bottun_type row in ID order, with bottun_name as
    ''' the caption and discription as the Tag.
    ''' </summary>
    Sub bottun_set()

        bottuntypelist.Controls.Clear()

        Dim strsql As String
        Dim table As DataTable = New DataTable

        strsql = "SELECT  * FROM bottun_type  order by ID asc "
        table = db_select(strsql)
        ReDim userbtn(table.Rows.Count)
        For n = 0 To table.Rows.Count - 1
            userbtn(n) = New System.Windows.Forms.Button
            Dim nameTxt = table.Rows(n)("bottun_name").ToString
            Dim descriptionTxt = table.Rows(n)("discription").ToString
            With userbtn(n)
                .Name = "Button" + n.ToString()
                .Tag = descriptionTxt
                .Text = nameTxt
                .Font = New Font("Meiryo UI", 18)
                .Size = New Size(260, 90)
                .UseVisualStyleBackColor = True
                AddHandler .Click, AddressOf bottun_name_btn_Click
            End With
            bottuntypelist.Controls.Add(userbtn(n))
            ' Row 0's button is clicked from code so that its handler fills toriger_label.
            If n = 0 Then
                userbtn(n).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Greys every type button and highlights the sender. Its Text and Tag go to toriger_label,
    ''' which id_input reads as the stamp type and the default message.
    ''' </summary>
    Private Sub bottun_name_btn_Click(sender As Object, e As EventArgs)

        For Each obj As Control In bottuntypelist.Controls
            obj.BackColor = Color.LightGray
            obj.ForeColor = Color.Black
        Next

        toriger_label.Text = sender.text
        toriger_label.Tag = sender.tag
        sender.BackColor = Color.Navy
        sender.ForeColor = Color.White
    End Sub


    ''' <summary>
    ''' The parameter hides the field, so the field is written as Me.offset. Page one is TOP
    ''' next_count; later pages LEFT JOIN the first offset enabled rows and keep those with no join
    ''' match. For example, offset 12 skips the first 12 ids and takes the next 12.
    ''' </summary>
    Private Sub cardlist(offset As Integer)
        Dim strsql As String
        Dim table As DataTable = New DataTable
        If offset = 0 Then
            strsql = "SELECT TOP " & next_count & " * FROM user_table WHERE user_table.user_enable = 1 order by id asc "
        Else
            strsql = "SELECT TOP " & next_count & " user_table.id as id ,user_table.user_name as user_name,user_table.user_id as user_id FROM user_table LEFT JOIN(SELECT TOP " & offset & " * FROM user_table WHERE user_table.user_enable = 1 order by id asc) AS t2 ON user_table.id = t2.id WHERE t2.id IS NULL AND user_table.user_enable = 1 order by user_table.id asc "
        End If

        table = db_select(strsql)
        ' An empty page leaves the previous buttons on screen, and offset steps back to their page.
        If table.Rows.Count = 0 Then
            If offset > 0 Then Me.offset = offset - next_count
        Else
            user_listpanel.Controls.Clear()

            ' Each button keeps the user_id in Tag for Namebtn_Click and shows the id and name on
            ' two lines.
            ReDim userbtn(table.Rows.Count)
            For n = 0 To table.Rows.Count - 1
                userbtn(n) = New System.Windows.Forms.Button
                Dim userid = table.Rows(n)("user_id").ToString
                Dim username = table.Rows(n)("user_name").ToString
                With userbtn(n)
                    .Name = "Button" + n.ToString()
                    .Tag = userid
                    .Text = userid + vbCrLf + username
                    .Font = New Font("Meiryo UI", 18)
                    .Size = New Size(280, 80)
                    .BackColor = System.Drawing.Color.LightGray
                    AddHandler .Click, AddressOf Namebtn_Click
                End With
                user_listpanel.Controls.Add(userbtn(n))

            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets the list controls as closing does, then stamps by the user_id in Tag; id_input
    ''' restarts polling afterwards.
    ''' </summary>
    Private Sub Namebtn_Click(sender As Object, e As EventArgs)
        user_listpanel.Visible = False
        Me.Refresh()
        nocard_btns.Text = "カードなし"
        prev_btn.Visible = False
        next_btn.Visible = False
        Me.Refresh()
        If sender.Tag <> "" Then
            Call id_input(sender.Tag, "ID")
        End If
    End Sub

    ''' <summary>
    ''' Polling stops while the dialog is open. The DialogResult converts to Boolean, so any result
    ''' other than None reruns start_read.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        cardrd_time.Stop()
        Dim ret = user_settei.ShowDialog
        If ret Then
            start_read()
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        cardrd_time.Stop()
        Dim ret = maneg.ShowDialog
        If ret Then
            Call start_read()
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Opens the Windows network connections panel from the connection icon.
        System.Diagnostics.Process.Start("control.exe", "ncpa.cpl")
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Opens manual.pdf, relative to the working directory, with its default handler.
        System.Diagnostics.Process.Start(".\manual.pdf")

    End Sub

End Class
