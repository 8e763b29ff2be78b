<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class triger_entry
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
        Me.bottun_name = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ID = New System.Windows.Forms.TextBox()
        Me.closebtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.discription = New System.Windows.Forms.TextBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'entbtn
        '
        Me.entbtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.entbtn.Location = New System.Drawing.Point(47, 119)
        Me.entbtn.Name = "entbtn"
        Me.entbtn.Size = New System.Drawing.Size(136, 40)
        Me.entbtn.TabIndex = 8
        Me.entbtn.Text = "保存"
        Me.entbtn.UseVisualStyleBackColor = True
        '
        'bottun_name
        '
        Me.bottun_name.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.bottun_name.Location = New System.Drawing.Point(106, 22)
        Me.bottun_name.Name = "bottun_name"
        Me.bottun_name.Size = New System.Drawing.Size(211, 28)
        Me.bottun_name.TabIndex = 2
        Me.bottun_name.Tag = "updata"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(59, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "名前"
        '
        'ID
        '
        Me.ID.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.ID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ID.Location = New System.Drawing.Point(9, 12)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(30, 28)
        Me.ID.TabIndex = 1
        Me.ID.Tag = "key"
        Me.ID.Visible = False
        '
        'closebtn
        '
        Me.closebtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.closebtn.Location = New System.Drawing.Point(198, 119)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(136, 40)
        Me.closebtn.TabIndex = 9
        Me.closebtn.Text = "閉じる"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(32, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "メッセージ"
        '
        'discription
        '
        Me.discription.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.discription.Location = New System.Drawing.Point(106, 69)
        Me.discription.Name = "discription"
        Me.discription.Size = New System.Drawing.Size(211, 28)
        Me.discription.TabIndex = 4
        Me.discription.Tag = "updata"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.LinkLabel4.Location = New System.Drawing.Point(337, 72)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(47, 20)
        Me.LinkLabel4.TabIndex = 24
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "ヘルプ"
        '
        'triger_entry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(417, 179)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.discription)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.ID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.bottun_name)
        Me.Controls.Add(Me.entbtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "triger_entry"
        Me.Text = "登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents entbtn As System.Windows.Forms.Button
    Friend WithEvents bottun_name As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ID As TextBox
    Friend WithEvents closebtn As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents discription As TextBox
    Friend WithEvents LinkLabel4 As LinkLabel
End Class
