''' <summary>
''' 品目マスタ
''' </summary>
Module MELTENEXItem
    ''' <summary>
    ''' 品目マスタの列(取込ファイルの列順)
    ''' </summary>
    Private ReadOnly ITEM_COLUMNS() As String = {"category", "device", "product", "maker", "section", "price", "storage", "location", "location_level", "memo"}

    ''' <summary>
    ''' Excelファイルから指定分類の品目マスタを読み込む。1行目は見出し。
    ''' </summary>
    ''' <param name="category">分類(1列目がこの値の行のみ読み込む)</param>
    ''' <param name="fileName">xlsxファイル</param>
    ''' <param name="sheetName">シート名(Nothing:先頭シート)</param>
    ''' <returns>品目マスタ。失敗時はエラーを表示してNothing</returns>
    Public Function ImportItemMaster(ByVal category As String, ByVal fileName As String, ByVal sheetName As String) As DataTable
        Try
            ' FileShare.ReadWrite lets the file open even while another program holds it open for
            ' writing.
            Using stream As IO.Stream = IO.File.Open(fileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Using reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                    ' シート選択
                    Do While sheetName IsNot Nothing AndAlso reader.Name <> sheetName
                        ' Sheets are checked from the first onward. Running out of sheets throws,
                        ' and the Catch below turns that into a dialog and a Nothing return.
                        If Not reader.NextResult() Then
                            Throw New Exception($"シート【{sheetName}】が存在しません。")
                        End If
                    Loop

                    ' Every column is String, so numeric cells arrive as text.
                    Dim dt As New DataTable
                    For Each column As String In ITEM_COLUMNS
                        dt.Columns.Add(column, GetType(String))
                    Next

                    ' 見出し行を読み飛ばす
                    reader.Read()
                    ' The Read above consumed row 1, so the sheet must keep its header there.
                    Do While reader.Read()
                        ' 分類が異なる行、空行は対象外
                        If Convert.ToString(reader.GetValue(0)) <> category Then
                            ' An empty first cell converts to "", so blank rows are skipped unless
                            ' category is itself "".
                            Continue Do
                        End If

                        Dim dr As DataRow = dt.NewRow()
                        ' Cells are copied by position, up to ten. Extra sheet columns are
                        ' ignored, and a sheet with eight columns leaves location_level and memo
                        ' as DBNull.
                        For i As Integer = 0 To Math.Min(reader.FieldCount, ITEM_COLUMNS.Length) - 1
                            dr(i) = Convert.ToString(reader.GetValue(i))
                        Next
                        dt.Rows.Add(dr)
                    Loop

                    ' Returning inside both Using blocks still disposes the reader and the stream.
                    Return dt
                End Using
            End Using

        Catch ex As Exception
            MELTENEXMessage.ShowErrorDialog("品目マスタファイルの読込に失敗しました。" & vbCrLf & ex.Message, "", True)
            Return Nothing
        End Try
    End Function
End Module
