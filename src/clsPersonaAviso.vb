''' <summary>
''' Wraps one persona_aviso_type, filled with person type, address type and phone from helper
''' objects before clsAviso appends it.
''' </summary>
Public Class clsPersonaAviso
    Public Persona As persona_aviso_type
    Public Sub New()
        Me.Persona = New persona_aviso_type
    End Sub
    Public Sub AgregarPersona(ByVal Tipo As clsPersona)
        Me.Persona.tipo_persona = Tipo.TipoPersona
    End Sub
    Public Sub AgregarTipoDomicilio(ByVal Domicilio As clsDomicilio)
        Me.Persona.tipo_domicilio = Domicilio.TipoDomicilio
    End Sub
    Public Sub AgregarTelefono(ByVal ClavePais As String, ByVal NumeroTelefono As String, Optional ByVal Correo As String = "")
        Dim Telefono As New telefono_type
        With Telefono
            .clave_pais = ClavePais
            .numero_telefono = NumeroTelefono
            ' Unlike the optional fields elsewhere, an omitted email is stored as an empty string
            ' and not left unset.
            .correo_electronico = Correo
        End With

        Persona.telefono = Telefono
    End Sub
    End Class
