Option Infer Off
Option Explicit On
Option Strict On

Imports ZonasHorarias.Util.Errores
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Security.Principal

Namespace Util.Formularios
''' <summary>
''' Gestiona Textos Comunes de Formularios
''' </summary>
''' <remarks>
''' Un texto como el del Copyright de la Aplicación se replica en lugares como la aplicación de Terminal o la aplicación Windows Services.
''' Por ello, ponemos en esta clase los textos más usuales.
''' </remarks>
Friend NotInheritable Class TextosFormularios

    ''' <summary>
    ''' No hay constructor
    ''' </summary>
    ''' <remarks>
    ''' Así pues, no se puede crear un objeto para esta clase. Ni ponerse Public
    ''' </remarks>
    Private Sub New()
        ' No hay constructor
    End Sub


#Region "Texto en la Barra de Estado"

    ''' <summary>
    ''' Texto vara Barra de Estado Standard
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function TextoParaBarraEstado() As String
        Dim TextoBarraEstado As String = String.Empty
        Try
            Using MiTexto As New StringWriter(CultureInfo.CurrentCulture)
                MiTexto.Write(String.Format(CultureInfo.CurrentCulture, " " & ChrW(169) & " Juan 'autor01' Pérez Gómez, {0}", 2011.ToString(CultureInfo.CurrentCulture)))
                ' The year range is added only after 2011. In 2015 the text ends ", 2011-2015 "
                ' with a trailing space; in 2011 or earlier it ends at the single year.
                If DateTime.Now.Year > 2011 Then
                    MiTexto.Write(String.Format(CultureInfo.CurrentCulture, "-{0} ", DateTime.Now.Year.ToString(CultureInfo.CurrentCulture)))
                End If
                MiTexto.Flush()
                TextoBarraEstado = MiTexto.ToString()
            End Using
        Catch lanzada As Exception
            ' Any failure is logged as a warning and yields an empty string, so the status bar is
            ' left blank and this method never throws.
            My.Application.Log.WriteException(lanzada, TraceEventType.Warning, lanzada.Message)
            TextoBarraEstado = String.Empty
        End Try
        Return TextoBarraEstado
    End Function

#End Region


#Region "Texto en la Barra del Título del Formulario"

    ''' <summary>
    ''' Título Standard
    ''' <para>
    ''' Enfoque:
    ''' 1º) Nombre de la Aplicación
    ''' 2º) Versión de la Aplicación con 2 Cifras
    ''' </para>
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Function TextoParaBarraTitulo() As String
        ' The default title carries only the application name, without the version.
        Return TextoParaBarraTitulo(False)
    End Function

    ''' <summary>
    ''' Configura el Título de la Aplicación, con o sin la Versión
    ''' <para>
    ''' Enfoque:
    ''' 1º) Nombre de la Aplicación
    ''' 2º) Versión de la Aplicación con 2 Cifras
    ''' </para>
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Shared Function TextoParaBarraTitulo(ByVal añadirLaVesion As Boolean) As String
        Dim textoRetorno As String = String.Empty
        Dim proveedorDeFormato As IFormatProvider
        Dim numeroVerisonString As String = String.Empty

        Try
            ' The finished title is passed to String.Format as the format string itself. A brace
            ' in the name or version raises FormatException, which is logged and rethrown below.
            proveedorDeFormato = CultureInfo.CurrentCulture

            ' Nombre de la aplicación
            textoRetorno = GetNombreAplicacion()
            ' Versión Lejana
            numeroVerisonString = GetVersionAplicacionDosCifras()
            ' The version is read even when it is not appended, so an error while reading it still
            ' reaches the caller.
            If añadirLaVesion = True Then
                textoRetorno &= numeroVerisonString
            End If
            ' Finalmente, es el texto, en la posición incial de la cadena de formato.
            Return String.Format(proveedorDeFormato, textoRetorno)

        Catch lanzada As Exception
            My.Application.Log.WriteException(lanzada, TraceEventType.Warning, lanzada.Message)
            ' Throw rethrows the same exception with its stack intact, after the warning has been
            ' logged.
            Throw

        Finally
            ' Finally runs after the return value has been computed, so clearing these locals does
            ' not change what is returned.
            textoRetorno = Nothing
            numeroVerisonString = Nothing
            proveedorDeFormato = Nothing
        End Try
    End Function
#End Region


#Region "Funciones Americonas de Obtención de Versiones"

    ''' <summary>
    ''' Obtiene la versión de la aplicación, así como la compilación (con dos cifras)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Un resultado posible: " - V.15.02"
    ''' </remarks>
    Public Shared Function GetVersionAplicacionDosCifras() As String
        ' "00" pads each part to at least two digits: version 3.7 gives " - V.03.07" and 15.2
        ' gives " - V.15.02". Parts above 99 print in full.
        Const FORMATO_VERSON As String = " - V.{0:00}.{1:00}"
        Dim proveedorDeFormato As IFormatProvider = Nothing
        Dim numeroVersion As Version

        Try
            numeroVersion = GetVersionAplicacion()
            proveedorDeFormato = CultureInfo.CurrentCulture
            Return String.Format(proveedorDeFormato, FORMATO_VERSON, numeroVersion.Major, numeroVersion.Minor)

        Catch lanzada As Exception
            My.Application.Log.WriteException(lanzada, TraceEventType.Warning, lanzada.Message)
            Throw

        Finally
            proveedorDeFormato = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Obtiene la versión de la aplicación, con cuatro cifras
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Un resultado posible: " - V.15.02.20110525.4"
    ''' </remarks>
    Public Shared Function GetVersionAplicacionCuatroCifras() As String
        Const FORMATO_VERSON As String = " - V.{0:00}.{1:00}.{2:00}.{3:00}"
        Dim proveedorDeFormato As IFormatProvider = Nothing
        Dim numeroVersion As Version = Nothing

        Try
            numeroVersion = GetVersionAplicacion()
            proveedorDeFormato = CultureInfo.CurrentCulture
            Return String.Format(proveedorDeFormato, FORMATO_VERSON, numeroVersion.Major, numeroVersion.Minor, numeroVersion.Build, numeroVersion.Revision)

        Catch lanzada As Exception
            My.Application.Log.WriteException(lanzada, TraceEventType.Warning, lanzada.Message)
            Throw

        Finally
            proveedorDeFormato = Nothing
            numeroVersion = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Obtiene la versión de la aplicación
    ''' </summary>
    ''' <param name=""></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function GetVersionAplicacion() As Version
        Try
            ' No vale GetExecutingAssembly(), puesto que me truvuelve la versión de "MiError.dll"
            Dim miAssembly As Assembly = Assembly.GetEntryAssembly
            If miAssembly Is Nothing Then
                Return New Version(0, 0, 0, 0)
            End If

            Dim miAssemblyNombre As AssemblyName = miAssembly.GetName
            If miAssemblyNombre Is Nothing Then
                Return New Version(0, 0, 0, 0)
            End If

            Return miAssemblyNombre.Version

        Catch lanzada As Exception
            ' Failures are logged here as Error and rethrown; callers that log again record the
            ' same exception twice.
            My.Application.Log.WriteException(lanzada, TraceEventType.Error, lanzada.Message)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Obtiene la versión de la librería actual (MiError) 
    ''' </summary>
    ''' <param name=""></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function GetVersionEnsamblado() As Version
        Try
            ' No vale GetEntryAssembly(), puesto que me truvuelve la versión de #APLICACION#.dll
            Dim miAssembly As Assembly = Assembly.GetExecutingAssembly
            If miAssembly Is Nothing Then
                Return New Version(0, 0, 0, 0)
            End If

            Dim miAssemblyNombre As AssemblyName = miAssembly.GetName
            If miAssemblyNombre Is Nothing Then
                Return New Version(0, 0, 0, 0)
            End If

            Return miAssemblyNombre.Version

        Catch lanzada As Exception
            My.Application.Log.WriteException(lanzada, TraceEventType.Error, lanzada.Message)
            Throw
        End Try
    End Function

#End Region


#Region "Otras Funciones Americonas"

    ''' <summary>
    ''' Obtiene el nombre dela aplicación.
    ''' Similar a 'My.Application.Info.AssemblyName', pero sin una instancia de Aplicación
    ''' </summary>
    ''' <param name=""></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function GetNombreAplicacion() As String
        Try
            ' When there is no entry assembly, this fixed text is returned in place of a name.
            ' Callers cannot tell it from a real name.
            Dim msgError As String = "Problema al obtener el nombre (1) [GetNombreAplicacion]"

            ' No vale GetExecutingAssembly(), puesto que me truvuelve "MiError"
            Dim miAssembly As Assembly = Assembly.GetEntryAssembly
            If miAssembly Is Nothing Then
                Return msgError
            End If

            Dim miAssemblyNombre As AssemblyName = miAssembly.GetName
            If miAssemblyNombre Is Nothing Then
                Return msgError
            End If

            Return miAssemblyNombre.Name

        Catch lanzada As Exception
            My.Application.Log.WriteException(lanzada, TraceEventType.Error, lanzada.Message)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Obtiene el nombre del ensambldo (de esta librería, que no tiene por qué ser el mismo de la aplicación)
    ''' como por ejemplo, #APLICACION#.dll
    ''' Válido para clases amigas o derivadas...
    ''' </summary>
    ''' <param name=""></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function GetNombreEnsamblado() As String
        Try
            ' Same fallback as GetNombreAplicacion, but for the assembly holding this class.
            Dim msgError As String = "Problema al obtener el nombre (2) [GetNombreEnsamblado]"

            ' No vale GetEntryAssembly(), puesto que me truvuelve "#APLICACION#.exe".
            Dim miAssembly As Assembly = Assembly.GetExecutingAssembly
            If miAssembly Is Nothing Then
                Return msgError
            End If

            Dim miAssemblyNombre As AssemblyName = miAssembly.GetName
            If miAssemblyNombre Is Nothing Then
                Return msgError
            End If

            Return miAssemblyNombre.Name

        Catch lanzada As Exception
            My.Application.Log.WriteException(lanzada, TraceEventType.Error, lanzada.Message)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Me da el nombre del Usuario actual
    ''' </summary>
    ''' <value>The name of the user.</value>
    Public Shared Function GetNombreUsuario() As String
        ' Read from Windows Forms SystemInformation, the same source UnMensaje uses for its user
        ' field.
        Return SystemInformation.UserName
    End Function

    ''' <summary>
    ''' Me da el nombre de la Máquina actual
    ''' </summary>
    ''' <value>The name of the computer.</value>
    Public Shared Function GetNombreMaquina() As String
        Return SystemInformation.ComputerName
    End Function

    ''' <summary>
    ''' Determines if the current application is being run in a security context 
    ''' that allows it to leverage elevated privileges or not, even if those 
    ''' privileges are not currently enabled.
    ''' </summary>
    ''' <returns>True if the current application is being run in a security context
    ''' that allows it to leverage elevated privileges, False otherwise.
    ''' </returns>
    Public Shared Function IsRunningAsLocalAdmin() As Boolean
        Try
            ' The function name doubles as the result variable; the explicit Returns below decide
            ' the value.
            IsRunningAsLocalAdmin = False
            ' get current Windows identity
            Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
            ' Check each of the groups associated with the current identity
            For Each group As IdentityReference In identity.Groups
                ' Only look at groups that are valid security identifiers.
                If group.IsValidTargetType(GetType(SecurityIdentifier)) _
                        Then
                    ' Translate turns the group reference into its SID form so it can be compared
                    ' with well-known SIDs.
                    Dim sid As SecurityIdentifier = TryCast(group.Translate(GetType(SecurityIdentifier)),  _
                        SecurityIdentifier)
                    ' AccountAdministratorSid is the Administrator account;
                    ' BuiltinAdministratorsSid is the local Administrators group. The first
                    ' matching group ends the loop with True.
                    If sid.IsWellKnown(WellKnownSidType.AccountAdministratorSid) OrElse _
                        sid.IsWellKnown(WellKnownSidType.BuiltinAdministratorsSid) _
                            Then
                        Return True
                    End If
                End If
            Next group
            ' An identity with no matching group, or with no groups at all, gives False.
            Return False
        Catch ex As Exception
            ' Errors from the identity or translation calls pass through unchanged and, unlike in
            ' the methods above, are not logged.
            Throw
        End Try
    End Function

#End Region


End Class
End Namespace
