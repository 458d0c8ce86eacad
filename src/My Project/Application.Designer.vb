Namespace My

    ' The application framework starts the program (StartupObject EasyTP.My.MyApplication) and
    ' opens the default instance of fMain, which the other forms reach as fMain.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            Me.EnableVisualStyles = True
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EasyTP.fMain
        End Sub
    End Class

End Namespace
