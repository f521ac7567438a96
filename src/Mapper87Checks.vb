''' <summary>
''' マッパー８７のタイトル毎のプログラム変更テーブル。テーブルはリポジトリに無いため、
''' どのタイトルにも一致せず 1 を返す（呼出し元は自身のエラー処理へ進む）。
''' </summary>
Module Mapper87Checks
Public Function ProgramChangeCheck87() As Integer
  Return 1
End Function
End Module
