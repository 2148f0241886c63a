' Un test por trabajo, a través de los formularios tal como el programa los une.
Public Class Trabajos

    ''' <summary>
    ''' These are the project's default form instances, the same Form1 and Form2 objects the Buscar
    ''' handler works on, so tests see what the program's code changed.
    ''' </summary>
    Private ReadOnly Principal As WindowsApplication1.Form1 = WindowsApplication1.My.Forms.Form1
    Private ReadOnly Exportacion As WindowsApplication1.Form2 = WindowsApplication1.My.Forms.Form2

    Public Sub New()
        ' Points the ServidorSmtp setting at localhost before each test uses the forms.
        WindowsApplication1.My.Settings("ServidorSmtp") = "localhost"
    End Sub

    ' Pulsa el botón y cierra el cuadro de mensaje que abra; devuelve su título, o Nothing si no abrió ninguno.
    Private Shared Function Pulsar(boton As Button) As String
        Dim titulo As String = Nothing
        ' A modal message box holds PerformClick inside its own message loop, which still raises
        ' this timer's Tick every 100 ms; the handler finds the box by type name, keeps its title
        ' and closes it so the click returns.
        Using reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       For Each cuadro As Form In Application.OpenForms
                                           If cuadro.GetType().Name = "MessageBoxForm" Then titulo = cuadro.Text : cuadro.Close() : Exit For
                                       Next
                                   End Sub
            reloj.Start()
            boton.PerformClick()
        End Using
        ' Stays Nothing when the click opened no message box.
        Return titulo
    End Function

    ' Muestra Form2 como lo hace el programa y deja en su lista los elementos dados.
    Private Sub MostrarLista(ParamArray elementos As String())
        Principal.Show()
        Principal.btnBuscar.PerformClick()
        ' The search above fills the list with real interfaces and shows Form2; replacing them
        ' gives exports a fixed, known content.
        Exportacion.lb1.Items.Clear()
        Exportacion.lb1.Items.AddRange(elementos)
    End Sub

    <Fact> Public Sub ElProgramaArrancaYSigueAbierto()
        ' Runs the built program under mono from the test output folder; WaitForExit returning
        ' False after five seconds means it is still running.
        Dim inicio As New ProcessStartInfo("mono", "WindowsApplication1.exe") With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        Using programa = Process.Start(inicio)
            Dim sigueAbierto = Not programa.WaitForExit(5000)
            If sigueAbierto Then programa.Kill()
            Assert.True(sigueAbierto)
        End Using
    End Sub

    <Fact> Public Sub BuscarMuestraLosDispositivosActivosEnForm2()
        ' Filtered in the same order the handler walks the interfaces, so Assert.Equal checks
        ' names and order; NotEmpty below needs at least one active interface.
        Dim activos = NetworkInterface.GetAllNetworkInterfaces().Where(Function(d) d.OperationalStatus = OperationalStatus.Up).Select(Function(d) d.Name)
        Principal.Show()
        Principal.btnBuscar.PerformClick()
        Assert.False(Principal.Visible)
        Assert.True(Exportacion.Visible)
        Assert.NotEmpty(activos)
        Assert.Equal(activos, Exportacion.lb1.Items.Cast(Of String)())
    End Sub

    <Fact> Public Sub ExportarEscribeLaListaEnElArchivo()
        IO.File.Delete("C:\DatosListBox.txt")
        MostrarLista("eth0", "wlan0")
        IO.Directory.CreateDirectory("C:\DatosListBox.txt") ' un archivo que no se puede escribir
        Try
            Assert.Equal("Error al exportar", Pulsar(Exportacion.btnExportar))
        Finally
            ' Removed in Finally even if the assertion fails, so the second export can create the
            ' file.
            IO.Directory.Delete("C:\DatosListBox.txt")
        End Try
        Assert.NotNull(Pulsar(Exportacion.btnExportar))
        Assert.Equal({"eth0", "wlan0"}, IO.File.ReadAllLines("C:\DatosListBox.txt"))
    End Sub

    <Fact> Public Sub AtrasVuelveAForm1YOtraBusquedaNoRepite()
        Principal.Show()
        Principal.btnBuscar.PerformClick()
        Dim cuantos = Exportacion.lb1.Items.Count
        Exportacion.btnAtras.PerformClick()
        Assert.False(Exportacion.Visible)
        Assert.True(Principal.Visible)
        Principal.btnBuscar.PerformClick()
        ' Each search clears the list first, so searching again after going back gives the same
        ' count.
        Assert.Equal(cuantos, Exportacion.lb1.Items.Count)
    End Sub

    Private Function EnviarA(direccion As String) As (Titulo As String, Recibidos As String())
        Dim carpeta = Environment.GetEnvironmentVariable("SMTP_DIR")
        ' Files already in the SMTP_DIR folder are recorded so only messages written by this send
        ' are returned.
        Dim antes = IO.Directory.GetFiles(carpeta)
        MostrarLista("eth0", "wlan0")
        ' Exports first so the list file exists on disk before sending.
        Pulsar(Exportacion.btnExportar)
        Exportacion.txtcorreo.Text = direccion
        Dim titulo = Pulsar(Exportacion.btnenviar)
        Return (titulo, IO.Directory.GetFiles(carpeta).Except(antes).Select(AddressOf IO.File.ReadAllText).ToArray())
    End Function

    <Fact> Public Sub EnviarMandaElArchivoExportadoAlCorreoEscrito()
        Dim envio = EnviarA("destino@correo.example")
        Assert.Equal("Correo enviado", envio.Titulo)
        Dim mensaje = Assert.Single(envio.Recibidos)
        Assert.Contains("To: destino@correo.example", mensaje)
        Assert.Contains("Subject: Prueba 1", mensaje)
        ' The attachment appears Base64 encoded and must equal the UTF-8 bytes of each list item
        ' followed by a line feed.
        Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("eth0" & vbLf & "wlan0" & vbLf)), mensaje)
    End Sub

    <Fact> Public Sub EnviarSinDireccionOSinArchivoMuestraElErrorYNoManda()
        Dim envio = EnviarA("")
        Assert.Equal("Error al enviar correo", envio.Titulo)
        Assert.Empty(envio.Recibidos)
        Assert.NotNull(Pulsar(Exportacion.btnExportar)) ' el adjunto ya no retiene el archivo
        ' With the file gone, sending must fail even though an address is given.
        IO.File.Delete("C:\DatosListBox.txt")
        Exportacion.txtcorreo.Text = "destino@correo.example"
        Assert.Equal("Error al enviar correo", Pulsar(Exportacion.btnenviar)) ' sin exportar antes
    End Sub

End Class
