Namespace My

    ''' <summary>
    ''' Inicio de la aplicación: FormMain es el formulario principal y el programa termina al cerrarlo
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ZonasHorarias.FormMain
        End Sub
    End Class
End Namespace
