Imports System.IO
Imports System.Text
Imports SelsaRia.wsAntilavado

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers of the tests: report rows shaped as the service sends them, and a GeneraXML run over
''' them into a new temporary folder. The tests share ModGlobal's state, so none runs in parallel.
''' </summary>
Module Datos
    ''' <summary>
    ''' XML namespace of the notices file; the tests look up every element of the written file in
    ''' it.
    ''' </summary>
    Public ReadOnly Tpp As XNamespace = "http://www.uif.shcp.gob.mx/recepcion/tpp"

    ''' <summary>
    ''' Builds a client row for a natural person (TipoPersona "1") in month 202603. The name, street
    ''' and CURP "." hold accents, a hyphen, a digit, a "#" and a dot, so the tests can check how
    ''' each comes out in the file. Empresa defaults to AAA010101AAA, the company whose file Leer
    ''' looks for.
    ''' </summary>
    Function Fisica(ByVal rfc As String, Optional ByVal empresa As String = "AAA010101AAA") As clsReporteEnc
        Return New clsReporteEnc With {.MesReportado = "202603", .ClaveSujeto = empresa, .Prioridad = "1", .TipoAlerta = "100",
            .TipoPersona = "1", .Nombre = "José-María 2", .ApellidoPaterno = "Pérez", .ApellidoMaterno = "López",
            .FechaNacimiento = "1980-05-17", .RFC = rfc, .CURP = ".", .PaisNacionalidad = "MX", .ActividadEconomica = "",
            .Colonia = "Centro", .Calle = "Juárez #5", .NumeroExterior = "5", .NumeroInterior = "", .CodigoPostal = "06000", .ColoniaExt = " "}
    End Function

    ''' <summary>
    ''' Builds a TipoPersona "2" row with a foreign address. RFC holds the representative's RFC, and
    ''' rfcMoral is the company's RFC, which the tests also give to Operacion.
    ''' </summary>
    Function Moral(ByVal rfcMoral As String) As clsReporteEnc
        Return New clsReporteEnc With {.MesReportado = "202603", .ClaveSujeto = "AAA010101AAA", .Prioridad = "2", .TipoAlerta = "100",
            .TipoPersona = "2", .Nombre = "Ana", .ApellidoPaterno = "García", .ApellidoMaterno = "Ruiz", .FechaNacimiento = "",
            .RFC = "GARA751102QW3", .CURP = ".", .PaisNacionalidad = "US", .ActividadEconomica = "4651000",
            .DenominacionRazon = "Comercial Á.B., S.A.", .FechaConstitucion = "1999-01-01", .RFCMoral = rfcMoral,
            .PaisExt = "US", .EstadoExt = "TX", .CiudadExt = "Houston", .ColoniaExt = "Downtown", .CalleExt = "Main St",
            .NumeroExteriorExt = "700", .NumeroInteriorExt = "", .CodigoPostalExt = "77002", .ClavePais = "1"}
    End Function

    ''' <summary>
    ''' Builds one operation row. The date text is stored as given, so a test can pass a date with
    ''' or without a time, or text that is no date at all.
    ''' </summary>
    Function Operacion(ByVal rfc As String, ByVal fecha As String, Optional ByVal empresa As String = "AAA010101AAA") As clsReporteDet
        Return New clsReporteDet With {.Empresa = empresa, .RFC = rfc, .CPSucursal = "06600", .Cantidad = "1", .dblTotal = "1500.50",
            .datFechaAlta = fecha, .InstrumentoMonetario = "1", .Moneda = "1", .TipoOperacion = "1801"}
    End Function

    ''' <summary>
    ''' A random name under the temp folder gives each run an empty folder of its own.
    ''' </summary>
    Function NuevaCarpeta() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(carpeta)
        Return carpeta
    End Function

    ''' <summary>Runs GeneraXML over the rows with Ruta set to a new folder, and returns that folder.</summary>
    Function Genera(ByVal encabezados() As clsReporteEnc, ByVal detalles() As clsReporteDet) As String
        ' Ruta, Errores and Reporte are the shared state GeneraXML reads. Errores is replaced so
        ' the assertions see only the messages of this run.
        Ruta = NuevaCarpeta()
        Errores = New StringBuilder
        Reporte = New clsReporte With {.Encabezados = encabezados, .Detalles = detalles}
        GeneraXML()
        Return Ruta
    End Function

    ''' <summary>
    ''' Single throws unless exactly one file of company AAA010101AAA and month 202603 ends in
    ''' _X.XML. The middle part of the name can be anything.
    ''' </summary>
    Function Leer(ByVal carpeta As String) As XDocument
        Return XDocument.Load(Directory.GetFiles(carpeta, "AAA010101AAA_202603_*_X.XML").Single())
    End Function
End Module
