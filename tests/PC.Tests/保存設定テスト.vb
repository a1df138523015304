''' <summary>
''' xUnit tests for the 保存設定 form, run against the application's shared default settings object. The
''' constructor resets that object so each test starts from the defaults. Each test opens the form
''' modeless, changes controls and clicks Button2 or Button1. It then reads the settings object or
''' reopens the form, which loads its values from those settings.
''' </summary>
Public Class 保存設定テスト
    Private ReadOnly 設定 As PCエンジン音楽.My.MySettings = PCエンジン音楽.My.MySettings.Default

    ''' <summary>
    ''' The settings are one shared instance, so without this reset the next test would see values
    ''' saved by the previous one.
    ''' </summary>
    Public Sub New()
        設定.Reset()
    End Sub

    Private Shared Function 設定画面() As 保存設定
        Dim F As New 保存設定
        F.Show()
        Return F
    End Function

    '開く、変更、OK、(終了時の自動保存と次回起動の読込)、開く: 変更が表示される
    <Fact>
    Public Sub 設定を保存して次回も表示()
        Dim F = 設定画面()
        Assert.True(F.RadioButton_フォルダ作成時.Checked)
        Assert.False(F.TextBox_フォルダ名.Enabled)
        Assert.False(F.Button_フォルダ.Enabled)
        Assert.Equal("", F.TextBox_フォルダ名.Text)
        Assert.True(F.RadioButton_ROMファイル.Checked)
        Assert.False(F.CheckBox_ファイル語尾_曲数.Checked)
        Assert.Equal(0, F.ComboBox_ファイル語尾_曲数.SelectedIndex)
        Assert.True(F.CheckBox_PCE語尾追加.Checked)
        Assert.Equal("music", F.TextBox_PCE語尾文字.Text)

        F.RadioButton_フォルダ指定.Checked = True
        Assert.True(F.TextBox_フォルダ名.Enabled)
        Assert.True(F.Button_フォルダ.Enabled)
        F.TextBox_フォルダ名.Text = "/tmp/保存先"
        F.RadioButton_タイトル.Checked = True
        F.CheckBox_ファイル語尾_曲数.Checked = True
        F.ComboBox_ファイル語尾_曲数.SelectedIndex = 1
        Assert.Equal("(例：ファイル名 [B50 S49])", F.Label_語尾_曲数.Text)
        F.CheckBox_PCE語尾追加.Checked = False
        F.TextBox_PCE語尾文字.Text = "曲"
        F.Button2.PerformClick()
        Assert.False(F.Visible)

        ' Runs the protected shutdown step through reflection, as happens at application exit.
        ' Reload then rereads the stored values, so the reopened form shows what was saved rather
        ' than what stayed in memory.
        GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(PCエンジン音楽.My.MyProject.Application, Nothing)
        設定.Reload()

        F = 設定画面()
        Assert.True(F.RadioButton_フォルダ指定.Checked)
        Assert.True(F.TextBox_フォルダ名.Enabled)
        Assert.Equal("/tmp/保存先", F.TextBox_フォルダ名.Text)
        Assert.True(F.RadioButton_タイトル.Checked)
        Assert.True(F.CheckBox_ファイル語尾_曲数.Checked)
        Assert.Equal(1, F.ComboBox_ファイル語尾_曲数.SelectedIndex)
        Assert.False(F.CheckBox_PCE語尾追加.Checked)
        Assert.Equal("曲", F.TextBox_PCE語尾文字.Text)
        F.Close()
    End Sub

    'フォルダ指定で名前が空なら「作成時にフォルダを選択する」で保存
    <Fact>
    Public Sub フォルダ名が空()
        Dim F = 設定画面()
        F.RadioButton_フォルダ指定.Checked = True
        F.Button2.PerformClick()
        ' With フォルダ指定 chosen, an empty folder name is saved as 保存フォルダ選択 = True, and the reopened
        ' form shows フォルダ作成時.
        Assert.True(設定.保存フォルダ選択)
        F = 設定画面()
        Assert.True(F.RadioButton_フォルダ作成時.Checked)
        F.Close()
    End Sub

    '語尾追加で文字が空なら「追加しない」で保存
    <Fact>
    Public Sub 語尾の文字が空()
        Dim F = 設定画面()
        F.TextBox_PCE語尾文字.Text = ""
        F.Button2.PerformClick()
        Assert.False(設定.ファイル語尾_PCE文字TF)
        F = 設定画面()
        Assert.False(F.CheckBox_PCE語尾追加.Checked)
        F.Close()
    End Sub

    'キャンセルは何も保存しない
    <Fact>
    Public Sub キャンセル()
        Dim F = 設定画面()
        F.RadioButton_フォルダ指定.Checked = True
        F.TextBox_フォルダ名.Text = "/tmp"
        F.RadioButton_タイトル.Checked = True
        F.CheckBox_PCE語尾追加.Checked = False
        F.Button1.PerformClick()
        Assert.False(F.Visible)
        ' All four values still hold their defaults after the Button1 click.
        Assert.True(設定.保存フォルダ選択)
        Assert.Equal("", 設定.保存フォルダ名)
        Assert.True(設定.ファイル名設定)
        Assert.True(設定.ファイル語尾_PCE文字TF)
    End Sub

    'ファイル名に使えない文字: メッセージを出して語尾の文字を空にする
    <Fact>
    Public Sub 使えない文字()
        Dim F = 設定画面()
        ' Setting the text alone raises the message, so 画面を閉じながら catches one dialog titled 文字エラー.
        Assert.Equal({"文字エラー"}, 画面を閉じながら(Sub() F.TextBox_PCE語尾文字.Text = "a/b"))
        Assert.Equal("", F.TextBox_PCE語尾文字.Text)
        F.Close()
    End Sub
End Class
