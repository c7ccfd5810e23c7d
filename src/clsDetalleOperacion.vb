''' <summary>
''' Gathers operation records in insertion order in a list, which clsAviso later copies into an
''' array.
''' </summary>
Public Class clsDetalleOperacion
    Public operaciones As New List(Of datos_operacion_type)
    Public Sub New()
        operaciones = New List(Of datos_operacion_type)
    End Sub
    Public Sub AgregarOperacion(ByVal DatosOperacion As clsDatosOperacion)
        operaciones.Add(DatosOperacion.Datos)
    End Sub
End Class
