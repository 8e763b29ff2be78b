<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class user_settei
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
        Me.user_list = New System.Windows.Forms.DataGridView()
        Me.user_new = New System.Windows.Forms.Button()
        Me.user_edit = New System.Windows.Forms.Button()
        Me.csv_btn = New System.Windows.Forms.Button()
        Me.grp_btn = New System.Windows.Forms.Button()
        Me.type_list = New System.Windows.Forms.DataGridView()
        Me.type_new = New System.Windows.Forms.Button()
        Me.type_edit = New System.Windows.Forms.Button()
        Me.mail_flg = New System.Windows.Forms.CheckBox()
        Me.nocard_btn_flg = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.from_add = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.host = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.port = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.username = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pass = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.admin_pass = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.admin_address = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.weather_area = New System.Windows.Forms.ComboBox()
        Me.savebtn = New System.Windows.Forms.Button()
        Me.closebtn = New System.Windows.Forms.Button()
        Me.settei_group = New System.Windows.Forms.GroupBox()
        CType(Me.user_list, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.type_list, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.settei_group.SuspendLayout()
        Me.SuspendLayout()
        '
        'user_list
        '
        Me.user_list.AllowUserToAddRows = False
        Me.user_list.AllowUserToDeleteRows = False
        Me.user_list.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.user_list.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.user_list.Location = New System.Drawing.Point(12, 12)
        Me.user_list.MultiSelect = False
        Me.user_list.Name = "user_list"
        Me.user_list.ReadOnly = True
        Me.user_list.RowHeadersVisible = False
        Me.user_list.RowTemplate.Height = 21
        Me.user_list.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.user_list.Size = New System.Drawing.Size(430, 330)
        Me.user_list.TabIndex = 0
        '
        'user_new
        '
        Me.user_new.Location = New System.Drawing.Point(12, 350)
        Me.user_new.Name = "user_new"
        Me.user_new.Size = New System.Drawing.Size(100, 36)
        Me.user_new.TabIndex = 1
        Me.user_new.Text = "新規"
        Me.user_new.UseVisualStyleBackColor = True
        '
        'user_edit
        '
        Me.user_edit.Location = New System.Drawing.Point(118, 350)
        Me.user_edit.Name = "user_edit"
        Me.user_edit.Size = New System.Drawing.Size(100, 36)
        Me.user_edit.TabIndex = 2
        Me.user_edit.Text = "編集"
        Me.user_edit.UseVisualStyleBackColor = True
        '
        'csv_btn
        '
        Me.csv_btn.Location = New System.Drawing.Point(224, 350)
        Me.csv_btn.Name = "csv_btn"
        Me.csv_btn.Size = New System.Drawing.Size(100, 36)
        Me.csv_btn.TabIndex = 3
        Me.csv_btn.Text = "CSV取込"
        Me.csv_btn.UseVisualStyleBackColor = True
        '
        'grp_btn
        '
        Me.grp_btn.Location = New System.Drawing.Point(330, 350)
        Me.grp_btn.Name = "grp_btn"
        Me.grp_btn.Size = New System.Drawing.Size(112, 36)
        Me.grp_btn.TabIndex = 4
        Me.grp_btn.Text = "グループ追加"
        Me.grp_btn.UseVisualStyleBackColor = True
        '
        'type_list
        '
        Me.type_list.AllowUserToAddRows = False
        Me.type_list.AllowUserToDeleteRows = False
        Me.type_list.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.type_list.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.type_list.Location = New System.Drawing.Point(460, 12)
        Me.type_list.MultiSelect = False
        Me.type_list.Name = "type_list"
        Me.type_list.ReadOnly = True
        Me.type_list.RowHeadersVisible = False
        Me.type_list.RowTemplate.Height = 21
        Me.type_list.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.type_list.Size = New System.Drawing.Size(400, 150)
        Me.type_list.TabIndex = 5
        '
        'type_new
        '
        Me.type_new.Location = New System.Drawing.Point(460, 170)
        Me.type_new.Name = "type_new"
        Me.type_new.Size = New System.Drawing.Size(100, 36)
        Me.type_new.TabIndex = 6
        Me.type_new.Text = "新規"
        Me.type_new.UseVisualStyleBackColor = True
        '
        'type_edit
        '
        Me.type_edit.Location = New System.Drawing.Point(566, 170)
        Me.type_edit.Name = "type_edit"
        Me.type_edit.Size = New System.Drawing.Size(100, 36)
        Me.type_edit.TabIndex = 7
        Me.type_edit.Text = "編集"
        Me.type_edit.UseVisualStyleBackColor = True
        '
        'mail_flg
        '
        Me.mail_flg.AutoSize = True
        Me.mail_flg.Location = New System.Drawing.Point(15, 25)
        Me.mail_flg.Name = "mail_flg"
        Me.mail_flg.TabIndex = 0
        Me.mail_flg.Tag = "updata"
        Me.mail_flg.Text = "メール通知する"
        Me.mail_flg.UseVisualStyleBackColor = True
        '
        'nocard_btn_flg
        '
        Me.nocard_btn_flg.AutoSize = True
        Me.nocard_btn_flg.Location = New System.Drawing.Point(200, 25)
        Me.nocard_btn_flg.Name = "nocard_btn_flg"
        Me.nocard_btn_flg.TabIndex = 1
        Me.nocard_btn_flg.Tag = "updata"
        Me.nocard_btn_flg.Text = "カードなしボタン"
        Me.nocard_btn_flg.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "送信元アドレス"
        '
        'from_add
        '
        Me.from_add.Location = New System.Drawing.Point(140, 55)
        Me.from_add.Name = "from_add"
        Me.from_add.Size = New System.Drawing.Size(240, 25)
        Me.from_add.TabIndex = 2
        Me.from_add.Tag = "updata"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "SMTPサーバー"
        '
        'host
        '
        Me.host.Location = New System.Drawing.Point(140, 85)
        Me.host.Name = "host"
        Me.host.Size = New System.Drawing.Size(240, 25)
        Me.host.TabIndex = 3
        Me.host.Tag = "updata"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "ポート"
        '
        'port
        '
        Me.port.Location = New System.Drawing.Point(140, 115)
        Me.port.Name = "port"
        Me.port.Size = New System.Drawing.Size(240, 25)
        Me.port.TabIndex = 4
        Me.port.Tag = "updata"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "ユーザー名"
        '
        'username
        '
        Me.username.Location = New System.Drawing.Point(140, 145)
        Me.username.Name = "username"
        Me.username.Size = New System.Drawing.Size(240, 25)
        Me.username.TabIndex = 5
        Me.username.Tag = "updata"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 178)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "パスワード"
        '
        'pass
        '
        Me.pass.Location = New System.Drawing.Point(140, 175)
        Me.pass.Name = "pass"
        Me.pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass.Size = New System.Drawing.Size(240, 25)
        Me.pass.TabIndex = 6
        Me.pass.Tag = "updata"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 208)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "管理者パスワード"
        '
        'admin_pass
        '
        Me.admin_pass.Location = New System.Drawing.Point(140, 205)
        Me.admin_pass.Name = "admin_pass"
        Me.admin_pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.admin_pass.Size = New System.Drawing.Size(240, 25)
        Me.admin_pass.TabIndex = 7
        Me.admin_pass.Tag = "updata"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "管理者アドレス"
        '
        'admin_address
        '
        Me.admin_address.Location = New System.Drawing.Point(140, 235)
        Me.admin_address.Name = "admin_address"
        Me.admin_address.Size = New System.Drawing.Size(240, 25)
        Me.admin_address.TabIndex = 8
        Me.admin_address.Tag = "updata"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 268)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "天気の地域"
        '
        'weather_area
        '
        Me.weather_area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.weather_area.FormattingEnabled = True
        Me.weather_area.Location = New System.Drawing.Point(140, 265)
        Me.weather_area.Name = "weather_area"
        Me.weather_area.Size = New System.Drawing.Size(240, 25)
        Me.weather_area.TabIndex = 9
        Me.weather_area.Tag = "updata"
        '
        'settei_group
        '
        Me.settei_group.Controls.Add(Me.weather_area)
        Me.settei_group.Controls.Add(Me.Label8)
        Me.settei_group.Controls.Add(Me.admin_address)
        Me.settei_group.Controls.Add(Me.Label7)
        Me.settei_group.Controls.Add(Me.admin_pass)
        Me.settei_group.Controls.Add(Me.Label6)
        Me.settei_group.Controls.Add(Me.pass)
        Me.settei_group.Controls.Add(Me.Label5)
        Me.settei_group.Controls.Add(Me.username)
        Me.settei_group.Controls.Add(Me.Label4)
        Me.settei_group.Controls.Add(Me.port)
        Me.settei_group.Controls.Add(Me.Label3)
        Me.settei_group.Controls.Add(Me.host)
        Me.settei_group.Controls.Add(Me.Label2)
        Me.settei_group.Controls.Add(Me.from_add)
        Me.settei_group.Controls.Add(Me.Label1)
        Me.settei_group.Controls.Add(Me.nocard_btn_flg)
        Me.settei_group.Controls.Add(Me.mail_flg)
        Me.settei_group.Location = New System.Drawing.Point(460, 215)
        Me.settei_group.Name = "settei_group"
        Me.settei_group.Size = New System.Drawing.Size(400, 300)
        Me.settei_group.TabIndex = 8
        Me.settei_group.TabStop = False
        Me.settei_group.Text = "設定"
        '
        'savebtn
        '
        Me.savebtn.Location = New System.Drawing.Point(460, 525)
        Me.savebtn.Name = "savebtn"
        Me.savebtn.Size = New System.Drawing.Size(136, 36)
        Me.savebtn.TabIndex = 9
        Me.savebtn.Text = "保存"
        Me.savebtn.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.Location = New System.Drawing.Point(724, 525)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(136, 36)
        Me.closebtn.TabIndex = 10
        Me.closebtn.Text = "閉じる"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'user_settei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 573)
        Me.Controls.Add(Me.settei_group)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.savebtn)
        Me.Controls.Add(Me.type_edit)
        Me.Controls.Add(Me.type_new)
        Me.Controls.Add(Me.type_list)
        Me.Controls.Add(Me.grp_btn)
        Me.Controls.Add(Me.csv_btn)
        Me.Controls.Add(Me.user_edit)
        Me.Controls.Add(Me.user_new)
        Me.Controls.Add(Me.user_list)
        Me.Font = New System.Drawing.Font("Meiryo UI", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "user_settei"
        Me.Text = "ユーザー/設定"
        CType(Me.user_list, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.type_list, System.ComponentModel.ISupportInitialize).EndInit()
        Me.settei_group.ResumeLayout(False)
        Me.settei_group.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents user_list As System.Windows.Forms.DataGridView
    Friend WithEvents user_new As System.Windows.Forms.Button
    Friend WithEvents user_edit As System.Windows.Forms.Button
    Friend WithEvents csv_btn As System.Windows.Forms.Button
    Friend WithEvents grp_btn As System.Windows.Forms.Button
    Friend WithEvents type_list As System.Windows.Forms.DataGridView
    Friend WithEvents type_new As System.Windows.Forms.Button
    Friend WithEvents type_edit As System.Windows.Forms.Button
    Friend WithEvents mail_flg As System.Windows.Forms.CheckBox
    Friend WithEvents nocard_btn_flg As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents from_add As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents host As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents port As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents username As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pass As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents admin_pass As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents admin_address As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents weather_area As System.Windows.Forms.ComboBox
    Friend WithEvents savebtn As System.Windows.Forms.Button
    Friend WithEvents closebtn As System.Windows.Forms.Button
    Friend WithEvents settei_group As System.Windows.Forms.GroupBox
End Class
