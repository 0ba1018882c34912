Namespace My

    'NOTE: このファイルは自動生成されます。直接変更しないでください。
    ' メインフォームはメインメニュー(MELTENEX1000)。メインフォームを閉じるとアプリケーションが終了する。
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EquipInvMgr.MELTENEX1000
        End Sub
    End Class
End Namespace
