Imports System.Xml.Serialization

''' <summary>
''' Start of the program: SelsaRia.exe MES AÑO RFC. Loads Configuracion.xml beside the program,
''' probes the service, fetches the month's report and writes the notices file into PathReportes.
''' </summary>
Module Inicio
    Function Main(ByVal args() As String) As Integer
        If args.Length < 3 Then
            Console.WriteLine("Uso: SelsaRia.exe MES AÑO RFC")
            Return 1
        End If
        Using lector As New IO.StreamReader(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Configuracion.xml"))
            Config = CType(New XmlSerializer(GetType(Configuracion)).Deserialize(lector), Configuracion)
        End Using
        Ruta = Config.Paths.PathReportes
        Try
            ValidaServicio()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Return 1
        End Try
        Reporte = ws.ReporteAntilavado(args(0), CInt(args(1)), args(2))
        GeneraXML()
        Console.WriteLine(Errores.ToString)
        Return 0
    End Function
End Module
