Namespace My

    ''' <summary>
    ''' The program's start (MyType WindowsForms): the start form is the splash frmSplash2, which
    ''' checks the licence and the connection and then hands on to a login. The program ends when
    ''' its last form closes, since the splash closes once frmLogin2 takes over.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.QuaviFen.frmSplash2
        End Sub
    End Class
End Namespace
