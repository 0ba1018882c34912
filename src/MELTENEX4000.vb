''' <summary>
''' 棚卸照会。品目マスタの全行を、同じ分類・装置・品名・メーカーの在庫数とともに一覧表示する。
''' </summary>
Public Class MELTENEX4000

#Region "#初期処理、#押下キー処理"
    ''' <summary>
    ''' Binds an empty DataTable, which Filter later fills through DataSource and copies, so Filter
    ''' relies on the source being a DataTable.
    ''' </summary>
    Protected Overrides Sub InitializeForm()

        ' 一覧クリア
        dgvStocktake.DataSource = New DataTable()
        SetLabelRowCount(0)

    End Sub

    ''' <summary>
    ''' F5 and the search button both call Filter, so search behaviour changes only there.
    ''' </summary>
    Protected Overrides Sub KeyDownF5()

        ' 検索
        Filter()

    End Sub

    Protected Overrides Sub KeyDownF12()

        ' 閉じる
        Close()

    End Sub
#End Region

#Region "#イベントハンドラ"
    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click

        ' 検索
        Filter()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' 閉じる
        Close()

    End Sub
#End Region

#Region "#機能"
    Private Sub SetLabelRowCount(count As Long)

        ' 件数設定
        lblRowCount.Text = count.ToSeparateNumberString() + "件"

    End Sub

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    Private Sub Filter()
        ' Created before Try so that Finally can disconnect even when Connect itself throws.
        Dim dbif As New SqlDbIf(False)
        Dim sql As String

        Try
            ' 接続
            dbif.Connect()

            ' SQL文生成(在庫がない品目は0件)
            sql = ""
            sql &= "SELECT "
            sql &= "i.category, "
            sql &= "i.device, "
            sql &= "i.product, "
            sql &= "i.maker, "
            sql &= "i.storage, "
            sql &= "i.location, "
            sql &= "i.location_level, "
            ' A correlated subquery, unlike a join, keeps one output row per m_item row. Storage
            ' and location are not compared, so two items that differ only in location both show
            ' the full count for their four keys, such as 3 and 3.
            sql &= "(SELECT COUNT(*) FROM t_stock s "
            sql &= "WHERE s.category = i.category AND s.device = i.device "
            sql &= "AND s.product = i.product AND s.maker = i.maker) AS stock_count "
            sql &= "FROM m_item i "
            ' Same columns as the select list, so the grid groups by category, then device,
            ' product and maker.
            sql &= "ORDER BY "
            sql &= "i.category, "
            sql &= "i.device, "
            sql &= "i.product, "
            sql &= "i.maker, "
            sql &= "i.storage, "
            sql &= "i.location, "
            sql &= "i.location_level"

            ' データ取得
            dbif.GetDataAll(dgvStocktake.DataSource, sql)
            ' 取得した列を一覧に結び付け直す(Monoの一覧は結び付け後に増えた列を表示しない)
            dgvStocktake.DataSource = dgvStocktake.DataSource.Copy()

        Catch ex As Exception
            ' After the dialog, Finally still disconnects and sets the count from whatever rows
            ' the grid holds at that point.
            MELTENEXMessage.ShowErrorDialog("棚卸情報の検索に失敗しました。" & vbCrLf & ex.Message, "", True)

        Finally
            ' 切断
            dbif.Disconnect()

            ' 行数表示
            SetLabelRowCount(dgvStocktake.RowCount)
        End Try

    End Sub
#End Region

End Class
