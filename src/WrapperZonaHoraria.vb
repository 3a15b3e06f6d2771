Imports System.Collections.Generic
Imports System.Globalization

''' <summary>
''' Envoltorio de una zona horaria: su nombre, su hora actual y la lista de zonas del sistema
''' </summary>
Public Class WrapperZonaHoraria
    Private ReadOnly _zonaHoraria As TimeZoneInfo

    Public Sub New(ByVal zonaHoraria As TimeZoneInfo)
        _zonaHoraria = zonaHoraria
    End Sub

    ''' <summary>
    ''' Nombre de la zona, como "(UTC+09:00) Asia/Tokyo".
    ''' Se monta con el desfase y el Id, porque en Mono TimeZoneInfo.DisplayName solo es la abreviatura.
    ''' </summary>
    Public ReadOnly Property DisplayName As String
        Get
            Dim desfase As TimeSpan = _zonaHoraria.BaseUtcOffset
            Dim signo As String = If(desfase < TimeSpan.Zero, "-", "+")
            Return String.Format(CultureInfo.InvariantCulture, "(UTC{0}{1:hh\:mm}) {2}", signo, desfase, _zonaHoraria.Id)
        End Get
    End Property

    ''' <summary>
    ''' Fecha y hora actuales de la zona: "yyyy-MM-dd  HH:mm:ss"
    ''' </summary>
    Public Function ToDateTimeToString() As String
        Return HoraActual().ToString("yyyy-MM-dd  HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Hora actual de la zona: "HH:mm:ss"
    ''' </summary>
    Public Function ToTimeToString() As String
        Return HoraActual().ToString("HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    Private Function HoraActual() As DateTime
        Return TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, _zonaHoraria)
    End Function

    ''' <summary>
    ''' El texto con el que el ListBox muestra la zona
    ''' </summary>
    Public Overrides Function ToString() As String
        Return DisplayName
    End Function

#Region "ListBox de zonas horarias"
    ''' <summary>
    ''' Una zona por cada zona horaria del sistema
    ''' </summary>
    Public Shared ReadOnly Property ColeccionZonasHorarias As List(Of WrapperZonaHoraria)
        Get
            Dim coleccion As New List(Of WrapperZonaHoraria)
            For Each zona As TimeZoneInfo In TimeZoneInfo.GetSystemTimeZones()
                coleccion.Add(New WrapperZonaHoraria(zona))
            Next
            Return coleccion
        End Get
    End Property

    ''' <summary>
    ''' Selecciona en la lista la zona con el mismo Id. Si no está, la selección queda como estaba.
    ''' </summary>
    Public Shared Sub ListBoxSeleccionaZonaHoraria(ByVal lista As ListBox, ByVal zona As TimeZoneInfo)
        For i As Integer = 0 To lista.Items.Count - 1
            Dim elemento As WrapperZonaHoraria = TryCast(lista.Items(i), WrapperZonaHoraria)
            If elemento IsNot Nothing AndAlso elemento._zonaHoraria.Id = zona.Id Then
                lista.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' La zona seleccionada en la lista, o Nothing si no hay nada seleccionado
    ''' </summary>
    Public Shared Function ListBoxZonaHorariaSeleccionada(ByVal lista As ListBox) As TimeZoneInfo
        Dim elemento As WrapperZonaHoraria = TryCast(lista.SelectedItem, WrapperZonaHoraria)
        If elemento Is Nothing Then Return Nothing
        Return elemento._zonaHoraria
    End Function
#End Region

End Class
