' Settings dialog for how created HES files are saved: the folder, the file name source and the
' optional suffixes. Load copies My.Settings into the controls and Button2 copies them back.
' Button1 closes without writing anything. Setting controls during Load fires the same change
' handlers a user would, so the enabled state of the folder controls and the example label are
' refreshed. Saving also corrects two contradictory combinations before the dialog closes.
Imports System.IO

Public Class 保存設定

    Private Sub 保存設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ファイル語尾_曲数 ドロップダウンリストに文字を追加
        Me.ComboBox_ファイル語尾_曲数.Items.Add("ALL数")
        Me.ComboBox_ファイル語尾_曲数.Items.Add("BGM数/SE数")

        '保存フォルダ
        If My.Settings.保存フォルダ選択 = True Then
            ' Setting Checked fires the CheckedChanged handlers, which enable or disable the
            ' folder text box and browse button to match.
            Me.RadioButton_フォルダ作成時.Checked = True
        Else
            Me.RadioButton_フォルダ指定.Checked = True
        End If

        Me.TextBox_フォルダ名.Text = My.Settings.保存フォルダ名
        ' Putting the caret at the end and scrolling to it keeps the tail of a long path visible.
        Me.TextBox_フォルダ名.SelectionStart = Me.TextBox_フォルダ名.Text.Length()
        Me.TextBox_フォルダ名.Focus()
        Me.TextBox_フォルダ名.ScrollToCaret()


        'ファイル名設定
        If My.Settings.ファイル名設定 = True Then
            Me.RadioButton_ROMファイル.Checked = True
        Else
            Me.RadioButton_タイトル.Checked = True
        End If

        'ファイル語尾_曲数1
        If My.Settings.ファイル語尾_曲数1 = True Then
            Me.CheckBox_ファイル語尾_曲数.Checked = True
        Else
            Me.CheckBox_ファイル語尾_曲数.Checked = False
        End If

        'ファイル語尾_曲数2
        If My.Settings.ファイル語尾_曲数2 = True Then
            ' This fires SelectedIndexChanged, so the example label matches the loaded value.
            Me.ComboBox_ファイル語尾_曲数.SelectedIndex = 0
        Else
            Me.ComboBox_ファイル語尾_曲数.SelectedIndex = 1
        End If

        'ファイル語尾_PCE文字TF
        If My.Settings.ファイル語尾_PCE文字TF = True Then
            Me.CheckBox_PCE語尾追加.Checked = True
        Else
            Me.CheckBox_PCE語尾追加.Checked = False
        End If

        'ファイル語尾_PCE文字STR
        Me.TextBox_PCE語尾文字.Text = My.Settings.ファイル語尾_PCE文字STR

    End Sub


    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        '設定保存
        '保存フォルダ
        If Me.RadioButton_フォルダ作成時.Checked = True Then
            My.Settings.保存フォルダ選択 = True
        Else
            My.Settings.保存フォルダ選択 = False
        End If

        My.Settings.保存フォルダ名 = Me.TextBox_フォルダ名.Text
        ' If the specify-folder option is chosen with an empty name, the saved mode falls back to
        ' choosing the folder at creation time. The empty name itself is still stored.
        If Me.RadioButton_フォルダ指定.Checked = True Then
            If Me.TextBox_フォルダ名.Text = "" Then
                My.Settings.保存フォルダ選択 = True
            End If
        End If

        'ファイル名設定
        If Me.RadioButton_ROMファイル.Checked = True Then
            My.Settings.ファイル名設定 = True
        Else
            My.Settings.ファイル名設定 = False
        End If

        'ファイル語尾_曲数1
        If Me.CheckBox_ファイル語尾_曲数.Checked = True Then
            My.Settings.ファイル語尾_曲数1 = True
        Else
            My.Settings.ファイル語尾_曲数1 = False
        End If

        'ファイル語尾_曲数2
        If Me.ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
            My.Settings.ファイル語尾_曲数2 = True
        Else
            My.Settings.ファイル語尾_曲数2 = False
        End If

        'ファイル語尾_PCE文字TF
        If Me.CheckBox_PCE語尾追加.Checked = True Then
            My.Settings.ファイル語尾_PCE文字TF = True
        Else
            My.Settings.ファイル語尾_PCE文字TF = False
        End If

        'ファイル語尾_PCE文字STR
        My.Settings.ファイル語尾_PCE文字STR = Me.TextBox_PCE語尾文字.Text
        ' In the same way, an enabled suffix with empty text is stored as disabled, while the
        ' empty text is still saved.
        If Me.CheckBox_PCE語尾追加.Checked = True Then
            If Me.TextBox_PCE語尾文字.Text = "" Then
                My.Settings.ファイル語尾_PCE文字TF = False
            End If
        End If

        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancel: My.Settings is not touched, so all edits made in the dialog are discarded.
        Me.Close()
    End Sub

    Private Sub Button_フォルダ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_フォルダ.Click


        ' The dialog opens at the typed path, or at C:\ when the box is empty. A chosen path only
        ' goes into the text box and reaches the settings only if Button2 is clicked.
        Dim fbd As New FolderBrowserDialog

        '上部に表示する説明テキストを指定する
        fbd.Description = "作成したHESを保存するフォルダを指定してください。"
        'ルートとなるフォルダを指定する
        'デフォルトでデスクトップ
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        '最初に選択するフォルダを指定する
        If Me.TextBox_フォルダ名.Text = "" Then
            fbd.SelectedPath = "C:\"
        Else
            fbd.SelectedPath = Me.TextBox_フォルダ名.Text
        End If
        'ユーザーが新しいフォルダを作成できるようにする
        'デフォルトでTrue
        fbd.ShowNewFolderButton = True
        'ダイアログを表示する
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            Me.TextBox_フォルダ名.Text = fbd.SelectedPath
            Me.TextBox_フォルダ名.SelectionStart = Me.TextBox_フォルダ名.Text.Length()
            Me.TextBox_フォルダ名.Focus()
            Me.TextBox_フォルダ名.ScrollToCaret()
        End If
        ' Disposed whether the dialog returned OK or not.
        fbd.Dispose()

    End Sub

    Private Sub RadioButton_フォルダ作成時_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_フォルダ作成時.CheckedChanged
        '作成時にフォルダを選択するをクリックしたら
        If Me.RadioButton_フォルダ作成時.Checked = True Then
            ' Each handler acts only when its own button becomes checked. Switching options fires
            ' both handlers, and the newly checked one sets the state.
            Me.Button_フォルダ.Enabled = False
            Me.TextBox_フォルダ名.Enabled = False
        End If
    End Sub

    Private Sub RadioButton_フォルダ指定_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_フォルダ指定.CheckedChanged
        'フォルダを指定するをクリックしたら
        If Me.RadioButton_フォルダ指定.Checked = True Then
            Me.Button_フォルダ.Enabled = True
            Me.TextBox_フォルダ名.Enabled = True
        End If
    End Sub

    Private Sub TextBox_PCE語尾文字_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_PCE語尾文字.TextChanged
        'ファイル名に使用出来ない文字を調べる
        Dim Invalid_chars As Char() = Path.GetInvalidFileNameChars()
        ' IndexOfAny returns -1 when no invalid character is present. Clearing the text fires this
        ' handler again, but an empty string passes the check, so the handler does not loop.
        If Me.TextBox_PCE語尾文字.Text.IndexOfAny(Invalid_chars) >= 0 Then
            MsgBox("ファイル名に使用できない文字が使われています。", MsgBoxStyle.Exclamation, "文字エラー")
            Me.TextBox_PCE語尾文字.Text = ""
        End If
    End Sub

    Private Sub ComboBox_ファイル語尾_曲数_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox_ファイル語尾_曲数.DrawItem
        'オーナードローする場合は、背景を描画する
        If e.Index >= 0 Then
            e.DrawBackground()

            '描画するブラシを決定する
            Dim b As Brush = New SolidBrush(e.ForeColor)
            'StringFormatオブジェクトで文字列の書式設定を指定する
            Dim sf As StringFormat = New StringFormat
            sf.Alignment = StringAlignment.Near
            ' The text is left-aligned and vertically centred within the item bounds.
            sf.LineAlignment = StringAlignment.Center
            'タイトルを描画する
            e.Graphics.DrawString(Me.ComboBox_ファイル語尾_曲数.Items(e.Index).ToString(), e.Font, b, e.Bounds, sf)
            e.DrawFocusRectangle()
            b.Dispose()
            sf.Dispose()
        End If
    End Sub

    Private Sub ComboBox_ファイル語尾_曲数_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_ファイル語尾_曲数.SelectedIndexChanged
        ' The label shows a sample suffix: a single total for index 0, or separate BGM and SE
        ' counts for index 1.
        If Me.ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
            Me.Label_語尾_曲数.Text = "(例：ファイル名 [曲数99])"
        Else
            Me.Label_語尾_曲数.Text = "(例：ファイル名 [B50 S49])"
        End If
    End Sub

End Class
