''' <summary>
''' Clears the password box and gives it tab order 0 on load; the enter button only closes the form.
''' </summary>
Public Class password
    Private Sub password_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期値設定
        admin_pass.TabIndex = 0
        admin_pass.Text = ""
    End Sub

    Private Sub entbtn_Click(sender As Object, e As EventArgs) Handles entbtn.Click


        Me.Close()
    End Sub

End Class
