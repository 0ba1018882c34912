''' <summary>
''' Shows one t_stock record, picked by the tag ID passed as the form's first argument, and lets the
''' user edit its storage, location, location level, status, section, price and memo, or delete it.
''' SetFormContents binds the master lists to the combo boxes first and then loads the record into
''' the controls. Update and delete each ask for confirmation, open their own SqlDbIf connection and
''' act on the tag ID shown in lblTagId. When at least one row is affected, they set DialogResult to
''' OK and close the form. The F4, F10 and F12 keys and the three buttons lead to the same delete,
''' update and close actions.
''' </summary>
Public Class MELTENEX3100
    ''' <summary>
    '''     画面の表示内容を設定します。
    ''' </summary>
    Protected Overrides Sub SetFormContents()
        ' The combo data sources are bound before the record's stored values are written into the
        ' combos' Text.
        SetMasterComboBox()
        SetStockInformation()
    End Sub

    ''' <summary>
    '''     マスター参照のコンボボックスを設定します。
    ''' </summary>
    Private Sub SetMasterComboBox()
        cmbStorage.DataSource = MELTENEXTableColumns.GetItemStorages()
        cmbLocation.DataSource = MELTENEXTableColumns.GetItemLocations()
        cmbLocationLevel.DataSource = MELTENEXTableColumns.GetItemLocationLevels()
        cmbStatus.DataSource = MELTENEXTableColumns.GetStockStatuses()
        cmbSection.DataSource = MELTENEXTableColumns.GetItemSections()
    End Sub

    ''' <summary>
    '''     表示対象の在庫情報を設定します。
    ''' </summary>
    Private Sub SetStockInformation()
        Dim tagId As String = Nothing

        ' The connection is created outside Try so Finally can disconnect on every path, including
        ' the missing-argument throw that happens before Connect.
        Dim conn As New SqlDbIf(False)
        Try
            tagId = Me.GetArgument(Of String)(0)

            If String.IsNullOrEmpty(tagId) Then
                Throw New Exception("詳細表示対象のタグIDが渡されていません。")
            End If

            conn.Connect()

            Dim dt As New DataTable
            ' Only the first row is read. The returned count alone decides whether the record
            ' exists.
            Dim recCnt As Long = conn.GetDataAll(dt, "SELECT * FROM t_stock WHERE tag_id = " & conn.sqlStrEsc(tagId))

            If recCnt <> 0 Then
                Dim row As DataRow = dt.Rows(0)

                lblCategory.Text = row.Item("category").ToString()
                lblDevice.Text = row.Item("device").ToString()
                lblProduct.Text = row.Item("product").ToString()
                lblMaker.Text = row.Item("maker").ToString()
                lblSerial.Text = row.Item("serial").ToString()
                lblTagId.Text = row.Item("tag_id").ToString()

                cmbStorage.Text = row.Item("storage").ToString()
                cmbLocation.Text = row.Item("location").ToString()
                cmbLocationLevel.Text = row.Item("location_level").ToString()
                cmbStatus.Text = row.Item("status").ToString()
                cmbSection.Text = row.Item("section").ToString()

                ' Price is shown as text here and is written back in UpdateStock as an escaped
                ' string, not as a number.
                tbPrice.Text = row.Item("price").ToString()
                tbMemo.Text = row.Item("memo").ToString()

                lblInsertDate.Text = "作成日時：" & row.Item("insert_date").ToString()
                lblUpdateDate.Text = "更新日時：" & row.Item("update_date").ToString()
            Else
                ' A missing record is turned into an exception so it ends in the same error dialog
                ' as a connection or query failure.
                Throw New Exception("タグID：" & tagId & "の在庫情報が存在しません。")
            End If
        Catch ex As Exception
            ' The form stays open after an error. If tagId is still Nothing, VB's & treats it as
            ' an empty string, so the message is still built.
            MELTENEXMessage.ShowErrorDialog("画面情報の取得に失敗しました。" & vbCrLf &
                                       "タグID：" & tagId & vbCrLf &
                                       ex.Message, "", True)
        Finally
            conn.Disconnect()
        End Try
    End Sub

    ''' <summary>
    '''     [F4]キー押下時の処理を行います。
    ''' </summary>
    ''' <remarks>
    '''     F4：在庫情報を削除します。
    ''' </remarks>
    Protected Overrides Sub KeyDownF4()
        DeleteStock()
    End Sub

    ''' <summary>
    '''     [F10]キー押下時の処理を行います。
    ''' </summary>
    ''' <remarks>
    '''     F10：在庫情報を更新します。
    ''' </remarks>
    Protected Overrides Sub KeyDownF10()
        UpdateStock()
    End Sub

    ''' <summary>
    '''     [F12]キー押下時の処理を行います。
    ''' </summary>
    ''' <remarks>
    '''     F12：処理を中止し、自画面を閉じます。
    ''' </remarks>
    Protected Overrides Sub KeyDownF12()
        ' Closing this way leaves DialogResult unset to OK, so the caller can tell that nothing
        ' was saved.
        Close()
    End Sub

    ''' <summary>
    '''     削除ボタンクリック時の処理を行います。
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        DeleteStock()
    End Sub

    ''' <summary>
    '''     更新ボタンクリック時の処理を行います。
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        UpdateStock()
    End Sub

    ''' <summary>
    '''     閉じるボタンクリック時の処理を行います。
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    '''     在庫情報を削除します。
    ''' </summary>
    Private Sub DeleteStock()
        Dim dr As DialogResult = MELTENEXMessage.ShowConfirmDialog("現在表示している在庫の情報を削除してよろしいですか？" & vbCrLf &
                                                              "この操作は取り消すことができません。", "", True)

        If dr = DialogResult.Yes Then
            Dim db As New SqlDbIf(False)
            Try
                db.Connect()

                ' The tag ID comes from the label filled at load, so the delete targets the record
                ' that was displayed.
                Dim tagId = lblTagId.Text

                Dim recCnt As Long = db.ExecuteSql("DELETE FROM t_stock " &
                                                   "WHERE tag_id = " & db.sqlStrEsc(tagId), -1)

                ' Zero affected rows means no row with that tag ID remains. This is reported as a
                ' failure, and the form stays open.
                If recCnt <> 0 Then
                    MELTENEXMessage.ShowInformationDialog("在庫情報の削除が完了しました。" & vbCrLf &
                                                     "削除タグID:" & tagId, "", True)
                    ' DialogResult is set to OK before Close so the caller can see that the record
                    ' changed.
                    DialogResult = DialogResult.OK
                    Close()
                Else
                    Throw New Exception("タグID：" & tagId & "の在庫情報が存在しません。")
                End If
            Catch ex As Exception
                MELTENEXMessage.ShowErrorDialog("在庫情報の削除に失敗しました。" & vbCrLf &
                                           ex.Message, "", True)
            Finally
                db.Disconnect()
            End Try
        End If
    End Sub

    ''' <summary>
    '''     DBの在庫情報を更新します。
    ''' </summary>
    Private Sub UpdateStock()
        Dim dr As DialogResult = MELTENEXMessage.ShowConfirmDialog("現在の入力内容で在庫の情報を更新してよろしいですか？", "", True)

        If dr = DialogResult.Yes Then
            Dim db As New SqlDbIf(False)
            Try
                db.Connect()

                Dim tagId = lblTagId.Text

                ' Every editable field is written back from the controls' current text, whether it
                ' changed or not. The category, device, product, maker, serial and insert_date
                ' columns are left untouched.
                Dim sql = ""
                sql &= "UPDATE t_stock "
                sql &= "SET "
                sql &= "storage = " & db.sqlStrEsc(cmbStorage.Text) & ", "
                sql &= "location = " & db.sqlStrEsc(cmbLocation.Text) & ", "
                sql &= "location_level = " & db.sqlStrEsc(cmbLocationLevel.Text) & ", "
                sql &= "status = " & db.sqlStrEsc(cmbStatus.Text) & ", "
                sql &= "section = " & db.sqlStrEsc(cmbSection.Text) & ", "
                sql &= "price = " & db.sqlStrEsc(tbPrice.Text) & ", "
                sql &= "memo = " & db.sqlStrEsc(tbMemo.Text) & ", "
                ' The update time comes from the database server's GETDATE(), not the client
                ' clock. The user name comes from MELTENEXCommon.GetSystemUserName().
                sql &= "update_date = GETDATE(), "
                sql &= "update_user = " & db.sqlStrEsc(MELTENEXCommon.GetSystemUserName()) & " "
                sql &= "WHERE tag_id = " & db.sqlStrEsc(tagId)

                Dim recCnt As Long = db.ExecuteSql(sql, -1)

                ' Same outcome rule as delete: any affected row counts as success and closes the
                ' form with OK, and zero rows is raised as a not-found error.
                If recCnt <> 0 Then
                    MELTENEXMessage.ShowInformationDialog("在庫情報の更新が完了しました。" & vbCrLf &
                                                     "更新タグID:" & tagId, "", True)
                    DialogResult = DialogResult.OK
                    Close()
                Else
                    Throw New Exception("タグID：" & tagId & "の在庫情報が存在しません。")
                End If
            Catch ex As Exception
                MELTENEXMessage.ShowErrorDialog("在庫情報の更新に失敗しました。" & vbCrLf &
                                           ex.Message, "", True)
            Finally
                db.Disconnect()
            End Try
        End If
    End Sub
End Class
