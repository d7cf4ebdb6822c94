Namespace My

    ''' <summary>
    ''' The application framework's start: runs the frmMain default instance, the one that
    ''' modSystem_Log writes to.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.IDEA_USBLOCK_V1._0.frmMain
        End Sub
    End Class
End Namespace
