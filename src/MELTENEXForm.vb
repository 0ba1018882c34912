''' <summary>
''' 画面呼出
''' </summary>
Module MELTENEXForm
    ''' <summary>
    ''' 引数を渡して画面をモーダル表示し、閉じた後に破棄する。
    ''' 既定のインスタンスは次の呼出で作り直されるため、Loadが新しい引数で再び実行される。
    ''' </summary>
    ''' <typeparam name="T">画面の型</typeparam>
    ''' <param name="form">表示する画面</param>
    ''' <param name="args">画面引数(ARGUMENTS)</param>
    ''' <returns>閉じた画面(DialogResultの参照用)</returns>
    Public Function ShowMELTENEXForm(Of T As MELTENEX0000)(ByVal form As T, ByVal ParamArray args() As Object) As T
        form.ARGUMENTS = args
        form.ShowDialog()
        form.Dispose()
        Return form
    End Function
End Module
