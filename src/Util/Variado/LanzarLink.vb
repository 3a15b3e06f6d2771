Imports System.IO
Imports System.Globalization
Imports System.Windows.Forms


Namespace Util.Variado
''' <summary>
''' Clase para lanzar enlaces externos a la aplicación
''' </summary>
Friend NotInheritable Class LanzarLink

    ''' <summary>
    ''' Only shared members are offered, so no instance is needed.
    ''' </summary>
    Private Sub New()
        'Tiene que ser privado para que nadie pueda instanciarla

    End Sub

    ''' <summary>
    ''' Lanza un link web como si se hiciese un doble click con mouse sobre el mismo . 
    ''' Puede ser multitarea y  multihilo, no espera retorno 
    ''' </summary>
    ''' <param name="RecursoALanzar">Link html , web o de ficheros o carpetas</param>
    Public Shared Sub DobleClick(ByVal RecursoALanzar As String)
        ' Lanza un link web como si se hiciese un doble click con mouse

        If String.IsNullOrEmpty(RecursoALanzar) = True Then
            Exit Sub
        End If

        ' Without a network only a local file or folder, such as the temporary page from
        ' MostarTextoToNavegador, can still be opened; anything else is refused here.
        If My.Computer.Network.IsAvailable = False AndAlso Not (File.Exists(RecursoALanzar) OrElse Directory.Exists(RecursoALanzar)) Then
            ' DefaultDesktopOnly shows the box on the active desktop without an owner form.
            MessageBox.Show("No he podido cargar la página", "Problema - No hay conexión con Internet", _
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, _
            MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If


        Try
            ' Process.Start uses the shell here, so web links, mailto links, documents and folders
            ' open with their associated program. On Linux (only Mono runs this program there) that
            ' shell launch fails for anything that is not a program, so the address is handed to
            ' xdg-open, the desktop's link handler.
            If Runtime.InteropServices.RuntimeInformation.IsOSPlatform(Runtime.InteropServices.OSPlatform.Linux) Then
                Diagnostics.Process.Start("xdg-open", """" & RecursoALanzar & """")
            Else
                Diagnostics.Process.Start(RecursoALanzar, Nothing)
            End If
        Catch ex As Exception
            Using works As New IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                works.WriteLine("ERROR EN: >" & _
                          System.Reflection.MethodBase.GetCurrentMethod().Module.Name & _
                         ">" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & _
                         ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                ' The time is converted to UTC, but it is formatted with the current culture.
                works.WriteLine("FECHA (UTC)  : " & System.DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                works.WriteLine("DESCRIPCION  : ")
                works.WriteLine("Problemas al cargar la página " & RecursoALanzar)
                works.WriteLine("MENSAJE DEL SISTEMA : ")
                works.WriteLine(ex.Message)
                works.Flush()

                My.Application.Log.WriteEntry(works.ToString, TraceEventType.Error)

                ' The original exception is rethrown unchanged; the writer is disposed as the
                ' exception leaves the Using block.
                Throw
            End Using

        End Try

    End Sub

    ''' <summary>
    ''' Lanza la calculadora de windows del sistema
    ''' </summary>
    Public Shared Function LanzarCalculadora() As Boolean
        Dim RetornoEjeccucion As Boolean
        Dim RutaFichero As String
        Dim CarpetaSistema As String

        RetornoEjeccucion = True
        RutaFichero = String.Empty
        CarpetaSistema = String.Empty

        CarpetaSistema = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)

        RutaFichero = Path.Combine(CarpetaSistema, "calc.exe")


        Try
            Diagnostics.Process.Start(RutaFichero, Nothing)

        Catch ex As Exception
            Using works As New IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                works.WriteLine("No encuentro la calculadora del sistema")
                works.WriteLine("La he buscado en el directorio del sistema ")
                works.WriteLine("En el directorio .. [" & CarpetaSistema & "]")
                works.WriteLine("Buscando el fichero [" & RutaFichero & "]")
                works.WriteLine("MENSAJE DEL SISTEMA : ")
                works.WriteLine(ex.Message)

                works.Flush()

                ' The user sees the message first, then the exception still reaches the caller.
                MessageBox.Show(works.ToString, "Problema busscho gordo", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, _
                MessageBoxOptions.DefaultDesktopOnly)

                ' This entry is logged at Verbose level, unlike the Error entries elsewhere. A log
                ' filter set above Verbose drops it.
                My.Application.Log.WriteEntry(works.ToString, TraceEventType.Verbose)

                Throw

            End Using
        End Try

        ' Always True when the method returns; every failure ends in an exception instead.
        Return RetornoEjeccucion

    End Function

    ''' <summary>
    ''' Lanza el notepad de windows del sistema
    ''' </summary>
    ''' <returns>Verdadero si se ha lanzado el notepad seleccionado</returns>
    Public Shared Function LanzarNotepad() As Boolean
        ' An empty name opens a blank editor and always returns True unless the launch throws.
        Return LanzarNotepad(String.Empty)
    End Function


    ''' <summary>
    ''' Lanza al Notepad del sistema  con fichero a seleccionar
    ''' </summary>
    ''' <returns>Verdadero si se ha lanzado el notepad seleccionado</returns>
    ''' <param name="NombreFicheroCompleto">
    ''' Nombre del fichero , si no existe se presenta el notpad en blanco
    ''' en caso de fichero <> String.Empty
    ''' </param>
    Public Shared Function LanzarNotepad(ByVal NombreFicheroCompleto As String) As Boolean
        Dim RetornoEjeccuccion As Boolean
        Dim RutaFicheroBinarioNotpad As String
        Dim CarpetaSistema As String

        RetornoEjeccuccion = True
        RutaFicheroBinarioNotpad = String.Empty
        CarpetaSistema = String.Empty

        CarpetaSistema = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)

        RutaFicheroBinarioNotpad = Path.Combine(CarpetaSistema, "notepad.exe")

        ' When notepad.exe is missing, the error is logged and thrown before any launch, and no
        ' message box is shown.
        If File.Exists(RutaFicheroBinarioNotpad) = False Then
            Using works As New IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                works.WriteLine("El fichero [NotePad.exe] no existe en la carpeta ")
                works.WriteLine("La he buscado en el directorio del sistema ")
                works.WriteLine("En el directorio .. [" & CarpetaSistema & "]")
                works.WriteLine("MENSAJE DEL SISTEMA : ")
                works.Flush()

                My.Application.Log.WriteEntry(works.ToString, TraceEventType.Error)

                Throw New IO.FileNotFoundException(works.ToString)

            End Using
        End If

        ' In Visual Basic a Nothing argument also compares equal to String.Empty, so both Nothing
        ' and "" open a blank editor with no file check.
        If NombreFicheroCompleto = String.Empty Then
            '-----------------------------------------------------
            ' No hay que hacer nada que validar. NotPad se lanxsa siempre
            '----------------------------------------------------

        Else
            If File.Exists(NombreFicheroCompleto) = False Then
                Using works As New IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                    works.WriteLine("El fichero [" & NombreFicheroCompleto & "] no existe ")
                    works.WriteLine("SOLUCIÓN: se presenta [notepad.exe] en blanco")
                    works.Flush()

                    MessageBox.Show(works.ToString, "Problema busscho gordo", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, _
                    MessageBoxOptions.DefaultDesktopOnly)

                    My.Application.Log.WriteEntry(works.ToString, TraceEventType.Verbose)

                    ' No hago throw porque solo será informar de la soluciuón propuesta

                End Using
                ' False only means the named file was missing; the editor is still launched,
                ' blank.
                RetornoEjeccuccion = False
            End If

        End If

        Try
            ' Llamada final al notpad
            Diagnostics.Process.Start(RutaFicheroBinarioNotpad, NombreFicheroCompleto)

        Catch ex As Exception
            Using works As New IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                works.WriteLine("ERROR EN: >" & _
                          System.Reflection.MethodBase.GetCurrentMethod().Module.Name & _
                         ">" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & _
                         ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                works.WriteLine("FECHA (UTC)  : " & System.DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                works.WriteLine("DESCRIPCION  : ")
                works.WriteLine("Ni idea ")
                works.WriteLine("MENSAJE DEL SISTEMA : ")
                works.WriteLine(ex.Message)
                works.Flush()

                My.Application.Log.WriteEntry(works.ToString, TraceEventType.Verbose)

                Throw

            End Using

        End Try

        Return RetornoEjeccuccion

    End Function


    ''' <summary>
    ''' Muestra el texto <paramref name="unTexto"></paramref> en un notePad
    ''' </summary>
    Public Shared Function MostarTextoToNotePad(ByVal unTexto As String) As Boolean
        Try
            'Genero un lugar para meter un temporal
            Dim vFichero As String
            vFichero = String.Empty
            vFichero = Path.GetTempFileName

            Dim vCarpeta As String
            vCarpeta = Path.GetDirectoryName(vFichero)

            If Directory.Exists(vCarpeta) = False Then
                Directory.CreateDirectory(vCarpeta)
            End If

            'Creo el fichero para visualizar
            Dim writer As StreamWriter
            ' GetTempFileName has already created an empty file. CreateText truncates and reuses
            ' it.
            writer = File.CreateText(vFichero)

            If unTexto Is Nothing Then
                writer.Write("Texto con valor Nothing")
            Else
                writer.Write(unTexto)
            End If

            writer.Flush()
            writer.Close()
            writer.Dispose()
            writer = Nothing

            ' The file is deleted after a 2-second wait, so the editor has to read it within that
            ' time. The return value is always True here because the file was just written.
            LanzarNotepad(vFichero)
            ' Pausa 2 segundos
            Dim TiempoFin As Date = System.DateTime.Now.AddSeconds(2)
            Do
                ' DoEvents keeps the window responsive during the wait. Other event handlers can
                ' run meanwhile, including another call to this method.
                System.Windows.Forms.Application.DoEvents()
            Loop While System.DateTime.Now < TiempoFin

            File.Delete(vFichero)

        Catch ex As Exception
            ' The exception passes to the caller unchanged, so True is returned only when writing,
            ' launching and deleting all succeeded.
            Throw
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Muestra el texto <paramref name="unTexto"></paramref> en un navegador
    ''' </summary>
    Public Shared Function MostarTextoToNavegador(ByVal unTexto As String) As Boolean
        Try
            'Por transformar el .TMP en un .HTML
            'Genero un lugar para meter un temporal
            Dim vFichero As String
            vFichero = String.Empty
            vFichero = Path.GetTempFileName

            Dim vNombreFichero As String
            vNombreFichero = Path.GetFileNameWithoutExtension(vFichero)

            Dim vCarpeta As String
            vCarpeta = Path.GetDirectoryName(vFichero)

            If Directory.Exists(vCarpeta) = False Then
                Directory.CreateDirectory(vCarpeta)
            End If


            ' The unique temporary stem is kept and only the extension changes, so the shell opens
            ' it with the browser. For example, "tmp1A2B.tmp" becomes "tmp1A2B.html" in the same
            ' folder.
            vNombreFichero += ".html"  ' Cambio la extensión
            File.Delete(vFichero) ' El .tmp vacío de GetTempFileName ya no hace falta
            vFichero = Path.Combine(vCarpeta, vNombreFichero)


            'Creo el ficheroNotepad para visualizar
            Dim writer As StreamWriter
            writer = File.CreateText(vFichero)


            writer.WriteLine("<html>")
            writer.WriteLine("<head>")
            writer.WriteLine("<title> Sin titulo (conocido) </title> ")
            writer.WriteLine("</head>")
            writer.WriteLine("<body>")

            writer.WriteLine("<pre>")
            If unTexto Is Nothing Then
                writer.WriteLine("Texto con valor Nothing")
            Else
                writer.WriteLine(System.Net.WebUtility.HtmlEncode(unTexto))
            End If
            writer.WriteLine("</pre>")

            writer.WriteLine("</body>")
            writer.WriteLine("</html>")

            writer.Flush()
            writer.Close()
            writer.Dispose()
            writer = Nothing

            ' DobleClick returns without waiting. The 20-second pause gives the browser time to
            ' read the page before it is deleted.
            DobleClick(vFichero)

            ' Pausa 20 segundos
            Dim TiempoFin As Date = System.DateTime.Now.AddSeconds(20)
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While System.DateTime.Now < TiempoFin

            File.Delete(vFichero)

        Catch ex As Exception
            Throw
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Lanza el portal home del autor
    ''' </summary>
    Public Shared Sub LanzarMiWebHome()
        ' This goes through DobleClick, so it is refused when no network is available.
        DobleClick("http://autor.example")
    End Sub

    ''' <summary>
    ''' Lanza un mail a la cuenta personal del autor
    ''' </summary>
    Public Shared Sub LanzarMiMail()
        ' The shell hands the mailto link to the default mail program, subject to the same network
        ' check.
        DobleClick("MailTo:autor@autor.example")
    End Sub

    ''' <summary>
    ''' Lanza un About:Blank ó en blanco en el navegador por defecto
    ''' </summary>
    Public Shared Sub LanzarNavegadorPorDefecto()
        'Lanzo el navegador por defecto con un about:blank
        Try
            ' Unlike DobleClick, no network check comes before this launch.
            Diagnostics.Process.Start("about:blank", Nothing)
        Catch ex As Exception
            Using works As New IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                works.WriteLine("ERROR EN: >" & _
                          System.Reflection.MethodBase.GetCurrentMethod().Module.Name & _
                         ">" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & _
                         ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                works.WriteLine("FECHA (UTC)  : " & System.DateTime.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                works.WriteLine("DESCRIPCION  : ")
                works.WriteLine("Problemas al cargar la página about:blank")
                works.WriteLine("MENSAJE DEL SISTEMA : ")
                works.WriteLine(ex.Message)
                works.Flush()

                My.Application.Log.WriteEntry(works.ToString, TraceEventType.Error)

                Throw

            End Using
        End Try

    End Sub
End Class
End Namespace
