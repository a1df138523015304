''' <summary>
''' Batch-converts every .pce ROM image under a source folder tree into music files in an empty
''' destination folder, using the tab-separated table in My.Resources.PCEHES2emu. The click handler
''' walks the files in order. ROM読込 loads each image into ROMFILE_一括, and an image whose length
''' leaves 512 bytes over a multiple of 4096 is either trimmed through D_BIT or set aside. CRC計算
''' gives a key that データベース_PCE2_一括 looks up; a hit fills the class-level header fields, COM_一括 and
''' PACH_一括. The output buffer is then sized from the table, run through コマンド実行 and パッチ実行, and
''' finished by HESヘッダ作成_一括, and that order must hold for each file because these steps share the
''' form's fields instead of passing values. Each file ends written, skipped as a name clash,
''' unmatched or unconverted, and four ListViews report the results, with clipboard menus and option
''' handlers around them.
''' </summary>
Public Class 一括作成
    ''' <summary>
    ''' Source and destination folders, copied from the text boxes only after the empty checks in
    ''' Button_一括作成_Click and then tested for existence.
    ''' </summary>
    Dim FOL_DIR元 As String
    Dim FOL_DIR先 As String
    ''' <summary>
    ''' Every file path under the source folder, subfolders included; the main loop walks it by
    ''' index and acts only on names ending in .PCE or .pce.
    ''' </summary>
    Dim ALL_DIR_FNAME() As String
    Dim ALL_FILE_COUNT As Integer
    ''' <summary>
    ''' Count from a *.pce search, used only for the log line; the loop's own extension test decides
    ''' what is actually processed.
    ''' </summary>
    Dim PCE_FILE_COUNT As Integer

    ''' <summary>
    ''' Text form of the current ROM's checksum; データベース_PCE2_一括 compares it as text with table
    ''' columns 3 and 4, so both must be written the same way.
    ''' </summary>
    Dim CRC_一括 As String
    ''' <summary>
    ''' Per-file result flags, cleared at the top of each loop pass: a table hit, a failure to be
    ''' listed with the mismatches, and a name clash in the destination.
    ''' </summary>
    Dim DB一致_PCE_一括 As Boolean
    Dim 作成NG_PCE_一括 As Boolean
    Dim 重複ファイル_一括 As Boolean
    ''' <summary>
    ''' Current ROM image; after a 512-byte-remainder image is converted it holds the trimmed data
    ''' instead.
    ''' </summary>
    Dim ROMFILE_一括() As Byte
    ''' <summary>
    ''' Output file buffer, recreated at HES_SIZE_INT_一括(0) bytes for each matched ROM and then
    ''' overwritten in place by commands, patches and the header.
    ''' </summary>
    Dim HES_CREATE_FILE_一括() As Byte
    ''' <summary>
    ''' Command and patch strings from the matched table rows; both are reset to a single empty slot
    ''' at the start of every lookup.
    ''' </summary>
    Dim COM_一括() As String
    Dim PACH_一括() As String
    ''' <summary>
    ''' Templates loaded once in the Load handler; HESヘッダ作成_一括 clones one for each file before
    ''' editing it.
    ''' </summary>
    Dim RST_3F_一括() As Byte
    Dim RST_2F_一括() As Byte
    ''' <summary>
    ''' Header fields as table text; each array has two slots, but only slot 0 is written by the
    ''' lookup and read by the header builder.
    ''' </summary>
    Dim VER_04_STR_一括(1) As String
    Dim SSTART_05_STR_一括(1) As String
    Dim INIT_0607_STR_一括(1) As String
    Dim MPR0_08_STR_一括(1) As String
    Dim MPR1_09_STR_一括(1) As String
    Dim MPR2_0A_STR_一括(1) As String
    Dim MPR3_0B_STR_一括(1) As String
    Dim MPR4_0C_STR_一括(1) As String
    Dim MPR5_0D_STR_一括(1) As String
    Dim MPR6_0E_STR_一括(1) As String
    Dim MPR7_0F_STR_一括(1) As String
    Dim LOADSIZE_1417_STR_一括(1) As String
    Dim LOADADDR_181B_STR_一括(1) As String
    Dim SOUND_ADDR2_STR_一括(1) As String
    ''' <summary>
    ''' Offsets inside the output buffer where the header builder places the IRQ block and the reset
    ''' block, parsed from hex table columns.
    ''' </summary>
    Dim IRQ_ADDR_INT_一括(1) As Integer
    Dim IRQ_DATA_STR_一括(1) As String
    Dim TIRQ_DATA_STR_一括(1) As String
    Dim RST_DATA_STR_一括(1) As String
    Dim RST_ADDR_INT_一括(1) As Integer
    Dim RST_TYPE_STR_一括(1) As String
    Dim HES_SIZE_INT_一括(1) As Integer
    ''' <summary>
    ''' Song counts and title from the matched row; the counts are parsed as hex and feed both
    ''' header bytes 30–31 and the optional file-name suffix.
    ''' </summary>
    Dim DB_ALL曲数_INT_一括 As Integer
    Dim DB_BGM曲数_INT_一括 As Integer
    Dim DB_SE曲数_INT_一括 As Integer
    Dim DB_TITLE_STR_一括 As String

    ''' <summary>
    ''' Caches the two reset templates and fills the suffix choices; setting SelectedIndex to 0 also
    ''' raises SelectedIndexChanged, which sets the example label before the user touches anything.
    ''' </summary>
    Private Sub 一括作成_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RST_3F_一括 = My.Resources.RST3F
        RST_2F_一括 = My.Resources.RST2F

        ComboBox_ファイル語尾_曲数.Items.Add("ALL数")
        ComboBox_ファイル語尾_曲数.Items.Add("BGM数/SE数")

        ComboBox_ファイル語尾_曲数.SelectedIndex = 0
    End Sub

#Region "作成元フォルダを指定"
    ''' <summary>
    ''' Opens the folder picker at the folder already typed, or at C:\ when the box is empty, and on
    ''' OK writes the choice back, moving the caret to the end so a long path shows its last folder.
    ''' </summary>
    Private Sub Button_参照元_Click(sender As Object, e As EventArgs) Handles Button_参照元.Click
        Dim fbd As New FolderBrowserDialog()

        'ダイアログの説明を指定する
        fbd.Description = "PCE-ROMファイルがあるフォルダを指定してください。"
        'ルートフォルダを指定する
        'デフォルトでDesktop
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        If TextBox_フォルダ元.Text = "" Then
            fbd.SelectedPath = "C:\"
        Else
            fbd.SelectedPath = TextBox_フォルダ元.Text
        End If
        '「フォルダの作成」ボタンを表示する
        fbd.ShowNewFolderButton = True

        'ダイアログを表示する
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたフォルダを表示する
            TextBox_フォルダ元.Text = fbd.SelectedPath
            TextBox_フォルダ元.SelectionStart = TextBox_フォルダ元.Text.Length
            TextBox_フォルダ元.Focus()
            TextBox_フォルダ元.ScrollToCaret()
        End If
        fbd.Dispose()
    End Sub
#End Region
#Region "作成元フォルダドラッグ&ドロップ"
    ''' <summary>
    ''' Takes only the first dropped item; a dropped file is replaced by the folder that holds it,
    ''' so dropping a ROM selects its folder.
    ''' </summary>
    Private Sub フォルダ元_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox_フォルダ元.DragDrop
        Dim filePath As String = e.Data.GetData(DataFormats.FileDrop)(0)

        If System.IO.Directory.Exists(filePath) Then
            TextBox_フォルダ元.Text = filePath
        Else
            TextBox_フォルダ元.Text = System.IO.Path.GetDirectoryName(filePath)
        End If
    End Sub

    ''' <summary>
    ''' Accepts only file-drop data; leaving Effect at None would stop the DragDrop event from being
    ''' raised for the text box.
    ''' </summary>
    Public Sub フォルダ元_DragEnter(sender As Object, e As DragEventArgs) Handles TextBox_フォルダ元.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' コピーにする
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
#End Region
#Region "作成先フォルダを指定"
    ''' <summary>
    ''' Same picker as the source button, aimed at the destination box; whether the chosen folder is
    ''' empty is checked only when the batch starts.
    ''' </summary>
    Private Sub Button_参照先_Click(sender As Object, e As EventArgs) Handles Button_参照先.Click
        Dim fbd As New FolderBrowserDialog()

        'ダイアログの説明を指定する
        fbd.Description = "作成ファイルを保存する空のフォルダを指定してください。"
        'ルートフォルダを指定する
        'デフォルトでDesktop
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        If TextBox_フォルダ先.Text = "" Then
            fbd.SelectedPath = "C:\"
        Else
            fbd.SelectedPath = TextBox_フォルダ先.Text
        End If
        '「フォルダの作成」ボタンを表示する
        fbd.ShowNewFolderButton = True

        'ダイアログを表示する
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたフォルダを表示する
            TextBox_フォルダ先.Text = fbd.SelectedPath
            TextBox_フォルダ先.SelectionStart = TextBox_フォルダ先.Text.Length
            TextBox_フォルダ先.Focus()
            TextBox_フォルダ先.ScrollToCaret()
        End If
        fbd.Dispose()
    End Sub
#End Region
#Region "作成先フォルダドラッグ&ドロップ"
    ''' <summary>
    ''' Same first-item rule as the source box: a dropped file gives its parent folder.
    ''' </summary>
    Private Sub フォルダ先_DragDrop(sender As Object, e As DragEventArgs) Handles TextBox_フォルダ先.DragDrop
        Dim filePath As String = e.Data.GetData(DataFormats.FileDrop)(0)

        If System.IO.Directory.Exists(filePath) Then
            TextBox_フォルダ先.Text = filePath
        Else
            TextBox_フォルダ先.Text = System.IO.Path.GetDirectoryName(filePath)
        End If
    End Sub

    Public Sub フォルダ先_DragEnter(sender As Object, e As DragEventArgs) Handles TextBox_フォルダ先.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' コピーにする
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
#End Region

#Region "PCE形式対応"
#Region "ROM読込"
    ''' <summary>
    ''' Reads the whole file at f into ROMFILE_一括, replacing the previous image; DoEvents first lets
    ''' the form repaint between files during the batch.
    ''' </summary>
    Public Sub ROM読込(f As String)

        My.Application.DoEvents()

        Dim fs As New System.IO.FileStream(f, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        ' ReDim to Length - 1 gives an array of exactly the file size; a zero-byte file gives an
        ' empty array, which the caller then rejects as under 4096 bytes.
        ReDim ROMFILE_一括(fs.Length - 1)
        Dim b_read As New System.IO.BinaryReader(fs)
        b_read.Read(ROMFILE_一括, 0, ROMFILE_一括.Length)
        b_read.Close()
        fs.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Validates both folders, then converts each ROM in turn and fills the log and the three
    ''' result lists.
    ''' </summary>
    Private Sub Button_一括作成_Click(sender As Object, e As EventArgs) Handles Button_一括作成.Click
        If TextBox_フォルダ元.Text = "" Then
            MsgBox("「作成元フォルダ」を指定してください。", MsgBoxStyle.Exclamation, "作成元フォルダエラー1")
            Exit Sub
        End If
        If TextBox_フォルダ先.Text = "" Then
            MsgBox("「作成先フォルダ」を指定してください。", MsgBoxStyle.Exclamation, "作成先フォルダエラー1")
            Exit Sub
        End If
        FOL_DIR元 = TextBox_フォルダ元.Text
        FOL_DIR先 = TextBox_フォルダ先.Text
        If System.IO.Directory.Exists(FOL_DIR元) = False Then
            MsgBox("「作成元フォルダ」が存在しません。", MsgBoxStyle.Exclamation, "作成元フォルダエラー2")
            Exit Sub
        End If
        If System.IO.Directory.Exists(FOL_DIR先) = False Then
            MsgBox("「作成先フォルダ」が存在しません。", MsgBoxStyle.Exclamation, "作成先フォルダエラー2")
            Exit Sub
        End If
        ' Only top-level files count here, so subfolders may exist; because the folder starts with
        ' no such files, any later name clash comes from this run.
        If System.IO.Directory.GetFiles(FOL_DIR先).Length > 0 Then
            MsgBox("「作成先フォルダ」にファイルが存在します。" & vbCrLf &
                   "「作成先フォルダ」のファイルを移動または削除するか「空のフォルダ」を指定してください", MsgBoxStyle.Exclamation, "作成先フォルダエラー3")
            Exit Sub
        End If

        ' Recursive listing whose length sets the progress range; the bar steps once per .pce file
        ' only.
        ALL_DIR_FNAME = System.IO.Directory.GetFiles(FOL_DIR元, "*", System.IO.SearchOption.AllDirectories)
        ALL_FILE_COUNT = ALL_DIR_FNAME.Length
        PCE_FILE_COUNT = System.IO.Directory.GetFiles(FOL_DIR元, "*.pce", System.IO.SearchOption.AllDirectories).Length

        Dim 残_FLG As Boolean
        Dim ME形式後CNAME_FLG As Boolean
        ' Result name lists start with one slot and grow with ReDim Preserve; the paired counter,
        ' not the array length, says how many entries are real, so a zero counter leaves slot 0
        ' unused.
        Dim DB不一致_PCE_FNAME_一括(0) As String
        Dim 重複_FNAME_一括(0) As String
        Dim ME未作成_FNAME_一括(0) As String

        プログレスバー設定1(0, ALL_FILE_COUNT)
        ' MEFILE and PCEFILE count image layouts; the other four counters are the outcomes shown
        ' in the summary.
        Dim MEFILE_一括_COUNT As Integer = 0
        Dim PCEFILE_一括_COUNT As Integer = 0
        Dim ALL_RES_PCE数_一括 As Integer = 0
        Dim DB不一致_PCE数_一括 As Integer = 0
        Dim 作成NG_PCE数_一括 As Integer = 0
        Dim DB重複_PCE数_一括 As Integer = 0
        Dim ME未作成_PCE数_一括 As Integer = 0

        ListView_ログ.Items.Clear()
        ListView_DB不一致.Items.Clear()
        ListView_重複.Items.Clear()
        ListView_ME未作成.Items.Clear()
        TabControl1.SelectedIndex = 0

        ' Disabling the group box keeps its controls from being used while DoEvents lets messages
        ' through mid-run, and the Try makes sure it is enabled again even when a file or table
        ' row throws.
        GroupBox_一括作成.Enabled = False
        Try 'エラーで中断しても画面を使えるように戻す
        LIST_MSG(ListView_ログ, "総ファイル数  : " & ALL_FILE_COUNT)
        LIST_MSG(ListView_ログ, "PCEファイル数 : " & PCE_FILE_COUNT)
        LIST_MSG(ListView_ログ, "作成中・・・")

        My.Application.DoEvents()
        Dim LIST_NO As Integer
        Dim LIST_FNAME As System.Windows.Forms.ListViewItem
        For AF_COUNT = 0 To ALL_FILE_COUNT - 1

            残_FLG = False
            ME形式後CNAME_FLG = False
            DB一致_PCE_一括 = False
            作成NG_PCE_一括 = False
            重複ファイル_一括 = False

            Dim FILE_NAME As String = System.IO.Path.GetFileName(ALL_DIR_FNAME(AF_COUNT))
            ' Only the immediate parent folder's name is kept, so lists show entries as
            ' \folder\file rather than a full path.
            Dim FILE_DIR_NAME As String = System.IO.Path.GetFileName(System.IO.Path.GetDirectoryName(ALL_DIR_FNAME(AF_COUNT)))
            Dim FILE_STYLE As String = System.IO.Path.GetExtension(ALL_DIR_FNAME(AF_COUNT))
            ' Exact comparison: only an all-upper or all-lower extension is handled, so a name
            ' such as x.Pce is skipped without being counted.
            If FILE_STYLE = ".PCE" OrElse FILE_STYLE = ".pce" Then
                Call ROM読込(ALL_DIR_FNAME(AF_COUNT))  '読込

                ' Images under 4096 bytes are not looked up and are listed with the table
                ' mismatches.
                If ROMFILE_一括.Length < 4096 Then 'サイズが4096未満の時
                    残_FLG = True
                    作成NG_PCE_一括 = True ' 読み込みサイズが4096未満の時
                ElseIf ROMFILE_一括.Length Mod 4096 = 512 Then 'サイズ/4096の余りが512の場合
                    ' A length that leaves 512 over a multiple of 4096 marks the other layout; for
                    ' example 262656 = 64 × 4096 + 512 gives remainder 512, and dropping the first
                    ' 512 bytes leaves 262144 bytes, each passed through D_BIT.
                    If CheckBox_ME形式.Checked = True Then
                        Dim tempBYTE(ROMFILE_一括.Length - 512 - 1) As Byte
                        For i As Integer = 512 To ROMFILE_一括.Length - 1
                            tempBYTE(i - 512) = D_BIT(ROMFILE_一括(i))
                        Next
                        ROMFILE_一括 = tempBYTE
                    Else
                        残_FLG = True
                        ' Without the conversion option the image is neither looked up nor
                        ' written, and it is listed under ME未作成 rather than as a mismatch.
                        ME形式後CNAME_FLG = True  '110418③
                    End If
                    ' Counted as this layout whether or not it was converted.
                    MEFILE_一括_COUNT = MEFILE_一括_COUNT + 1
                Else
                    ' Every other length of 4096 bytes or more, such as 8192 (remainder 0) or one
                    ' with an odd remainder, is counted as the plain layout.
                    PCEFILE_一括_COUNT = PCEFILE_一括_COUNT + 1
                End If

                '読み込んだROMからCRC作成
                If 残_FLG = False Then
                    ' The checksum covers the whole current image after any trim; the lookup then
                    ' sets DB一致_PCE_一括 or 作成NG_PCE_一括 and, on a hit, every header field.
                    CRC_一括 = CRC計算(ROMFILE_一括, 0, ROMFILE_一括.Length - 1)
                    データベース_PCE2_一括()
                End If

                If DB一致_PCE_一括 = True Then

                    ' The buffer is a new zero-filled array at the size the table gives, so
                    ' nothing from the previous ROM is left in it.
                    ReDim HES_CREATE_FILE_一括(HES_SIZE_INT_一括(0) - 1)

                    'CMD(コマンド解析)
                    For i As Integer = 0 To COM_一括.Length - 1
                        コマンド実行(COM_一括(i), HES_CREATE_FILE_一括, ROMFILE_一括)
                    Next

                    'PACH(パッチデータ)
                    If PACH_一括(0) <> "" Then
                        ' The lookup leaves PACH_一括(0) as Nothing when no row supplied a patch,
                        ' and VB compares Nothing equal to an empty string, so this loop runs only
                        ' when a patch exists.
                        For i As Integer = 0 To PACH_一括.Length - 1
                            パッチ実行(PACH_一括(i), HES_CREATE_FILE_一括)
                        Next
                    End If

                    'HESヘッダ作成
                    HESヘッダ作成_一括()

                    ' The header has just been written after the commands and patches, so its
                    ' bytes win wherever they share offsets; the name is built from the ROM's file
                    ' name or the table title.
                    Dim FILE_NM As String
                    If RadioButton_ファイル名.Checked = True Then
                        FILE_NM = System.IO.Path.GetFileNameWithoutExtension(ALL_DIR_FNAME(AF_COUNT))
                    Else
                        FILE_NM = DB_TITLE_STR_一括
                    End If

                    ' Song-count suffix, joined without a space after a closing bracket: with 12
                    ' songs (0C in the table), 'Game [J]' becomes 'Game [J][曲数12]' and 'Game'
                    ' becomes 'Game [曲数12]'.
                    If CheckBox_ファイル語尾_曲数.Checked = True Then
                        Dim CYOKU As String
                        If ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
                            CYOKU = "[曲数" & DB_ALL曲数_INT_一括 & "]"
                        Else
                            CYOKU = "[B" & DB_BGM曲数_INT_一括 & " S" & DB_SE曲数_INT_一括 & "]"
                        End If
                        If FILE_NM.EndsWith("]") = True Then
                            FILE_NM = FILE_NM & CYOKU
                        Else
                            FILE_NM = FILE_NM & " " & CYOKU
                        End If
                    End If

                    ' The .pce output adds [music] only when the name came from the ROM file, so
                    ' 'Game [J][曲数12]' is saved as 'Game [J][曲数12][music].pce'; names from table
                    ' titles get no tag.
                    Dim EXT As String
                    If RadioButton_拡張子HES.Checked = True Then
                        EXT = ".hes"
                    Else
                        EXT = ".pce"
                        If RadioButton_ファイル名.Checked = True Then
                            If FILE_NM.EndsWith("]") = True Then
                                FILE_NM = FILE_NM & "[music]"
                            Else
                                FILE_NM = FILE_NM & " [music]"
                            End If
                        End If
                    End If

                    ' A destination name equal to FILE_NM without its extension counts as a clash
                    ' whatever the extension, so an existing Game.hes blocks a new Game.pce.
                    Dim 作成ファイル数 As Integer = System.IO.Directory.GetFiles(FOL_DIR先, "*", System.IO.SearchOption.TopDirectoryOnly).Length
                    If 作成ファイル数 > 0 Then
                        Dim FOL_DIR_FNAME() As String = System.IO.Directory.GetFiles(FOL_DIR先, "*", System.IO.SearchOption.AllDirectories)
                        Dim FNAME1_一括 As String = ""
                        For FO_COUNT As Integer = 0 To 作成ファイル数 - 1
                            FNAME1_一括 = System.IO.Path.GetFileNameWithoutExtension(FOL_DIR_FNAME(FO_COUNT))
                            If FNAME1_一括 = FILE_NM Then
                                重複ファイル_一括 = True
                            End If
                        Next
                    End If
                    ' A clash writes nothing and records the source path; FileMode.Create is
                    ' reached only when no name matched, so earlier output is not replaced.
                    If 重複ファイル_一括 = False Then
                        Dim 作成ファイル As String = FOL_DIR先 & "\" & FILE_NM & EXT
                        Dim fs As New System.IO.FileStream(作成ファイル, IO.FileMode.Create, IO.FileAccess.Write)
                        fs.Write(HES_CREATE_FILE_一括, 0, HES_CREATE_FILE_一括.Length)
                        fs.Close()
                        If DB一致_PCE_一括 = True Then
                            ALL_RES_PCE数_一括 = ALL_RES_PCE数_一括 + 1
                        End If
                    Else '重複
                        If DB一致_PCE_一括 = True Then
                            DB重複_PCE数_一括 = DB重複_PCE数_一括 + 1
                            ReDim Preserve 重複_FNAME_一括(DB重複_PCE数_一括 - 1)
                            重複_FNAME_一括(DB重複_PCE数_一括 - 1) = "\" & FILE_DIR_NAME & "\" & FILE_NAME
                        End If
                    End If
                End If

                ' Set both for undersized images and for checksums absent from the table, so both
                ' land in the DB不一致 list.
                If 作成NG_PCE_一括 = True Then
                    DB不一致_PCE数_一括 = DB不一致_PCE数_一括 + 1
                    ReDim Preserve DB不一致_PCE_FNAME_一括(DB不一致_PCE数_一括 - 1)
                    DB不一致_PCE_FNAME_一括(DB不一致_PCE数_一括 - 1) = "\" & FILE_DIR_NAME & "\" & FILE_NAME
                End If
                ' Unconverted 512-remainder images, collected separately from the failures.
                If ME形式後CNAME_FLG = True Then
                    ME未作成_PCE数_一括 = ME未作成_PCE数_一括 + 1
                    ReDim Preserve ME未作成_FNAME_一括(ME未作成_PCE数_一括 - 1)
                    ME未作成_FNAME_一括(ME未作成_PCE数_一括 - 1) = "\" & FILE_DIR_NAME & "\" & FILE_NAME
                End If

                プログレスバー設定2(1)

            End If
        Next

        プログレスバー設定3()

        ' The last log line is still the 作成中 notice, since nothing else logs during the loop, so
        ' removing it lets the summary follow the two count lines.
        LIST_NO = ListView_ログ.Items.Count - 1
        LIST_FNAME = ListView_ログ.Items.Item(LIST_NO)
        ListView_ログ.Items.Remove(LIST_FNAME)

        LIST_MSG(ListView_ログ, "  PCE形式     : " & PCEFILE_一括_COUNT)
        LIST_MSG(ListView_ログ, "  ME形式      : " & MEFILE_一括_COUNT)
        LIST_MSG(ListView_ログ, "")
        LIST_MSG(ListView_ログ, "作成OK        : " & ALL_RES_PCE数_一括)
        LIST_MSG(ListView_ログ, "作成NG")
        LIST_MSG(ListView_ログ, "  DB不一致    : " & DB不一致_PCE数_一括)
        LIST_MSG(ListView_ログ, "  重複        : " & DB重複_PCE数_一括) '110515
        LIST_MSG(ListView_ログ, "  ME未作成    : " & ME未作成_PCE数_一括)

        'DB不一致
        ListView_DB不一致.BeginUpdate()
        ' Each result tab gets either a placeholder line or the collected names, read up to the
        ' counter rather than the array length.
        If DB不一致_PCE数_一括 = 0 Then
            LIST_MSG(ListView_DB不一致, "データベース不一致ファイルはありません")
        Else
            For i As Integer = 0 To DB不一致_PCE数_一括 - 1
                LIST_MSG(ListView_DB不一致, DB不一致_PCE_FNAME_一括(i))
            Next
        End If
        ListView_DB不一致.EndUpdate()

        '重複
        ListView_重複.BeginUpdate()
        If DB重複_PCE数_一括 = 0 Then
            LIST_MSG(ListView_重複, "重複ファイルはありません")
        Else
            For i As Integer = 0 To DB重複_PCE数_一括 - 1
                LIST_MSG(ListView_重複, 重複_FNAME_一括(i))
            Next
        End If
        ListView_重複.EndUpdate()

        'ME未作成
        ListView_ME未作成.BeginUpdate()
        If ME未作成_PCE数_一括 = 0 Then
            LIST_MSG(ListView_ME未作成, "MagicEngine形式の未作成ファイルはありません")
        Else
            For i As Integer = 0 To ME未作成_PCE数_一括 - 1
                LIST_MSG(ListView_ME未作成, ME未作成_FNAME_一括(i))
            Next
        End If
        ListView_ME未作成.EndUpdate()

        Catch ex As Exception
            ' Any exception, whether from file access, a short table row or a bad hex field, ends
            ' the whole batch here; files already written stay in the destination.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "一括作成エラー")
        End Try
        GroupBox_一括作成.Enabled = True

    End Sub

    ''' <summary>
    ''' Writes the header and two code blocks into HES_CREATE_FILE_一括 from fields set by
    ''' データベース_PCE2_一括, which must have matched this ROM first.
    ''' </summary>
    Private Sub HESヘッダ作成_一括()
        ' Bytes 0–3 and 16–19 are the ASCII tags HESM and DATA; the fields between and after them
        ' come from table text through ST2_INT1.
        HES_CREATE_FILE_一括(0) = &H48   'H
        HES_CREATE_FILE_一括(1) = &H45   'E
        HES_CREATE_FILE_一括(2) = &H53   'S
        HES_CREATE_FILE_一括(3) = &H4D   'M

        ' Always slot 0, matching the only slot the lookup fills.
        Dim Seikei As Integer = 0  '11.0204①

        HES_CREATE_FILE_一括(4) = ST2_INT1(VER_04_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(5) = ST2_INT1(SSTART_05_STR_一括(Seikei), 0, 2)
        ' For multi-byte fields the offset arguments descend as the byte index rises: 2 then 0 for
        ' bytes 6–7, and 6, 4, 2, 0 for bytes 20–23 and 24–27.
        HES_CREATE_FILE_一括(6) = ST2_INT1(INIT_0607_STR_一括(Seikei), 2, 2)
        HES_CREATE_FILE_一括(7) = ST2_INT1(INIT_0607_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(8) = ST2_INT1(MPR0_08_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(9) = ST2_INT1(MPR1_09_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(10) = ST2_INT1(MPR2_0A_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(11) = ST2_INT1(MPR3_0B_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(12) = ST2_INT1(MPR4_0C_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(13) = ST2_INT1(MPR5_0D_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(14) = ST2_INT1(MPR6_0E_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(15) = ST2_INT1(MPR7_0F_STR_一括(Seikei), 0, 2)

        HES_CREATE_FILE_一括(16) = &H44   'D
        HES_CREATE_FILE_一括(17) = &H41   'A
        HES_CREATE_FILE_一括(18) = &H54   'T
        HES_CREATE_FILE_一括(19) = &H41   'A

        HES_CREATE_FILE_一括(20) = ST2_INT1(LOADSIZE_1417_STR_一括(Seikei), 6, 2)
        HES_CREATE_FILE_一括(21) = ST2_INT1(LOADSIZE_1417_STR_一括(Seikei), 4, 2)
        HES_CREATE_FILE_一括(22) = ST2_INT1(LOADSIZE_1417_STR_一括(Seikei), 2, 2)
        HES_CREATE_FILE_一括(23) = ST2_INT1(LOADSIZE_1417_STR_一括(Seikei), 0, 2)

        HES_CREATE_FILE_一括(24) = ST2_INT1(LOADADDR_181B_STR_一括(Seikei), 6, 2)
        HES_CREATE_FILE_一括(25) = ST2_INT1(LOADADDR_181B_STR_一括(Seikei), 4, 2)
        HES_CREATE_FILE_一括(26) = ST2_INT1(LOADADDR_181B_STR_一括(Seikei), 2, 2)
        HES_CREATE_FILE_一括(27) = ST2_INT1(LOADADDR_181B_STR_一括(Seikei), 0, 2)

        ' This field alone uses ascending offsets, 0 then 2, for bytes 28 and 29.
        HES_CREATE_FILE_一括(28) = ST2_INT1(SOUND_ADDR2_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(29) = ST2_INT1(SOUND_ADDR2_STR_一括(Seikei), 2, 2)

        ' Bytes 30 and 31 both get the total song count; the Integer must fit in a byte (0–255) or
        ' the implicit conversion throws.
        HES_CREATE_FILE_一括(30) = DB_ALL曲数_INT_一括
        HES_CREATE_FILE_一括(31) = DB_ALL曲数_INT_一括

        ' The IRQ block starts at the table offset and spans 16 bytes, fixed values plus the IRQ,
        ' timer IRQ and reset words, so it must fit inside the buffer sized from
        ' HES_SIZE_INT_一括(0).
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 0) = &H40  'RTI
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 1) = &HFF
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 2) = &HFF
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 3) = &HFF
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 4) = &HFF
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 5) = &HFF
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 6) = &HF0
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 7) = &HFF

        ' Each word from text is stored with offset 2 first, then offset 0.
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 8) = ST2_INT1(IRQ_DATA_STR_一括(Seikei), 2, 2)
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 9) = ST2_INT1(IRQ_DATA_STR_一括(Seikei), 0, 2)
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 10) = ST2_INT1(TIRQ_DATA_STR_一括(Seikei), 2, 2)
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 11) = ST2_INT1(TIRQ_DATA_STR_一括(Seikei), 0, 2)

        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 12) = &HF0
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 13) = &HFF
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 14) = ST2_INT1(RST_DATA_STR_一括(Seikei), 2, 2)
        HES_CREATE_FILE_一括(IRQ_ADDR_INT_一括(Seikei) + 15) = ST2_INT1(RST_DATA_STR_一括(Seikei), 0, 2)

        Dim HES_RST_3F2() As Byte

        ' Any type text other than exactly 3F selects the 2F template.
        If RST_TYPE_STR_一括(Seikei) = "3F" Then
            ' Clone gives a per-file copy, so the edits below never change the cached template
            ' that later ROMs start from.
            HES_RST_3F2 = RST_3F_一括.Clone()
        Else
            HES_RST_3F2 = RST_2F_一括.Clone()
        End If

        ' Five template positions take the MPR2 to MPR6 values and positions 138–139 take the init
        ' address, so both templates must be at least 140 bytes long.
        HES_RST_3F2(10) = ST2_INT1(MPR2_0A_STR_一括(Seikei), 0, 2)
        HES_RST_3F2(14) = ST2_INT1(MPR3_0B_STR_一括(Seikei), 0, 2)
        HES_RST_3F2(18) = ST2_INT1(MPR4_0C_STR_一括(Seikei), 0, 2)
        HES_RST_3F2(22) = ST2_INT1(MPR5_0D_STR_一括(Seikei), 0, 2)
        HES_RST_3F2(26) = ST2_INT1(MPR6_0E_STR_一括(Seikei), 0, 2)

        HES_RST_3F2(138) = ST2_INT1(INIT_0607_STR_一括(Seikei), 2, 2)
        HES_RST_3F2(139) = ST2_INT1(INIT_0607_STR_一括(Seikei), 0, 2)

        ' The whole edited template is copied at RST_ADDR_INT_一括(0); the buffer must reach that
        ' offset plus the template length.
        For i As Integer = 0 To HES_RST_3F2.Length - 1
            HES_CREATE_FILE_一括(RST_ADDR_INT_一括(Seikei) + i) = HES_RST_3F2(i)
        Next
    End Sub
#End Region

#Region "データベース読込関数"
    ''' <summary>
    ''' Searches the embedded tab-separated table line by line for CRC_一括; a usable row has 〇 in
    ''' column 2 and the checksum in column 3 or 4, and the first such row wins.
    ''' </summary>
    Sub データベース_PCE2_一括()
        Dim data As New System.IO.StringReader(My.Resources.PCEHES2emu) ' PCE//HES#2.txt の読み込み

        Dim line As String = data.ReadLine '１行読込(CRC)

        ' Column texts of the current row, one per tab field; every line must split into at least
        ' 45 fields or the index read throws.
        Dim PCHR1_1_STR_一括 As String
        Dim PCHR1_2_STR_一括 As String
        Dim PCHR1_3_STR_一括 As String
        Dim PCHR1_4_STR_一括 As String
        Dim PCHR1_5_STR_一括 As String
        Dim PCHR1_6_STR_一括 As String
        Dim PCHR1_7_STR_一括 As String
        Dim PCHR1_8_STR_一括 As String
        Dim PCHR1_9_STR_一括 As String
        Dim PCHR1_10_STR_一括 As String
        Dim PCHR1_11_STR_一括 As String
        Dim PCHR1_12_STR_一括 As String
        Dim PCHR1_13_STR_一括 As String
        Dim PCHR1_14_STR_一括 As String
        Dim PCHR1_15_STR_一括 As String
        Dim PCHR1_16_STR_一括 As String
        Dim PCHR1_17_STR_一括 As String
        Dim PCHR1_18_STR_一括 As String

        Dim PCHR1_19_STR_一括 As String
        Dim PCHR1_20_STR_一括 As String
        Dim PCHR1_21_STR_一括 As String
        Dim PCHR1_22_STR_一括 As String
        Dim PCHR1_23_STR_一括 As String
        Dim PCHR1_24_STR_一括 As String
        Dim PCHR1_25_STR_一括 As String
        Dim PCHR1_26_STR_一括 As String
        Dim PCHR1_27_STR_一括 As String
        Dim PCHR1_28_STR_一括 As String
        Dim PCHR1_29_STR_一括 As String
        Dim PCHR1_30_STR_一括 As String
        Dim PCHR1_31_STR_一括 As String
        Dim PCHR1_32_STR_一括 As String
        Dim PCHR1_33_STR_一括 As String
        Dim PCHR1_34_STR_一括 As String

        Dim PCHR1_35_STR_一括 As String
        Dim PCHR1_36_STR_一括 As String
        Dim PCHR1_37_STR_一括 As String
        Dim PCHR1_38_STR_一括 As String
        Dim PCHR1_39_STR_一括 As String
        Dim PCHR1_40_STR_一括 As String
        Dim PCHR1_41_STR_一括 As String
        Dim PCHR1_42_STR_一括 As String
        Dim PCHR1_43_STR_一括 As String
        Dim PCHR1_44_STR_一括 As String
        Dim PCHR1_45_STR_一括 As String

        ' Reset before scanning so commands or patches from the previous ROM cannot be reused;
        ' each becomes one slot holding Nothing.
        ReDim COM_一括(0)
        ReDim PACH_一括(0)

        Do Until IsNothing(line)
            Dim PCHR1_BUF() As String = line.Split(ControlChars.Tab)

            PCHR1_1_STR_一括 = PCHR1_BUF(0)
            PCHR1_2_STR_一括 = PCHR1_BUF(1)
            PCHR1_3_STR_一括 = PCHR1_BUF(2)
            PCHR1_4_STR_一括 = PCHR1_BUF(3)

            PCHR1_5_STR_一括 = PCHR1_BUF(4)
            PCHR1_6_STR_一括 = PCHR1_BUF(5)
            PCHR1_7_STR_一括 = PCHR1_BUF(6)
            PCHR1_8_STR_一括 = PCHR1_BUF(7)
            PCHR1_9_STR_一括 = PCHR1_BUF(8)
            PCHR1_10_STR_一括 = PCHR1_BUF(9)
            PCHR1_11_STR_一括 = PCHR1_BUF(10)
            PCHR1_12_STR_一括 = PCHR1_BUF(11)
            PCHR1_13_STR_一括 = PCHR1_BUF(12)
            PCHR1_14_STR_一括 = PCHR1_BUF(13)
            PCHR1_15_STR_一括 = PCHR1_BUF(14)
            PCHR1_16_STR_一括 = PCHR1_BUF(15)
            PCHR1_17_STR_一括 = PCHR1_BUF(16)
            PCHR1_18_STR_一括 = PCHR1_BUF(17)

            PCHR1_19_STR_一括 = PCHR1_BUF(18)
            PCHR1_20_STR_一括 = PCHR1_BUF(19)
            PCHR1_21_STR_一括 = PCHR1_BUF(20)
            PCHR1_22_STR_一括 = PCHR1_BUF(21)
            PCHR1_23_STR_一括 = PCHR1_BUF(22)
            PCHR1_24_STR_一括 = PCHR1_BUF(23)
            PCHR1_25_STR_一括 = PCHR1_BUF(24)
            PCHR1_26_STR_一括 = PCHR1_BUF(25)
            PCHR1_27_STR_一括 = PCHR1_BUF(26)
            PCHR1_28_STR_一括 = PCHR1_BUF(27)
            PCHR1_29_STR_一括 = PCHR1_BUF(28)
            PCHR1_30_STR_一括 = PCHR1_BUF(29)
            PCHR1_31_STR_一括 = PCHR1_BUF(30)
            PCHR1_32_STR_一括 = PCHR1_BUF(31)
            PCHR1_33_STR_一括 = PCHR1_BUF(32)
            PCHR1_34_STR_一括 = PCHR1_BUF(33)
            PCHR1_35_STR_一括 = PCHR1_BUF(34)

            PCHR1_36_STR_一括 = PCHR1_BUF(35)
            PCHR1_37_STR_一括 = PCHR1_BUF(36)
            PCHR1_38_STR_一括 = PCHR1_BUF(37)
            PCHR1_39_STR_一括 = PCHR1_BUF(38)
            PCHR1_40_STR_一括 = PCHR1_BUF(39)
            PCHR1_41_STR_一括 = PCHR1_BUF(40)
            PCHR1_42_STR_一括 = PCHR1_BUF(41)
            PCHR1_43_STR_一括 = PCHR1_BUF(42)
            PCHR1_44_STR_一括 = PCHR1_BUF(43)
            PCHR1_45_STR_一括 = PCHR1_BUF(44)

            'PAT0
            If PCHR1_2_STR_一括 = "〇" Then

                ' An empty column 19 marks a self-contained row; otherwise the row begins a
                ' numbered run of rows read in the Else branch.
                If PCHR1_3_STR_一括 = CRC_一括 OrElse PCHR1_4_STR_一括 = CRC_一括 Then
                    DB一致_PCE_一括 = True

                    If PCHR1_19_STR_一括 = "" Then
                        VER_04_STR_一括(0) = PCHR1_20_STR_一括
                        SSTART_05_STR_一括(0) = PCHR1_21_STR_一括
                        INIT_0607_STR_一括(0) = PCHR1_22_STR_一括
                        MPR0_08_STR_一括(0) = PCHR1_23_STR_一括
                        MPR1_09_STR_一括(0) = PCHR1_24_STR_一括
                        MPR2_0A_STR_一括(0) = PCHR1_25_STR_一括
                        MPR3_0B_STR_一括(0) = PCHR1_26_STR_一括
                        MPR4_0C_STR_一括(0) = PCHR1_27_STR_一括
                        MPR5_0D_STR_一括(0) = PCHR1_28_STR_一括
                        MPR6_0E_STR_一括(0) = PCHR1_29_STR_一括
                        MPR7_0F_STR_一括(0) = PCHR1_30_STR_一括
                        LOADSIZE_1417_STR_一括(0) = PCHR1_31_STR_一括
                        LOADADDR_181B_STR_一括(0) = PCHR1_32_STR_一括
                        If PCHR1_43_STR_一括 = "" Then
                            HES_SIZE_INT_一括(0) = 0
                        Else
                            ' A blank size column gives 0; otherwise the text is hex, so 8000 in
                            ' the table means 32768 bytes.
                            HES_SIZE_INT_一括(0) = Convert.ToInt32(PCHR1_43_STR_一括, 16)
                        End If
                        If PCHR1_33_STR_一括 = "" Then
                            ' A blank sound field is stored as the text 0.
                            SOUND_ADDR2_STR_一括(0) = 0
                        Else
                            SOUND_ADDR2_STR_一括(0) = PCHR1_33_STR_一括
                        End If
                        ' Block offsets and song counts are parsed as hex; blank or non-hex text
                        ' here throws and ends the batch.
                        IRQ_ADDR_INT_一括(0) = Convert.ToInt32(PCHR1_37_STR_一括, 16)
                        IRQ_DATA_STR_一括(0) = PCHR1_38_STR_一括
                        TIRQ_DATA_STR_一括(0) = PCHR1_39_STR_一括
                        RST_DATA_STR_一括(0) = PCHR1_40_STR_一括
                        RST_ADDR_INT_一括(0) = Convert.ToInt32(PCHR1_41_STR_一括, 16)
                        RST_TYPE_STR_一括(0) = PCHR1_42_STR_一括
                        DB_ALL曲数_INT_一括 = Convert.ToInt32(PCHR1_34_STR_一括, 16)
                        DB_BGM曲数_INT_一括 = Convert.ToInt32(PCHR1_35_STR_一括, 16)
                        DB_SE曲数_INT_一括 = Convert.ToInt32(PCHR1_36_STR_一括, 16)
                        DB_TITLE_STR_一括 = PCHR1_5_STR_一括


                        ' A self-contained row holds at most one patch.
                        If PCHR1_45_STR_一括 <> "" Then
                            ReDim Preserve PACH_一括(0)
                            PACH_一括(0) = PCHR1_45_STR_一括
                        End If

                        Dim CMD_COUNT As Integer
                        Dim CMD_COUNT2 As Integer
                        Dim CMD_NUM As Integer
                        Dim COM_CHECK_STR_一括 As String

                        ' Splits column 44 into commands at a C or X with a half- or full-width
                        ' space on each side, each command starting at that letter: 'C 00 01 C 02
                        ' 03' (15 characters) matches ' C ' at index 7, giving 'C 00 01', and the
                        ' last window at index 12 gives 'C 02 03'.
                        CMD_COUNT = PCHR1_44_STR_一括.Length
                        CMD_COUNT2 = 0
                        CMD_NUM = 0
                        ' Text shorter than 3 characters skips the loop and leaves COM_一括(0) as
                        ' Nothing.
                        For i As Integer = 0 To CMD_COUNT - 3
                            COM_CHECK_STR_一括 = PCHR1_44_STR_一括.Substring(i, 3)
                            If COM_CHECK_STR_一括 = " C " OrElse COM_CHECK_STR_一括 = "　C　" OrElse COM_CHECK_STR_一括 = "　C " OrElse COM_CHECK_STR_一括 = " C　" OrElse COM_CHECK_STR_一括 = " X " OrElse COM_CHECK_STR_一括 = "　X　" _
                                OrElse COM_CHECK_STR_一括 = "　X " OrElse COM_CHECK_STR_一括 = " X　" Then
                                ReDim Preserve COM_一括(CMD_NUM)
                                ' The piece runs from CMD_COUNT2 through the separator's leading
                                ' space, Trim removes the outer spaces, and the next piece starts
                                ' at the letter.
                                COM_一括(CMD_NUM) = Trim(PCHR1_44_STR_一括.Substring(CMD_COUNT2, i - CMD_COUNT2 + 1))
                                CMD_NUM = CMD_NUM + 1
                                CMD_COUNT2 = i + 1
                            End If
                            ' On the last window everything from CMD_COUNT2 to the end of the
                            ' string becomes the final command.
                            If (CMD_COUNT - 3) = i Then
                                ReDim Preserve COM_一括(CMD_NUM)
                                COM_一括(CMD_NUM) = Trim(PCHR1_44_STR_一括.Substring(CMD_COUNT2, i - CMD_COUNT2 + 3))
                            End If
                        Next

                        data.Close()
                        Exit Sub
                    Else
                        'ターゲットの曲が見つかればDBから該当曲のパラメータを読込開始
                        VER_04_STR_一括(0) = PCHR1_20_STR_一括
                        ' First row of a run: header fields come from this row only, and the rows
                        ' after it add only commands and patches.
                        SSTART_05_STR_一括(0) = PCHR1_21_STR_一括
                        INIT_0607_STR_一括(0) = PCHR1_22_STR_一括
                        MPR0_08_STR_一括(0) = PCHR1_23_STR_一括
                        MPR1_09_STR_一括(0) = PCHR1_24_STR_一括
                        MPR2_0A_STR_一括(0) = PCHR1_25_STR_一括
                        MPR3_0B_STR_一括(0) = PCHR1_26_STR_一括
                        MPR4_0C_STR_一括(0) = PCHR1_27_STR_一括
                        MPR5_0D_STR_一括(0) = PCHR1_28_STR_一括
                        MPR6_0E_STR_一括(0) = PCHR1_29_STR_一括
                        MPR7_0F_STR_一括(0) = PCHR1_30_STR_一括
                        LOADSIZE_1417_STR_一括(0) = PCHR1_31_STR_一括
                        LOADADDR_181B_STR_一括(0) = PCHR1_32_STR_一括
                        If PCHR1_43_STR_一括 = "" Then
                            HES_SIZE_INT_一括(0) = 0
                        Else
                            HES_SIZE_INT_一括(0) = Convert.ToInt32(PCHR1_43_STR_一括, 16)
                        End If
                        If PCHR1_33_STR_一括 = "" Then
                            SOUND_ADDR2_STR_一括(0) = 0
                        Else
                            SOUND_ADDR2_STR_一括(0) = PCHR1_33_STR_一括
                        End If
                        IRQ_ADDR_INT_一括(0) = Convert.ToInt32(PCHR1_37_STR_一括, 16)
                        IRQ_DATA_STR_一括(0) = PCHR1_38_STR_一括
                        TIRQ_DATA_STR_一括(0) = PCHR1_39_STR_一括
                        RST_DATA_STR_一括(0) = PCHR1_40_STR_一括
                        RST_ADDR_INT_一括(0) = Convert.ToInt32(PCHR1_41_STR_一括, 16)
                        RST_TYPE_STR_一括(0) = PCHR1_42_STR_一括
                        DB_ALL曲数_INT_一括 = Convert.ToInt32(PCHR1_34_STR_一括, 16)
                        DB_BGM曲数_INT_一括 = Convert.ToInt32(PCHR1_35_STR_一括, 16)
                        DB_SE曲数_INT_一括 = Convert.ToInt32(PCHR1_36_STR_一括, 16)
                        DB_TITLE_STR_一括 = PCHR1_5_STR_一括

                        ' A2 is the number expected in column 19, starting at 1, so rows numbered
                        ' 1, 2, 3 in succession are merged; the first row with another number, or
                        ' the end of the table, ends the lookup with DB一致_PCE_一括 still true.
                        Dim A2 As Integer = 1
                        Dim CMD_NUM As Integer = 0
                        Dim PACH_NUM As Integer = 0
                        Do Until False
                            ' A blank number becomes 0, which never equals A2, so a following
                            ' self-contained row stops the run; a matched row numbered other than
                            ' 1 stops it at once with no commands read.
                            If PCHR1_19_STR_一括 = "" Then
                                PCHR1_19_STR_一括 = 0
                            End If
                            If A2 <> PCHR1_19_STR_一括 Then
                                data.Close()
                                Exit Sub
                            End If

                            Dim CMD_COUNT As Integer = PCHR1_44_STR_一括.Length
                            Dim CMD_COUNT2 As Integer = 0
                            If PCHR1_44_STR_一括.Length <> 0 Then
                                For i As Integer = 0 To CMD_COUNT - 3
                                    Dim COM_CHECK_STR_一括 As String = PCHR1_44_STR_一括.Substring(i, 3)
                                    If COM_CHECK_STR_一括 = " C " OrElse COM_CHECK_STR_一括 = "　C　" OrElse COM_CHECK_STR_一括 = "　C " OrElse COM_CHECK_STR_一括 = " C　" OrElse COM_CHECK_STR_一括 = " X " OrElse COM_CHECK_STR_一括 = "　X　" OrElse COM_CHECK_STR_一括 = "　X " OrElse COM_CHECK_STR_一括 = " X　" Then
                                        ' CMD_NUM is not reset between rows, so every row's
                                        ' commands append to one list; unlike the single-row
                                        ' branch, the final piece also advances CMD_NUM so the
                                        ' next row starts in a new slot.
                                        ReDim Preserve COM_一括(CMD_NUM)
                                        COM_一括(CMD_NUM) = Trim(PCHR1_44_STR_一括.Substring(CMD_COUNT2, i - CMD_COUNT2 + 1))

                                        CMD_NUM = CMD_NUM + 1
                                        CMD_COUNT2 = i + 1
                                    End If
                                    If (CMD_COUNT - 3) = i Then
                                        ReDim Preserve COM_一括(CMD_NUM)
                                        COM_一括(CMD_NUM) = Trim(PCHR1_44_STR_一括.Substring(CMD_COUNT2, i - CMD_COUNT2 + 3))

                                        CMD_NUM = CMD_NUM + 1
                                    End If

                                Next
                            End If

                            ' Each row's patch column, when filled, adds one entry in row order.
                            If PCHR1_45_STR_一括 <> "" Then
                                ReDim Preserve PACH_一括(PACH_NUM)
                                PACH_一括(PACH_NUM) = PCHR1_45_STR_一括
                                PACH_NUM = PACH_NUM + 1
                            End If

                            A2 = A2 + 1
                            ' Reads the next row for the following pass; running off the end keeps
                            ' what has been gathered.
                            line = data.ReadLine
                            If IsNothing(line) Then
                                data.Close()
                                Exit Sub
                            End If

                            ' Same 45-field requirement as the outer loop.
                            Dim PCHR2_BUF() As String = line.Split(ControlChars.Tab)

                            PCHR1_1_STR_一括 = PCHR2_BUF(0)
                            PCHR1_2_STR_一括 = PCHR2_BUF(1)
                            PCHR1_3_STR_一括 = PCHR2_BUF(2)
                            PCHR1_4_STR_一括 = PCHR2_BUF(3)

                            PCHR1_5_STR_一括 = PCHR2_BUF(4)
                            PCHR1_6_STR_一括 = PCHR2_BUF(5)
                            PCHR1_7_STR_一括 = PCHR2_BUF(6)
                            PCHR1_8_STR_一括 = PCHR2_BUF(7)
                            PCHR1_9_STR_一括 = PCHR2_BUF(8)
                            PCHR1_10_STR_一括 = PCHR2_BUF(9)
                            PCHR1_11_STR_一括 = PCHR2_BUF(10)
                            PCHR1_12_STR_一括 = PCHR2_BUF(11)
                            PCHR1_13_STR_一括 = PCHR2_BUF(12)
                            PCHR1_14_STR_一括 = PCHR2_BUF(13)
                            PCHR1_15_STR_一括 = PCHR2_BUF(14)
                            PCHR1_16_STR_一括 = PCHR2_BUF(15)
                            PCHR1_17_STR_一括 = PCHR2_BUF(16)
                            PCHR1_18_STR_一括 = PCHR2_BUF(17)

                            PCHR1_19_STR_一括 = PCHR2_BUF(18)
                            PCHR1_20_STR_一括 = PCHR2_BUF(19)
                            PCHR1_21_STR_一括 = PCHR2_BUF(20)
                            PCHR1_22_STR_一括 = PCHR2_BUF(21)
                            PCHR1_23_STR_一括 = PCHR2_BUF(22)
                            PCHR1_24_STR_一括 = PCHR2_BUF(23)
                            PCHR1_25_STR_一括 = PCHR2_BUF(24)
                            PCHR1_26_STR_一括 = PCHR2_BUF(25)
                            PCHR1_27_STR_一括 = PCHR2_BUF(26)
                            PCHR1_28_STR_一括 = PCHR2_BUF(27)
                            PCHR1_29_STR_一括 = PCHR2_BUF(28)
                            PCHR1_30_STR_一括 = PCHR2_BUF(29)
                            PCHR1_31_STR_一括 = PCHR2_BUF(30)
                            PCHR1_32_STR_一括 = PCHR2_BUF(31)
                            PCHR1_33_STR_一括 = PCHR2_BUF(32)
                            PCHR1_34_STR_一括 = PCHR2_BUF(33)
                            PCHR1_35_STR_一括 = PCHR2_BUF(34)

                            PCHR1_36_STR_一括 = PCHR2_BUF(35)
                            PCHR1_37_STR_一括 = PCHR2_BUF(36)
                            PCHR1_38_STR_一括 = PCHR2_BUF(37)
                            PCHR1_39_STR_一括 = PCHR2_BUF(38)
                            PCHR1_40_STR_一括 = PCHR2_BUF(39)
                            PCHR1_41_STR_一括 = PCHR2_BUF(40)
                            PCHR1_42_STR_一括 = PCHR2_BUF(41)
                            PCHR1_43_STR_一括 = PCHR2_BUF(42)
                            PCHR1_44_STR_一括 = PCHR2_BUF(43)
                            PCHR1_45_STR_一括 = PCHR2_BUF(44)
                        Loop
                    End If
                End If
            End If
            ' This row did not match; move on to the next.
            line = data.ReadLine
        Loop
        data.Close()
        ' Reaching the end without a match marks the ROM as failed, so the caller lists it with
        ' the table mismatches.
        DB一致_PCE_一括 = False
        作成NG_PCE_一括 = True '110418③
    End Sub
#End Region

#Region "ログ出力"
    ''' <summary>
    ''' Appends one line and scrolls to it so the newest message stays in view.
    ''' </summary>
    Public Sub LIST_MSG(ByVal LISTV As ListView, ByVal MSG As String)

        Dim LV As ListViewItem = New ListViewItem(MSG)

        LISTV.Items.Add(LV)
        LISTV.EnsureVisible(LISTV.Items.Count - 1)

    End Sub
#End Region

#Region "プログレスバー設定"

    ''' <summary>
    ''' Sets the range for one run, from 下限 to 上限 items, starting from an empty bar.
    ''' </summary>
    Public Sub プログレスバー設定1(ByVal 下限 As Integer, ByVal 上限 As Integer) 'プログレスバー(初期設定)
        ProgressBar1.Value = 0 : ProgressBar1.Minimum = 下限 : ProgressBar1.Maximum = 上限
    End Sub

    ''' <summary>
    ''' Advances by 進捗量 and pumps messages so the bar repaints while the loop holds the UI thread.
    ''' </summary>
    Public Sub プログレスバー設定2(ByVal 進捗量 As Integer)  'プログレスバー(進行中)
        ProgressBar1.Step = 進捗量 : Me.ProgressBar1.PerformStep() : Application.DoEvents()
    End Sub

    Public Sub プログレスバー設定3() 'プログレスバー(終了)
        ProgressBar1.Value = 0
    End Sub
#End Region

#Region "右クリックでコピー&クリア"
    ''' <summary>
    ''' Each context-menu item copies its own list; the number tells リストコピー which heading to put
    ''' before the lines.
    ''' </summary>
    Private Sub コピークリップボードToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピークリップボードToolStripMenuItem.Click
        リストコピー(ListView_ログ, 1)
    End Sub

    Private Sub コピークリップボードToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles コピークリップボードToolStripMenuItem1.Click
        リストコピー(ListView_DB不一致, 2)
    End Sub

    Private Sub コピークリップボードToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles コピークリップボードToolStripMenuItem2.Click
        リストコピー(ListView_重複, 3)
    End Sub

    Private Sub コピークリップボードToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles コピークリップボードToolStripMenuItem3.Click
        リストコピー(ListView_ME未作成, 4)
    End Sub

    ''' <summary>
    ''' Builds one text block, a heading and then each item's first column followed by CRLF, and
    ''' puts it on the clipboard; number 1 or any unknown number adds no heading, and an empty list
    ''' leaves the clipboard untouched.
    ''' </summary>
    Public Sub リストコピー(ByVal listV As ListView, ByVal L_No As Integer)
        Dim LI As String
        Dim MM As String
        If listV.Items.Count = 0 Then Exit Sub

        LI = "" : MM = ""
        If L_No = 2 Then
            MM = "データベース不一致ファイル" & vbCrLf & vbCrLf
        ElseIf L_No = 3 Then
            MM = "重複ファイル" & vbCrLf & vbCrLf '110515
        ElseIf L_No = 4 Then
            MM = "MagicEngine形式 未作成ファイル" & vbCrLf & vbCrLf
        Else
            MM = ""
        End If

        For Each Item As ListViewItem In listV.Items
            LI = Item.SubItems(0).Text & vbCrLf
            MM = MM & LI
        Next

        Clipboard.SetText(MM)

        MM = ""

    End Sub
#End Region

#Region "拡張子関連"
    ''' <summary>
    ''' All four option handlers apply the same test, so CheckBox1 is enabled only with the .pce
    ''' extension and file-name naming, whichever radio button changed.
    ''' </summary>
    Private Sub RadioButton_拡張子HES_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_拡張子HES.CheckedChanged
        If RadioButton_拡張子PCE.Checked = True AndAlso RadioButton_ファイル名.Checked = True Then
            CheckBox1.Enabled = True
        Else
            CheckBox1.Enabled = False
        End If
    End Sub

    Private Sub RadioButton_拡張子PCE_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_拡張子PCE.CheckedChanged
        If RadioButton_拡張子PCE.Checked = True AndAlso RadioButton_ファイル名.Checked = True Then
            CheckBox1.Enabled = True
        Else
            CheckBox1.Enabled = False
        End If
    End Sub

    Private Sub RadioButton_ファイル名_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_ファイル名.CheckedChanged
        If RadioButton_拡張子PCE.Checked = True AndAlso RadioButton_ファイル名.Checked = True Then
            CheckBox1.Enabled = True
        Else
            CheckBox1.Enabled = False
        End If
    End Sub

    Private Sub RadioButton_データベース名_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_データベース名.CheckedChanged
        If RadioButton_拡張子PCE.Checked = True AndAlso RadioButton_ファイル名.Checked = True Then
            CheckBox1.Enabled = True
        Else
            CheckBox1.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Owner-drawn items: the text is drawn left-aligned and vertically centred in the item bounds
    ''' over the standard background; an index below 0 means no item, so nothing is drawn.
    ''' </summary>
    Private Sub ComboBox_ファイル語尾_曲数_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox_ファイル語尾_曲数.DrawItem
        If (e.Index < 0) Then Exit Sub

        '項目を描画する
        e.DrawBackground()
        Dim fo As System.Drawing.Brush = New System.Drawing.SolidBrush(e.ForeColor)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(ComboBox_ファイル語尾_曲数.Items(e.Index).ToString(), _
                              e.Font, fo, e.Bounds, sf)
        e.DrawFocusRectangle()
        fo.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the example label in step with the two suffix styles added in the Load handler: index
    ''' 0 shows the total count, and any other index shows the BGM and SE counts.
    ''' </summary>
    Private Sub ComboBox_ファイル語尾_曲数_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_ファイル語尾_曲数.SelectedIndexChanged
        If ComboBox_ファイル語尾_曲数.SelectedIndex = 0 Then
            Label_語尾_曲数.Text = "(例：ファイル名 [曲数99])"
        Else
            Label_語尾_曲数.Text = "(例：ファイル名 [B50 S49])"
        End If
    End Sub

End Class
