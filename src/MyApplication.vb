Namespace My
    ' The start: the compiler's Sub Main runs My.Application, which opens frmTip as its main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DailyPonder.frmTip
        End Sub
    End Class
End Namespace
