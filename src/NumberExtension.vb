''' <summary>
''' Formats Integer and Long values with comma thousands separators and no decimals, so 1234567
''' becomes "1,234,567".
''' </summary>
Module NumberExtension
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSeparateNumberString(ByVal i As Integer) As String
        Return String.Format("{0:#,0}", i)
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSeparateNumberString(ByVal l As Long) As String
        Return String.Format("{0:#,0}", l)
    End Function
End Module
