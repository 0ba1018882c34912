''' <summary>
''' Main menu. InitializeForm runs inside the base Load, so the system-start log comes before the
''' base form-open log.
''' </summary>
Public Class MELTENEX1000

#Region "フォームロード・クローズ"
    ''' <summary>
    ''' フォーム初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub InitializeForm()

        ''起動ログ書込み
        Call MELTENEXLog.WriteInformationLog("システム起動", Application.ProductName & "が起動しました。")

        '''バージョン表示
        lblSysVer.Text = "Ver." & MELTENEXCommon.GetApplicationVersion()

    End Sub
    ''' <summary>
    ''' フォーム終了時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MELTENEX1000_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ''終了ログ書込み
        Call MELTENEXLog.WriteInformationLog("システム終了", Application.ProductName & "を終了しました。")

    End Sub
#End Region

#Region "品目マスタ"
    ''' <summary>
    ''' MELTENEX2000 used as a value is the form's VB default instance.
    ''' </summary>
    Private Sub btnMELTENEX2000_Click(sender As Object, e As EventArgs) Handles btnMELTENEX2000.Click

        ''品目マスタ処理呼出
        Call MELTENEXForm.ShowMELTENEXForm(Of MELTENEX2000)(MELTENEX2000)

    End Sub
#End Region

#Region "在庫照会"
    Private Sub btnMELTENEX3000_Click(sender As Object, e As EventArgs) Handles btnMELTENEX3000.Click

        ''在庫照会処理呼出
        Call MELTENEXForm.ShowMELTENEXForm(Of MELTENEX3000)(MELTENEX3000)

    End Sub
#End Region

#Region "棚卸照会"
    Private Sub btnMELTENEX4000_Click(sender As Object, e As EventArgs) Handles btnMELTENEX4000.Click

        ''棚卸照会処理呼出
        Call MELTENEXForm.ShowMELTENEXForm(Of MELTENEX4000)(MELTENEX4000)

    End Sub
#End Region

#Region "閉じる"
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        ''メッセージ出力
        Select Case MELTENEXMessage.ShowConfirmDialog("システムを終了してもよろしいですか？", "", True)
            ' Only Yes closes. Close runs the base FormClosing (size save, form-end log) and then
            ' MELTENEX1000_FormClosed, so the system-end log is written last.
            Case DialogResult.Yes : Me.Close()
            Case Else
        End Select

    End Sub
#End Region

End Class
