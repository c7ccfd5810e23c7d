''' <summary>
''' Wraps one informe_type for a reported month, holding a single obligated subject and a growing
''' array of avisos built elsewhere.
''' </summary>
Public Class clsInforme
    Public Informe As informe_type
    Public Sub New(ByVal Mes_Reportado As String)
        Me.Informe = New informe_type()
        Me.Informe.mes_reportado = Mes_Reportado
    End Sub
    Public Sub AgregarAviso(ByVal aviso As clsAviso)
        ' Rebuilds the array with the new aviso at the end. A Nothing array yields one element.
        Dim list As New List(Of aviso_type)
        If Me.Informe.aviso IsNot Nothing Then
            For Each p As aviso_type In Me.Informe.aviso
                list.Add(p)
            Next
        End If

        list.Add(aviso.Aviso)

        Me.Informe.aviso = list.ToArray()


    End Sub
    Public Sub AgregarSujeto_Obligado(ByVal Clave_Actividad As String, ByVal Clave_Sujeto As String, Optional ByVal Clave_Sujeto_Colegiada As String = "")
        Dim Sujeto_Obligado As New sujeto_obligado_type
        With Sujeto_Obligado
            .clave_actividad = Clave_Actividad
            .clave_sujeto_obligado = Clave_Sujeto
            ' An empty third argument leaves the collegiate entity key unset.
            If Clave_Sujeto_Colegiada <> "" Then .clave_entidad_colegiada = Clave_Sujeto_Colegiada
        End With

        ' A second call replaces the earlier subject.
        Me.Informe.sujeto_obligado = Sujeto_Obligado
    End Sub
End Class
