Imports System.ComponentModel
''' <summary>
''' Base form for the screens. It runs overridable setup and teardown hooks, sends F1–F12 to
''' overridable methods that do nothing by default, saves and restores grid and form sizes, and
''' hands arguments in through ARGUMENTS.
''' </summary>
Public Class MELTENEX0000
    ''' <summary>
    ''' フォームに属する全てのDataGridViewを取得する
    ''' </summary>
    ''' <param name="maxCount">基となっているコントロールの数</param>
    ''' <returns>フォームに属するデータグリッドビューの配列</returns>
    Default Protected ReadOnly Property SelfDataGridViews(ByVal maxCount As Integer) As IEnumerable(Of DataGridView)
        Get
            ' The array always has maxCount slots. When the form has fewer grids, the trailing
            ' slots stay Nothing instead of the array getting shorter. A maxCount of 0 gives an
            ' empty array.
            Dim objDataGridViews(maxCount - 1) As DataGridView
            Dim intCount As Integer = 0

            ' Only direct children of the form are scanned, in Me.Controls order. Grids placed
            ' inside panels or tab pages are not collected.
            For Each objControl As Control In Me.Controls
                If intCount = maxCount Then
                    Exit For
                End If

                If TypeOf objControl Is DataGridView Then
                    objDataGridViews(intCount) = objControl
                    intCount += 1
                End If
            Next

            Return objDataGridViews
        End Get
    End Property

    ''' <summary>
    ''' 自身のオブジェクトのクラス名を取得する(VB)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SelfName() As String
        Get
            Return Me.GetType.Name
        End Get
    End Property

#Region "フォームパラメータ引き渡し"
    ''' <summary>
    ''' MELTENEXForm引数用変数
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ARGUMENTS() As Object()

    ''' <summary>
    ''' MELTENEXForm引数取得関数
    ''' </summary>
    ''' <typeparam name="T">取得値コンバート型</typeparam>
    ''' <param name="i">配列番号</param>
    ''' <returns>フォーム引数値</returns>
    ''' <remarks></remarks>
    Protected Function GetArgument(Of T)(ByVal i As Integer) As T
        Try
            Return CType(ARGUMENTS(i), T)
        Catch objEX As Exception When ARGUMENTS Is Nothing OrElse i < 0 OrElse i >= ARGUMENTS.Length
            MELTENEXMessage.ShowErrorDialog("引数が渡されていないため、MELTENEXForm引数(" & i & ")の取得に失敗しました。規定値が返却されます。", "", True)
        Catch objEX As Exception
            MELTENEXMessage.ShowErrorDialog("型変換に失敗したため、" & i & "番目のSKSForm引数の取得に失敗しました。規定値が返却されます。" & vbCrLf & "値：" & ARGUMENTS(i), "", True)
        End Try
        ' Reached only after either catch. For value types this gives the type's default, such as
        ' 0 or False, so callers cannot tell a failure from a real default.
        Return Nothing

    End Function
#End Region

#Region "一覧セット用"
    ''' <summary>
    ''' グリッドビュー関係の制御を行う
    ''' </summary>
    ''' <remarks></remarks>
    Protected ReadOnly Property GridSetting() As clsGridSetting
        Get
            ' Created on first use with an empty name. After that, load and close share this one
            ' instance.
            If _GridSetting Is Nothing Then
                _GridSetting = New clsGridSetting("")
            End If
            Return _GridSetting
        End Get
    End Property
    Dim _GridSetting As clsGridSetting
#End Region

#Region "フォームロード・クローズ"
    ''' <summary>
    ''' フォーム初期化処理
    ''' </summary>
    ''' <param name="sender">このイベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントのデータを保持しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub MELTENEX0000_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Skipped in the Windows Forms designer so that opening a derived screen there runs no
        ' setup, logging or size restore.
        If Not Me.DesignMode Then

            Try
                Call InitializeForm()
                Call SetFormContents()

                Dim objInitially() As DataGridView
                ' Me(3) calls the default property SelfDataGridViews(3), so indices 0–2 always
                ' exist, though each may be Nothing. It runs after the two setup hooks, so grids
                ' added there are included.
                objInitially = Me(3)

                ''一覧の幅からフォーム幅を決定する
                Me.GridSetting.GetFormSize(Me, objInitially(0), "", objInitially(1), objInitially(2))

            Catch objEX As Exception
                ' Any setup or size-restore exception is shown and swallowed, and the form still
                ' opens.
                MELTENEXMessage.ShowErrorDialog(Me.SelfName & "の初期化処理に失敗しました。" & vbCrLf & objEX.Message, "", True)
            End Try

        End If

    End Sub
    ''' <summary>
    ''' フォームの初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub InitializeForm()

    End Sub
    ''' <summary>
    ''' ロード時のダングリング処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub SetFormContents()

    End Sub
    ''' <summary>
    ''' フォーム起動ログ書込み処理
    ''' </summary>
    ''' <param name="sender">このイベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントのデータを保持しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub MELTENEX0000_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Shown fires after Load, so this log follows any setup error dialog.
        If Not Me.DesignMode Then

            ''起動ログ書込み
            Call MELTENEXLog.WriteInformationLog("フォーム開始", Me.SelfName & "が開かれました。")

        End If

    End Sub
    ''' <summary>
    ''' フォーム閉じる前処理
    ''' </summary>
    ''' <param name="sender">このイベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントのデータを保持しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub MELTENEX0000_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        If Not Me.DesignMode Then

            Try

                Dim objFinally() As DataGridView
                ' Sizes are saved before FinalizeForm. An exception here skips both closing hooks
                ' and the end log.
                objFinally = Me(3)

                ''一覧の幅・サイズの書込み
                Me.GridSetting.PutFormSize(Me, objFinally(0), "", objFinally(1), objFinally(2))

                Call FinalizeForm()
                Call ClosingFormContents()

                ''終了ログ書込み
                Call MELTENEXLog.WriteInformationLog("フォーム終了", Me.SelfName & "が閉じられました。")

            Catch objEX As Exception
                ' e.Cancel is never set, so the form still closes after this error is shown.
                MELTENEXMessage.ShowErrorDialog(Me.SelfName & "の終了処理に失敗しました。" & vbCrLf & objEX.Message, "", True)
            End Try

        End If

    End Sub
    ''' <summary>
    ''' フォーム終了時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub FinalizeForm()

    End Sub
    ''' <summary>
    ''' クローズ時のダングリング処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub ClosingFormContents()

    End Sub
#End Region

#Region "キー押下時処理"
    ''' <summary>
    ''' Fキー押下時処理群
    ''' </summary>
    ''' <param name="sender">このイベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントのデータを保持しているオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub MELTENEX0000_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If Not Me.DesignMode Then

            ' The match is on KeyData, so F-keys held with Shift, Ctrl or Alt match no case. While
            ' a child control has focus, the form receives KeyDown only if KeyPreview is True.
            ' F1～F12は処理済みにする(MonoのComboBoxは処理済みでないキーを二度フォームへ渡す)
            If e.KeyData >= Keys.F1 AndAlso e.KeyData <= Keys.F12 Then e.Handled = True
            Select Case e.KeyData
                Case Keys.F1
                    Call KeyDownF1()
                Case Keys.F2
                    Call KeyDownF2()
                Case Keys.F3
                    Call KeyDownF3()
                Case Keys.F4
                    Call KeyDownF4()
                Case Keys.F5
                    Call KeyDownF5()
                Case Keys.F6
                    Call KeyDownF6()
                Case Keys.F7
                    Call KeyDownF7()
                Case Keys.F8
                    Call KeyDownF8()
                Case Keys.F9
                    Call KeyDownF9()
                Case Keys.F10
                    Call KeyDownF10()
                Case Keys.F11
                    Call KeyDownF11()
                Case Keys.F12
                    Call KeyDownF12()

            End Select

        End If

    End Sub
    ''' <summary>
    ''' F1キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF1()

    End Sub
    ''' <summary>
    ''' F2キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF2()

    End Sub
    ''' <summary>
    ''' F3キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF3()

    End Sub
    ''' <summary>
    ''' F4キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF4()

    End Sub
    ''' <summary>
    ''' F5キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF5()

    End Sub
    ''' <summary>
    ''' F6キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF6()

    End Sub
    ''' <summary>
    ''' F7キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF7()

    End Sub
    ''' <summary>
    ''' F8キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF8()

    End Sub
    ''' <summary>
    ''' F9キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF9()

    End Sub
    ''' <summary>
    ''' F10キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF10()

    End Sub
    ''' <summary>
    ''' F11キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF11()

    End Sub
    ''' <summary>
    ''' F12キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub KeyDownF12()

    End Sub
#End Region
End Class
