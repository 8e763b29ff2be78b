' Shows clock-in stamp history from rireki_table in one grid, filtered by a date range and user
' name, and can pivot one user's records into one row per day. On load it fills the user combo,
' styles the grid and runs search. The grid's DataSource is the state the handlers share: search
' and search_shuuyaku replace it, and the save and mail handlers write whatever table it holds to
' CSV. The YData and MDate pickers bound both queries, and the MDate day is included.
Imports System.IO


Public Class maneg
    Private Sub maneg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ''日付指定
        YData.Value = Date.Today.AddDays(-5)
        MDate.Value = Date.Today


        'ユーザー一覧
        With NAMECombo
            Dim strSQL As String
            Dim dtUser As New DataTable
            .Items.Clear()
            strSQL = "SELECT user_name FROM user_table"
            dtUser = db_select(strSQL)
            ' "すべて" at index 0 means no name filter; search and search_shuuyaku compare Text with
            ' this exact string, so a change here must be made in both.
            .Items.Add("すべて")
            For i As Integer = 0 To dtUser.Rows.Count - 1
                .Items.Add(dtUser.Rows(i)("user_name").ToString)
            Next
            ' Selecting the first item before search runs makes the first search cover every user.
            .SelectedIndex = 0

        End With


        With dgvKinmuList

            '編集不可
            .ReadOnly = True
            '１行のみ選択
            .MultiSelect = False
            '行の選択
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            'すべてのセルを、表示されているセルの幅に応じて自動的にサイズを調整する
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            '列の幅を自動調整
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            '各行の色を変える
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightSkyBlue
            '行番号を非表示にする
            .RowHeadersVisible = False

        End With

        ''検索
        search()



        '最大化
        Me.WindowState = FormWindowState.Maximized


    End Sub

    '検索処理
    Private Sub search()

        Dim strSQL As String

        ' If building or running the query fails, the error is shown and the grid keeps its
        ' previous contents.
        Try

            'カーソルをビジー状態にする
            Me.Cursor = Cursors.WaitCursor

            'DataTableの作成
            Dim dt As New DataTable

            'SQL生成
            strSQL = "SELECT user_id as ユーザーID, user_name as 名前, stamp_type as 種類, stamp_date as 日付, stamp_id as カードID FROM rireki_table"

            ''検索条件　日付
            strSQL += " WHERE stamp_date >= #" & Format(YData.Value, "yyyy/MM/dd") & "# AND stamp_date <  #" & Format(MDate.Value.AddDays(1), "yyyy/MM/dd") & "#"

            ' The date condition above is half-open: its upper bound is the day after MDate,
            ' compared with "<", so records at any time on the MDate day are included.
            If NAMECombo.Text <> "すべて" Then
                ' Single quotes in the name are doubled so that a name with an apostrophe stays
                ' inside the SQL string literal.
                strSQL += "and user_name = '" & Replace(NAMECombo.Text, "'", "''") & "'"
            End If

            ' Rows come back in id order rather than stamp_date order.
            strSQL += " ORDER BY id"

            'データ取得
            dt = db_select(strSQL)

            '取得データを表示する
            dgvKinmuList.DataSource = dt
            'カーソルをビジー状態から元に戻す
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            'カーソルをビジー状態から元に戻す
            Me.Cursor = Cursors.Default
            'エラーメッセージを表示する
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)


            Exit Sub
        End Try
    End Sub

    '集約処理
    Private Sub search_shuuyaku()

        Dim strSQL As String

        'カーソルをビジー状態にする
        Me.Cursor = Cursors.WaitCursor

        ' Aggregation needs one user; with "すべて" it shows an error and leaves the grid unchanged.
        If NAMECombo.Text <> "すべて" Then

            'DataTableの作成
            Dim dt As New DataTable    'DataTableの作成
            Dim dt2 As New DataTable    'DataTableの作成
            ' The pivot table starts with name and date columns, then adds one string column per
            ' bottun_name in id order, so bottun_name values must be distinct for the column adds
            ' to succeed.
            dt2.Columns.Add("名前", Type.GetType("System.String"))
            dt2.Columns.Add("日付", Type.GetType("System.String"))

            'SQL生成
            strSQL = "SELECT * FROM bottun_type order by id"
            dt = db_select(strSQL)


            For i As Integer = 0 To dt.Rows.Count - 1
                dt2.Columns.Add(dt.Rows(i)("bottun_name").ToString, Type.GetType("System.String"))

            Next

            ''日付分ループ
            Dim hiduke_count As Integer
            Dim hiduke As Date
            ' The loop runs from 0 to this count inclusive: pickers five days apart give six rows.
            ' If MDate is before YData the count is negative and the table has headers only.
            hiduke_count = DateDiff(DateInterval.Day, YData.Value, MDate.Value)

            For a As Integer = 0 To hiduke_count

                Dim dr As DataRow = dt2.NewRow()
                ' The SQL and the date cell use only the yyyy/MM/dd part of this value, so each
                ' pass covers one whole calendar day.
                hiduke = YData.Value.AddDays(a)

                ''名前
                dr("名前") = NAMECombo.Text

                ''日付
                dr("日付") = Format(hiduke, "yyyy/MM/dd")


                'SQL生成
                strSQL = "SELECT  * FROM rireki_table WHERE user_name = '" & Replace(NAMECombo.Text, "'", "''") & "'"

                ''検索条件　日付
                strSQL += " AND stamp_date >= #" & Format(hiduke, "yyyy/MM/dd") & "# AND stamp_date <  #" & Format(hiduke.AddDays(1), "yyyy/MM/dd") & "#"


                'データ取得
                dt = db_select(strSQL)

                ''当日分集約する
                For i As Integer = 0 To dt.Rows.Count - 1
                    Try
                        ' The record's stamp_date goes into the column named by its stamp_type. A
                        ' later record of the same type on the same day overwrites an earlier one.
                        ' A type with no matching column throws, and the empty Catch drops that
                        ' record.
                        dr(dt.Rows(i)("stamp_type").ToString) = dt.Rows(i)("stamp_date").ToString
                    Catch ex As Exception


                    End Try
                Next
                ' Days with no records still get a row holding only the name and date.
                dt2.Rows.Add(dr)

            Next

            '取得データを表示する
            dgvKinmuList.DataSource = dt2
        Else
            MessageBox.Show("名前がすべてでは集約できません", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        'カーソルをビジー状態から元に戻す
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SearchKinmu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchKinmu.Click
        '検索
        search()

    End Sub

    Private Sub EndBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndBtn.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves whichever table the grid currently shows, the plain search result or the aggregated
    ''' one.
    ''' </summary>
    Private Sub SaveKinmu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveKinmu.Click

        'ダイアログボックスのインスタンス作成
        Dim DBox As New SaveFileDialog()
        'はじめに表示されるファイル名を指定する
        DBox.FileName = "履歴.csv"
        DBox.Filter = "CSVファイル(*.csv)|*.csv"

        '[ファイルの種類]ボックスのはじめに表示される項目を指定する
        'すなわちcsvファイルを最初に表示する
        DBox.FilterIndex = 1

        'タイトルを設定する
        DBox.Title = "保存先のファイルを選択してください"
        'ダイアログを閉じる前に、現在のディレクトリを復元する
        DBox.RestoreDirectory = True
        '既に存在するファイル名を指定したとき警告する
        'デフォルトでTrueなので指定する必要はない
        DBox.OverwritePrompt = True

        ' The dialog rejects a file name whose folder does not exist.
        DBox.CheckPathExists = True

        'ダイアログを表示する
        If DBox.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイルに保存する
            Call ConvertDataTableToCsv(dgvKinmuList.DataSource, DBox.FileName, True)
            MsgBox("保存しました", MsgBoxStyle.OkOnly)

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' A send needs both a non-empty admin address and a non-empty mail host.
        If admin_address_txt <> "" And host <> "" Then

            ' Button2 is the default, so pressing Enter cancels the send.
            If MessageBox.Show(admin_address_txt & "宛に送りますか？", _
                                    "確認メッセージ", _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2 _
                                    ) = System.Windows.Forms.DialogResult.Yes Then

                Dim filename As String
                Me.Cursor = Cursors.WaitCursor

                ' The timestamp, down to the second, gives each send its own file in the csv
                ' folder under GetAppPath.
                filename = GetAppPath() & "csv\履歴" & Now.ToString("yyyyMMddHHmmss") & ".csv"

                Call ConvertDataTableToCsv(dgvKinmuList.DataSource, filename, True)

                Dim bodyText As String

                bodyText = Now() & vbCrLf & "[CSV送信]"

                ' After a two-second pause, the file is mailed only if it exists; otherwise
                ' failure is reported.
                System.Threading.Thread.Sleep(2000)

                If File.Exists(filename) = True Then

                    Dim ReturnCode As Object
                    ReturnCode = mailsend(from_add, admin_address_txt, "【出勤退勤システム】" & Now(), bodyText, host, port, user, pass, filename, from_add)
                    ' Any return value other than exactly "OK" is reported as a failure.
                    If ReturnCode <> "OK" Then
                        MsgBox("失敗しました。", MsgBoxStyle.OkOnly)
                    Else
                        MsgBox("送信しました。", MsgBoxStyle.OkOnly)
                    End If
                Else

                    MsgBox("失敗しました。", MsgBoxStyle.OkOnly)


                End If
                ' The cursor is reset only here, because it was set to busy only in this confirmed
                ' branch.
                Me.Cursor = Cursors.Default
            End If
        Else

            MsgBox("送信先管理者メールアドレスまたは、メール設定されてません", MsgBoxStyle.OkOnly)
        End If

    End Sub

    ''' <summary>
    ''' The aggregated view stays in the grid until the next search replaces it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ''集約
        search_shuuyaku()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("【集約】1日単位で行動を集約して表示します" & vbCr & "詳しくは利用マニュアルをご覧ください", MsgBoxStyle.OkOnly)

    End Sub
End Class
