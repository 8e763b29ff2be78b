<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CsvImport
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
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.all = New System.Windows.Forms.RadioButton()
        Me.allsave = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.filename = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'btnsave
        '
        Me.btnsave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsave.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.btnsave.Location = New System.Drawing.Point(55, 230)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(117, 42)
        Me.btnsave.TabIndex = 7
        Me.btnsave.Text = "保存"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.btnBack.Location = New System.Drawing.Point(232, 230)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(116, 42)
        Me.btnBack.TabIndex = 8
        Me.btnBack.Text = "戻る"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'all
        '
        Me.all.AutoSize = True
        Me.all.Checked = True
        Me.all.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.all.Location = New System.Drawing.Point(23, 44)
        Me.all.Name = "all"
        Me.all.Size = New System.Drawing.Size(59, 24)
        Me.all.TabIndex = 10
        Me.all.TabStop = True
        Me.all.Text = "追加"
        Me.all.UseVisualStyleBackColor = True
        '
        'allsave
        '
        Me.allsave.AutoSize = True
        Me.allsave.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.allsave.Location = New System.Drawing.Point(23, 94)
        Me.allsave.Name = "allsave"
        Me.allsave.Size = New System.Drawing.Size(71, 24)
        Me.allsave.TabIndex = 11
        Me.allsave.Text = "上書き"
        Me.allsave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(43, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "追加します。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(43, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(253, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "すべてのユーザーを削除して追加します"
        '
        'filename
        '
        Me.filename.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.filename.Location = New System.Drawing.Point(23, 10)
        Me.filename.Name = "filename"
        Me.filename.ReadOnly = True
        Me.filename.Size = New System.Drawing.Size(337, 28)
        Me.filename.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(20, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 20)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "※ヘッダー(1行目)とりこみません"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(20, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(280, 20)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "※同じユーザーID,カードIDはとりこみません"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(23, 10)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(337, 28)
        Me.ProgressBar1.TabIndex = 15
        Me.ProgressBar1.Visible = False
        '
        'CsvImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 305)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.filename)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.allsave)
        Me.Controls.Add(Me.all)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnsave)
        Me.MaximizeBox = False
        Me.Name = "CsvImport"
        Me.Text = "CSV画面"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnsave As Button
    Friend WithEvents btnBack As Button
    Friend WithEvents all As RadioButton
    Friend WithEvents allsave As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents filename As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
End Class
