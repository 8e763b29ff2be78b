<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cardrd_time = New System.Windows.Forms.Timer(Me.components)
        Me.nowtime = New System.Windows.Forms.Timer(Me.components)
        Me.nocard_btns = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.bottuntypelist = New System.Windows.Forms.FlowLayoutPanel()
        Me.user_listpanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.infotext = New System.Windows.Forms.Label()
        Me.prev_btn = New System.Windows.Forms.Button()
        Me.next_btn = New System.Windows.Forms.Button()
        Me.toriger_label = New System.Windows.Forms.TextBox()
        Me.timer_Label = New System.Windows.Forms.TextBox()
        Me.msg1 = New System.Windows.Forms.TextBox()
        Me.msg2 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.hiduke_Label = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ver = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.bottuntypelist.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Meiryo UI", 18.0!)
        Me.Button1.Location = New System.Drawing.Point(15, 530)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(257, 60)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "ユーザー/設定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Meiryo UI", 18.0!)
        Me.Button2.Location = New System.Drawing.Point(15, 596)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(257, 60)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "終了"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.AliceBlue
        Me.Button3.Font = New System.Drawing.Font("Meiryo UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(3, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(257, 60)
        Me.Button3.TabIndex = 2
        Me.Button3.Tag = "おはようございます"
        Me.Button3.Text = "入場"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'nocard_btns
        '
        Me.nocard_btns.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nocard_btns.Font = New System.Drawing.Font("Meiryo UI", 18.0!)
        Me.nocard_btns.Location = New System.Drawing.Point(886, 593)
        Me.nocard_btns.Name = "nocard_btns"
        Me.nocard_btns.Size = New System.Drawing.Size(154, 71)
        Me.nocard_btns.TabIndex = 7
        Me.nocard_btns.Tag = ""
        Me.nocard_btns.Text = "カードなし"
        Me.nocard_btns.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.bottuntypelist)
        Me.Panel1.Location = New System.Drawing.Point(0, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(295, 678)
        Me.Panel1.TabIndex = 8
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.Font = New System.Drawing.Font("Meiryo UI", 18.0!)
        Me.Button6.Location = New System.Drawing.Point(15, 464)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(257, 60)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "履歴"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'bottuntypelist
        '
        Me.bottuntypelist.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.bottuntypelist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bottuntypelist.Controls.Add(Me.Button3)
        Me.bottuntypelist.Location = New System.Drawing.Point(12, 10)
        Me.bottuntypelist.Name = "bottuntypelist"
        Me.bottuntypelist.Size = New System.Drawing.Size(270, 435)
        Me.bottuntypelist.TabIndex = 3
        '
        'user_listpanel
        '
        Me.user_listpanel.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.user_listpanel.AutoScroll = True
        Me.user_listpanel.BackColor = System.Drawing.Color.White
        Me.user_listpanel.Font = New System.Drawing.Font("Meiryo UI", 18.0!)
        Me.user_listpanel.Location = New System.Drawing.Point(294, 645)
        Me.user_listpanel.Name = "user_listpanel"
        Me.user_listpanel.Size = New System.Drawing.Size(888, 578)
        Me.user_listpanel.TabIndex = 9
        Me.user_listpanel.Visible = False
        '
        'infotext
        '
        Me.infotext.AutoSize = True
        Me.infotext.Font = New System.Drawing.Font("Meiryo UI", 15.0!)
        Me.infotext.Location = New System.Drawing.Point(322, 9)
        Me.infotext.Name = "infotext"
        Me.infotext.Size = New System.Drawing.Size(93, 25)
        Me.infotext.TabIndex = 13
        Me.infotext.Text = "起動中..."
        '
        'prev_btn
        '
        Me.prev_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prev_btn.Font = New System.Drawing.Font("Meiryo UI", 18.0!)
        Me.prev_btn.Location = New System.Drawing.Point(785, 593)
        Me.prev_btn.Name = "prev_btn"
        Me.prev_btn.Size = New System.Drawing.Size(96, 71)
        Me.prev_btn.TabIndex = 14
        Me.prev_btn.Tag = ""
        Me.prev_btn.Text = "前へ"
        Me.prev_btn.UseVisualStyleBackColor = True
        '
        'next_btn
        '
        Me.next_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.next_btn.Font = New System.Drawing.Font("Meiryo UI", 18.0!)
        Me.next_btn.Location = New System.Drawing.Point(1046, 593)
        Me.next_btn.Name = "next_btn"
        Me.next_btn.Size = New System.Drawing.Size(86, 71)
        Me.next_btn.TabIndex = 15
        Me.next_btn.Tag = ""
        Me.next_btn.Text = "次へ"
        Me.next_btn.UseVisualStyleBackColor = True
        '
        'toriger_label
        '
        Me.toriger_label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.toriger_label.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.toriger_label.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.toriger_label.Font = New System.Drawing.Font("HG創英角ｺﾞｼｯｸUB", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toriger_label.Location = New System.Drawing.Point(294, 220)
        Me.toriger_label.Name = "toriger_label"
        Me.toriger_label.ReadOnly = True
        Me.toriger_label.Size = New System.Drawing.Size(888, 64)
        Me.toriger_label.TabIndex = 17
        Me.toriger_label.Text = "メニュー"
        Me.toriger_label.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'timer_Label
        '
        Me.timer_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.timer_Label.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.timer_Label.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.timer_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 70.0!)
        Me.timer_Label.Location = New System.Drawing.Point(301, 109)
        Me.timer_Label.Name = "timer_Label"
        Me.timer_Label.ReadOnly = True
        Me.timer_Label.Size = New System.Drawing.Size(881, 106)
        Me.timer_Label.TabIndex = 18
        Me.timer_Label.Text = "00:00:00"
        Me.timer_Label.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msg1
        '
        Me.msg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msg1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.msg1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg1.Font = New System.Drawing.Font("HG創英角ｺﾞｼｯｸUB", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.msg1.Location = New System.Drawing.Point(301, 326)
        Me.msg1.Name = "msg1"
        Me.msg1.ReadOnly = True
        Me.msg1.Size = New System.Drawing.Size(881, 64)
        Me.msg1.TabIndex = 19
        Me.msg1.Text = "msg1"
        Me.msg1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'msg2
        '
        Me.msg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msg2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.msg2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg2.Font = New System.Drawing.Font("HG創英角ｺﾞｼｯｸUB", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.msg2.Location = New System.Drawing.Point(301, 424)
        Me.msg2.Name = "msg2"
        Me.msg2.ReadOnly = True
        Me.msg2.Size = New System.Drawing.Size(881, 64)
        Me.msg2.TabIndex = 20
        Me.msg2.Text = "msg2"
        Me.msg2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.ImageLocation = ""
        Me.PictureBox1.Location = New System.Drawing.Point(1056, 33)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(39, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(327, 290)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(795, 288)
        Me.WebBrowser1.TabIndex = 21
        '
        'hiduke_Label
        '
        Me.hiduke_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hiduke_Label.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.hiduke_Label.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.hiduke_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.hiduke_Label.Location = New System.Drawing.Point(301, 55)
        Me.hiduke_Label.Name = "hiduke_Label"
        Me.hiduke_Label.ReadOnly = True
        Me.hiduke_Label.Size = New System.Drawing.Size(881, 31)
        Me.hiduke_Label.TabIndex = 22
        Me.hiduke_Label.Text = "0000年00月00日"
        Me.hiduke_Label.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.ImageLocation = ""
        Me.PictureBox2.Location = New System.Drawing.Point(1111, 33)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(39, 40)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 23
        Me.PictureBox2.TabStop = False
        '
        'ver
        '
        Me.ver.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ver.AutoSize = True
        Me.ver.Font = New System.Drawing.Font("Meiryo UI", 8.0!)
        Me.ver.Location = New System.Drawing.Point(1082, 9)
        Me.ver.Name = "ver"
        Me.ver.Size = New System.Drawing.Size(80, 14)
        Me.ver.TabIndex = 24
        Me.ver.Text = "verXXXXXXXX"
        '
        'frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1174, 676)
        Me.Controls.Add(Me.user_listpanel)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ver)
        Me.Controls.Add(Me.hiduke_Label)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.msg2)
        Me.Controls.Add(Me.msg1)
        Me.Controls.Add(Me.timer_Label)
        Me.Controls.Add(Me.next_btn)
        Me.Controls.Add(Me.prev_btn)
        Me.Controls.Add(Me.infotext)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.nocard_btns)
        Me.Controls.Add(Me.toriger_label)
        Me.MinimumSize = New System.Drawing.Size(1190, 714)
        Me.Name = "frm_main"
        Me.Text = "出勤退勤システム IC Card"
        Me.Panel1.ResumeLayout(False)
        Me.bottuntypelist.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents cardrd_time As Timer
    Friend WithEvents nowtime As Timer
    Friend WithEvents nocard_btns As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button6 As Button
    Friend WithEvents user_listpanel As FlowLayoutPanel
    Friend WithEvents infotext As Label
    Friend WithEvents bottuntypelist As FlowLayoutPanel
    Friend WithEvents prev_btn As Button
    Friend WithEvents next_btn As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents toriger_label As TextBox
    Friend WithEvents timer_Label As TextBox
    Friend WithEvents msg1 As TextBox
    Friend WithEvents msg2 As TextBox
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents hiduke_Label As TextBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents ver As Label
End Class
