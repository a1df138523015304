<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 一括作成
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(一括作成))
        Me.GroupBox_一括作成 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_ME形式 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_拡張子PCE = New System.Windows.Forms.RadioButton()
        Me.RadioButton_拡張子HES = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_フォルダ元 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_フォルダ先 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_一括作成 = New System.Windows.Forms.Button()
        Me.Button_参照元 = New System.Windows.Forms.Button()
        Me.Button_参照先 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label_語尾_曲数 = New System.Windows.Forms.Label()
        Me.ComboBox_ファイル語尾_曲数 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ファイル語尾_曲数 = New System.Windows.Forms.CheckBox()
        Me.RadioButton_データベース名 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ファイル名 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ListView_ログ = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピークリップボードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピークリップボードToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListView_DB不一致 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ListView_重複 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピークリップボードToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ListView_ME未作成 = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピークリップボードToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox_一括作成.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_一括作成
        '
        Me.GroupBox_一括作成.Controls.Add(Me.GroupBox3)
        Me.GroupBox_一括作成.Controls.Add(Me.GroupBox1)
        Me.GroupBox_一括作成.Controls.Add(Me.Label1)
        Me.GroupBox_一括作成.Controls.Add(Me.TextBox_フォルダ元)
        Me.GroupBox_一括作成.Controls.Add(Me.Label4)
        Me.GroupBox_一括作成.Controls.Add(Me.TextBox_フォルダ先)
        Me.GroupBox_一括作成.Controls.Add(Me.Label2)
        Me.GroupBox_一括作成.Controls.Add(Me.Button_一括作成)
        Me.GroupBox_一括作成.Controls.Add(Me.Button_参照元)
        Me.GroupBox_一括作成.Controls.Add(Me.Button_参照先)
        Me.GroupBox_一括作成.Controls.Add(Me.GroupBox2)
        Me.GroupBox_一括作成.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox_一括作成.Name = "GroupBox_一括作成"
        Me.GroupBox_一括作成.Size = New System.Drawing.Size(450, 315)
        Me.GroupBox_一括作成.TabIndex = 14
        Me.GroupBox_一括作成.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox_ME形式)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 226)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(438, 50)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "その他"
        '
        'CheckBox_ME形式
        '
        Me.CheckBox_ME形式.AutoSize = True
        Me.CheckBox_ME形式.Location = New System.Drawing.Point(6, 16)
        Me.CheckBox_ME形式.Name = "CheckBox_ME形式"
        Me.CheckBox_ME形式.Size = New System.Drawing.Size(282, 28)
        Me.CheckBox_ME形式.TabIndex = 0
        Me.CheckBox_ME形式.Text = "MagicEngine形式のROMファイル(bit逆転))も作成する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※一度PCE形式に変換するため作成時間がかかります"
        Me.CheckBox_ME形式.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_拡張子PCE)
        Me.GroupBox1.Controls.Add(Me.RadioButton_拡張子HES)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(438, 41)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "フォーマット"
        '
        'RadioButton_拡張子PCE
        '
        Me.RadioButton_拡張子PCE.AutoSize = True
        Me.RadioButton_拡張子PCE.Location = New System.Drawing.Point(168, 18)
        Me.RadioButton_拡張子PCE.Name = "RadioButton_拡張子PCE"
        Me.RadioButton_拡張子PCE.Size = New System.Drawing.Size(160, 16)
        Me.RadioButton_拡張子PCE.TabIndex = 1
        Me.RadioButton_拡張子PCE.Text = "PCE [エミュレータで聞く場合]"
        Me.RadioButton_拡張子PCE.UseVisualStyleBackColor = True
        '
        'RadioButton_拡張子HES
        '
        Me.RadioButton_拡張子HES.AutoSize = True
        Me.RadioButton_拡張子HES.Checked = True
        Me.RadioButton_拡張子HES.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_拡張子HES.Name = "RadioButton_拡張子HES"
        Me.RadioButton_拡張子HES.Size = New System.Drawing.Size(156, 16)
        Me.RadioButton_拡張子HES.TabIndex = 0
        Me.RadioButton_拡張子HES.TabStop = True
        Me.RadioButton_拡張子HES.Text = "HES [プレイヤーで聞く場合]"
        Me.RadioButton_拡張子HES.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "作成元フォルダ"
        '
        'TextBox_フォルダ元
        '
        Me.TextBox_フォルダ元.AllowDrop = True
        Me.TextBox_フォルダ元.Location = New System.Drawing.Point(88, 12)
        Me.TextBox_フォルダ元.Name = "TextBox_フォルダ元"
        Me.TextBox_フォルダ元.Size = New System.Drawing.Size(310, 19)
        Me.TextBox_フォルダ元.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(247, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "※作成先フォルダは空のフォルダを指定してください。"
        '
        'TextBox_フォルダ先
        '
        Me.TextBox_フォルダ先.AllowDrop = True
        Me.TextBox_フォルダ先.Location = New System.Drawing.Point(88, 37)
        Me.TextBox_フォルダ先.Name = "TextBox_フォルダ先"
        Me.TextBox_フォルダ先.Size = New System.Drawing.Size(310, 19)
        Me.TextBox_フォルダ先.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "作成先フォルダ"
        '
        'Button_一括作成
        '
        Me.Button_一括作成.Location = New System.Drawing.Point(244, 282)
        Me.Button_一括作成.Name = "Button_一括作成"
        Me.Button_一括作成.Size = New System.Drawing.Size(200, 23)
        Me.Button_一括作成.TabIndex = 8
        Me.Button_一括作成.Text = "一括作成"
        Me.Button_一括作成.UseVisualStyleBackColor = True
        '
        'Button_参照元
        '
        Me.Button_参照元.Location = New System.Drawing.Point(404, 10)
        Me.Button_参照元.Name = "Button_参照元"
        Me.Button_参照元.Size = New System.Drawing.Size(40, 23)
        Me.Button_参照元.TabIndex = 3
        Me.Button_参照元.Text = "参照"
        Me.Button_参照元.UseVisualStyleBackColor = True
        '
        'Button_参照先
        '
        Me.Button_参照先.Location = New System.Drawing.Point(404, 35)
        Me.Button_参照先.Name = "Button_参照先"
        Me.Button_参照先.Size = New System.Drawing.Size(40, 23)
        Me.Button_参照先.TabIndex = 3
        Me.Button_参照先.Text = "参照"
        Me.Button_参照先.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label_語尾_曲数)
        Me.GroupBox2.Controls.Add(Me.ComboBox_ファイル語尾_曲数)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.CheckBox_ファイル語尾_曲数)
        Me.GroupBox2.Controls.Add(Me.RadioButton_データベース名)
        Me.GroupBox2.Controls.Add(Me.RadioButton_ファイル名)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(438, 89)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "作成ファイル名"
        '
        'Label_語尾_曲数
        '
        Me.Label_語尾_曲数.AutoSize = True
        Me.Label_語尾_曲数.Location = New System.Drawing.Point(299, 44)
        Me.Label_語尾_曲数.Name = "Label_語尾_曲数"
        Me.Label_語尾_曲数.Size = New System.Drawing.Size(125, 12)
        Me.Label_語尾_曲数.TabIndex = 4
        Me.Label_語尾_曲数.Text = "(例：ファイル名 [曲数99])"
        '
        'ComboBox_ファイル語尾_曲数
        '
        Me.ComboBox_ファイル語尾_曲数.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox_ファイル語尾_曲数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ファイル語尾_曲数.FormattingEnabled = True
        Me.ComboBox_ファイル語尾_曲数.Location = New System.Drawing.Point(194, 41)
        Me.ComboBox_ファイル語尾_曲数.Name = "ComboBox_ファイル語尾_曲数"
        Me.ComboBox_ファイル語尾_曲数.Size = New System.Drawing.Size(99, 20)
        Me.ComboBox_ファイル語尾_曲数.TabIndex = 3
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoCheck = False
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(6, 65)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(312, 16)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "ファイル名の語尾に[music]追加する (例：ファイル名 [music])"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox_ファイル語尾_曲数
        '
        Me.CheckBox_ファイル語尾_曲数.AutoSize = True
        Me.CheckBox_ファイル語尾_曲数.Location = New System.Drawing.Point(6, 43)
        Me.CheckBox_ファイル語尾_曲数.Name = "CheckBox_ファイル語尾_曲数"
        Me.CheckBox_ファイル語尾_曲数.Size = New System.Drawing.Size(189, 16)
        Me.CheckBox_ファイル語尾_曲数.TabIndex = 2
        Me.CheckBox_ファイル語尾_曲数.Text = "ファイル名の語尾に曲数を追加する"
        Me.CheckBox_ファイル語尾_曲数.UseVisualStyleBackColor = True
        '
        'RadioButton_データベース名
        '
        Me.RadioButton_データベース名.AutoSize = True
        Me.RadioButton_データベース名.Location = New System.Drawing.Point(116, 18)
        Me.RadioButton_データベース名.Name = "RadioButton_データベース名"
        Me.RadioButton_データベース名.Size = New System.Drawing.Size(245, 16)
        Me.RadioButton_データベース名.TabIndex = 1
        Me.RadioButton_データベース名.Text = "データベース名と同じ(対応タイトル表のタイトル)"
        Me.RadioButton_データベース名.UseVisualStyleBackColor = True
        '
        'RadioButton_ファイル名
        '
        Me.RadioButton_ファイル名.AutoSize = True
        Me.RadioButton_ファイル名.Checked = True
        Me.RadioButton_ファイル名.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_ファイル名.Name = "RadioButton_ファイル名"
        Me.RadioButton_ファイル名.Size = New System.Drawing.Size(98, 16)
        Me.RadioButton_ファイル名.TabIndex = 0
        Me.RadioButton_ファイル名.TabStop = True
        Me.RadioButton_ファイル名.Text = "ファイル名と同じ"
        Me.RadioButton_ファイル名.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 549)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(451, 12)
        Me.ProgressBar1.TabIndex = 13
        '
        'ListView_ログ
        '
        Me.ListView_ログ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_ログ.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_ログ.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView_ログ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView_ログ.FullRowSelect = True
        Me.ListView_ログ.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_ログ.Location = New System.Drawing.Point(6, 6)
        Me.ListView_ログ.Name = "ListView_ログ"
        Me.ListView_ログ.Size = New System.Drawing.Size(430, 177)
        Me.ListView_ログ.TabIndex = 12
        Me.ListView_ログ.UseCompatibleStateImageBehavior = False
        Me.ListView_ログ.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ログ (右クリック：コピー/クリア)"
        Me.ColumnHeader1.Width = 420
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピークリップボードToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(168, 26)
        '
        'コピークリップボードToolStripMenuItem
        '
        Me.コピークリップボードToolStripMenuItem.Name = "コピークリップボードToolStripMenuItem"
        Me.コピークリップボードToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.コピークリップボードToolStripMenuItem.Text = "コピー(クリップボード)"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(9, 328)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(450, 215)
        Me.TabControl1.TabIndex = 15
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピークリップボードToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(168, 26)
        '
        'コピークリップボードToolStripMenuItem1
        '
        Me.コピークリップボードToolStripMenuItem1.Name = "コピークリップボードToolStripMenuItem1"
        Me.コピークリップボードToolStripMenuItem1.Size = New System.Drawing.Size(167, 22)
        Me.コピークリップボードToolStripMenuItem1.Text = "コピー(クリップボード)"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ListView_ログ)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(442, 189)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ログ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ListView_DB不一致)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(442, 202)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "データベース不一致ファイル"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListView_DB不一致
        '
        Me.ListView_DB不一致.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_DB不一致.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListView_DB不一致.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_DB不一致.Location = New System.Drawing.Point(6, 6)
        Me.ListView_DB不一致.Name = "ListView_DB不一致"
        Me.ListView_DB不一致.Size = New System.Drawing.Size(430, 190)
        Me.ListView_DB不一致.TabIndex = 0
        Me.ListView_DB不一致.UseCompatibleStateImageBehavior = False
        Me.ListView_DB不一致.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 1000
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ListView_重複)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(442, 202)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "重複ファイル"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ListView_重複
        '
        Me.ListView_重複.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_重複.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.ListView_重複.ContextMenuStrip = Me.ContextMenuStrip3
        Me.ListView_重複.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_重複.Location = New System.Drawing.Point(6, 6)
        Me.ListView_重複.Name = "ListView_重複"
        Me.ListView_重複.Size = New System.Drawing.Size(430, 190)
        Me.ListView_重複.TabIndex = 0
        Me.ListView_重複.UseCompatibleStateImageBehavior = False
        Me.ListView_重複.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Width = 1000
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピークリップボードToolStripMenuItem2})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(168, 26)
        '
        'コピークリップボードToolStripMenuItem2
        '
        Me.コピークリップボードToolStripMenuItem2.Name = "コピークリップボードToolStripMenuItem2"
        Me.コピークリップボードToolStripMenuItem2.Size = New System.Drawing.Size(167, 22)
        Me.コピークリップボードToolStripMenuItem2.Text = "コピー(クリップボード)"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ListView_ME未作成)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(442, 202)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "MagicEngine形式 未作成ファイル"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ListView_ME未作成
        '
        Me.ListView_ME未作成.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_ME未作成.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.ListView_ME未作成.ContextMenuStrip = Me.ContextMenuStrip4
        Me.ListView_ME未作成.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_ME未作成.Location = New System.Drawing.Point(6, 6)
        Me.ListView_ME未作成.Name = "ListView_ME未作成"
        Me.ListView_ME未作成.Size = New System.Drawing.Size(430, 190)
        Me.ListView_ME未作成.TabIndex = 0
        Me.ListView_ME未作成.UseCompatibleStateImageBehavior = False
        Me.ListView_ME未作成.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Width = 1000
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピークリップボードToolStripMenuItem3})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(168, 26)
        '
        'コピークリップボードToolStripMenuItem3
        '
        Me.コピークリップボードToolStripMenuItem3.Name = "コピークリップボードToolStripMenuItem3"
        Me.コピークリップボードToolStripMenuItem3.Size = New System.Drawing.Size(167, 22)
        Me.コピークリップボードToolStripMenuItem3.Text = "コピー(クリップボード)"
        '
        '一括作成
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 573)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox_一括作成)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(487, 460)
        Me.Name = "一括作成"
        Me.Text = "一括作成"
        Me.GroupBox_一括作成.ResumeLayout(False)
        Me.GroupBox_一括作成.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_一括作成 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_フォルダ元 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_フォルダ先 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_一括作成 As System.Windows.Forms.Button
    Friend WithEvents Button_参照元 As System.Windows.Forms.Button
    Friend WithEvents Button_参照先 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_ファイル語尾_曲数 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton_データベース名 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ファイル名 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ListView_ログ As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_拡張子PCE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_拡張子HES As System.Windows.Forms.RadioButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピークリップボードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_ME形式 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_語尾_曲数 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ファイル語尾_曲数 As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピークリップボードToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView_DB不一致 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ListView_重複 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピークリップボードToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ListView_ME未作成 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピークリップボードToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
End Class
