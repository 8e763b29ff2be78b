<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class grp_entry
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
        Me.user_group = New System.Windows.Forms.TextBox()
        Me.closebtn = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'entbtn
        '
        Me.entbtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.entbtn.Location = New System.Drawing.Point(32, 66)
        Me.entbtn.Name = "entbtn"
        Me.entbtn.Size = New System.Drawing.Size(136, 40)
        Me.entbtn.TabIndex = 8
        Me.entbtn.Text = "保存"
        Me.entbtn.UseVisualStyleBackColor = True
        '
        'user_group
        '
        Me.user_group.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.user_group.ForeColor = System.Drawing.SystemColors.WindowText
        Me.user_group.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.user_group.Location = New System.Drawing.Point(101, 15)
        Me.user_group.Name = "user_group"
        Me.user_group.Size = New System.Drawing.Size(225, 28)
        Me.user_group.TabIndex = 1
        Me.user_group.Tag = "updata"
        '
        'closebtn
        '
        Me.closebtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.closebtn.Location = New System.Drawing.Point(189, 66)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(136, 40)
        Me.closebtn.TabIndex = 9
        Me.closebtn.Text = "閉じる"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label14.Location = New System.Drawing.Point(22, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 20)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "グループ名"
        '
        'grp_entry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 126)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.user_group)
        Me.Controls.Add(Me.entbtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "grp_entry"
        Me.Text = "新規"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents entbtn As System.Windows.Forms.Button
    Friend WithEvents user_group As System.Windows.Forms.TextBox
    Friend WithEvents closebtn As Button
    Friend WithEvents Label14 As Label
End Class
