''' <summary>
''' The settings file, the saved screen sizes and the log.
''' </summary>
Public Class SettingsTests
    Public Sub New()
        Init()
    End Sub

    <Fact>
    Public Sub PreferenceWritesDefaultsThenReadsTheFile()
        Dim ini = MELTENEXCommon.INI
        ' Deleting the INI makes the next clsSqlPreference write the defaults, and host and
        ' instance are joined into the data source.
        IO.File.Delete(ini.IniFileName)
        Try
            Dim created As New clsSqlPreference()
            Assert.Equal({"localhost", "\sqlexpress", "EquipInvMgr", "sa", "sa", "15", "300"},
                         {"Host", "Instance", "Database", "User", "Password", "ConnectionTimeout", "CommandTimeout"}.Select(Function(k) ini.sGetIniFile("Database", k)))
            Assert.Contains("Data Source=localhost\sqlexpress", created.sSqlConnectionString)

            ' Values edited in the file are read back by a new instance, with CommandTimeout
            ' parsed as the integer 60.
            ini.PutIniFile("Database", "Database", "別DB")
            ini.PutIniFile("Database", "CommandTimeout", "60")
            Dim read As New clsSqlPreference()
            Assert.Equal("別DB", read.sDatabase)
            Assert.Equal(60, read.nCommandTimeout)
            Assert.Contains("Initial Catalog=別DB", read.sSqlConnectionString)

            ' A host that does not resolve fails the ping before any connection is tried.
            ini.PutIniFile("Database", "Host", "no-such-host.invalid")
            Dim ex = Assert.Throws(Of Exception)(Function() New SqlDbIf(True))
            Assert.StartsWith("サーバーに接続できません。", ex.Message)
            Dim categories As List(Of String) = Nothing
            Using dialogs As New Dialogs()
                ' GetItemCategories catches the failure, shows it in one message and returns a
                ' list holding only the empty entry.
                categories = MELTENEXTableColumns.GetItemCategories()
                Assert.StartsWith("一覧の取得に失敗しました。" & vbCrLf & "サーバーに接続できません。", dialogs.Messages.Single())
            End Using
            Assert.Equal({""}, categories)
        Finally
            ' The next use writes the defaults again.
            IO.File.Delete(ini.IniFileName)
        End Try
    End Sub

    <Fact>
    Public Sub ScreenSizeAndColumnWidthComeBack()
        Dim size As Size
        Open(Forms.MELTENEX4000, Sub(f)
                                      ' The window grows by 40 by 30 and one column is set to 222;
                                      ' closing saves both, and reopening must restore them.
                                      f.Size = New Size(f.Width + 40, f.Height + 30)
                                      size = f.Size
                                      f.dgvStocktake.Columns("col_maker").Width = 222
                                  End Sub, {})
        Dim reopened As Size, reopenedWidth As Integer
        Open(Forms.MELTENEX4000, Sub(f)
                                      reopened = f.Size
                                      reopenedWidth = f.dgvStocktake.Columns("col_maker").Width
                                  End Sub, {})
        Assert.Equal(size, reopened)
        Assert.Equal(222, reopenedWidth)
    End Sub

    <Fact>
    Public Sub DialogsAreLogged()
        ' No answers the confirm; the log shows it with its line break turned into a space and the
        ' choice made, logs the warning, and omits the information dialog shown with False.
        Using New Dialogs(DialogResult.No)
            MELTENEXMessage.ShowConfirmDialog("ログ確認" & vbCrLf & "続行しますか？", "確認")
            MELTENEXMessage.ShowWarningDialog("ログ警告", "警告")
            MELTENEXMessage.ShowInformationDialog("ログなし", "情報", False)
        End Using
        Dim log = LogText()
        Assert.Contains(vbTab & "確認" & vbTab & "ログ確認 続行しますか？  【No】を選択", log)
        Assert.Contains(vbTab & "警告" & vbTab & "ログ警告", log)
        Assert.DoesNotContain("ログなし", log)
    End Sub
End Class
