<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class maneg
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.EndBtn = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SaveKinmu = New System.Windows.Forms.Button()
        Me.dgvKinmuList = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MDate = New System.Windows.Forms.DateTimePicker()
        Me.YData = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NAMECombo = New System.Windows.Forms.ComboBox()
        Me.SearchKinmu = New System.Windows.Forms.Button()
        CType(Me.dgvKinmuList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'EndBtn
        '
        Me.EndBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EndBtn.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.EndBtn.Location = New System.Drawing.Point(815, 375)
        Me.EndBtn.Name = "EndBtn"
        Me.EndBtn.Size = New System.Drawing.Size(112, 40)
        Me.EndBtn.TabIndex = 35
        Me.EndBtn.Text = "終了"
        Me.EndBtn.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Button2.Location = New System.Drawing.Point(563, 373)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(135, 40)
        Me.Button2.TabIndex = 38
        Me.Button2.Text = "CSVメール送信"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SaveKinmu
        '
        Me.SaveKinmu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveKinmu.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.SaveKinmu.Location = New System.Drawing.Point(407, 373)
        Me.SaveKinmu.Name = "SaveKinmu"
        Me.SaveKinmu.Size = New System.Drawing.Size(134, 40)
        Me.SaveKinmu.TabIndex = 39
        Me.SaveKinmu.Text = "CSV保存"
        Me.SaveKinmu.UseVisualStyleBackColor = True
        '
        'dgvKinmuList
        '
        Me.dgvKinmuList.AllowUserToAddRows = False
        Me.dgvKinmuList.AllowUserToDeleteRows = False
        Me.dgvKinmuList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKinmuList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvKinmuList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Menu
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKinmuList.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvKinmuList.Location = New System.Drawing.Point(10, 73)
        Me.dgvKinmuList.Name = "dgvKinmuList"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKinmuList.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvKinmuList.RowTemplate.Height = 21
        Me.dgvKinmuList.Size = New System.Drawing.Size(932, 279)
        Me.dgvKinmuList.TabIndex = 34
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.MDate)
        Me.Panel1.Controls.Add(Me.YData)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.NAMECombo)
        Me.Panel1.Controls.Add(Me.SearchKinmu)
        Me.Panel1.Location = New System.Drawing.Point(10, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(942, 55)
        Me.Panel1.TabIndex = 44
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Button1.Location = New System.Drawing.Point(743, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 40)
        Me.Button1.TabIndex = 52
        Me.Button1.Text = "集約"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.LinkLabel1.Location = New System.Drawing.Point(861, 19)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(47, 20)
        Me.LinkLabel1.TabIndex = 51
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "ヘルプ"
        '
        'MDate
        '
        Me.MDate.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.MDate.Location = New System.Drawing.Point(397, 13)
        Me.MDate.Name = "MDate"
        Me.MDate.Size = New System.Drawing.Size(166, 28)
        Me.MDate.TabIndex = 49
        '
        'YData
        '
        Me.YData.CustomFormat = ""
        Me.YData.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.YData.Location = New System.Drawing.Point(208, 13)
        Me.YData.Name = "YData"
        Me.YData.Size = New System.Drawing.Size(167, 28)
        Me.YData.TabIndex = 48
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(373, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 20)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "～"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(2, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 20)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "名前"
        '
        'NAMECombo
        '
        Me.NAMECombo.BackColor = System.Drawing.Color.White
        Me.NAMECombo.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.NAMECombo.FormattingEnabled = True
        Me.NAMECombo.Location = New System.Drawing.Point(49, 13)
        Me.NAMECombo.Name = "NAMECombo"
        Me.NAMECombo.Size = New System.Drawing.Size(153, 28)
        Me.NAMECombo.TabIndex = 45
        '
        'SearchKinmu
        '
        Me.SearchKinmu.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.SearchKinmu.Location = New System.Drawing.Point(591, 9)
        Me.SearchKinmu.Name = "SearchKinmu"
        Me.SearchKinmu.Size = New System.Drawing.Size(112, 40)
        Me.SearchKinmu.TabIndex = 44
        Me.SearchKinmu.Text = "検索"
        Me.SearchKinmu.UseVisualStyleBackColor = True
        '
        'maneg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(954, 425)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.EndBtn)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.SaveKinmu)
        Me.Controls.Add(Me.dgvKinmuList)
        Me.Name = "maneg"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "履歴"
        CType(Me.dgvKinmuList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents EndBtn As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents SaveKinmu As System.Windows.Forms.Button
    Friend WithEvents dgvKinmuList As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents YData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NAMECombo As System.Windows.Forms.ComboBox
    Friend WithEvents SearchKinmu As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
