''' <summary>
''' Imports users from a comma-delimited file named in the filename box into user_table, optionally
''' emptying the table first. The whole file is parsed into memory before any database call, so a
''' row that is too short stops the import with no change to the table. Each data row then becomes
''' one INSERT sent through db_Query, with ProgressBar1 following the row index. Rows that fail to
''' insert are collected and reported together, and the form closes after either report.
''' </summary>
Public Class CsvImport
    ''' <summary>
    ''' Clears the bar each time the form opens, so an earlier import's progress is not shown.
    ''' </summary>
    Private Sub CsvImport_Load(sender As Object, e As EventArgs) Handles Me.Load
        ProgressBar1.Value = 0
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Close()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        Dim r As MsgBoxResult

        r = MsgBox("保存します。よろしいですか？", MsgBoxStyle.YesNo)
        If r = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor

            Try
                Dim filename As String = Me.filename.Text
                ' An empty path does nothing and shows no message.
                If filename <> "" Then
                    'ステップ１：CSVファイルの内容を二次元ArrayListに格納
                    Dim rec As New ArrayList
                    ' Reads with code page 932, and quoted fields may hold commas.
                    Using sr As New Microsoft.VisualBasic.FileIO.TextFieldParser(filename, System.Text.Encoding.GetEncoding(932))
                        sr.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                        sr.Delimiters = New String() {","}
                        sr.HasFieldsEnclosedInQuotes = True '文字列が"で囲まれているか決定
                        sr.TrimWhiteSpace = True 'フィールドの前後にある空白を削除するかどうか

                        While (Not sr.EndOfData)
                            Dim field() As String = sr.ReadFields()
                            ' A data row with fewer than ten fields makes the whole file invalid
                            ' before anything is deleted or inserted.
                            If rec.Count > 0 AndAlso field.Length < 10 Then
                                Throw New FormatException("項目が足りない行があります")
                            End If
                            ' The header is stored too, as rec(0), so data rows start at index 1.
                            rec.Add(field)
                        End While
                    End Using
                    'ステップ２：配列に格納されたCSVファイルをＤＢに書き込む
                    '進捗ダイアログを表示
                    ProgressBar1.Visible = True
                    ' With a header and three data rows, Maximum is 3 and the loop sets Value to
                    ' 1, 2 and 3.
                    ProgressBar1.Maximum = rec.Count - 1
                    If allsave.Checked = True Then
                        'データをがす
                        Dim sqlStr As String = "delete from user_table"
                        ' If the delete fails, Exit Try skips every insert and shows no message.
                        If db_Query(sqlStr, True) = False Then
                            Exit Try
                        End If
                    End If
                    Dim SQLStrHed As String = "user_id,user_name,card_id,user_address,user_telephone,group_name,user_enable,mail_address,mail_enable,message,bikou"
                    Dim SQLStrLine As String = ""
                    Dim SQLStr1bi As String = ""
                    Dim err As String = ""
                    ' Starts at 1 so row 0, the header, is never inserted.
                    For ii As Integer = 1 To rec.Count - 1
                        ProgressBar1.Value = ii
                        ' Each value is quoted with inner quotes doubled, so O'Neil becomes
                        ' 'O''Neil'.
                        SQLStrLine = "'" & Replace(CStr(rec(ii)(0)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(1)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(2)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(3)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(4)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(5)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(6)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(7)), "'", "''") & "',"
                        ' Fields 0 to 7 fill user_id through mail_address, mail_enable is always
                        ' '0', and fields 8 and 9 fill message and bikou, so any field after 9 is
                        ' ignored.
                        SQLStrLine = SQLStrLine & "'0',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(8)), "'", "''") & "',"
                        SQLStrLine = SQLStrLine & "'" & Replace(CStr(rec(ii)(9)), "'", "''") & "'"

                        SQLStr1bi = "INSERT INTO user_table(" & SQLStrHed & ") VALUES(" & SQLStrLine & ")"

                        ' A failed insert does not stop the loop, and that row's second field is
                        ' added to the list in brackets.
                        If db_Query(SQLStr1bi, False) = False Then
                            err = err & "[" & rec(ii)(1) & "]"
                        End If
                    Next
                    If err <> "" Then
                        MsgBox("ユーザー登録失敗 " & vbCr & err & vbCr & "ユーザーID,カードID,等データを確認ください", MsgBoxStyle.Exclamation)
                        Me.Close()
                    Else
                        MsgBox("保存しました。", MsgBoxStyle.Exclamation)
                        Me.Close()

                    End If

                End If
            Catch ex As Exception
                ' Parse errors and short rows end here, and the form stays open for another try.
                MsgBox("有効なファイルではありません (" & ex.Message & ")", MsgBoxStyle.Exclamation)
            End Try

            Cursor = Cursors.Default
        End If
    End Sub
End Class
