''' <summary>
''' フォームのサイズと一覧の列幅を設定ファイルに保存・復元する。フォーム名＋キーを1セクションとする。
''' </summary>
Public Class clsGridSetting
    Private ReadOnly ini As IniFile

    ''' <param name="fileName">設定ファイル名("":既定の設定ファイル)</param>
    Public Sub New(ByVal fileName As String)
        ' An empty name shares the application-wide INI instance, and any other name gets its own
        ' IniFile.
        ini = If(fileName = "", MELTENEXCommon.INI, New IniFile(fileName))
    End Sub

    ''' <summary>
    ''' 保存されたフォームのサイズと列幅を復元する(一覧はNothing可)
    ''' </summary>
    Public Sub GetFormSize(ByVal form As Form, ByVal grid1 As DataGridView, ByVal key As String, Optional ByVal grid2 As DataGridView = Nothing, Optional ByVal grid3 As DataGridView = Nothing)
        ' The key lets one form keep several layouts. For example, form MELTENEX4000 with key "A"
        ' uses section MELTENEX4000A, the same section PutFormSize writes.
        Dim section As String = form.Name & key
        Dim width As Integer = ini.nGetIniFile(section, "Width")
        Dim height As Integer = ini.nGetIniFile(section, "Height")
        ' A non-positive stored width or height leaves the designer size in place.
        If width > 0 AndAlso height > 0 Then
            form.Size = New Size(width, height)
        End If

        ' The number in each key comes from argument position, so grid2's column colA maps to
        ' Grid2_colA even when grid1 is Nothing.
        Dim grids() As DataGridView = {grid1, grid2, grid3}
        For i As Integer = 0 To grids.Length - 1
            If grids(i) Is Nothing Then Continue For
            For Each column As DataGridViewColumn In grids(i).Columns
                ' Only columns that exist at call time are restored, so call this after the grid's
                ' columns are created.
                Dim columnWidth As Integer = ini.nGetIniFile(section, $"Grid{i + 1}_{column.Name}")
                If columnWidth > 0 Then
                    column.Width = columnWidth
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' フォームのサイズと列幅を保存する(一覧はNothing可)
    ''' </summary>
    Public Sub PutFormSize(ByVal form As Form, ByVal grid1 As DataGridView, ByVal key As String, Optional ByVal grid2 As DataGridView = Nothing, Optional ByVal grid3 As DataGridView = Nothing)
        Dim section As String = form.Name & key
        ' Size is saved only in the normal state, so a maximized or minimized size never
        ' overwrites it. Column widths below are saved in every state.
        If form.WindowState = FormWindowState.Normal Then
            ini.PutIniFile(section, "Width", CStr(form.Width))
            ini.PutIniFile(section, "Height", CStr(form.Height))
        End If

        Dim grids() As DataGridView = {grid1, grid2, grid3}
        For i As Integer = 0 To grids.Length - 1
            If grids(i) Is Nothing Then Continue For
            For Each column As DataGridViewColumn In grids(i).Columns
                ini.PutIniFile(section, $"Grid{i + 1}_{column.Name}", CStr(column.Width))
            Next
        Next
    End Sub
End Class
