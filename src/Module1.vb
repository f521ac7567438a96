' Holds the program-wide state and lookup constants that the rest of the application reads and
' writes, plus the native entry points for a USB device. Because this is a Module, every Public
' member is shared and reachable from any code in the project without qualification, so the fields
' act as global variables whose values persist between calls. Code that reads a field only sees a
' meaningful value after other code has set it. The constants fall into three groups: index names
' for several byte tables, port and command codes for the GPIO interface, and a set of named
' 32-bit check values. The four DllImport functions take an Integer handle by reference, so the
' native side can update the caller's variable.
Option Explicit On
Imports System
Imports System.IO
Imports System.Runtime.InteropServices

Partial Module Module1

    Public ダンプ行 As ListViewItem
    ''' <summary>
    ''' Integer switches like this one start at 0 when the module is first used, so a test such as =
    ''' 1 is False until some code sets it.
    ''' </summary>
    Public DSK_PUT_SW As Integer
    Public FDS_GET_SW As Integer
    Public PRG変更OKSW As Integer '=1:許可
    Public 面数 As Integer
    ''' <summary>
    ''' Arrays declared with empty parentheses start as Nothing. They must be sized with ReDim or
    ''' assigned before they are indexed, or a NullReferenceException follows.
    ''' </summary>
    Public PRG_MAP_0_LST() As Byte
    Public PRG_MAP_X_LST() As Byte
    Public FdsSwitch As Integer
    Public FdsSwitch2 As Integer
    Public チートコードアドレス数 As Integer

    ''' <summary>
    ''' Low and high bytes of one 16-bit value. Combined as high * 256 + low, they give &amp;HE1 *
    ''' 256 + &amp;H8B = &amp;HE18B (57739).
    ''' </summary>
    Public Const DSK_NMI_ADR_L As Integer = &H8B
    Public Const DSK_NMI_ADR_H As Integer = &HE1

#Region "命令サイズリスト"
#End Region

#Region "管理プログラム書込コード関連"
    Public MNU_KNJ_LST As String '管理プログラム書込漢字列（表示用）
#End Region

#Region "ＥＸＥ表領域インディックス"
    ''' <summary>
    ''' These index names run from 0 to 7 without gaps, so a table indexed by them needs at least 8
    ''' elements.
    ''' </summary>
    Public Const EXE_MAP_NO As Integer = 0
    Public Const EXE_PRG_NO As Integer = 1
    Public Const EXE_NXT_NO As Integer = 2
    Public Const EXE_CHR_NO As Integer = 3
    Public Const EXE_SET_FG As Integer = 4
    ''' <summary>
    ''' EXE_MAX_NO is slot index 5, not a bound on the table. EXE_NMI_LL and EXE_NMI_HH sit after it
    ''' at 6 and 7.
    ''' </summary>
    Public Const EXE_MAX_NO As Integer = 5
    Public Const EXE_NMI_LL As Integer = 6
    Public Const EXE_NMI_HH As Integer = 7
#End Region

#Region "ＮＳＦヘダー表領域インディックス"
    ' ADR : ０ - ９ : 0x0 - 0x9
    Public Const NSF_MAP_NO As Integer = 0
    Public Const NSF_PRG_NO As Integer = 1
    Public Const NSF_SND_NO As Integer = 2          ' 曲数
    Public Const NSF_INT_NO As Integer = 3          ' 先頭曲
    ''' <summary>
    ''' Each address is kept as a low/high byte pair at adjacent indices. For example, &amp;H00 at
    ''' NSF_INT_AL and &amp;H80 at NSF_INT_AH give &amp;H80 * 256 + &amp;H00 = &amp;H8000.
    ''' </summary>
    Public Const NSF_INT_AL As Integer = 4          ' 実行時アドレス(下位)
    Public Const NSF_INT_AH As Integer = 5          ' 実行時アドレス(上位)
    Public Const NSF_PLY_AL As Integer = 6          ' 演奏時アドレス(下位)
    Public Const NSF_PLY_AH As Integer = 7          ' 演奏時アドレス(上位)
#End Region

    Public cmp_err_pos As Integer
    Public cmp_err_dat1 As Byte
    Public cmp_err_dat2 As Byte

#Region "ＬＯＤａｉｎｆ表領域インディックス"
    ''' <summary>
    ''' These indices start at 1, so slot 0 of a table indexed by them has no name here.
    ''' </summary>
    Public Const LOD_RAM_TYP As Integer = 1
    Public Const LOD_FIL_CTR As Integer = 2
    Public Const LOD_FNT_PUT_NO As Integer = 3
    Public Const LOD_LST_PRG_NO As Integer = 4     'ＬＯＤリスト件数
    Public Const LOD_NSF_SW As Integer = 5   'ＮＳＦ処理用追加分
#End Region

#Region "GPIO関連"
    ''' <summary>
    ''' GPFW_CPIPE and GPFW_DIR are both 0, so the value alone cannot tell which one was meant; only
    ''' the context of use separates them.
    ''' </summary>
    Public Const GPFW_CPIPE As Integer = 0
    Public Const GPFW_WPIPE As Integer = 1
    Public Const GPFW_RPIPE As Integer = 8
    ''' <summary>
    ''' GPFW_DIR and the codes after it are all multiples of 16, so they use only the upper four
    ''' bits. Every port index below fits in 0–15, so OR-ing a code with a port never overlaps. For
    ''' example, GPFW_WRITE (48) Or GPIO_P3 (3) = 51, and And &amp;HF0 / And &amp;H0F split the two
    ''' parts back out.
    ''' </summary>
    Public Const GPFW_DIR As Integer = 0
    Public Const GPFW_SET As Integer = 16
    Public Const GPFW_GET As Integer = 32
    Public Const GPFW_WRITE As Integer = 48
    Public Const GPFW_WRITE2 As Integer = 144
    Public Const GPFW_WRITE3 As Integer = 160
    Public Const GPFW_WRITEX As Integer = 176
    Public Const GPFW_READ As Integer = 64
    Public Const GPFW_BWRITE As Integer = 80
    Public Const GPFW_BREAD As Integer = 96
    Public Const GPFW_BUS As Integer = 240

    Public Const GPIO_P0 As Integer = 0
    Public Const GPIO_P1 As Integer = 1
    Public Const GPIO_P2 As Integer = 2
    Public Const GPIO_P3 As Integer = 3
    Public Const GPIO_P4 As Integer = 4
    Public Const GPIO_P5 As Integer = 5
    Public Const GPIO_P6 As Integer = 6
    Public Const GPIO_P7 As Integer = 7
    Public Const GPIO_P8 As Integer = 8
    Public Const GPIO_P9 As Integer = 9
    ''' <summary>
    ''' IndexA to IndexC continue the port numbering at 10–12. ALL_PORT is 15, the largest value
    ''' that still fits in four bits.
    ''' </summary>
    Public Const IndexA As Integer = 10
    Public Const IndexB As Integer = 11
    Public Const IndexC As Integer = 12
    Public Const ALL_PORT As Integer = 15

    ''' <summary>
    ''' The NES and SNES names map onto the same numbered ports: data on P0, address bytes on P1 and
    ''' P2, and control on P3. The SNES set adds P4, and both second data ports use P5. Changing a
    ''' GPIO_P constant therefore moves both sets of names at once.
    ''' </summary>
    Public Const NES_DATA_PORT As Integer = GPIO_P0
    Public Const NES_ADDR_L_PORT As Integer = GPIO_P1
    Public Const NES_ADDR_H_PORT As Integer = GPIO_P2
    Public Const NES_CTRL_PORT As Integer = GPIO_P3
    Public Const NES_DATA_PORT2 As Integer = GPIO_P5
    Public Const SNES_DATA_PORT As Integer = GPIO_P0
    Public Const SNES_ADDR_0_PORT As Integer = GPIO_P1
    Public Const SNES_ADDR_1_PORT As Integer = GPIO_P2
    Public Const SNES_CTRL_PORT As Integer = GPIO_P3
    Public Const SNES_ADDR_2_PORT As Integer = GPIO_P4
    Public Const SNES_DATA_2_PORT As Integer = GPIO_P5

    ''' <summary>
    ''' The read/write pairs differ by single bits. The two PRG_READ values differ only in bit 2
    ''' (&amp;H04), as do the two PRG_WRITE values. Each PRG write value is its read value with bit
    ''' 3 (&amp;H08) cleared. CHR_READ is &amp;HFF with bit 1 cleared, and CHR_WRITE is &amp;HFF
    ''' with bits 0 and 1 cleared.
    ''' </summary>
    Public Const PRG_READ_H As Integer = &HFB
    Public Const PRG_READ_L As Integer = &HFF
    Public Const PRG_WRITE_H As Integer = &HF3
    Public Const PRG_WRITE_L As Integer = &HF7
    Public Const CHR_READ As Integer = &HFD
    Public Const CHR_WRITE As Integer = &HFC

    ''' <summary>
    ''' Some of these share values: SFC_PRG_R and SFC_PRG_W_W are both 8, and SFC_RAM_W_HI and
    ''' SFC_RAM_W_IO are both 15. SFC_RAM_W_LO_W and SFC_RAM_W_HI_W equal the LO and HI values with
    ''' bit 3 cleared: 13 − 8 = 5 and 15 − 8 = 7.
    ''' </summary>
    Public Const SFC_PRG_R As Integer = 8
    Public Const SFC_PRG_W_W As Integer = 8
    Public Const SFC_RAM_W_LO As Integer = 13
    Public Const SFC_RAM_W_HI As Integer = 15
    Public Const SFC_RAM_W_IO As Integer = 15
    Public Const SFC_RAM_W_LO_W As Integer = 5
    Public Const SFC_RAM_W_HI_W As Integer = 7
#End Region

    ''' <summary>
    ''' This field has the same Integer type as the handle parameter of the DLL functions below, so
    ''' it can be passed to them by reference directly.
    ''' </summary>
    Public CUSB_HANDLE As Integer
    Public オープンＳＷ As Integer
    Public フルモード As Integer
    Public アドレス As Integer
    Public 信号線値 As Integer
    ''' <summary>
    ''' String fields start as Nothing. VB's &amp; and = operators treat that like an empty string,
    ''' but calling a member such as .Length on it throws.
    ''' </summary>
    Public 表示１６進文字列テーブル As String
    Public 表示文字列テーブル As String
    Public 表示内容 As String
    Public メッセージ As String
    Public ＮＳＦモード As Integer
    Public 実行時ロード As Integer
    Public フルファイル名 As String
    Public コンピュータ名 As String
    Public 実行Ｙサイズ As Integer
    Public 比率Ｙサイズ As Integer
    Public PRGサイズ As Integer             'PRG容量
    Public CHRサイズ As Integer             'CHR容量
    Public マッパー番号 As Integer
    Public max_bnk_no As Integer 'PRGバンク総数
    Public max_rom_no As Integer 'Character ROM総数
    Public max_ram_no As Integer 'ＲＡＭバンク総数
    Public NESタイトル名 As String
    Public 旧アドレス1 As Byte '転送中ロード保留分
    Public 旧アドレス2 As Byte '転送中ロード保留分
    Public nsf表示_sw As Integer '転送中ロード保留分
    ''' <summary>
    ''' As a Byte, this count is limited to 0–255. With VB's default overflow checking, arithmetic
    ''' that pushes it past 255 throws OverflowException.
    ''' </summary>
    Public RAMデータマップリスト数 As Byte
    Public RAMデータ使用バイト数 As Integer
    Public NSFRTN_REC() As Byte
    Public NSF_SND_CTR As Byte
    Public NSF_INT_CTR As Byte
    Public NSF_LOD_ADR As Integer
    Public NSF_INT_ADR As Integer
    Public NSF_PLY_ADR As Integer
    Public NSF_FIL_SIZ As Integer
    Public NSF_EXT_FLG As Integer
    Public NSF_LOD_ORG_ADR As Integer
    Public NSF_LOD_PFX_LEN As Integer
    Public NsfSwitch As Integer
    Public NsfBankSwitch As Integer
    Public NsfBankSwitch2 As Integer
    Public NSF_BNK_C000_SW As Integer
    Public NSF_SND_変更SW As Integer
    Public NSF_SND_変更件数 As Integer
    Public NSF_BNK_変更総件数 As Integer
    Public NSF_MSG_DSP_SW As Integer
    Public nsf表示XX As NSF表示
    Public XTMファイル名 As String
    Public XTR新規作成 As Integer
    Public ダンプ区分 As Integer
    Public 実行フォルダ名 As String
    Public 出力サイズ As Integer
    Public FSRフォルダー名 As String
    Public 圧縮制御文字 As Byte
    Public 停止制御文字 As Byte
    Public 全書込回数 As Integer
    Public 書込回数 As Integer

#Region "読込バッファ"

#End Region

#Region "セーブデータ表領域インディックス"
    Public SVXモードSW As Integer
    Public SVX選択リスト完了コード As Integer
    ''' <summary>
    ''' This is a single shared FileStream, so only one stream can be held here at a time. Assigning
    ''' a new stream without closing the old one leaves the old file handle open until the object is
    ''' collected.
    ''' </summary>
    Public SVX_HDL As FileStream
#End Region

#Region "ＢＺコード用「管理画面」検出・書込支援"
#End Region

    Public 漢字変換データ件数 As Integer
    Public メニューコード_データ件数 As Integer 'メニューコード件数
    Public PRG変更 As Byte
    Public バンクアドレス変更Ｈ As Byte
    Public 開始時刻 As Date
    Public プログレスＳＷ As Integer
    Public 変更オプション As Integer 'この値に応じ、按ボタン表示の排他制御を行う
    Public LIST1 As ListView
    Public LIST2 As ListView
    Public 書込中SW As Integer
    Public 書込中止SW As Integer
    Public 書込中止オブジェクト As Button
    ''' <summary>
    ''' Color is a structure, so this field holds a copy of a colour value rather than a link to any
    ''' control's current colour. Later changes to a button do not update it.
    ''' </summary>
    Public 書込中止オブジェクト色 As Color
    Public マルチカート作成中 As Integer
    Public カセットタイプ As String
    Public マッパータイプ As Integer
    Public 特殊カセット As Integer
    Public 初期設定完了2 As Integer
    Public NIN1_EXE_NO As Integer
    Public ＲＡＭタイプ As Byte
    Public キャラコード As Integer
    Public 履歴情報 As String
    ''' <summary>
    ''' Form references start as Nothing until they are assigned. Code that uses them earlier throws
    ''' NullReferenceException.
    ''' </summary>
    Public メイン_HDL As Form1
    Public マルチカート_HDL As マルチカート選択

    ''' <summary>
    ''' This field is a signed 32-bit Integer, so a check value at or above &amp;H80000000 is held
    ''' as a negative number. The same holds for the negative constants in the region below.
    ''' </summary>
    Public Crc As Integer 'チェックコード
    ''' <summary>
    ''' Unlike the Integer switches, this flag is a Boolean and starts as False.
    ''' </summary>
    Public フル書込モード_SW As Boolean
    Public ＮＭＩアドレス As Integer
    Public 速度率 As Integer '0:100%
    Public 終了要求フラグ As Integer


    Public メニュー行内容数 As Integer
    Public メニュー_画面名称 As String
    Public メニュー_ＲＡＭタイプ As String
    Public メニュー_PRGページ数計表示 As String
    Public メニュー_CHRページ数計表示 As String
    Public メニュー_NESファイル名入力 As String
    Public NIN1画面保存読込_完了コード As Integer
    Public Found4016Count As Integer
    Public Found4016XCount As Integer
    Public 空必要サイズ As Integer
    Public ファイル空アドレス位置 As Integer
    Public NES出力フラグ As Integer

#Region "CRCチェック"
    ''' <summary>
    ''' Values in this region are not all distinct: 1188851287 appears under two names. Equal
    ''' constants compare equal, so a Select Case over them takes the first matching branch, and a
    ''' lookup by value cannot tell those two names apart.
    ''' </summary>
    Public Const カルノフ As Integer = 799221123
    Public Const カルノフ２ As Integer = 427964357
    Public Const カプセル戦記 As Integer = 1188851287
    Public Const ＫＡＧＥ As Integer = 558435872
    Public Const スーパーマリオブラザーズ３ As Integer = -477701548
    Public Const スーパーマリオブラザーズ３ハック As Integer = 2079152991
    Public Const スーパーマリオブラザーズ３ハック日本語 As Integer = 1030137183
    Public Const ＦＣ原人 As Integer = 846380092
    Public Const ラディア戦記 As Integer = -1957053757
    Public Const 高橋名人の冒険島４ As Integer = -339973208
    Public Const 麻雀大戦 As Integer = -178462990
    Public Const Ｆ１サーキット As Integer = 609775853
    Public Const テクモスーパーボール As Integer = 1616248475
    Public Const カイの冒険 As Integer = 354720345
    Public Const ドラゴンスレイヤー４ As Integer = 812563422
    Public Const ワルキューレ改 As Integer = 1486136346
    Public Const ジャッキーチェン As Integer = -1709760174
    Public Const ジャンピンキッド As Integer = -1853088911
    Public Const スーパーチャイニーズ２ As Integer = 1202028483
    Public Const スーパー魂斗羅 As Integer = 196792207
    Public Const スターウォーズ As Integer = 2098434577
    Public Const ゾイドﾞ黙示録 As Integer = -1859421938
    Public Const CAPCOMバルセロナ９２ As Integer = 62667415
    Public Const Ｆ１センセーション As Integer = -888115383
    Public Const ＳＤガンダム_ガチャポン戦士２ As Integer = 1188851287
    Public Const からくり剣豪伝ムサシロード As Integer = 292567338
    Public Const ガンナック As Integer = -1598500080
    Public Const キャッスルクエスト As Integer = -873148938
    Public Const たいむゾーン As Integer = 226831407
    Public Const タイトーバスケットボール As Integer = 1306818494
    Public Const チキチキマシン猛レース As Integer = 2091198360
    Public Const どきどき遊園地 As Integer = -1096383771
    Public Const トップガン２ As Integer = -163472007
    Public Const トムとジェリー As Integer = 2054455384
    Public Const バッキーオヘア As Integer = -352564924
    Public Const バトルフォーミュラ As Integer = 1004699598
    Public Const バナナン王子の大冒険 As Integer = -1253507794
    Public Const ファジカルファイター As Integer = -1067729412
    Public Const ヘビーバレル As Integer = 252740017
    Public Const マックスウォリアｰ As Integer = 1872162069
    Public Const リトルマジック As Integer = -1735067802
    Public Const わんぱくコックンのグルメワールド As Integer = -1377758911
    Public Const 究極タイガー As Integer = 1083011803
    Public Const 高橋名人の冒険島２ As Integer = -1963015281
    Public Const 恐竜戦隊ジュウレンジャー As Integer = -2122515817
    Public Const 高橋名人の冒険島３ As Integer = 2063081546
    Public Const 三つ目がとおる As Integer = 957219616
    Public Const 大工の源さん１ As Integer = -1752648046
    Public Const 超人狼戦記ウォーウルフ As Integer = -676758728
    Public Const 特救指令ソルブレイン As Integer = 175597547
    Public Const 忍者龍剣伝２ As Integer = -557931098
    Public Const 忍者龍剣伝３ As Integer = -1426167396
    Public Const 夢ペンギン物語 As Integer = 654261922
    Public Const 夢ペンギン物語1 As Integer = 346521240
    Public Const ブライファイター As Integer = 1062882768
    Public Const テクモワールドカップサッカー As Integer = 586271390
    Public Const クラックス As Integer = -268506560
    Public Const JuJu伝説 As Integer = 196018640
    Public Const うしおととら As Integer = -28419311

    Public Const グレイトバトルサイバー As Integer = 933516591
    Public Const 星のカービイ As Integer = 1824926726
    Public Const ムーンクリスタル As Integer = -1519772720
    Public Const サマーカーニバル９２烈火 As Integer = 309240992
    Public Const 暴れん坊天狗 As Integer = 1161553171
    Public Const ドラゴンスレイヤーⅣMSX2 As Integer = -230319369

    Public Const テトラスター As Integer = -1354840911

    Public Const キラキラスターナイト２ As Integer = -1879430351

    Public Const さんまの名探偵 As Integer = 1643734080

    Public Const スーパーチャイニーズ１ As Integer = 1372046954

    Public Const アドベンチャーズオブロロ１ As Integer = -184850979

    Public Const スカイキッド As Integer = -1862621672

    Public Const バベルの塔 As Integer = -1986396057
    Public Const ファミリージョッキー As Integer = -1401554739

    Public Const スーパーゼビウス As Integer = 2089107513

    Public Const マッピーランド As Integer = 364801624
    Public Const ワギャンランド１ As Integer = -1332218287
    Public Const 時空勇伝デビアス As Integer = -105593047
    Public Const ファミリーマージャン２ As Integer = 987786521

    Public Const ワルキューレの冒険 As Integer = 2088416654

    Public Const バブルボブル２ As Integer = -865752189

    'map03 TMP_DAT
    Public Const ドンドコドン１ As Integer = 1506610225
    Public Const ドンドコドン２ As Integer = 1237863246

    'map18
    Public Const インセクターＸ As Integer = -1491323822

    'map30
    Public Const フリントストーン As Integer = 1417571521
    Public Const ジェットソン As Integer = 1673234101

    'map86 'TMP_DAT,COIN_DAT
    Public Const キャプテンセイバー As Integer = 539882135

    Public Const スターウォーズ_ビクター As Integer = -1977080645
    Public Const スプラッターハウス As Integer = -697936369
    Public Const トップストライカー As Integer = -1842931700
    Public Const ドラゴンニンジャ As Integer = -72776125

    Public Const ファミスタ９３ As Integer = 1694716919
    Public Const ファミスタ９４ As Integer = 960540921


    'FSC152用

    Public Const ローリングサンダー As Integer = 1038795523

    Public Const 究極ハリキリスタジアム１ As Integer = 1712445683
    Public Const 究極ハリキリスタジアム８８ As Integer = 1816366002

    Public Const タイトーグランプリ As Integer = 392330571

    Public Const ドラゴンスプリット As Integer = 1647437535
    Public Const ワイワイワールド２ As Integer = -1308510942
    Public Const グラディウス２ As Integer = -954381081
    Public Const レーサーミニ四駆 As Integer = -1561948760
    Public Const バイオミラクルぼくってウパ As Integer = 196969983

    Public Const TMNT１ As Integer = -361446009
    Public Const TMNT２ As Integer = 1602407293
    Public Const サムライスプリッツ２ As Integer = 1934331858

    Public Const クライシスフォース As Integer = -1722285260
    Public Const タイニートゥーンアドベンチャーズ１ As Integer = 2144089098
    Public Const パロディウスだ As Integer = -456201519
    Public Const ぼくドラキュラくん As Integer = -1820768716
    Public Const グラディウスIIA As Integer = 1546578289

    Public Const おぼっちゃまくん As Integer = 166657507
    Public Const けろけろけろっぴの大冒険２ As Integer = 222608076
    Public Const シェラザード As Integer = -1546281118
    Public Const ステッドＳＴＥＤ As Integer = 857054892
    Public Const ファイナルミション As Integer = 126240541
    Public Const ファミコン名人戦 As Integer = 2111317844
    Public Const ファミコン名人戦1 As Integer = 1946976520
    Public Const 悪魔城ドラキュラⅡ As Integer = -746144936
    Public Const 里見八犬伝 As Integer = 728572999
    Public Const フック As Integer = -615442077
    Public Const 飛龍の拳スペシャル As Integer = 950020471

    Public Const ファイナルファンタジー１２ As Integer = -917148874
    Public Const ドラゴンクエスト４ As Integer = 127201957
    Public Const 忍者らホイ As Integer = -823818885

    Public Const アイドル八犬伝 As Integer = 1688690317
    Public Const ギミック As Integer = 652087837
    Public Const ギミック2 As Integer = -1428701759
    Public Const グレムリン２ As Integer = 301762182
    Public Const ダイナマイトバットマン As Integer = -1389842698
    Public Const ドッジ弾平１ As Integer = -1689320443
    Public Const へべれけ As Integer = 1893775320

#End Region

    Public mod_adr_lst_ctr As Integer
    Public パレットRGB() As Byte 'パレット SFC時にのみ使用
    Public 処理対象ファイル名 As String 'CRCテーブラー起動時の処理に使用する
    Public CRCSET_CTR As Integer

    ''' <summary>
    ''' Being Private inside a Partial Module, this field is visible to every partial declaration of
    ''' Module1 but to no other code. It starts as Nothing.
    ''' </summary>
    Private player As System.Media.SoundPlayer

#Region "USB通信関連"
    ''' <summary>
    ''' ExactSpelling makes the runtime look up exactly this entry name, with no A/W suffix search.
    ''' SetLastError lets a caller read the native error with Marshal.GetLastWin32Error right after
    ''' the call. The handle goes ByRef, so the native side can write into the caller's variable.
    ''' The two Byte arrays are passed as pointers to their first elements, so they must be
    ''' allocated before the call.
    ''' </summary>
    <DllImport("DLL_Pic32USB.DLL", EntryPoint:=("DLL_Pic32USB_INIT"), _
        SetLastError:=True, CharSet:=CharSet.Ansi, _
        ExactSpelling:=True)> _
           Public Function DLL_USB_INIT(ByRef handle As Integer, ByVal Msg() As Byte, ByVal ver_nam() As Byte) As Integer
    End Function

    ''' <summary>
    ''' The handle is passed ByRef here too, so the native code can also change the caller's
    ''' variable.
    ''' </summary>
    <DllImport("DLL_Pic32USB.DLL", EntryPoint:=("DLL_Pic32USB_CLOSE"), _
        SetLastError:=True, CharSet:=CharSet.Ansi, _
        ExactSpelling:=True)> _
           Public Function DLL_USB_CLOSE(ByRef handle As Integer) As Integer
    End Function

    ''' <summary>
    ''' The native side receives buf only as a pointer plus len, so len must not exceed buf.Length.
    ''' A Byte array is blittable and pinned for the call, so bytes the native side stores in it
    ''' appear directly in the caller's array.
    ''' </summary>
    <DllImport("DLL_Pic32USB.DLL", EntryPoint:=("DLL_Pic32USB_BULK_READ"), _
        SetLastError:=True, CharSet:=CharSet.Ansi, _
        ExactSpelling:=True)> _
           Public Function DLL_USB_BULK_READ(ByRef handle As Integer, ByVal pipe_code As Integer, ByVal buf() As Byte, ByVal len As Integer) As Integer
    End Function

    ''' <summary>
    ''' This has the same buffer contract as BULK_READ: the native side gets len bytes starting at
    ''' buf(0), so len must be at most buf.Length.
    ''' </summary>
    <DllImport("DLL_Pic32USB.DLL", EntryPoint:=("DLL_Pic32USB_BULK_WRITE"), _
        SetLastError:=True, CharSet:=CharSet.Ansi, _
        ExactSpelling:=True)> _
           Public Function DLL_USB_BULK_WRITE(ByRef handle As Integer, ByVal pipe_code As Integer, ByVal buf() As Byte, ByVal len As Integer) As Integer
    End Function
#End Region
End Module
