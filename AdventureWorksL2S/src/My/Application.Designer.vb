Option Strict On
Option Explicit On


Namespace My
    
    'The start that Visual Basic writes from the project's application settings: frmMain is the
    'main form.
    Partial Friend Class MyApplication
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AdventureWorksL2S.frmMain
        End Sub
    End Class
End Namespace
