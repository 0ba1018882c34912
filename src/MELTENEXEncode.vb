''' <summary>
''' 文字コード
''' </summary>
Module MELTENEXEncode
    ''' <summary>
    ''' 既定の文字コード
    ''' </summary>
    Public ReadOnly ENC_DEFAULT As System.Text.Encoding = System.Text.Encoding.Default
End Module
