''' <summary>
''' Wraps one aviso_type and fills it piece by piece: priority and reference in the constructor,
''' then an alert, modification data, owners, persons and operation details. Owner and person
''' additions append to arrays. Alert, modification and operation details replace whatever was set
''' before.
''' </summary>
Public Class clsAviso
    Public Aviso As aviso_type
    Public Enum Prioridades
        Normal = 1
        Hrs24 = 2
    End Enum
    Public Sub New(ByVal Prioridad As Prioridades, ByVal Referencia As String)
        Aviso = New aviso_type
        With Aviso
            ' The priority is stored as the enum's number, so Normal gives 1 and Hrs24 gives 2.
            .prioridad = CInt(Prioridad)
            .referencia_aviso = Referencia
        End With
    End Sub
    Public Sub AgregarAlerta(ByVal Tipo As Int32, Optional ByVal Descripcion As String = "")
        Dim alerta As New alerta_type
        With alerta
            .tipo_alerta = Tipo
            ' An empty description leaves the field unset rather than writing an empty string.
            If Descripcion <> "" Then .descripcion_alerta = Descripcion
        End With
        Aviso.alerta = alerta
    End Sub
    Public Property Es_Modificatorio As Boolean
    Public Sub AgregarDatosModificacion(ByVal Modi As clsModificatorio)
        ' Es_Modificatorio must be set True before this call, or the modification data is silently
        ' ignored.
        If Es_Modificatorio Then
            Aviso.modificatorio = Modi.Modificatorio
        End If
    End Sub
    Public Sub AgregarDueno_Beneficiario(ByVal Beneficiario As clsBeneficiario)
        Dim list As New List(Of dueno_beneficiario_type)
        If Aviso.dueno_beneficiario IsNot Nothing Then
            For Each p As dueno_beneficiario_type In Aviso.dueno_beneficiario
                list.Add(p)
            Next
        End If

        list.Add(Beneficiario.Beneficiario)

        Aviso.dueno_beneficiario = list.ToArray()
    End Sub
    Public Sub AgregarDetalleOperacion(ByVal Detalle As clsDetalleOperacion)
        ' Copies the list as it is now, so operations added to Detalle afterwards are not
        ' included.
        Aviso.detalle_operaciones = Detalle.operaciones.ToArray
    End Sub
    Public Sub AgregarPersona(ByVal Persona As clsPersonaAviso)
        Dim list As New List(Of persona_aviso_type)
        If Aviso.persona_aviso IsNot Nothing Then
            For Each p As persona_aviso_type In Aviso.persona_aviso
                list.Add(p)
            Next
        End If

        list.Add(Persona.Persona)

        Aviso.persona_aviso = list.ToArray()

    End Sub
End Class
