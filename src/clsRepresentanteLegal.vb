''' <summary>
''' Fills the representante_apoderado_type created in the constructor. AgregarDatos writes into that
''' same object rather than replacing it. On a repeated call, fields passed as "" keep their earlier
''' values.
''' </summary>
Public Class clsRepresentanteLegal

    Public Representante As representante_apoderado_type

    Public Sub New()
        Me.Representante = New representante_apoderado_type
    End Sub

    Public Sub AgregarDatos(ByVal Nombre As String, ByVal ApellidoPaterno As String, ByVal ApellidoMaterno As String, Optional ByVal FechaNacimiento As String = "", Optional ByVal RFC As String = "", Optional ByVal Curp As String = "")
        ' The check throws before any field is written, so a failed call leaves the object
        ' unchanged.
        If FechaNacimiento = "" And RFC = "" And Curp = "" Then
            Throw New Exception("Tiene que enviar al menos uno de los 3 campos (Fecha Nacimiento, CURP, RFC)")
        End If
        With Representante
            .nombre = Nombre
            .apellido_paterno = ApellidoPaterno
            .apellido_materno = ApellidoMaterno
            If FechaNacimiento <> "" Then
                .fecha_nacimiento = FechaNacimiento
            End If
            If RFC <> "" Then
                .rfc = RFC
            End If
            If Curp <> "" Then
                .curp = Curp
            End If
        End With
    End Sub

End Class
