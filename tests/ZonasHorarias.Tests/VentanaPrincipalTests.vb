Imports System.Globalization

''' <summary>
''' La ventana principal, usada como la usa un usuario
''' </summary>
Public Class VentanaPrincipalTests

    ''' <summary>
    ''' Ids in IANA form, as the Linux zone database uses. Both zones must exist on the machine
    ''' running these checks.
    ''' </summary>
    Private Shared ReadOnly Tokio As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("Asia/Tokyo")
    Private Shared ReadOnly NuevaYork As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("America/New_York")

    ''' <summary>
    ''' La fecha y hora de la fila es la hora actual de la zona, con el formato dado
    ''' </summary>
    Private Shared Sub MuestraLaHoraDe(ByVal zona As TimeZoneInfo, ByVal fila As TextBox, ByVal formato As String)
        ' Parsing with the invariant culture and the displayed format fails if the row shows any
        ' other layout.
        Dim mostrada As DateTime = DateTime.ParseExact(fila.Text, formato, CultureInfo.InvariantCulture)
        Dim actual As DateTime = TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, zona)
        ' A time-only string parses onto today's local date, so the zone's current date is
        ' attached before subtracting.
        If formato = "HH:mm:ss" Then mostrada = actual.Date + mostrada.TimeOfDay
        ' The allowed range covers whole-second display and timer delay. For example, actual
        ' 10:00:02.7 against a shown 10:00:02 gives 0.7 s.
        Assert.InRange((actual - mostrada).TotalSeconds, -1, 3)
    End Sub

    <Fact>
    Public Sub AlArrancarMuestraLaFechaYHoraDeLasDosZonasYElCopyright()
        Using f As FormMain = NuevoFormMain()
            Assert.Equal("Horas en el Mundo", f.Text)
            MuestraLaHoraDe(TimeZoneInfo.Local, f.TextBoxHoraSuperior, "yyyy-MM-dd  HH:mm:ss")
            MuestraLaHoraDe(TimeZoneInfo.Local, f.TextBoxHoraInferior, "yyyy-MM-dd  HH:mm:ss")
            Assert.EndsWith(") " & TimeZoneInfo.Local.Id, f.LabelSuperior.Text)
            Assert.EndsWith(") " & TimeZoneInfo.Local.Id, f.LabelInferior.Text)
            Assert.Equal(" © Juan 'autor01' Pérez Gómez, 2011-" & DateTime.Now.Year & " ", f.ToolStripStatusLabel1.Text)

            ' Timer1 la refresca
            Dim primera As String = f.TextBoxHoraSuperior.Text
            ' The text must change within 3 s, which shows Timer1 keeps refreshing the row.
            Assert.True(Esperar(Function() f.TextBoxHoraSuperior.Text <> primera, 3))
        End Using
    End Sub

    <Fact>
    Public Sub ElegirLaZonaDeUnaFila_AceptarLaPone_CancelarLaDeja()
        Using f As FormMain = NuevoFormMain()
            ' AceptarZona is registered before the click, because the zone dialog is modal and the
            ' click only returns after Aceptar.
            AceptarZona("Asia/Tokyo")
            f.SuperiorToolStripMenuItem.PerformClick()

            Assert.Equal("(UTC+09:00) Asia/Tokyo", f.LabelSuperior.Text)
            ' The tooltip carries the same DisplayName as the label.
            Assert.Equal("(UTC+09:00) Asia/Tokyo", f.ToolTip1.GetToolTip(f.TextBoxHoraSuperior))
            MuestraLaHoraDe(Tokio, f.TextBoxHoraSuperior, "yyyy-MM-dd  HH:mm:ss")
            ' Changing the upper row must leave the lower row on the local zone.
            MuestraLaHoraDe(TimeZoneInfo.Local, f.TextBoxHoraInferior, "yyyy-MM-dd  HH:mm:ss")

            ' Doble clic en la fila: la lista tiene todas las zonas y la de la fila elegida
            Dim zonasEnLaLista As Integer = 0
            Dim preseleccionada As String = Nothing
            ' A double-click on the row opens the same dialog. It records how many zones are
            ' listed and which one is preselected, then picks New York and cancels.
            CuandoSeAbra(Of EligeZonaHorariaDialog)(
                Sub(d)
                    zonasEnLaLista = d.timeZoneList.Items.Count
                    preseleccionada = d.timeZoneList.SelectedItem.ToString()
                    SeleccionarZona(d, "America/New_York")
                    d.Cancel_Button.PerformClick()
                End Sub)
            Lanzar(f.TextBoxHoraSuperior, "OnMouseDoubleClick", DobleClic())

            ' The list holds one entry for each system zone.
            Assert.Equal(TimeZoneInfo.GetSystemTimeZones().Count, zonasEnLaLista)
            ' The dialog opens with the row's current zone already selected.
            Assert.Equal("(UTC+09:00) Asia/Tokyo", preseleccionada)
            ' Cancel must discard the New York choice and keep Tokyo.
            Assert.Equal("(UTC+09:00) Asia/Tokyo", f.LabelSuperior.Text)
            MuestraLaHoraDe(Tokio, f.TextBoxHoraSuperior, "yyyy-MM-dd  HH:mm:ss")
        End Using
    End Sub

    <Fact>
    Public Sub UnaZonaQueNoEstaEnLaListaDejaLaSeleccion_YSinSeleccionNoHayZona()
        Using d As New EligeZonaHorariaDialog
            d.ZonaHorariaSeleccionada = NuevaYork
            d.Show()
            ' A custom zone whose Id is on no list, so no entry can match it.
            Dim fuera As TimeZoneInfo = TimeZoneInfo.CreateCustomTimeZone("Fuera/DeLaLista", TimeSpan.FromHours(3), "Fuera", "Fuera")
            WrapperZonaHoraria.ListBoxSeleccionaZonaHoraria(d.timeZoneList, fuera)

            ' A failed search leaves the earlier selection in place.
            Assert.Equal("America/New_York", d.ZonaHorariaSeleccionada.Id)
        End Using
        ' A new ListBox has no selection, so the result is Nothing.
        Assert.Null(WrapperZonaHoraria.ListBoxZonaHorariaSeleccionada(New ListBox))
    End Sub

    <Fact>
    Public Sub ZonaLocalVuelveLasDosFilasALaZonaDelEquipo()
        Global.ZonasHorarias.My.MySettings.Default.Reset()
        ' Settings hold the text from ToSerializedString. FormMain reads it back through
        ' ZonaHorariaSerializada, which falls back to the Id before the first ';'.
        Global.ZonasHorarias.My.MySettings.Default.FormMain_TimeZoneInfoSuperior = Tokio.ToSerializedString()
        Global.ZonasHorarias.My.MySettings.Default.FormMain_TimeZoneInfoInferior = NuevaYork.ToSerializedString()
        Using f As FormMain = NuevoFormMain(valoresPorDefecto:=False)
            Assert.Equal("(UTC+09:00) Asia/Tokyo", f.LabelSuperior.Text)
            ' The label uses BaseUtcOffset, so New York shows -05:00 whatever the current
            ' daylight-saving state.
            Assert.Equal("(UTC-05:00) America/New_York", f.LabelInferior.Text)

            f.ZonaLocalToolStripMenuItem.PerformClick()

            Assert.EndsWith(") " & TimeZoneInfo.Local.Id, f.LabelSuperior.Text)
            Assert.EndsWith(") " & TimeZoneInfo.Local.Id, f.LabelInferior.Text)
            MuestraLaHoraDe(TimeZoneInfo.Local, f.TextBoxHoraSuperior, "yyyy-MM-dd  HH:mm:ss")
            MuestraLaHoraDe(TimeZoneInfo.Local, f.TextBoxHoraInferior, "yyyy-MM-dd  HH:mm:ss")
        End Using
    End Sub

    <Fact>
    Public Sub MostrarSoloLaHoraCambiaLasFilasAHoraYVuelveAFechaYHora()
        Using f As FormMain = NuevoFormMain()
            f.MostrarSoloLaHoraToolStripMenuItem.PerformClick()
            Assert.True(f.MostrarSoloLaHoraToolStripMenuItem.Checked)
            ' Eight characters is "HH:mm:ss"; the date-and-time form is 20. The wait lets the rows
            ' switch format.
            Assert.True(Esperar(Function() f.TextBoxHoraSuperior.Text.Length = 8 AndAlso f.TextBoxHoraInferior.Text.Length = 8))
            MuestraLaHoraDe(TimeZoneInfo.Local, f.TextBoxHoraSuperior, "HH:mm:ss")

            f.MostrarSoloLaHoraToolStripMenuItem.PerformClick()
            Assert.False(f.MostrarSoloLaHoraToolStripMenuItem.Checked)
            ' Esperar gives the rows time to go back to the longer date-and-time form.
            Assert.True(Esperar(Function() f.TextBoxHoraSuperior.Text.Length > 8))
            MuestraLaHoraDe(TimeZoneInfo.Local, f.TextBoxHoraInferior, "yyyy-MM-dd  HH:mm:ss")
        End Using
    End Sub

    <Fact>
    Public Sub SiempreVisibleCambiaTopMostYLaMarcaJuntos()
        Using f As FormMain = NuevoFormMain()
            f.SiempreVisibleToolStripMenuItem.PerformClick()
            Assert.True(f.TopMost)
            Assert.True(f.SiempreVisibleToolStripMenuItem.Checked)

            f.SiempreVisibleToolStripMenuItem.PerformClick()
            Assert.False(f.TopMost)
            Assert.False(f.SiempreVisibleToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ElColorElegidoEsElFondoDelFormularioYLaBarraDeEstadoQuedaControl()
        Using f As FormMain = NuevoFormMain()
            ' Registered before the click, because the color dialog is modal. It picks the color
            ' through the dialog's owner field and presses OK.
            ElegirColor(Color.FromArgb(255, 10, 20, 30))
            f.FonfoDelFormularioToolStripMenuItem.PerformClick()

            Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), f.BackColor.ToArgb())
            ' Only the form's background changes; the status bar keeps SystemColors.Control.
            Assert.Equal(SystemColors.Control, f.StatusStrip1.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub ColoresDeUnaFila_AceptarAplicaLaVistaPrevia_CancelarLosDeja()
        Using f As FormMain = NuevoFormMain()
            ' Green marks the lower row so that Cancel can later be shown to leave it untouched.
            f.TextBoxHoraInferior.ForeColor = Color.Green
            Dim inicial As New List(Of Color)
            CuandoSeAbra(Of EligeColorTextBoxDialog)(
                Sub(d)
                    inicial.Add(d.TextBox1.ForeColor)
                    inicial.Add(d.TextBox1.BackColor)
                    ' Each ElegirColor is registered just before the button that opens its color
                    ' dialog. These nested modal loops run inside the row dialog's callback.
                    ElegirColor(Color.Red)
                    d.ButtonColorTexto.PerformClick()
                    ElegirColor(Color.Yellow)
                    d.ButtonColorFondo.PerformClick()
                    d.OK_Button.PerformClick()
                End Sub)
            f.TextoSuperiorToolStripMenuItem.PerformClick()

            ' For the upper row the preview starts at the system defaults.
            Assert.Equal({SystemColors.WindowText, SystemColors.Window}, inicial)
            Assert.Equal(Color.Red.ToArgb(), f.TextBoxHoraSuperior.ForeColor.ToArgb())
            Assert.Equal(Color.Yellow.ToArgb(), f.TextBoxHoraSuperior.BackColor.ToArgb())

            ' Defecto cambia la vista previa, pero Cancelar deja la fila inferior como estaba
            Dim vistaPrevia As Color = Nothing
            CuandoSeAbra(Of EligeColorTextBoxDialog)(
                Sub(d)
                    d.ButtonColorDefecto.PerformClick()
                    vistaPrevia = d.TextBox1.ForeColor
                    d.Cancel_Button.PerformClick()
                End Sub)
            f.TextoInferiorToolStripMenuItem.PerformClick()

            Assert.Equal(SystemColors.WindowText, vistaPrevia)
            Assert.Equal(Color.Green, f.TextBoxHoraInferior.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub ValoresPorDefectoPoneControlWindowYWindowText()
        Using f As FormMain = NuevoFormMain()
            f.TextBoxHoraSuperior.BackColor = Color.Red
            f.TextBoxHoraInferior.ForeColor = Color.Red

            ' ValoresPorDefecto must undo the changes made just above on both rows and on the
            ' form.
            f.ValoresPorDefectoToolStripMenuItem.PerformClick()

            Assert.Equal(SystemColors.Control, f.BackColor)
            Assert.Equal(SystemColors.Window, f.TextBoxHoraSuperior.BackColor)
            Assert.Equal(SystemColors.WindowText, f.TextBoxHoraSuperior.ForeColor)
            Assert.Equal(SystemColors.Window, f.TextBoxHoraInferior.BackColor)
            Assert.Equal(SystemColors.WindowText, f.TextBoxHoraInferior.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub AlCerrarSeGuardaYElSiguienteArranqueLoRecupera()
        Using f As FormMain = NuevoFormMain()
            f.Bounds = New Rectangle(120, 90, 480, 200)
            f.SiempreVisibleToolStripMenuItem.PerformClick()
            f.MostrarSoloLaHoraToolStripMenuItem.PerformClick()
            f.BackColor = Color.Pink
            f.TextBoxHoraSuperior.ForeColor = Color.Red
            f.TextBoxHoraInferior.BackColor = Color.Yellow
            AceptarZona("Asia/Tokyo")
            f.SuperiorToolStripMenuItem.PerformClick()
            AceptarZona("America/New_York")
            f.InferiorToolStripMenuItem.PerformClick()
            ' Waits up to 2 s for the position to take effect, so Close saves the bounds that were
            ' set.
            Esperar(Function() f.Left = 120, 2)
            f.Close()
        End Using

        ' Lo guardado en el fichero, no en memoria
        Global.ZonasHorarias.My.MySettings.Default.Reload()
        Using f As FormMain = NuevoFormMain(valoresPorDefecto:=False)
            ' Every value below comes from the settings file written at close, not from the first
            ' form.
            Assert.Equal(New Rectangle(120, 90, 480, 200), f.Bounds)
            Assert.True(f.TopMost)
            Assert.True(f.SiempreVisibleToolStripMenuItem.Checked)
            Assert.True(f.MostrarSoloLaHoraToolStripMenuItem.Checked)
            Assert.Equal(Color.Pink, f.BackColor)
            Assert.Equal(Color.Red, f.TextBoxHoraSuperior.ForeColor)
            Assert.Equal(Color.Yellow, f.TextBoxHoraInferior.BackColor)
            ' Zonas que el runtime de Mono no sabe leer con TimeZoneInfo.FromSerializedString
            Assert.Equal("(UTC+09:00) Asia/Tokyo", f.LabelSuperior.Text)
            Assert.Equal("(UTC-05:00) America/New_York", f.LabelInferior.Text)
            ' The row shows only the time because MostrarSoloLaHora was saved, and that time
            ' belongs to New York.
            MuestraLaHoraDe(NuevaYork, f.TextBoxHoraInferior, "HH:mm:ss")
        End Using
    End Sub

    <Fact>
    Public Sub MinimizarYOcultarVanALaBandeja_RestaurarYDobleClicLaDevuelven()
        Using f As FormMain = NuevoFormMain()
            f.MinimizarToolStripMenuItem.PerformClick()
            ' Minimizar hides the window and shows the tray icon instead.
            Assert.True(Esperar(Function() Not f.Visible))
            Assert.True(f.NotifyIcon1.Visible)

            f.RestaurarToolStripMenuItem.PerformClick()
            Assert.True(Esperar(Function() f.Visible AndAlso f.WindowState = FormWindowState.Normal))
            ' After Restaurar the window must stay visible for a full second, not hide again.
            Assert.False(Esperar(Function() Not f.Visible, 1))
            Assert.False(f.NotifyIcon1.Visible)
            Assert.True(f.MenuStrip1.Visible)

            f.OcultarToolStripMenuItem.PerformClick()
            Assert.True(Esperar(Function() Not f.Visible))
            Assert.True(f.NotifyIcon1.Visible)

            ' A double-click on the tray icon is raised through its protected handler and must
            ' bring the window back.
            Lanzar(f.NotifyIcon1, "OnMouseDoubleClick", DobleClic())
            Assert.True(Esperar(Function() f.Visible AndAlso f.WindowState = FormWindowState.Normal))
            Assert.False(f.NotifyIcon1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SalirGuardaQuitaElIconoYCierra()
        ' No Using here, because Salir itself disposes the form.
        Dim f As FormMain = NuevoFormMain()
        f.SiempreVisibleToolStripMenuItem.PerformClick()

        f.SalirToolStripMenuItem.PerformClick()

        Assert.True(f.IsDisposed)
        Assert.False(f.NotifyIcon1.Visible)
        ' Reload reads the settings file, so TopMost is True only if Salir saved it before
        ' closing.
        Global.ZonasHorarias.My.MySettings.Default.Reload()
        Assert.True(Global.ZonasHorarias.My.MySettings.Default.FormMain_TopMost)
    End Sub

End Class
