''' <summary>
''' Builds the person of an aviso as a tipo_persona_type whose Item holds exactly one of three
''' kinds: legal entity, individual or trust. Each method first requires at least one identifying
''' field and throws a plain Exception otherwise. GeneraXML catches that exception and logs it.
''' Optional fields passed as "" are left unset, and a later call replaces the earlier Item.
''' </summary>
Public Class clsPersona

    Public TipoPersona As tipo_persona_type

    Public Sub New()
        Me.TipoPersona = New tipo_persona_type
    End Sub
    Public Sub AgregarPersonaMoral(ByVal RazonSocial As String, ByVal ActividadEconomica As Integer, ByVal RepresentanteLegal As clsRepresentanteLegal, Optional ByVal FechaConstitucion As String = "", Optional ByVal RFC As String = "", Optional ByVal ClavePais As String = "")
        ' The check throws only when both fields are empty. Either one alone is enough.
        If FechaConstitucion = "" And RFC = "" Then
            Throw New Exception("Tiene que enviar al menos uno de los 2 campos (Fecha Constitucion, RFC)")
        End If
        Dim moral As New persona_moral_type
        With moral
            .denominacion_razon = RazonSocial
            ' ModGlobal passes text here, which is converted to Integer at the call.
            .giro_mercantil = ActividadEconomica
            ' Takes the representative's inner object, so the caller fills it through AgregarDatos
            ' before this call, as GeneraXML does.
            .representante_apoderado = RepresentanteLegal.Representante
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
        TipoPersona.Item = moral
    End Sub

    Public Sub AgregarPersonaFisica(ByVal Nombre As String, ByVal ApellidoPaterno As String, ByVal ApellidoMaterno As String, ByVal ActividadEconomica As Integer, Optional ByVal FechaNacimiento As String = "", Optional ByVal RFC As String = "", Optional ByVal Curp As String = "", Optional ByVal ClavePais As String = "", Optional ByVal ClavePaisNacimiento As String = "")
        ' The check throws only when all three are "". For example, an unparsable birth date with
        ' an empty RFC and a "." CURP reaches it.
        If FechaNacimiento = "" And RFC = "" And Curp = "" Then
            Throw New Exception("Tiene que enviar al menos uno de los 3 campos (Fecha Nacimiento, CURP, RFC)")
        End If
        Dim fisica As New persona_fisica_type
        With fisica
            .nombre = Nombre
            .apellido_paterno = ApellidoPaterno
            .apellido_materno = ApellidoMaterno
            .actividad_economica = ActividadEconomica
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

    Public Sub AgregarFideicomiso(ByVal RazonSocial As String, ByVal RepresentanteLegal As clsRepresentanteLegal, Optional ByVal RFC As String = "", Optional ByVal Identificador As String = "")
        ' Requires either an RFC or a trust identifier.
        If RFC = "" And Identificador = "" Then
            Throw New Exception("Tiene que enviar al menos uno de los 2 campos (RFC, Identificador)")
        End If
        Dim fideicomiso As New fideicomiso_type
        With fideicomiso
            .denominacion_razon = RazonSocial
            ' The trust's delegate is taken from the same representative object used for legal
            ' entities.
            .apoderado_delegado = RepresentanteLegal.Representante
            If RFC <> "" Then
                .rfc = RFC
            End If
            If Identificador <> "" Then
                .identificador_fideicomiso = Identificador
            End If
        End With
        TipoPersona.Item = fideicomiso
    End Sub

End Class
