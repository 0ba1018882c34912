''' <summary>
''' Stock search screen: the filter combo boxes become a LIKE-based WHERE clause, a TOP-limited
''' query against t_stock fills the grid, and the row count label is refreshed afterwards. The
''' function keys and buttons share the same three actions: filter, CSV export of the grid's current
''' contents, and editing the selected row. Editing opens MELTENEX3100 with the row's tag ID. When
''' that form returns OK, the combo lists are reloaded and the search is rerun so the grid shows the
''' change. The grid's DataSource is expected to be a DataTable from InitializeForm onward.
''' </summary>
Public Class MELTENEX3000
    Inherits MELTENEX0000

    Protected Overrides Sub InitializeForm()
        ' Starts with an empty DataTable so Filter has a table to fill and export has a DataSource
        ' even before any search.
        dgvStock.DataSource = New DataTable()
        SetLabelRowCount(0)
    End Sub

    Protected Overrides Sub SetFormContents()
        ' Also called after a successful edit, so values added there appear in the lists.
        cmbCategory.DataSource = MELTENEXTableColumns.GetStockCategories()
        cmbDevice.DataSource = MELTENEXTableColumns.GetStockDevices()
        cmbProduct.DataSource = MELTENEXTableColumns.GetStockProducts()
        cmbMaker.DataSource = MELTENEXTableColumns.GetStockMakers()
        cmbStorage.DataSource = MELTENEXTableColumns.GetStockStorages()
        cmbLocation.DataSource = MELTENEXTableColumns.GetStockLocations()
        cmbLocationLevel.DataSource = MELTENEXTableColumns.GetStockLocationLevels()
        cmbStatus.DataSource = MELTENEXTableColumns.GetStockStatuses()
    End Sub

    ''' <summary>
    ''' F1, F2, F5 and F12 call the same routines as the Export, Edit, Filter and Close buttons.
    ''' </summary>
    Protected Overrides Sub KeyDownF1()
        ExportStockWithConfirm()
    End Sub

    Protected Overrides Sub KeyDownF2()
        EditStock()
    End Sub

    Protected Overrides Sub KeyDownF5()
        Filter()
    End Sub

    Protected Overrides Sub KeyDownF12()
        Close()
    End Sub

    Private Sub pnlFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbCategory.KeyDown, cmbDevice.KeyDown, cmbProduct.KeyDown, cmbMaker.KeyDown
        ' Only the first four combo boxes are wired here; Enter moves focus forward in tab order,
        ' wrapping at the end.
        If e.KeyData = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        Filter()
    End Sub

    Private Sub dgvStock_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStock.CellDoubleClick
        EditStock()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ExportStockWithConfirm()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        EditStock()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub SetLabelRowCount(count As Long)
        ' The count is formatted by the extension method and then suffixed with the unit 件.
        lblRowCount.Text = count.ToSeparateNumberString() + "件"
    End Sub


    ''' <summary>
    ''' 検索条件生成
    ''' </summary>
    ''' <returns>検索条件</returns>
    Private Function GetFilterConditions() As String
        ' Each non-empty combo adds a substring match; the first uses WHERE and later ones use
        ' AND. For example, category "PC" and maker "O'Neil" give " WHERE category LIKE '%PC%' AND
        ' maker LIKE '%O''Neil%'". With every combo empty the result is "", so the query is
        ' limited only by TOP.
        Dim where As String
        Try
            where = ""
            If (cmbCategory.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "category LIKE '%" & cmbCategory.Text.Replace("'", "''") & "%'"
            If (cmbDevice.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "device LIKE '%" & cmbDevice.Text.Replace("'", "''") & "%'"
            If (cmbProduct.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "product LIKE '%" & cmbProduct.Text.Replace("'", "''") & "%'"
            If (cmbMaker.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "maker LIKE '%" & cmbMaker.Text.Replace("'", "''") & "%'"
            If (cmbStorage.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "storage LIKE '%" & cmbStorage.Text.Replace("'", "''") & "%'"
            If (cmbLocation.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "location LIKE '%" & cmbLocation.Text.Replace("'", "''") & "%'"
            If (cmbLocationLevel.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "location_level LIKE '%" & cmbLocationLevel.Text.Replace("'", "''") & "%'"
            If (cmbStatus.Text.Length > 0) Then where &= If(where.Length > 0, " AND ", " WHERE ") & "status LIKE '%" & cmbStatus.Text.Replace("'", "''") & "%'"

        Catch ex As Exception
            ' On failure the clause falls back to empty, so Filter still runs an unfiltered query
            ' after the dialog.
            where = ""
            MELTENEXMessage.ShowErrorDialog("在庫情報の検索条件取得に失敗しました。" & vbCrLf & ex.Message, "", True)
        End Try
        Return where
    End Function

    ''' <summary>
    ''' フィルタ処理
    ''' </summary>
    Private Sub Filter()
        Dim dbif As New SqlDbIf(False)
        Dim sql As String

        Try
            ' 接続
            dbif.Connect()

            ' SQL分生成
            sql = ""

            ' 抽出
            sql &= "SELECT TOP(" & MELTENEXStock.FILTER_STOCK_MAXIMUM_COUNT & ") "
            sql &= "category, "
            sql &= "device, "
            sql &= "product, "
            sql &= "maker, "
            sql &= "section, "
            sql &= "serial, "
            sql &= "price, "
            sql &= "tag_id, "
            sql &= "storage, "
            sql &= "location, "
            sql &= "location_level, "
            sql &= "status, "
            sql &= "memo, "
            sql &= "insert_date, "
            sql &= "update_date "
            sql &= "FROM t_stock "
            ' The clause starts with a space and is appended directly after the table name.
            sql &= GetFilterConditions()
            sql &= "ORDER BY "
            sql &= "category, "
            sql &= "device, "
            sql &= "product, "
            sql &= "maker, "
            sql &= "storage, "
            sql &= "location, "
            sql &= "location_level, "
            sql &= "serial "

            ' データ取得
            dbif.GetDataAll(dgvStock.DataSource, sql)
            ' 取得した列を一覧に結び付け直す(Monoの一覧は結び付け後に増えた列を表示しない)
            dgvStock.DataSource = dgvStock.DataSource.Copy()

        Catch ex As Exception
            ' After an error, the grid keeps whatever the table holds at that point.
            MELTENEXMessage.ShowErrorDialog("在庫情報の検索に失敗しました。" & vbCrLf & ex.Message, "", True)

        Finally
            ' 切断
            dbif.Disconnect()

            ' 行数表示
            SetLabelRowCount(dgvStock.RowCount)
        End Try

    End Sub

    ''' <summary>
    ''' Csv出力ヘッダー取得
    ''' </summary>
    ''' <returns>Csvヘッダー</returns>
    Private Function GetExportHeaders() As String()
        ' One header per grid column, in grid order, taken from the display header text rather
        ' than the database column names.
        Dim headers(dgvStock.Columns.Count - 1) As String
        For i = 0 To dgvStock.Columns.Count - 1
            headers(i) = dgvStock.Columns(i).HeaderText
        Next
        Return headers
    End Function

    ''' <summary>
    ''' 出力処理
    ''' </summary>
    ''' <param name="filePath">出力先</param>
    Private Sub ExportStock(filePath As String)

        Try
            ' When the writer returns Nothing, the export stops here with no completion or error
            ' message from this method.
            If (MELTENEXCsv.WriteCsv(dgvStock.DataSource, filePath, MELTENEXEncode.ENC_DEFAULT, GetExportHeaders())) Is Nothing Then
                Exit Sub
            End If
            If (MELTENEXMessage.ShowConfirmDialog("在庫情報CSVの出力が完了しました。" & vbCrLf &
                                              "ファイルを開きますか？", "", True) = DialogResult.Yes) Then
                ' Opens the written file with the program associated with its extension.
                Process.Start(filePath)
            End If

        Catch ex As Exception
            MELTENEXMessage.ShowErrorDialog("在庫情報CSVの出力に失敗しました。" & vbCrLf & ex.Message, "", True)
        End Try
    End Sub

    ''' <summary>
    ''' 出力確認処理
    ''' </summary>
    Private Sub ExportStockWithConfirm()
        Dim errorMessage As String
        Dim fileDlg As SaveFileDialog

        errorMessage = Nothing

        ' An empty grid produces a warning instead of the save dialog.
        If (dgvStock.Rows.Count < 1) Then
            errorMessage = "出力件数が0件です。"
        End If

        ' エラー確認
        If (errorMessage IsNot Nothing) Then
            If (errorMessage.Length = 0) Then
                ' 処理中断
                Exit Sub
            Else
                ' 失敗
                MELTENEXMessage.ShowWarningDialog(errorMessage, "", True)
                Exit Sub
            End If
        End If

        fileDlg = New SaveFileDialog()

        fileDlg.FileName = MELTENEXStock.CSV_FILE_STOCK_NAME
        fileDlg.InitialDirectory = Application.StartupPath

        ' FilterIndex is 1-based, so 2 preselects the CSV entry.
        fileDlg.Filter = "すべてのファイル(*.*)|*.*|CSVファイル(*.csv)|*.csv"
        fileDlg.FilterIndex = 2
        ' Puts the process's current directory back after the dialog closes, so later relative
        ' paths are unaffected.
        fileDlg.RestoreDirectory = True

        'FileOKボタン押下処理
        If (fileDlg.ShowDialog = DialogResult.OK) Then
            ' 出力処理
            ExportStock(fileDlg.FileName)

            fileDlg = Nothing
        End If

    End Sub

    ''' <summary>
    ''' 在庫情報編集
    ''' </summary>
    Private Sub EditStock()
        Dim index As Integer
        Dim input As MELTENEX3100
        Dim tagId As String

        If (dgvStock.SelectedCells.Count > 0) Then
            ' Uses the row of the first selected cell, even when cells from several rows are
            ' selected.
            index = dgvStock.SelectedCells(0).RowIndex
            ' The edit form is keyed by the tag ID taken from the col_tag_id grid column.
            tagId = dgvStock.Rows(index).Cells("col_tag_id").Value

            ' 編集画面表示
            input = MELTENEXForm.ShowMELTENEXForm(Of MELTENEX3100)(My.Forms.MELTENEX3100, tagId)

            ' The reload happens only on OK; a cancelled edit leaves the grid and the combo lists
            ' as they were.
            If (input.DialogResult = DialogResult.OK) Then
                SetFormContents()
                Filter()
            End If
        End If
    End Sub

End Class
