Imports RamCassetteWriter

''' <summary>
''' Checks that creating the main form runs Load to the end: ten cassette types, full-write mode and
''' field definitions set.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub 起動するとLoadが最後まで走る()
        Dim f = メイン画面()
        Assert.Equal(10, f.RAMカセット選択入力.Items.Count)
        Assert.True(f.フル書込モード.Checked)
        Assert.NotNull(FieldDefinitions.R1_MHDR)
        Assert.NotNull(FieldDefinitions.メニュー)
    End Sub

End Class
