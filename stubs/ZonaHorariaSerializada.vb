' STAND-IN for TimeZoneInfo.FromSerializedString, a runtime member that fails under Mono.
' Under Mono 6.8 FromSerializedString refuses every zone that has adjustment rules, even the text
' that Mono's own ToSerializedString wrote (SerializationException: "The elements of the
' AdjustmentRule array must be in chronological order and must not overlap"), so a zone saved in
' My.Settings could not be read back at the next start. FormMain.CargaDatosDeSettings reads the
' saved zones through this class instead.

''' <summary>
''' Lee una zona horaria guardada con TimeZoneInfo.ToSerializedString
''' </summary>
Friend NotInheritable Class ZonaHorariaSerializada

    Private Sub New()
        'Tiene que ser privado para que nadie pueda instanciarla
    End Sub

    ''' <summary>
    ''' La zona de TimeZoneInfo.FromSerializedString donde el runtime acepta el texto; si no, la zona
    ''' del sistema con el mismo Id (el texto hasta el primer ';').
    ''' </summary>
    Public Shared Function FromSerializedString(ByVal texto As String) As TimeZoneInfo
        Try
            Return TimeZoneInfo.FromSerializedString(texto)
        Catch ex As System.Runtime.Serialization.SerializationException
            Return TimeZoneInfo.FindSystemTimeZoneById(texto.Split(";"c)(0))
        End Try
    End Function

End Class
