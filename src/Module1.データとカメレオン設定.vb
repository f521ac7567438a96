' Holds the module-wide shared state: fixed lookup tables, large byte buffers, and CRC-32 lists
' built from named constants. It also has a few routines that compute a CRC-32 over the PRG buffer
' and send short command byte sequences to a USB device through カメレオンコマンド書込. CRC設定 stores its
' result in the shared Crc, and CheckCrcTable compares that value against any of the *_crc_tbl
' arrays. CRC設定 must therefore run after PRGデータ and PRGサイズ are filled and before any table check.
' Each command routine fills a local byte array with command/value byte pairs and passes it with
' an explicit length, and カメレオンデータ読取 declines to read while オープンＳＷ is 0.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic.Devices
Imports System.Runtime.CompilerServices

Partial Module Module1

    Public chame_sw As Integer = 2
    Public チートコードアドレスリスト(16) As Integer
    ''' <summary>
    ''' The MAP_* lists are plain byte membership lists, and one value can sit in several of them;
    ''' for example, 76 appears in MAP_PRG_2000_LST, MAP_PRG_8000_LST and MAP_CHR_0800_LST.
    ''' </summary>
    Public MAP_PRG_2000_LST() As Byte = {4, 10, 18, 19, 20, 32, 33, 75, 21, 22, 23, 24, 25, 26, 65, 76, 69, 80, 82, 85, 88, 90, 95, 118, 187}
    Public MAP_PRG_4000_LST() As Byte = {1, 2, 16, 68, 70, 73, 89, 93, 94, 97, 180, 188}
    Public MAP_PRG_8000_LST() As Byte = {0, 3, 7, 11, 76, 101, 185}
    Public MAP_CHR_2000_LST() As Byte = {3, 11, 101, 113, 185}
    Public MAP_CHR_1000_LST() As Byte = {1, 10, 75, 184}
    Public MAP_CHR_0800_LST() As Byte = {68, 76}
    Public MAP_CHR_0400_LST() As Byte = {4, 16, 18, 19, 21, 22, 23, 24, 25, 26, 32, 33, 65, 69, 80, 82, 85, 88, 90, 95, 118, 187}
    Public konami_cmp_ara(16) As Byte
    ''' <summary>
    ''' Sixteen rows of sixteen give exactly 256 entries, so any Byte value can index this table
    ''' directly without a range check; every entry is 1, 2 or 3.
    ''' </summary>
    Public 命令長リスト() As Byte = {
        1, 2, 1, 1, 1, 2, 2, 1, 1, 2, 1, 1, 1, 3, 3, 1,
        2, 2, 1, 1, 1, 2, 2, 1, 1, 3, 1, 1, 1, 3, 3, 1,
        3, 2, 1, 1, 2, 2, 2, 1, 1, 2, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 1, 2, 2, 1, 1, 3, 1, 1, 1, 3, 3, 1,
        1, 2, 1, 1, 1, 2, 2, 1, 1, 2, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 1, 2, 2, 1, 1, 3, 1, 1, 1, 3, 3, 1,
        1, 2, 1, 1, 1, 2, 2, 1, 1, 2, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 1, 2, 2, 1, 1, 3, 1, 1, 1, 3, 3, 1,
        1, 2, 1, 1, 2, 2, 2, 1, 1, 1, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 2, 2, 2, 1, 1, 3, 1, 1, 1, 3, 1, 1,
        2, 2, 2, 1, 2, 2, 2, 1, 1, 2, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 2, 2, 2, 1, 1, 3, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 2, 2, 2, 1, 1, 2, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 1, 2, 2, 1, 1, 3, 1, 1, 1, 3, 3, 1,
        2, 2, 1, 1, 2, 2, 2, 1, 1, 2, 1, 1, 3, 3, 3, 1,
        2, 2, 1, 1, 1, 2, 2, 1, 1, 3, 1, 1, 1, 3, 3, 1}
    ''' <summary>
    ''' This table has the same 16 by 16 layout as 命令長リスト, so one byte value indexes both tables in
    ''' parallel; its entries range from 0 to 12.
    ''' </summary>
    Public 命令タイプリスト() As Byte = {
        0, 6, 0, 0, 0, 4, 4, 0, 1, 3, 1, 0, 0, 9, 9, 0,
        2, 8, 0, 0, 0, 5, 5, 0, 1, 11, 1, 0, 0, 10, 10, 0,
        9, 6, 0, 0, 4, 4, 4, 0, 1, 3, 1, 0, 9, 9, 9, 0,
        2, 8, 0, 0, 0, 5, 5, 0, 1, 11, 1, 0, 0, 10, 10, 0,
        1, 6, 0, 0, 0, 4, 4, 0, 1, 3, 1, 0, 9, 9, 9, 0,
        2, 8, 0, 0, 0, 5, 5, 0, 1, 11, 0, 0, 0, 10, 10, 0,
        1, 6, 0, 0, 0, 4, 4, 0, 1, 3, 1, 0, 12, 9, 9, 0,
        2, 8, 0, 0, 0, 5, 5, 0, 1, 11, 0, 0, 0, 10, 10, 0,
        0, 6, 0, 0, 4, 4, 4, 0, 1, 0, 1, 0, 9, 9, 9, 0,
        2, 8, 0, 0, 5, 5, 7, 0, 1, 11, 1, 0, 0, 10, 0, 0,
        3, 6, 3, 0, 4, 4, 4, 0, 1, 3, 1, 0, 9, 9, 9, 0,
        2, 8, 0, 0, 5, 5, 7, 0, 1, 11, 1, 0, 10, 10, 11, 0,
        3, 6, 0, 0, 4, 4, 4, 0, 1, 3, 1, 0, 9, 9, 9, 0,
        2, 8, 0, 0, 0, 5, 5, 0, 1, 11, 0, 0, 0, 10, 10, 0,
        3, 6, 0, 0, 4, 4, 4, 0, 1, 3, 1, 0, 9, 9, 9, 0,
        2, 8, 0, 0, 0, 5, 5, 0, 1, 11, 0, 0, 0, 10, 10, 0}
    Public MNU_COD_LST(255) As Byte
    Public MNU_KNJ_LST_BIN(511) As Byte
    Public PrgSkip As Integer = 0
    Public ChrSkip As Integer = 0
    Public テキストアライン As Integer = 0
    Public 比較方法 As Integer = 0
    Public 基本Ｙサイズ As Integer = 573
    Public FROM_PRGサイズ As Integer = 262144
    Public FROM_CHRサイズ As Integer = 262144
    Public RAMサイズ As Integer = 131072
    Public NESヘダー(15) As Byte
    ''' <summary>
    ''' VB array bounds are inclusive, so this buffer has 4097 elements, while NESヘダー(15) gives 16
    ''' and the 1048575 buffers give exactly 1048576 bytes each.
    ''' </summary>
    Public RAMデータ(4096) As Byte
    ''' <summary>
    ''' These four per-entry arrays share the upper bound 64, the same number as 最大作成テーブル数, so index
    ''' 64 is still in range.
    ''' </summary>
    Public RAMデータマッパー番号リスト(64) As Byte
    Public RAMデータ開始アドレス１(64) As Integer
    Public RAMデータ開始アドレス２(64) As Integer
    Public RAMデータ割り当て長(64) As Integer
    Public RAMマッパー毎開始アドレス(256) As Integer
    Public NSFヘダー(128) As Byte
    Public NSF_BNK_ARA(7) As Byte
    Public nsf_bnk_val(7) As Byte
    Public NSF_BNK_変更件数(7) As Byte
    Public NSF_BNK_参照件数(7) As Byte
    Public NSF_SND_REC(16383) As Byte
    Public Address6000Data(8191) As Byte
    Public PRGデータ(1048575) As Byte
    Public CHRデータ(1048575) As Byte
    Public WRKデータ(1048575) As Byte
    Public 読取データ(1048575) As Byte
    Public PRG2データ(1048575) As Byte
    Public CHR2データ(1048575) As Byte
    Public TMPデータ(32767) As Byte
    Public PRG_SAV_REC(1048575) As Byte
    Public CHR_SAV_REC(1048575) As Byte
    Public NES_PRG(8191) As Byte
    Public NES_CHR(8191) As Byte
    Public SVX_HDR(511) As Byte
    Public SVX_CMT_REC(249) As Byte
    Public SVX_MEM(8191) As Byte
    Public SVX_BAK(8191) As Byte
    Public SVX_VRM(8191) As Byte
    Public SVX_TOP(8191) As Byte
    Public SVX_WRK(16383) As Byte
    Public SVX_MNU_ID(25) As Byte
    Public SVX_MNU_NO(9) As String
    Public SVX_MNU_DATE(9) As String
    Public SVX_MNU_TIME(9) As String
    Public SVX_MNU_CMT(9) As String
    Public SVX_CVT_BIN(128) As Byte
    Public C000_REC(8191) As Byte
    Public C000_WRK(8191) As Byte
    Public C000_MAP_LST(16) As Byte
    Public PRG_SAV_FLG(597) As Byte
    Public CHR_SAV_FLG(597) As Byte
    Public 漢字変換_漢字データ(1024) As String
    Public 漢字変換_よみデータ(1024) As String
    Public メニューコード_漢字データ(1024) As String
    Public メニューコード_16進データ(1024) As Integer
    Public フォントビット(8) As Byte
    Public ユーザフォント(8191) As Byte
    Public FFデータ(16383) As Byte
    ''' <summary>
    ''' Any table count used as an index into the RAMデータ* arrays has to stay at or below this value,
    ''' because those arrays end at index 64.
    ''' </summary>
    Public 最大作成テーブル数 As Integer = 64
    Public データ_6FE0(31) As Byte
    Public メニュー行内容(64) As String
    Public fds_hed_sw_lst(16) As Byte
    Public get_crc_lst(128) As Integer
    Public full_crc_tbl() As Integer = {暴れん坊天狗, -1733657429}
    Public map4D_crc_tbl() As Integer = {
        ブライファイター, カルノフ, カルノフ２, カイの冒険, ドラゴンスレイヤー４, 1188851287, ＫＡＧＥ, ＦＣ原人,
        ラディア戦記, 高橋名人の冒険島４, 麻雀大戦, Ｆ１サーキット, テクモスーパーボール, ジャッキーチェン, ジャンピンキッド, スーパーチャイニーズ２,
        スーパー魂斗羅, スターウォーズ_ビクター, ゾイドﾞ黙示録, CAPCOMバルセロナ９２, Ｆ１センセーション, 1188851287, からくり剣豪伝ムサシロード, ガンナック,
        キャッスルクエスト, たいむゾーン, タイトーバスケットボール, チキチキマシン猛レース, どきどき遊園地, トップガン２, トムとジェリー, バッキーオヘア,
        バナナン王子の大冒険, ファジカルファイター, ヘビーバレル, マックスウォリアｰ, リトルマジック, わんぱくコックンのグルメワールド, 究極タイガー, 恐竜戦隊ジュウレンジャー,
        高橋名人の冒険島２, 高橋名人の冒険島３, 三つ目がとおる, 大工の源さん１, 超人狼戦記ウォーウルフ, 特救指令ソルブレイン, 忍者龍剣伝２, 忍者龍剣伝３,
        夢ペンギン物語, 夢ペンギン物語1, テクモワールドカップサッカー, JuJu伝説, うしおととら, グレイトバトルサイバー, ムーンクリスタル, サマーカーニバル９２烈火,
        ドラゴンスレイヤーⅣMSX2}
    Public map4X_crc_tbl() As Integer = {リトルマジック}
    Public map4y_crc_tbl() As Integer = {テトラスター}
    Public map4S_crc_tbl() As Integer = {スーパーマリオブラザーズ３, スーパーマリオブラザーズ３ハック, スーパーマリオブラザーズ３ハック日本語}
    Public map4h_crc_tbl() As Integer = {星のカービイ}
    Public map4t_crc_tbl() As Integer = {暴れん坊天狗}
    Public map4b_crc_tbl() As Integer = {バトルフォーミュラ}
    Public ラブクエスト As Integer = 1303144508
    Public map4K_crc_tbl() As Integer = {キラキラスターナイト２, クラックス}
    ''' <summary>
    ''' This value is stored boxed in an Object, so Option Strict On requires the explicit CInt on
    ''' the next line; the two fields are declared in this order so that it is already set when that
    ''' initializer runs.
    ''' </summary>
    Public ミュージックパワー As Object = -392841586
    Public map4M_crc_tbl() As Integer = {CInt(ミュージックパワー)}
    Public map4N_crc_tbl() As Integer = {さんまの名探偵, スーパーチャイニーズ１, アドベンチャーズオブロロ１, スカイキッド, バベルの塔, ファミリージョッキー, スーパーゼビウス, マッピーランド, ワギャンランド１, 時空勇伝デビアス, ファミリーマージャン２}
    Public map4w_crc_tbl() As Integer = {ワルキューレの冒険, ワルキューレ改}
    Public map204_crc_tbl() As Integer = {バブルボブル２, フリントストーン, ドンドコドン１, ジェットソン, インセクターＸ, キャプテンセイバー, ドンドコドン２}
    Public map208_crc_tbl() As Integer = {ジェットソン, インセクターＸ, キャプテンセイバー, ドンドコドン２}
    Public map206_crc_tbl() As Integer = {スターウォーズ_ビクター, スプラッターハウス, トップストライカー, ドラゴンニンジャ, ファミスタ９３, ファミスタ９４}
    Public map205_crc_tbl() As Integer = {究極ハリキリスタジアム１, 究極ハリキリスタジアム８８}
    Public map207_crc_tbl() As Integer = {タイトーグランプリ}
    Public map210_crc_tbl() As Integer = {ドラゴンスプリット}
    Public map212_crc_tbl() As Integer = {ワイワイワールド２}
    Public map213_crc_tbl() As Integer = {グラディウス２}
    Public map214_crc_tbl() As Integer = {レーサーミニ四駆}
    Public map215_crc_tbl() As Integer = {バイオミラクルぼくってウパ}
    Public map216_crc_tbl() As Integer = {TMNT１, TMNT２}
    Public map217_crc_tbl() As Integer = {クライシスフォース}
    Public map218_crc_tbl() As Integer = {タイニートゥーンアドベンチャーズ１}
    Public map219_crc_tbl() As Integer = {パロディウスだ}
    Public map220_crc_tbl() As Integer = {ぼくドラキュラくん}
    Public map236_crc_tbl() As Integer = {グラディウスIIA}
    Public map237_crc_tbl() As Integer = {サムライスプリッツ２}
    Public map223_crc_tbl() As Integer = {おぼっちゃまくん, けろけろけろっぴの大冒険２, シェラザード, ステッドＳＴＥＤ, ファイナルミション, ファミコン名人戦, ファミコン名人戦1, フック, 里見八犬伝, 悪魔城ドラキュラⅡ, 飛龍の拳スペシャル}
    Public map222_crc_tbl() As Integer = {ファイナルファンタジー１２, ドラゴンクエスト４, 忍者らホイ}
    Public map224_crc_tbl() As Integer = {アイドル八犬伝}
    Public map226_crc_tbl() As Integer = {グレムリン２, ダイナマイトバットマン, ドッジ弾平１}
    Public map231_crc_tbl() As Integer = {ギミック, ギミック2}
    Public map232_crc_tbl() As Integer = {へべれけ}
    Public mod_adr_lst(32) As Integer
    ''' <summary>
    ''' This is 32 bytes made of the four-byte group 15, 38, 42, 34 repeated eight times.
    ''' </summary>
    Public COL_REC() As Byte = {
        15, 38, 42, 34, 15, 38, 42, 34, 15, 38, 42, 34, 15, 38, 42, 34,
        15, 38, 42, 34, 15, 38, 42, 34, 15, 38, 42, 34, 15, 38, 42, 34}
    Public CRCSET_CRC(32) As Integer
    Public CRCSET_NAM(32) As String

    ''' <summary>
    ''' This routine sets the shared Crc that CheckCrcTable reads, so any table check made before it
    ''' runs, or after PRGデータ changes, compares against a stale value.
    ''' </summary>
    Public Sub CRC設定()
        Dim crcCalc As CRC32 = New CRC32()
        ' The CRC runs over only the first PRGサイズ bytes of PRGデータ, starting from the all-ones
        ' seed; crcCalc is not used in this calculation.
        Crc = CRC32.Compute(&HFFFFFFFFUI, PRGデータ, PRGサイズ)
    End Sub
    ''' <summary>
    ''' The check is a linear scan that returns 1 at the first entry equal to Crc and 0 otherwise;
    ''' an empty table returns 0, and duplicate entries change nothing.
    ''' </summary>
    Public Function CheckCrcTable(ByVal テーブルリスト名() As Integer) As Integer
        Dim i As Integer

        For i = 0 To テーブルリスト名.Length - 1
            If Crc = テーブルリスト名(i) Then
                Return 1
            End If
        Next

        Return 0

    End Function
#Region " new  "
    '-----------------------------------
    ' ＮＥＷカセットコマンド書込み処理
    '-----------------------------------
    Public Function カメレオン初期設定() As Integer
        Dim dt(64) As Byte

        ' The first command sends only the two bytes 0F and 10, because the length passed is 2.
        dt(0) = &HF
        dt(1) = &H10
        カメレオンコマンド書込(dt, 2)

        dt(0) = &H3F
        dt(1) = &HDE
        dt(2) = &H36
        dt(3) = &HFF
        dt(4) = &H37
        dt(5) = &HFF

        ' dt(0) and dt(1) are overwritten here and the length is 2 again, so only E1 followed by
        ' 00 goes out in the second write.
        dt(0) = &HE1
        dt(1) = 0
        カメレオンコマンド書込(dt, 2)

    End Function
    '---------------------
    ' アドレス設定
    '---------------------
    Public Function アドレス設定(ByVal パラメータアドレス As Integer) As Integer

        Dim dt(64) As Byte
        Dim len As Integer

        アドレス = パラメータアドレス

        ' The address is split into three marked bytes, low, middle and high, followed by the
        ' closing byte 87; for example, &H123456 gives 31 56 32 34 34 12 87, and any bits above
        ' bit 23 are dropped.
        dt(0) = &H31
        dt(1) = CByte(アドレス And &HFF)
        dt(2) = &H32
        ' Shifts bind tighter than And in VB, so this evaluates as (アドレス >> 8) And &HFF.
        dt(3) = CByte(アドレス >> 8 And &HFF)
        dt(4) = &H34
        dt(5) = CByte(アドレス >> 16 And &HFF)
        dt(6) = &H87
        len = カメレオンコマンド書込(dt, 7)

        ' The result is 0 whatever the device write returns, because len is kept but never
        ' checked.
        Return 0

    End Function
    '---------------------
    ' カメレオン制御ポート設定
    '---------------------
    Public Function カメレオン制御ポート設定(ByVal 値 As Integer) As Integer

        Dim dt(2) As Byte

        ' Each control value goes out as a two-byte pair led by 33.
        dt(0) = &H33
        ' Integer checks are removed, so CByte keeps the low 8 bits when 値 is outside 0 to 255.
        dt(1) = CByte(値)
        カメレオンコマンド書込(dt, 2)

        Return 0

    End Function
    '---------------------
    ' カメレオン制御ポートリスト設定
    '---------------------
    Public Function カメレオン制御ポートリスト設定(ByVal リストアドレス() As Byte, ByVal 個数 As Integer) As Integer
        Dim dt(64) As Byte
        Dim i As Integer

        ' Each list entry becomes a 33/value pair, so the list {5, 9} with 個数 2 sends 33 05 33 09
        ' with length 4. The 65-byte buffer holds at most 32 pairs, and a 個数 of 0 sends a
        ' zero-length write.
        For i = 0 To 個数 - 1
            dt(i * 2 + 0) = &H33
            dt(i * 2 + 1) = リストアドレス(i)
        Next
        カメレオンコマンド書込(dt, 個数 * 2)

    End Function

    '---------------------
    ' カメレオン入出力ポート設定
    '---------------------
    Public Function カメレオン入出力ポート設定(ByRef 値 As Integer) As Integer

        Dim dt(2) As Byte

        ' The value goes out as a single pair led by 3F; it is passed ByRef but is left unchanged.
        dt(0) = &H3F
        dt(1) = CByte(値)
        カメレオンコマンド書込(dt, 2)

    End Function

    '---------------------
    ' カメレオン コマンドデータ読取り処理
    '---------------------
    Public Function カメレオンデータ読取(ByRef buf() As Byte, ByVal len As Integer) As Integer
        ' While the device is not open, the routine adds a message to the list view, beeps and
        ' returns 0 without touching buf.
        If オープンＳＷ = 0 Then
            メイン_HDL.ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用出来ません"))
            System.Media.SystemSounds.Beep.Play()
            Return (0)
        End If

        ' The byte count or status comes straight from the bulk read on the shared handle and read
        ' pipe, and the data lands in the caller's buf.
        Return DLL_USB_BULK_READ(CUSB_HANDLE, GPFW_RPIPE, buf, len)
    End Function
#End Region
End Module
