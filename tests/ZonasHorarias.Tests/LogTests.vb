Imports ZonasHorarias.Util.Errores

''' <summary>
''' El fichero log del programa. ApplicationData apunta a una carpeta temporal de la prueba.
''' </summary>
Public Class LogTests
    Implements IDisposable

    ''' <summary>
    ''' A program path invented for these checks. As the assertion below shows, with version "1.0"
    ''' its log folder is &lt;config&gt;/evsatix/MiPrograma/1.0, built from the file name without
    ''' extension.
    ''' </summary>
    Private Const PROGRAMA As String = "/opt/app/MiPrograma.exe"
    ''' <summary>
    ''' The random folder does not exist yet. xUnit builds a new instance for each check, so no two
    ''' checks share a log.
    ''' </summary>
    Private ReadOnly _carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly _configuracionAnterior As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    Public Sub New()
        ' With XDG_CONFIG_HOME set here, ApplicationData resolves inside the temporary folder, as
        ' the class summary says.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _carpeta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Puts back the previous value, even Nothing, then removes everything the check created.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _configuracionAnterior)
        If Directory.Exists(_carpeta) Then Directory.Delete(_carpeta, True)
    End Sub

    Private Function FicheroLog() As String
        Return Path.Combine(Log.GetRutaFicheroLog(PROGRAMA, "1.0"), "MiPrograma.log_evsatix")
    End Function

    <Fact>
    Public Sub WriteCompartidoYDeInstanciaEscribenEnElLogDelProgramaYVersion()
        Log.Write(PROGRAMA, "1.0", "primero")
        Dim log1 As New Log(PROGRAMA, "1.0")
        log1.Write("segundo")

        Assert.Equal(Path.Combine(_carpeta, "evsatix", "MiPrograma", "1.0"), Log.GetRutaFicheroLog(PROGRAMA, "1.0"))
        Assert.Equal(Log.GetRutaFicheroLog(PROGRAMA, "1.0"), log1.GetRutaFicheroLog())
        Assert.Equal({"primero", "segundo"}, File.ReadAllLines(FicheroLog()))
    End Sub

    <Fact>
    Public Sub AlLlegarALos200KBElLogPasaAlBakConCabeceraYElMensajeEmpiezaOtro()
        ' The file is made exactly 204800 bytes (200 KB) with its line break. For example, with a
        ' one-character NewLine it holds 204799 x's plus "\n". The next write must then rotate the
        ' file.
        Dim anterior As New String("x"c, 204800 - Environment.NewLine.Length)
        File.WriteAllText(FicheroLog(), anterior & Environment.NewLine)

        Log.Write(PROGRAMA, "1.0", "nuevo")

        Assert.Equal({"nuevo"}, File.ReadAllLines(FicheroLog()))
        Dim bak As String() = File.ReadAllLines(Path.ChangeExtension(FicheroLog(), "bak"))
        Assert.Equal(";Mantenimiento automático del fichero", bak(0))
        Assert.Contains(";Se ha superado el tamaño máximo del fichero", bak)
        ' The bak starts with the maintenance header lines, and its last line is the old content,
        ' unchanged.
        Assert.Equal(anterior, bak.Last())
    End Sub

    <Fact>
    Public Sub VariosHilosEnElLimiteRotanElLogUnaSolaVez()
        ' 204801 x's plus the line break is already over the limit, so whichever thread writes
        ' first triggers the rotation.
        Dim anterior As New String("x"c, 204801)
        For vuelta = 1 To 20
            File.WriteAllText(FicheroLog(), anterior & Environment.NewLine)
            ' The barrier releases all four threads at the same moment, so they race on the
            ' rotation.
            Dim salida As New Threading.Barrier(4)
            Dim fallos As New Concurrent.ConcurrentBag(Of Exception)
            Dim hilos = Enumerable.Range(1, 4).Select(Function(n) New Threading.Thread(
                Sub()
                    salida.SignalAndWait()
                    Try
                        Log.Write(PROGRAMA, "1.0", "hilo " & n)
                    Catch ex As Exception
                        fallos.Add(ex)
                    End Try
                End Sub)).ToList()
            hilos.ForEach(Sub(h) h.Start())
            hilos.ForEach(Sub(h) h.Join())

            Assert.Empty(fallos)
            ' Four lines mean every message reached the new file. A second rotation would have
            ' moved earlier messages into the bak.
            Assert.Equal(4, File.ReadAllLines(FicheroLog()).Length)
            ' The bak must still end with the original content. A second rotation would have
            ' replaced it with thread messages.
            Assert.Equal(anterior, File.ReadAllLines(Path.ChangeExtension(FicheroLog(), "bak")).Last())
        Next
    End Sub

    <Fact>
    Public Sub TrasNoventaDiasSinUsoElLogPasaAlBak()
        File.WriteAllText(FicheroLog(), "viejo" & Environment.NewLine)
        ' One hundred days back is past the ninety-day inactivity limit, and the bak header must
        ' state the 100 days.
        File.SetLastWriteTime(FicheroLog(), DateTime.Now.AddDays(-100))

        Dim log1 As New Log(PROGRAMA, "1.0")
        log1.Write("nuevo")

        Assert.Equal({"nuevo"}, File.ReadAllLines(FicheroLog()))
        Dim bak As String() = File.ReadAllLines(Path.ChangeExtension(FicheroLog(), "bak"))
        Assert.Contains(";Se ha superado el tiempo máximo de inactividad permitido", bak)
        Assert.Contains("; * Hace [100] días que no se ha actualizado el fichero. ", bak)
        Assert.Equal("viejo", bak.Last())
    End Sub

    <Fact>
    Public Sub RechazaRutaVaciaRutaSinNombreDePrograma_YVersionVacia()
        ' Empty path or version gives ArgumentNullException. A path ending in a separator, with no
        ' program name, gives ArgumentException. The constructor rejects a Nothing version the
        ' same way.
        Assert.Throws(Of ArgumentNullException)(Sub() Log.Write("", "1.0", "m"))
        Assert.Throws(Of ArgumentException)(Sub() Log.Write("/opt/app/", "1.0", "m"))
        Assert.Throws(Of ArgumentNullException)(Sub() Log.Write(PROGRAMA, "", "m"))
        Assert.Throws(Of ArgumentNullException)(Function() New Log(PROGRAMA, Nothing))
    End Sub

    <Fact>
    Public Sub UnMensajeVacioNoEscribeNada()
        Log.Write(PROGRAMA, "1.0", String.Empty)
        ' An empty message leaves no trace: not even the config folder is created.
        Assert.False(Directory.Exists(_carpeta))

        Dim log1 As New Log(PROGRAMA, "1.0")
        log1.Write(Nothing)
        Assert.False(File.Exists(FicheroLog()))
    End Sub

End Class
