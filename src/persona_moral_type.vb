' Data class chosen as the persona_moral alternative of tipo_persona_type, so it appears under
' persona_aviso entries. Under dueno_beneficiario, which uses persona_moral_simple_type instead,
' it does not appear. Its string properties map straight to child elements, and its last property
' nests a representative record.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class persona_moral_type

    Private denominacion_razonField As String

    ''' <summary>
    ''' The date is kept as a string like the other date fields, so no date parsing or formatting
    ''' happens during serialization.
    ''' </summary>
    Private fecha_constitucionField As String

    Private rfcField As String

    Private pais_nacionalidadField As String

    Private giro_mercantilField As String

    ''' <summary>
    ''' fideicomiso_type also uses representante_apoderado_type, for its apoderado_delegado, so a
    ''' change to that class affects both parents.
    ''' </summary>
    Private representante_apoderadoField As representante_apoderado_type

    Public Property denominacion_razon() As String
        Get
            Return Me.denominacion_razonField
        End Get
        Set(ByVal value As String)
            Me.denominacion_razonField = value
        End Set
    End Property

    Public Property fecha_constitucion() As String
        Get
            Return Me.fecha_constitucionField
        End Get
        Set(ByVal value As String)
            Me.fecha_constitucionField = value
        End Set
    End Property

    Public Property rfc() As String
        Get
            Return Me.rfcField
        End Get
        Set(ByVal value As String)
            Me.rfcField = value
        End Set
    End Property

    Public Property pais_nacionalidad() As String
        Get
            Return Me.pais_nacionalidadField
        End Get
        Set(ByVal value As String)
            Me.pais_nacionalidadField = value
        End Set
    End Property

    Public Property giro_mercantil() As String
        Get
            Return Me.giro_mercantilField
        End Get
        Set(ByVal value As String)
            Me.giro_mercantilField = value
        End Set
    End Property

    ''' <summary>
    ''' A null representative leaves the representante_apoderado element out of the output entirely.
    ''' </summary>
    Public Property representante_apoderado() As representante_apoderado_type
        Get
            Return Me.representante_apoderadoField
        End Get
        Set(ByVal value As representante_apoderado_type)
            Me.representante_apoderadoField = value
        End Set
    End Property
End Class
