' Builds the cheat and menu support for an NES multicart form: it draws glyphs for the menu, turns
' XTR cheat lists into small code stubs kept in a shared RAM data pool, and saves or restores the
' menu rows. XTM処理 reads one game's XTR file, builds a stub that writes each cheat value and then
' jumps on to the game's previous target, and appends the stub to RAMデータ with an entry in the
' RAMデータ lists. C000_LST_ADD later copies every stub registered for a mapper into one 1KB block of
' C000_REC. The two menu routines pass rows through shared tab-joined strings, so reading must
' come before the save and load dialog, and writing after it.
Imports System.Text
Imports System.IO

Partial Public Class マルチカート選択
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Puts the 8-byte glyph for one character into フォントビット and returns 0, or returns -1 for a code
    ''' below &amp;HFF. Characters registered in the menu code list take their glyph from ユーザフォント;
    ''' all others take it from MISAKi2, found by the character's two-byte code.
    ''' </summary>
    Function ＵＮＩコードからＳＪＩＳに変換(ByVal 文字 As String) As Integer

        Dim 戻り As Integer
        Dim 文字列 As String
        Dim カウンタ As Integer
        Dim 文字数 As Integer
        Dim UNI16進 As String
        Dim 文字コード As Integer
        Dim 文字1 As Integer
        Dim 文字2 As Integer
        Dim オフセット As Integer


        Dim 文字テーブル(5) As String
        文字テーブル(0) = "亜"
        文字テーブル(1) = "案"
        文字テーブル(2) = "同"
        文字テーブル(3) = "a"
        文字テーブル(4) = "b"
        文字テーブル(5) = "c"

        ' Asc gives the character's code in the system ANSI code page, and a two-byte code can
        ' come back negative. The mask on the next line turns it into an unsigned 16-bit value.
        UNI16進 = Hex((Asc(文字)))


        文字コード = Asc(文字) And &HFFFF

        If 文字コード < &HFF Then
            Return -1
        End If

        文字1 = (文字コード >> 8) And &HFF
        文字2 = (文字コード And &HFF)

        ' A registered character wins over the built-in font. Its glyph starts at its hex index
        ' times 16 in ユーザフォント, and only the first 8 bytes are copied.
        If メニューコード_データ件数 <> 0 Then
            For カウンタ = 0 To (メニューコード_データ件数 - 1)

                If メニューコード_漢字データ(カウンタ) = 文字 Then
                    オフセット = メニューコード_16進データ(カウンタ) * 16
                    MemCopy2(ユーザフォント, オフセット, フォントビット, 0, 8)

                    Return 0
                End If
            Next カウンタ
        End If


        ' Each lead byte owns a row of 192 glyphs. Codes from &HE040 up restart the rows at lead
        ' byte 224 and are placed &H1740 glyphs further on.
        If 文字コード < &HE040 Then
            オフセット = (文字1 - 129) * 192

        Else
            オフセット = (文字1 - 224) * 192
            オフセット += &H1740  ' 全角文字

        End If


        ' The trail byte runs 40-7E to glyphs 0-62 and 80-9E to 63-93, skipping 7F. From 9F on,
        ' glyphs start at 96. For example, &H889F gives (136-129)*192 + 96 = 1440, and times 8
        ' that is byte 11520.
        If 文字2 < &H7F Then
            オフセット += (文字2 - 64)

        End If

        If 文字2 >= &H80 And 文字2 <= &H9E Then
            オフセット += (文字2 - 65)

        End If

        If 文字2 > &H9E Then
            オフセット += 95 + 1
            オフセット += (文字2 - &H9F)
        End If


        オフセット *= 8 ' 8バイトが１キャラクタ


        MemCopy2(FieldDefinitions.MISAKi2, オフセット, フォントビット, 0, 8)

        UNI16進 = Hex(文字コード)

        Return 0

    End Function


    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button1.Click

        Dim 履歴 As New 履歴表示

        履歴.Show()

    End Sub

    Private Sub ユーザ設定ボタン_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles ユーザ設定ボタン.Click

        ' ShowDialog で開いた画面は閉じても破棄されないので、既定インスタンスに色番号が残る
        ユーザ設定.ShowDialog()

    End Sub


    ''' <summary>
    ''' Returns -1 when the game has no XTR file or no usable lines, and 0 otherwise. The stub takes
    ''' 7 + 5 per cheat + 5 bytes. With two cheats that is 7+10+5 = 22 bytes.
    ''' </summary>
    Private Function XTM処理(ByVal ファイル名 As String, ByVal マッパー番号 As Integer, ByVal ファイル順番番号 As Integer) As Integer

        Dim チート情報(32, 4) As Byte
        Dim ｽﾀｯｸ情報(32) As Integer
        Dim ｽﾀｯｸ(256) As Byte
        Dim ｶｸﾆﾝ(256) As Byte

        Dim 処理アドレス As Integer
        Dim XTRﾌｧｲﾙ内容 As StreamReader
        Dim XTRﾌｧｲﾙ名前 As String
        Dim 記録情報 As String
        Dim X As Integer
        Dim ﾎﾟｲﾝﾀ As Integer
        Dim 内容階層 As Integer

        Dim チート数 As Integer
        Dim ワークアドレス As Integer
        Dim 一時記録(4 * (7 + 33 * 5 + 5)) As Byte
        Dim 最小アドレス As Integer
        Dim 消費バイト数 As Integer

        Dim データ位置 As Integer
        Dim 処理位置 As Integer
        Dim 実行ステータス As Integer

        Dim 改行文 As String
        Dim 文頭スペース廃止 As String
        Dim カットデータ() As String
        Dim 変数アドレス As Integer

        Dim ワークオフセット As Integer
        Dim 記録長 As Integer
        Dim オフセット調整 As Integer
        Dim コードデータ() As Byte
        Dim 記録コード長 As Integer

        Dim チートバイト数 As Integer
        Dim 割り当てアドレス1 As Integer
        Dim 割り当てアドレス2 As Integer

        Dim 記録アドレス1 As Integer
        Dim 記録アドレス2 As Integer

        Dim 移動長 As Integer
        Dim RAM展開 As Integer


        ' The XTR name is the game file name with its last three characters replaced by "XTR".
        XTRﾌｧｲﾙ名前 = Mid(ファイル名, 1, ファイル名.Length - 3) & "XTR"

        If System.IO.File.Exists(XTRﾌｧｲﾙ名前) = False Then Return -1

        XTRﾌｧｲﾙ内容 = New StreamReader(XTRﾌｧｲﾙ名前, Encoding.Default)
        記録情報 = String.Empty
        X = 0

        'XTRファイル内容を理解できるものだけを読み込むルーチン

        While XTRﾌｧｲﾙ内容.Peek() >= 0 AndAlso X <= UBound(ｽﾀｯｸ情報)
            記録情報 = XTRﾌｧｲﾙ内容.ReadLine()

            If 記録情報.Length() < 2 Then
                GoTo スキップ
            End If

            記録情報 = Trim(記録情報)
            ' Lines starting with any of these marker characters are skipped. This includes "*",
            ' which is the prefix the cheat log writes.
            If Mid(記録情報, 1, 1) = "*" Or
               Mid(記録情報, 1, 1) = ";" Or
               Mid(記録情報, 1, 1) = "'" Or
               Mid(記録情報, 1, 1) = "-" Or
               Mid(記録情報, 1, 1) = "#" Or
               Mid(記録情報, 1, 1) = Chr(34) Or
               Mid(記録情報, 1, 1) = "/" Then


                GoTo スキップ
            End If

            ﾎﾟｲﾝﾀ = 1

            記録情報 = Trim(記録情報)
            カットデータ = Split(記録情報, " ", , vbTextCompare)

            ｽﾀｯｸ情報(X) = "&H" & Trim(カットデータ(0))

            Do
                If ﾎﾟｲﾝﾀ > UBound(カットデータ) Then GoTo スキップ
                If Trim(カットデータ(ﾎﾟｲﾝﾀ)) = " " Or Trim(カットデータ(ﾎﾟｲﾝﾀ)) = "" Then
                    ﾎﾟｲﾝﾀ += 1
                Else
                    Exit Do
                End If
            Loop


            チート情報(X, 0) = "&H" & Trim(カットデータ(ﾎﾟｲﾝﾀ))

            ' 実行完了チート情報、置き場

            Call チート実行情報ファイルの保存(XTRﾌｧｲﾙ名前, 記録情報)


            X += 1

            ' チート情報()へのデータの登録が終わった
スキップ:
        End While


        XTRﾌｧｲﾙ内容.Close()

        'チート情報()の登録が無ければ、チートなしとリターンバックする

        If X = 0 Then Return -1

        ' コードサイズの計算

        割り当てアドレス2 = 8 * 1024

        ' The window size depends on the mapper: 32KB, 16KB or an 8KB default, and never more than
        ' the PRG size.
        If マッパー番号 = 0 Or
           マッパー番号 = 3 Or
           マッパー番号 = 87 Or
           マッパー番号 = 184 Then

            割り当てアドレス2 = 32 * 1024

        End If

        If マッパー番号 = 1 Or
           マッパー番号 = 2 Or
           マッパー番号 = 16 Or
           マッパー番号 = 23 Or
           マッパー番号 = 70 Then

            割り当てアドレス2 = 16 * 1024

        End If

        If PRGサイズ < 割り当てアドレス2 Then
            割り当てアドレス2 = PRGサイズ

        End If


        '------------------------------------------------
        ' ROM書込みモードとRAM展開モードの各判定

        RAM展開 = 0
        チートバイト数 = 7 + (X * 5) + 5

        MemSet(ｶｸﾆﾝ, &HFF, チートバイト数)

        ' RAM展開 is set to 1 here, so the RAM branches below are the ones that run.
        RAM展開 = 1   ' 1ならＲＡＭ、0ならＲＯＭモード

        ワークオフセット = 0
        一時記録(ワークオフセット + 0) = &H8
        一時記録(ワークオフセット + 1) = &H48
        一時記録(ワークオフセット + 2) = &H20
        一時記録(ワークオフセット + 3) = &HC0
        一時記録(ワークオフセット + 4) = &H5F
        一時記録(ワークオフセット + 5) = &HF0
        一時記録(ワークオフセット + 6) = X * 5

        ワークオフセット += 7

        For 内部カウンタ = 0 To X - 1

            一時記録(ワークオフセット + 0) = &HA9
            一時記録(ワークオフセット + 1) = チート情報(内部カウンタ, 0)
            一時記録(ワークオフセット + 2) = &H8D
            一時記録(ワークオフセット + 3) = ｽﾀｯｸ情報(内部カウンタ) And &HFF
            一時記録(ワークオフセット + 4) = (ｽﾀｯｸ情報(内部カウンタ) >> 8) And &HFF
            ワークオフセット += 5
        Next 内部カウンタ

        一時記録(ワークオフセット + 0) = &H68
        一時記録(ワークオフセット + 1) = &H28

        ワークオフセット += 2

        一時記録(ワークオフセット) = 76 ' JMP

        ' The closing JMP goes to a fixed address for mapper 20. For other mappers it takes the
        ' two bytes six and five from the end of PRG, which the RAM path then points at this stub,
        ' so the stub chains on to the old target.
        If マッパー番号 = 20 Then
            一時記録(ワークオフセット + 1) = &H8B
            一時記録(ワークオフセット + 2) = &HE1
        Else
            一時記録(ワークオフセット + 1) = WRKデータ(PRGサイズ - 6)
            一時記録(ワークオフセット + 2) = WRKデータ(PRGサイズ - 5)
        End If

        ワークオフセット += 3

        処理アドレス = &H10000 - 割り当てアドレス2 + (ワークアドレス - PRGサイズ) + 割り当てアドレス2

        If RAM展開 = 0 Then

            WRKデータ(PRGサイズ - 6) = 処理アドレス And &HFF
            WRKデータ(PRGサイズ - 5) = (処理アドレス >> 8) And &HFF

            LIST_MSG("チートコード情報-ＲＯＭモード" & vbCrLf & vbCrLf & "ファイル名:" & ファイル名 & vbCrLf & vbCrLf & " ワークＲＯＭ変更位置:" & Hex(ワークアドレス))

        Else


            処理アドレス = RAMマッパー毎開始アドレス(マッパー番号)
            処理アドレス -= 7 + (X * 5) + 5

            オフセット調整 = 7 + (X * 5) + 5

            If マッパー番号 <> 20 Then
                WRKデータ(PRGサイズ - 6) = 処理アドレス And &HFF
                WRKデータ(PRGサイズ - 5) = (処理アドレス >> 8) And &HFF
            End If

            ' Four copies of the stub are laid back to back. For each further 32KB bank, the
            ' bank's own pair of bytes (at 6 and 5 from its end) is moved to the copy n
            ' stub-lengths lower, and its old value goes into that copy's JMP operand. If the stub
            ' is L bytes and starts at A, the bank ending at PRG-&H8000 jumps to A-L, which is
            ' copy 2 at offset 2L.
            If (マッパー番号 = 66 Or マッパー番号 = 113) And PRGサイズ > &H8000 Then
                'RAM展開用の処理ルーチンを、各ブロック先頭にコピー 

                移動長 = オフセット調整
                MemCopy2(一時記録, 0, 一時記録, オフセット調整 * 1, オフセット調整) ' ２バンク目
                MemCopy2(一時記録, 0, 一時記録, オフセット調整 * 2, オフセット調整) ' ３バンク目
                MemCopy2(一時記録, 0, 一時記録, オフセット調整 * 3, オフセット調整) ' ４バンク目

                If PRGサイズ > &H8000 Then
                    記録アドレス1 = WRKデータ(PRGサイズ - &H8000 - 6)
                    記録アドレス2 = WRKデータ(PRGサイズ - &H8000 - 5)

                    WRKデータ(PRGサイズ - &H8000 - 6) = (処理アドレス - (オフセット調整 * 1)) And &HFF    ' 代理　RTSアドレス
                    WRKデータ(PRGサイズ - &H8000 - 5) = ((処理アドレス - (オフセット調整 * 1)) >> 8) And &HFF

                    一時記録((オフセット調整) * 3 - 2) = 記録アドレス1
                    一時記録((オフセット調整) * 3 - 1) = 記録アドレス2
                End If

                If PRGサイズ > &H10000 Then
                    記録アドレス1 = WRKデータ(PRGサイズ - &H10000 - 6)
                    記録アドレス2 = WRKデータ(PRGサイズ - &H10000 - 5)

                    WRKデータ(PRGサイズ - &H10000 - 6) = (処理アドレス - (オフセット調整 * 2)) And &HFF ' 代理　RTSアドレス
                    WRKデータ(PRGサイズ - &H10000 - 5) = ((処理アドレス - (オフセット調整 * 2)) >> 8) And &HFF

                    一時記録((オフセット調整) * 2 - 2) = 記録アドレス1
                    一時記録((オフセット調整) * 2 - 1) = 記録アドレス2
                End If

                If PRGサイズ > &H18000 Then
                    記録アドレス1 = WRKデータ(PRGサイズ - &H18000 - 6)
                    記録アドレス2 = WRKデータ(PRGサイズ - &H18000 - 5)

                    WRKデータ(PRGサイズ - &H18000 - 6) = (処理アドレス - (オフセット調整 * 3)) And &HFF    ' 代理　RTSアドレス
                    WRKデータ(PRGサイズ - &H18000 - 5) = ((処理アドレス - (オフセット調整 * 3)) >> 8) And &HFF

                    一時記録((オフセット調整) * 1 - 2) = 記録アドレス1
                    一時記録((オフセット調整) * 1 - 1) = 記録アドレス2
                End If

                処理アドレス -= (オフセット調整 * 3)

                オフセット調整 += (オフセット調整 * 3)

            End If

            ' Mapper 20's pair of bytes is left alone; its stub address is recorded in the NIN1
            ' address list instead.
            If マッパー番号 = 20 Then
                チートコードアドレスリスト(NIN1_EXE_NO) = 処理アドレス
                チートコードアドレス数 += 1
            End If

            LIST_MSG("チートコード情報-ＲＡＭモード" & vbCrLf &
                     vbCrLf &
                     "ファイル名:" & ファイル名 & vbCrLf &
                     vbCrLf &
                     " ワークＲＡＭ変更位置:" & Hex(処理アドレス))

        End If


        If RAM展開 = 0 Then

            ' チートコードデータをワークＲＯＭに書込み

            MemCopy2(一時記録, 0, WRKデータ, ワークアドレス, チートバイト数) 'WRK区書込み

        End If

        ' Each entry records the mapper id (converted with the file's order number), the stub's
        ' offset in RAMデータ, its load address and its length. The stub is then appended to the
        ' pool.
        If RAM展開 = 1 Then

            ' データ情報を出力

            RAMデータマッパー番号リスト(RAMデータマップリスト数) = 内部マッパー番号変換処理(マッパー番号, ファイル順番番号)
            RAMデータ開始アドレス１(RAMデータマップリスト数) = RAMデータ使用バイト数
            RAMデータ開始アドレス２(RAMデータマップリスト数) = 処理アドレス
            RAMデータ割り当て長(RAMデータマップリスト数) = オフセット調整

            MemCopy2(一時記録, 0, RAMデータ, RAMデータ使用バイト数, オフセット調整)

            RAMデータ使用バイト数 += オフセット調整
            RAMマッパー毎開始アドレス(マッパー番号) = 処理アドレス
            RAMデータマップリスト数 += 1

        End If

        Return 0

    End Function

    ''' <summary>
    ''' Has 8 slots (the eight 1KB blocks of C000_REC), with &amp;HFF marking a free one. A mapper already listed, or a full list,
    ''' leaves everything unchanged. It always returns 0.
    ''' </summary>
    Private Function C000_LST_ADD(ByVal マッパー番号 As Integer) As Integer
        Dim i As Integer

        ' The mapper check comes before the free-slot check within each slot. A mapper already in
        ' a slot is found only if that slot comes before the first free one.
        For ブロック = 0 To 7
            If C000_MAP_LST(ブロック) = マッパー番号 Then
                Return 0 '追加済み

            End If

            If C000_MAP_LST(ブロック) = &HFF Then
                C000_MAP_LST(ブロック) = マッパー番号
                ' データーベースを収得
                For i = 0 To RAMデータマップリスト数 - 1

                    ' Stubs are placed by load address minus &H5C00, so a load address of &H5FEA
                    ' lands at offset &H3EA of C000_WRK.
                    If マッパー番号 = RAMデータマッパー番号リスト(i) Then MemCopy2(RAMデータ, RAMデータ開始アドレス１(i), C000_WRK, RAMデータ開始アドレス２(i) - &H5C00, RAMデータ割り当て長(i))

                Next i

                MemCopy2(C000_WRK, 0, C000_REC, 1024 * ブロック, 1024)

                Return 0

            End If
        Next ブロック

        Return 0

    End Function

    Private Sub ＸＴＲファイルの編集_ToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                             ByVal e As System.EventArgs) _
                                                             Handles ＸＴＲファイルの編集ToolStripMenuItem.Click

        Dim ﾏｳｽ位置 As Point
        Dim 仮 As Point
        Dim XTRﾌﾙﾌｧｲﾙ名 As String


        Dim 内容対応番号 As Integer
        Dim ｶｰｿﾙ位置 As Point
        Dim 位置X As Integer
        Dim 位置Y As Integer
        Dim 位置補正X
        Dim 位置補正Y
        Dim 対応戻り As Integer

        ' The row index comes from the cursor's Y position in the form plus the vertical scroll,
        ' minus 120, in steps of 20 pixels. For example, Y=185 with no scroll gives (185-120)\20 =
        ' 3.
        If マルチカート作成中 = 0 Then Exit Sub

        ﾏｳｽ位置 = MousePosition
        仮 = Me.ContextMenuStrip1.SourceControl.PointToClient(ﾏｳｽ位置)

        ｶｰｿﾙ位置 = Cursor.Position
        ｶｰｿﾙ位置 = Me.PointToClient(ｶｰｿﾙ位置)

        位置X = ｶｰｿﾙ位置.X

        位置Y = ｶｰｿﾙ位置.Y
        位置補正X = Panel2.AutoScrollPosition.X * -1 And &HFFFFFF00
        位置補正Y = Panel2.AutoScrollPosition.Y
        If 位置補正Y < 0 Then 位置補正Y = 位置補正Y * -1
        位置Y += 位置補正Y

        内容対応番号 = (位置Y - 120) \ 20

        Console.WriteLine(内容対応番号)

        XTRﾌﾙﾌｧｲﾙ名 = 選択ファイル名(内容対応番号).Text

        If XTRﾌﾙﾌｧｲﾙ名 = "" Then Exit Sub

        XTMファイル名 = Mid(XTRﾌﾙﾌｧｲﾙ名, 1, XTRﾌﾙﾌｧｲﾙ名.Length - 3) & "XTR"
        ' The form-level XTMファイル名 and XTR新規作成 are set before the editor opens. XTR新規作成 becomes 1
        ' only when the file is missing and the user chose Yes.
        XTR新規作成 = 0

        If System.IO.File.Exists(XTMファイル名) = False Then

            対応戻り = MessageBox.Show("「" & XTRﾌﾙﾌｧｲﾙ名 & "」のXTRファイルがありません。" & vbCrLf & vbCrLf & "新規作成しますか？", "XTRファイルの新規作成", MessageBoxButtons.YesNo)

            If 対応戻り = DialogResult.No Then Exit Sub
            XTR新規作成 = 1
        End If

        XTR編集.Show()
    End Sub

    Private Sub ファイルフォルダの表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ファイルフォルダの表示ToolStripMenuItem.Click

        Dim ﾏｳｽ位置 As Point
        Dim 仮 As Point
        Dim 内容対応番号 As Integer
        Dim ｶｰｿﾙ位置 As Point
        Dim XTRﾌﾙﾌｧｲﾙ名 As String
        Dim XTRﾌｧｲﾙ名 As String
        Dim XTRﾌｧｲﾙフォルダ名 As String


        Dim 位置X As Integer
        Dim 位置Y As Integer
        Dim 位置補正X
        Dim 位置補正Y

        If マルチカート作成中 = 0 Then Exit Sub

        ﾏｳｽ位置 = MousePosition
        仮 = Me.ContextMenuStrip1.SourceControl.PointToClient(ﾏｳｽ位置)

        ｶｰｿﾙ位置 = Cursor.Position
        ｶｰｿﾙ位置 = Me.PointToClient(ｶｰｿﾙ位置)

        位置X = ｶｰｿﾙ位置.X

        位置Y = ｶｰｿﾙ位置.Y

        位置補正X = Panel2.AutoScrollPosition.X * -1 And &HFFFFFF00
        位置補正Y = Panel2.AutoScrollPosition.Y

        If 位置補正Y < 0 Then 位置補正Y = 位置補正Y * -1

        位置Y += 位置補正Y


        内容対応番号 = (位置Y - 140) \ 20

        XTRﾌﾙﾌｧｲﾙ名 = 選択ファイル名(内容対応番号).Text

        If XTRﾌﾙﾌｧｲﾙ名 = "" Then Exit Sub

        XTRﾌｧｲﾙフォルダ名 = Path.GetDirectoryName(XTRﾌﾙﾌｧｲﾙ名)

        System.Diagnostics.Process.Start(XTRﾌｧｲﾙフォルダ名)


    End Sub


    ''' <summary>
    ''' Appends two lines to "チート実行情報.txt" in the run folder: "*" with the XTR base name, then the
    ''' raw cheat line. A write failure is only printed to the console.
    ''' </summary>
    Private Sub チート実行情報ファイルの保存(ByVal ＸＴＲフルファイル名 As String, ByVal チート内容 As String)
        Dim XTRファイル As String
        Dim XTRファイル名 As String

        XTRファイル = 実行フォルダ名 & "\" & "チート実行情報" & ".txt"
        XTRファイル名 = Path.GetFileNameWithoutExtension(ＸＴＲフルファイル名)

        Try
            Dim ストリームライタ As StreamWriter

            ストリームライタ = New StreamWriter(XTRファイル, True, Encoding.Default)
            ストリームライタ.WriteLine("*" & XTRファイル名)
            ストリームライタ.WriteLine(チート内容)
            ストリームライタ.Flush()
            ストリームライタ.Close()


        Catch ex As Exception
            Console.WriteLine("ファイルに書込めません:")
            Console.WriteLine(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Snapshots the four summary fields and every row into shared strings. Each row with a PRG
    ''' label becomes eight tab-terminated fields: six labels, then the PRG and CHR sizes read from
    ''' the file header.
    ''' </summary>
    Public Sub メニュー一覧からの読み取り()
        Dim NESヘッダーデータ(15) As Byte
        Dim NESファイルストリーム As FileStream
        Dim 行内容 As String
        ' These local strings shadow the class-level PRG size, so the size used by XTM処理 is not
        ' changed here.
        Dim PRGサイズ As String
        Dim CHRサイズ As String
        Dim ファイルチェック As Integer
        Dim チェック結果 As Boolean
        Dim フルファイル名 As String
        Dim マッパータイプ As Integer

        メニュー_ＲＡＭタイプ = Me.ＲＡＭカセットタイプ表示.Text   ' ＲＡＭカセットのタイプ
        メニュー_PRGページ数計表示 = Me.PRGページ数計表示.Text
        メニュー_CHRページ数計表示 = Me.CHRページ数計表示.Text
        メニュー_NESファイル名入力 = Me.NESファイル名入力.Text


        メニュー行内容数 = 0

        For loop1 = 0 To 最大作成テーブル数 - 1
            メニュー行内容(loop1) = ""
        Next

        For 内部カウンタ = 0 To 最大作成テーブル数 - 1

            ' Rows with an empty PRG label are skipped. Saved lines keep their row index, and the
            ' count runs up to the last filled row.
            If PRGページ数表示(内部カウンタ).Text = "" Then GoTo スキップ1


            行内容 = ""
            行内容 += 選択番号(内部カウンタ).Text & vbTab
            行内容 += 表示タイトル名(内部カウンタ).Text & vbTab
            行内容 += PRGページ数表示(内部カウンタ).Text & vbTab
            行内容 += CHRページ数表示(内部カウンタ).Text & vbTab
            行内容 += 選択ファイル名(内部カウンタ).Text & vbTab
            行内容 += マッパ表示(内部カウンタ).Text & vbTab

            フルファイル名 = 選択ファイル名(内部カウンタ).Text

            ' When the file is missing, both size fields stay empty but the row is still saved.
            If System.IO.File.Exists(フルファイル名) = False Then

                PRGサイズ = ""
                CHRサイズ = ""
                GoTo スキップ2
            End If


            NESファイルストリーム = New FileStream(フルファイル名, FileMode.Open, FileAccess.Read)

            NESファイルストリーム.Read(NESヘッダーデータ, 0, 16)
            NESファイルストリーム.Close()
            NESファイルストリーム.Dispose()

            ファイルチェック = NESヘッダーデータ(4)

            ' Header byte 4 counts 16KB PRG units and byte 5 counts 8KB CHR units. For example,
            ' byte 4 = 8 gives "128KB".
            PRGサイズ = CStr(ファイルチェック << 4) & "KB"

            ファイルチェック = NESヘッダーデータ(5)
            CHRサイズ = CStr(ファイルチェック << 3) & "KB"


            マッパータイプ = ((NESヘッダーデータ(7) And &HF0) Or (NESヘッダーデータ(6) >> 4))


スキップ2:
            行内容 += PRGサイズ & vbTab
            行内容 += CHRサイズ & vbTab

            メニュー行内容(内部カウンタ) = 行内容
            メニュー行内容数 = 内部カウンタ + 1

スキップ1:

        Next 内部カウンタ

    End Sub

    ''' <summary>
    ''' Restores the summary fields and the six labels of each saved row up to the row count. The
    ''' two size fields are not put back, and empty rows or rows past the count keep their current
    ''' labels.
    ''' </summary>
    Public Sub メニュー一覧への書き込み()
        Dim NESヘッダーデータ(15) As Byte
        Dim NESファイルストリーム As FileStream
        Dim デリミタ() As String

        Me.ＲＡＭカセットタイプ表示.Text = メニュー_ＲＡＭタイプ  ' メニュー_ＲＡＭカセットのタイプ
        Me.PRGページ数計表示.Text = メニュー_PRGページ数計表示
        Me.CHRページ数計表示.Text = メニュー_CHRページ数計表示
        Me.NESファイル名入力.Text = メニュー_NESファイル名入力


        For 内部カウンタ = 0 To メニュー行内容数 - 1
            If メニュー行内容(内部カウンタ) = "" Then Continue For
            デリミタ = Split(メニュー行内容(内部カウンタ), vbTab, , vbTextCompare)

            選択番号(内部カウンタ).Text = デリミタ(0)
            表示タイトル名(内部カウンタ).Text = デリミタ(1)
            PRGページ数表示(内部カウンタ).Text = デリミタ(2)
            CHRページ数表示(内部カウンタ).Text = デリミタ(3)

            選択ファイル名(内部カウンタ).Text = デリミタ(4)
            マッパ表示(内部カウンタ).Text = デリミタ(5)

        Next

    End Sub


    Private Sub Nin1画面保存読込ボタン_Click(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) _
                                               Handles Nin1画面保存読込ボタン.Click

        '----------------------------------------------------------

        ' 全部の画面の内容を読み込む


        メニュー一覧からの読み取り()

        ' The completion code is cleared before the dialog opens, so a stale 1 from an earlier run
        ' cannot trigger the reset.
        NIN1画面保存読込_完了コード = 0

        NIN1画面保存読込.ShowDialog()

        If NIN1画面保存読込_完了コード = 1 Then

            ' All rows are blanked and the size totals are zeroed before the shared row strings
            ' are written back, so rows with no saved line end up empty.
            For loop1 = 0 To 最大作成テーブル数 - 1

                選択ファイル名(loop1).Text = ""
                PRGページ数表示(loop1).Text = ""
                CHRページ数表示(loop1).Text = ""
                表示タイトル名(loop1).Text = ""
                選択番号(loop1).Text = ""
                マッパ表示(loop1).Text = ""

            Next

            PRG2サイズ = 0
            CHR2サイズ = 0

            'カセット内容を表示するセグメントの表示を更新
            セグメント開始表示(0)

            ' メニュー一覧の内容を書き込み
            メニュー一覧への書き込み()
        End If


        '----------------------------------------------------------

    End Sub

End Class
