''' <summary>
''' Wraps a dueno_beneficiario_type whose person type is copied from a clsPersonaSimple before
''' clsAviso appends it.
''' </summary>
Public Class clsBeneficiario
    Public Beneficiario As dueno_beneficiario_type
    Public Sub New()
        Me.Beneficiario = New dueno_beneficiario_type
    End Sub
    Public Sub AgregarDatos(ByVal Tipo As clsPersonaSimple)
        Beneficiario.tipo_persona = Tipo.TipoPersona
    End Sub
End Class
