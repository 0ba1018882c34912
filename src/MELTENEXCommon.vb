''' <summary>
''' 共通処理
''' </summary>
Module MELTENEXCommon
    ''' <summary>
    ''' 設定ファイル(exeと同じフォルダのEquipInvMgr.ini)
    ''' </summary>
    Public ReadOnly INI As New IniFile()

    ''' <summary>
    ''' アプリケーションのバージョンを取得する
    ''' </summary>
    ''' <returns>バージョン文字列</returns>
    Public Function GetApplicationVersion() As String
        Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
    End Function

    ''' <summary>
    ''' ログオン中のユーザ名を取得する
    ''' </summary>
    ''' <returns>ユーザ名</returns>
    Public Function GetSystemUserName() As String
        Return Environment.UserName
    End Function
End Module
