''' <summary>
''' Help contents window with an empty load handler, where the accept button only closes the form.
''' </summary>
Friend Class AyudaContenidosForm

    Private Sub AyudaContenidosForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAceptar.Click
        Me.Close()
    End Sub
End Class
