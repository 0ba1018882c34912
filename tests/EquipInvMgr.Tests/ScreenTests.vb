''' <summary>
''' What each screen does, through the screens as the program opens them.
''' </summary>
Public Class ScreenTests
    ''' <summary>
    ''' This is the workbook that the import facts read.
    ''' </summary>
    Private ReadOnly itemFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "items.xlsx")

    Public Sub New()
        Init()
    End Sub

    ''' <summary>
    ''' Three items go in, two under PC and one under 周辺 with an empty section; the ten values
    ''' follow the ITEM_COLUMNS order.
    ''' </summary>
    Private Sub SeedItems()
        Seed("m_item", ITEM_COLUMNS,
             {"PC", "ノート", "X1", "L社", "総務", "1000", "倉庫A", "1", "上", ""},
             {"PC", "デスク", "D1", "D社", "経理", "2000", "倉庫B", "2", "下", ""},
             {"周辺", "モニタ", "M1", "E社", "", "300", "倉庫A", "3", "中", ""})
    End Sub

    ''' <summary>
    ''' Four stock rows go in, and T2's memo holds a comma and quotes for the CSV fact; the serials
    ''' are S2 for T1 and S1 for T2, and the expected lists place T2 ahead of T1.
    ''' </summary>
    Private Sub SeedStock()
        Seed("t_stock", STOCK_COLUMNS,
             {"T1", "PC", "ノート", "X1", "L社", "S2", "倉庫A", "1", "上", "新品", ""},
             {"T2", "PC", "ノート", "X1", "L社", "S1", "倉庫A", "1", "上", "中古", "a,""b"""},
             {"T3", "周辺", "モニタ", "M1", "E社", "S3", "倉庫A", "3", "中", "新品", ""},
             {"T4", "PC", "デスク", "D1", "D社", "S4", "倉庫B", "2", "下", "新品", ""})
    End Sub

    <Fact>
    Public Sub StartShowsVersionAndLogs()
        ' Opening the menu should show the assembly version, raise no dialog and write the start
        ' line to the day's log.
        Using dialogs As New Dialogs()
            Dim menu As New MELTENEX1000()
            menu.Show()
            Assert.Equal("Ver." & GetType(MELTENEX1000).Assembly.GetName().Version.ToString(), menu.lblSysVer.Text)
            menu.Dispose()
            Assert.Empty(dialogs.Messages)
        End Using
        Assert.Contains("システム起動" & vbTab & "EquipInvMgrが起動しました。", LogText())
    End Sub

    <Fact>
    Public Sub MenuOpensEachScreenAndEndsOnlyOnYes()
        Dim menu As New MELTENEX1000()
        ' The answers serve the two close prompts in turn; each screen button opens a modal screen
        ' that Dialogs records by title and then closes.
        Using dialogs As New Dialogs(DialogResult.No, DialogResult.Yes)
            menu.Show()
            menu.btnMELTENEX2000.PerformClick()
            menu.btnMELTENEX3000.PerformClick()
            menu.btnMELTENEX4000.PerformClick()
            Assert.Equal({"品目マスタ", "在庫照会", "棚卸照会"}, dialogs.Screens.Select(Function(f) f.Text))

            ' The first close is answered No, so the menu stays; the second is answered Yes, which
            ' disposes it and logs the exit.
            menu.btnClose.PerformClick()
            Assert.False(menu.IsDisposed)
            menu.btnClose.PerformClick()
            Assert.True(menu.IsDisposed)
            Assert.Equal({"システムを終了してもよろしいですか？", "システムを終了してもよろしいですか？"}, dialogs.Messages)
        End Using
        Assert.Contains("MELTENEX4000が閉じられました。", LogText())
        Assert.Contains("EquipInvMgrを終了しました。", LogText())
    End Sub

    <Fact>
    Public Sub ItemSearchCombinesFilters()
        SeedItems()
        ' act runs inside the modal screen, so its results are kept in locals and asserted only
        ' after Open returns.
        Dim narrow As String() = Nothing, wide As String() = Nothing, narrowCount As String = "", wideCount As String = ""
        Open(Forms.MELTENEX2000, Sub(f)
                                      ' With partial text in both boxes, F5 narrows the list to
                                      ' X1; clearing the device and using the filter button widens
                                      ' it to both PC items, and the count label shows the number
                                      ' followed by 件.
                                      f.cmbCategory.Text = "P"
                                      f.cmbDevice.Text = "ノ"
                                      Press(f, Keys.F5)
                                      narrow = Cells(f.dgvItem, "col_product") : narrowCount = f.lblRowCount.Text
                                      f.cmbDevice.Text = ""
                                      f.btnFilter.PerformClick()
                                      wide = Cells(f.dgvItem, "col_product") : wideCount = f.lblRowCount.Text
                                  End Sub, {})
        Assert.Equal({"X1"}, narrow)
        Assert.Equal("1件", narrowCount)
        Assert.Equal({"X1", "D1"}, wide)
        Assert.Equal("2件", wideCount)
    End Sub

    <Fact>
    Public Sub ImportReplacesOnlyTheChosenCategory()
        ' Two categories are seeded so the import can be seen replacing only 事務機 and leaving T0
        ' under 計測器 untouched.
        Seed("m_item", ITEM_COLUMNS, {"事務機", "PC", "OLD", "L社", "", "", "", "", "", ""}, {"計測器", "テスター", "T0", "H社", "", "", "", "", "", ""})
        Dim empty As DataTable = Nothing
        Dim dialogs = Open(Forms.MELTENEX2000, Sub(f)
                                                   f.cmbSelectCategory.Text = "事務機"
                                                   ' The table read by the shared ImportItemMaster is
                                                   ' handed straight to the screen's private method of
                                                   ' the same name; of the 3 rows read, 2 are imported
                                                   ' and 1 is ignored, and the old OLD row disappears.
                                                   CallPrivate(f, "ImportItemMaster", MELTENEXItem.ImportItemMaster(f.cmbSelectCategory.Text, itemFile, Nothing))
                                                   f.cmbSelectCategory.Text = ""
                                                   ' F1 with no category chosen only asks for one,
                                                   ' while reading a category that is absent from the
                                                   ' workbook returns an empty table rather than
                                                   ' Nothing.
                                                   Press(f, Keys.F1)
                                                   empty = MELTENEXItem.ImportItemMaster("無い分類", itemFile, Nothing)
                                               End Sub, {})
        Assert.Equal("品目マスタの取込が完了しました。" & vbCrLf & "読取件数：3件" & vbCrLf & "取込件数：2件" & vbCrLf & "無視件数：1件", dialogs.Messages(0))
        Assert.StartsWith("取込対象の分類を選択してください。", dialogs.Messages(1))
        Assert.Equal(0, empty.Rows.Count)
        Dim items = Query("SELECT * FROM m_item ORDER BY category, product")
        Assert.Equal({"X1", "X2", "T0"}, Column(items, "product"))
        ' Row 0 is X1, and its other columns come from the workbook.
        Assert.Equal({"総務", "120000", "倉庫A", "1", "上", "新規"}, {"section", "price", "storage", "location", "location_level", "memo"}.Select(Function(c) items.Rows(0)(c).ToString()))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheCategory()
        SeedItems()
        Dim categories As List(Of String) = Nothing
        ' Yes confirms the PC delete and OK closes its result; the second Yes confirms 周辺, the
        ' rest default to OK, and a blank category shows a warning without asking first.
        Dim dialogs = Open(Forms.MELTENEX2000, Sub(f)
                                                   f.cmbSelectCategory.Text = "PC"
                                                   f.btnDelete.PerformClick()
                                                   ' After a delete, the category list is rebuilt with
                                                   ' a leading empty entry and only the categories that
                                                   ' remain.
                                                   categories = f.cmbCategory.DataSource
                                                   f.cmbSelectCategory.Text = "周辺"
                                                   Press(f, Keys.F4)
                                                   f.cmbSelectCategory.Text = ""
                                                   Press(f, Keys.F4)
                                               End Sub, {DialogResult.Yes, DialogResult.OK, DialogResult.Yes})
        Assert.Equal({"", "周辺"}, categories)
        Assert.Equal({"分類【PC】の品目マスタを削除します。" & vbCrLf & "よろしいですか？", "2件の品目マスタを削除しました。",
                      "分類【周辺】の品目マスタを削除します。" & vbCrLf & "よろしいですか？", "1件の品目マスタを削除しました。",
                      "削除対象の分類を指定してください。"}, dialogs.Messages)
        Assert.Equal(0, Query("SELECT * FROM m_item").Rows.Count)
    End Sub

    <Fact>
    Public Sub StockSearchFiltersSortsAndLimits()
        SeedStock()
        Dim all As String() = Nothing, filtered As String() = Nothing
        Dim limitedCount As String = ""
        Open(Forms.MELTENEX3000, Sub(f)
                                      ' F5 with no filters lists all four rows in the screen's
                                      ' sort order, and PC with 新品 then leaves T4 and T1.
                                      Press(f, Keys.F5)
                                      all = Cells(f.dgvStock, "col_tag_id")
                                      f.cmbCategory.Text = "PC"
                                      f.cmbStatus.Text = "新品"
                                      f.btnFilter.PerformClick()
                                      filtered = Cells(f.dgvStock, "col_tag_id")
                                      ' 10,001 rows of one more category, over the limit
                                      Dim db As New SqlDbIf(True)
                                      For block = 0 To 10
                                          db.ExecuteSql("INSERT INTO t_stock (tag_id, category) VALUES " &
                                                        String.Join(", ", Enumerable.Range(block * 1000, If(block = 10, 1, 1000)).Select(Function(i) $"('N{i}', 'ZZ')")))
                                      Next
                                      db.Disconnect()
                                      f.cmbCategory.Text = "" : f.cmbStatus.Text = ""
                                      ' 10,005 rows now match, but the label reads 10,000 with a
                                      ' thousands comma, so the search stops at that many.
                                      Press(f, Keys.F5)
                                      limitedCount = f.lblRowCount.Text
                                  End Sub, {})
        Assert.Equal({"T4", "T2", "T1", "T3"}, all)
        Assert.Equal({"T4", "T1"}, filtered)
        Assert.Equal("10,000件", limitedCount)
    End Sub

    <Fact>
    Public Sub ExportWritesTheListAsCsv()
        SeedStock()
        Dim file = IO.Path.GetTempFileName()
        Dim dialogs = Open(Forms.MELTENEX3000, Sub(f)
                                                   ' F1 pressed before any search exports nothing and
                                                   ' shows a warning; the key is posted to the focused
                                                   ' drop-down so it travels the route a typed key
                                                   ' takes.
                                                   PressInFocused(f, Keys.F1)
                                                   f.cmbDevice.Text = "ノ"
                                                   Press(f, Keys.F5)
                                                   ' After filtering to the two ノート rows, the export is
                                                   ' called with the temp path; the second answer, No,
                                                   ' declines opening the file.
                                                   CallPrivate(f, "ExportStock", file)
                                               End Sub, {DialogResult.OK, DialogResult.No})
        Assert.Equal({"出力件数が0件です。", "在庫情報CSVの出力が完了しました。" & vbCrLf & "ファイルを開きますか？"}, dialogs.Messages)
        Dim lines = IO.File.ReadAllText(file, MELTENEXEncode.ENC_DEFAULT).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("分類,装置,品名・型式,メーカー,使用箇所,シリアル,単価,タグID,置場,棚,段,状態,備考,作成日時,更新日時", lines(0))
        ' Empty fields such as the price stay blank, and the memo a,"b" is quoted with its inner
        ' quotes doubled.
        Assert.StartsWith("PC,ノート,X1,L社,,S1,,T2,倉庫A,1,上,中古,""a,""""b"""""",", lines(1))
        Assert.StartsWith("PC,ノート,X1,L社,,S2,,T1,", lines(2))
        ' The file ends with a line break, so splitting leaves one empty string after the two data
        ' lines.
        Assert.Equal({""}, lines.Skip(3))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub EditOpensTheDetailOfTheSelectedRow()
        SeedStock()
        Dim tags As New List(Of String)
        Dim memos As String() = Nothing
        Open(Forms.MELTENEX3000, Sub(f)
                                      Press(f, Keys.F5)
                                      ' After F5, row 0 is T4 and rows 1 to 3 are T2, T1 and T3,
                                      ' so F2, the edit button and a double-click each open the
                                      ' detail for the current row.
                                      Using detail As New Dialogs() With {.OnScreen = Sub(d) tags.Add(CType(d, MELTENEX3100).lblTagId.Text)}
                                          f.dgvStock.CurrentCell = f.dgvStock.Rows(1).Cells(0)
                                          Press(f, Keys.F2)
                                          f.dgvStock.CurrentCell = f.dgvStock.Rows(2).Cells(0)
                                          f.btnEdit.PerformClick()
                                          ' The third detail replaces the stock with a single T9
                                          ' row and closes with OK; the list then shows only the
                                          ' new memo, while the first two details, closed without
                                          ' OK, leave the list as it was.
                                          detail.OnScreen = Sub(d)
                                                                tags.Add(CType(d, MELTENEX3100).lblTagId.Text)
                                                                Seed("t_stock", STOCK_COLUMNS, {"T9", "PC", "", "", "", "", "", "", "", "", "変更後"})
                                                                d.DialogResult = DialogResult.OK
                                                            End Sub
                                          f.dgvStock.CurrentCell = f.dgvStock.Rows(3).Cells(0)
                                          CallPrivate(f.dgvStock, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 3))
                                      End Using
                                      memos = Cells(f.dgvStock, "col_memo")
                                  End Sub, {})
        Assert.Equal({"T2", "T1", "T3"}, tags)
        Assert.Equal({"変更後"}, memos)
    End Sub

    <Fact>
    Public Sub DetailShowsUpdatesAndDeletes()
        SeedStock()
        Dim shown As String = ""
        Dim detail = Forms.MELTENEX3100
        ' The detail is opened directly with the tag as its argument and shows the stored values;
        ' F10 saves the edits after the Yes, so message 0 is the question and message 1 the
        ' result.
        Dim dialogs = Open(detail, Sub(f)
                                       shown = String.Join("|", f.lblCategory.Text, f.lblDevice.Text, f.lblSerial.Text, f.cmbStorage.Text, f.cmbStatus.Text, f.tbMemo.Text)
                                       f.cmbStorage.Text = "倉庫Z" : f.cmbLocation.Text = "9" : f.cmbLocationLevel.Text = "最上" : f.cmbStatus.Text = "未修理"
                                       f.cmbSection.Text = "製造" : f.tbPrice.Text = "5000" : f.tbMemo.Text = "更新"
                                       Press(f, Keys.F10)
                                   End Sub, {DialogResult.Yes}, "T2")
        Assert.Equal("PC|ノート|S1|倉庫A|中古|a,""b""", shown)
        Assert.Equal(DialogResult.OK, detail.DialogResult)
        Assert.Equal("在庫情報の更新が完了しました。" & vbCrLf & "更新タグID:T2", dialogs.Messages(1))
        Dim row = Query("SELECT * FROM t_stock WHERE tag_id = 'T2'").Rows(0)
        ' The update also stamps the current user name and a time within the last minute.
        Assert.Equal({"倉庫Z", "9", "最上", "未修理", "製造", "5000", "更新", Environment.UserName},
                     {"storage", "location", "location_level", "status", "section", "price", "memo", "update_user"}.Select(Function(c) row(c).ToString()))
        Assert.True(CDate(row("update_date")) > Now.AddMinutes(-1))

        ' Saving with no edits still stamps update_user; F4 and the delete button each remove a
        ' row after Yes, which leaves T1 and T2.
        Open(Forms.MELTENEX3100, Sub(f) f.btnUpdate.PerformClick(), {DialogResult.Yes}, "T1")
        Assert.Equal(Environment.UserName, Query("SELECT update_user FROM t_stock WHERE tag_id = 'T1'").Rows(0)(0))
        dialogs = Open(Forms.MELTENEX3100, Sub(f) Press(f, Keys.F4), {DialogResult.Yes}, "T3")
        Assert.Equal("在庫情報の削除が完了しました。" & vbCrLf & "削除タグID:T3", dialogs.Messages(1))
        Open(Forms.MELTENEX3100, Sub(f) f.btnDelete.PerformClick(), {DialogResult.Yes}, "T4")
        Assert.Equal({"T1", "T2"}, Column(Query("SELECT tag_id FROM t_stock ORDER BY tag_id"), "tag_id"))

        ' Opening a tag that was deleted shows one message naming the tag.
        dialogs = Open(Forms.MELTENEX3100, Sub(f)
                                            End Sub, {}, "T3")
        Assert.Equal({"画面情報の取得に失敗しました。" & vbCrLf & "タグID：T3" & vbCrLf & "タグID：T3の在庫情報が存在しません。"}, dialogs.Messages)
    End Sub

    <Fact>
    Public Sub StocktakeCountsStockPerItem()
        SeedItems()
        SeedStock()
        Dim products As String() = Nothing, counts As String() = Nothing
        Dim rowCount As String = ""
        Open(Forms.MELTENEX4000, Sub(f)
                                      ' Each item is counted against the stock: D1 has T4, X1 has
                                      ' T1 and T2, and M1 has T3, which gives 1, 2 and 1.
                                      Press(f, Keys.F5)
                                      products = Cells(f.dgvStocktake, "col_product")
                                      counts = Cells(f.dgvStocktake, "col_stock_count")
                                      rowCount = f.lblRowCount.Text
                                  End Sub, {})
        Assert.Equal({"D1", "X1", "M1"}, products)
        Assert.Equal({"1", "2", "1"}, counts)
        Assert.Equal("3件", rowCount)

        ' With the stock emptied, every item still appears, each with a count of 0.
        Seed("t_stock", STOCK_COLUMNS)
        Open(Forms.MELTENEX4000, Sub(f)
                                      f.btnFilter.PerformClick()
                                      counts = Cells(f.dgvStocktake, "col_stock_count")
                                  End Sub, {})
        Assert.Equal({"0", "0", "0"}, counts)
    End Sub
End Class
