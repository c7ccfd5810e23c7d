''' <summary>
''' Configuration holder whose Paths member carries one report path string.
''' </summary>
Public Class Configuracion
    Public Property Paths As clsPaths

End Class

Public Class clsPaths
    Public Property PathReportes As String
End Class
