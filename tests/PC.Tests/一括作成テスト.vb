''' <summary>
''' xUnit tests that drive the 一括作成 form from start to finish. Each test builds ROM files in a fresh
''' temporary folder and fills in the source and destination text boxes. It then clicks the create
''' button through 一括作成実行 and checks the files written, byte ranges of the output and the texts of
''' the four result lists. 一括作成実行 returns the titles of any modal dialogs it closed, so an empty
''' list means no message appeared. Several tests repeat creation on one form after changing
''' options, and each run gets its own destination folder.
''' </summary>
Public Class 一括作成テスト
    ''' <summary>
    ''' The fill bytes &amp;H41 and &amp;H42 make the two ROMs differ throughout. The tests expect A
    ''' to match a one-line entry and B to match a multi-line entry.
    ''' </summary>
    Private ReadOnly ROM_A() As Byte = ROM作成(&H41)
    Private ReadOnly ROM_B() As Byte = ROM作成(&H42)

    ''' <summary>
    ''' Builds the log lines in the order the form lists them, including the blank line and the 作成NG
    ''' heading.
    ''' </summary>
    Private Shared Function ログ(ByVal 総 As Integer, ByVal PCE As Integer, ByVal PCE形式 As Integer, ByVal ME形式 As Integer,
                               ByVal OK As Integer, ByVal 不一致 As Integer, ByVal 重複 As Integer, ByVal ME未作成 As Integer) As String()
        Return {"総ファイル数  : " & 総, "PCEファイル数 : " & PCE, "  PCE形式     : " & PCE形式, "  ME形式      : " & ME形式, "",
                "作成OK        : " & OK, "作成NG", "  DB不一致    : " & 不一致, "  重複        : " & 重複, "  ME未作成    : " & ME未作成}
    End Function

    Private Shared Function 作成ファイル(ByVal 先 As String) As String()
        ' Names are sorted by ordinal comparison, so the check does not depend on the order
        ' Directory.GetFiles returns.
        Return Directory.GetFiles(先).Select(Function(F) Path.GetFileName(F)).OrderBy(Function(F) F, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Function 部分(ByVal B() As Byte, ByVal 開始 As Integer, ByVal 長さ As Integer) As Byte()
        Return B.Skip(開始).Take(長さ).ToArray()
    End Function

    '1行のエントリ: ヘッダ、コマンド、パッチ、ベクタ、リセットルーチン(3F)、ログ
    <Fact>
    Public Sub HES形式_ファイル名で作成()
        Dim F = 一括作成画面()
        Dim 先 = 空フォルダ()
        ' readme.txt counts toward the total of 2 but not toward the PCE count of 1, and no dialog
        ' is expected.
        Assert.Empty(一括作成実行(F, ROMフォルダ(ファイル("A.pce", ROM_A), ファイル("readme.txt", {1})), 先))

        Assert.Equal({"A.hes"}, 作成ファイル(先))
        Dim H() As Byte = File.ReadAllBytes(Path.Combine(先, "A.hes"))
        ' The output is &H4000 bytes. The ROM sits at &H2000, and the header, reset routine and
        ' vectors fill the &H2000 bytes before it.
        Assert.Equal(&H4000, H.Length)
        Assert.Equal(New Byte() {&H48, &H45, &H53, &H4D, 0, 0, 0, &H41, &HFF, &HF8, 1, 0, 0, 0, 0, 0,
                                 &H44, &H41, &H54, &H41, &HE0, &H3F, 0, 0, &H20, 0, 0, 0, 0, 0, &H10, &H10}, 部分(H, 0, 32))
        Dim 期待ROM() As Byte = ROM_A.Clone()
        期待ROM(&H11C) = &H80 'パッチ 211C 80
        ' The patch address &H211C is an HES offset, so it lands at ROM index &H11C once &H2000 is
        ' subtracted.
        Assert.Equal(期待ROM, 部分(H, &H2000, &H2000))
        Assert.Equal(New Byte() {&H40, &HFF, &HFF, &HFF, &HFF, &HFF, &HF0, &HFF, &H80, &H41, &H90, &H41, &HF0, &HFF, 0, &HFF}, 部分(H, &H1FF0, 16))
        Dim RST() As Byte = PCエンジン音楽.My.Resources.RST3F
        ' The written routine must equal the resource except at bytes 10, 138 and 139, which hold
        ' values set for each entry.
        RST(10) = 1 : RST(138) = 0 : RST(139) = &H41
        Assert.Equal(RST, 部分(H, &H1F00, RST.Length))

        ' 2 files, 1 PCE, 1 PCE format, 1 created and no failures.
        Assert.Equal(ログ(2, 1, 1, 0, 1, 0, 0, 0), 一覧(F.ListView_ログ))
        Assert.Equal({"データベース不一致ファイルはありません"}, 一覧(F.ListView_DB不一致))
        Assert.Equal({"重複ファイルはありません"}, 一覧(F.ListView_重複))
        Assert.Equal({"MagicEngine形式の未作成ファイルはありません"}, 一覧(F.ListView_ME未作成))
        Assert.True(F.GroupBox_一括作成.Enabled)
        F.Close()
    End Sub

    'データベース名、曲数の語尾(ALL数、BGM数/SE数)、PCE形式と [music]
    <Fact>
    Public Sub 作成ファイル名の設定()
        Dim F = 一括作成画面()
        Dim 元 = ROMフォルダ(ファイル("A [!].pce", ROM_A))
        ' Each call writes into a new empty folder, so only that run's file is listed. Options set
        ' before the call stay on the form.
        Dim 作成 = Function() As String()
                     Dim 先 = 空フォルダ()
                     一括作成実行(F, 元, 先)
                     Return 作成ファイル(先)
                 End Function

        F.RadioButton_データベース名.Checked = True
        F.CheckBox_ファイル語尾_曲数.Checked = True
        Assert.Equal({"テスト曲A [曲数16].hes"}, 作成())
        F.ComboBox_ファイル語尾_曲数.SelectedIndex = 1
        ' Index 1 splits the total of 16 tunes into 12 BGM and 4 SE.
        Assert.Equal({"テスト曲A [B12 S4].hes"}, 作成())
        F.RadioButton_拡張子PCE.Checked = True
        Assert.Equal({"テスト曲A [B12 S4].pce"}, 作成())
        F.RadioButton_ファイル名.Checked = True
        ' With the file-name option the original name, including "[!]", is kept, and "[music]"
        ' follows the count suffix.
        Assert.Equal({"A [!][B12 S4][music].pce"}, 作成())
        F.CheckBox_ファイル語尾_曲数.Checked = False
        Assert.Equal({"A [!][music].pce"}, 作成())
        F.Close()
    End Sub

    '複数行のエントリ: 全行のコマンド(全角スペース区切りと X を含む)とパッチ、ヘッダ 1C-1F、リセットルーチン(2F)
    <Fact>
    Public Sub 複数行のエントリ()
        Dim F = 一括作成画面()
        Dim 先 = 空フォルダ()
        一括作成実行(F, ROMフォルダ(ファイル("B.pce", ROM_B)), 先)

        Dim H() As Byte = File.ReadAllBytes(Path.Combine(先, "B.hes"))
        Dim 期待() As Byte = ROM_B.Clone()
        期待(&H11C) = &H40 '1行目のパッチ 211C 40
        期待(&H121) = 2    '2行目のパッチ 2121 02
        ' The X command's address &H3FF0 minus &H2000 gives ROM indexes &H1FF0 to &H1FFF, which is
        ' &H10 bytes.
        For i As Integer = &H1FF0 To &H1FFF
            期待(i) = &HEA '2行目の X 3FF0 10 EA
        Next
        Assert.Equal(期待, 部分(H, &H2000, &H2000))
        Assert.Equal(New Byte() {1, 2, &H20, &H20}, 部分(H, &H1C, 4))
        ' A multi-line entry is expected to use the RST2F routine instead of RST3F.
        Dim RST() As Byte = PCエンジン音楽.My.Resources.RST2F
        RST(10) = 1 : RST(138) = 0 : RST(139) = &H41
        Assert.Equal(RST, 部分(H, &H1F00, RST.Length))
        F.Close()
    End Sub

    'MagicEngine形式: チェック無しは未作成の一覧へ、チェック有りは変換して PCE形式と同じファイルを作成
    <Fact>
    Public Sub MagicEngine形式()
        Dim F = 一括作成画面()
        ' The same ROM is stored in MagicEngine layout, so once converted back it should give an
        ' identical HES.
        Dim 元 = ROMフォルダ(ファイル("A.pce", ROM_A), ファイル("A_ME.pce", ME形式(ROM_A)))
        Dim 先1 = 空フォルダ()
        一括作成実行(F, 元, 先1)
        Assert.Equal({"A.hes"}, 作成ファイル(先1))
        ' Listed paths are relative: they start with a backslash and the source folder's own name.
        Assert.Equal({"\" & Path.GetFileName(元) & "\A_ME.pce"}, 一覧(F.ListView_ME未作成))
        Assert.Equal(ログ(2, 2, 1, 1, 1, 0, 0, 1), 一覧(F.ListView_ログ))

        F.CheckBox_ME形式.Checked = True
        Dim 先2 = 空フォルダ()
        一括作成実行(F, 元, 先2)
        Assert.Equal({"A.hes", "A_ME.hes"}, 作成ファイル(先2))
        ' Byte-for-byte equality shows that the header is dropped and the bit order restored
        ' before creation.
        Assert.Equal(File.ReadAllBytes(Path.Combine(先2, "A.hes")), File.ReadAllBytes(Path.Combine(先2, "A_ME.hes")))
        Assert.Equal(ログ(2, 2, 1, 1, 2, 0, 0, 0), 一覧(F.ListView_ログ))
        F.Close()
    End Sub

    'データベースに無い ROM、使用不可(〇でない)の行の ROM、4096バイト未満の ROM、同じ名前になる ROM
    <Fact>
    Public Sub データベース不一致と重複()
        Dim F = 一括作成画面()
        Dim 元 = ROMフォルダ(ファイル("A.pce", ROM_A), ファイル("sub\A.pce", ROM_A), ファイル("U.pce", ROM作成(&H55)),
                              ファイル("N.pce", ROM作成(&H4E)), ファイル("S.pce", ROM作成(&H53, 2048)))
        Dim 先 = 空フォルダ()
        一括作成実行(F, 元, 先)

        Assert.Equal({"A.hes"}, 作成ファイル(先))
        Dim 名 = "\" & Path.GetFileName(元) & "\"
        Assert.Equal({名 & "N.pce", 名 & "S.pce", 名 & "U.pce"}, 一覧(F.ListView_DB不一致).OrderBy(Function(S) S, StringComparer.Ordinal))
        ' Exactly one of the two identical A.pce copies must be reported as the duplicate,
        ' whichever one it is.
        Assert.Single(一覧(F.ListView_重複), Function(S) S = 名 & "A.pce" OrElse S = "\sub\A.pce")
        ' 1 created, 3 mismatched and 1 duplicate account for all 5 files.
        Assert.Equal(ログ(5, 5, 4, 0, 1, 3, 1, 0), 一覧(F.ListView_ログ))
        F.Close()
    End Sub

    'フォルダの指定ミス: メッセージを出して何も作らない
    <Fact>
    Public Sub フォルダの指定ミス()
        Dim F = 一括作成画面()
        Dim 元 = ROMフォルダ(ファイル("A.pce", ROM_A))
        Dim 無い = Path.Combine(元, "無い")
        ' The destination already holds x.txt, which gives エラー3 once both folders exist.
        Dim 先 = ROMフォルダ(ファイル("x.txt", {1}))
        ' The checks run in order: an empty path gives error 1, a missing folder error 2 and a
        ' non-empty destination error 3. Each error stops the run before anything is written.
        Assert.Equal({"作成元フォルダエラー1"}, 一括作成実行(F, "", 先))
        Assert.Equal({"作成先フォルダエラー1"}, 一括作成実行(F, 元, ""))
        Assert.Equal({"作成元フォルダエラー2"}, 一括作成実行(F, 無い, 先))
        Assert.Equal({"作成先フォルダエラー2"}, 一括作成実行(F, 元, 無い))
        Assert.Equal({"作成先フォルダエラー3"}, 一括作成実行(F, 元, 先))
        Assert.Equal({"x.txt"}, 作成ファイル(先))
        ' The failed run does not create the missing destination.
        Assert.False(Directory.Exists(無い))
        Assert.Empty(F.ListView_ログ.Items)
        F.Close()
    End Sub

    '作成中のエラー(ロックされた ROM): メッセージを出し、画面を使えるように戻す
    <Fact>
    Public Sub 作成中のエラー()
        Dim F = 一括作成画面()
        Dim 元 = ROMフォルダ(ファイル("A.pce", ROM_A))
        ' FileShare.None keeps the ROM locked, so reading it fails during creation.
        Using ロック As New FileStream(Path.Combine(元, "A.pce"), FileMode.Open, FileAccess.Read, FileShare.None)
            Assert.Equal({"一括作成エラー"}, 一括作成実行(F, 元, 空フォルダ()))
        End Using
        Assert.True(F.GroupBox_一括作成.Enabled)
        F.Close()
    End Sub

    '右クリックのコピー: 各一覧を見出し付きでクリップボードへ
    <Fact>
    Public Sub 一覧のコピー()
        Dim F = 一括作成画面()
        Dim 元 = ROMフォルダ(ファイル("U.pce", ROM作成(&H55)))
        一括作成実行(F, 元, 空フォルダ())
        Dim 名 = "\" & Path.GetFileName(元) & "\U.pce"

        ' The log is copied without a heading. The other three lists copy a title, a blank line
        ' and their items, and each line ends in CRLF.
        F.コピークリップボードToolStripMenuItem.PerformClick()
        Assert.Equal(String.Join(vbCrLf, ログ(1, 1, 1, 0, 0, 1, 0, 0)) & vbCrLf, Clipboard.GetText())
        F.コピークリップボードToolStripMenuItem1.PerformClick()
        Assert.Equal("データベース不一致ファイル" & vbCrLf & vbCrLf & 名 & vbCrLf, Clipboard.GetText())
        F.コピークリップボードToolStripMenuItem2.PerformClick()
        Assert.Equal("重複ファイル" & vbCrLf & vbCrLf & "重複ファイルはありません" & vbCrLf, Clipboard.GetText())
        F.コピークリップボードToolStripMenuItem3.PerformClick()
        Assert.Equal("MagicEngine形式 未作成ファイル" & vbCrLf & vbCrLf & "MagicEngine形式の未作成ファイルはありません" & vbCrLf, Clipboard.GetText())
        F.Close()
    End Sub

    'フォルダ・ファイルのドロップ、PCE とファイル名で CheckBox1、コンボで例の表示
    <Fact>
    Public Sub 画面の連動()
        Dim F = 一括作成画面()
        Dim 元 = ROMフォルダ(ファイル("A.pce", ROM_A))
        Dim ドロップ = Sub(T As TextBox, パス As String)
                           Dim 引数 As New DragEventArgs(New DataObject(DataFormats.FileDrop, {パス}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                           ' OnDragDrop is protected, so it is invoked through reflection to raise
                           ' the DragDrop handler without a real drag.
                           GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(T, {引数})
                       End Sub
        ドロップ(F.TextBox_フォルダ元, 元)
        Assert.Equal(元, F.TextBox_フォルダ元.Text)
        ドロップ(F.TextBox_フォルダ先, Path.Combine(元, "A.pce"))
        Assert.Equal(元, F.TextBox_フォルダ先.Text)

        ' CheckBox1 starts disabled, is enabled once PCE is chosen and is disabled again when the
        ' database name is chosen.
        Assert.False(F.CheckBox1.Enabled)
        F.RadioButton_拡張子PCE.Checked = True
        Assert.True(F.CheckBox1.Enabled)
        F.RadioButton_データベース名.Checked = True
        Assert.False(F.CheckBox1.Enabled)

        F.ComboBox_ファイル語尾_曲数.SelectedIndex = 1
        Assert.Equal("(例：ファイル名 [B50 S49])", F.Label_語尾_曲数.Text)
        F.ComboBox_ファイル語尾_曲数.SelectedIndex = 0
        Assert.Equal("(例：ファイル名 [曲数99])", F.Label_語尾_曲数.Text)
        F.Close()
    End Sub
End Class
