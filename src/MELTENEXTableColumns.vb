''' <summary>
''' コンボボックス用の一覧。先頭は空の項目で、続いて空でない値を重複なしで並べる。
''' </summary>
Module MELTENEXTableColumns
#Region "品目マスタ"
    ''' <summary>
    ''' Each wrapper passes fixed table and column names, which GetColumnValues places directly into
    ''' the SQL text, so only constant identifiers belong here.
    ''' </summary>
    Public Function GetItemCategories() As List(Of String)
        Return GetColumnValues("m_item", "category")
    End Function

    Public Function GetItemDevices() As List(Of String)
        Return GetColumnValues("m_item", "device")
    End Function

    Public Function GetItemProducts() As List(Of String)
        Return GetColumnValues("m_item", "product")
    End Function

    Public Function GetItemMakers() As List(Of String)
        Return GetColumnValues("m_item", "maker")
    End Function

    Public Function GetItemStorages() As List(Of String)
        Return GetColumnValues("m_item", "storage")
    End Function

    Public Function GetItemLocations() As List(Of String)
        Return GetColumnValues("m_item", "location")
    End Function

    Public Function GetItemLocationLevels() As List(Of String)
        Return GetColumnValues("m_item", "location_level")
    End Function

    Public Function GetItemSections() As List(Of String)
        Return GetColumnValues("m_item", "section")
    End Function
#End Region

#Region "在庫"
    ''' <summary>
    ''' The same lookups against t_stock, so these lists offer only values present in stock rows.
    ''' </summary>
    Public Function GetStockCategories() As List(Of String)
        Return GetColumnValues("t_stock", "category")
    End Function

    Public Function GetStockDevices() As List(Of String)
        Return GetColumnValues("t_stock", "device")
    End Function

    Public Function GetStockProducts() As List(Of String)
        Return GetColumnValues("t_stock", "product")
    End Function

    Public Function GetStockMakers() As List(Of String)
        Return GetColumnValues("t_stock", "maker")
    End Function

    Public Function GetStockStorages() As List(Of String)
        Return GetColumnValues("t_stock", "storage")
    End Function

    Public Function GetStockLocations() As List(Of String)
        Return GetColumnValues("t_stock", "location")
    End Function

    Public Function GetStockLocationLevels() As List(Of String)
        Return GetColumnValues("t_stock", "location_level")
    End Function

    ''' <summary>
    ''' 在庫の状態(MELTENEXStock.STOCK_STATUS)
    ''' </summary>
    Public Function GetStockStatuses() As List(Of String)
        ' No database access here: the blank entry comes first, then the enum names in the order
        ' Enum.GetNames returns them, sorted by underlying value.
        Dim values As New List(Of String) From {""}
        values.AddRange([Enum].GetNames(GetType(MELTENEXStock.STOCK_STATUS)))
        Return values
    End Function
#End Region

    ''' <summary>
    ''' 列の値一覧を取得する。失敗時はエラーを表示し、空の項目のみを返す。
    ''' </summary>
    ''' <param name="table">テーブル名</param>
    ''' <param name="column">列名</param>
    Private Function GetColumnValues(ByVal table As String, ByVal column As String) As List(Of String)
        ' Seeding the blank entry before the query keeps it on top after success and leaves it as
        ' the only entry after failure.
        Dim values As New List(Of String) From {""}
        ' Created outside Try so that Finally can disconnect even when Connect throws.
        Dim db As New SqlDbIf(False)
        Try
            db.Connect()

            Dim dt As New DataTable
            ' DISTINCT drops duplicates, and the WHERE drops empty strings and, because a
            ' comparison with NULL is never true, NULLs as well. For example, A, '', B, A, NULL
            ' yields blank, A, B.
            db.GetDataAll(dt, $"SELECT DISTINCT {column} FROM {table} WHERE {column} <> '' ORDER BY {column}")
            For Each row As DataRow In dt.Rows
                ' Each value is the text form of the single selected column.
                values.Add(row(0).ToString())
            Next

        Catch ex As Exception
            MELTENEXMessage.ShowErrorDialog("一覧の取得に失敗しました。" & vbCrLf & ex.Message, "", True)

        Finally
            db.Disconnect()
        End Try

        Return values
    End Function
End Module
