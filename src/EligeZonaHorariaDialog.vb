' A modal dialog for picking a time zone from a list bound to
' WrapperZonaHoraria.ColeccionZonasHorarias. On load, it binds the list only while the list is
' empty and selects the local zone. It then selects the zone stored in zonaExtranjera, if one is
' set. Each selection change copies the chosen zone into selectedTimeZone and shows its display
' name. Reading ZonaHorariaSeleccionada stores that selection back into zonaExtranjera, so a
' reused instance reopens on the last zone that was read.
Imports System.Windows.Forms
Public Class EligeZonaHorariaDialog

#Region "Variables de la clase"
    ''' <summary>
    ''' This is Nothing whenever the list reports no selection.
    ''' </summary>
    Private selectedTimeZone As TimeZoneInfo
    ''' <summary>
    ''' This is the zone to preselect on the next load. Both the property setter and the property
    ''' getter fill it.
    ''' </summary>
    Private zonaExtranjera As TimeZoneInfo = Nothing
#End Region

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ElijeZonaHorariaDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The empty check stops a reshown dialog from rebinding, which would reset the selection.
        If Me.timeZoneList.Items.Count = 0 Then
            Me.timeZoneList.DataSource = WrapperZonaHoraria.ColeccionZonasHorarias
            WrapperZonaHoraria.ListBoxSeleccionaZonaHoraria(timeZoneList, TimeZoneInfo.Local)
        End If

        ' This runs after the local preselection, so an assigned zone overrides the local one.
        If Me.zonaExtranjera IsNot Nothing Then
            WrapperZonaHoraria.ListBoxSeleccionaZonaHoraria(timeZoneList, Me.zonaExtranjera)
        End If

    End Sub

    Private Sub timeZoneList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeZoneList.SelectedIndexChanged

        selectedTimeZone = ZonasHorarias.WrapperZonaHoraria.ListBoxZonaHorariaSeleccionada(timeZoneList)

        If selectedTimeZone Is Nothing Then
            TextBoxResultado.Text = "No hay nada seleccionado"
        Else
            TextBoxResultado.Text = selectedTimeZone.DisplayName
        End If

    End Sub

#Region "Propiedades de la clase"

    Public Property ZonaHorariaSeleccionada As TimeZoneInfo
        Get
            ' The getter has a side effect: it makes the current selection the preselection for
            ' the next showing.
            Me.zonaExtranjera = Me.selectedTimeZone
            Return Me.zonaExtranjera
        End Get
        Set(ByVal value As TimeZoneInfo)
            Me.zonaExtranjera = value
        End Set
    End Property
#End Region

End Class
