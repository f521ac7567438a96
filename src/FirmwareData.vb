Option Strict Off
Option Explicit On

'ＰＩＣ３２ＵＳＢ書込装置のファームウェアイメージ
'本物のイメージは入手出来ないため、空（ゼロ埋め）のプレースホルダーです。
Module FirmwareData

    ''' <summary>
    ''' The upper bound of 255 gives 256 elements, each starting at zero.
    ''' </summary>
    Public fw_bin_HEX() As Byte = New Byte(255) {}

End Module
