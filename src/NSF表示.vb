''' <summary>
''' Shows NSF header values and bank statistics, held in shared module variables, in a form for
''' viewing. Load copies each value into labels and check boxes once when the form opens. The form
''' sets the shared flag nsf表示_sw to 1 while it is open and back to 0 when it closes.
''' </summary>
Public Class NSF表示

    Private Sub NSF表示_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The flag is reset here so it returns to 0 whenever the form closes.
        nsf表示_sw = 0          'ＮＳＦ表示ウィンドウの表示閉じた
    End Sub

    Private Sub NSF表示_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        nsf表示_sw = 1              'ＮＳＦ表示ウィンドウの表示

        ' Addresses are shown as unpadded hex. The last address is the load address plus the size
        ' minus one, so a load address of 8000 and a size of 1000 give 8FFF.
        LOADアドレス表示.Text = Hex(NSF_LOD_ADR)
        INITアドレス表示.Text = Hex(NSF_INT_ADR)
        PLAYアドレス表示.Text = Hex(NSF_PLY_ADR)
        総曲数表示.Text = CStr(NSF_SND_CTR)
        開始曲番号表示.Text = CStr(NSF_INT_CTR + 1)
        ファイルサイズ表示.Text = Hex(NSF_FIL_SIZ)
        ラストアドレス表示.Text = Hex(NSF_LOD_ADR + NSF_FIL_SIZ - 1)

        ' Each of the low six bits of NSF_EXT_FLG ticks one box. Boxes are only set here, never
        ' cleared.
        If (NSF_EXT_FLG And &H1) <> 0 Then CheckBox1.Checked = True
        If (NSF_EXT_FLG And &H2) <> 0 Then CheckBox2.Checked = True
        If (NSF_EXT_FLG And &H4) <> 0 Then CheckBox3.Checked = True
        If (NSF_EXT_FLG And &H8) <> 0 Then CheckBox4.Checked = True
        If (NSF_EXT_FLG And &H10) <> 0 Then CheckBox5.Checked = True
        If (NSF_EXT_FLG And &H20) <> 0 Then CheckBox6.Checked = True

        初期BNK8.Text = Hex(NSF_BNK_ARA(0))         'NSFヘダーより初期のバンク値を取得その表示  ←バグ修正
        初期BNK9.Text = Hex(NSF_BNK_ARA(1))
        初期BNKA.Text = Hex(NSF_BNK_ARA(2))
        初期BNKB.Text = Hex(NSF_BNK_ARA(3))
        初期BNKC.Text = Hex(NSF_BNK_ARA(4))
        初期BNKD.Text = Hex(NSF_BNK_ARA(5))
        初期BNKE.Text = Hex(NSF_BNK_ARA(6))
        初期BNKF.Text = Hex(NSF_BNK_ARA(7))

        ' Array indexes 0 to 7 map in order to the labels for banks 8 to F.
        BNK8変更件数表示.Text = CStr(NSF_BNK_変更件数(0))         ''バンク変更件数を取得表示 ←バグ修正
        BNK9変更件数表示.Text = CStr(NSF_BNK_変更件数(1))
        BNKA変更件数表示.Text = CStr(NSF_BNK_変更件数(2))
        BNKB変更件数表示.Text = CStr(NSF_BNK_変更件数(3))
        BNKC変更件数表示.Text = CStr(NSF_BNK_変更件数(4))
        BNKD変更件数表示.Text = CStr(NSF_BNK_変更件数(5))
        BNKE変更件数表示.Text = CStr(NSF_BNK_変更件数(6))
        BNKF変更件数表示.Text = CStr(NSF_BNK_変更件数(7))

        BNK8参照件数表示.Text = CStr(NSF_BNK_参照件数(0))      'バンク参照件数を取得表示 ←バグ修正
        BNK9参照件数表示.Text = CStr(NSF_BNK_参照件数(1))
        BNKA参照件数表示.Text = CStr(NSF_BNK_参照件数(2))
        BNKB参照件数表示.Text = CStr(NSF_BNK_参照件数(3))
        BNKC参照件数表示.Text = CStr(NSF_BNK_参照件数(4))
        BNKD参照件数表示.Text = CStr(NSF_BNK_参照件数(5))
        BNKE参照件数表示.Text = CStr(NSF_BNK_参照件数(6))
        BNKF参照件数表示.Text = CStr(NSF_BNK_参照件数(7))

        SND変更件数表示.Text = CStr(NSF_SND_変更件数)          'ＭＭＣ５ジャンプタイミング変更件数

        ファイル名表示.Text = フルファイル名

    End Sub
End Class
