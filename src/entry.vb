''' <summary>
''' Edits one row of user_table: on load it fills the group list from group_table and, when the
''' caption is "編集", copies the row for the user_id already entered into the controls whose names
''' match its columns. A card reader button reads a card ID into card_id. The save button checks
''' that the ID and name are filled in and that neither is a duplicate. In "新規" mode it builds an
''' INSERT, and in "編集" mode an UPDATE, from the controls tagged "updata". The caption is the only
''' mode switch, so the caller must set it, and in edit mode user_id, before the form loads.
''' </summary>
Public Class entry
    ''' <summary>
    ''' Card reader wrapper kept for the form's lifetime; each scan click connects and polls it
    ''' again.
    ''' </summary>
    Dim felicalib As New modFelicaLib.CFelicaLib

    Private Sub entry_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The wait cursor is switched back to the default at the end of the load handler.
        Me.Cursor = Cursors.WaitCursor
        ' The group list is filled before the edit branch, so the saved group text is assigned to
        ' a combo box that already holds every group.
        With group_name
            .Items.Clear()

            Dim sql As String
            Dim dt As New DataTable
            sql = "SELECT user_group FROM group_table"

            dt = db_select(sql)

            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1

                .Items.Add(dt.Rows(i).Item("user_group").ToString)
            Next
        End With
        ' The edit branch reads user_id.Text during Load, so the caller must have filled it in
        ' before showing the form.
        If Me.Text = "編集" Then

            Dim sql As String
            Dim dt As New DataTable
            ' Single quotes are doubled to fit inside the SQL literal, e.g. O'Neil becomes
            ' 'O''Neil'.
            sql = "SELECT * FROM user_table WHERE user_id = '" & Replace(user_id.Text, "'", "''") & "'"

            dt = db_select(sql)
            ' Anything other than exactly one row, whether none or several, shows an error and
            ' closes the form.
            If dt.Rows.Count = 1 Then

                ' Binding goes by name: each control whose Name matches a column gets that
                ' column's value. For a control without a matching column, Item(colname) throws,
                ' the empty Catch skips it, and it keeps its designer text.
                For Each Controls As Control In Me.Controls
                    Dim colname As String = Controls.Name
                    Try
                        If TypeOf (Controls) Is Label Then
                            Controls.Text = dt.Rows(0).Item(colname).ToString
                        End If

                        '↓テキストボックスなら
                        If TypeOf (Controls) Is TextBox Then
                            Controls.Text = dt.Rows(0).Item(colname).ToString
                        End If
                        '↓コンボボックスなら 
                        If TypeOf (Controls) Is ComboBox Then
                            Controls.Text = dt.Rows(0).Item(colname).ToString

                        End If
                        '↓チェックボックス
                        If TypeOf (Controls) Is System.Windows.Forms.CheckBox Then

                            Dim chk As System.Windows.Forms.CheckBox = DirectCast(Controls, System.Windows.Forms.CheckBox)

                            ' Item returns Object, which is implicitly converted to Boolean; a
                            ' DBNull value throws and the control is skipped.
                            chk.Checked = dt.Rows(0).Item(colname)
                        End If
                        '↓datetimepickerコントロールなら
                        If TypeOf (Controls) Is System.Windows.Forms.DateTimePicker Then

                            Dim dtp As System.Windows.Forms.DateTimePicker = DirectCast(Controls, System.Windows.Forms.DateTimePicker)

                            ' The value goes through a string and is implicitly converted back to
                            ' Date.
                            dtp.Value = dt.Rows(0).Item(colname).ToString


                        End If
                    Catch ex As System.Exception
                    End Try
                Next
                ' Locked because user_id builds the WHERE clause of the later UPDATE.
                user_id.ReadOnly = True
            Else
                MessageBox.Show("エラー", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            End If
        End If


        Me.Cursor = Cursors.Default

    End Sub

  
    ''' <summary>
    ''' The IDm goes into card_id only when polling finds a card; with no card present the field
    ''' keeps its old value.
    ''' </summary>
    Private Sub IDScan_Click(sender As Object, e As EventArgs) Handles IDScan.Click
        Try
            If felicalib.Pasori_Connect() = False Then
                MessageBox.Show("PaSoRi に接続できませんでした。", Me.Text)
                Exit Sub
            End If
            If (felicalib.Polling()) Then
                card_id.Text = felicalib.getIDm()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' The form closes only after a successful save; any exception leaves it open, showing the
    ''' message, so the user can correct the input.
    ''' </summary>
    Private Sub entbtn_Click(sender As Object, e As EventArgs) Handles entbtn.Click
        Dim sql As String = ""
        Dim dt As New DataTable
        Try
            'User_id 必須入力チェック
            If Trim(user_id.Text) = "" Then
                MessageBox.Show("ユーザーIDを入力してください　", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'User_name 必須入力チェック
            If Trim(user_name.Text) = "" Then
                MessageBox.Show("名前を入力してください　　", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' In new mode user_id must be unused, and card_id must be unused if one was entered;
            ' the first clashing row is shown.
            If Me.Text = "新規" Then
                'User_id　重複チェック
                sql = "SELECT * FROM user_table WHERE user_id = '" & Replace(user_id.Text, "'", "''") & "'"
                dt = db_select(sql)
                If dt.Rows.Count > 0 Then
                    MessageBox.Show("ユーザーIDが重複しています" & vbCr & dt.Rows(0).Item("user_id").ToString & "  " & dt.Rows(0).Item("user_name").ToString, _
                                    Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Trim(card_id.Text) <> "" Then
                    sql = "SELECT * FROM user_table WHERE card_id = '" & Replace(card_id.Text, "'", "''") & "'"
                    dt = db_select(sql)
                    If dt.Rows.Count > 0 Then
                        MessageBox.Show("カードIDが重複しています" & vbCr & dt.Rows(0).Item("user_id").ToString & "  " & dt.Rows(0).Item("user_name").ToString & vbCr & dt.Rows(0).Item("card_id").ToString, _
                                        Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If
                Dim colName As String = ""
                Dim colData As String = ""

                'SQL文の作成
                For Each Controls As Control In Me.Controls
                    ' Only controls tagged "updata" are saved, and names and values are appended
                    ' in the same pass so their positions match. For example, a TextBox user_id
                    ' holding A01 plus a ticked CheckBox flag gives "user_id,flag," and
                    ' "'A01',1,".
                    If Controls.Tag = "updata" Then '更新の場合Tagで制御する

                        colName = colName & Controls.Name & ","
                        '↓テキストボックスなら
                        If TypeOf (Controls) Is TextBox Then
                            colData = colData & "'" & Replace(Controls.Text, "'", "''") & "',"

                        End If
                        '↓チェックボックス
                        If TypeOf (Controls) Is System.Windows.Forms.CheckBox Then
                            Dim chk As System.Windows.Forms.CheckBox = DirectCast(Controls, System.Windows.Forms.CheckBox)

                            If chk.Checked = True Then
                                colData = colData & 1 & ","
                            Else
                                colData = colData & 0 & ","

                            End If
                        End If
                        '↓コンボボックスなら
                        If TypeOf (Controls) Is ComboBox Then
                            colData = colData & "'" & Replace(Controls.Text, "'", "''") & "',"

                        End If

                    End If
                Next

                ' Removes the trailing comma. With no tagged control the length is -1 and Left
                ' throws, which is caught below as an error message.
                colName = Microsoft.VisualBasic.Left(colName, Len(colName) - 1)
                colData = Microsoft.VisualBasic.Left(colData, Len(colData) - 1)

                sql = "INSERT INTO user_table(" & colName & ") VALUES(" & colData & ")"

                db_Query(sql, True)

            ElseIf Me.Text = "編集" Then

                ' In edit mode the user's own row is excluded, so keeping the same card is not
                ' counted as a duplicate.
                If Trim(card_id.Text) <> "" Then
                    sql = "SELECT * FROM user_table WHERE user_id <> '" & Replace(user_id.Text, "'", "''") & "' AND card_id = '" & Replace(card_id.Text, "'", "''") & "'"
                    dt = db_select(sql)
                    If dt.Rows.Count > 0 Then
                        MessageBox.Show("カードIDが重複しています" & vbCr & dt.Rows(0).Item("user_id").ToString & "  " & dt.Rows(0).Item("user_name").ToString & vbCr & dt.Rows(0).Item("card_id").ToString, _
                                        Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If
                Dim colData As String = ""
                Dim where As String = ""
                'SQL文の作成
                For Each Controls As Control In Me.Controls
                    ' The WHERE clause comes from user_id whatever its Tag is; in edit mode the
                    ' field is read-only, so it still names the loaded row.
                    If Controls.Name = "user_id" Then
                        where = " where " & Controls.Name & "='" & Replace(Controls.Text, "'", "''") & "'"

                    End If
                    If Controls.Tag = "updata" Then '更新の場合Tagで制御する

                        '↓テキストボックスなら
                        If TypeOf (Controls) Is TextBox Then
                            colData = colData & Controls.Name & "='" & Replace(Controls.Text, "'", "''") & "',"

                        End If
                        '↓コンボボックスなら
                        If TypeOf (Controls) Is ComboBox Then
                            colData = colData & Controls.Name & "='" & Replace(Controls.Text, "'", "''") & "',"


                        End If
                        '↓チェックボックス
                        If TypeOf (Controls) Is System.Windows.Forms.CheckBox Then
                            Dim chk As System.Windows.Forms.CheckBox = DirectCast(Controls, System.Windows.Forms.CheckBox)

                            If chk.Checked = True Then
                                colData = colData & Controls.Name & "=1,"

                            Else
                                colData = colData & Controls.Name & "=0,"

                            End If
                        End If

                        '↓datetimepickerコントロールなら
                        If TypeOf (Controls) Is System.Windows.Forms.DateTimePicker Then

                            Dim dtp As System.Windows.Forms.DateTimePicker = DirectCast(Controls, System.Windows.Forms.DateTimePicker)

                            ' The date is wrapped in # delimiters; its text comes from the default
                            ' Date-to-String conversion, so its format follows the current
                            ' culture.
                            colData = colData & Controls.Name & "=#" & dtp.Value & "#,"

                        End If
                    End If

                Next

                ' Removes the trailing comma; an empty list throws here just as it does in the
                ' insert branch.
                colData = Microsoft.VisualBasic.Left(colData, Len(colData) - 1)

                sql = "UPDATE user_table SET " & colData & where

                db_Query(sql, True)
            End If
            MessageBox.Show("保存しました", Me.Text)
            Me.Close()
        Catch ex As System.Exception
            ' Restores the cursor on the error path before the message is shown.
            Me.Cursor = Cursors.Default
            MessageBox.Show("エラーが発生しました" & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub closebtn_Click(sender As Object, e As EventArgs) Handles closebtn.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Help text for the per-user field that holds the address a mail is sent to after a card
    ''' touch.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        MsgBox("タッチ後送信する個別のメールアドレスです。" & vbCr & "詳しくは利用マニュアルをご覧ください")
    End Sub

    ''' <summary>
    ''' Help text for the per-user field that holds the message shown after a card touch.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        MsgBox("タッチ後表示する個別のメッセージです。" & vbCr & "詳しくは利用マニュアルをご覧ください")
    End Sub

End Class
