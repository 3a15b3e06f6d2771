Imports ZonasHorarias.Util.Errores

''' <summary>
''' Los mensajes para el log
''' </summary>
Public Class UnMensajeTests

    Private Shared ReadOnly NL As String = Environment.NewLine

    Private Shared Function Campos(ParamArray textos As String()) As String
        ' Builds an expected line with each field in double quotes, joined by " | ". For example,
        ' Campos("a", "b") gives "a" | "b".
        Return String.Join(" | ", textos.Select(Function(t) """" & t & """"))
    End Function

    <Fact>
    Public Sub ToStringDaFechaUsuarioMaquinaCodigoEventoYElTextoEntero()
        Using m As New UnMensaje()
            m.WriteLine("abc")

            ' Fecha begins with the short date and a space, and the time follows.
            Assert.StartsWith(DateTime.Now.ToShortDateString() & " ", m.Fecha)
            ' WriteLine without an event type records Information, with code "0008", after the
            ' date, user and machine.
            Assert.Equal(Campos(m.Fecha, SystemInformation.UserName, SystemInformation.ComputerName, "0008", "Information", "abc"), m.ToString())
            Assert.Equal("abc", m.Mensaje)
        End Using
    End Sub

    <Fact>
    Public Sub LosOtrosFormatosQuitanLosSaltosFinalesYOrdenanSusCampos()
        Using m As New UnMensaje()
            m.WriteLine("abc", TraceEventType.Error)
            ' The extra empty WriteLine adds a trailing line break. The formats drop it: three end
            ' with exactly one NewLine, and ToMensajeLog ends with none.
            m.WriteLine()

            ' "Error" is padded to 11 characters, the length of "Information", so the columns line
            ' up.
            Assert.Equal(Campos("Error      ", "abc") & NL, m.ToInformeEventoMensaje())
            Assert.Equal(Campos(m.Fecha, "Error      ", "abc") & NL, m.ToInformeFechaEventoMensaje())
            Assert.Equal(Campos(m.Fecha, "Error      ", m.Usuario, m.Maquina, "abc"), m.ToMensajeLog())
            ' ToCsv puts the code before the event name, and Error has code "0002".
            Assert.Equal(Campos(m.Fecha, m.Usuario, m.Maquina, "0002", "Error      ", "abc") & NL, m.ToCsv())
        End Using
    End Sub

    <Fact>
    Public Sub WriteUneConUnEspacioYUnMensajeVacioNoDaNada()
        Using m As New UnMensaje()
            m.Write(String.Empty)
            ' An empty Write leaves no message, so ToString and ToCsv both give an empty string
            ' rather than empty fields.
            Assert.False(m.HayAlgunMensaje)
            Assert.Equal(String.Empty, m.ToString())
            Assert.Equal(String.Empty, m.ToCsv())

            m.Write("a")
            m.Write("b")
            ' Successive Write calls join their texts with a single space.
            Assert.Equal("a b", m.Mensaje)
        End Using
    End Sub

    <Fact>
    Public Sub ComponerMensajeErrorDaDondeFallaLaDescripcionYLosMensajesDelSistema()
        Dim interna As New Exception("interna")
        ' The constructor text "se borra" is replaced by ComponerMensajeError, which also switches
        ' the event type to Error.
        Using m As New UnMensaje("se borra")
            m.ComponerMensajeError("modulo", "clase", "funcion", "mi descripcion", New InvalidOperationException("fallo", interna))

            Assert.Equal(TraceEventType.Error, m.TraceEventType)
            ' The expected layout is: a leading line break, the path joined with ">", the
            ' description, then the inner exception's full text followed by a space and the outer
            ' message.
            Assert.Equal(NL & "ERROR EN: >modulo>clase>funcion" & NL &
                         "DESCRIPCION  : " & NL & "mi descripcion" & NL &
                         "MENSAJE DEL SISTEMA: " & NL & interna.ToString() & NL & " fallo", m.Mensaje)
        End Using
    End Sub

End Class
