''' <summary>
''' Holds a modificatorio_type whose folio and description are fixed at construction, for clsAviso
''' to attach.
''' </summary>
Public Class clsModificatorio
    Public Modificatorio As modificatorio_type
    Public Sub New(ByVal Folio As String, ByVal Descripcion As String)
        Modificatorio = New modificatorio_type
        Modificatorio.folio_modificacion = Folio
        Modificatorio.descripcion_modificacion = Descripcion
    End Sub
End Class
