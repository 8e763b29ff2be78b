''' <summary>
''' Adds or edits one row of bottun_type, and the form's title chooses the mode. "新規" inserts a new
''' row, while "編集" loads the row whose ID is in the ID box and later updates it. Controls map to
''' columns by Name, and only text boxes tagged "updata" are written. In edit mode ID must already
''' be filled before Load runs, because Load reads it.
''' </summary>
Public Class triger_entry
    Private Sub triger_entry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        '画面初期設定 
        '''==========編集
        If Me.Text = "編集" Then
            Dim sql As String
            Dim dt As DataTable = New DataTable
            sql = "SELECT * FROM bottun_type WHERE ID = " & ID.Text
            dt = db_select(sql)
            ' Exactly one matching row is required; zero or several rows show an error and close
            ' the form.
            If dt.Rows.Count = 1 Then
                '各項目へデータセット'
                For Each c As Control In Me.Controls
                    Dim itm As String = c.Name
                    ' Each text box is filled from the column with the same name. A text box with
                    ' no matching column raises an error that is ignored, so it keeps its current
                    ' text.
                    Try
                        If TypeOf c Is TextBox Then c.Text = dt.Rows(0).Item(itm).ToString
                    Catch ex As Exception
                    End Try
                Next
                ' The key is locked once loaded, so the WHERE clause built on save targets the row
                ' that was read.
                ID.ReadOnly = True
            Else
                MessageBox.Show("エラー", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub entbtn_Click(sender As Object, e As EventArgs) Handles entbtn.Click
        Dim sql As String = ""
        Dim dt As DataTable = New DataTable
        Try
            '入力チェック'
            If Trim(bottun_name.Text) = "" Then
                MessageBox.Show("名前を入力してください　　", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            '''新規登録   
            If Me.Text = "新規" Then
                Dim itm As String = ""
                Dim itm_data As String = ""
                For Each c As Control In Me.Controls
                    If c.Tag = "updata" Then
                        itm &= c.Name & ","
                        ' Only text boxes supply values. The column and value lists grow together,
                        ' so their positions match.
                        If TypeOf c Is TextBox Then itm_data &= "'" & Replace(c.Text, "'", "''") & "',"
                    End If
                Next

                itm = Microsoft.VisualBasic.Left(itm, Len(itm) - 1)
                itm_data = Microsoft.VisualBasic.Left(itm_data, Len(itm_data) - 1)

                sql = "INSERT INTO bottun_type(" & itm & ") VALUES(" & itm_data & ")"

                '============db書き込み=============
                db_Query(sql, True)
                '==================================

                '''更新処理 
            ElseIf Me.Text = "編集" Then
                Dim itm_data As String = ""
                Dim whr As String = ""
                For Each c As Control In Me.Controls
                    ' The control named ID builds the WHERE clause whether or not it is tagged,
                    ' with its text unquoted, so ID 5 gives " where ID=5".
                    If c.Name = "ID" Then whr = " where " & c.Name & "=" & c.Text
                    If c.Tag = "updata" Then
                        ' Each tagged text box becomes a column='value' pair with single quotes
                        ' doubled, so bottun_name abc gives bottun_name='abc'.
                        If TypeOf c Is TextBox Then itm_data &= c.Name & "='" & Replace(c.Text, "'", "''") & "',"
                    End If
                Next
                ' Removes the comma left after the last pair before the WHERE clause is appended.
                itm_data = Microsoft.VisualBasic.Left(itm_data, Len(itm_data) - 1)
                sql = "UPDATE bottun_type SET " & itm_data & whr

                '============db書き込み=============
                db_Query(sql, True)
                '==================================
            End If
            ' Runs after either branch. A title other than 新規 or 編集 runs no query yet still shows
            ' this message and closes.
            MessageBox.Show("保存しました", Me.Text)
            Me.Close()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("エラーが発生しました" & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub closebtn_Click(sender As Object, e As EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Shows fixed help text; Chr(13) is a carriage return that splits it into two lines.
        MsgBox("タッチ後表示するメッセージです。" + Chr(13) + "詳しくは利用マニュアルをご覧ください")
    End Sub
End Class
