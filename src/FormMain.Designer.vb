<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.LabelInferior = New System.Windows.Forms.Label()
        Me.TextBoxHoraInferior = New System.Windows.Forms.TextBox()
        Me.LabelSuperior = New System.Windows.Forms.Label()
        Me.TextBoxHoraSuperior = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SiempreVisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MostrarSoloLaHoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevaZonaHorariaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuperiorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InferiorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ZonaLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ColoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FonfoDelFormularioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextoSuperiorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextoInferiorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ValoresPorDefectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MusicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatStevensFatherAndSonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FleetwoodMacSaraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SantanaEternalCaravanOfReincarnationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WikipediaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContenidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoporteTecnicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.InformrDeUnBugOMejoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.RestaurarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OcultarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelInferior
        '
        Me.LabelInferior.AutoSize = True
        Me.LabelInferior.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInferior.Location = New System.Drawing.Point(12, 85)
        Me.LabelInferior.Name = "LabelInferior"
        Me.LabelInferior.Size = New System.Drawing.Size(98, 15)
        Me.LabelInferior.TabIndex = 16
        Me.LabelInferior.Text = "Hora Inferior"
        '
        'TextBoxHoraInferior
        '
        Me.TextBoxHoraInferior.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxHoraInferior.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxHoraInferior.Location = New System.Drawing.Point(12, 103)
        Me.TextBoxHoraInferior.Name = "TextBoxHoraInferior"
        Me.TextBoxHoraInferior.Size = New System.Drawing.Size(260, 29)
        Me.TextBoxHoraInferior.TabIndex = 15
        Me.TextBoxHoraInferior.Text = "Nueva Zona Horaria"
        Me.TextBoxHoraInferior.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelSuperior
        '
        Me.LabelSuperior.AutoSize = True
        Me.LabelSuperior.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSuperior.Location = New System.Drawing.Point(12, 33)
        Me.LabelSuperior.Name = "LabelSuperior"
        Me.LabelSuperior.Size = New System.Drawing.Size(98, 15)
        Me.LabelSuperior.TabIndex = 14
        Me.LabelSuperior.Text = "Hora Superior"
        '
        'TextBoxHoraSuperior
        '
        Me.TextBoxHoraSuperior.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxHoraSuperior.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxHoraSuperior.Location = New System.Drawing.Point(12, 51)
        Me.TextBoxHoraSuperior.Name = "TextBoxHoraSuperior"
        Me.TextBoxHoraSuperior.Size = New System.Drawing.Size(260, 29)
        Me.TextBoxHoraSuperior.TabIndex = 13
        Me.TextBoxHoraSuperior.Text = "0000-00-00  00:00:00"
        Me.TextBoxHoraSuperior.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 140)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(284, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Image = My.Resources.Resources.SPAIN
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(137, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.CadetBlue
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.MusicaToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(284, 24)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinimizarToolStripMenuItem, Me.ToolStripMenuItem9, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'MinimizarToolStripMenuItem
        '
        Me.MinimizarToolStripMenuItem.Image = My.Resources.Resources.FillDownHS
        Me.MinimizarToolStripMenuItem.Name = "MinimizarToolStripMenuItem"
        Me.MinimizarToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.MinimizarToolStripMenuItem.Text = "Minimizar"
        Me.MinimizarToolStripMenuItem.ToolTipText = "Minimiza el formulario"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(135, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = My.Resources.Resources.Salir
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        Me.SalirToolStripMenuItem.ToolTipText = "Termina la ejecucion de este programa"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.SiempreVisibleToolStripMenuItem, Me.ToolStripMenuItem1, Me.MostrarSoloLaHoraToolStripMenuItem, Me.ToolStripMenuItem12, Me.NuevaZonaHorariaToolStripMenuItem, Me.ToolStripMenuItem5, Me.ColoresToolStripMenuItem})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.HerramientasToolStripMenuItem.Text = "Herramientas"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(176, 6)
        '
        'SiempreVisibleToolStripMenuItem
        '
        Me.SiempreVisibleToolStripMenuItem.Name = "SiempreVisibleToolStripMenuItem"
        Me.SiempreVisibleToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SiempreVisibleToolStripMenuItem.Text = "Siempre Visible"
        Me.SiempreVisibleToolStripMenuItem.ToolTipText = "El formulario estara siempre visible, por encima de las demas ventanas"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(176, 6)
        '
        'MostrarSoloLaHoraToolStripMenuItem
        '
        Me.MostrarSoloLaHoraToolStripMenuItem.Name = "MostrarSoloLaHoraToolStripMenuItem"
        Me.MostrarSoloLaHoraToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.MostrarSoloLaHoraToolStripMenuItem.Text = "Mostrar solo la hora"
        Me.MostrarSoloLaHoraToolStripMenuItem.ToolTipText = "Cuando esta seleccionado, muestra unicamente la hora"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(176, 6)
        '
        'NuevaZonaHorariaToolStripMenuItem
        '
        Me.NuevaZonaHorariaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SuperiorToolStripMenuItem, Me.InferiorToolStripMenuItem, Me.ToolStripMenuItem8, Me.ZonaLocalToolStripMenuItem})
        Me.NuevaZonaHorariaToolStripMenuItem.Name = "NuevaZonaHorariaToolStripMenuItem"
        Me.NuevaZonaHorariaToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.NuevaZonaHorariaToolStripMenuItem.Text = "Nueva zona horaria"
        Me.NuevaZonaHorariaToolStripMenuItem.ToolTipText = "Permite cambiar/ elegir una nueva zona horaria"
        '
        'SuperiorToolStripMenuItem
        '
        Me.SuperiorToolStripMenuItem.Name = "SuperiorToolStripMenuItem"
        Me.SuperiorToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.SuperiorToolStripMenuItem.Text = "Superior"
        '
        'InferiorToolStripMenuItem
        '
        Me.InferiorToolStripMenuItem.Name = "InferiorToolStripMenuItem"
        Me.InferiorToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.InferiorToolStripMenuItem.Text = "Inferior"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(126, 6)
        '
        'ZonaLocalToolStripMenuItem
        '
        Me.ZonaLocalToolStripMenuItem.Name = "ZonaLocalToolStripMenuItem"
        Me.ZonaLocalToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ZonaLocalToolStripMenuItem.Text = "Zona local"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(176, 6)
        '
        'ColoresToolStripMenuItem
        '
        Me.ColoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FonfoDelFormularioToolStripMenuItem, Me.ToolStripMenuItem6, Me.TextoSuperiorToolStripMenuItem, Me.TextoInferiorToolStripMenuItem, Me.ToolStripMenuItem13, Me.ValoresPorDefectoToolStripMenuItem})
        Me.ColoresToolStripMenuItem.Image = My.Resources.Resources.DisplayInColorHS
        Me.ColoresToolStripMenuItem.Name = "ColoresToolStripMenuItem"
        Me.ColoresToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ColoresToolStripMenuItem.Text = "Colores"
        Me.ColoresToolStripMenuItem.ToolTipText = "Cambia el color de cualquier elemento de este formulario"
        '
        'FonfoDelFormularioToolStripMenuItem
        '
        Me.FonfoDelFormularioToolStripMenuItem.Name = "FonfoDelFormularioToolStripMenuItem"
        Me.FonfoDelFormularioToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.FonfoDelFormularioToolStripMenuItem.Text = "Fonfo del Formulario"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(182, 6)
        '
        'TextoSuperiorToolStripMenuItem
        '
        Me.TextoSuperiorToolStripMenuItem.Name = "TextoSuperiorToolStripMenuItem"
        Me.TextoSuperiorToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.TextoSuperiorToolStripMenuItem.Text = "Texto Superior"
        '
        'TextoInferiorToolStripMenuItem
        '
        Me.TextoInferiorToolStripMenuItem.Name = "TextoInferiorToolStripMenuItem"
        Me.TextoInferiorToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.TextoInferiorToolStripMenuItem.Text = "Texto Inferior"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(182, 6)
        '
        'ValoresPorDefectoToolStripMenuItem
        '
        Me.ValoresPorDefectoToolStripMenuItem.Name = "ValoresPorDefectoToolStripMenuItem"
        Me.ValoresPorDefectoToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ValoresPorDefectoToolStripMenuItem.Text = "Valores por defecto"
        Me.ValoresPorDefectoToolStripMenuItem.ToolTipText = "Establece los colores por defecto"
        '
        'MusicaToolStripMenuItem
        '
        Me.MusicaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CatStevensFatherAndSonToolStripMenuItem, Me.FleetwoodMacSaraToolStripMenuItem, Me.SantanaEternalCaravanOfReincarnationToolStripMenuItem})
        Me.MusicaToolStripMenuItem.Name = "MusicaToolStripMenuItem"
        Me.MusicaToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.MusicaToolStripMenuItem.Text = "Musica"
        '
        'CatStevensFatherAndSonToolStripMenuItem
        '
        Me.CatStevensFatherAndSonToolStripMenuItem.Name = "CatStevensFatherAndSonToolStripMenuItem"
        Me.CatStevensFatherAndSonToolStripMenuItem.Size = New System.Drawing.Size(337, 22)
        Me.CatStevensFatherAndSonToolStripMenuItem.Text = "Cat Stevens - Father And Son (1970)"
        '
        'FleetwoodMacSaraToolStripMenuItem
        '
        Me.FleetwoodMacSaraToolStripMenuItem.Name = "FleetwoodMacSaraToolStripMenuItem"
        Me.FleetwoodMacSaraToolStripMenuItem.Size = New System.Drawing.Size(337, 22)
        Me.FleetwoodMacSaraToolStripMenuItem.Text = "Fleetwood Mac - Sara (1979) "
        '
        'SantanaEternalCaravanOfReincarnationToolStripMenuItem
        '
        Me.SantanaEternalCaravanOfReincarnationToolStripMenuItem.Name = "SantanaEternalCaravanOfReincarnationToolStripMenuItem"
        Me.SantanaEternalCaravanOfReincarnationToolStripMenuItem.Size = New System.Drawing.Size(337, 22)
        Me.SantanaEternalCaravanOfReincarnationToolStripMenuItem.Text = "Santana - Eternal Caravan of Reincarnation (1972) "
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WikipediaToolStripMenuItem, Me.ToolStripMenuItem4, Me.ContenidosToolStripMenuItem, Me.SoporteTecnicoToolStripMenuItem, Me.ToolStripMenuItem2, Me.InformrDeUnBugOMejoraToolStripMenuItem, Me.ToolStripMenuItem3, Me.AcercaDeToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'WikipediaToolStripMenuItem
        '
        Me.WikipediaToolStripMenuItem.Image = My.Resources.Resources.wikipedia
        Me.WikipediaToolStripMenuItem.Name = "WikipediaToolStripMenuItem"
        Me.WikipediaToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.WikipediaToolStripMenuItem.Text = "Wikipedia"
        Me.WikipediaToolStripMenuItem.ToolTipText = "Informacion en la Wikipedia"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(224, 6)
        '
        'ContenidosToolStripMenuItem
        '
        Me.ContenidosToolStripMenuItem.Image = My.Resources.Resources.AyudaContenido
        Me.ContenidosToolStripMenuItem.Name = "ContenidosToolStripMenuItem"
        Me.ContenidosToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ContenidosToolStripMenuItem.Text = "Contenidos"
        Me.ContenidosToolStripMenuItem.ToolTipText = "Ayuda contenidos "
        '
        'SoporteTecnicoToolStripMenuItem
        '
        Me.SoporteTecnicoToolStripMenuItem.Image = My.Resources.Resources.AyudaSoporteTecnico
        Me.SoporteTecnicoToolStripMenuItem.Name = "SoporteTecnicoToolStripMenuItem"
        Me.SoporteTecnicoToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.SoporteTecnicoToolStripMenuItem.Text = "Soporte Tecnico"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(224, 6)
        '
        'InformrDeUnBugOMejoraToolStripMenuItem
        '
        Me.InformrDeUnBugOMejoraToolStripMenuItem.Image = My.Resources.Resources.InformarDeUnError
        Me.InformrDeUnBugOMejoraToolStripMenuItem.Name = "InformrDeUnBugOMejoraToolStripMenuItem"
        Me.InformrDeUnBugOMejoraToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.InformrDeUnBugOMejoraToolStripMenuItem.Text = "Informar de un Bug o mejora"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(224, 6)
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.RestaurarToolStripMenuItem, Me.OcultarToolStripMenuItem, Me.SalirToolStripMenuItem1, Me.ToolStripMenuItem11})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(124, 82)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(120, 6)
        '
        'RestaurarToolStripMenuItem
        '
        Me.RestaurarToolStripMenuItem.Image = My.Resources.Resources.FillUpHS
        Me.RestaurarToolStripMenuItem.Name = "RestaurarToolStripMenuItem"
        Me.RestaurarToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.RestaurarToolStripMenuItem.Text = "Restaurar"
        Me.RestaurarToolStripMenuItem.ToolTipText = "Restaura el formulario"
        '
        'OcultarToolStripMenuItem
        '
        Me.OcultarToolStripMenuItem.Image = My.Resources.Resources.FillDownHS
        Me.OcultarToolStripMenuItem.Name = "OcultarToolStripMenuItem"
        Me.OcultarToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.OcultarToolStripMenuItem.Text = "Ocultar"
        Me.OcultarToolStripMenuItem.ToolTipText = "Minimiza el formulario"
        '
        'SalirToolStripMenuItem1
        '
        Me.SalirToolStripMenuItem1.Image = My.Resources.Resources.Salir
        Me.SalirToolStripMenuItem1.Name = "SalirToolStripMenuItem1"
        Me.SalirToolStripMenuItem1.Size = New System.Drawing.Size(123, 22)
        Me.SalirToolStripMenuItem1.Text = "Salir"
        Me.SalirToolStripMenuItem1.ToolTipText = "Termina la ejecucion del programa"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(120, 6)
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(284, 162)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.LabelInferior)
        Me.Controls.Add(Me.TextBoxHoraInferior)
        Me.Controls.Add(Me.LabelSuperior)
        Me.Controls.Add(Me.TextBoxHoraSuperior)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(2300, 200)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "FormMain"
        Me.Text = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelInferior As System.Windows.Forms.Label
    Friend WithEvents TextBoxHoraInferior As System.Windows.Forms.TextBox
    Friend WithEvents LabelSuperior As System.Windows.Forms.Label
    Friend WithEvents TextBoxHoraSuperior As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SiempreVisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NuevaZonaHorariaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MusicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatStevensFatherAndSonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FleetwoodMacSaraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SantanaEternalCaravanOfReincarnationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WikipediaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContenidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoporteTecnicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InformrDeUnBugOMejoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SuperiorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InferiorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZonaLocalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FonfoDelFormularioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextoSuperiorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextoInferiorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RestaurarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OcultarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MostrarSoloLaHoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ValoresPorDefectoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
