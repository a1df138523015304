''' <summary>
''' Edits HES byte arrays in place from text instructions, and provides small byte conversions that
''' keep no state. Both interpreters split tokens on half- or full-width spaces and read every
''' number as hexadecimal. A write past the end of HES throws, so the caller must give an array that
''' is large enough.
''' </summary>
Module 共通関数
    'コマンド・パッチの区切り文字(半角/全角スペース)
    Private ReadOnly 区切り() As Char = {" "c, "　"c}

#Region "CRC計算"
    'DATA(開始)～DATA(終了)のCRC32(多項式EDB88320)を8桁の16進文字列(大文字)で返す
    Public Function CRC計算(ByVal DATA() As Byte, ByVal 開始 As Integer, ByVal 終了 As Integer) As String
        ' Reflected CRC-32: it starts with all bits set, takes the low bit first and inverts the
        ' result at the end. If 終了 < 開始 the loop is skipped and the function returns "00000000".
        Dim CRC As UInteger = &HFFFFFFFFUI
        For i As Integer = 開始 To 終了
            CRC = CRC Xor DATA(i)
            For j As Integer = 0 To 7
                If (CRC And 1UI) = 1UI Then
                    CRC = (CRC >> 1) Xor &HEDB88320UI
                Else
                    CRC = CRC >> 1
                End If
            Next
        Next
        Return (CRC Xor &HFFFFFFFFUI).ToString("X8")
    End Function
#End Region

#Region "bit逆転"
    'MagicEngine形式の1バイトのビット順を逆にする(bit7⇔bit0 …)
    Public Function D_BIT(ByVal B As Byte) As Byte
        Dim R As Integer = 0
        For i As Integer = 0 To 7
            If (B And (1 << i)) <> 0 Then
                ' Bit i moves to bit 7 - i, so &H41 (bits 0 and 6) becomes &H82 (bits 7 and 1). R
                ' stays within 0..255, so the Byte return never overflows.
                R = R Or (1 << (7 - i))
            End If
        Next
        Return R
    End Function
#End Region

#Region "16進文字列→数値"
    'STR.Substring(開始, 長さ)の16進数を返す(足りない桁は無いものとし、何も無ければ0)
    Public Function ST2_INT1(ByVal STR As String, ByVal 開始 As Integer, ByVal 長さ As Integer) As Byte
        If Len(STR) <= 開始 Then Return 0
        ' The length is clipped to the remaining characters: "ABC" from index 2 with length 2
        ' parses "C" as 12. A value above FF throws OverflowException.
        Return Convert.ToByte(STR.Substring(開始, Math.Min(長さ, STR.Length - 開始)), 16)
    End Function
#End Region

#Region "コマンド実行"
    '"C 転送元 転送先 サイズ" : ROMからHESへ転送
    '"X 転送先 サイズ 値"     : HESを値で埋める
    Public Sub コマンド実行(ByVal COM As String, ByVal HES() As Byte, ByVal ROM() As Byte)
        If COM = "" Then Exit Sub
        Dim P() As String = COM.Split(区切り, StringSplitOptions.RemoveEmptyEntries)
        If P(0) = "C" Then
            Array.Copy(ROM, Convert.ToInt32(P(1), 16), HES, Convert.ToInt32(P(2), 16), Convert.ToInt32(P(3), 16))
        ElseIf P(0) = "X" Then
            Dim 転送先 As Integer = Convert.ToInt32(P(1), 16)
            For i As Integer = 0 To Convert.ToInt32(P(2), 16) - 1
                ' For example, "X 3FF0 10 EA" writes EA to the 16 bytes from &H3FF0 to &H3FFF. A
                ' count of 0 writes nothing.
                HES(転送先 + i) = Convert.ToByte(P(3), 16)
            Next
        End If
    End Sub
#End Region

#Region "パッチ実行"
    '"転送先 データ1 データ2 …" : HESの転送先からデータを書き込む
    Public Sub パッチ実行(ByVal PACH As String, ByVal HES() As Byte)
        Dim P() As String = PACH.Split(区切り, StringSplitOptions.RemoveEmptyEntries)
        Dim 転送先 As Integer = Convert.ToInt32(P(0), 16)
        For i As Integer = 1 To P.Length - 1
            ' Token i goes to 転送先 + i - 1, so "211C 80" writes &H80 to HES(&H211C).
            HES(転送先 + i - 1) = Convert.ToByte(P(i), 16)
        Next
    End Sub
#End Region
End Module
