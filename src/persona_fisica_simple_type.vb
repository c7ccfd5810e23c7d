' Person data class used as the persona_fisica alternative of tipo_persona_simple_type, so it
' appears inside dueno_beneficiario entries of an aviso. Each property is a plain string mapped to
' a child element of the same name, and nothing here checks or formats the values.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class persona_fisica_simple_type

    Private nombreField As String

    Private apellido_paternoField As String

    Private apellido_maternoField As String

    ''' <summary>
    ''' The birth date is held as text rather than a date, so the serializer writes whatever string
    ''' is set, and any date format has to be produced by the caller.
    ''' </summary>
    Private fecha_nacimientoField As String

    ''' <summary>
    ''' An empty string still writes an empty rfc element, while null omits it; the same holds for
    ''' curp.
    ''' </summary>
    Private rfcField As String

    Private curpField As String

    ''' <summary>
    ''' This field is the only one that representante_apoderado_type lacks, and persona_fisica_type
    ''' adds actividad_economica after it.
    ''' </summary>
    Private pais_nacionalidadField As String

    Public Property nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set(ByVal value As String)
            Me.nombreField = value
        End Set
    End Property

    Public Property apellido_paterno() As String
        Get
            Return Me.apellido_paternoField
        End Get
        Set(ByVal value As String)
            Me.apellido_paternoField = value
        End Set
    End Property

    Public Property apellido_materno() As String
        Get
            Return Me.apellido_maternoField
        End Get
        Set(ByVal value As String)
            Me.apellido_maternoField = value
        End Set
    End Property

    Public Property fecha_nacimiento() As String
        Get
            Return Me.fecha_nacimientoField
        End Get
        Set(ByVal value As String)
            Me.fecha_nacimientoField = value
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

    Public Property curp() As String
        Get
            Return Me.curpField
        End Get
        Set(ByVal value As String)
            Me.curpField = value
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
End Class
