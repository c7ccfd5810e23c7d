''' <summary>
''' Builds a reduced person as a tipo_persona_simple_type. It follows the same pattern as clsPersona
''' but without economic activity or a representative. Each method checks that at least one
''' identifying field is present and throws otherwise. It then fills only the non-empty optional
''' fields and replaces Item, so only the last call's kind remains.
''' </summary>
Public Class clsPersonaSimple

    Public TipoPersona As tipo_persona_simple_type

    Public Sub New()
        Me.TipoPersona = New tipo_persona_simple_type
    End Sub
    Public Sub AgregarPersonaMoral(ByVal RazonSocial As String, Optional ByVal FechaConstitucion As String = "", Optional ByVal RFC As String = "", Optional ByVal ClavePais As String = "")
        ' The check throws only when both the constitution date and the RFC are "".
        If FechaConstitucion = "" And RFC = "" Then
            Throw New Exception("Tiene que enviar al menos uno de los 2 campos (Fecha Constitucion, RFC)")
        End If
        Dim moral As New persona_moral_simple_type
        With moral
            .denominacion_razon = RazonSocial
            If FechaConstitucion <> "" Then
                .fecha_constitucion = FechaConstitucion
            End If
            If RFC <> "" Then
                .rfc = RFC
            End If
            If ClavePais <> "" Then
                .pais_nacionalidad = ClavePais
            End If
        End With
        ' Replaces any person kind set by an earlier call.
        TipoPersona.Item = moral
    End Sub

    Public Sub AgregarPersonaFisica(ByVal Nombre As String, ByVal ApellidoPaterno As String, ByVal ApellidoMaterno As String, Optional ByVal FechaNacimiento As String = "", Optional ByVal RFC As String = "", Optional ByVal Curp As String = "", Optional ByVal ClavePais As String = "")
        ' Any one of the birth date, RFC or CURP satisfies the check.
        If FechaNacimiento = "" And RFC = "" And Curp = "" Then
            Throw New Exception("Tiene que enviar al menos uno de los 3 campos (Fecha Nacimiento, CURP, RFC)")
        End If
        Dim fisica As New persona_fisica_simple_type
        With fisica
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
            If ClavePais <> "" Then
                .pais_nacionalidad = ClavePais
            End If
        End With
        TipoPersona.Item = fisica
    End Sub

    Public Sub AgregarFideicomiso(ByVal RazonSocial As String, Optional ByVal RFC As String = "", Optional ByVal Identificador As String = "")
        ' The check throws only when both the RFC and the identifier are "".
        If RFC = "" And Identificador = "" Then
            Throw New Exception("Tiene que enviar al menos uno de los 2 campos (RFC, Identificador)")
        End If
        Dim fideicomiso As New fideicomiso_simple_type
        With fideicomiso
            .denominacion_razon = RazonSocial
            If RFC <> "" Then
                .rfc = RFC
            End If
            If Identificador <> "" Then
                .identificador_fideicomiso = Identificador
            End If
        End With
        ' Replaces any person kind set by an earlier call.
        TipoPersona.Item = fideicomiso
    End Sub

End Class
