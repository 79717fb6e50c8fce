Namespace My

    Partial Friend Class MyApplication

        ' The main window is the one Main instance that _Module holds as MainParent.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = MainParent
        End Sub

    End Class

End Namespace
