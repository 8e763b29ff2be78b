''' <summary>
''' ユーザー/設定画面。開くときに管理者パスワードを確認する。
''' 設定のコントロールは config_table の列名を Name に持ち、Tag "updata" のものを読み書きする。
''' </summary>
Public Class user_settei
    ''' <summary>
    ''' The password dialog's result is not checked; only the text left in its admin_pass box is
    ''' compared, case-sensitively, with admin_pass_txt.
    ''' </summary>
    Private Sub user_settei_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using f As New password
            f.ShowDialog()
            If f.admin_pass.Text <> admin_pass_txt Then
                MessageBox.Show("パスワードが違います", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Close is called from Load, and Exit Sub keeps the lists and settings from being
                ' read for a screen that is closing.
                Me.Close()
                Exit Sub
            End If
        End Using

        user_read()
        type_read()

        weather_area.Items.Clear()
        ' The area list is filled before the config row is read, so the stored weather_area text
        ' is set after its items exist.
        Dim dt As DataTable = db_select("SELECT area FROM weather_area ORDER BY ID")
        For i As Integer = 0 To dt.Rows.Count - 1
            weather_area.Items.Add(dt.Rows(i)("area").ToString)
        Next

        dt = db_select("SELECT * FROM config_table WHERE ID = 1")
        ' Only a single row with ID 1 is applied; with none, the controls keep their designer
        ' values.
        If dt.Rows.Count = 1 Then
            ' Only direct children of settei_group tagged "updata" are visited, the same set
            ' savebtn_Click writes back, so a control nested in another container inside the group
            ' is neither loaded nor saved.
            For Each c As Control In settei_group.Controls
                If c.Tag = "updata" Then
                    If TypeOf c Is CheckBox Then
                        ' The stored flag is converted implicitly to Boolean, so 0 and 1 from the
                        ' database give unchecked and checked; every other tagged control gets the
                        ' column named by its Name as text.
                        CType(c, CheckBox).Checked = dt.Rows(0)(c.Name)
                    Else
                        c.Text = dt.Rows(0)(c.Name).ToString
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub user_read()
        user_list.DataSource = db_select("SELECT * FROM user_table ORDER BY id")
    End Sub

    Private Sub type_read()
        type_list.DataSource = db_select("SELECT * FROM bottun_type ORDER BY ID")
    End Sub

    Private Sub user_new_Click(sender As Object, e As EventArgs) Handles user_new.Click
        Using f As New entry
            f.Text = "新規"
            f.ShowDialog()
        End Using
        ' The list is reloaded after the dialog closes, whatever was done in it, so saved members
        ' show at once.
        user_read()
    End Sub

    Private Sub user_edit_Click(sender As Object, e As EventArgs) Handles user_edit.Click
        If user_list.CurrentRow Is Nothing Then Exit Sub
        Using f As New entry
            f.Text = "編集"
            ' The selected member's user_id is passed to the dialog through its user_id box before
            ' it is shown.
            f.user_id.Text = user_list.CurrentRow.Cells("user_id").Value.ToString
            f.ShowDialog()
        End Using
        user_read()
    End Sub

    Private Sub csv_btn_Click(sender As Object, e As EventArgs) Handles csv_btn.Click
        Using DBox As New OpenFileDialog
            DBox.Filter = "CSVファイル(*.csv)|*.csv"
            If DBox.ShowDialog() = DialogResult.OK Then
                Using f As New CsvImport
                    f.filename.Text = DBox.FileName
                    f.ShowDialog()
                End Using
                ' The list is reloaded only when a file was picked; cancelling the file dialog
                ' changes nothing.
                user_read()
            End If
        End Using
    End Sub

    Private Sub grp_btn_Click(sender As Object, e As EventArgs) Handles grp_btn.Click
        Using f As New grp_entry
            f.ShowDialog()
        End Using
    End Sub

    Private Sub type_new_Click(sender As Object, e As EventArgs) Handles type_new.Click
        Using f As New triger_entry
            f.Text = "新規"
            f.ShowDialog()
        End Using
        type_read()
    End Sub

    Private Sub type_edit_Click(sender As Object, e As EventArgs) Handles type_edit.Click
        If type_list.CurrentRow Is Nothing Then Exit Sub
        Using f As New triger_entry
            f.Text = "編集"
            f.ID.Text = type_list.CurrentRow.Cells("ID").Value.ToString
            f.ShowDialog()
        End Using
        type_read()
    End Sub

    Private Sub savebtn_Click(sender As Object, e As EventArgs) Handles savebtn.Click
        Dim items As New List(Of String)
        Dim values As New List(Of Object)
        For Each c As Control In settei_group.Controls
            If c.Tag = "updata" Then
                ' The column is the control's Name, and the parameter index is the count of values
                ' before this one is added, so tagged controls host and mail_flg give "host = @p0,
                ' mail_flg = @p1" with values in the same order.
                items.Add(c.Name & " = @p" & values.Count)
                If TypeOf c Is CheckBox Then
                    ' Check boxes are saved as 1 or 0, which the implicit Boolean conversion in
                    ' Load reads back.
                    values.Add(If(CType(c, CheckBox).Checked, 1, 0))
                Else
                    values.Add(c.Text)
                End If
            End If
        Next
        ' db_Query shows any database error itself, so the success message appears only when the
        ' update ran.
        If db_Query("UPDATE config_table SET " & String.Join(", ", items) & " WHERE ID = 1", True, values.ToArray()) Then
            MessageBox.Show("保存しました", Me.Text)
        End If
    End Sub

    Private Sub closebtn_Click(sender As Object, e As EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub
End Class
