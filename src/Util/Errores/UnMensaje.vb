Option Explicit On
Option Strict On
Option Infer Off

Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Util.Errores
''' <summary>
''' Crea un nuevo mensaje
''' </summary>
''' <remarks>
''' Para ello:
''' " - Se hace un (u) ó, NEW desde el que llame,
''' " que define un objeto de esta clase, al que luego se hace un 'WriteLine()'
''' " añadiéndole el mensaje. Puede ser necesario varias veces
''' " - Se le añade un .ToString()
''' " devuelve el contenido anterior organizado
''' Para que sea enviado a LOG, se le debe de unir a este un CODIGO DE EVENTO
''' </remarks>
<Serializable()>
Public Class UnMensaje
    Implements System.IDisposable

    ' Código del Mensaje
    Private _Key As String
    ''' <summary>
    ''' Texto a grabar en la Base de Datos 
    ''' </summary>
    Private _MensajeTexto As StringBuilder
    ''' <summary>
    ''' Date, user and machine are captured once, by the first write after construction or Clear.
    ''' </summary>
    Private _Fecha As String
    Private _Usuario As String
    Private _Maquina As String
    Private _EventType As TraceEventType


    ''' <summary>
    ''' Output fields are joined by " | ", and each field is written between double quotes with its
    ''' text as it stands.
    ''' </summary>
    Private Const _SEPARADOR_CAMPOS As Char = Chr(124) ' |
    Private Const _ESPACIO As Char = Chr(32) ' " "
    Private Const _COMILLAS_DOBLES As Char = Chr(34) ' "

    ''' <summary>
    ''' A new StringBuilder makes HayAlgunMensaje False, so the next write captures the date, user
    ''' and machine again. The event type goes back to Information.
    ''' </summary>
    Public Sub Clear()
        _Key = String.Empty
        _MensajeTexto = New StringBuilder()
        _Fecha = String.Empty
        _Usuario = String.Empty
        _Maquina = String.Empty
        _EventType = TraceEventType.Information
    End Sub

    ''' <summary>
    ''' Clave de este mensaje. Para asociarlo a otros detalles.
    ''' </summary>
    ''' <value>The key.</value>
    Public Property Key() As String
        Get
            ' The key is created on the first read and kept. After Clear, or after it is set to
            ' Nothing or "", the next read creates a new GUID.
            If String.IsNullOrEmpty(_Key) Then
                _Key = Guid.NewGuid.ToString()
            End If
            Return _Key
        End Get
        Set(ByVal value As String)
            _Key = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property Fecha As String
        Get
            Return _Fecha
        End Get
    End Property

    ''' <summary>
    ''' Usuario
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property Usuario As String
        Get
            Return _Usuario
        End Get
    End Property

    ''' <summary>
    ''' Máquina
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property Maquina As String
        Get
            Return _Maquina
        End Get
    End Property

    ''' <summary>
    ''' Evento / Mensaje. Informativo ó Error
    ''' </summary>
    ''' <value>The type of the event.</value>
    Public Property TraceEventType() As TraceEventType
        Get
            Return _EventType
        End Get
        Set(ByVal value As TraceEventType)
            _EventType = value
        End Set
    End Property

    ''' <summary>
    ''' Evento / Mensaje. Informativo ó Error
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property TraceEventTypeToString As String
        Get
            Dim txt As StringBuilder = New StringBuilder(13)
            txt.Append(_EventType.ToString)
            ' Names are padded to 11 characters, the length of "Information", so that columns line
            ' up. "Error" becomes "Error" followed by six spaces.
            Do While txt.Length < 11
                txt.Append(_ESPACIO)
            Loop
            Return txt.ToString
        End Get
    End Property

    ''' <summary>
    ''' Indica si hay Algún Mensaje
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property HayAlgunMensaje() As Boolean
        Get
            ' After Dispose the builder is Nothing, so this property and every writer must not be
            ' used on a disposed message.
            Return _MensajeTexto.Length > 0
        End Get
    End Property

    ''' <summary>
    ''' Texto del Mensaje
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property Mensaje() As String
        Get
            If _MensajeTexto Is Nothing Then Return String.Empty
            Return _MensajeTexto.ToString
        End Get
    End Property

    ''' <summary>
    ''' Construye un objeto mensaje
    ''' </summary>
    ''' <remarks>
    ''' Con este constructor, o con 'WriteLine()' o con 'Write()' se insertan informaciones a la cadena
    ''' final.
    ''' </remarks>
    Public Sub New()
        ' Elmína los datos previos que pudiera tener
        Clear()
    End Sub

    ''' <summary>
    ''' Construye un objeto mensaje
    ''' </summary>
    ''' <remarks>
    ''' Con este constructor, o con 'WriteLine()' o con 'Write()' se insertan informaciones a la cadena
    ''' final.
    ''' </remarks>
    Public Sub New(ByVal textoDelMensaje As String)
        ' Elmína los datos previos que pudiera tener
        Clear()
        ' ...semiduplicado
        Write(textoDelMensaje)
    End Sub

    ''' <summary>
    ''' The type is set before the text is written, so a Write that ignores empty text still leaves
    ''' the type in place.
    ''' </summary>
    Public Sub New(ByVal textoDelMensaje As String, ByVal traceEventType As TraceEventType)
        ' Elmína los datos previos que pudiera tener
        Clear()
        ' Fija el tipo
        Me.TraceEventType = traceEventType
        ' ...semiduplicado
        Write(textoDelMensaje)
    End Sub


    ''' <summary>
    ''' Devuelve toda la cadena mensaje.
    ''' Si hubiera saltos de línea, quita, uno a uno, los ÚLTIMOS RETORNOS DE CARRO
    ''' </summary>
    ''' <returns>Mensaje a enviar</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Trailing line breaks are removed from the stored text itself, not only from the output,
        ' so later calls see the trimmed text. Each pass removes one Environment.NewLine: "abc"
        ' followed by two line breaks becomes "abc".
        Using miMensaje As StringWriter = New StringWriter(CultureInfo.CurrentCulture)
            ' Antes de redactar el Mensaje quita los últimos Retornos de Carro, si ubiera
            While Me.Mensaje.Length > 1 AndAlso Me.Mensaje.EndsWith(Environment.NewLine, StringComparison.CurrentCulture)
                Me._MensajeTexto.Remove(Me._MensajeTexto.Length - Environment.NewLine.Length, Environment.NewLine.Length)
            End While
            ' Pone el mensaje al final, si HAY ALGO QUE PONER
            If Me.Mensaje.Length > 0 Then
                miMensaje.Write(""""c & Me._Fecha & """"c)
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                miMensaje.Write(""""c & Me._Usuario & """"c)
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                miMensaje.Write(""""c & Me._Maquina & """"c)
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' The numeric code is the enum value in four digits: Error gives "0002",
                ' Information gives "0008".
                miMensaje.Write(""""c & CInt(Me.TraceEventType).ToString("0000", CultureInfo.CurrentCulture) & """"c)
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                miMensaje.Write(""""c & Me.TraceEventTypeToString & """"c)
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' Layout: "date" | "user" | "machine" | "0002" | "Error      " | "text". An empty
                ' message gives an empty string even when date and user are set.
                miMensaje.Write(""""c & Me.Mensaje & """"c)
            End If
            miMensaje.Flush()
            ' Devuelve el Mensaje
            Return miMensaje.ToString()
        End Using
    End Function


    Public Function ToCsv() As String
        Dim cadenaRetorno As String = Me.ToString()
        ' Non-empty ToString output always ends with a closing quote, so exactly one line break is
        ' added. An empty message stays empty and produces no blank row.
        If cadenaRetorno.Length > 0 AndAlso Not cadenaRetorno.EndsWith(Environment.NewLine, StringComparison.CurrentCulture) Then
            cadenaRetorno &= Environment.NewLine
        End If
        Return cadenaRetorno
    End Function


    ''' <summary>
    ''' Devuelve la cadena mensaje organizada como Evento y Mensaje
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Muy útil para un componente Grid
    ''' </remarks>
    Public Function ToInformeEventoMensaje() As String
        ' Same trimming as ToString, but only the event name and the text, and the output ends
        ' with a line break.
        Using miMensaje As StringWriter = New StringWriter(CultureInfo.CurrentCulture)
            ' Antes de redactar el Mensaje quita los últimos Retornos de Carro, si ubiera
            While Me.Mensaje.Length > 1 AndAlso Me.Mensaje.EndsWith(Environment.NewLine, StringComparison.CurrentCulture)
                Me._MensajeTexto.Remove(Me._MensajeTexto.Length - Environment.NewLine.Length, Environment.NewLine.Length)
            End While
            ' Pone el mensaje al final, si HAY ALGO QUE PONER
            If Me.Mensaje.Length > 0 Then
                ' El campo de evento...
                miMensaje.Write(""""c & Me.TraceEventTypeToString & """"c)
                ' Separador
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' Luego el mensaje
                miMensaje.Write(""""c & Me.Mensaje & """"c)
                ' Y el retorno de carro
                miMensaje.WriteLine()
            End If
            miMensaje.Flush()
            ' Devuelve el Mensaje
            Return miMensaje.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Devuelve la cadena mensaje organizada como Fecha, Evento y Mensaje
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Muy útil para un componente Grid
    ''' </remarks>
    Public Function ToInformeFechaEventoMensaje() As String
        ' Same as ToInformeEventoMensaje, with the date as the first field.
        Using miMensaje As StringWriter = New StringWriter(CultureInfo.CurrentCulture)
            ' Antes de redactar el Mensaje quita los últimos Retornos de Carro, si ubiera
            While Me.Mensaje.Length > 1 AndAlso Me.Mensaje.EndsWith(Environment.NewLine, StringComparison.CurrentCulture)
                Me._MensajeTexto.Remove(Me._MensajeTexto.Length - Environment.NewLine.Length, Environment.NewLine.Length)
            End While
            ' Pone el mensaje al final, si HAY ALGO QUE PONER
            If Me.Mensaje.Length > 0 Then
                miMensaje.Write(""""c & Me._Fecha & """"c)
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' El campo de evento...
                miMensaje.Write(""""c & Me.TraceEventTypeToString & """"c)
                ' Separador
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' Luego el mensaje
                miMensaje.Write(""""c & Me.Mensaje & """"c)
                ' Y el retorno de carro
                miMensaje.WriteLine()
            End If
            miMensaje.Flush()
            ' Devuelve el Mensaje
            Return miMensaje.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Mensaje pensado para grabar en el LOG de errores o eventos de Windows
    ''' </summary>
    ''' <returns>Mensaje a enviar</returns>
    ''' <remarks></remarks>
    Public Function ToMensajeLog() As String
        ' The field order here differs from ToString: date, event name, user, machine, text, with
        ' no numeric code and no final line break. Any reader must parse each format separately.
        Using miMensaje As StringWriter = New StringWriter(CultureInfo.CurrentCulture)
            ' Antes de redactar el Mensaje quita los últimos Retornos de Carro, si ubiera
            While Me.Mensaje.Length > 1 AndAlso Me.Mensaje.EndsWith(Environment.NewLine, StringComparison.CurrentCulture)
                Me._MensajeTexto.Remove(Me._MensajeTexto.Length - Environment.NewLine.Length, Environment.NewLine.Length)
            End While
            ' Pone el mensaje al final, si HAY ALGO QUE PONER
            If Me.Mensaje.Length > 0 Then
                miMensaje.Write(""""c & Me._Fecha & """"c)
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' El campo de evento...
                miMensaje.Write(""""c & Me.TraceEventTypeToString & """"c)
                ' Separador
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' Luego el usuario
                miMensaje.Write(""""c & Me._Usuario & """"c)
                ' Separador
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' Luego el Equipo
                miMensaje.Write(""""c & Me._Maquina & """"c)
                ' Separador
                miMensaje.Write(" "c & _SEPARADOR_CAMPOS & " ")
                ' Luego el mensaje
                miMensaje.Write(""""c & Me.Mensaje & """"c)
                ' No devuelvo un retorno de carro, puesto que se supone que eso lo hace el EVENT LOG
            End If
            miMensaje.Flush()
            ' Devuelve el Mensaje
            Return miMensaje.ToString()
        End Using
    End Function


    ''' <summary>
    ''' Carga valores generales, la primera vez que se llama a los métodos del tipo 'WriteLine()' ó 'Write()' 
    ''' </summary>
    Private Sub CargaValoresGenerales()
        ' Sólo debe cargarlos la primera vez
        If HayAlgunMensaje Then Return

        ' Runs only while the text is empty, so the fields record the first write. For example,
        ' "9:05:07" has 7 characters and becomes "09:05:07". Only an exact length of 7 is padded;
        ' longer time texts, such as those with AM/PM, stay as they are.
        Dim ahora As DateTime = DateTime.Now
        Dim horaMinutosSegundos As String = ahora.ToLongTimeString()
        ' Las horas de 1 a 9 son 7 caracteres, de 10 a 12 son 8 caracteres
        ' Por ello, pongo el cero fijo, para que en Excel, siempre la longitud sea de 8 caracteres, 
        ' y aplique un correcto ordenamiento
        If horaMinutosSegundos.Length = 7 Then
            horaMinutosSegundos = "0" & horaMinutosSegundos
        End If

        Me._Fecha = ahora.ToShortDateString & " " & horaMinutosSegundos
        Me._Usuario = System.Windows.Forms.SystemInformation.UserName
        Me._Maquina = System.Windows.Forms.SystemInformation.ComputerName
    End Sub

    ''' <summary>
    ''' Escribe una Retorno de Carro 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub WriteLine()
        ' A bare line break counts as content: it captures date, user and machine and makes
        ' HayAlgunMensaje True.
        CargaValoresGenerales()
        Me._MensajeTexto.AppendLine()
    End Sub


    ''' <summary>
    ''' Escribe un término, seguido de un Retorno de carro
    ''' </summary>
    ''' <param name="value">Mensaje</param>
    ''' <remarks></remarks>
    Public Sub WriteLine(ByVal value As String)
        ' Nothing or "" is ignored and adds no line break; use WriteLine() to get a blank line.
        If String.IsNullOrEmpty(value) Then Exit Sub

        CargaValoresGenerales()
        Me._MensajeTexto.AppendLine(value)
    End Sub

    ''' <summary>
    ''' Escribe un término, seguido de un Retorno de carro, definiendo específicamente el tipo
    ''' </summary>
    ''' <param name="value">Mensaje</param>
    ''' <param name="traceEventType">Tipo</param>
    ''' <remarks></remarks>
    Public Sub WriteLine(ByVal value As String, ByVal traceEventType As TraceEventType)
        ' The type changes even when value is empty and nothing is written.
        Me._EventType = traceEventType
        WriteLine(value)
    End Sub

    ''' <summary>
    ''' Añade a la cadena de texto 
    ''' </summary>
    ''' <param name="value">Texto</param>
    ''' <remarks></remarks>
    Public Sub Write(ByVal value As String)
        If String.IsNullOrEmpty(value) Then Exit Sub

        CargaValoresGenerales()
        ' Later text is joined with one space, even after a line break: Write("a") then Write("b")
        ' gives "a b". WriteLine("x") then Write("y") gives "x", a line break, then " y".
        If Not HayAlgunMensaje Then
            Me._MensajeTexto.Append(value)
        Else
            ' Muy normal mandar a una coslla...
            Me._MensajeTexto.Append(" " & value)
        End If
    End Sub

    ''' <summary>
    ''' Añade a la cadena de texto, definiendo específicamente el tipo
    ''' </summary>
    ''' <param name="value">Texto</param>
    ''' <param name="traceEventType">Tipo</param>
    ''' <remarks></remarks>
    Public Sub Write(ByVal value As String, ByVal traceEventType As TraceEventType)
        Me._EventType = traceEventType
        Write(value)
    End Sub

    ''' <summary>
    ''' Compone un texto simple, pero muy fácil de localizar, de un fallo
    ''' </summary>
    ''' <remarks>
    ''' El formato será, en el caso del módulo "modulo", la clase "clase" y la funcion "funcion" podría ser
    ''' "ERROR EN: >modulo>clase>funcion"; seguido de las descripciones de los errores
    ''' </remarks>
    Public Sub ComponerMensajeError(ByVal modulo As String, ByVal clase As String, ByVal funcion As String, _
                                    ByVal descripcionMiaDelError As String, ByVal ex As Exception)
        ' Clear discards earlier text and the key, so the date recorded is the time of this error.
        Clear()
        Me.TraceEventType = TraceEventType.Error
        ' The leading line break is kept by the trimming in ToString, so the body starts on its
        ' own line inside the quoted text field.
        WriteLine()
        WriteLine("ERROR EN: >" & modulo & ">" & clase & ">" & funcion)

        If Not String.IsNullOrEmpty(descripcionMiaDelError) Then
            WriteLine("DESCRIPCION  : ")
            WriteLine(descripcionMiaDelError)
        End If

        If ex IsNot Nothing Then
            WriteLine("MENSAJE DEL SISTEMA: ")
            If Not ex.InnerException Is Nothing Then
                ' The inner exception is written in full, stack included, while only the Message
                ' of the outer exception follows.
                WriteLine(ex.InnerException.ToString)
            End If
            ' Write is used rather than WriteLine, so the system message goes on the line after
            ' its heading, after one leading space, and ends without a line break.
            Write(ex.Message)
        End If
    End Sub

#Region "IDisposable"
    ''' <summary>
    ''' Libera los recursos del mensaje
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Private m_DISPOSE_Ejecutado As Boolean

    ''' <summary>
    ''' Libera los recursos del mensaje
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal quienLLama As Boolean)
        ' The flag makes repeated Dispose calls, and the finalizer after Dispose, do nothing.
        If m_DISPOSE_Ejecutado Then
            Return
        End If

        Try
            ' Fields are released only on an explicit Dispose; the finalizer path, with False,
            ' only sets the flag.
            If quienLLama Then
                ' Se libera los recursos administrados
                If Not Me._MensajeTexto Is Nothing Then
                    Me._MensajeTexto = Nothing
                End If
                Me._Fecha = Nothing
                Me._Usuario = Nothing
                Me._Maquina = Nothing
            End If
        Finally
            ' Se liberan los recursos no manejados, AQUI

        End Try
        m_DISPOSE_Ejecutado = True
    End Sub

    Protected Overrides Sub Finalize()
        Dispose(False)
        MyBase.Finalize()
    End Sub

#End Region


#Region "Pruebas"
    ''' <summary>
    ''' Devuelve el estado interno del mensaje como texto
    ''' </summary>
    ''' <remarks></remarks>
    Friend Function ToCadenaTest() As String
        Using miMensaje As StringWriter = New StringWriter(CultureInfo.CurrentCulture)
            miMensaje.WriteLine("-----------------------------------------------------")
            ' DeclaringType is the class that declares this method, so it reads "UnMensaje" even
            ' for a derived instance.
            miMensaje.WriteLine("Clase =" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
            miMensaje.WriteLine("_HayAlgunMensaje   = " & Me.HayAlgunMensaje)
            miMensaje.WriteLine("_SeparadorCampos   = " & _SEPARADOR_CAMPOS)
            miMensaje.WriteLine("_Fecha   = " & Me._Fecha)
            miMensaje.WriteLine("_Usuario = " & Me._Usuario)
            miMensaje.WriteLine("_Maquina = " & Me._Maquina)
            miMensaje.WriteLine("EvenType = " & Me.TraceEventTypeToString)
            ' This line throws after Dispose, because the builder is then Nothing.
            miMensaje.WriteLine("_MensajeProblema  = " & Me._MensajeTexto.ToString)
            miMensaje.Flush()
            ' Devuelve el Mensaje
            Return miMensaje.ToString()
        End Using
    End Function
#End Region

End Class
End Namespace
