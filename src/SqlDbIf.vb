Option Explicit On

Imports System.Data.SqlClient
Imports System.Globalization

Public Class SqlDbIf
    Implements IDisposable

    ''' <summary>
    ''' The value matches the SqlException.Number that the catch blocks below store in
    ''' LastErrorCode, so callers can compare LastErrorCode with it after a failed insert or update.
    ''' </summary>
    Public Const SQL_ERROR_KEY_DUP As Integer = 2627					'PKエラー

    ''' <summary>
    ''' The one connection that every query, command and transaction method in the class uses.
    ''' Connect creates it on first use and reuses it afterwards, and Disconnect closes it without
    ''' discarding it.
    ''' </summary>
    Public cnn As SqlConnection = Nothing
    ''' <summary>
    ''' The transaction opened by BeginTransaction. It is Nothing outside a transaction. Each
    ''' SqlCommand is built with this value, so commands join the transaction while it is open;
    ''' SqlClient rejects a command whose Transaction does not match a pending one on the
    ''' connection.
    ''' </summary>
    Public tran As SqlTransaction = Nothing
    ''' <summary>
    ''' This is in seconds, as SqlCommand.CommandTimeout is. It stays at 360 unless Connect finds a
    ''' positive timeout in the preferences.
    ''' </summary>
    Public CmdTimeout As Integer = 360
    ''' <summary>
    ''' Every method clears these fields on success and sets the message before rethrowing.
    ''' LastErrorCode is only updated for SqlException, so after any other failure it keeps its
    ''' previous value.
    ''' </summary>
    Public LastErrorMessage As String = ""
    Public LastErrorCode As Integer = 0
    ''' <summary>
    ''' Supplies the connection string, the command timeout and the reachability check that Connect
    ''' relies on.
    ''' </summary>
    Dim sqlPreference As clsSqlPreference = New clsSqlPreference()
    Public Function IsPing() As Boolean
        Return sqlPreference.ServerPing()
    End Function

    ''' <summary>
    ''' With the default False, cnn stays Nothing, so Connect must be called before any query or
    ''' transaction method.
    ''' </summary>
    Public Sub New(Optional bAutoConnect As Boolean = False)
        If bAutoConnect Then
            Connect()
        End If
    End Sub

    Private isDispose As Boolean = False
    ''' <summary>
    ''' Closes the connection through Disconnect and marks the instance as disposed. An exception
    ''' from Disconnect propagates out of Dispose.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not isDispose Then
        End If

        '未管理のオブジェクトを解放する処理をここに記述
        Disconnect()
        isDispose = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Checks reachability first, so an unreachable server fails fast with a user-facing message.
    ''' That throw happens before the Try, so LastErrorMessage is not updated for it. SqlConnection
    ''' only accepts a new ConnectionString while it is closed, so Connect must not be called on an
    ''' already open connection; the resulting InvalidOperationException would be wrapped by the
    ''' general catch.
    ''' </summary>
    Public Sub Connect()

        If IsPing() = False Then
            Throw New Exception("サーバーに接続できません。" & vbCrLf & "電波状態の良い所で再度実行するか、設定を見直してください。")
        End If

        Try
            If (cnn Is Nothing) Then
                cnn = New SqlConnection()
            End If
            cnn.ConnectionString = sqlPreference.sSqlConnectionString
            cnn.Open()
            ' A zero or negative preference leaves CmdTimeout at its current value, which is 360
            ' on a fresh instance.
            If sqlPreference.nCommandTimeout > 0 Then
                CmdTimeout = sqlPreference.nCommandTimeout
            End If

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "Connect Error:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "Connect Error:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only closes the connection. The SqlConnection object and tran are left in place, so a later
    ''' Connect reopens the same object.
    ''' </summary>
    Public Sub Disconnect()
        Try

            If Not (cnn Is Nothing) Then
                cnn.Close()
            End If

        Catch ex As SqlException
            LastErrorMessage = "Disconnect Error:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "Disconnect Error:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds "SELECT COUNT(*) FROM " &amp; sTable &amp; " WHERE " &amp; sWhere. sWhere must be a
    ''' non-empty condition, because the WHERE keyword is always emitted. For example, ("Orders",
    ''' "Qty&gt;0") gives SELECT COUNT(*) FROM Orders WHERE Qty&gt;0.
    ''' </summary>
    Public Function RecordCount(ByVal sTable As String, _
                                ByVal sWhere As String) As Integer
        Dim sSql As String
        Dim tot As Integer

        Try

            sSql = "SELECT COUNT(*) FROM " & sTable & " WHERE " & sWhere
            Using sqlcmd As New SqlCommand(sSql, cnn, tran)
                sqlcmd.CommandTimeout = CmdTimeout
                tot = CInt(sqlcmd.ExecuteScalar())
            End Using

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "Record Count Error:Table=" & sTable & ":Where=" & sWhere & ", MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            tot = -1
            LastErrorMessage = "Record Count Error:Table=" & sTable & ":Where=" & sWhere & ", MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try

        Return tot
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as text, or "" when the query returns no rows.
    ''' Unlike RecordCount, an empty sWhere omits the WHERE clause. For example, ("Name", "Staff",
    ''' "Id=3") runs SELECT Name FROM Staff WHERE Id=3.
    ''' </summary>
    Public Function DLookup(ByVal sField As String, _
                            ByVal sTable As String, _
                            ByVal sWhere As String) As String
        Dim tmp As String = ""
        Dim sSql As String
        sSql = "SELECT " & sField & " FROM " & sTable & IIf(sWhere <> "", " WHERE " & sWhere, "")
        Try
            Using sqlcmd As New SqlCommand(sSql, cnn, tran)
                sqlcmd.CommandTimeout = CmdTimeout
                Using dr As SqlDataReader = sqlcmd.ExecuteReader()
                    If dr.HasRows Then
                        dr.Read()
                        ' Concatenating with "" turns DBNull into "" and any other value into its
                        ' string form, so a NULL column and a missing row both give "".
                        tmp = dr(0) & ""
                    End If
                    dr.Close()
                End Using
            End Using

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "DLookup Error:Table=" & sTable & ":Where=" & sWhere & ", MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "DLookup Error:Table=" & sTable & ":Where=" & sWhere & ", MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try

        Return tmp
    End Function

    ''' <summary>
    ''' Fills the caller's DataTable with the query result and returns the number of rows loaded.
    ''' The result is 0 for an empty result set.
    ''' </summary>
    Public Function GetDataAll(ByVal dataTbl As DataTable, ByVal sSql As String) As Long

        Dim tot As Integer

        Try
            Using sqlcmd As New SqlCommand(sSql, cnn, tran)
                Dim adapter As New SqlDataAdapter

                sqlcmd.Connection = cnn
                sqlcmd.CommandText = sSql
                sqlcmd.CommandTimeout = CmdTimeout

                adapter.SelectCommand = sqlcmd

                ' Clear removes rows left from an earlier call, so the table holds only this
                ' query's rows. The existing columns are kept, and Fill adds any columns it finds
                ' missing.
                dataTbl.Clear()
                adapter.Fill(dataTbl)

            End Using

            If dataTbl.Rows.Count = 0 Then
                tot = 0
            Else
                tot = dataTbl.Rows.Count
            End If

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "getDataAll Error:DataTable=" & dataTbl.TableName & ":Sql=" & sSql & ", MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "getDataAll Error:DataTable=" & dataTbl.TableName & ":Sql=" & sSql & ", MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try

        Return tot

    End Function

    ''' <summary>
    ''' tot is a timeout in seconds: any value of 0 or more overrides CmdTimeout, and the default -1
    ''' keeps it. The returned reader is open on cnn. The caller must close it before running
    ''' another command on the same connection, unless the connection allows multiple active result
    ''' sets.
    ''' </summary>
    Public Function GetExecuteReader(ByVal sSql As String, Optional tot As Integer = -1) As SqlDataReader
        Dim ret As SqlDataReader = Nothing
        Try


            Using sqlcmd As New SqlCommand(sSql, cnn, tran)
                If tot > -1 Then
                    sqlcmd.CommandTimeout = tot
                Else
                    sqlcmd.CommandTimeout = CmdTimeout
                End If
                ret = sqlcmd.ExecuteReader()
            End Using

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "GetExecuteReader Error:Sql=" & sSql & ", MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "GetExecuteReader Error:Sql=" & sSql & ", MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' The result is concatenated with "", so on success it is always a String. A NULL or empty
    ''' result becomes "", and numbers come back as text, so callers must convert them. tot works as
    ''' in GetExecuteReader.
    ''' </summary>
    Public Function ExecuteScalar(ByVal sSql As String, Optional tot As Integer = -1) As Object

        Dim ret As Object

        Try

            Using sqlcmd As New SqlCommand(sSql, cnn, tran)

                If tot > -1 Then
                    sqlcmd.CommandTimeout = tot
                Else
                    sqlcmd.CommandTimeout = CmdTimeout
                End If

                ret = sqlcmd.ExecuteScalar() & ""
            End Using

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "ExecuteScalar Error:Sql=" & sSql & ", MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "ExecuteScalar Error:Sql=" & sSql & ", MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Returns a command bound to cnn and to the current tran without touching its timeout, so it
    ''' keeps the SqlCommand default of 30 seconds. The caller owns the command and must dispose it.
    ''' This is the route for adding parameters before execution.
    ''' </summary>
    Public Function CreatSqlCommand(ByVal sActionQuery As String) As SqlCommand

        Dim Command As SqlCommand = Nothing

        Try
            Command = New SqlCommand(sActionQuery, cnn, tran)

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "CreatSqlCommand Error:Sql=" & sActionQuery & ", MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "CreatSqlCommand Error:Sql=" & sActionQuery & ", MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try

        Return Command

    End Function

    ''' <summary>
    ''' Returns the rows affected as reported by ExecuteNonQuery, which is -1 for statements that
    ''' affect no rows, such as DDL. tot works as in GetExecuteReader.
    ''' </summary>
    Public Function ExecuteSql(ByVal sSql As String, Optional tot As Integer = -1) As Integer

        Dim ret As Integer = -1

        Try

            Using sqlcmd As New SqlCommand(sSql, cnn, tran)
                If tot > -1 Then
                    sqlcmd.CommandTimeout = tot
                Else
                    sqlcmd.CommandTimeout = CmdTimeout
                End If
                ret = sqlcmd.ExecuteNonQuery()
            End Using

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "ExecuteSql Error:Sql=" & sSql & ", MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "ExecuteSql Error:Sql=" & sSql & ", MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Requires an open cnn. Commands built after this call pick up tran. A second call while a
    ''' transaction is pending fails in SqlConnection and is wrapped like any other error.
    ''' </summary>
    Public Sub BeginTransaction()
        Try
            tran = cnn.BeginTransaction()

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "BeginTransaction Error, MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "BeginTransaction Error, MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        End Try
    End Sub

    ''' <summary>
    ''' With no open transaction this is a no-op that still clears the error fields. The Finally
    ''' clears tran whether or not Commit succeeds, so after any call the class is outside a
    ''' transaction.
    ''' </summary>
    Public Sub CommitTransaction()
        Try

            If Not (tran Is Nothing) Then
                tran.Commit()
            End If

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "CommitTransaction Error, MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "CommitTransaction Error, MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        Finally
            tran = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors CommitTransaction: it is a no-op when tran is Nothing, and the Finally always
    ''' returns the class to non-transactional mode.
    ''' </summary>
    Public Sub RollbackTransaction()
        Try

            If Not (tran Is Nothing) Then
                tran.Rollback()
            End If

            LastErrorMessage = ""
            LastErrorCode = 0

        Catch ex As SqlException
            LastErrorMessage = "RollbackTransaction Error, MSG:" & ex.Message
            LastErrorCode = ex.Number
            Throw New Exception(LastErrorMessage, ex)

        Catch ex As Exception
            LastErrorMessage = "RollbackTransaction Error, MSG:" & ex.Message
            Throw New Exception(LastErrorMessage, ex)
        Finally
            tran = Nothing
        End Try

    End Sub

#Region " SQL用文字入力サポート "
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       0 或いは 1 を返します（null値は0で返す）
    ''' </summary>
    ''' <param name="val">チェックボックスの状態</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlBitEsc(ByRef val As String) As String
        ' Every result ends with a space, so it can be concatenated straight before the next SQL
        ' token. A numeric value maps by zero versus non-zero, for example "0" gives "0 " and
        ' "2.5" gives "1 ". Only the exact texts "True" and "False" are recognised besides
        ' numbers; anything else gives "null ".
        If val = "" Then
            sqlBitEsc = "null "
        ElseIf IsNumeric(val) Then
            If CDbl(val) = 0 Then
                sqlBitEsc = "0 "
            Else
                sqlBitEsc = "1 "
            End If
        Else
            Select Case val
                Case "True"
                    sqlBitEsc = "1 "
                Case "False"
                    sqlBitEsc = "0 "
                Case Else
                    sqlBitEsc = "null "
            End Select
        End If
    End Function
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       0 或いは 1 を返します
    ''' </summary>
    ''' <param name="val">チェックボックスの状態</param>
    ''' <param name="NullValue">値がない場合に返す結果(True:1を返す False:0を返す)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlBitEsc(ByRef val As String, _
                              ByVal NullValue As Boolean) As String
        ' This overload has no numeric branch, so "1" and "0" fall to Case Else and give the
        ' NullValue result. For example, ("1", False) returns "0 ".
        If val = "" Then
            If NullValue Then
                sqlBitEsc = "1 "
            Else
                sqlBitEsc = "0 "
            End If
        Else
            Select Case val
                Case "True"
                    sqlBitEsc = "1 "
                Case "False"
                    sqlBitEsc = "0 "
                Case Else
                    If NullValue Then
                        sqlBitEsc = "1 "
                    Else
                        sqlBitEsc = "0 "
                    End If
            End Select
        End If
    End Function
    ''' <summary>
    ''' テキストボックス用 SQLコンディション条件用エスケープ '１ or ２ or ３' 又は '１ and ２ and ３'
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlConEsc(ByVal val As String, Optional bAnd As Boolean = False) As String
        ' Normalises spaces, removes double quotes and turns commas into "*". It then converts
        ' everything to full-width characters and joins the words with " and " or " or " inside
        ' one pair of quotes. The wide conversion turns the single separating spaces into
        ' full-width spaces, which is why the join step searches for the full-width space. For
        ' example, "a b" gives 'ａ or ｂ'. Input made only of spaces gives ''.
        Dim tmp As String = "" & val
        sqlConEsc = tmp
        If tmp = "" Then
            sqlConEsc = ""
            Exit Function
        End If

        ' Matches a run of two or more copies of the same whitespace character, so a double space
        ' collapses to one. A mixed pair such as tab then space is left as it is.
        Dim regex As New System.Text.RegularExpressions.Regex("(\s)\1{1,}")

        tmp = Replace(tmp, "　", " ")
        tmp = Trim(tmp)
        tmp = regex.Replace(tmp, " ")
        tmp = Replace(tmp, """", "")
        tmp = Replace(tmp, ",", "*")
        tmp = StrConv(tmp, VbStrConv.Wide)
        tmp = Replace(tmp, "'", "''")
        If bAnd Then
            tmp = "'" & Replace(tmp, "　", " and ") & "'"
        Else
            tmp = "'" & Replace(tmp, "　", " or ") & "'"
        End If
        sqlConEsc = tmp

    End Function
    ''' <summary>
    ''' テキストボックス用 SQLコンディション条件用エスケープ '１','２','３'
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlInEsc(ByVal val As String) As String
        ' Produces an IN list with one quoted item per space-separated word. For example, "A  B"
        ' gives " ( 'A','B' ) ". Input made only of spaces trims to "", and Split then returns one
        ' empty element, giving " ( '' ) ".
        Dim tmp As String = "" & val
        Dim i As Integer

        If tmp = "" Then
            sqlInEsc = " ( NULL ) "
            Exit Function
        End If

        Dim regex As New System.Text.RegularExpressions.Regex("(\s)\1{1,}")

        tmp = Replace(tmp, "　", " ")
        tmp = Trim(tmp)
        tmp = regex.Replace(tmp, " ")
        tmp = Replace(tmp, "'", "''")
        sqlInEsc = ""

        Dim ary() As String = Split(tmp, " ")
        If ary.Length > 0 Then
            For i = 0 To ary.Length - 1
                If sqlInEsc <> "" Then
                    sqlInEsc = sqlInEsc & ","
                End If
                sqlInEsc = sqlInEsc & "'" & ary(i) & "'"
            Next
        End If
        sqlInEsc = " ( " & sqlInEsc & " ) "

    End Function
    ''' <summary>
    ''' テキストボックス指定期間用エスケープ（未入力の場合は、対象フィールドの最大最小値を用いて比較）
    ''' </summary>
    ''' <param name="sDateField"></param>
    ''' <param name="sBgnDate"></param>
    ''' <param name="sEndDate"></param>
    ''' <returns></returns>
    ''' <remarks>日付型にキャストされた文字列を返します</remarks>
    Public Function sqlDateRangeEsc(ByVal sDateField As String, ByVal sBgnDate As String, ByVal sEndDate As String) As String
        ' Returns a half-open range on sDateField: from the start date inclusive to the day after
        ' the end date exclusive. A row on the end date at any time of day therefore still
        ' matches, and any time part of the start value is dropped by the date-only format. A
        ' missing bound is replaced by a fixed extreme date. When neither value parses as a date,
        ' the condition is omitted by returning "".
        Dim dtFrom As Date
        Dim dtTo As Date

        If IsDate(sBgnDate) Then
            dtFrom = CDate(sBgnDate)
        ElseIf IsDate(sEndDate) Then
            dtFrom = CDate("1900/01/01")
        Else
            'どちらにも未入力がある場合は、この条件自体を取り下げる
            Return ""
        End If

        If IsDate(sEndDate) Then
            dtTo = CDate(sEndDate)
        ElseIf IsDate(sBgnDate) Then
            dtTo = CDate("2078/12/31")
        Else
            'どちらにも未入力がある場合は、この条件自体を取り下げる
            Return ""
        End If

        ' {0} is the field name inserted as given, twice. {1} is the start date and {2} is the
        ' exclusive end date.
        Return String.Format(" ( '{1}'<={0} AND {0}<'{2}') ", sDateField, dtFrom.ToString("yyyy/MM/dd"), dtTo.AddDays(1).ToString("yyyy/MM/dd"))
    End Function

    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       NULL WIDE 文字列
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlStrWideEsc(ByVal val As String) As String
        ' The text is converted to full-width before the quotes are doubled. An empty value gives
        ' "null ".
        If val = "" Then
            sqlStrWideEsc = "null "
        Else
            sqlStrWideEsc = "'" & Replace(StrConv(val, VbStrConv.Wide, 0), "'", "''") & "'"
        End If
    End Function
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       NULL 指定して文字列
    ''' </summary>
    ''' <param name="val"></param>
    ''' <param name="len"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlStrEsc(ByVal val As String, ByVal len As Integer) As String
        ' Truncates to len characters before doubling quotes, so the doubled quote still counts as
        ' one stored character. For example, ("ab'c", 3) gives 'ab'''. A negative len makes
        ' Substring throw.
        If val = "" Then
            sqlStrEsc = "null "
        Else
            If val.Length > len Then
                sqlStrEsc = "'" & Replace((val.Substring(0, len)), "'", "''") & "'"
            Else
                sqlStrEsc = "'" & Replace(val, "'", "''") & "'"
            End If
        End If
    End Function
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       NULL 指定して文字列
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlStrEsc(ByVal val As String) As String
        If val = "" Then
            sqlStrEsc = "null "
        Else
            sqlStrEsc = "'" & Replace(val, "'", "''") & "'"
        End If
    End Function
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       NULL 指定して文字列（済　ダブルコーテーション「"」をNull変換しない）
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlStrEsc_NotUseNull(ByVal val As String) As String
        ' For columns that do not accept NULL: an empty value becomes the empty literal '' instead
        ' of null.
        If val = "" Then
            sqlStrEsc_NotUseNull = "''"
        Else
            sqlStrEsc_NotUseNull = "'" & Replace(val, "'", "''") & "'"
        End If
    End Function
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       条件演算子 NULL指定不可の文字列
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlStrEsc(ByVal val As String, ByVal CompMark As String) As String
        ' The result includes the operator, so callers append it directly after a column name. For
        ' example, ("x", "=") gives ='x', and "" gives " IS NULL " whatever CompMark is.
        If val = "" Then
            sqlStrEsc = " IS NULL "
        Else
            sqlStrEsc = CompMark & "'" & Replace(val, "'", "''") & "'"
        End If
    End Function

    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       数値
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlNumEsc(ByVal val As String) As String
        ' Empty or non-numeric text gives "null ". Numeric text is normalised by sqlNumLiteral.
        If val = "" Then
            sqlNumEsc = "null "
        Else
            If IsNumeric(val) Then
                sqlNumEsc = sqlNumLiteral(val)
            Else
                sqlNumEsc = "null "
            End If
        End If
    End Function
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       数値型 
    ''' </summary>
    ''' <param name="val"></param>
    ''' <param name="NullValue">null値の場合に返す値</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlNumEsc(ByVal val As String, _
                              ByVal NullValue As Integer) As String
        ' Empty or non-numeric text gives the NullValue integer as text, for example ("abc", 0)
        ' returns "0".
        If val = "" Then
            sqlNumEsc = CStr(NullValue)
        Else
            If IsNumeric(val) Then
                sqlNumEsc = sqlNumLiteral(val)
            Else
                sqlNumEsc = CStr(NullValue)
            End If
        End If
    End Function

    ''' <summary>
    ''' Parses using the current culture and writes using the invariant culture, so the SQL literal
    ''' always uses "." as the decimal point. Under a culture with comma grouping, "1,234.50"
    ''' becomes "1234.50", because Decimal keeps its scale. Values outside the Decimal range fall
    ''' back to Double round-trip format, for example "1E+30" gives "1E+30".
    ''' </summary>
    Private Shared Function sqlNumLiteral(ByVal val As String) As String
        Dim d As Decimal
        If Decimal.TryParse(val, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then
            Return d.ToString(CultureInfo.InvariantCulture)
        End If
        Return CDbl(val).ToString("R", CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' テキストボックス用 SQL新規登録用エスケープ       日付
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlDatEsc(ByVal val As String) As String
        ' Valid dates are written with date and time down to seconds. An empty or unparseable
        ' value gives "null ".
        If val = "" Then
            sqlDatEsc = "null "
        Else
            If IsDate(val) Then
                sqlDatEsc = "'" & CDate(val).ToString("yyyy/MM/dd HH:mm:ss") & "'"
            Else
                sqlDatEsc = "null "
            End If
        End If
    End Function
#End Region

#Region " SQL用文字入力サポート "
    ''' <summary>
    ''' Like句用 エスケープ関数
    ''' </summary>
    ''' <param name="value"></param>
    ''' <param name="mode">モード　0:前方一致　1:部分一致　2:後方一致</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlLikeEsc(ByVal value As String, Optional ByVal mode As Integer = 0) As String
        ' value must not be Nothing, because Equals is called on it. "[" is escaped first because
        ' the later replacements add "[" characters that must not be escaped again. For example,
        ' "a_b" in mode 1 gives " '%a[_]b%'". An unknown mode behaves like mode 0.
        If value.Equals("") Then
            sqlLikeEsc = "NULL "
            Exit Function
        End If
        'シングルクォーテーションは２重に
        value = value.Replace("'", "''")
        '% _ は単純にエスケープできないため、後方参照でエスケープする
        value = value.Replace("[", "[[]")
        value = value.Replace("%", "[%]")
        value = value.Replace("_", "[_]")
        value = value.Replace("^", "[^]")

        Select Case mode
            '前方一致
            Case 0
                sqlLikeEsc = " '" & value & "%'"
                '部分一致
            Case 1
                sqlLikeEsc = " '%" & value & "%'"
                '後方一致
            Case 2
                sqlLikeEsc = " '%" & value & "'"
            Case Else
                sqlLikeEsc = " '" & value & "%'"
        End Select

    End Function

    ''' <summary>
    ''' Like句用 エスケープ関数(複数対応)
    ''' </summary>
    ''' <param name="value"></param>
    ''' <param name="mode">モード　0:前方一致　1:部分一致　2:後方一致</param>
    ''' <param name="bool">連結語 "OR" or "AND"</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlMultiLikeEsc(ByVal [field] As String, ByVal value As String, Optional ByVal mode As Integer = 1, Optional ByVal bool As String = "OR") As String
        ' Splits the normalised text into words, applies the same escaping as sqlLikeEsc and emits
        ' one LIKE per word joined by bool, which is inserted verbatim. For example, ("Name", "ab
        ' cd") gives " ( ( Name LIKE '%ab%')  OR ( Name LIKE '%cd%')  ) ". Note that the default
        ' mode here is 1, unlike sqlLikeEsc.
        Dim ret As String = ""
        If value.Equals("") Then
            sqlMultiLikeEsc = " ( NULL  ) "
            Exit Function
        End If
        Dim tmp As String = value
        Dim regex As New System.Text.RegularExpressions.Regex("(\s)\1{1,}")
        tmp = tmp.Replace("　", " ")
        tmp = Trim(tmp)
        tmp = regex.Replace(tmp, " ")

        'シングルクォーテーションは２重に
        tmp = tmp.Replace("'", "''")
        '% _ は単純にエスケープできないため、後方参照でエスケープする
        tmp = tmp.Replace("[", "[[]")
        tmp = tmp.Replace("%", "[%]")
        tmp = tmp.Replace("_", "[_]")
        tmp = tmp.Replace("^", "[^]")

        Dim ary_src() As String = Split(tmp, " ")
        For i As Integer = 0 To ary_src.Count - 1

            ret = ret & IIf(ret = "", "", " " & bool & " ")

            Select Case mode
                '前方一致
                Case 0
                    ret = ret & "( " & field & " LIKE '" & ary_src(i) & "%') "
                    '部分一致
                Case 1
                    ret = ret & "( " & field & " LIKE '%" & ary_src(i) & "%') "
                    '後方一致
                Case 2
                    ret = ret & "( " & field & " LIKE '%" & ary_src(i) & "') "
                Case Else
                    ret = ret & "( " & field & " LIKE '" & ary_src(i) & "%') "
            End Select
        Next

        Return " ( " & ret & " ) "
    End Function
    ''' <summary>
    ''' Like句用 エスケープ関数
    ''' </summary>
    ''' <param name="value"></param>
    ''' <param name="mode">モード　0:完全一致　1:前方一致　2:部分一致　3:後方一致</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function sqlLikeEscNew(ByVal value As String, ByVal mode As Integer) As String
        ' The mode numbering is shifted from sqlLikeEsc: 0 means exact match, and any unknown mode
        ' also gives exact match. The escaping still applies in mode 0, so "50%" gives " '50[%]'",
        ' which matches the literal text when used with LIKE.
        If value.Equals("") Then
            sqlLikeEscNew = "NULL "
            Exit Function
        End If
        'シングルクォーテーションは２重に
        value = value.Replace("'", "''")
        '% _ は単純にエスケープできないため、後方参照でエスケープする
        value = value.Replace("[", "[[]")
        value = value.Replace("%", "[%]")
        value = value.Replace("_", "[_]")
        value = value.Replace("^", "[^]")

        Select Case mode
            '完全一致
            Case 0
                sqlLikeEscNew = " '" & value & "'"
            '前方一致
            Case 1
                sqlLikeEscNew = " '" & value & "%'"
            '部分一致
            Case 2
                sqlLikeEscNew = " '%" & value & "%'"
            '後方一致
            Case 3
                sqlLikeEscNew = " '%" & value & "'"
            Case Else
                sqlLikeEscNew = " '" & value & "'"
        End Select

    End Function
#End Region

End Class
