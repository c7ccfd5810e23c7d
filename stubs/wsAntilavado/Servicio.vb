' Stand-in for the company's wsAntilavado SOAP service, which can't be had here. It answers the two
' operations that SelsaRia's proxy (src/wsAntilavado/Reference.vb) calls, SOAP 1.1 document/literal
' wrapped, from a data file in the clsReporte XML shape.
' Start: wsAntilavado.exe PUERTO DATOS.xml (listens on 127.0.0.1 only).
Imports System.Net

Module Servicio
    ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly Ns As XNamespace = "http://www.Galnodor.com/Antilavado"

    Sub Main(ByVal args() As String)
        Dim datos As XElement = XDocument.Load(args(1), LoadOptions.PreserveWhitespace).Root
        Dim url As String = "http://127.0.0.1:" & args(0) & "/Antilavado/wsAntilavado.asmx"
        Dim escucha As New HttpListener
        escucha.Prefixes.Add(url & "/")
        escucha.Start()
        Console.WriteLine("Escuchando en " & url)
        Do
            Dim contexto As HttpListenerContext = escucha.GetContext()
            Dim cuerpo As XElement
            Try
                cuerpo = Responde(contexto.Request, datos)
            Catch ex As Exception
                contexto.Response.StatusCode = 500
                cuerpo = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message))
            End Try
            Dim sobre As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", cuerpo))
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(sobre.ToString(SaveOptions.DisableFormatting))
            contexto.Response.ContentType = "text/xml; charset=utf-8"
            contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
            contexto.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Answers by SOAPAction: EstaActivo is always true; ReporteAntilavado returns the company's
    ''' clients with MesReportado set to yyyyMM and the company's operations dated in that month.
    ''' Anything else throws, and Main turns it into a fault.
    ''' </summary>
    Private Function Responde(ByVal pedido As HttpListenerRequest, ByVal datos As XElement) As XElement
        Dim llamada As XElement
        Using lector As New IO.StreamReader(pedido.InputStream)
            llamada = XElement.Parse(lector.ReadToEnd()).Element(Soap + "Body").Elements().First()
        End Using
        Select Case pedido.Headers("SOAPAction")
            Case """http://www.Galnodor.com/Antilavado/EstaActivo"""
                Return New XElement(Ns + "EstaActivoResponse", New XElement(Ns + "EstaActivoResult", True))
            Case """http://www.Galnodor.com/Antilavado/ReporteAntilavado"""
                Dim mes As Integer = CInt(llamada.Element(Ns + "Mes").Value)
                Dim anio As Integer = CInt(llamada.Element(Ns + "Year").Value)
                Dim rfc As String = llamada.Element(Ns + "RFCEmpresa").Value
                Dim encabezados As New XElement(Ns + "Encabezados")
                For Each enc As XElement In datos.Descendants(Ns + "clsReporteEnc")
                    If enc.Element(Ns + "ClaveSujeto").Value = rfc Then
                        Dim copia As New XElement(enc)
                        copia.SetElementValue(Ns + "MesReportado", anio.ToString("0000") & mes.ToString("00"))
                        encabezados.Add(copia)
                    End If
                Next
                Dim detalles As New XElement(Ns + "Detalles")
                For Each det As XElement In datos.Descendants(Ns + "clsReporteDet")
                    Dim fecha As Date = Date.Parse(det.Element(Ns + "datFechaAlta").Value, Globalization.CultureInfo.InvariantCulture)
                    If det.Element(Ns + "Empresa").Value = rfc And fecha.Year = anio And fecha.Month = mes Then detalles.Add(det)
                Next
                Return New XElement(Ns + "ReporteAntilavadoResponse", New XElement(Ns + "ReporteAntilavadoResult", encabezados, detalles))
            Case Else
                Throw New Exception("Operación desconocida: " & pedido.Headers("SOAPAction"))
        End Select
    End Function
End Module
