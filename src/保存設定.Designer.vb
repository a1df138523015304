<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 保存設定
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(保存設定))
        Me.RadioButton_ROMファイル = New System.Windows.Forms.RadioButton()
        Me.RadioButton_タイトル = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_語尾_曲数 = New System.Windows.Forms.Label()
        Me.ComboBox_ファイル語尾_曲数 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_PCE語尾文字 = New System.Windows.Forms.TextBox()
        Me.CheckBox_PCE語尾追加 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ファイル語尾_曲数 = New System.Windows.Forms.CheckBox()
        Me.TextBox_フォルダ名 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_フォルダ = New System.Windows.Forms.Button()
        Me.RadioButton_フォルダ指定 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_フォルダ作成時 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton_ROMファイル
        '
        Me.RadioButton_ROMファイル.AutoSize = True
        Me.RadioButton_ROMファイル.Checked = True
        Me.RadioButton_ROMファイル.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_ROMファイル.Name = "RadioButton_ROMファイル"
        Me.RadioButton_ROMファイル.Size = New System.Drawing.Size(123, 16)
        Me.RadioButton_ROMファイル.TabIndex = 0
        Me.RadioButton_ROMファイル.TabStop = True
        Me.RadioButton_ROMファイル.Text = "ROMファイル名と同じ"
        Me.RadioButton_ROMファイル.UseVisualStyleBackColor = True
        '
        'RadioButton_タイトル
        '
        Me.RadioButton_タイトル.AutoSize = True
        Me.RadioButton_タイトル.Location = New System.Drawing.Point(135, 18)
        Me.RadioButton_タイトル.Name = "RadioButton_タイトル"
        Me.RadioButton_タイトル.Size = New System.Drawing.Size(99, 16)
        Me.RadioButton_タイトル.TabIndex = 0
        Me.RadioButton_タイトル.Text = "タイトル名と同じ"
        Me.RadioButton_タイトル.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_語尾_曲数)
        Me.GroupBox1.Controls.Add(Me.ComboBox_ファイル語尾_曲数)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox_PCE語尾文字)
        Me.GroupBox1.Controls.Add(Me.CheckBox_PCE語尾追加)
        Me.GroupBox1.Controls.Add(Me.CheckBox_ファイル語尾_曲数)
        Me.GroupBox1.Controls.Add(Me.RadioButton_ROMファイル)
        Me.GroupBox1.Controls.Add(Me.RadioButton_タイトル)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 134)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "作成ファイル名"
        '
        'Label_語尾_曲数
        '
        Me.Label_語尾_曲数.AutoSize = True
        Me.Label_語尾_曲数.Location = New System.Drawing.Point(297, 51)
        Me.Label_語尾_曲数.Name = "Label_語尾_曲数"
        Me.Label_語尾_曲数.Size = New System.Drawing.Size(125, 12)
        Me.Label_語尾_曲数.TabIndex = 7
        Me.Label_語尾_曲数.Text = "(例：ファイル名 [曲数99])"
        '
        'ComboBox_ファイル語尾_曲数
        '
        Me.ComboBox_ファイル語尾_曲数.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox_ファイル語尾_曲数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ファイル語尾_曲数.FormattingEnabled = True
        Me.ComboBox_ファイル語尾_曲数.Location = New System.Drawing.Point(192, 45)
        Me.ComboBox_ファイル語尾_曲数.Name = "ComboBox_ファイル語尾_曲数"
        Me.ComboBox_ファイル語尾_曲数.Size = New System.Drawing.Size(99, 20)
        Me.ComboBox_ファイル語尾_曲数.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(170, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(177, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "\ / : * ? "" < > | は使用できません。"
        '
        'TextBox_PCE語尾文字
        '
        Me.TextBox_PCE語尾文字.Location = New System.Drawing.Point(23, 100)
        Me.TextBox_PCE語尾文字.Name = "TextBox_PCE語尾文字"
        Me.TextBox_PCE語尾文字.Size = New System.Drawing.Size(141, 19)
        Me.TextBox_PCE語尾文字.TabIndex = 2
        Me.TextBox_PCE語尾文字.Text = "music"
        '
        'CheckBox_PCE語尾追加
        '
        Me.CheckBox_PCE語尾追加.AutoSize = True
        Me.CheckBox_PCE語尾追加.Checked = True
        Me.CheckBox_PCE語尾追加.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_PCE語尾追加.Location = New System.Drawing.Point(5, 69)
        Me.CheckBox_PCE語尾追加.Name = "CheckBox_PCE語尾追加"
        Me.CheckBox_PCE語尾追加.Size = New System.Drawing.Size(317, 28)
        Me.CheckBox_PCE語尾追加.TabIndex = 2
        Me.CheckBox_PCE語尾追加.Text = "PCEフォーマットの場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイル名語尾に文字を追加する (例：ファイル名 [music].pce)"
        Me.CheckBox_PCE語尾追加.UseVisualStyleBackColor = True
        '
        'CheckBox_ファイル語尾_曲数
        '
        Me.CheckBox_ファイル語尾_曲数.AutoSize = True
        Me.CheckBox_ファイル語尾_曲数.Location = New System.Drawing.Point(6, 47)
        Me.CheckBox_ファイル語尾_曲数.Name = "CheckBox_ファイル語尾_曲数"
        Me.CheckBox_ファイル語尾_曲数.Size = New System.Drawing.Size(189, 16)
        Me.CheckBox_ファイル語尾_曲数.TabIndex = 1
        Me.CheckBox_ファイル語尾_曲数.Text = "ファイル名の語尾に曲数を追加する"
        Me.CheckBox_ファイル語尾_曲数.UseVisualStyleBackColor = True
        '
        'TextBox_フォルダ名
        '
        Me.TextBox_フォルダ名.Enabled = False
        Me.TextBox_フォルダ名.Location = New System.Drawing.Point(85, 62)
        Me.TextBox_フォルダ名.Name = "TextBox_フォルダ名"
        Me.TextBox_フォルダ名.Size = New System.Drawing.Size(261, 19)
        Me.TextBox_フォルダ名.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "保存フォルダ"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_フォルダ)
        Me.GroupBox2.Controls.Add(Me.RadioButton_フォルダ指定)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.RadioButton_フォルダ作成時)
        Me.GroupBox2.Controls.Add(Me.TextBox_フォルダ名)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(437, 90)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "保存フォルダ"
        '
        'Button_フォルダ
        '
        Me.Button_フォルダ.Enabled = False
        Me.Button_フォルダ.Location = New System.Drawing.Point(352, 60)
        Me.Button_フォルダ.Name = "Button_フォルダ"
        Me.Button_フォルダ.Size = New System.Drawing.Size(75, 23)
        Me.Button_フォルダ.TabIndex = 4
        Me.Button_フォルダ.Text = "フォルダ参照"
        Me.Button_フォルダ.UseVisualStyleBackColor = True
        '
        'RadioButton_フォルダ指定
        '
        Me.RadioButton_フォルダ指定.AutoSize = True
        Me.RadioButton_フォルダ指定.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton_フォルダ指定.Name = "RadioButton_フォルダ指定"
        Me.RadioButton_フォルダ指定.Size = New System.Drawing.Size(409, 16)
        Me.RadioButton_フォルダ指定.TabIndex = 1
        Me.RadioButton_フォルダ指定.Text = "フォルダを指定する (注意：同じファイルが存在する場合は自動的に上書きをします)"
        Me.RadioButton_フォルダ指定.UseVisualStyleBackColor = True
        '
        'RadioButton_フォルダ作成時
        '
        Me.RadioButton_フォルダ作成時.AutoSize = True
        Me.RadioButton_フォルダ作成時.Checked = True
        Me.RadioButton_フォルダ作成時.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_フォルダ作成時.Name = "RadioButton_フォルダ作成時"
        Me.RadioButton_フォルダ作成時.Size = New System.Drawing.Size(155, 16)
        Me.RadioButton_フォルダ作成時.TabIndex = 0
        Me.RadioButton_フォルダ作成時.TabStop = True
        Me.RadioButton_フォルダ作成時.Text = "作成時にフォルダを選択する"
        Me.RadioButton_フォルダ作成時.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(349, 248)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "キャンセル"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(243, 248)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        '保存設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 283)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "保存設定"
        Me.Text = "保存設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadioButton_ROMファイル As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_タイトル As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_フォルダ名 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_フォルダ As System.Windows.Forms.Button
    Friend WithEvents RadioButton_フォルダ指定 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_フォルダ作成時 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_PCE語尾文字 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_PCE語尾追加 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ファイル語尾_曲数 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label_語尾_曲数 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ファイル語尾_曲数 As System.Windows.Forms.ComboBox
End Class
