''' <summary>
''' Wraps MessageBox.Show in four dialog helpers that differ only in their icon, plus Yes/No buttons
''' instead of OK for the confirm dialog. Each helper uses the application title from
''' My.Application.Info.Title when no title is given, and shows the modal box. Unless isWriteLog is
''' False, it then passes the title and text to WriteMessageLog. It returns the DialogResult of the
''' clicked button. Logging happens only after the box is closed, so each log entry follows the
''' user's response.
''' </summary>
Module MELTENEXMessage
    ''' <summary>
    ''' 情報メッセージダイアログの表示
    ''' </summary>
    ''' <param name="message">メッセージとして表示する文字列</param>
    ''' <param name="title">メッセージボックスのタイトル(省略可)</param>
    ''' <param name="isWriteLog">ログを書き込むか否か(省略可)</param>
    ''' <returns>選択したボタン(DialogResult)</returns>
    Public Function ShowInformationDialog(
        ByVal message As String,
        Optional ByVal title As String = "",
        Optional ByVal isWriteLog As Boolean = True) As DialogResult

        ' An empty title, which is the default, falls back to the assembly title, and this
        ' reassigned value is also the title that gets logged.
        title = If(title = "", My.Application.Info.Title, title)
        Dim ret = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        If isWriteLog Then
            Call WriteMessageLog(title, message)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' 警告メッセージダイアログの表示
    ''' </summary>
    ''' <param name="title">メッセージボックスのタイトル(省略可)</param>
    ''' <param name="message">メッセージとして表示する文字列</param>
    ''' <returns>選択したボタン(DialogResult)</returns>
    Public Function ShowWarningDialog(
        ByVal message As String,
        Optional ByVal title As String = "",
        Optional ByVal isWriteLog As Boolean = True) As DialogResult

        title = If(title = "", My.Application.Info.Title, title)
        ' Exclamation gives the same warning icon that MessageBoxIcon.Warning does, and the logged
        ' text is the message alone.
        Dim ret = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        If isWriteLog Then
            Call WriteMessageLog(title, message)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' エラーメッセージダイアログの表示
    ''' </summary>
    ''' <param name="title">メッセージボックスのタイトル(省略可)</param>
    ''' <returns>選択したボタン(DialogResult)</returns>
    Public Function ShowErrorDialog(
        ByVal message As String,
        Optional ByVal title As String = "",
        Optional ByVal isWriteLog As Boolean = True) As DialogResult

        title = If(title = "", My.Application.Info.Title, title)
        Dim ret = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        If isWriteLog Then
            Call WriteMessageLog(title, message)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' 確認メッセージダイアログの表示
    ''' </summary>
    ''' <param name="title">メッセージボックスのタイトル(省略可)</param>
    ''' <returns>選択したボタン(DialogResult)</returns>
    Public Function ShowConfirmDialog(
        ByVal message As String,
        Optional ByVal title As String = "",
        Optional ByVal isWriteLog As Boolean = True) As DialogResult

        title = If(title = "", My.Application.Info.Title, title)
        Dim ret = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If isWriteLog Then
            ' The chosen button is appended to the logged text. For example, a Yes click logs the
            ' message, a blank line from the two vbCrLf, and then 【Yes】を選択.
            Call WriteMessageLog(title, message & vbCrLf & vbCrLf & "【" & ret.ToString & "】を選択")
        End If
        Return ret
    End Function

End Module
