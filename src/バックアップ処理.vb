' Moves an 8 KB battery-backed save area between a cartridge and a .bbu file on the PC. Both click
' handlers choose a bank-switching sequence from whichever radio button is checked, and the Load
' handler sets that button from the shared マッパー番号 value. The read handler fills the shared WRKデータ
' buffer and can then save it to a file. The write handler loads a file, writes it to the
' cartridge, reads the area back into WRKデータ and compares it with the file bytes. Every cartridge
' transfer and the saved file use &H2000 bytes.
Imports System.IO

Public Class バックアップ処理

    Private Sub バックアップデータ読取_Click(sender As Object, e As EventArgs) Handles バックアップデータ読取.Click
        ' PGレジスタ stays 3 and is passed as the last argument of every mapper-1 bank call in this
        ' handler; the mapper-4 and mapper-5 branches pass &H3 as a literal instead.
        Dim PGレジスタ As Integer
        PGレジスタ = &H3

        Dim ユーザー入力 As MsgBoxResult
        Dim 保存ダイアログ As SaveFileDialog
        Dim Stream As System.IO.FileStream
        ListView1.Items.Add(New ListViewItem("カセットから読み取ったデータ"))

        'マッパー1とマッパー４でカセットの切替えが異なる
        If RadioButton1.Checked Then
            ＲＯＭバンク切替(&HBFFF, &H80, PGレジスタ)
            ＲＯＭバンク切替(&HDFFF, &H80, PGレジスタ)
            ＲＯＭバンク切替(&HFFFF, &H80, PGレジスタ)

            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, PGレジスタ)

            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, PGレジスタ)

            マッパー番号_000_読取(WRKデータ, &H6000, &H2000, &H1, 0, 3, 15, ListView1)
        End If
        ' Mapper 4 needs only one register write at &HA001 before reading the same &H6000 window
        ' as mapper 1.
        If RadioButton2.Checked Then
            ＲＯＭバンク切替(&HA001, &H80, &H3)
            マッパー番号_000_読取(WRKデータ, &H6000, &H2000, &H1, 0, 3, 15, ListView1)
        End If
        ' Mapper 5 reads the save area through the &H8000 window rather than &H6000. It first
        ' configures registers &H5100 to &H5127 and then selects the page in &H5114, computed
        ' below.
        If RadioButton3.Checked Then
            ＲＯＭバンク切替(&H5100, &H3, &H3)
            ＲＯＭバンク切替(&H5104, &H3, &H3)
            ＲＯＭバンク切替(&H5204, &H0, &H3)
            ＲＯＭバンク切替(&H5101, &H0, &H3)
            ＲＯＭバンク切替(&H5114, &H0, &H3)
            ＲＯＭバンク切替(&H5127, &H0, &H3)

            信号線値 = &HB
            ＲＯＭバンク切替(&H5102, &H2, &H3)
            ＲＯＭバンク切替(&H5103, &H1, &H3)
            ＲＯＭバンク切替(&H5113, &H1, &H3)

            ' Zeroes all 8192 entries of the shared 読取データ buffer; the mapper-5 read below fills
            ' WRKデータ, not this buffer.
            For i As Integer = 0 To 8191
                読取データ(i) = 0
            Next

            Dim ROMデータサイズPage As Integer
            ' Selects the page that the backup write uses. With FROM_PRGサイズ = &H80000
            ' this is 64 - 4 = 60 (&H3C), or &HBC after bit 7 is set. The / here is floating
            ' division, so the size should be a multiple of &H2000.
            ROMデータサイズPage = (FROM_PRGサイズ / &H2000 - 4) Or &H80
            '5114にセット
            ＲＯＭバンク切替(&H5114, ROMデータサイズPage, &H3)
            マッパー番号_000_読取(WRKデータ, &H8000, &H2000, &H1, 0, 3, 11, ListView1)
        End If

        ユーザー入力 = MsgBox("読み取った電池バックアップデータをパソコン側に保存しますか？", MsgBoxStyle.YesNo)
        ' Only an explicit No shows the cancellation message; the data read above stays in WRKデータ
        ' either way.
        If ユーザー入力 = MsgBoxResult.No Then
            MsgBox("パソコン側の保存は中止しました")
        Else
            保存ダイアログ = New SaveFileDialog()
            保存ダイアログ.FileName = "保存するファイル.bbu"
            保存ダイアログ.Filter = "電池バックアップデータ(*.bbu;*.bbu)|*.bbu;*.bbu|すべてのファイル(*.*)|*.*"
            保存ダイアログ.FilterIndex = 1
            保存ダイアログ.Title = "保存先のファイルを選択してください"
            保存ダイアログ.RestoreDirectory = True
            保存ダイアログ.OverwritePrompt = True        　'同名ファイルが存在している場合は、上書き確認メッセージが出る
            保存ダイアログ.CheckPathExists = True        　'存在しないパスが、指定された時、警告メッセージが出る
            ' Cancelling the save dialog skips saving without any message.
            If 保存ダイアログ.ShowDialog() = DialogResult.OK Then

                Console.WriteLine(保存ダイアログ.FileName)
                ' FileMode.Create truncates an existing file, so the full &H2000 bytes of WRKデータ
                ' replace its contents whichever mapper branch filled them.
                Stream = New System.IO.FileStream(保存ダイアログ.FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                Stream.Write(WRKデータ, 0, &H2000)
                Stream.Close()
                MsgBox("読み取った電池バックアップデータを「" + 保存ダイアログ.FileName + "」に保存しました。")

            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes a .bbu file into the cartridge save area using a mapper-specific setup. It then
    ''' re-reads the area with the same sequences the read handler uses for mappers 1 and 4 and
    ''' compares the result with the file bytes.
    ''' </summary>
    Private Sub バックアップデータの書込_Click(sender As Object, e As EventArgs) Handles バックアップデータの書込.Click

        Dim PGレジスタ As Integer
        PGレジスタ = &H3

        Dim 読込をするファイルの大きさ As Integer
        ' The array holds &H2000 bytes and starts zeroed, so a file shorter than 8 KB leaves the
        ' tail as zeros that are written and compared; bytes past 8 KB are never read.
        Dim ファイル読込データ(&H2000 - 1) As Byte
        Dim result As Integer
        Dim 読込ダイアログ As OpenFileDialog

        読込ダイアログ = New OpenFileDialog()
        読込ダイアログ.FileName = "default.bbu"
        読込ダイアログ.Filter = "電池バックアップデータ(*.bbu)|*.bbu;*.bbu|すべてのファイル(*.*)|*.*"
        読込ダイアログ.FilterIndex = 1
        読込ダイアログ.Title = "カセットに書き込むファイルを選択してください"
        読込ダイアログ.RestoreDirectory = True
        読込ダイアログ.CheckFileExists = True   'ダイアログボックスを閉じる前に現在のファイル名が存在しない場合、警告メッセージを表示
        読込ダイアログ.CheckPathExists = True   'ダイアログボックスを閉じる前に、存在しないパスをユーザーが入力した場合警告メッセージを表示
        If 読込ダイアログ.ShowDialog() = DialogResult.OK Then
            Console.WriteLine(読込ダイアログ.FileName)

            Dim Stream As System.IO.FileStream
            ' A single Read call takes at most &H2000 bytes. The returned count goes into
            ' 読込をするファイルの大きさ, but later steps still use the full &H2000 length.
            Stream = New System.IO.FileStream(読込ダイアログ.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            読込をするファイルの大きさ = Stream.Read(ファイル読込データ, 0, &H2000)
            Stream.Close()
            Stream.Dispose()
            ListView1.Items.Add(New ListViewItem("ファイルから読み取ったデータ"))
            ' Dumps the whole 8 KB buffer, including any zero padding, so the user can inspect it
            ' before confirming the write.
            NESファイルダンプ(ファイル読込データ, &H2000, ListView1)
            Dim 書込を許可するかどうか As MsgBoxResult
            書込を許可するかどうか = MsgBox("「" + 読込ダイアログ.FileName + "」ファイルの内容をカセットに書き込みますか？", MsgBoxStyle.YesNo)

            If 書込を許可するかどうか = MsgBoxResult.No Then
                MsgBox("カセットへの書き込みは中止しました")
                ' This answer, like cancelling the open dialog, skips the read-back check below.
                Return
            Else
                'ここでカセットの先頭アドレスを特定する
                'PRGROMの先頭は常に32Kbyteであるが、RAMの位置は
                '正確に把握できていない(前方の状況や必要データの大きさに依存する)ため、
                'ここで、RAMの先頭位置を確実に検索する、その後、バックアップデータの書込
                'を行う。
                'マッパー番号が1の場合、最終バンクにアクセスした後、最終バンクの１つ前を読み、サイズを特定する
                If RadioButton1.Checked Then
                    'マッパー番号1がセットされている場合

                    'バンク番号のセットは、0xff,1かですることもできるが、誤作動する場合がある
                    'マスタ(本体機側)が送れる信号線のデータ数が７ビットであるため、７ビットから
                    'はみ出る数値をセットすると、何故か、OR演算的に解釈されて動作するらしい
                    'その為、0xff,1と指定してもコントローラーの動作は、0xff,1の指定にならない
                    'OR演算的に解釈された動作になる。
                    'よってまず、128BANKのバンク切替で、0xffをセットさせて０にリセットさせたのち
                    '0x1をセットさせるという動作で実現する。

                    ＲＯＭバンク切替(&HBFFF, &H80, PGレジスタ)
                    ＲＯＭバンク切替(&HDFFF, &H80, PGレジスタ)
                    ＲＯＭバンク切替(&HFFFF, &H80, PGレジスタ)

                    ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, PGレジスタ)
                    ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, PGレジスタ)
                    ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, PGレジスタ)

                    ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, PGレジスタ)
                    ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, PGレジスタ)
                    ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, PGレジスタ)

                End If

                ' Besides the &HA001 write used for reading, this branch writes &H5102, &H5103 and
                ' &H5113, passing &H0 instead of &H3 as the last argument of the final call.
                If RadioButton2.Checked Then
                    'マッパー番号4がセットされている場合
                    'ｎは０を含む偶数(上1桁上位3ビットを使用)で、0から126まである
                    'RAMはPRG-RAMのアドレスサイズ(32k)の範囲であればどの部分を使用してもよい。

                    ＲＯＭバンク切替(&HA001, &H80, &H3)

                    ＲＯＭバンク切替(&H5102, &H2, &H3)
                    ＲＯＭバンク切替(&H5103, &H1, &H3)
                    ＲＯＭバンク切替(&H5113, &H1, &H0)

                End If

                ' Before writing, mapper 5 reads the target page through &H8000 into 読取データ to
                ' check whether it already holds data.
                If RadioButton3.Checked Then
                    'マッパー番号5がセットされている場合

                    信号線値 = &HB
                    ＲＯＭバンク切替(&H5100, &H3, &H3)
                    Dim ROMデータサイズPage As Integer
                    ' The write uses the same page as the backup read. With &H80000 this gives
                    ' 64 - 4 = 60 (&H3C), or &HBC.
                    ROMデータサイズPage = (FROM_PRGサイズ / &H2000 - 4) Or &H80
                    '5114にセット
                    ＲＯＭバンク切替(&H5114, ROMデータサイズPage, &H3)

                    アドレス設定(&H8000)
                    データ読取(読取データ, &H2000)
                    ' A nonzero MemComp result means the page differs from FFデータ; this only logs a
                    ' warning through LIST_MSG, and the write still proceeds.
                    result = MemComp(読取データ, 0, FFデータ, 0, &H2000)
                    If result <> 0 Then
                        LIST_MSG("既にバックアップで書き込む領域は何か書き込まれています")

                    End If
                    ' Only mapper 5 uses カセット書込; its result is replaced by the verification
                    ' compare below.
                    result = カセット書込(ファイル読込データ, 0, &H2000, &H3, &HF)
                Else
                    ' Mappers 1 and 4 write straight to &H6000, the same address the read handler
                    ' and the read-back use for them.
                    rom_ram_put_string(ファイル読込データ, &H6000, &H2000)
                End If
                MsgBox("電池バックアップデータ「" + 読込ダイアログ.FileName + "」をカセットに書込みました")
            End If
        Else
            Return
        End If
        ' This is reached only after a write.
        MsgBox("書き込んだカセットの内容を読んでみます")

        ' The read-back repeats the read handler's sequences for mappers 1 and 4. For mapper 5 it
        ' sets only &H5100 and &H5114 before reading &H8000, then dumps the result.
        ListView1.Items.Add(New ListViewItem("カセットから読み取ったデータ"))
        If RadioButton1.Checked Then
            ＲＯＭバンク切替(&HBFFF, &H80, PGレジスタ)
            ＲＯＭバンク切替(&HDFFF, &H80, PGレジスタ)
            ＲＯＭバンク切替(&HFFFF, &H80, PGレジスタ)

            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &H10, PGレジスタ)

            ＲＯＭマッパー１_バンク切替(&HBFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HDFFF, &H0, PGレジスタ)
            ＲＯＭマッパー１_バンク切替(&HFFFF, &HF, PGレジスタ)

            マッパー番号_000_読取(WRKデータ, &H6000, &H2000, &H1, 0, 3, 15, ListView1)
        End If
        If RadioButton2.Checked Then
            ＲＯＭバンク切替(&HA001, &H80, &H3)
            マッパー番号_000_読取(WRKデータ, &H6000, &H2000, &H1, 0, 3, 15, ListView1)
        End If
        If RadioButton3.Checked Then
            '信号線値は5ビット目がROM/RAMの区別信号,4ビット目が/RWラインをMCMに供給
            '0～3ビットがバンク切替で使用するアドレスの16進数の上位のビット(3)の値
            信号線値 = &HB
            'ROM上モード=用 バンクアドレス上位3ビット
            ＲＯＭバンク切替(&H5100, &H3, &H3)

            'ROMデバイス（FROM）サイズ（ファームウェア側の定義 ROM_PRG_SIZE）を参照
            'ROMデバイス（FROM）に書き込めるサイズは4Mbit（ROM_PRG_SIZE=0x80000）
            'この場合、A18=1でFROM選択となるがA0〜A18〜A18の計19bit（0x7FFFFまで）
            'ここで　ROMのデータサイズを特定するには最終ROMバンクからのサイズを調べる
            '最終ROMバンクアドレスは&HFFFF、マッパー５の場合PRG-RAMの容量は８Kbyte固定
            'ROMデータサイズPage　の計算は以下のようにする。
            '未確定：最大データサイズ(Byte)/8K -(最終ROMバンクの直前サイズ) + 0x80(ここを[|bit]で　Setしても状況悪化)
            Dim ROMデータサイズPage As Integer
            ROMデータサイズPage = (FROM_PRGサイズ / &H2000 - 4) Or &H80

            '5114にセット
            ＲＯＭバンク切替(&H5114, ROMデータサイズPage, &H3)

            アドレス設定(&H8000)
            データ読取(WRKデータ, &H2000)
            NESファイルダンプ(WRKデータ, &H2000, ListView1)
        End If
        ' Compares the file buffer with the read-back over the full &H2000 bytes; any nonzero
        ' result is reported as a mismatch.
        result = MemComp(ファイル読込データ, 0, WRKデータ, 0, &H2000)
        If result <> 0 Then
            MsgBox("ファイルの内容とカセットの内容が一致しません。原因を調べて下さい")
        Else
            MsgBox("ファイルの内容とカセットの内容が一致しました")
        End If
    End Sub

    ''' <summary>
    ''' The radio button checked here decides every mapper branch in both click handlers.
    ''' </summary>
    Private Sub バックアップ処理_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any other value leaves the designer default, mapper 1, checked.
        If マッパー番号 = &H1 Then
            RadioButton1.Checked = True
        End If
        If マッパー番号 = &H4 Then
            RadioButton2.Checked = True
        End If
        If マッパー番号 = &H5 Then
            RadioButton3.Checked = True
        End If

    End Sub
End Class
