''' <summary>
''' ログ書込み。exeと同じフォルダのLogフォルダに、日ごとのファイルへ1行ずつ追記する。
''' </summary>
Module MELTENEXLog
    ''' <summary>
    ''' 情報ログの書込み
    ''' </summary>
    ''' <param name="title">タイトル</param>
    ''' <param name="message">メッセージ</param>
    Public Sub WriteInformationLog(ByVal title As String, ByVal message As String)
        ' The two public entries differ only in the kind text written to the second field.
        Call WriteLog("INFO", title, message)
    End Sub

    ''' <summary>
    ''' メッセージダイアログのログ書込み
    ''' </summary>
    ''' <param name="title">タイトル</param>
    ''' <param name="message">メッセージ</param>
    Public Sub WriteMessageLog(ByVal title As String, ByVal message As String)
        Call WriteLog("MESSAGE", title, message)
    End Sub

    ''' <summary>
    ''' 日時、種別、タイトル、メッセージをタブ区切りで1行に書き込む(改行は空白に置換)
    ''' </summary>
    Private Sub WriteLog(ByVal kind As String, ByVal title As String, ByVal message As String)
        ' The Log folder sits under the executable's folder and is made on first use.
        ' CreateDirectory does nothing if the folder exists.
        Dim logDir As String = IO.Path.Combine(Application.StartupPath, "Log")
        IO.Directory.CreateDirectory(logDir)
        ' The date in the file name gives each day its own file, which AppendAllText creates when
        ' absent. CRLF is replaced before LF, so a message never splits its entry.
        IO.File.AppendAllText(IO.Path.Combine(logDir, Now.ToString("yyyyMMdd") & ".log"),
                              Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & kind & vbTab & title & vbTab &
                              message.Replace(vbCrLf, " ").Replace(vbLf, " ") & vbCrLf)
    End Sub
End Module
