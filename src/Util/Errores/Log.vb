Imports System
Imports System.IO
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Reflection

Namespace Util.Errores
    ''' <summary>
    ''' <para>============================================================</para>
    ''' <para>== Clase fichero log de la aplicación</para>
    ''' <para>============================================================</para>
    ''' <para>== DESCRIPCION                                             ==</para>
    ''' <para>== Gestión del fichero LOG</para>
    ''' <para>== Utilidades varias</para>
    ''' <para>============================================================</para>
    ''' </summary>
    Public NotInheritable Class Log
        Private _Enabled As Boolean = True
        Private _valorApplicationExecutablePath As String = String.Empty
        Private _valorVersionApplication As String = String.Empty
        ''' <summary>
        ''' Shared, so every instance and every shared Write in the process uses one lock, whichever
        ''' file they target. A ReaderWriterLock only orders threads inside this process; another
        ''' process writing the same file is not held back by it.
        ''' </summary>
        Private Shared _RW1 As New Threading.ReaderWriterLock()
        Private _NombreCompetoFicheroLog As String = String.Empty
        Private _EmitirMensajeAvisoAlEscribirFichero As Boolean

#Region "Contructores"
        ''' <summary>
        ''' Si el log ha sido activado.
        ''' </summary>
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

        '''<Summary>
        ''' Cuando se carga la instancia de Log hay que informar 
        ''' a estas dos propiedades obligatoriamente.
        ''' De esta forma nunca habrá un valor nulo o vacío que
        ''' pudiera dar error al grabar.
        ''' </Summary>
        Public Property ValorApplicationExecutablePath() As String
            Get
                Return _valorApplicationExecutablePath
            End Get
            Private Set(ByVal value As String)
                ControlParametroApplicationExecutablePath(value)
                _valorApplicationExecutablePath = value
            End Set
        End Property

        Public Property ValorVersionApplication() As String
            Get
                Return _valorVersionApplication
            End Get
            Private Set(ByVal value As String)
                ControlParametroVersionProgramaEjecutable(value)
                _valorVersionApplication = value
            End Set
        End Property

        '''<Summary>
        ''' Propiedad publica que da el valor del nombre del fichero log
        ''' Esta viene determinada por los valores de las propiedades
        ''' <strong>_valorApplicationExecutablePath</strong> y
        ''' <strong>_valorVersionApplication</strong>
        ''' </Summary>
        Public ReadOnly Property GetNombreCompetoFicheroLog As String
            Get
                Return _NombreCompetoFicheroLog
            End Get
        End Property

        Public Property EmitirMensajeAvisoAlEscribirFichero() As Boolean
            Get
                Return _EmitirMensajeAvisoAlEscribirFichero
            End Get
            Set(ByVal value As Boolean)
                _EmitirMensajeAvisoAlEscribirFichero = value
            End Set
        End Property
#End Region
#Region "Métodos privados - Funciones varias"
        ''' <summary>
        ''' VALIDACION DEL VALOR DE ENTRADA pValorApplicationExecutablePath
        ''' </summary>
        Private Shared Sub ControlParametroApplicationExecutablePath( _
            ByVal pValorApplicationExecutablePath As String _
            )
            Const NOMBRE_PARAMETRO As String = "pValorApplicationExecutablePath"

            ' Null and "" are both rejected here, before Path is used. Rejection produces an
            ' ArgumentNullException carrying the full report.
            If String.IsNullOrEmpty(pValorApplicationExecutablePath) Then
                Using LogError As New StringWriter(CultureInfo.CurrentCulture)
                    LogError.WriteLine( _
                      "ERROR EN:  =>" _
                      & System.Reflection.MethodBase.GetCurrentMethod().Module.Name _
                      & ">" _
                      & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name _
                      & ">" _
                      & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    LogError.Write(" =>" _
                            & DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    LogError.Write("|" _
                                   & System.Windows.Forms.SystemInformation.UserName)
                    LogError.WriteLine("|" _
                                       & System.Windows.Forms.SystemInformation.ComputerName)
                    LogError.WriteLine("DESCRIPCION: ")
                    LogError.WriteLine(" =>" _
                                       & "Falta el valor de ApplicationExecutablePath")
                    LogError.WriteLine("   No se permiten cadenas vacías o nulas")
                    LogError.Flush()
                    ' The report is written to the application's trace log before throwing, so it
                    ' survives even when the exception is caught and ignored.
                    My.Application.Log.WriteEntry(LogError.ToString, TraceEventType.Error)
                    ' ArgumentNullException takes (paramName, message), but ArgumentException
                    ' below takes (message, paramName). Keep that order if either is edited.
                    Throw New System.ArgumentNullException(NOMBRE_PARAMETRO, LogError.ToString)
                End Using
            End If

            ' This is the same name extraction ProcesoMontarNombreFicheroLog uses. For
            ' "C:\Apps\Prog.exe" it gives "Prog". A path ending in a separator, such as
            ' "C:\Apps\", gives "", which is caught next.
            Dim nombreSinExtension As String = System.IO.Path.GetFileNameWithoutExtension(pValorApplicationExecutablePath)

            ' An empty name would leave the log folder and the file name without the program part,
            ' so it is refused.
            If String.IsNullOrEmpty(nombreSinExtension) Then
                Using LogError As New StringWriter(CultureInfo.CurrentCulture)
                    LogError.WriteLine( _
                      "ERROR EN:  =>" _
                      & System.Reflection.MethodBase.GetCurrentMethod().Module.Name _
                      & ">" _
                      & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name _
                      & ">" _
                      & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    LogError.Write(" =>" _
                            & DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    LogError.Write("|" _
                                   & System.Windows.Forms.SystemInformation.UserName)
                    LogError.WriteLine("|" _
                                       & System.Windows.Forms.SystemInformation.ComputerName)
                    LogError.WriteLine("DESCRIPCION: ")
                    LogError.WriteLine(" =>" _
                                       & " No he podido extraer el nombre del programa ejecutable")
                    LogError.WriteLine("    Posiblemente el valor no se haya introducido el valor pedido")
                    LogError.WriteLine("    [System.Windows.Forms.Application.ExecutablePath]")
                    LogError.Flush()
                    My.Application.Log.WriteEntry(LogError.ToString, TraceEventType.Error)
                    Throw New System.ArgumentException(LogError.ToString, NOMBRE_PARAMETRO)
                End Using
            End If

        End Sub
        ''' <summary>
        ''' VALIDACION DEL VALOR DE ENTRADA pVersionProgramaEjecutable
        ''' </summary>
        Private Shared Sub ControlParametroVersionProgramaEjecutable(ByVal pVersionProgramaEjecutable As String)
            Const NOMBRE_PARAMETRO As String = "pVersionProgramaEjecutable"
            ' Only null and "" are refused. Any other text is used as a folder name, so characters
            ' invalid in paths fail later in Path.Combine.
            If String.IsNullOrEmpty(pVersionProgramaEjecutable) Then
                Using LogError As New StringWriter(CultureInfo.CurrentCulture)
                    LogError.WriteLine( _
                      "ERROR EN:  =>" _
                      & System.Reflection.MethodBase.GetCurrentMethod().Module.Name _
                      & ">" _
                      & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name _
                      & ">" _
                      & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    LogError.Write(" =>" _
                            & DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    LogError.Write("|" _
                                    & System.Windows.Forms.SystemInformation.UserName)
                    LogError.WriteLine("|" _
                                    & System.Windows.Forms.SystemInformation.ComputerName)
                    LogError.WriteLine("DESCRIPCION: ")
                    LogError.WriteLine(" =>" _
                                        & "Falta el valor de pVersionProgramaEjecutable")
                    LogError.WriteLine("   No se permiten cadenas vacías o nulas")
                    LogError.Flush()
                    My.Application.Log.WriteEntry(LogError.ToString, TraceEventType.Error)
                    Throw New System.ArgumentNullException(NOMBRE_PARAMETRO, LogError.ToString)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Método de proceso que monta nombre de fichero LOG
        ''' <para>Únicamente durante su ejecución tenemos acceso al nombre
        ''' del programa ejecutado.</para>
        ''' </summary>
        ''' <Returns> En el ámbito de la propiedad pública devolveremos el valor montado en el
        ''' mismo </Returns>
        Private Shared Function ProcesoMontarNombreFicheroLog(ByVal pValorApplicationExecutablePath As String, _
                                                              ByVal pVersionProgramaEjecutable As String) As String
            ' The input is expected to be validated already. The program name without extension is
            ' used both as a folder and as the file name.
            Dim nombreDelProgramaEjecutable As String = System.IO.Path.GetFileNameWithoutExtension(pValorApplicationExecutablePath)

            Try

                Dim Ruta As String = String.Empty
                ' Layout: <ApplicationData>\<fixed folder>\<program>\<version>\<program>.<log
                ' extension>. Each version of a program gets its own folder and therefore its own
                ' log.
                Ruta = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
                Ruta = System.IO.Path.Combine(Ruta, "evsatix")
                Ruta = System.IO.Path.Combine(Ruta, nombreDelProgramaEjecutable)
                Ruta = System.IO.Path.Combine(Ruta, pVersionProgramaEjecutable)

                Dim NombreFicheroLog As String = String.Empty
                NombreFicheroLog = System.IO.Path.Combine(Ruta, nombreDelProgramaEjecutable & ".log_evsatix")

                ' Building the name has a side effect: the folder is created here. Callers that
                ' only ask for the path, such as GetRutaFicheroLog, also create it.
                If Not System.IO.Directory.Exists(Ruta) Then
                    System.IO.Directory.CreateDirectory(Ruta)
                End If

                Return NombreFicheroLog

            Catch ex As Exception
                Using LogError As New StringWriter(CultureInfo.CurrentCulture)
                    LogError.WriteLine( _
                         "ERROR EN:  =>" _
                         & System.Reflection.MethodBase.GetCurrentMethod().Module.Name _
                         & ">" _
                         & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name _
                         & ">" _
                         & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    LogError.Write(" =>" _
                                  & DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    LogError.Write("|" _
                                   & System.Windows.Forms.SystemInformation.UserName)
                    LogError.WriteLine("|" _
                                       & System.Windows.Forms.SystemInformation.ComputerName)
                    LogError.WriteLine("DESCRIPCION: ")
                    LogError.WriteLine(ex.Message)
                    LogError.Flush()
                    My.Application.Log.WriteEntry(LogError.ToString, TraceEventType.Error)
                    ' The original exception is rethrown unchanged after being recorded in the
                    ' trace log.
                    Throw
                End Using
            End Try
        End Function
        ''' <summary>
        ''' Método que comprueba si el fichero LOG debe sanearse.
        ''' </summary>
        Private Shared Sub ProcesoMantenimientoFichero(ByVal nombreFicheroLog As String)
            'Voy a poner como regla de validación que se modifique el fichero
            'cuando haya superado el tamaño de 200 KB.

            Dim Fic As System.IO.FileInfo = Nothing
            Dim fs As System.IO.FileStream = Nothing
            Dim fs2 As System.IO.FileStream = Nothing
            Dim sw As System.IO.StreamWriter = Nothing
            Dim sr As System.IO.StreamReader = Nothing

            Dim nombreFicheroLogBak As String = String.Empty
            Dim ComentarioCabeceraBak As String = String.Empty

            Try
                ' A reader lock lets several threads check size and age at once. The writer lock
                ' is taken only below, when the file must be rotated. The -1 timeout means the
                ' call never gives up, so no timeout exception arises here.
                _RW1.AcquireReaderLock(-1) 'El valor de -1 en los appLock especifica que esperará indefinidamente
                Fic = New FileInfo(nombreFicheroLog)
                If Fic.Exists Then
                    Dim tamañoLog As Long = Fic.Length
                    ' 204800 bytes is 200 × 1024, which matches the "200 Kb" printed in the backup
                    ' header. Change both together.
                    Dim tamañoLimite As Long = 204800 'Peso del fichero, en bytes, que desencadena 
                    '                                                  'el proceso de mantenimiento.
                    Dim fechaUltimaEscritura As DateTime = Fic.LastWriteTime
                    Dim FechaHoy As DateTime = System.DateTime.Now
                    Dim diferenciaFechas = FechaHoy - fechaUltimaEscritura
                    ' CLng rounds to the nearest whole number instead of cutting off the fraction.
                    ' For example, 89.6 days becomes 90 and already meets the 90-day limit.
                    Dim DiasSinMovimientos As Long = CLng(diferenciaFechas.TotalDays)
                    Const DiasMaxInactividadFichero As Integer = 90
                    ' Either condition alone starts a rotation. A small file that has not been
                    ' written for 90 days is moved out just like a large one.
                    If tamañoLog >= tamañoLimite _
                    OrElse DiasSinMovimientos >= DiasMaxInactividadFichero Then
                        'Puedo liberarlo porque a partir de este punto ya no hago más que escrituras.
                        _RW1.UpgradeToWriterLock(-1) 'El valor de -1 en los appLock especifica que esperará indefinidamente
                        ' The upgrade lets go of the reader lock, so another thread may have rotated
                        ' the file meanwhile: size and age are read again under the writer lock.
                        Fic.Refresh()
                        If Not Fic.Exists Then Return
                        tamañoLog = Fic.Length
                        DiasSinMovimientos = CLng((System.DateTime.Now - Fic.LastWriteTime).TotalDays)
                        If tamañoLog < tamañoLimite AndAlso DiasSinMovimientos < DiasMaxInactividadFichero Then Return
                        'ProcesoMantenimiento
                        'Proceso
                        '   * Realizar una copia del log con la extensión bak
                        '   * Editaremos unos comentarios que pondremos en la cabecera del fichero creado (diciendo el proceso que se ha realizado y el porqué)
                        '   * Crearemos el log normal
                        'GetDirectoryName nos devuelve la ruta excluyendo el nombre
                        'del fichero. Es más sencillo que mirar de cortar
                        'por el último backslash
                        If Not System.IO.Directory.Exists(IO.Path.GetDirectoryName(nombreFicheroLog)) Then
                            System.IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(nombreFicheroLog))
                        End If
                        nombreFicheroLogBak = nombreFicheroLog
                        ' Only the extension is replaced, so the backup sits next to the log as
                        ' <program>.bak. There is one backup per folder, and each rotation
                        ' overwrites the last one.
                        nombreFicheroLogBak = System.IO.Path.ChangeExtension(nombreFicheroLogBak, "bak") 'Cambio de la extensión por bak
                        ' overwrite is True, so an existing backup from an earlier rotation does
                        ' not make Copy throw.
                        System.IO.File.Copy(nombreFicheroLog, nombreFicheroLogBak, True)

                        ' The header is built in memory first and is written as the first block of
                        ' the backup. Its lines start with ';' so a reader can tell them apart
                        ' from logged text.
                        Using sw2 As New StringWriter(CultureInfo.CurrentCulture)
                            sw2.WriteLine(";Mantenimiento automático del fichero")
                            sw2.WriteLine("; * Con fecha " _
                                           & DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                            sw2.WriteLine("; * Se ha borrado del fichero LOG porque: ")
                            If tamañoLog >= tamañoLimite Then
                                sw2.WriteLine(";Se ha superado el tamaño máximo del fichero")
                                sw2.WriteLine("; * El tamaño máximo permitido es de [" _
                                         & CStr(200) _
                                         & "] Kb")
                            Else
                                sw2.WriteLine(";Se ha superado el tiempo máximo de inactividad permitido")
                                sw2.WriteLine("; * Hace [" _
                                           & DiasSinMovimientos.ToString(CultureInfo.CurrentCulture) _
                                           & "] días que no se ha actualizado el fichero. ")
                                sw2.WriteLine("; * El numero máximo de días sin actividad permitido es de [" _
                                           & (DiasMaxInactividadFichero).ToString(CultureInfo.CurrentCulture) _
                                           & "]  días ")
                            End If
                            sw2.WriteLine(";Se ha guardado una copia que será destruida en el próximo mantenimiento automático")
                            sw2.WriteLine("; * El nombre de éste fichero BAK es: ")
                            sw2.WriteLine("; * : [" & nombreFicheroLogBak & "]")
                            sw2.WriteLine("; * El nombre del fichero LOG original es: ")
                            sw2.WriteLine("; * : [" & nombreFicheroLog & "]")
                            sw2.WriteLine("; " + New String("-"c, 70))
                            sw2.WriteLine()
                            ComentarioCabeceraBak = sw2.ToString()
                        End Using

                        'Creamos el fichero de respaldo con la nueva cabecera finalizada en bloque de comentario.
                        fs2 = New FileStream(nombreFicheroLogBak, FileMode.Create, FileAccess.Write)
                        ' Reader and writer both use Encoding.Default, the system ANSI code page.
                        ' Text therefore passes through in the same encoding the log was written
                        ' with.
                        sw = New StreamWriter(fs2, System.Text.Encoding.Default)

                        'Creamos un objeto FileStream para leer el fichero LOG original
                        fs = New FileStream(nombreFicheroLog, FileMode.Open, FileAccess.Read)
                        sr = New StreamReader(fs, System.Text.Encoding.Default)

                        '---------------------------------------------------------------------------------------

                        'Antes de eliminar metemos los nuevos datos
                        sw.WriteLine(ComentarioCabeceraBak)

                        '---------------------------------------------------------------------------------------
                        'Si hay datos en el fichero original los copiamos a continuación de la cabecera
                        While (sr.Peek() <> -1)
                            sw.WriteLine(sr.ReadLine())
                        End While
                        sw.Flush()

                        '---------------------------------------------------------------------------------------
                        'Vaciamos los buffer de datos.
                        If fs2 IsNot Nothing Then
                            fs2.Flush()
                            fs2.Close()
                            fs2.Dispose()
                            fs2 = Nothing
                        End If

                        If fs IsNot Nothing Then
                            fs.Flush()
                            fs.Close()
                            fs.Dispose()
                            fs = Nothing
                        End If

                        If sr IsNot Nothing Then
                            sr.Close()
                            sr.Dispose()
                            sr = Nothing
                        End If

                        If sw IsNot Nothing Then
                            sw = Nothing
                        End If

                        'Debemos borrar el fichero original
                        If System.IO.File.Exists(nombreFicheroLog) Then
                            System.IO.File.Delete(nombreFicheroLog)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The failure is sent to My.Application.Log before it is rethrown, so it is
                ' recorded even if the caller swallows it. When this throws, the message being
                ' written is not appended.
                Using sr3 As New StringWriter(CultureInfo.CurrentCulture)
                    sr3.WriteLine("-----------------------------------------------------")
                    sr3.WriteLine("Clase =" + MethodBase.GetCurrentMethod().DeclaringType.Name)
                    sr3.WriteLine("FECHA (UTC)  : " _
                                            + DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    sr3.WriteLine("MENSAJE DEL SISTEMA: ")
                    sr3.WriteLine(ex.Message)
                    sr3.WriteLine()
                    sr3.Flush()
                    My.Application.Log.WriteEntry(sr3.ToString, TraceEventType.Error)
                    Throw
                End Using

            Finally
                If fs IsNot Nothing Then
                    fs.Flush()
                    fs.Close()
                    fs.Dispose()
                    fs = Nothing
                End If

                If fs2 IsNot Nothing Then
                    fs2.Flush()
                    fs2.Close()
                    fs2.Dispose()
                    fs2 = Nothing
                End If

                If sr IsNot Nothing Then
                    sr.Close()
                    sr.Dispose()
                    sr = Nothing
                End If

                If sw IsNot Nothing Then
                    sw = Nothing
                End If

                If Fic IsNot Nothing Then
                    Fic = Nothing
                End If
                ' Runs on every path, including when the file does not exist and no rotation
                ' happened.
                _RW1.ReleaseLock()

            End Try
        End Sub

        Private Shared Sub ProcesoEscribirLogEnElFichero(ByVal nombreFicheroLog As String, _
                                                         ByVal mensajeLog As String)
            'ProcesoEscritura
            'SECCION CRITICA (1)
            'Abriremos el fichero LOG para append de las separaciones.

            Dim fs As FileStream = Nothing
            Dim sw As StreamWriter = Nothing
            Try
                ' This takes the same shared lock as the maintenance step, so an append never
                ' overlaps a rotation within this process.
                _RW1.AcquireWriterLock(-1) 'El valor de -1 en los appLock especifica que esperará indefinidamente

                'EscribiremosLasSeparaciones
                fs = New FileStream(nombreFicheroLog, FileMode.Append, FileAccess.Write)
                sw = New StreamWriter(fs, System.Text.Encoding.Default)

                'EscribiremosElMensajeDeseado
                sw.Write(mensajeLog)
                ' A newline is added only when the message does not already end with one. "abc"
                ' becomes "abc" + NewLine, while "abc" + NewLine is written unchanged. A message
                ' ending in two newlines keeps both and leaves a blank line.
                If Not mensajeLog.EndsWith(System.Environment.NewLine, StringComparison.CurrentCulture) Then
                    sw.WriteLine()
                End If

                sw.Flush()
                fs.Flush()
                sw.Close()
                fs.Close()
                'SECCION CRITICA (1)
            Catch ex As Exception
                Using sr3 As New StringWriter(CultureInfo.CurrentCulture)
                    sr3.WriteLine("-----------------------------------------------------")
                    sr3.WriteLine("Clase =" + MethodBase.GetCurrentMethod().DeclaringType.Name)
                    sr3.WriteLine("FECHA (UTC)  : " _
                                            + DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    sr3.WriteLine("MENSAJE DEL SISTEMA: ")
                    sr3.WriteLine(ex.Message)
                    sr3.WriteLine()
                    sr3.Flush()
                    My.Application.Log.WriteEntry(sr3.ToString, TraceEventType.Error)
                    Throw
                End Using
            Finally
                ' The writer is disposed before the stream it wraps. The lock is released last,
                ' after both are closed.
                If sw IsNot Nothing Then
                    sw.Dispose()
                    sw = Nothing
                End If

                If fs IsNot Nothing Then
                    fs.Dispose()
                    fs = Nothing
                End If
                _RW1.ReleaseWriterLock()
            End Try
        End Sub

        Private Shared Sub ProcesoMensajeDeAvisoEscrituraLog()
            ' DefaultDesktopOnly shows the box with no owner window. The thread that called Write
            ' is blocked until the user presses OK.
            System.Windows.Forms.MessageBox.Show("Se ha escrito un mensaje en el fichero LOG", _
                                                 "Fichero LOG", _
                                                 MessageBoxButtons.OK, _
                                                 MessageBoxIcon.Information, _
                                                 MessageBoxDefaultButton.Button1, _
                                                 MessageBoxOptions.DefaultDesktopOnly)
        End Sub


#End Region
#Region "Miembros referentes a los métodos abreviados - Shared "

        ''' <summary>
        ''' Sobre cargamos los constructores disponibles.
        ''' </summary>
        Public Sub New(ByVal pValorApplicationExecutablePath As String, _
                         ByVal pVersionProgramaEjecutable As String)

            ' Each property setter validates its value, so an invalid path or version throws here
            ' and no instance is created. The path is checked before the version.
            ValorApplicationExecutablePath = pValorApplicationExecutablePath
            ValorVersionApplication = pVersionProgramaEjecutable

            ' The file name is fixed once at construction. Later instance writes reuse it and do
            ' not validate again.
            _NombreCompetoFicheroLog = Log.ProcesoMontarNombreFicheroLog(ValorApplicationExecutablePath, _
                                                                         ValorVersionApplication)

        End Sub

        Public Sub New(ByVal pValorApplicationExecutablePath As String, _
                        ByVal pVersionProgramaEjecutable As String, _
                        ByVal pEmitirMensajeAvisoAlEscribirFichero As Boolean)

            ' Defaults before this line: Enabled is True and the warning box is off.
            Me.New(pValorApplicationExecutablePath, pVersionProgramaEjecutable)

            EmitirMensajeAvisoAlEscribirFichero = pEmitirMensajeAvisoAlEscribirFichero
        End Sub

        Public Sub New(ByVal pValorApplicationExecutablePath As String, _
                        ByVal pVersionProgramaEjecutable As String, _
                        ByVal pEmitirMensajeAvisoAlEscribirFichero As Boolean, _
                        ByVal pEnabled As Boolean)

            Me.New(pValorApplicationExecutablePath, pVersionProgramaEjecutable)

            EmitirMensajeAvisoAlEscribirFichero = pEmitirMensajeAvisoAlEscribirFichero
            Enabled = pEnabled
        End Sub

        ''' <summary>
        ''' Método de proceso que graba un mensaje en el fichero LOG.
        ''' <para>No tiene caracter shared (global) por lo que será 
        ''' necesario haber instanciado un objeto del tipo Log, para 
        ''' poder hacer uso del mismo.</para>
        ''' <para>Sería más seguro la utilización del método 
        ''' Write(pValorApplicationExecutablePath, pVersionProgramaEjecutable, pTextoDelMensaje)
        ''' </para>
        ''' </summary>
        Public Overloads Sub Write(ByVal pTextoDelMensaje As String)

            ' An empty or null message returns before the Enabled check, and no maintenance or
            ' file access happens.
            If String.IsNullOrEmpty(pTextoDelMensaje) Then Return
            If Not Enabled Then Return

            ' Maintenance runs before every append, so a log that has reached the limit is moved
            ' to the backup before the new message is written. The new message then starts a new
            ' file.
            ProcesoMantenimientoFichero(GetNombreCompetoFicheroLog)

            ProcesoEscribirLogEnElFichero(GetNombreCompetoFicheroLog, pTextoDelMensaje)

            ' The warning box appears only after the message has been written. If writing throws,
            ' no box is shown.
            If EmitirMensajeAvisoAlEscribirFichero Then
                ProcesoMensajeDeAvisoEscrituraLog()
            End If
        End Sub
        ''' <summary>
        ''' Método de proceso que graba un mensaje en el fichero LOG
        ''' </summary>
        ''' <param name="pValorApplicationExecutablePath">
        ''' <para>Este parámetro debe recibir el nombre de programa ejecutable</para>
        ''' <para>Se puede utilizar el parámetro System.Windows.Forms.Application.ExecutablePath</para>
        ''' </param>
        ''' <param name="pVersionProgramaEjecutable">
        ''' <para>Este parámetro debe recibir la versión del programa ejecutable</para>
        ''' <para>Se puede utilizar el parámetro System.Windows.Forms.Application.ProductVersion</para>
        ''' </param>
        Public Overloads Shared Sub Write(ByVal pValorApplicationExecutablePath As String, _
                                   ByVal pVersionProgramaEjecutable As String, _
                                   ByVal pTextoDelMensaje As String)

            Try

                ' This always passes False, so this overload never shows the warning box.
                Write( _
                     pValorApplicationExecutablePath, _
                     pVersionProgramaEjecutable, _
                     pTextoDelMensaje, _
                     False)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Método de proceso que graba un mensaje en el fichero LOG
        ''' </summary>
        ''' <param name="pValorApplicationExecutablePath">
        ''' <para>Este parámetro debe recibir el nombre de programa ejecutable</para>
        ''' <para>Se puede utilizar el parámetro System.Windows.Forms.Application.ExecutablePath</para>
        ''' </param>
        ''' <param name="pVersionProgramaEjecutable">
        ''' <para>Este parámetro debe recibir la versión del programa ejecutable</para>
        ''' <para>Se puede utilizar el parámetro System.Windows.Forms.Application.ProductVersion</para>
        ''' </param>
        ''' <param name="pTextoDelMensaje">
        ''' <para>Se pasará el mensaje que desee almacenarse en el fichero LOG</para>
        ''' </param>
        ''' <param name="pMensajeAvisoEscrituraFichero">
        ''' <para>Si se pasa el valor TRUE, indica que deberá emitirse un mensaje de aviso 
        ''' todas las veces que se escriba un mensaje en el fichero LOG. </para>
        ''' <para>Si se pasa el valor FALSE o se deja vacío, significará que cuando se grabe en el fichero 
        ''' NO aparecerá ningún mensaje de aviso. </para>
        ''' </param>
        Public Overloads Shared Sub Write(ByVal pValorApplicationExecutablePath As String, _
                                          ByVal pVersionProgramaEjecutable As String, _
                                          ByVal pTextoDelMensaje As String, _
                                          ByVal pMensajeAvisoEscrituraFichero As Boolean)

            Try

                'Controlaremos que el nombre de la application no viene vacío
                ControlParametroApplicationExecutablePath(pValorApplicationExecutablePath)

                'Controlaremos que la versión del programa NO viene vacía
                ControlParametroVersionProgramaEjecutable(pVersionProgramaEjecutable)

                ' Returning here skips building the name, so an empty message does not create the
                ' log folder.
                If String.IsNullOrEmpty(pTextoDelMensaje) Then Return

                'ProcesoMontarNombreFicheroLog
                Dim NombreFicheroLog As String = _
                    Log.ProcesoMontarNombreFicheroLog(pValorApplicationExecutablePath, _
                                                      pVersionProgramaEjecutable)

                'ProcesoMantenimiento
                Log.ProcesoMantenimientoFichero(NombreFicheroLog)

                'ProcesoEscritura
                Log.ProcesoEscribirLogEnElFichero(NombreFicheroLog, pTextoDelMensaje)

                If pMensajeAvisoEscrituraFichero Then
                    Log.ProcesoMensajeDeAvisoEscrituraLog()
                End If
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' <para>Con este método recuperaremos la ruta donde se 
        ''' almacena el log de estos dos parámetros </para>
        ''' <para>El valor solo tendrá la ruta, no contando con el nombre del fichero.</para>
        ''' </summary>
        ''' <Returns>Se devuelve una cadena que tendrá la ruta del log</Returns>
        Public Overloads Shared Function GetRutaFicheroLog(ByVal pValorApplicationExecutablePath As String, _
                                                    ByVal pVersionProgramaEjecutable As String) As String
            Try
                'Controlaremos que el nombre de la application no venga vacío
                ControlParametroApplicationExecutablePath(pValorApplicationExecutablePath)

                'Controlaremos que la versión del programa NO venga vacía
                ControlParametroVersionProgramaEjecutable(pVersionProgramaEjecutable)

                Dim LaRutaDeAlojaLog As String = String.Empty

                ' Calling this creates the log folder if it is missing, even though the caller
                ' only wants the path.
                Dim NombreFicheroLog As String = _
                    Log.ProcesoMontarNombreFicheroLog(pValorApplicationExecutablePath, _
                                                      pVersionProgramaEjecutable)
                If Not String.IsNullOrEmpty(NombreFicheroLog) Then
                    ' GetDirectoryName drops the file name. For ...\Prog\1.0\Prog.<ext> it returns
                    ' ...\Prog\1.0.
                    LaRutaDeAlojaLog = System.IO.Path.GetDirectoryName(NombreFicheroLog) 'Nos devuelve la ruta excluyendo el nombre
                    'del fichero. Es más sencillo que mirar de cortar
                    'por el último backslash
                End If

                Return LaRutaDeAlojaLog

            Catch ex As Exception
                Throw
            End Try
        End Function
#End Region
#Region "Miembros referentes a los métodos abreviados - NO Shared "

        ''' <summary>
        ''' <para>Con este método recuperaremos la ruta donde se 
        ''' almacena el log de esta instancia.</para>
        ''' <para>El valor solo tendrá la ruta, no contando con el nombre del fichero.</para>
        ''' </summary>
        ''' <Returns>La ruta de GetNombreCompetoFicheroLog</Returns>
        Public Overloads Function GetRutaFicheroLog() As String
            Try
                Dim LaRutaDeAlojaLog As String = String.Empty

                ' After a successful constructor the name is never empty, so the "" result is only
                ' a fallback.
                If Not String.IsNullOrEmpty(GetNombreCompetoFicheroLog) Then
                    LaRutaDeAlojaLog = System.IO.Path.GetDirectoryName(GetNombreCompetoFicheroLog) 'Nos devuelve la ruta excluyendo el nombre
                    'del fichero. Es más sencillo que mirar de cortar
                    'por el último backslash
                End If

                Return LaRutaDeAlojaLog

            Catch ex As Exception
                Throw
            End Try
        End Function

#End Region

#Region "Zona de TEST"
        Private Shared Function TestLog() As String
            Using Resultado As New StringWriter(CultureInfo.CurrentCulture)
                Try

                    Dim Mensaje As New UnMensaje
                    Dim ivalid As Integer = 0
                    For i = 1 To 50
                        Mensaje.Clear()
                        ivalid += 1
                        ' ivalid cycles 1 to 10 and then starts again at 1, so message 11 gets the
                        ' same value as message 1.
                        If ivalid > 10 Then ivalid = 1
                        Mensaje.Write(" mensaje " & i.ToString(CultureInfo.CurrentCulture), CType(ivalid, TraceEventType))

                        'Log sin hacer una instancia previa...Está muy bonito pero no reduce
                        'el código si tenemos que crear todos los strings de los parámetros...
                        'Quizás la solución podría ser crear una segunda versión que en vez
                        'de llevar los strings, llevara una instancia de una clase
                        'tipo ApplicationMetaData donde almacenaríamos no solo los 
                        'datos System.Windows.Forms.Application.ExecutablePath
                        'y System.Windows.Forms.Application.ProductVersion
                        'si no también el Application.CompanyName, ApplicationName, ... 
                        Log.Write(System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.ProductVersion, Mensaje.ToString())
                        Resultado.WriteLine(Mensaje.ToString())
                    Next


                    Dim Log1 As New Log(System.Windows.Forms.Application.ExecutablePath, _
                                        System.Windows.Forms.Application.ProductVersion)
                    For i = 50 To 100
                        Mensaje.Clear()
                        Mensaje.Write(" mensaje " & i.ToString(CultureInfo.CurrentCulture))

                        'Log utilizando las propiedades publicadas por una instancia previa...
                        Log1.Write(Mensaje.ToString)
                        Resultado.WriteLine(Mensaje.ToString())
                    Next


                    'Comprobamos el acceso secuencial al fichero LOG 
                    'a veces escribe en el fichero log y se obtiene un mensaje de error 
                    'indicando que el proceso no puede acceder al archivo porque 
                    'lo está utilizando otro proceso. 
                    'Así hay que ponerlo... zarrapastroso
                    For i = 110 To 120
                        Mensaje.Clear()
                        ' Message ends with one newline, so Write must not add another.
                        Mensaje.Write(" mensaje (1) CrLf " & i.ToString(CultureInfo.CurrentCulture) & System.Environment.NewLine)

                        'Log utilizando las propiedades publicadas por una instancia previa...
                        Log1.Write(Mensaje.ToString)
                        Resultado.WriteLine(Mensaje.ToString())
                    Next

                    'Comprobamos el acceso secuencial al fichero LOG 
                    'a veces escribe en el fichero log y se obtiene un mensaje de error 
                    'indicando que el proceso no puede acceder al archivo porque 
                    'lo está utilizando otro proceso. 
                    'Así hay que ponerlo... zarrapastroso
                    For i = 140 To 150
                        Mensaje.Clear()
                        ' Message ends with two newlines. Both are kept, leaving one blank line
                        ' after it in the file.
                        Mensaje.Write(" mensaje (2) CrLf " & i.ToString(CultureInfo.CurrentCulture) & System.Environment.NewLine & System.Environment.NewLine)

                        'Log utilizando las propiedades publicadas por una instancia previa...
                        Log1.Write(Mensaje.ToString)
                        Resultado.WriteLine(Mensaje.ToString())
                    Next

                    'Comprobamos el acceso secuencial al fichero LOG 
                    'a veces escribe en el fichero log y se obtiene un mensaje de error 
                    'indicando que el proceso no puede acceder al archivo porque 
                    'lo está utilizando otro proceso. 
                    'Así hay que ponerlo... zarrapastroso
                    For i = 160 To 160
                        Mensaje.Clear()
                        Mensaje.Write(" mensaje (3) CrLf " & i.ToString(CultureInfo.CurrentCulture) & System.Environment.NewLine _
                                      & System.Environment.NewLine _
                                        & System.Environment.NewLine)

                        'Log utilizando las propiedades publicadas por una instancia previa...
                        Log1.Write(Mensaje.ToString)
                        Resultado.WriteLine(Mensaje.ToString())
                    Next

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Verbose
                    Mensaje.Write(" Inicio Prueba de cadenas llenas de saltos de línea ")
                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    'Comprobamos el acceso secuencial al fichero LOG 
                    'a veces escribe en el fichero log y se obtiene un mensaje de error 
                    'indicando que el proceso no puede acceder al archivo porque 
                    'lo está utilizando otro proceso. 
                    'Así hay que ponerlo... zarrapastroso
                    For i = 170 To 180
                        Mensaje.Clear()
                        ' A message made only of newlines is not empty, so it passes the empty
                        ' check and writes blank lines.
                        Mensaje.Write(System.Environment.NewLine _
                               & System.Environment.NewLine _
                               & System.Environment.NewLine)

                        'Log utilizando las propiedades publicadas por una instancia previa...
                        Log1.Write(Mensaje.ToString)
                        Resultado.Write(Mensaje.ToString())
                    Next

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Verbose
                    Mensaje.Write(" Final  Prueba de cadenas llenas de saltos de línea ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Critical
                    Mensaje.Write(" mensaje Critical ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())


                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Error
                    Mensaje.Write(" mensaje Error ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Information
                    Mensaje.Write(" mensaje Información ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Resume
                    Mensaje.Write(" mensaje Resume ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Start
                    Mensaje.Write(" mensaje Start ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Stop
                    Mensaje.Write(" mensaje Stop ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Suspend
                    Mensaje.Write(" mensaje Suspend ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Transfer
                    Mensaje.Write(" mensaje Transfer ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())


                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Verbose
                    Mensaje.Write(" mensaje Verbose ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                    Mensaje.Clear()
                    Mensaje.TraceEventType = TraceEventType.Warning
                    Mensaje.Write(" mensaje Warning ")

                    'Log utilizando las propiedades publicadas por una instancia previa...
                    Log1.Write(Mensaje.ToString)
                    Resultado.WriteLine(Mensaje.ToString())

                Catch ex As Exception

                    Resultado.WriteLine(ex.ToString)

                End Try
                Resultado.Flush()
                Return Resultado.ToString
            End Using
        End Function

#End Region

    End Class
End Namespace
