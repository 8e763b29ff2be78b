<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class entry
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
        Me.IDScan = New System.Windows.Forms.Button()
        Me.entbtn = New System.Windows.Forms.Button()
        Me.user_name = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.user_id = New System.Windows.Forms.TextBox()
        Me.closebtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.user_address = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.user_telephone = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.card_id = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.user_enable = New System.Windows.Forms.CheckBox()
        Me.mail_enable = New System.Windows.Forms.CheckBox()
        Me.mail_address = New System.Windows.Forms.TextBox()
        Me.message = New System.Windows.Forms.TextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.bikou = New System.Windows.Forms.TextBox()
        Me.group_name = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'IDScan
        '
        Me.IDScan.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.IDScan.Location = New System.Drawing.Point(344, 97)
        Me.IDScan.Name = "IDScan"
        Me.IDScan.Size = New System.Drawing.Size(79, 31)
        Me.IDScan.TabIndex = 6
        Me.IDScan.Text = "取得"
        Me.IDScan.UseVisualStyleBackColor = True
        '
        'entbtn
        '
        Me.entbtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.entbtn.Location = New System.Drawing.Point(102, 438)
        Me.entbtn.Name = "entbtn"
        Me.entbtn.Size = New System.Drawing.Size(136, 40)
        Me.entbtn.TabIndex = 8
        Me.entbtn.Text = "保存"
        Me.entbtn.UseVisualStyleBackColor = True
        '
        'user_name
        '
        Me.user_name.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.user_name.Location = New System.Drawing.Point(115, 57)
        Me.user_name.Name = "user_name"
        Me.user_name.Size = New System.Drawing.Size(211, 28)
        Me.user_name.TabIndex = 2
        Me.user_name.Tag = "updata"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(64, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "名前"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(116, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(320, 32)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "リーダーの上にカードを載せて取得をおしてください"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label6.Location = New System.Drawing.Point(32, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "ユーザーID"
        '
        'user_id
        '
        Me.user_id.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.user_id.ForeColor = System.Drawing.SystemColors.WindowText
        Me.user_id.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.user_id.Location = New System.Drawing.Point(116, 16)
        Me.user_id.Name = "user_id"
        Me.user_id.Size = New System.Drawing.Size(210, 28)
        Me.user_id.TabIndex = 1
        Me.user_id.Tag = "updata"
        '
        'closebtn
        '
        Me.closebtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.closebtn.Location = New System.Drawing.Point(259, 438)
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
        Me.Label1.Location = New System.Drawing.Point(65, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "住所"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(38, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "電話番号"
        '
        'user_address
        '
        Me.user_address.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.user_address.Location = New System.Drawing.Point(115, 169)
        Me.user_address.Name = "user_address"
        Me.user_address.Size = New System.Drawing.Size(370, 28)
        Me.user_address.TabIndex = 4
        Me.user_address.Tag = "updata"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(330, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 20)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "(必須)"
        '
        'user_telephone
        '
        Me.user_telephone.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.user_telephone.Location = New System.Drawing.Point(115, 207)
        Me.user_telephone.Name = "user_telephone"
        Me.user_telephone.Size = New System.Drawing.Size(210, 28)
        Me.user_telephone.TabIndex = 5
        Me.user_telephone.Tag = "updata"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(330, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 20)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "(必須)"
        '
        'card_id
        '
        Me.card_id.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.card_id.Location = New System.Drawing.Point(116, 98)
        Me.card_id.Name = "card_id"
        Me.card_id.Size = New System.Drawing.Size(210, 28)
        Me.card_id.TabIndex = 20
        Me.card_id.Tag = "updata"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label8.Location = New System.Drawing.Point(46, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "カードID"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label9.Location = New System.Drawing.Point(11, 293)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 20)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "メールアドレス"
        '
        'user_enable
        '
        Me.user_enable.AutoSize = True
        Me.user_enable.Checked = True
        Me.user_enable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.user_enable.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.user_enable.Location = New System.Drawing.Point(391, 18)
        Me.user_enable.Name = "user_enable"
        Me.user_enable.Size = New System.Drawing.Size(60, 24)
        Me.user_enable.TabIndex = 22
        Me.user_enable.Tag = "updata"
        Me.user_enable.Text = "有効"
        Me.user_enable.UseVisualStyleBackColor = True
        '
        'mail_enable
        '
        Me.mail_enable.AutoSize = True
        Me.mail_enable.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.mail_enable.Location = New System.Drawing.Point(337, 295)
        Me.mail_enable.Name = "mail_enable"
        Me.mail_enable.Size = New System.Drawing.Size(86, 24)
        Me.mail_enable.TabIndex = 22
        Me.mail_enable.Tag = "updata"
        Me.mail_enable.Text = "通知する"
        Me.mail_enable.UseVisualStyleBackColor = True
        '
        'mail_address
        '
        Me.mail_address.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.mail_address.Location = New System.Drawing.Point(116, 291)
        Me.mail_address.Name = "mail_address"
        Me.mail_address.Size = New System.Drawing.Size(210, 28)
        Me.mail_address.TabIndex = 20
        Me.mail_address.Tag = "updata"
        '
        'message
        '
        Me.message.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.message.Location = New System.Drawing.Point(115, 336)
        Me.message.Name = "message"
        Me.message.Size = New System.Drawing.Size(293, 28)
        Me.message.TabIndex = 20
        Me.message.Tag = "updata"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.LinkLabel2.Location = New System.Drawing.Point(429, 296)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(47, 20)
        Me.LinkLabel2.TabIndex = 24
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Tag = ""
        Me.LinkLabel2.Text = "ヘルプ"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.LinkLabel4.Location = New System.Drawing.Point(429, 336)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(47, 20)
        Me.LinkLabel4.TabIndex = 24
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "ヘルプ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label12.Location = New System.Drawing.Point(36, 336)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 20)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "メッセージ"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label13.Location = New System.Drawing.Point(64, 376)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 20)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "備考"
        '
        'bikou
        '
        Me.bikou.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.bikou.Location = New System.Drawing.Point(115, 376)
        Me.bikou.Name = "bikou"
        Me.bikou.Size = New System.Drawing.Size(293, 28)
        Me.bikou.TabIndex = 20
        Me.bikou.Tag = "updata"
        '
        'group_name
        '
        Me.group_name.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.group_name.FormattingEnabled = True
        Me.group_name.Location = New System.Drawing.Point(116, 252)
        Me.group_name.Name = "group_name"
        Me.group_name.Size = New System.Drawing.Size(206, 28)
        Me.group_name.TabIndex = 26
        Me.group_name.Tag = "updata"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label14.Location = New System.Drawing.Point(46, 255)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 20)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "グループ"
        '
        'entry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 514)
        Me.Controls.Add(Me.group_name)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.mail_enable)
        Me.Controls.Add(Me.user_enable)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.mail_address)
        Me.Controls.Add(Me.bikou)
        Me.Controls.Add(Me.message)
        Me.Controls.Add(Me.card_id)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.user_telephone)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.user_address)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.user_id)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.user_name)
        Me.Controls.Add(Me.entbtn)
        Me.Controls.Add(Me.IDScan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "entry"
        Me.Text = "登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IDScan As System.Windows.Forms.Button
    Friend WithEvents entbtn As System.Windows.Forms.Button
    Friend WithEvents user_name As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents user_id As System.Windows.Forms.TextBox
    Friend WithEvents closebtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents user_address As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents user_telephone As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents card_id As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents user_enable As System.Windows.Forms.CheckBox
    Friend WithEvents mail_enable As System.Windows.Forms.CheckBox
    Friend WithEvents mail_address As System.Windows.Forms.TextBox
    Friend WithEvents message As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents bikou As System.Windows.Forms.TextBox
    Friend WithEvents group_name As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label

End Class
