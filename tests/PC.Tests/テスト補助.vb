<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module テスト補助
    '初期化で音(PSG チャンネル0の矩形波)を鳴らす 8KB の ROM。0100 初期化、0180 VDC割込、0190 タイマー割込
    Friend Function ROM作成(ByVal 埋め As Byte, Optional ByVal サイズ As Integer = 8192) As Byte()
        ' The whole buffer is filled with 埋め first, so ROMs with different fill bytes differ
        ' everywhere outside the code placed at &H100, &H180 and &H190.
        Dim R(サイズ - 1) As Byte
        For i As Integer = 0 To サイズ - 1
            R(i) = 埋め
        Next
        Dim 初期化() As Byte = {&H9C, 0, 8, &HA9, &HFF, &H8D, 1, 8, &H9C, 4, 8, &HA2, &H20, &HA9, &H1F, &HE0, &H11, &HB0, 2, &HA9, 0,
            &H8D, 6, 8, &HCA, &HD0, &HF2, &HA9, 0, &H8D, 2, 8, &HA9, 1, &H8D, 3, 8, &HA9, &HFF, &H8D, 5, 8, &HA9, &H9F, &H8D, 4, 8, &H60}
        初期化.CopyTo(R, &H100)
        Array.Copy(New Byte() {&H2C, 0, 0, &H40}, 0, R, &H180, 4)
        Array.Copy(New Byte() {&H8D, 3, &H14, &H40}, 0, R, &H190, 4)
        Return R
    End Function

    'MagicEngine形式(512バイトのヘッダ + bit逆転)
    Friend Function ME形式(ByVal ROM() As Byte) As Byte()
        ' The result is 512 bytes longer. The header bytes stay zero, and each bit-reversed ROM
        ' byte goes to index 512 + i.
        Dim R(ROM.Length + 512 - 1) As Byte
        For i As Integer = 0 To ROM.Length - 1
            Dim B As Integer = 0
            For j As Integer = 0 To 7
                ' Bit j moves to bit 7 - j, so &H41 becomes &H82. This is the same mapping as
                ' D_BIT.
                If (ROM(i) And (1 << j)) <> 0 Then B = B Or (&H80 >> j)
            Next
            R(512 + i) = B
        Next
        Return R
    End Function

    Friend Function 空フォルダ() As String
        Dim D As String = Path.Combine(Path.GetTempPath(), "pce_test_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(D)
        Return D
    End Function

    Friend Function ROMフォルダ(ByVal ParamArray ROM() As Tuple(Of String, Byte())) As String
        Dim D As String = 空フォルダ()
        For Each F In ROM
            ' The parent folder is created first, so relative names such as "sub\A.pce" can be
            ' written.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(D, F.Item1)))
            File.WriteAllBytes(Path.Combine(D, F.Item1), F.Item2)
        Next
        Return D
    End Function

    Friend Function ファイル(ByVal 名前 As String, ByVal データ() As Byte) As Tuple(Of String, Byte())
        Return Tuple.Create(名前, データ)
    End Function

    '操作の間に開いたモーダル画面(MsgBox、ShowDialog)を確認してから閉じ、その題名を返す
    Friend Function 画面を閉じながら(ByVal 操作 As Action, Optional ByVal 確認 As Action(Of Form) = Nothing) As List(Of String)
        Dim 題名 As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread. ShowDialog keeps pumping messages, so the
        ' ticks still run while 操作 is blocked inside the modal loop.
        Using T As New Timer With {.Interval = 100}
            AddHandler T.Tick, Sub()
                                   ' The forms are copied to a list because closing a form removes
                                   ' it from OpenForms during the loop.
                                   For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Only modal, visible forms are closed, so forms opened
                                       ' with Show stay open. If no dialog opens, the returned
                                       ' list is empty.
                                       If F.Modal AndAlso F.Visible Then
                                           題名.Add(F.Text)
                                           If 確認 IsNot Nothing Then 確認(F)
                                           F.Close()
                                       End If
                                   Next
                               End Sub
            T.Start()
            操作()
        End Using
        Return 題名
    End Function

    Friend Function 一括作成画面() As 一括作成
        Dim F As New 一括作成
        ' The form is shown modeless so tests can set its controls directly, and 画面を閉じながら leaves
        ' it alone.
        F.Show()
        Return F
    End Function

    Friend Function 一括作成実行(ByVal F As 一括作成, ByVal 元 As String, ByVal 先 As String) As List(Of String)
        F.TextBox_フォルダ元.Text = 元
        F.TextBox_フォルダ先.Text = 先
        Return 画面を閉じながら(Sub() F.Button_一括作成.PerformClick())
    End Function

    Friend Function 一覧(ByVal L As ListView) As List(Of String)
        Return L.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToList()
    End Function
End Module
