Namespace My

    'The compiler's My template gives MyApplication its Sub Main, which runs the application
    'framework; this part names the form it starts with.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.mlup.Form1
        End Sub
    End Class
End Namespace
