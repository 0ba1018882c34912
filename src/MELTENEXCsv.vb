''' <summary>
''' CSV出力
''' </summary>
Module MELTENEXCsv
    ''' <summary>
    ''' 見出し行とテーブルの全行をCSVファイルに書き込む
    ''' </summary>
    ''' <param name="table">出力するデータ(列順に出力)</param>
    ''' <param name="filePath">出力先</param>
    ''' <param name="encoding">文字コード</param>
    ''' <param name="headers">見出し</param>
    ''' <returns>出力先。失敗時はエラーを表示してNothing</returns>
    Public Function WriteCsv(ByVal table As DataTable, ByVal filePath As String, ByVal encoding As System.Text.Encoding, ByVal headers() As String) As String
        ' Any failure, such as a bad path or a locked file, ends in a dialog and a Nothing return.
        Try
            ' False overwrites an existing file instead of appending.
            Using writer As New IO.StreamWriter(filePath, False, encoding)
                writer.NewLine = vbCrLf
                writer.WriteLine(String.Join(",", headers.Select(AddressOf QuoteField)))
                For Each row As DataRow In table.Rows
                    ' Each value goes through ToString, so DBNull becomes an empty field, and a
                    ' row has as many fields as the table has columns, whatever the header count.
                    writer.WriteLine(String.Join(",", row.ItemArray.Select(Function(value) QuoteField(value.ToString()))))
                Next
            End Using
            Return filePath

        Catch ex As Exception
            MELTENEXMessage.ShowErrorDialog("CSVファイルの出力に失敗しました。" & vbCrLf & ex.Message, "", True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' カンマ、ダブルコーテーション、改行を含む項目を囲む(中のダブルコーテーションは２重に)
    ''' </summary>
    Private Function QuoteField(ByVal field As String) As String
        ' Values without a comma, quote, CR or LF stay bare. For example, a"b becomes "a""b".
        If field.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then
            Return field
        End If
        Return """" & field.Replace("""", """""") & """"
    End Function
End Module
