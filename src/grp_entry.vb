''' <summary>
''' Collects the values of form controls tagged "updata" and inserts them as one new row into
''' group_table, using each control's Name as the column name. A blank group name stops the save
''' with an error message. On success the form reports the save and closes; on failure it stays
''' open.
''' </summary>
Public Class grp_entry
    Private Sub grp_entry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期値設定
        user_group.Text = ""
    End Sub

    Private Sub entbtn_Click(sender As Object, e As EventArgs) Handles entbtn.Click
        Dim sql As String = ""
        Dim dt As DataTable = New DataTable
        Try
            '入力チェック'
            If Trim(user_group.Text) = "" Then
                MessageBox.Show("グループ名を入力してください　", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Dim itm As String = ""
            Dim itm_data As String = ""
            For Each c As Control In Me.Controls
                ' Only controls whose Tag is "updata" become columns. The column list and the
                ' value list are built in the same loop, so their positions line up.
                If c.Tag = "updata" Then
                    itm &= c.Name & ","
                    If TypeOf c Is TextBox Then itm_data &= "'" & Replace(c.Text, "'", "''") & "',"
                    If TypeOf c Is CheckBox Then
                        Dim ckb As CheckBox = CType(c, CheckBox)
                        ' Check boxes store 1 or 0 unquoted. Text and combo boxes store quoted
                        ' text with each single quote doubled, so it's becomes 'it''s'.
                        If ckb.Checked = True Then itm_data &= 1 & "," Else itm_data &= 0 & ","
                    End If

                    If TypeOf c Is ComboBox Then itm_data &= "'" & Replace(c.Text, "'", "''") & "',"
                End If
            Next

            ' Drops the trailing comma the loop leaves on each list, so "a,b," becomes "a,b".
            itm = Microsoft.VisualBasic.Left(itm, Len(itm) - 1)
            itm_data = Microsoft.VisualBasic.Left(itm_data, Len(itm_data) - 1)

            sql = "INSERT INTO group_table(" & itm & ") VALUES(" & itm_data & ")"


            '============db書き込み=============
            db_Query(sql, True)
            '==================================

            MessageBox.Show("保存しました", Me.Text)
            Me.Close()
        Catch ex As Exception
            ' Restores the default cursor before reporting the error. Close is not reached, so the
            ' user can correct the input and press enter again.
            Me.Cursor = Cursors.Default
            MessageBox.Show("エラーが発生しました" & vbCrLf & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub closebtn_Click(sender As Object, e As EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

End Class
