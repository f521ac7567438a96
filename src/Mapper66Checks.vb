''' <summary>
''' マッパー６６のタイトル毎のプログラム変更テーブル。テーブルはリポジトリに無いため、
''' どのタイトルにも一致せず 1 を返す（呼出し元は自身のエラー処理へ進む）。
''' </summary>
Module Mapper66Checks
Public Function CheckProgramChange() As Integer
  Return 1
End Function
End Module
