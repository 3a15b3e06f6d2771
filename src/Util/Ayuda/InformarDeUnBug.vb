Namespace Util.Ayuda
''' <summary>
''' Acciones del menú Ayuda: soporte técnico e informar de un bug o mejora
''' </summary>
Friend NotInheritable Class InformarDeUnBug

    ''' <summary>
    ''' Only shared members are offered, so no instance is needed.
    ''' </summary>
    Private Sub New()
        'Tiene que ser privado para que nadie pueda instanciarla
    End Sub

    ''' <summary>
    ''' Abre la página del autor
    ''' </summary>
    Public Shared Sub AccionDeMenuAyudaSoporteTecnico()
        Variado.LanzarLink.LanzarMiWebHome()
    End Sub

    ''' <summary>
    ''' Abre un correo a soporte con el asunto "[BUG] - Título  vVersión", como el enlace de Acerca de
    ''' </summary>
    Public Shared Sub AccionDeMenuAyudaInformarDeUnBUGOMejora()
        Dim infoApp As ApplicationServices.AssemblyInfo = My.Application.Info
        Dim asunto As String = String.Format("[BUG] - {0}  v{1}", infoApp.Title, infoApp.Version)
        Variado.LanzarLink.DobleClick(String.Format("mailto:soporte@ejemplo.example?subject={0}", asunto))
    End Sub

End Class
End Namespace
