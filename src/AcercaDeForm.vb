''' <summary>
''' Fills the about window from the application's assembly information and plays a bundled sound in
''' the background while the window is open. The load handler sets the title, labels and
''' description, then starts the sound. The closing handler stops it, so playback lasts only as long
''' as the form, whether it is closed by the OK button or otherwise. A failed playback is logged as
''' a warning and shown to the user, and the form still opens. The link builds a bug-report mail
''' subject from the title and version.
''' </summary>
Friend Class AcercaDeForm

    Private Sub AcercaDeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialize the AboutBox to display the product information from the assembly information.
        ' Change assembly information settings for your application through either:
        ' - Project->Properties->Application->Assembly Information
        ' - AssemblyInfo.vb
        Dim infoApp As ApplicationServices.AssemblyInfo
        infoApp = My.Application.Info

        Me.Text = String.Format("Acerca de {0}", infoApp.Title)
        Me.LabelProductName.Text = infoApp.Title

        Me.LabelVersion.Text = String.Format(" v{0}", infoApp.Version)

        Dim sCopyright As New System.Text.StringBuilder
        sCopyright.AppendFormat("© Autor 'autor01' Ejemplo ,{0}", (2011).ToString)
        Select Case System.DateTime.Now.Year
            Case Is > 2011
                sCopyright.AppendFormat("-{0}", System.DateTime.Now.Year)
        End Select

        Me.LabelCopyright.Text = sCopyright.ToString

        Me.LabelCompanyName.Text = String.Format(" {0} ", infoApp.Trademark)
        Me.TextBoxDescription.Text = infoApp.Description

        SonarMusicaFondo()

    End Sub

    Private Sub AcercaDeForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Needed because background playback keeps running after the form closes unless it is
        ' stopped here.
        My.Computer.Audio.Stop()
    End Sub

    Private Sub SonarMusicaFondo()

        Try

            My.Computer.Audio.Play(My.Resources.LandavelAcercaDe01, AudioPlayMode.Background)

        Catch ex As Exception
            ' Prefixes the message with the module, type and method names so the log entry shows
            ' where the sound failed.
            Dim s As String = System.Reflection.MethodBase.GetCurrentMethod().Module.Name & " > " & _
                System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & " > " & _
                System.Reflection.MethodBase.GetCurrentMethod().Name & " > " & _
                "No puedo leer el archivo de sonido de Acerca De.. "
            My.Application.Log.WriteEntry(s, TraceEventType.Warning)
            System.Windows.Forms.MessageBox.Show(s, "Problema ", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

        End Try

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub lnkAviso_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAviso.LinkClicked
        Dim asunto As String
        Dim infoApp As ApplicationServices.AssemblyInfo
        infoApp = My.Application.Info
        asunto = String.Format("[BUG] - {0}  v{1}", infoApp.Title, infoApp.Version)

        ' Without a network the mail link is not launched, and the subject is shown in a message
        ' box instead.
        If My.Computer.Network.IsAvailable Then
            Dim s As New System.Text.StringBuilder
            s.AppendFormat("mailto:soporte@ejemplo.example?subject={0}", asunto)
            Util.Variado.LanzarLink.DobleClick(s.ToString)
        Else
            System.Windows.Forms.MessageBox.Show(asunto, "Problema - No hay conexión con Internet", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End If

    End Sub
End Class
