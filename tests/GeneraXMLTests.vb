Imports System.IO

''' <summary>
''' Each test builds rows or builder objects, writes a file, and reads it back through the Tpp
''' namespace.
''' </summary>
Public Class GeneraXMLTests
    <Fact>
    Sub PersonaFisicaConDosOperaciones()
        ' Snapshot taken before the run, so that Except at the check below leaves only the
        ' tmp*.tmp files created during it.
        Dim temporales() As String = Directory.GetFiles(Path.GetTempPath(), "tmp*.tmp")
        ' "pendiente" is not a date, so the second operation exercises the fallback checked on the
        ' last line.
        Dim carpeta As String = Genera({Fisica("PELJ800517AB1")}, {Operacion("PELJ800517AB1", "2026-03-05T10:00:00"), Operacion("PELJ800517AB1", "pendiente")})
        Assert.Contains("fue Generado Correctamente", Errores.ToString)
        ' The copy that the schema check reads from the temp folder is gone afterwards.
        Assert.Empty(Directory.GetFiles(Path.GetTempPath(), "tmp*.tmp").Except(temporales))
        Dim xml As XDocument = Leer(carpeta)
        Dim persona As XElement = xml.Descendants(Tpp + "persona_fisica").Single()
        ' From "José-María 2" the test expects upper case, no accents and no hyphen, with the
        ' digit gone but the space before it kept.
        Assert.Equal("JOSEMARIA ", persona.Element(Tpp + "nombre").Value)
        Assert.Equal("PEREZ", persona.Element(Tpp + "apellido_paterno").Value)
        ' "1980-05-17" is expected to lose its dashes.
        Assert.Equal("19800517", persona.Element(Tpp + "fecha_nacimiento").Value)
        ' A CURP of "." is no CURP, and an empty activity takes the default code.
        Assert.Null(persona.Element(Tpp + "curp"))
        Assert.Equal("1000000", persona.Element(Tpp + "actividad_economica").Value)
        ' From "Juárez #5" the test expects the accent dropped and "#" written as ".".
        Assert.Equal("JUAREZ .5", xml.Descendants(Tpp + "nacional").Single().Element(Tpp + "calle").Value)
        ' An operation whose date can't be read is dated with the reported month.
        Assert.Equal({"20260305", "202603"}, xml.Descendants(Tpp + "datos_operacion").Select(Function(o) o.Element(Tpp + "fecha_operacion").Value))
    End Sub

    <Fact>
    Sub PersonaMoralConRepresentanteYDomicilioExtranjero()
        ' The operation's RFC equals the company's rfcMoral, so this client is expected to have an
        ' operation.
        Dim carpeta As String = Genera({Moral("CAB990101XY2")}, {Operacion("CAB990101XY2", "2026-03-12")})
        Assert.Contains("fue Generado Correctamente", Errores.ToString)
        Dim xml As XDocument = Leer(carpeta)
        Dim empresa As XElement = xml.Descendants(Tpp + "persona_moral").Single()
        ' From "Comercial Á.B., S.A." the test expects the dots and the accent to go while the
        ' comma stays.
        Assert.Equal("COMERCIAL AB, SA", empresa.Element(Tpp + "denominacion_razon").Value)
        ' The representative's RFC comes from the row's RFC field, not from rfcMoral.
        Assert.Equal("GARA751102QW3", empresa.Element(Tpp + "representante_apoderado").Element(Tpp + "rfc").Value)
        Assert.Equal("US", xml.Descendants(Tpp + "extranjero").Single().Element(Tpp + "pais").Value)
    End Sub

    <Fact>
    Sub ClientesSinIdentificacionOSinOperacionesQuedanFuera()
        ' With an empty RFC, an empty birth date and the CURP ".", this client has none of the
        ' three identifiers.
        Dim sinIdentificacion As wsAntilavado.clsReporteEnc = Fisica("")
        sinIdentificacion.FechaNacimiento = ""
        ' The third client's only operation is under company BBB020202BBB, while the client itself
        ' is of AAA010101AAA.
        Dim carpeta As String = Genera({Fisica("PELJ800517AB1"), sinIdentificacion, Fisica("SOVL850101KK7")},
            {Operacion("PELJ800517AB1", "2026-03-05"), Operacion("SOVL850101KK7", "2026-03-20", "BBB020202BBB")})
        Dim texto As String = Errores.ToString
        Assert.Contains("fue Generado Correctamente", texto)
        ' The RFC is empty, so the message ends with "RFC: " and a line break.
        Assert.Contains("Tiene que enviar al menos uno de los 3 campos (Fecha Nacimiento, CURP, RFC) RFC: " & Environment.NewLine, texto)
        Assert.Contains("Aviso sin operaciones RFC: SOVL850101KK7", texto)
        ' Of the three clients, only the first is expected to become an aviso.
        Assert.Equal("PELJ800517AB1", Leer(carpeta).Descendants(Tpp + "aviso").Single().Descendants(Tpp + "rfc").Single().Value)
    End Sub

    <Fact>
    Sub TipoPersonaDesconocidaNoPasaElEsquema()
        Dim otra As wsAntilavado.clsReporteEnc = Moral("XEXX010101000")
        ' "3" is neither "1" nor "2".
        otra.TipoPersona = "3"
        Dim carpeta As String = Genera({Fisica("PELJ800517AB1"), otra}, {Operacion("PELJ800517AB1", "2026-03-05"), Operacion("XEXX010101000", "2026-03-06")})
        Dim texto As String = Errores.ToString
        ' One bad client is enough to make the whole file fail the schema check. The error text
        ' names the failing element.
        Assert.DoesNotContain("fue Generado Correctamente", texto)
        Assert.Contains("tipo_persona", texto)
        ' The file that failed is kept, since GeneraXML never asks to delete it.
        Assert.Single(Directory.GetFiles(carpeta))
    End Sub

    <Fact>
    Sub ConstructoresQueGeneraXMLNoUsaDanUnArchivoValido()
        ' Builds each optional section by hand through the builder classes, then writes the file
        ' directly.
        Dim aviso As New clsAviso(clsAviso.Prioridades.Hrs24, "REF1")
        aviso.AgregarAlerta(9999, "Alerta manual")
        aviso.Es_Modificatorio = True
        aviso.AgregarDatosModificacion(New clsModificatorio("FOLIO1", "Corrección"))
        Dim simple As New clsPersonaSimple
        simple.AgregarPersonaFisica("LUIS", "SOTO", "VEGA", RFC:="SOVL850101KK7")
        Dim dueno As New clsBeneficiario
        dueno.AgregarDatos(simple)
        aviso.AgregarDueno_Beneficiario(dueno)
        Dim apoderado As New clsRepresentanteLegal
        apoderado.AgregarDatos("ANA", "GARCIA", "RUIZ", Curp:="GARA751102MDFRZN01")
        Dim persona As New clsPersona
        persona.AgregarFideicomiso("FIDEICOMISO UNO", apoderado, Identificador:="F-001")
        Dim domicilio As New clsDomicilio
        domicilio.AgregarDomicilioNacional("CENTRO", "JUAREZ", "5", "06000")
        Dim personaAviso As New clsPersonaAviso
        personaAviso.AgregarPersona(persona)
        personaAviso.AgregarTipoDomicilio(domicilio)
        personaAviso.AgregarTelefono("52", "5555555555")
        aviso.AgregarPersona(personaAviso)
        Dim datos As New clsDatosOperacion
        datos.AgregarOperacion("20260305", "06600", 1801, 1)
        datos.AgregarLiquidacion("20260305", "1", 1, 100D)
        Dim detalle As New clsDetalleOperacion
        detalle.AgregarOperacion(datos)
        aviso.AgregarDetalleOperacion(detalle)
        Dim informe As New clsInforme("202603")
        informe.AgregarSujeto_Obligado("TPP", "AAA010101AAA")
        informe.AgregarAviso(aviso)
        Dim archivo As New clsArchivo
        archivo.AgregarInforme(informe)
        Dim carpeta As String = NuevaCarpeta()

        ' totErrores is the failure message, so a failing run shows the schema errors.
        Assert.True(archivo.GeneraXML(carpeta, "aviso.xml"), archivo.totErrores.ToString)
        Dim xml As XDocument = XDocument.Load(Path.Combine(carpeta, "aviso.xml"))
        ' Each optional section is expected exactly once.
        For Each nombre As String In {"modificatorio", "dueno_beneficiario", "fideicomiso", "apoderado_delegado", "telefono"}
            Assert.Single(xml.Descendants(Tpp + nombre))
        Next
    End Sub

    <Fact>
    Sub ArchivoNoSobreescribeYBorraElQueNoPasa()
        Dim carpeta As String = NuevaCarpeta()
        File.WriteAllText(Path.Combine(carpeta, "previo.xml"), "previo")
        Dim vacio As New clsArchivo
        vacio.AgregarInforme(New clsInforme("202603"))
        ' With False as the third argument, an existing file is left alone. The call returns False
        ' and the old content stays.
        Assert.False(vacio.GeneraXML(carpeta, "previo.xml", False))
        Assert.Equal("previo", File.ReadAllText(Path.Combine(carpeta, "previo.xml")))
        ' An informe with no sujeto_obligado and no aviso fails the schema, and the file is deleted.
        Assert.False(vacio.GeneraXML(carpeta, "vacio.xml", True, True))
        ' The failed check leaves its messages in totErrores.
        Assert.NotEqual("", vacio.totErrores.ToString)
        Assert.False(File.Exists(Path.Combine(carpeta, "vacio.xml")))
    End Sub
End Class
