Option Strict Off
Option Explicit On

'ＣＲＣ３２（多項式 &HEDB88320 の反転型）
'チェックサムテーブルはＰＲＧデータのＣＲＣ３２を符号付き Integer で保持しているため、
'Compute は同じビットパターンの Integer を返す（CInt しても桁あふれしない）。
Public Class CRC32

    ''' <summary>
    ''' Shared by every instance and by Compute, so the table is built once per process.
    ''' </summary>
    Private Shared テーブル() As UInteger

    ''' <summary>
    ''' Only makes sure the shared table exists; Compute is Shared and builds it itself, so no
    ''' instance is needed.
    ''' </summary>
    Public Sub New()
        テーブル作成()
    End Sub

    Private Shared Sub テーブル作成()
        Dim i As Integer, j As Integer
        Dim c As UInteger
        ' This early exit makes repeated calls cheap, so the constructor and every Compute call
        ' can invoke this freely.
        If テーブル IsNot Nothing Then Exit Sub
        ReDim テーブル(255)
        For i = 0 To 255
            c = CUInt(i)
            ' Eight shift steps per byte: a set low bit shifts and XORs the reversed polynomial, a
            ' clear bit only shifts, so entry 0 stays 0.
            For j = 0 To 7
                If (c And 1UI) <> 0 Then
                    c = (c >> 1) Xor &HEDB88320UI
                Else
                    c >>= 1
                End If
            Next
            テーブル(i) = c
        Next
    End Sub

    'data の先頭 len バイトのＣＲＣ（初期値 seed、最後に全ビット反転）
    Public Shared Function Compute(ByVal seed As UInteger, ByVal data() As Byte, ByVal len As Integer) As Integer
        Dim i As Integer
        Dim c As UInteger = seed
        テーブル作成()
        ' Only the first len bytes are used; len 0 skips the loop and returns Not seed, and len
        ' above data's length throws IndexOutOfRangeException.
        For i = 0 To len - 1
            ' The low byte of c XOR the next data byte picks a table entry, which is XORed with c
            ' shifted right by 8.
            c = テーブル(CInt((c Xor data(i)) And &HFFUI)) Xor (c >> 8)
        Next
        c = Not c
        ' GetBytes and ToInt32 use the same byte order, so the 32 bits pass through unchanged.
        Return BitConverter.ToInt32(BitConverter.GetBytes(c), 0)
    End Function

End Class
