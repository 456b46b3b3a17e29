Option Strict On
Option Explicit On


Namespace My

    'The project's part of the Visual Basic application framework: it names the main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ProgrammingProject2.frmMain
        End Sub
    End Class
End Namespace
