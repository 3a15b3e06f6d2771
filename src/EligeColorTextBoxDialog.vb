''' <summary>
''' A modal dialog for choosing a text color and a background color. TextBox1 serves as both the
''' live preview and the storage, so the two properties read and write its colors directly and no
''' separate fields exist. The color buttons open a ColorDialog that starts on the preview's current
''' color, and the default button restores the system window colors. OK and Cancel only set
''' DialogResult and close. Neither one reverts the preview, so the properties return whatever it
''' shows when the dialog closes.
''' </summary>
Public Class EligeColorTextBoxDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonColorTexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColorTexto.Click
        Using ColorTexto As New ColorDialog
            ' Starting the picker on the current color means pressing OK without a change keeps
            ' the preview as it was.
            ColorTexto.Color = Me.TextBox1.ForeColor
            If ColorTexto.ShowDialog() = DialogResult.OK Then
                ' Only OK applies the pick. Cancelling the picker leaves the previous color in
                ' place.
                Me.TextBox1.ForeColor = ColorTexto.Color
            End If
        End Using
    End Sub

    Private Sub ButtonColorFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColorFondo.Click
        Using ColorFondo As New ColorDialog
            ColorFondo.Color = Me.TextBox1.BackColor
            If ColorFondo.ShowDialog() = DialogResult.OK Then
                Me.TextBox1.BackColor = ColorFondo.Color
            End If

        End Using
    End Sub

    Private Sub ButtonColorDefecto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColorDefecto.Click
        ' SystemColors values follow the user's theme rather than fixed colors.
        Me.TextBox1.BackColor = SystemColors.Window
        Me.TextBox1.ForeColor = SystemColors.WindowText
    End Sub

#Region "propiedades de la clase"
    ''' <summary>
    ''' Reading this after Cancel still returns any color picked during the session, because the
    ''' text box holds it.
    ''' </summary>
    Property ZTextBoxBackColor As Color
        Get
            Return Me.TextBox1.BackColor
        End Get
        Set(ByVal value As Color)
            Me.TextBox1.BackColor = value
        End Set
    End Property

    Property ZTextBoxForeColor As Color
        Get
            Return Me.TextBox1.ForeColor
        End Get
        Set(ByVal value As Color)
            Me.TextBox1.ForeColor = value
        End Set
    End Property

#End Region

End Class
