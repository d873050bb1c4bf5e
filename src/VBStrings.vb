''' <summary>
''' Counts Shift_JIS bytes: "aあ" gives 1 + 2 = 3.
''' </summary>
Public Module VBStrings
    ' Shift_JISでのバイト数（全角２バイト、半角１バイト）
    Public Function LenB(ByVal s As String) As Integer
        Return System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(s)
    End Function
End Module
