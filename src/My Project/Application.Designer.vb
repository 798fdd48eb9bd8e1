Namespace My

    'The compiler's WindowsForms My template supplies Main and runs this class as the startup object.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MathBeginning.Form1
        End Sub

    End Class

End Namespace
