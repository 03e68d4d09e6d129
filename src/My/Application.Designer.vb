Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Modern_Apps_Closing_Behaviour_Customizer.Form1
        End Sub

    End Class

End Namespace
