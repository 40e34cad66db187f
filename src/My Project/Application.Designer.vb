Namespace My
    ' The Visual Basic application framework starts the program with its defaults: not
    ' single-instance, and it ends when the main form closes.
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EquationComposerApplication.frmEquationComposerApplication
        End Sub
    End Class
End Namespace
