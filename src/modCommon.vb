Imports System.Configuration
Imports System.Data.Common
Imports System.IO
Imports System.Net
Imports System.Net.Mail

''' <summary>
''' 共通の設定値と処理（設定ファイル、データベース、音、メール、CSV）
''' </summary>
Module modCommon
    'frm_main.start_read で config_table から読み込む
    Public title As String = ""
    Public from_add As String = ""
    Public host As String = ""
    ''' <summary>
    ''' port stays text here and becomes a number only through CInt inside mailsend's Try, so a
    ''' value like "abc" comes back from mailsend as an error message rather than as an exception.
    ''' </summary>
    Public port As String = ""
    Public user As String = ""
    Public pass As String = ""
    Public admin_pass_txt As String = ""
    Public admin_address_txt As String = ""
    ''' <summary>
    ''' Unlike the fields above, this one needs no database read: it is set from the assembly
    ''' version when the module is initialised.
    ''' </summary>
    Public ver_txt As String = My.Application.Info.Version.ToString

    'プログラムのフォルダー（末尾に区切り文字）
    Public Function GetAppPath() As String
        ' Trimming and then appending gives exactly one trailing separator whether or not
        ' BaseDirectory already ends in one, e.g. "/opt/app/" and "/opt/app" both become
        ' "/opt/app/", so callers can append a bare file name.
        Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
    End Function

    'shutai.ini の [section] key= の値（なければ空文字）
    Public Function get_ini(section As String, key As String) As String
        Dim current As String = ""
        ' The file is read again on every call, and a missing file throws to the caller; each line
        ' is trimmed first, so indented section headers and keys still match.
        For Each line As String In File.ReadAllLines(GetAppPath() & "shutai.ini")
            line = line.Trim()
            If line.StartsWith("[") And line.EndsWith("]") Then
                current = line.Substring(1, line.Length - 2).Trim()
            ElseIf String.Compare(current, section, True) = 0 And line.Contains("=") Then
                Dim pos = line.IndexOf("=")
                If String.Compare(line.Substring(0, pos).Trim(), key, True) = 0 Then
                    ' Only the first '=' splits the line, so "Path = a=b" under the right section
                    ' gives key "Path" and value "a=b".
                    Return line.Substring(pos + 1).Trim()
                End If
            End If
        Next
        Return ""
    End Function

    '設定ファイルの接続文字列 shutai でデータベースを開く
    Private Function db_open() As DbConnection
        ' The provider comes from the ProviderName of the "shutai" entry, so the same code opens
        ' whichever registered ADO.NET provider is configured; the connection comes back already
        ' open and the caller must dispose it.
        Dim setting = ConfigurationManager.ConnectionStrings("shutai")
        Dim con = DbProviderFactories.GetFactory(setting.ProviderName).CreateConnection()
        con.ConnectionString = setting.ConnectionString
        con.Open()
        Return con
    End Function

    Public Function db_select(sql As String) As DataTable
        Dim table As New DataTable
        Try
            ' Each call opens and disposes its own connection, so no connection or transaction is
            ' shared between queries.
            Using con = db_open(), cmd = con.CreateCommand()
                cmd.CommandText = sql
                Using reader = cmd.ExecuteReader()
                    table.Load(reader)
                End Using
            End Using
        Catch ex As Exception
            ' On any failure the error is shown and the returned table is empty with no columns:
            ' Rows.Count checks see 0, but code that reads a column by name from row 0 still
            ' fails.
            MessageBox.Show(ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return table
    End Function

    '値は @p0, @p1 ... の順に values で渡す
    Public Function db_Query(sql As String, show_error As Boolean, ParamArray values() As Object) As Boolean
        Try
            Using con = db_open(), cmd = con.CreateCommand()
                cmd.CommandText = sql
                ' Parameters are matched by generated name, so values(0) binds to @p0 and
                ' values(1) to @p1; for example (sql, True, "a", 5) sets @p0 = "a" and @p1 = 5.
                For i As Integer = 0 To values.Length - 1
                    Dim prm = cmd.CreateParameter()
                    prm.ParameterName = "@p" & i
                    prm.Value = values(i)
                    cmd.Parameters.Add(prm)
                Next
                ' The affected row count is discarded, so an UPDATE whose WHERE matches no row
                ' still returns True.
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            ' With show_error False the caller gets only the False result and must report the
            ' failure itself.
            If show_error Then
                MessageBox.Show(ex.Message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try
    End Function

    Public Function isDLLExists() As Boolean
        Return File.Exists(GetAppPath() & "felicalib.dll")
    End Function

    Public Sub soundstart(file As String)
        ' The file name is taken relative to the program folder, and Play starts the sound
        ' asynchronously, so this returns before playback ends.
        Dim player As New System.Media.SoundPlayer(GetAppPath() & file)
        player.Play()
    End Sub

    '送信できたら "OK"、できなければエラーの内容を返す（attachment が "" なら添付なし）
    Public Function mailsend(from_address As String, to_address As String, subject As String, body As String,
                             mail_host As String, mail_port As String, user_name As String, password As String,
                             attachment As String, reply_to As String) As String
        Try
            Using msg As New MailMessage(from_address, to_address, subject, body),
                  client As New SmtpClient(mail_host, CInt(mail_port))
                ' An empty attachment or reply_to means none; an attachment path that cannot be
                ' opened throws here, and the error text is what comes back.
                If attachment <> "" Then
                    msg.Attachments.Add(New Attachment(attachment))
                End If
                If reply_to <> "" Then
                    msg.ReplyToList.Add(reply_to)
                End If
                ' Credentials are set only when a user name is given; otherwise the message is
                ' sent without authentication and password is not used.
                If user_name <> "" Then
                    client.Credentials = New NetworkCredential(user_name, password)
                End If
                client.Send(msg)
            End Using
            ' Callers tell success from failure by comparing the result with this exact string.
            Return "OK"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    'DataTable を CSV (Shift-JIS) で保存する
    Public Sub ConvertDataTableToCsv(table As DataTable, path As String, header As Boolean)
        ' Code page 932 is Shift-JIS, and passing False overwrites any existing file at path.
        Using sw As New StreamWriter(path, False, System.Text.Encoding.GetEncoding(932))
            If header Then
                sw.WriteLine(String.Join(",", table.Columns.Cast(Of DataColumn).Select(Function(c) csv_field(c.ColumnName))))
            End If
            For Each row As DataRow In table.Rows
                ' Every value is quoted, numbers included; a DBNull cell is written as "" because
                ' its ToString is empty, and dates are written in the current culture's ToString
                ' form.
                sw.WriteLine(String.Join(",", row.ItemArray.Select(Function(v) csv_field(v.ToString))))
            Next
        End Using
    End Sub

    Private Function csv_field(value As String) As String
        ' Embedded quotes are doubled and the whole value is wrapped, e.g. ab"c becomes "ab""c".
        Return """" & value.Replace("""", """""") & """"
    End Function
End Module
