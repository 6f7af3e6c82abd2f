Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.RICE001_1chSample.Form_RICE0011CHSAMPLE
        End Sub

    End Class

End Namespace
