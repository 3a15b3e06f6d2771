Imports ZonasHorarias.Util

Public Class FormMain
    Dim _timeZoneInfoSuperior As TimeZoneInfo = TimeZoneInfo.Local
    Dim _timeZoneInfoInferior As TimeZoneInfo = TimeZoneInfo.Local
    Dim objWrapperTimeZoneInfoSuperior As WrapperZonaHoraria = Nothing
    Dim objWrapperTimeZoneInfoInferior As WrapperZonaHoraria = Nothing
    Dim _restaurando As Boolean = False

#Region "FORMULARIO"
    ' Carga del Formulario
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Pone el texto que aparece en la Barra de titulos(en la parte de arriba del formulario)
        Me.Text = Formularios.TextosFormularios.TextoParaBarraTitulo
        Me.Text = "Horas en el Mundo"
        'Pone el texto que aparece en el StatusStrip1(parte inferior del formulario)
        ToolStripStatusLabel1.Text = Formularios.TextosFormularios.TextoParaBarraEstado()

        ' Carga los datos guardados de la ultima vez que se ejecuto
        CargaDatosDeSettings()

        'Hacemos las configuraciones iniciales  
        ConfiguracionInicialZonasHorarias()

    End Sub

    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cuando se cierra el formulario se guardan los datos
        GuardaDatosEnSettings()

        ' Hides the tray icon after the settings are saved, so no icon is left behind for a closed
        ' form.
        ClosingForm()
    End Sub

    Private Sub CargaDatosDeSettings()
        ' Obtenemos datos del ultimo inicio la aplicacion
        ' Hay que evitar el error "No se inició la vairable de configuración de la aplicación" 
        Try
            'Si no hay datos guardados se queda con los datos que toquemos ahora en el formulario
            If Convert.ToInt32(My.Settings.FormMain_Left) > 0 Then
                ' Runs only when the saved Left is above zero. A first run, or a window saved at
                ' or beyond the left screen edge, keeps the designer position and size.
                Me.Left = My.Settings.FormMain_Left
                Me.Top = My.Settings.FormMain_Top
                Me.Width = My.Settings.FormMain_Width
                Me.Height = My.Settings.FormMain_Height
            End If

            Me.TopMost = My.Settings.FormMain_TopMost
            SiempreVisibleToolStripMenuItem.Checked = My.Settings.FormMain_TopMost

            MostrarSoloLaHoraToolStripMenuItem.Checked = My.Settings.FormMain_MostrarSoloLaHora

            Me.BackColor = My.Settings.ForMain_BackColor
            ' Without an explicit colour the StatusStrip follows the form BackColor. Setting it to
            ' Control keeps the strip independent of the chosen background.
            StatusStrip1.BackColor = System.Drawing.SystemColors.Control

            TextBoxHoraSuperior.BackColor = My.Settings.ForMain_TextBoxHoraSuperiorBackColor
            TextBoxHoraSuperior.ForeColor = My.Settings.ForMain_TextBoxHoraSuperiorForeColor

            TextBoxHoraInferior.BackColor = My.Settings.ForMain_TextBoxHoraInferiorBackColor
            TextBoxHoraInferior.ForeColor = My.Settings.ForMain_TextBoxHoraInferiorForeColor

            'Time Zone Info
            If My.Settings.FormMain_TimeZoneInfoSuperior.Length > 0 Then
                ' An empty saved string keeps TimeZoneInfo.Local. A string that
                ' ZonaHorariaSerializada cannot read throws into the general Catch below, after the
                ' colours above have already been applied.
                _timeZoneInfoSuperior = ZonaHorariaSerializada.FromSerializedString(My.Settings.FormMain_TimeZoneInfoSuperior)
            End If

            If My.Settings.FormMain_TimeZoneInfoInferior.Length > 0 Then
                _timeZoneInfoInferior = ZonaHorariaSerializada.FromSerializedString(My.Settings.FormMain_TimeZoneInfoInferior)
            End If

        Catch excepcionConfig As System.Configuration.ConfigurationException
            ' A ConfigurationException is logged and swallowed, so the form opens with the values
            ' applied before the failure. Any other exception is logged and rethrown out of Load.
            My.Application.Log.WriteException(excepcionConfig, TraceEventType.Warning, "Ocurrió durante el proceso de Lectura de datos de 'Settings' ")
        Catch excepcionCualquiera As Exception
            My.Application.Log.WriteException(excepcionCualquiera, TraceEventType.Warning, "Ocurrió durante el proceso de Lectura de datos de 'Settings' ")
            Throw
        End Try
    End Sub

    Private Sub GuardaDatosEnSettings()
        ' Guardamos datos para la proxima vez que se ejecute la aplicacion
        Try
            If Not Me.WindowState = FormWindowState.Normal Then
                ' When minimized (including hidden in the tray) or maximized, Left and Top are not
                ' the normal-state position, so RestoreBounds is used. Width and Height are left
                ' as last saved in that case.
                My.Settings.FormMain_Left = Me.RestoreBounds.Left
                My.Settings.FormMain_Top = Me.RestoreBounds.Top
            Else
                My.Settings.FormMain_Left = Me.Left
                My.Settings.FormMain_Top = Me.Top
                My.Settings.FormMain_Width = Me.Width
                My.Settings.FormMain_Height = Me.Height
            End If

            My.Settings.FormMain_TopMost = Me.TopMost

            My.Settings.FormMain_MostrarSoloLaHora = MostrarSoloLaHoraToolStripMenuItem.Checked

            My.Settings.ForMain_BackColor = Me.BackColor

            My.Settings.ForMain_TextBoxHoraSuperiorBackColor = TextBoxHoraSuperior.BackColor
            My.Settings.ForMain_TextBoxHoraSuperiorForeColor = TextBoxHoraSuperior.ForeColor

            My.Settings.ForMain_TextBoxHoraInferiorBackColor = TextBoxHoraInferior.BackColor
            My.Settings.ForMain_TextBoxHoraInferiorForeColor = TextBoxHoraInferior.ForeColor

            'Time Zone Info
            My.Settings.FormMain_TimeZoneInfoSuperior = _timeZoneInfoSuperior.ToSerializedString
            ' These strings are read back with ZonaHorariaSerializada.FromSerializedString in
            ' CargaDatosDeSettings, so both sides must keep using the serialized form.
            My.Settings.FormMain_TimeZoneInfoInferior = _timeZoneInfoInferior.ToSerializedString

            ' Nothing is persisted unless every assignment above succeeds. An exception before
            ' this line leaves the previous session's file as it was.
            My.Settings.Save()

        Catch excepcionConfig As System.Configuration.ConfigurationException
            My.Application.Log.WriteException(excepcionConfig, TraceEventType.Warning, "Ocurrió durante el proceso de guardado de datos en 'Settings' ")
        Catch excepcionCualquiera As Exception
            My.Application.Log.WriteException(excepcionCualquiera, TraceEventType.Warning, "Ocurrió durante el proceso de guardado de datos en 'Settings' ")
            Throw
        End Try
    End Sub
#End Region

#Region "ZONAS HORARIAS"

    ''' <summary>
    ''' Must run after CargaDatosDeSettings, because the wrappers capture whichever zones were
    ''' loaded from settings.
    ''' </summary>
    Private Sub ConfiguracionInicialZonasHorarias()
        objWrapperTimeZoneInfoSuperior = New WrapperZonaHoraria(_timeZoneInfoSuperior)
        objWrapperTimeZoneInfoInferior = New WrapperZonaHoraria(_timeZoneInfoInferior)
        SetInfoTextBoxSuperior()
        SetInfoTextBoxInferior()
    End Sub

    ''' <summary>
    ''' The Else branch covers a wrapper still holding its initial Nothing. Every assignment in this
    ''' form builds a non-Nothing wrapper.
    ''' </summary>
    Private Sub SetInfoTextBoxSuperior()
        If Not objWrapperTimeZoneInfoSuperior Is Nothing Then
            LabelSuperior.Text = objWrapperTimeZoneInfoSuperior.DisplayName

            ToolTip1.SetToolTip(TextBoxHoraSuperior, objWrapperTimeZoneInfoSuperior.DisplayName)

            ' The menu check is read on every call, so a change of format shows on the next Timer1
            ' tick.
            If MostrarSoloLaHoraToolStripMenuItem.Checked Then
                TextBoxHoraSuperior.Text = objWrapperTimeZoneInfoSuperior.ToTimeToString
            Else
                TextBoxHoraSuperior.Text = objWrapperTimeZoneInfoSuperior.ToDateTimeToString
            End If

        Else
            LabelSuperior.Text = String.Empty

            ToolTip1.SetToolTip(TextBoxHoraSuperior, " Doble clic para seleccionar una zona horaria")
            TextBoxHoraSuperior.Text = "Sin Zona Horaria"
        End If
    End Sub

    Private Sub SetInfoTextBoxInferior()
        If Not objWrapperTimeZoneInfoInferior Is Nothing Then
            LabelInferior.Text = objWrapperTimeZoneInfoInferior.DisplayName

            ToolTip1.SetToolTip(TextBoxHoraInferior, objWrapperTimeZoneInfoInferior.DisplayName)

            If MostrarSoloLaHoraToolStripMenuItem.Checked Then
                TextBoxHoraInferior.Text = objWrapperTimeZoneInfoInferior.ToTimeToString
            Else
                TextBoxHoraInferior.Text = objWrapperTimeZoneInfoInferior.ToDateTimeToString
            End If
        Else
            LabelInferior.Text = String.Empty

            ToolTip1.SetToolTip(TextBoxHoraInferior, " Doble clic para seleccionar una zona horaria")
            TextBoxHoraInferior.Text = "Sin Zona Horaria"
        End If
    End Sub

    ''' <summary>
    ''' Timer1 is enabled in the designer with no Interval set, so it uses the default 100 ms. Both
    ''' rows are rebuilt about ten times a second.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        SetInfoTextBoxSuperior()
        SetInfoTextBoxInferior()
    End Sub

    Private Function ShowDialogNuecaZonaHoraria(ByVal zonaHorariaVieja As TimeZoneInfo) As TimeZoneInfo
        'Metodo para crear un nuevo dialog 'EligeZonaHorariaDialog' necesario para elegir una nueva zona horaria, la nueva zona horaria, la zona horaria vieja por defecto

        Using f As New EligeZonaHorariaDialog

            ' TopMost is switched off while the dialog is open and put back afterwards, so the
            ' dialog is not left underneath this form.
            Dim siempreVisibleGuardado As Boolean = Me.TopMost ' Me Guardo la variable 'TopMost'. Uso esta variable para mantener por encima el formulario principal, si cuando se inicia el formulario tenia esa propiedad

            'Hay que resolver un problema. Hay que hacer que el formulario 'EligeZonaHorariaDialog' no quede por debajo de 'Form1'. El nuevo formulario tendra la propiedad 'TopMost' igial al de 'Form1' 
            Me.TopMost = False 'Al poner a 'false' esta propiedad dejamos que el formulario quede por debajo de otras ventanas que no sean 'EligeZonaHorariaDialog' y 'Form1'. Hacemos esto para evitar un efecto "raro" cuando se cierra 'EligeZonaHorariaDialog', que se cierra y despues pasa otra vez a ser visible. Conseguimos eso cambiando la propiedad 'TopMost' de 'Form1'.

            'La nueva zona horaria
            Dim nuevaZona As TimeZoneInfo

            ' The zone returned is never Nothing. With no previous zone it falls back to
            ' TimeZoneInfo.Local, which is also what is preselected in the dialog.
            If Not zonaHorariaVieja Is Nothing Then
                ' Usamos la zona horaria vieja como predeterminada la zona horaria del sistema
                f.ZonaHorariaSeleccionada = zonaHorariaVieja
                nuevaZona = zonaHorariaVieja

            Else ' No hay zona horario 'zonaHorariaVieja'
                ' Usamos la zona horaria del sistema como predeterminada si no existiera 'zonaHorariaVieja'
                f.ZonaHorariaSeleccionada = TimeZoneInfo.Local
                nuevaZona = TimeZoneInfo.Local
            End If

            Dim result As DialogResult = DialogResult.None

            ' Get specific TimeZone
            result = f.ShowDialog()

            ' On Cancel or any result other than OK, the previous zone (or Local) is returned
            ' unchanged.
            If result = Windows.Forms.DialogResult.OK Then
                ' Hemos hecho click en un Boton OK
                nuevaZona = f.ZonaHorariaSeleccionada
            End If

            ' Restored on both the OK and the Cancel paths.
            Me.TopMost = siempreVisibleGuardado

            Return nuevaZona

        End Using
    End Function

    Private Sub TextBoxHoraSuperior_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxHoraSuperior.MouseDoubleClick
        AccionObtenerNuevaZonaHorariaSuperior()
    End Sub

    Private Sub TextBoxHoraInferior_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxHoraInferior.MouseDoubleClick
        AccionObtenerNuevaZonaHorariaInferior()
    End Sub

    Private Sub AccionObtenerNuevaZonaHorariaSuperior()
        ' The wrapper is rebuilt even when the dialog was cancelled. The zone is then the same, so
        ' only the text is refreshed.
        _timeZoneInfoSuperior = ShowDialogNuecaZonaHoraria(_timeZoneInfoSuperior)
        objWrapperTimeZoneInfoSuperior = New WrapperZonaHoraria(_timeZoneInfoSuperior)
        SetInfoTextBoxSuperior()
    End Sub
    Private Sub AccionObtenerNuevaZonaHorariaInferior()
        _timeZoneInfoInferior = ShowDialogNuecaZonaHoraria(_timeZoneInfoInferior)
        objWrapperTimeZoneInfoInferior = New WrapperZonaHoraria(_timeZoneInfoInferior)
        SetInfoTextBoxInferior()
    End Sub

#End Region

#Region "MENU DEL FORMULARIO"

#Region " MENUS DROPDOWN ARCHIVO|HERRAMIENTAS"
    Private Sub MinimizarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MinimizarToolStripMenuItem.Click
        MinimizarForm()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Cerramos este formulario
        Me.Close()
    End Sub

    Private Sub SiempreVisibleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SiempreVisibleToolStripMenuItem.Click
        ' TopMost and the menu check are flipped together so they never disagree. The same pair is
        ' loaded together at start-up.
        Me.TopMost = Not Me.TopMost
        SiempreVisibleToolStripMenuItem.Checked = Me.TopMost
    End Sub

    Private Sub MostrarSoloLaHoraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MostrarSoloLaHoraToolStripMenuItem.Click
        ' Only the check changes here. The display switches format on the next Timer1 tick through
        ' SetInfoTextBoxSuperior/Inferior.
        MostrarSoloLaHoraToolStripMenuItem.Checked = Not MostrarSoloLaHoraToolStripMenuItem.Checked
    End Sub

    Private Sub SuperiorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SuperiorToolStripMenuItem.Click
        AccionObtenerNuevaZonaHorariaSuperior()
    End Sub

    Private Sub InferiorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InferiorToolStripMenuItem.Click
        AccionObtenerNuevaZonaHorariaInferior()
    End Sub

    ''' <summary>
    ''' Resets both rows to the local zone, not only one of them.
    ''' </summary>
    Private Sub ZonaLocalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZonaLocalToolStripMenuItem.Click
        _timeZoneInfoSuperior = TimeZoneInfo.Local
        objWrapperTimeZoneInfoSuperior = New WrapperZonaHoraria(_timeZoneInfoSuperior)
        SetInfoTextBoxSuperior()

        _timeZoneInfoInferior = TimeZoneInfo.Local
        objWrapperTimeZoneInfoInferior = New WrapperZonaHoraria(_timeZoneInfoInferior)
        SetInfoTextBoxInferior()
    End Sub

    Private Sub FonfoDelFormularioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FonfoDelFormularioToolStripMenuItem.Click
        Using fonfoColorForm As New ColorDialog

            fonfoColorForm.Color = Me.BackColor

            If fonfoColorForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Establece el color de fonfo del formulario
                Me.BackColor = fonfoColorForm.Color
                ' Same as at load: the status strip keeps the system Control colour whatever
                ' background is picked.
                StatusStrip1.BackColor = System.Drawing.SystemColors.Control
            End If
        End Using
    End Sub

    Private Sub TextoSuperiorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TextoSuperiorToolStripMenuItem.Click
        Using dlgTextBox As New EligeColorTextBoxDialog

            'Propiedades iniciales de 'EligeColorTextBoxDialog'
            dlgTextBox.ZTextBoxBackColor = TextBoxHoraSuperior.BackColor
            dlgTextBox.ZTextBoxForeColor = TextBoxHoraSuperior.ForeColor

            If dlgTextBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Establece el color de fondo superior
                TextBoxHoraSuperior.BackColor = dlgTextBox.ZTextBoxBackColor
                TextBoxHoraSuperior.ForeColor = dlgTextBox.ZTextBoxForeColor
            End If
        End Using
    End Sub

    Private Sub TextoInferiorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TextoInferiorToolStripMenuItem.Click
        Using dlgTextBox As New EligeColorTextBoxDialog

            'Propiedades iniciales de 'EligeColorTextBoxDialog'
            dlgTextBox.ZTextBoxBackColor = TextBoxHoraInferior.BackColor
            dlgTextBox.ZTextBoxForeColor = TextBoxHoraInferior.ForeColor

            If dlgTextBox.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Establece el color de fondo inferior
                TextBoxHoraInferior.BackColor = dlgTextBox.ZTextBoxBackColor
                TextBoxHoraInferior.ForeColor = dlgTextBox.ZTextBoxForeColor
            End If
        End Using
    End Sub

    Private Sub ValoresPorDefectoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ValoresPorDefectoToolStripMenuItem.Click
        'Establece los colores por defecto
        StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        ' The default background is SystemColors.Control, not the Beige set in the designer.
        Me.BackColor = System.Drawing.SystemColors.Control
        TextBoxHoraSuperior.BackColor = System.Drawing.SystemColors.Window
        TextBoxHoraSuperior.ForeColor = System.Drawing.SystemColors.WindowText
        TextBoxHoraInferior.BackColor = System.Drawing.SystemColors.Window
        TextBoxHoraInferior.ForeColor = System.Drawing.SystemColors.WindowText
    End Sub
#End Region

#Region "MUSICA"

    Private Sub CatStevensFatherAndSonToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CatStevensFatherAndSonToolStripMenuItem.Click
        Variado.LanzarLink.DobleClick("http://www.youtube.com/watch?v=4vHyzGslkWM")
    End Sub

    Private Sub FleetwoodMacSaraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FleetwoodMacSaraToolStripMenuItem.Click
        Variado.LanzarLink.DobleClick("http://www.youtube.com/watch?v=ttOBnmXFDtQ&feature=related")
    End Sub

    Private Sub SantanaEternalCaravanOfReincarnationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SantanaEternalCaravanOfReincarnationToolStripMenuItem.Click
        Variado.LanzarLink.DobleClick("http://www.youtube.com/watch?v=33bhMamLZyQ&feature=related")
    End Sub
#End Region

#Region "AYUDA"
    Private Sub WikipediaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WikipediaToolStripMenuItem.Click
        Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Huso_horario")
    End Sub

    Private Sub ContenidosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContenidosToolStripMenuItem.Click
        Using ayudaContenidos As New AyudaContenidosForm

            ayudaContenidos.ShowDialog()

        End Using
    End Sub

    Private Sub SoporteTecnicoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SoporteTecnicoToolStripMenuItem.Click
        Ayuda.InformarDeUnBug.AccionDeMenuAyudaSoporteTecnico()
    End Sub

    Private Sub InformrDeUnBugOMejoraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InformrDeUnBugOMejoraToolStripMenuItem.Click
        Ayuda.InformarDeUnBug.AccionDeMenuAyudaInformarDeUnBUGOMejora()
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        Using acercaDeForm As New AcercaDeForm

            acercaDeForm.ShowDialog()

        End Using
    End Sub
#End Region

#End Region

#Region "MINIMIZAR MAXIMINIZAR Restaurar Ocultar SALIR"
    Private Sub MinimizarForm()
        ' Minimiza el formulario
        If Not Me.WindowState = FormWindowState.Minimized Then
            ' Setting Minimized raises Resize, and ResizeForm then hides the form to the tray.
            ' Both Minimizar and Ocultar therefore end in the tray.
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub RestaurarForm()
        ' Elimina el Icono del Tray y rstaura el formulario
        Me.NotifyIcon1.Visible = False
        ' Show comes before the state change. Under Mono, Show raises Resize while the form still
        ' reports Minimized, so _restaurando keeps ResizeForm from hiding it again. Going to Normal
        ' raises Resize, and ResizeForm does nothing for a non-minimized state.
        _restaurando = True
        Me.Show()
        _restaurando = False
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ResizeForm()
        ' Every way of minimizing, including the title-bar button, comes through here, so a
        ' minimized form is always hidden with only the tray icon left.
        If Me.WindowState = FormWindowState.Minimized AndAlso Not _restaurando Then
            ' Muestra el Icono en el Tray y Oculta el formulario cuando es Minimizado
            Me.NotifyIcon1.Visible = True
            ' 3000 is the balloon timeout in milliseconds. The balloon is shown on every minimize.
            Me.NotifyIcon1.ShowBalloonTip(3000, "Informacion", "Muestra la hora en otros husos horarios", ToolTipIcon.Info)
            Me.NotifyIcon1.Text = "Hora  en otros husos horarios"
            Me.Hide()
        End If
    End Sub

    Private Sub ClosingForm()
        Me.NotifyIcon1.Visible = False
    End Sub

    Private Sub FormMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ResizeForm()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick_1(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Restaura la ventana
        RestaurarForm()
    End Sub

    Private Sub RestaurarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RestaurarToolStripMenuItem.Click
        ' Restaura la ventana
        RestaurarForm()
    End Sub

    Private Sub OcultarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OcultarToolStripMenuItem.Click
        ' Minimiza el formulario
        MinimizarForm()
    End Sub

    Private Sub SalirToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem1.Click
        ' Cierra el formulario
        Me.Close()
    End Sub
#End Region

End Class
