Namespace My

    Partial Friend Class MyApplication

        'The program opens Form1's default instance, the one EDC3Params works on.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EDC3.Form1
        End Sub
    End Class
End Namespace
