''' <summary>
''' Builds one datos_operacion_type: AgregarOperacion sets its general fields, and each
''' AgregarLiquidacion call appends a settlement record.
''' </summary>
Public Class clsDatosOperacion
    Public Datos As datos_operacion_type
    Public Sub New()
        Me.Datos = New datos_operacion_type()
    End Sub
    Public Sub AgregarOperacion(ByVal FechaOperacion As String, ByVal CodigoPostal As String, ByVal TipoOperacion As Integer, ByVal Cantidad As Integer)
        With Datos
            ' Calling again overwrites these fields; they are not accumulated.
            .fecha_operacion = FechaOperacion
            .codigo_postal = CodigoPostal
            .tipo_operacion = TipoOperacion
            .cantidad = Cantidad
        End With
    End Sub
    Public Sub AgregarLiquidacion(ByVal Fecha As String, ByVal InstrumentoMonetario As String, ByVal TipoMoneda As Integer, ByVal MontoOperacion As Decimal)
        ' Uses the same copy-and-rebuild pattern as the other builders, because the settlement
        ' array cannot grow in place.
        Dim liquidacion As New List(Of datos_liquidacion_type)
        If Datos.datos_liquidacion IsNot Nothing Then
            For Each p As datos_liquidacion_type In Datos.datos_liquidacion
                liquidacion.Add(p)
            Next
        End If

        Dim liqui As New datos_liquidacion_type
        With liqui
            .instrumento_monetario = InstrumentoMonetario
            .fecha_pago = Fecha
            .moneda = TipoMoneda
            ' Rounded to two places with the default banker's rounding, so 10.125 becomes 10.12.
            .monto_operacion = Math.Round(MontoOperacion, 2)
        End With
        liquidacion.Add(liqui)

        Datos.datos_liquidacion = liquidacion.ToArray()
    End Sub
End Class
