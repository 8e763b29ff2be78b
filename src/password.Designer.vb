<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class password
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.entbtn = New System.Windows.Forms.Button()
        Me.admin_pass = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'entbtn
        '
        Me.entbtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.entbtn.Location = New System.Drawing.Point(114, 60)
        Me.entbtn.Name = "entbtn"
        Me.entbtn.Size = New System.Drawing.Size(136, 40)
        Me.entbtn.TabIndex = 8
        Me.entbtn.Text = "OK"
        Me.entbtn.UseVisualStyleBackColor = True
        '
        'admin_pass
        '
        Me.admin_pass.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.admin_pass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.admin_pass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.admin_pass.Location = New System.Drawing.Point(101, 15)
        Me.admin_pass.Name = "admin_pass"
        Me.admin_pass.Size = New System.Drawing.Size(225, 28)
        Me.admin_pass.TabIndex = 1
        Me.admin_pass.Tag = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label14.Location = New System.Drawing.Point(20, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 20)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "パスワード"
        '
        'password
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 126)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.admin_pass)
        Me.Controls.Add(Me.entbtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "password"
        Me.Text = "パスワード"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents entbtn As System.Windows.Forms.Button
    Friend WithEvents admin_pass As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As Label
End Class
