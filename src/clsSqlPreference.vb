' Holds SQL Server connection settings and builds an ADO.NET connection string from them. If the
' INI file named by MELTENEXCommon.INI.IniFileName is missing, the constructor writes the field
' defaults into it. Otherwise, it overwrites the fields with the values in its Database section.
' It then assembles sSqlConnectionString with SqlConnectionStringBuilder. Changing the public
' fields later does not rebuild that string. ServerPing checks whether sHost is reachable,
' separately from the connection string.
Imports System.Data.SqlClient

''' <summary> SQL接続用保持クラス。iniファイルから取得する。 </summary>
Public Class clsSqlPreference
    ''' <summary>
    ''' Any exception from Ping, such as an unresolvable host name, is turned into False, so callers
    ''' see only reachable or not reachable.
    ''' </summary>
    Public Function ServerPing() As Boolean
        Try
            With My.Computer.Network
                Return .Ping(sHost)
            End With
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary> SQLサーバ名(IPアドレス) </summary>
    Public sHost As String = "localhost"
    ''' <summary> SQLインスタンス名 </summary>
    Public sInstance As String = "\sqlexpress"
    ''' <summary> SQLデータベース名 </summary>
    Public sDatabase As String = "EquipInvMgr"
    ''' <summary> SQLユーザ </summary>
    Public sUser As String = "sa"
    ''' <summary> SQLパスワード </summary>
    Public sPassword As String = "sa"
    ''' <summary> SQL接続タイムアウト[sec] </summary>
    Public nConnectionTimeout As Integer = 15
    ''' <summary> コマンドタイムアウト(SqlCommand) [sec] </summary>
    Public nCommandTimeout As Integer = 300
    ''' <summary> SQL接続文字列 </summary>
    Public sSqlConnectionString As String = ""

    Public Sub New()
        Try
            With MELTENEXCommon.INI
                ' When the file is missing, the defaults are written out and also used as they
                ' are, so the connection targets localhost\sqlexpress.
                If Not IO.File.Exists(.IniFileName) Then
                    'Host
                    .PutIniFile("Database", "Host", Me.sHost)
                    'Instance
                    .PutIniFile("Database", "Instance", Me.sInstance)
                    'Database
                    .PutIniFile("Database", "Database", Me.sDatabase)
                    'User
                    .PutIniFile("Database", "User", Me.sUser)
                    'Password
                    .PutIniFile("Database", "Password", Me.sPassword)
                    'ConnectionTimeout 
                    .PutIniFile("Database", "ConnectionTimeout", CStr(Me.nConnectionTimeout))
                    'CommandTimeout 
                    .PutIniFile("Database", "CommandTimeout", CStr(Me.nCommandTimeout))
                Else
                    'Host
                    Me.sHost = .sGetIniFile("Database", "Host")
                    'Instance
                    Me.sInstance = .sGetIniFile("Database", "Instance")
                    'Database
                    Me.sDatabase = .sGetIniFile("Database", "Database")
                    'User
                    Me.sUser = .sGetIniFile("Database", "User")
                    'Password
                    Me.sPassword = .sGetIniFile("Database", "Password")
                    'ConnectionTimeout [sec]
                    Me.nConnectionTimeout = CInt(.sGetIniFile("Database", "ConnectionTimeout"))
                    'CommandTimeout [sec]
                    Me.nCommandTimeout = CInt(.sGetIniFile("Database", "CommandTimeout"))
                End If

                With New SqlConnectionStringBuilder
                    ' Host and instance are joined directly, so the instance value must keep its
                    ' leading backslash: "localhost" & "\sqlexpress" gives localhost\sqlexpress.
                    .Item("Data Source") = Me.sHost & Me.sInstance
                    .Item("Initial Catalog") = Me.sDatabase
                    ' Windows integrated logon is chosen only when both user and password are
                    ' empty or "ERR". If only one of them is, the SQL Server login branch is taken
                    ' with those values.
                    If (Me.sUser = "ERR" OrElse Me.sUser = "") And _
                       (Me.sPassword = "ERR" OrElse Me.sPassword = "") Then
                        '認証-ユーザ、パスワードがERR→ 統合ログオン
                        .Item("Integrated Security") = "True"
                    Else
                        '認証-SQL Server
                        .Item("User ID") = Me.sUser
                        .Item("Password") = Me.sPassword
                    End If
                    ' nCommandTimeout is not part of the connection string; only the connection
                    ' timeout in seconds goes into it.
                    .Item("Connection Timeout") = Me.nConnectionTimeout
                    Me.sSqlConnectionString = .ConnectionString
                End With
            End With
        Catch ex As Exception
            ' A failure before the string is built, for example CInt throwing on a non-numeric
            ' timeout in the INI file, leaves sSqlConnectionString empty and the fields partly
            ' loaded. With the default isWriteLog, this error dialog is also logged.
            ShowErrorDialog("DB接続情報の取得中にエラーが発生しました。" & vbCrLf & ex.Message)
        End Try
    End Sub

End Class
