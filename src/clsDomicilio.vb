''' <summary>
''' Holds one address for an aviso inside a tipo_domicilio_type. Each Agregar method sets Item to
''' either a national or a foreign address, so the last call wins and only one kind is ever present.
''' An interior number of "" leaves that field unset.
''' </summary>
Public Class clsDomicilio

    Public TipoDomicilio As tipo_domicilio_type

    Public Sub New()
        Me.TipoDomicilio = New tipo_domicilio_type
    End Sub
    Public Sub AgregarDomicilioNacional(ByVal Colonia As String, ByVal Calle As String, ByVal NumeroExterior As String, ByVal CodigoPostal As String, Optional ByVal NumeroInterior As String = "")
        Dim nal As New nacional_type
        With nal
            .colonia = Colonia
            .calle = Calle
            .numero_exterior = NumeroExterior
            .codigo_postal = CodigoPostal
            If NumeroInterior <> "" Then
                .numero_interior = NumeroInterior
            End If
        End With
        ' Replaces any address set earlier, including a foreign one.
        TipoDomicilio.Item = nal
    End Sub

    Public Sub AgregarDomicilioExtranjero(ByVal ClavePais As String, ByVal Estado As String, ByVal Ciudad As String, ByVal Colonia As String, ByVal Calle As String, ByVal NumeroExterior As String, ByVal CodigoPostal As String, Optional ByVal NumeroInterior As String = "")
        Dim ext As New extranjero_type
        With ext
            .pais = ClavePais
            .estado_provincia = Estado
            .ciudad_poblacion = Ciudad
            .colonia = Colonia
            .calle = Calle
            .numero_exterior = NumeroExterior
            .codigo_postal = CodigoPostal
            If NumeroInterior <> "" Then
                .numero_interior = NumeroInterior
            End If
        End With
        ' Replaces any address set earlier, including a national one.
        TipoDomicilio.Item = ext
    End Sub

End Class
