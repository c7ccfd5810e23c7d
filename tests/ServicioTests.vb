Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports SelsaRia.wsAntilavado

''' <summary>
''' The program against the stand-in of stubs/wsAntilavado, started as a process on loopback ports
''' that the tests give to the two address settings.
''' </summary>
Public Class ServicioTests
    ''' <summary>
    ''' Same address shape the service listens on.
    ''' </summary>
    Private Shared Function Direccion(ByVal puerto As Integer) As String
        Return "http://127.0.0.1:" & puerto & "/Antilavado/wsAntilavado.asmx"
    End Function

    ''' <summary>
    ''' Points both the main and the backup address settings at loopback ports the test chooses.
    ''' Each test uses its own pair of ports.
    ''' </summary>
    Private Shared Sub Direcciones(ByVal primera As Integer, ByVal respaldo As Integer)
        Global.SelsaRia.My.MySettings.Default("SelsaRia_wsAntilavado_wsAntilavado") = Direccion(primera)
        Global.SelsaRia.My.MySettings.Default("wsAntilavadoRespaldo") = Direccion(respaldo)
    End Sub

    ''' <summary>Starts the stand-in and returns once it listens.</summary>
    Private Shared Function Inicia(ByVal puerto As Integer, ByVal datos As String) As Process
        ' The service executable is expected beside the test assembly and is run through mono.
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wsAntilavado.exe")
        Dim servicio As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", exe, puerto, datos)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' ReadLine blocks until the service prints its first line, which it does only after the
        ' listener starts. Calls made after this returns find it listening.
        Assert.StartsWith("Escuchando", servicio.StandardOutput.ReadLine())
        Return servicio
    End Function

    <Fact>
    Sub InicioGeneraLasOperacionesDeLaEmpresaYElMes()
        Dim carpeta As String = NuevaCarpeta()
        Dim datos As String = Path.Combine(carpeta, "datos.xml")
        ' Of the four operations, only the first is of company AAA010101AAA in March 2026. The
        ' others differ in month, year or company, so only the first should survive the service's
        ' filter.
        Dim todo As New clsReporte With {
            .Encabezados = {Fisica("PELJ800517AB1"), Fisica("SOVL850101KK7", "BBB020202BBB")},
            .Detalles = {Operacion("PELJ800517AB1", "2026-03-05T10:00:00"), Operacion("PELJ800517AB1", "2026-04-03T11:00:00"),
                         Operacion("PELJ800517AB1", "2025-03-07T11:00:00"), Operacion("SOVL850101KK7", "2026-03-20T13:30:00", "BBB020202BBB")}}
        Using escritor As New StreamWriter(datos)
            Call New XmlSerializer(GetType(clsReporte)).Serialize(escritor, todo)
        End Using
        Direcciones(18731, 18732)
        Dim servicio As Process = Inicia(18731, datos)
        Dim anterior As String = Environment.CurrentDirectory
        Try
            ' PathReportes in Configuracion.xml is ".", the folder the program is started from.
            Environment.CurrentDirectory = carpeta
            ' Main appends to the shared Errores without creating it, so the test resets it first.
            Errores = New StringBuilder
            Assert.Equal(0, Inicio.Main({"03", "2026", "AAA010101AAA"}))
        Finally
            Environment.CurrentDirectory = anterior
            ' Killing in Finally stops the service even when Main throws.
            servicio.Kill()
        End Try
        Assert.Contains("fue Generado Correctamente", Errores.ToString)
        Dim xml As XDocument = Leer(carpeta)
        Assert.Equal("PELJ800517AB1", xml.Descendants(Tpp + "persona_fisica").Single().Element(Tpp + "rfc").Value)
        Assert.Equal({"20260305"}, xml.Descendants(Tpp + "fecha_operacion").Select(Function(f) f.Value))
    End Sub

    <Fact>
    Sub ValidaServicioPasaAlRespaldo()
        Direcciones(18741, 18742)
        ' Only the backup port has a service listening; nothing answers on 18741.
        Dim servicio As Process = Inicia(18742, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datos.xml"))
        Try
            ValidaServicio()
        Finally
            servicio.Kill()
        End Try
        ' After the first address fails, ws is expected to be left on the backup address.
        Assert.Equal(Direccion(18742), ws.Url)
    End Sub

    <Fact>
    Sub SinServicioElInicioTerminaConError()
        ' Neither port has a service, so both addresses fail.
        Direcciones(18751, 18752)
        Assert.Equal("No se pudo conectar con el servicio web Facturacion", Assert.Throws(Of Exception)(Sub() ValidaServicio()).Message)
        Dim consola As TextWriter = Console.Out
        Dim salida As New StringWriter
        Console.SetOut(salida)
        Try
            Assert.Equal(1, Inicio.Main({"03", "2026", "AAA010101AAA"}))
            ' With two arguments, Main returns 1 before it reads the configuration.
            Assert.Equal(1, Inicio.Main({"03", "2026"}))
        Finally
            Console.SetOut(consola)
        End Try
        ' The first line comes from the failed service check and the second from the usage
        ' message. The empty item is what follows the last line break.
        Assert.Equal({"No se pudo conectar con el servicio web Facturacion", "Uso: SelsaRia.exe MES AÑO RFC", ""}, salida.ToString.Split({Environment.NewLine}, StringSplitOptions.None))
    End Sub
End Class
