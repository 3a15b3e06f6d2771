Imports System.Reflection

' Las ventanas se crean y se usan de una en una
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo que las pruebas necesitan para usar las ventanas como un usuario
''' </summary>
Friend Module Ayudantes

    ''' <summary>
    ''' Procesa los eventos de las ventanas hasta que se cumple la condición o pasan los segundos
    ''' </summary>
    Friend Function Esperar(ByVal condicion As Func(Of Boolean), Optional ByVal segundos As Double = 5) As Boolean
        Dim fin As DateTime = DateTime.Now.AddSeconds(segundos)
        Do
            Application.DoEvents()
            If condicion() Then Return True
            Threading.Thread.Sleep(20)
        Loop While DateTime.Now < fin
        Return False
    End Function

    ''' <summary>
    ''' Cuando se abre (en modal) la primera ventana que cumple la condición, hace la acción con ella
    ''' </summary>
    Friend Sub CuandoSeAbra(ByVal condicion As Func(Of Form, Boolean), ByVal accion As Action(Of Form))
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick,
            Sub()
                Dim ventana As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso condicion(f))
                If ventana IsNot Nothing Then
                    reloj.Stop()
                    reloj.Dispose()
                    accion(ventana)
                End If
            End Sub
        reloj.Start()
    End Sub

    Friend Sub CuandoSeAbra(Of T As Form)(ByVal accion As Action(Of T))
        CuandoSeAbra(Function(f) TypeOf f Is T, Sub(f) accion(DirectCast(f, T)))
    End Sub

    ''' <summary>
    ''' En el selector de color que se abra, elige el color y pulsa OK
    ''' </summary>
    Friend Sub ElegirColor(ByVal color As Color)
        CuandoSeAbra(Function(f) TypeOf f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f) Is ColorDialog,
            Sub(f)
                ' Es lo que hace el usuario al pulsar un color de la paleta de Mono
                DirectCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ColorDialog).Color = color
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Elige en la lista del diálogo la zona con ese Id
    ''' </summary>
    Friend Sub SeleccionarZona(ByVal dialogo As EligeZonaHorariaDialog, ByVal id As String)
        dialogo.timeZoneList.SelectedIndex = Enumerable.Range(0, dialogo.timeZoneList.Items.Count).
            First(Function(i) dialogo.timeZoneList.Items(i).ToString().EndsWith(") " & id))
    End Sub

    ''' <summary>
    ''' En el diálogo de zonas que se abra, elige la zona con ese Id y pulsa Aceptar
    ''' </summary>
    Friend Sub AceptarZona(ByVal id As String)
        CuandoSeAbra(Of EligeZonaHorariaDialog)(
            Sub(d)
                SeleccionarZona(d, id)
                d.OK_Button.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Lanza un evento protegido de un control, como lo lanza Windows Forms
    ''' </summary>
    Friend Sub Lanzar(ByVal objeto As Object, ByVal metodo As String, ByVal argumentos As EventArgs)
        objeto.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {argumentos.GetType()}, Nothing).
            Invoke(objeto, {argumentos})
    End Sub

    Friend Function DobleClic() As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0)
    End Function

    ''' <summary>
    ''' Un FormMain mostrado como lo muestra el programa, con los valores guardados por defecto
    ''' </summary>
    Friend Function NuevoFormMain(Optional ByVal valoresPorDefecto As Boolean = True) As FormMain
        If valoresPorDefecto Then Global.ZonasHorarias.My.MySettings.Default.Reset()
        Dim f As New FormMain
        f.Show()
        Esperar(Function() f.Visible)
        Return f
    End Function

    ''' <summary>
    ''' Las direcciones que recibe stubs/xdg-open se anotan en un fichero temporal nuevo
    ''' </summary>
    Friend Function NuevoRegistroDeEnlaces() As String
        Dim carpeta As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(carpeta, "stubs"))
            carpeta = Path.GetDirectoryName(carpeta.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim stubs As String = Path.Combine(carpeta, "stubs")
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(stubs) Then
            Environment.SetEnvironmentVariable("PATH", stubs & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        End If
        Dim registro As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", registro)
        Return registro
    End Function

    Friend Function EnlacesAbiertos(ByVal registro As String, ByVal cuantos As Integer, Optional ByVal segundos As Double = 10) As String()
        Esperar(Function() File.ReadAllLines(registro).Length >= cuantos, segundos)
        Return File.ReadAllLines(registro)
    End Function

End Module
