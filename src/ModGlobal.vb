''' <summary>
''' Builds a report XML file from the shared Reporte data. ValidaServicio points the ws proxy at a
''' working endpoint, trying the primary one first and then the backup. GeneraXML turns each header
''' in Reporte.Encabezados into one aviso. It fills the aviso's person and address through the cls
''' builder classes and attaches every matching row of Reporte.Detalles as an operation. It then
''' hands the informe to clsArchivo to write under Ruta. Problems for single headers collect in
''' ErroresAvisos, and the outcome of the run goes to Errores, which callers read afterwards.
''' </summary>
Module ModGlobal
    Public Ruta As String
    Private borrar As Boolean
    Public Errores As New Text.StringBuilder
    Public ErroresAvisos As New Text.StringBuilder
    Public ws As New wsAntilavado.wsAntilavado
    Public Reporte As New wsAntilavado.clsReporte
    Public Config As New Configuracion

    Public Sub ValidaServicio()
        Try
            ' Any exception from the primary endpoint, not only a connection failure, sends
            ' control to the backup URL. If both fail, one generic exception is thrown and ws.Url
            ' is left on the backup.
            ws.Url = My.Settings.SelsaRia_wsAntilavado_wsAntilavado
            ws.EstaActivo()
        Catch ex As Exception
            Try
                ws.Url = My.Settings.wsAntilavadoRespaldo
                ws.EstaActivo()
            Catch ex2 As Exception
                Throw New Exception("No se pudo conectar con el servicio web Facturacion")
            End Try
        End Try
        ' This is reached only after one endpoint answered, because the final throw skips it.
        ws.Timeout = 600000
    End Sub


    Public Sub GeneraXML()
        ' The name has the form clave_mes_timestamp_X.XML, where the timestamp runs from year to
        ' second in 14 digits. Two runs in the same second for the same subject and month produce
        ' the same name. Reporte must hold at least one header, or element 0 throws.
        Dim NombreArchivo As String = Reporte.Encabezados(0).ClaveSujeto & "_" & Reporte.Encabezados(0).MesReportado & "_" & Format(Now, "yyyyMMddHHmmss") & "_X.XML"
        Dim archivo As New clsArchivo
        Dim informe As New clsInforme(Reporte.Encabezados(0).MesReportado)
        ' The subject key comes from the first header only, even when later headers carry another
        ' ClaveSujeto.
        informe.AgregarSujeto_Obligado("TPP", Reporte.Encabezados(0).ClaveSujeto, "")
        ' ErroresAvisos is reset on every run. Errores is not, so on success its text keeps
        ' growing across runs.
        ErroresAvisos = New Text.StringBuilder

        For Each enc As wsAntilavado.clsReporteEnc In Reporte.Encabezados
            Dim Aviso As New clsAviso(enc.Prioridad, "VALES")
            Aviso.AgregarAlerta(enc.TipoAlerta, "")
            Aviso.Es_Modificatorio = False


            Dim detOperacion As New clsDetalleOperacion


            Dim datOperacion As New clsDatosOperacion
            Dim personaAviso As New clsPersonaAviso
            Dim persona As New clsPersona
            Dim domic As New clsDomicilio

            With enc
                ' Any exception while building the person, address or operations is logged with
                ' the RFC. The aviso still goes on with whatever parts were filled before the
                ' failure.
                Try
                    Dim fechanac, fechaCons As String
                    ' A date that does not parse becomes "". The builder classes then count it as
                    ' missing in their at-least-one-identifier checks.
                    Try
                        fechanac = Format(CDate(.FechaNacimiento), "yyyyMMdd")
                    Catch ex As Exception
                        fechanac = ""
                    End Try
                    Try
                        fechaCons = Format(CDate(.FechaConstitucion), "yyyyMMdd")
                    Catch ex As Exception
                        fechaCons = ""
                    End Try


                    Dim CURP As String
                    ' A CURP of "." is treated as absent.
                    If .CURP <> "." Then CURP = .CURP Else CURP = ""

                    ' A TipoPersona other than 1 or 2 leaves persona with no person item.
                    Select Case .TipoPersona
                        Case 1
                            persona.AgregarPersonaFisica(ValidaDatos(.Nombre), ValidaDatos(.ApellidoPaterno), ValidaDatos(.ApellidoMaterno), ValidaActividad(.ActividadEconomica), fechanac, .RFC, CURP, .PaisNacionalidad)
                        Case 2
                            Dim representante As New clsRepresentanteLegal
                            ' For a legal entity, the header's name fields describe the
                            ' representative. RFC goes to the representative and RFCMoral to the
                            ' company.
                            representante.AgregarDatos(ValidaDatos(.Nombre), ValidaDatos(.ApellidoPaterno), ValidaDatos(.ApellidoMaterno), fechanac, ValidaRFCApoderado(.RFC), CURP)
                            persona.AgregarPersonaMoral(ValidaRazon(.DenominacionRazon), ValidaActividad(.ActividadEconomica), representante, fechaCons, .RFCMoral, .PaisNacionalidad)
                    End Select

                    ' Only a ColoniaExt of exactly one space selects the national address. An
                    ' empty string still takes the foreign branch.
                    If .ColoniaExt <> " " Then
                        domic.AgregarDomicilioExtranjero(.PaisExt, .EstadoExt, .CiudadExt, .ColoniaExt, .CalleExt, .NumeroExteriorExt, .CodigoPostalExt, .NumeroInteriorExt)
                    Else
                        domic.AgregarDomicilioNacional(ValidaDomicilio(.Colonia), ValidaDomicilio(.Calle), ValidaDomicilio(.NumeroExterior), ValidaCP(.CodigoPostal), ValidaDomicilio(.NumeroInterior))
                    End If

                    ' Every header scans all detail rows, so the work grows as headers times
                    ' details.
                    For Each det As wsAntilavado.clsReporteDet In Reporte.Detalles
                        ' A detail matches on company key and on the RFC that fits the person
                        ' type: RFC for type 1, RFCMoral otherwise.
                        If .ClaveSujeto = det.Empresa And IIf(.TipoPersona = 1, .RFC, .RFCMoral) = det.RFC Then
                            Dim Fecha As String
                            Try
                                ' Takes the first 10 characters as a date. A shorter string throws
                                ' in Substring, and that case, like an unparsable date, falls back
                                ' to MesReportado.
                                Fecha = Format(CDate(det.datFechaAlta.Substring(0, 10)), "yyyyMMdd")
                            Catch ex As Exception
                                Fecha = .MesReportado
                            End Try

                            ' A new instance per detail keeps each added operation a separate
                            ' object.
                            datOperacion = New clsDatosOperacion()
                            datOperacion.AgregarOperacion(Fecha, ValidaCP(det.CPSucursal), det.TipoOperacion, det.Cantidad)
                            datOperacion.AgregarLiquidacion(Fecha, det.InstrumentoMonetario, det.Moneda, det.dblTotal)
                            detOperacion.AgregarOperacion(datOperacion)
                        End If
                    Next
                Catch ex As Exception
                    If enc.TipoPersona = 1 Then
                        ErroresAvisos.AppendLine(ex.Message & " RFC: " & enc.RFC)
                    Else
                        ErroresAvisos.AppendLine(ex.Message & " RFC: " & enc.RFCMoral)
                    End If
                End Try



            End With
            personaAviso.AgregarPersona(persona)
            personaAviso.AgregarTipoDomicilio(domic)

            Aviso.AgregarDetalleOperacion(detOperacion)
            Aviso.AgregarPersona(personaAviso)
            ' An aviso is kept only with at least one operation. A header whose Try failed before
            ' any operation was added logs both its error and this message.
            If detOperacion.operaciones.Count > 0 Then
                informe.AgregarAviso(Aviso)
            Else
                If enc.TipoPersona = 1 Then
                    ErroresAvisos.AppendLine("Aviso sin operaciones RFC: " & enc.RFC)
                Else
                    ErroresAvisos.AppendLine("Aviso sin operaciones RFC: " & enc.RFCMoral)
                End If
            End If

        Next

        archivo.AgregarInforme(informe)

        If archivo.GeneraXML(Ruta, NombreArchivo, True, borrar) Then
            Errores.AppendLine("Archivo " & Ruta & "\" & NombreArchivo & " fue Generado Correctamente")
            Errores.AppendLine(ErroresAvisos.ToString)
        Else
            ' On failure the accumulated text of earlier runs is replaced by the file builder's
            ' error text.
            Errores = archivo.totErrores
            Errores.AppendLine(ErroresAvisos.ToString)
        End If
    End Sub

    Private Function ValidaRFCApoderado(ByVal valor As String) As String

        Return valor
    End Function
    Private Function ValidaCP(ByVal Valor As String) As String


        Return Valor
    End Function
    ''' <summary>
    ''' The result feeds an Integer parameter, so "" becomes "1000000". Non-numeric text fails the
    ''' conversion inside GeneraXML's Try.
    ''' </summary>
    Private Function ValidaActividad(ByVal valor As String) As String
        If valor = "" Then
            Return "1000000"
        End If
        Return valor
    End Function

    ''' <summary>
    ''' For example, "Calle #5" becomes "CALLE #5" and then "CALLE .5".
    ''' </summary>
    Private Function ValidaDomicilio(ByVal Valor As String) As String
        Valor = Valor.ToUpper.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ó", "O").Replace("Ú", "U").Replace("Ü", "U").Replace("ª", "").Replace("´", "")
        Return Valor.ToUpper.Replace("#", ".").Replace(";", ":").Replace("°", "").Replace("º", "").Replace("_", "-").Replace("+", "").Replace("""", "")
    End Function
    ''' <summary>
    ''' Digits are stripped first, then accents and punctuation. For example, "José-2" becomes
    ''' "José-", then "JOSÉ-", then "JOSE".
    ''' </summary>
    Private Function ValidaDatos(ByVal Valor As String) As String
        Valor = Valor.Replace("0", "").Replace("1", "").Replace("2", "").Replace("3", "").Replace("4", "").Replace("5", "").Replace("6", "").Replace("7", "").Replace("8", "").Replace("9", "")
        Return Valor.ToUpper.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ó", "O").Replace("Ú", "U").Replace(".", "").Replace("-", "").Replace("_", "").Replace("Ü", "U").Replace("""", "").Replace("ª", "").Replace("´", "").Replace(",", "").Replace("/", "")
    End Function

    ''' <summary>
    ''' Unlike ValidaDatos, this keeps digits, commas and hyphens. For example, "S.A. de C.V."
    ''' becomes "SA DE CV".
    ''' </summary>
    Private Function ValidaRazon(ByVal Valor As String) As String
        Return Valor.ToUpper.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ó", "O").Replace("Ú", "U").Replace(".", "").Replace("Ü", "U").Replace("""", "")
    End Function

End Module
