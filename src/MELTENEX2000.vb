''' <summary>
''' Maintains the m_item item master table behind a grid, letting the user filter it, replace the
''' rows of one category from an .xlsx file, or delete one category. Filter builds an optional WHERE
''' clause from the four filter combos, loads the matching rows into the grid and updates the
''' row-count label. Import and delete both act on the category typed or chosen in
''' cmbSelectCategory. Import clears that category and inserts the file rows inside one transaction
''' by passing its open connection to DeleteItemMaster. After a successful change, both refill the
''' combo lists and rerun the filter so the grid matches the table.
''' </summary>
Public Class MELTENEX2000
    Inherits MELTENEX0000

#Region "#初期処理、#押下キー処理、#終了前処理"
    Protected Overrides Sub InitializeForm()

        ' 一覧クリア
        dgvItem.DataSource = New DataTable
        ' The grid is empty here, so the label reads zero until the first search.
        SetLabelRowCount(0)

    End Sub

    Protected Overrides Sub SetFormContents()

        ' コンボボックス設定
        cmbCategory.DataSource = MELTENEXTableColumns.GetItemCategories()
        ' This is re-run after every import or delete, so newly added devices, products, makers
        ' and categories appear in the lists.
        cmbDevice.DataSource = MELTENEXTableColumns.GetItemDevices
        cmbProduct.DataSource = MELTENEXTableColumns.GetItemProducts
        cmbMaker.DataSource = MELTENEXTableColumns.GetItemMakers

        cmbSelectCategory.DataSource = MELTENEXTableColumns.GetItemCategories

    End Sub

    Protected Overrides Sub KeyDownF1()

        ' 取込
        ImportItemMasterWithConfirm()

    End Sub

    Protected Overrides Sub KeyDownF4()

        ' 削除
        btnDelete_Click(btnDelete, EventArgs.Empty)

    End Sub

    Protected Overrides Sub KeyDownF5()

        ' 検索
        Filter()

    End Sub

    Protected Overrides Sub KeyDownF12()

        ' 閉じる
        Me.Close()

    End Sub
#End Region

#Region "#イベントハンドラ"

    Private Sub pnlFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbCategory.KeyDown, cmbDevice.KeyDown,
                                                                            cmbProduct.KeyDown, cmbMaker.KeyDown
        If e.KeyData = Keys.Enter Then
            ' Enter moves focus forward through tab-stop controls, wrapping at the end, so the
            ' filter fields can be filled from the keyboard alone.
            Me.SelectNextControl(sender, True, True, True, True)
        End If

    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click

        ' フィルタリング
        Filter()

    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click

        ' 取込
        ImportItemMasterWithConfirm()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Dim category As String = cmbSelectCategory.Text
        ' An empty category would match no rows in the exact-match DELETE, so the user is stopped
        ' here instead.
        If category.Length < 1 Then
            MELTENEXMessage.ShowWarningDialog("削除対象の分類を指定してください。", "", True)
            Exit Sub
        End If

        ' 確認メッセージ
        If MELTENEXMessage.ShowConfirmDialog($"分類【{category}】の品目マスタを削除します。" + vbCrLf +
                                        "よろしいですか？", "", True) = DialogResult.Yes Then

            ' 実行
            Dim count As Integer = DeleteItemMaster(category)
            ' DeleteItemMaster returns -1 when it has already shown an error, so refresh and
            ' success message are skipped then.
            If (count >= 0) Then
                SetFormContents()
                Filter()
                MELTENEXMessage.ShowInformationDialog($"{count}件の品目マスタを削除しました。", "", True)
            End If

        End If

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ' 閉じる
        Me.Close()

    End Sub

#End Region

#Region "#機能"
    ''' <summary>
    ''' RowCount is an Integer and widens to Long here; the number is formatted with separators
    ''' before the unit is appended.
    ''' </summary>
    Private Sub SetLabelRowCount(count As Long)

        ' 件数設定
        lblRowCount.Text = $"{NumberExtension.ToSeparateNumberString(count)}件"

    End Sub

    Private Function GetFilterConditions() As String

        Try

            ' フィルタの条件取得
            Dim ret_sql As String = ""

            ' 分類
            If cmbCategory.Text.Length > 0 Then
                ' The first non-empty field adds " WHERE " and later ones add " AND ", with single
                ' quotes doubled; for example, category A'B alone yields " WHERE category LIKE
                ' '%A''B%'".
                ret_sql += (If(ret_sql.Length > 0, " AND ", " WHERE ") + "category LIKE '%" + cmbCategory.Text.Replace("'", "''") + "%'")
            End If

            ' 装置
            If cmbDevice.Text.Length > 0 Then
                ret_sql += (If(ret_sql.Length > 0, " AND ", " WHERE ") + "device LIKE '%" + cmbDevice.Text.Replace("'", "''") + "%'")
            End If

            ' 品名・型式
            If cmbProduct.Text.Length > 0 Then
                ret_sql += (If(ret_sql.Length > 0, " AND ", " WHERE ") + "product LIKE '%" + cmbProduct.Text.Replace("'", "''") + "%'")
            End If

            If cmbMaker.Text.Length > 0 Then
                ret_sql += (If(ret_sql.Length > 0, " AND ", " WHERE ") + "maker LIKE '%" + cmbMaker.Text.Replace("'", "''") + "%'")
            End If

            Return ret_sql

        Catch ex As Exception
            MELTENEXMessage.ShowErrorDialog("品目マスタの検索条件取得に失敗しました。" + vbCrLf + ex.Message, "", True)
            ' An empty result makes Filter query every row instead of none.
            Return ""

        End Try

    End Function

    Private Sub Filter()

        Dim db As New SqlDbIf(False)
        Try

            db.Connect()
            ' GetDataAll fills the DataTable already bound to the grid, which InitializeForm puts
            ' there, so Filter relies on InitializeForm having run first.
            db.GetDataAll(dgvItem.DataSource, $"SELECT * FROM m_item{GetFilterConditions()}")
            ' 取得した列を一覧に結び付け直す(Monoの一覧は結び付け後に増えた列を表示しない)
            dgvItem.DataSource = dgvItem.DataSource.Copy()

        Catch ex As Exception
            MELTENEXMessage.ShowErrorDialog("品目マスタの検索に失敗しました。" + vbCrLf + ex.Message, "", True)

        Finally
            ' This runs even after a failed search, so the connection is closed and the label
            ' shows whatever the grid still holds.
            db.Disconnect()

            ' 件数をセット
            SetLabelRowCount(dgvItem.RowCount)
        End Try

    End Sub


    Private Sub ImportItemMaster(dtItemMaster As DataTable)

        ' トランザクション開始
        Dim cnt As Integer = 0
        Dim ngcnt As Integer = 0
        Dim db As New SqlDbIf(False)
        Dim sql As String
        Try
            db.Connect()
            db.BeginTransaction()

            ' 同じ分類の品目マスタを先に削除
            DeleteItemMaster(cmbSelectCategory.Text, db)

            For Each dr As DataRow In dtItemMaster.Rows
                ' Each row has its own Try, so a row that fails to insert is counted as ignored
                ' and the loop continues inside the same transaction.
                Try

                    ' SQL文組み立て
                    sql = ""
                    sql += "INSERT INTO "
                    sql += "m_item "
                    sql += "( "
                    sql += "category, "     ' 分類
                    sql += "device, "       ' 装置
                    sql += "product, "      ' 品名・型式
                    sql += "maker, "        ' メーカー
                    sql += "section, "      ' 使用箇所
                    sql += "price, "        ' 単価
                    sql += "storage, "      ' 置場
                    sql += "location, "     ' 棚
                    sql += "location_level, "    ' 段
                    sql += "memo "          ' 備考
                    sql += ") "
                    sql += "VALUES "
                    sql += "( "
                    ' Values are taken by position, so the sheet's first ten columns must follow
                    ' the column list above. The first four use a different escaping helper from
                    ' the last six.
                    sql += $"{db.sqlStrEsc_NotUseNull(dr(0).ToString)}, "
                    sql += $"{db.sqlStrEsc_NotUseNull(dr(1).ToString)}, "
                    sql += $"{db.sqlStrEsc_NotUseNull(dr(2).ToString)}, "
                    sql += $"{db.sqlStrEsc_NotUseNull(dr(3).ToString)}, "
                    sql += $"{db.sqlStrEsc(dr(4).ToString)}, "
                    sql += $"{db.sqlStrEsc(dr(5).ToString)}, "
                    sql += $"{db.sqlStrEsc(dr(6).ToString)}, "
                    sql += $"{db.sqlStrEsc(dr(7).ToString)}, "
                    sql += $"{db.sqlStrEsc(dr(8).ToString)}, "
                    sql += $"{db.sqlStrEsc(dr(9).ToString)} "
                    sql += ");"
                    ' cnt adds whatever ExecuteSql reports for each row, so the imported count
                    ' comes from the database and not from the number of rows read.
                    cnt += db.ExecuteSql(sql, -1)

                Catch ex As Exception
                    ngcnt += 1

                End Try
            Next

            ' コミット
            db.CommitTransaction()

            ' 画面リセット
            SetFormContents()

            ' 再フィルタ
            Filter()

            MELTENEXMessage.ShowInformationDialog("品目マスタの取込が完了しました。" + vbCrLf +
                                            $"読取件数：{dtItemMaster.Rows.Count}件" + vbCrLf +
                                            $"取込件数：{cnt}件" + vbCrLf +
                                            $"無視件数：{ngcnt}件", "", True)

        Catch ex As Exception
            ' ロールバック
            db.RollbackTransaction()
            ' Reaching this point means the commit did not happen, so the earlier category delete
            ' is undone as well.
            MELTENEXMessage.ShowErrorDialog("品目マスタの取込に失敗しました。" + vbCrLf + "マスタ内容は変更されていません。" + vbCrLf + ex.Message, "", True)

        Finally
            ' 終了処理
            db.Disconnect()

        End Try
    End Sub

    Private Sub ImportItemMasterWithConfirm()

        ' コンボボックスの状態を確認
        If cmbSelectCategory.Text.Length < 1 Then
            MELTENEXMessage.ShowWarningDialog("取込対象の分類を選択してください。" + vbCrLf + vbCrLf +
                                        "※対象が一覧に存在しない場合は、初回のみ手入力してください。", "", True)
            ' The same category is later used both to read the file and to clear the existing
            ' rows, so it must be present before any dialog opens.
            Exit Sub
        End If

        ' 確認メッセージ表示
        If MELTENEXMessage.ShowConfirmDialog("品目マスタの取込を実行してもよろしいですか？", "", True) = DialogResult.Yes Then

            ' 無事に取込が終了したら、dtItemMaster に DataTable が入る
            Dim openFileDialog As New OpenFileDialog() With {
                .Title = "品目マスタ",
                .Filter = "xlsxファイル(*.xlsx)|*.xlsx",
                .InitialDirectory = Application.StartupPath,
                .RestoreDirectory = True
            }

            ' ファイル選択ダイアログの表示
            If openFileDialog.ShowDialog() = DialogResult.OK Then

                ' 品目マスタ取込
                Dim dtItemMaster As DataTable = MELTENEXItem.ImportItemMaster(cmbSelectCategory.Text, openFileDialog.FileName, Nothing)

                ' チェック
                Dim errMsg As String = Nothing
                ' Nothing from the reader sets an empty message, which ends the import with no
                ' further dialog. A table with zero rows sets a warning instead.
                If IsNothing(dtItemMaster) Then
                    errMsg = ""
                ElseIf dtItemMaster.Rows.Count < 1 Then
                    errMsg = "読込件数が0件です。"
                End If

                If Not IsNothing(errMsg) Then
                    ' エラー
                    If errMsg.Length <> 0 Then
                        MELTENEXMessage.ShowWarningDialog(errMsg, "", True)
                        Exit Sub
                    End If

                Else
                    ' 品目マスタ登録
                    ImportItemMaster(dtItemMaster)
                    ' The import path is reached only when errMsg stayed Nothing, meaning the
                    ' table has at least one row.
                    openFileDialog = Nothing

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' With no connection passed, the method opens and closes its own connection and shows errors
    ''' itself, returning -1 on failure. With a caller's connection, it leaves the connection open
    ''' and rethrows so the caller's transaction can roll back.
    ''' </summary>
    Private Function DeleteItemMaster(category As String, Optional arg_db As SqlDbIf = Nothing) As Integer

        Dim cnt As Integer = -1
        Dim bIsSingle As Boolean = IsNothing(arg_db)
        Dim db As SqlDbIf = If(bIsSingle, New SqlDbIf(False), arg_db)
        Dim sql As String = ""
        Try

            If bIsSingle Then db.Connect()

            ' 指定分類の品目マスタを削除
            sql += $"DELETE FROM m_item WHERE category = {db.sqlStrEsc_NotUseNull(category)}"
            cnt = db.ExecuteSql(sql, -1)

        Catch ex As Exception
            Dim errMsg As String = $"指定分類品目マスタの初期化に失敗しました。{vbCrLf}{ex.Message}{vbCrLf}{vbCrLf}{sql}"
            ' The failing SQL text is appended to the message to help diagnose escaping or
            ' category problems.
            If bIsSingle Then MELTENEXMessage.ShowErrorDialog(errMsg, "", True) Else Throw New Exception(errMsg)

        Finally
            ' 終了処理
            If bIsSingle Then db.Disconnect()

        End Try

        ' On success this is ExecuteSql's result for the DELETE, which btnDelete_Click reports as
        ' the deleted count.
        Return cnt
    End Function
#End Region

End Class
