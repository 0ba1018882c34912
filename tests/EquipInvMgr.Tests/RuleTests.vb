''' <summary>
''' What the screens rest on: SqlDbIf's escapes, transactions and errors, form arguments, the INI
''' defaults and the item file's failures.
''' </summary>
Public Class RuleTests
    ''' <summary>
    ''' Shared by every fact in this class and made with False, where the Seed and Query helpers
    ''' pass True; the escape facts never call Connect, while the transaction and error facts call
    ''' Connect and Disconnect themselves.
    ''' </summary>
    Private ReadOnly db As SqlDbIf

    Public Sub New()
        ' Init must run before SqlDbIf is made, because the connection settings come from the INI
        ' file that Init points beside the tests; its ready flag makes repeat calls from later
        ' classes return at once.
        Init()
        db = New SqlDbIf(False)
    End Sub

    <Fact>
    Public Sub StringEscapes()
        ' An empty string becomes the bare keyword null with a trailing space rather than a quoted
        ' empty string, quotes are doubled, and a length argument cuts the text first, so "abc"
        ' with 2 gives 'ab'.
        Assert.Equal("null ", db.sqlStrEsc(""))
        Assert.Equal("'a''b'", db.sqlStrEsc("a'b"))
        Assert.Equal("'ab'", db.sqlStrEsc("abc", 2))
        ' Unlike sqlStrEsc, the NotUseNull variant keeps an empty value as two quotes.
        Assert.Equal("''", db.sqlStrEsc_NotUseNull(""))
        Assert.Equal("'O''Neil'", db.sqlStrEsc_NotUseNull("O'Neil"))
        ' With an operator, empty text becomes IS NULL, because = NULL never matches in SQL; other
        ' text gets the operator put in front of the quoted value.
        Assert.Equal(" IS NULL ", db.sqlStrEsc("", "="))
        Assert.Equal("<>'x'", db.sqlStrEsc("x", "<>"))
        Assert.Equal("'ＡＢ'", db.sqlStrWideEsc("AB"))
    End Sub

    <Fact>
    Public Sub NumberBitAndDateEscapes()
        ' Empty or non-numeric text gives null, and thousands commas are dropped; a second
        ' argument replaces only unparsable input, so a valid "42" still wins over -7.
        Assert.Equal("null ", db.sqlNumEsc(""))
        Assert.Equal("null ", db.sqlNumEsc("abc"))
        Assert.Equal("1234.5", db.sqlNumEsc("1,234.5"))
        Assert.Equal("-7", db.sqlNumEsc("x", -7))
        Assert.Equal("42", db.sqlNumEsc("42", -7))
        ' Any nonzero number maps to 1 (here "2"), the words True and False map to 1 and 0, and
        ' anything else gives null; a default argument replaces the null cases, so with True both
        ' "" and "x" become 1.
        Assert.Equal({"null ", "0 ", "1 ", "1 ", "0 ", "null "}, {"", "0", "2", "True", "False", "x"}.Select(Function(v) db.sqlBitEsc(v)))
        Assert.Equal({"1 ", "0 ", "1 "}, {"", "False", "x"}.Select(Function(v) db.sqlBitEsc(v, True)))
        Assert.Equal("0 ", db.sqlBitEsc("x", False))
        Assert.Equal("null ", db.sqlDatEsc(""))
        Assert.Equal("null ", db.sqlDatEsc("not a date"))
        ' A valid date is written back quoted in year/month/day and 24-hour time.
        Assert.Equal("'2024/01/02 03:04:05'", db.sqlDatEsc("2024/01/02 03:04:05"))
        ' An open end is filled with fixed bounds, and the end date is made exclusive by adding
        ' one day: an end of 2024/01/05 gives d < '2024/01/06', so that whole day is included; an
        ' unreadable end with an empty start gives no condition at all.
        Assert.Equal(" ( '2024/01/05'<=d AND d<'2079/01/01') ", db.sqlDateRangeEsc("d", "2024/01/05", ""))
        Assert.Equal(" ( '1900/01/01'<=d AND d<'2024/01/06') ", db.sqlDateRangeEsc("d", "", "2024/01/05"))
        Assert.Equal("", db.sqlDateRangeEsc("d", "", "x"))
    End Sub

    <Fact>
    Public Sub ListAndLikeEscapes()
        ' The list is split on runs of half-width and full-width spaces, and each item is escaped
        ' alone, so b'c becomes 'b''c'; empty input gives ( NULL ), which keeps IN valid and
        ' matches no row.
        Assert.Equal(" ( 'a','b''c' ) ", db.sqlInEsc("a　 b'c"))
        Assert.Equal(" ( NULL ) ", db.sqlInEsc(""))
        ' Text is turned into full-width characters, each run of spaces becomes or (and with
        ' True), and a comma becomes a full-width asterisk; empty input gives no text.
        Assert.Equal("'ａ or ｂ＊ｃ'", db.sqlConEsc("a  b,c"))
        Assert.Equal("'ａ and ｂ'", db.sqlConEsc("a b", True))
        Assert.Equal("", db.sqlConEsc(""))
        ' The LIKE wildcards %, _, [ and ^ are put in brackets so they match literally; mode 0 is
        ' starts-with, 1 is contains and 2 is ends-with, and empty input gives NULL.
        Assert.Equal({" 'a[%][_][[][^]''%'", " '%a%'", " '%a'", "NULL "}, {db.sqlLikeEsc("a%_[^'"), db.sqlLikeEsc("a", 1), db.sqlLikeEsc("a", 2), db.sqlLikeEsc("")})
        ' sqlLikeEscNew adds mode 0 for an exact match, so its numbers are shifted by one from
        ' sqlLikeEsc: 1 starts-with, 2 contains, 3 ends-with.
        Assert.Equal({" 'a'", " 'a%'", " '%a%'", " '%a'"}, Enumerable.Range(0, 4).Select(Function(m) db.sqlLikeEscNew("a", m)))
        ' Each space-separated word gets its own LIKE, using sqlLikeEsc's mode numbers, and the
        ' words are joined by the given operator; a single word needs no operator.
        Assert.Equal(" ( ( c LIKE '%a%')  AND ( c LIKE '%[_]b%')  ) ", db.sqlMultiLikeEsc("c", "a  _b", 1, "AND"))
        Assert.Equal(" ( ( c LIKE 'a%')  ) ", db.sqlMultiLikeEsc("c", "a", 0))
    End Sub

    <Fact>
    Public Sub TransactionsCommitAndRollBack()
        ' Seeding with no rows empties the table, so both counts start from zero.
        Seed("m_item", ITEM_COLUMNS)
        db.Connect()
        db.BeginTransaction()
        db.ExecuteSql("INSERT INTO m_item (category, device, product, maker) VALUES ('R', 'R', 'R', 'R')")
        db.RollbackTransaction()
        db.BeginTransaction()
        db.ExecuteSql("INSERT INTO m_item (category, device, product, maker) VALUES ('C', 'C', 'C', 'C')")
        db.CommitTransaction()
        Assert.Equal(1, db.RecordCount("m_item", "category = 'C'"))
        Assert.Equal(0, db.RecordCount("m_item", "category = 'R'"))
        db.Disconnect()
    End Sub

    <Fact>
    Public Sub SqlErrorsCarryTheStatement()
        ' The seeded row holds K in the four columns the insert fills, so the insert hits a
        ' duplicate key.
        Seed("m_item", ITEM_COLUMNS, {"K", "K", "K", "K", "", "", "", "", "", ""})
        db.Connect()
        Dim sql = "INSERT INTO m_item (category, device, product, maker) VALUES ('K', 'K', 'K', 'K')"
        Dim ex = Assert.Throws(Of Exception)(Sub() db.ExecuteSql(sql))
        ' The message carries the failing statement, while the numeric error is kept separately in
        ' LastErrorCode.
        Assert.StartsWith("ExecuteSql Error:Sql=" & sql & ", MSG:", ex.Message)
        Assert.Equal(SqlDbIf.SQL_ERROR_KEY_DUP, db.LastErrorCode)

        Dim table As New DataTable("items")
        ' GetDataAll names the DataTable in its message and keeps the driver's SqlException as the
        ' inner exception.
        ex = Assert.Throws(Of Exception)(Sub() db.GetDataAll(table, "SELECT * FROM no_table"))
        Assert.StartsWith("getDataAll Error:DataTable=items:Sql=SELECT * FROM no_table, MSG:", ex.Message)
        Assert.IsType(Of SqlClient.SqlException)(ex.InnerException)
        db.Disconnect()
    End Sub

    <Fact>
    Public Sub MissingOrWrongFormArgumentGivesDefault()
        Dim form As New MELTENEX0000()
        ' GetArgument is private and generic, so it is fetched by reflection and closed over each
        ' type before it is invoked with index 0.
        Dim getArgument = GetType(MELTENEX0000).GetMethod("GetArgument", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using dialogs As New Dialogs()
            ' With no ARGUMENTS set, the type's default comes back; "abc" cannot become an
            ' Integer, so 0 comes back. Each failure shows one message, and the second message
            ' quotes the value.
            Assert.Null(getArgument.MakeGenericMethod(GetType(String)).Invoke(form, {0}))
            form.ARGUMENTS = {"abc"}
            Assert.Equal(0, getArgument.MakeGenericMethod(GetType(Integer)).Invoke(form, {0}))
            Assert.Equal({"引数が渡されていないため、MELTENEXForm引数(0)の取得に失敗しました。規定値が返却されます。",
                          "型変換に失敗したため、0番目のSKSForm引数の取得に失敗しました。規定値が返却されます。" & vbCrLf & "値：abc"}, dialogs.Messages)
        End Using
        form.Dispose()
    End Sub

    <Fact>
    Public Sub IniDefaultsForMissingKeys()
        Dim ini = MELTENEXCommon.INI
        ' A missing section or key reads as ERR for text and -1 for a number.
        Assert.Equal("ERR", ini.sGetIniFile("None", "Key"))
        Assert.Equal(-1, ini.nGetIniFile("None", "Key"))
        ini.PutIniFile("Rule", "Text", "abc")
        ' With this flag off, a non-numeric value read as a number also gives -1; the flag is set
        ' back straight away so later reads are unaffected.
        ini.bIniTypeNormal = False
        Assert.Equal(-1, ini.nGetIniFile("Rule", "Text"))
        ini.bIniTypeNormal = True
        Dim saved = ini.IniFileName
        ' A relative name stays the file that it named when it was set.
        Dim cwd = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(IO.Path.GetDirectoryName(saved))
        ini.IniFileName = IO.Path.GetFileName(saved)
        IO.Directory.SetCurrentDirectory(IO.Path.GetTempPath())
        Assert.Equal("abc", ini.sGetIniFile("Rule", "Text"))
        IO.Directory.SetCurrentDirectory(cwd)
        ' A path in a directory that does not exist makes PutIniFile throw; the saved name is
        ' restored before the asserts so that a failed assert cannot leave later facts on the bad
        ' path.
        ini.IniFileName = "/no/such/dir/x.ini"
        Dim ex = Assert.Throws(Of ApplicationException)(Sub() ini.PutIniFile("S", "K", "V"))
        ini.IniFileName = saved
        Assert.StartsWith("ＩＮＩファイルに値を設定できません", ex.Message)
        Assert.EndsWith("エラーコード：3", ex.Message)
    End Sub

    <Fact>
    Public Sub ItemFileFailuresShowAndReturnNothing()
        ' The workbook is read from the Data folder beside the tests.
        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "items.xlsx")
        Using dialogs As New Dialogs()
            ' The named sheet gives one row for this category, while a missing sheet and a missing
            ' file each return Nothing and show one message, which makes two; the first names the
            ' sheet.
            Assert.Equal(1, MELTENEXItem.ImportItemMaster("計測器", file, "品目").Rows.Count)
            Assert.Null(MELTENEXItem.ImportItemMaster("計測器", file, "無いシート"))
            Assert.Null(MELTENEXItem.ImportItemMaster("計測器", file & ".none", Nothing))
            Assert.Equal(2, dialogs.Messages.Count)
            Assert.StartsWith("品目マスタファイルの読込に失敗しました。" & vbCrLf & "シート【無いシート】が存在しません。", dialogs.Messages(0))
        End Using
    End Sub
End Class
