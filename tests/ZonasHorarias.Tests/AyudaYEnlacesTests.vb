Imports System.ComponentModel

''' <summary>
''' Música, el menú Ayuda y Acerca de
''' </summary>
Public Class AyudaYEnlacesTests

    ''' <summary>
    ''' Reads the same assembly information that the Ayuda bug-report action uses, so the expected
    ''' mail subject follows the program's Title and Version instead of fixed text.
    ''' </summary>
    Private Shared ReadOnly Property Info As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo
        Get
            Return Global.ZonasHorarias.My.MyProject.Application.Info
        End Get
    End Property

    Private Shared Function Asunto() As String
        Return String.Format("mailto:soporte@ejemplo.example?subject=[BUG] - {0}  v{1}", Info.Title, Info.Version)
    End Function

    <Fact>
    Public Sub MusicaYWikipediaDanSuDireccionAlManejadorDeEnlaces()
        ' Each check takes a new, empty registry file and points XDG_OPEN_LOG at it. Lines written
        ' by earlier checks cannot be counted here.
        Dim registro As String = NuevoRegistroDeEnlaces()
        Using f As FormMain = NuevoFormMain()
            f.CatStevensFatherAndSonToolStripMenuItem.PerformClick()
            ' Waiting for one more line after each click means each address is recorded before the
            ' next click. That keeps the final array in click order.
            EnlacesAbiertos(registro, 1)
            f.FleetwoodMacSaraToolStripMenuItem.PerformClick()
            EnlacesAbiertos(registro, 2)
            f.SantanaEternalCaravanOfReincarnationToolStripMenuItem.PerformClick()
            EnlacesAbiertos(registro, 3)
            f.WikipediaToolStripMenuItem.PerformClick()

            ' The registry must hold exactly these four addresses, in this order.
            Assert.Equal({"http://www.youtube.com/watch?v=4vHyzGslkWM",
                          "http://www.youtube.com/watch?v=ttOBnmXFDtQ&feature=related",
                          "http://www.youtube.com/watch?v=33bhMamLZyQ&feature=related",
                          "http://es.wikipedia.org/wiki/Huso_horario"}, EnlacesAbiertos(registro, 4))
        End Using
    End Sub

    <Fact>
    Public Sub UnaDireccionVaciaNoAbreNada()
        Dim registro As String = NuevoRegistroDeEnlaces()
        ' Both an empty string and Nothing go to DobleClick. Neither may reach the browser
        ' launcher.
        Global.ZonasHorarias.Util.Variado.LanzarLink.DobleClick(String.Empty)
        Global.ZonasHorarias.Util.Variado.LanzarLink.DobleClick(Nothing)

        ' EnlacesAbiertos returns whatever the registry holds once the wait ends. One second is
        ' enough to wait for a line that must never arrive, and the registry must still be empty
        ' then.
        Assert.Empty(EnlacesAbiertos(registro, 1, segundos:=1))
    End Sub

    <Fact>
    Public Sub MostarTextoToNavegadorPoneElTextoEnLaPaginaSinTomarloPorHtml()
        Dim registro As String = NuevoRegistroDeEnlaces()
        Dim pagina As String = Nothing
        ' The timer fills pagina while MostarTextoToNavegador is running. The first registry line
        ' is the path of the page it wrote. The timer stops as soon as that file exists, so the
        ' page is read only once.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim abiertos As String() = File.ReadAllLines(registro)
                ' The registry may still be empty, or may name a file not yet written. In both
                ' cases the tick does nothing and the next tick tries again.
                If abiertos.Length > 0 AndAlso File.Exists(abiertos(0)) Then
                    reloj.Stop()
                    pagina = File.ReadAllText(abiertos(0))
                End If
            End Sub
        reloj.Start()

        Assert.True(Global.ZonasHorarias.Util.Variado.LanzarLink.MostarTextoToNavegador("<b>a & b</b>"))

        ' The text must come out HTML-escaped inside a pre block, so "<b>a & b</b>" becomes
        ' "&lt;b&gt;a &amp; b&lt;/b&gt;". The browser then shows the markup rather than rendering
        ' it.
        Assert.Contains("<pre>" & Environment.NewLine & "&lt;b&gt;a &amp; b&lt;/b&gt;" & Environment.NewLine & "</pre>", pagina)
    End Sub

    <Fact>
    Public Sub ContenidosMuestraElTextoDeAyudaDeSusRecursosYCerrarLaCierra()
        Dim texto As String = Nothing
        Dim abierta As Boolean = True
        Using f As FormMain = NuevoFormMain()
            ' The handler is registered before the click because the help form opens modally.
            ' PerformClick does not return until the form closes, and the timer callback runs
            ' inside that modal loop.
            CuandoSeAbra(Of AyudaContenidosForm)(
                Sub(a)
                    texto = a.Label1.Text
                    a.ButtonAceptar.PerformClick()
                    ' Visible is read right after Aceptar, still inside the callback, so it
                    ' reports whether that button really closed the form.
                    abierta = a.Visible
                End Sub)
            f.ContenidosToolStripMenuItem.PerformClick()
        End Using

        ' The expected text comes from the form's own resources, so edits to the help text keep
        ' passing. The "Doble clic" check stops two empty texts from counting as a match.
        Dim recursos As New ComponentResourceManager(GetType(AyudaContenidosForm))
        Assert.Equal(recursos.GetString("Label1.Text"), texto)
        Assert.Contains("Doble clic", texto)
        Assert.False(abierta)
    End Sub

    <Fact>
    Public Sub SoporteTecnicoAbreLaPaginaDelAutor()
        Dim registro As String = NuevoRegistroDeEnlaces()
        Using f As FormMain = NuevoFormMain()
            f.SoporteTecnicoToolStripMenuItem.PerformClick()

            Assert.Equal({"http://autor.example"}, EnlacesAbiertos(registro, 1))
        End Using
    End Sub

    <Fact>
    Public Sub InformarDeUnBugAbreUnCorreoConElTituloYLaVersion()
        Dim registro As String = NuevoRegistroDeEnlaces()
        Using f As FormMain = NuevoFormMain()
            f.InformrDeUnBugOMejoraToolStripMenuItem.PerformClick()

            ' One click opens exactly one address: the mail built the same way as Asunto.
            Assert.Equal({Asunto()}, EnlacesAbiertos(registro, 1))
        End Using
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraElProgramaYSuEnlaceInformaDeUnBug()
        Dim registro As String = NuevoRegistroDeEnlaces()
        Dim vista As New Dictionary(Of String, String)
        Dim conImagenes As Boolean = False
        Using f As FormMain = NuevoFormMain()
            CuandoSeAbra(Of AcercaDeForm)(
                Sub(a)
                    ' Every value is copied inside the callback, because OK closes the About form
                    ' before the assertions run.
                    vista("titulo") = a.Text
                    vista("producto") = a.LabelProductName.Text
                    vista("version") = a.LabelVersion.Text
                    vista("copyright") = a.LabelCopyright.Text
                    vista("descripcion") = a.TextBoxDescription.Text
                    conImagenes = a.PictureBox1.Image IsNot Nothing AndAlso a.PictureBox2.Image IsNot Nothing
                    ' Fires the link's protected OnLinkClicked with its first link, as a user
                    ' click would. It must open the same bug-report mail as the Ayuda menu.
                    Lanzar(a.lnkAviso, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(a.lnkAviso.Links(0)))
                    a.OKButton.PerformClick()
                End Sub)
            f.AcercaDeToolStripMenuItem.PerformClick()
        End Using

        Assert.Equal("Acerca de " & Info.Title, vista("titulo"))
        Assert.Equal(Info.Title, vista("producto"))
        Assert.Equal(" v" & Info.Version.ToString(), vista("version"))
        Assert.Equal("© Autor 'autor01' Ejemplo ,2011-" & DateTime.Now.Year, vista("copyright"))
        Assert.Equal(Info.Description, vista("descripcion"))
        Assert.True(conImagenes)
        Assert.Equal({Asunto()}, EnlacesAbiertos(registro, 1))
    End Sub

End Class
