' Root data class of the aviso tree, where XmlSerializer maps each property to a child element. It
' holds a reference, a modificatorio block, a priority, an alert, and three arrays for
' persona_aviso, dueno_beneficiario and datos_operacion entries. The nested classes carry the rest
' of the tree, and the choice classes in tppTipos decide which person or address element is
' written.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
<System.SerializableAttribute()> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class aviso_type

    ''' <summary>
    ''' The serializer writes properties in the order they are declared, so moving one changes the
    ''' element order in the output XML.
    ''' </summary>
    Private referencia_avisoField As String

    Private modificatorioField As modificatorio_type

    Private prioridadField As String

    Private alertaField As alerta_type

    Private persona_avisoField() As persona_aviso_type

    Private dueno_beneficiarioField() As dueno_beneficiario_type

    Private detalle_operacionesField() As datos_operacion_type

    Public Property referencia_aviso() As String
        Get
            Return Me.referencia_avisoField
        End Get
        Set(ByVal value As String)
            Me.referencia_avisoField = value
        End Set
    End Property

    Public Property modificatorio() As modificatorio_type
        Get
            Return Me.modificatorioField
        End Get
        Set(ByVal value As modificatorio_type)
            Me.modificatorioField = value
        End Set
    End Property

    Public Property prioridad() As String
        Get
            Return Me.prioridadField
        End Get
        Set(ByVal value As String)
            Me.prioridadField = value
        End Set
    End Property

    Public Property alerta() As alerta_type
        Get
            Return Me.alertaField
        End Get
        Set(ByVal value As alerta_type)
            Me.alertaField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlElementAttribute on an array writes each entry as a repeated persona_aviso element
    ''' directly under this parent, with no wrapper, and a null or empty array writes nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("persona_aviso")> _
    Public Property persona_aviso() As persona_aviso_type()
        Get
            Return Me.persona_avisoField
        End Get
        Set(ByVal value As persona_aviso_type())
            Me.persona_avisoField = value
        End Set
    End Property

    ''' <summary>
    ''' This array follows the same unwrapped rule as persona_aviso, so its entries come out as
    ''' sibling dueno_beneficiario elements after the persona_aviso ones.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("dueno_beneficiario")> _
    Public Property dueno_beneficiario() As dueno_beneficiario_type()
        Get
            Return Me.dueno_beneficiarioField
        End Get
        Set(ByVal value As dueno_beneficiario_type())
            Me.dueno_beneficiarioField = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the two arrays above, this one is wrapped: entries are written as datos_operacion
    ''' children inside one detalle_operaciones element. An empty array still writes an empty
    ''' wrapper, null writes none, and IsNullable False means items are not written as xsi:nil.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("datos_operacion", IsNullable:=False)> _
    Public Property detalle_operaciones() As datos_operacion_type()
        Get
            Return Me.detalle_operacionesField
        End Get
        Set(ByVal value As datos_operacion_type())
            Me.detalle_operacionesField = value
        End Set
    End Property
End Class
