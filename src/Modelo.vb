Imports System.Xml.Serialization

''' <summary>
''' Root element "archivo". Every type here shares the same XML namespace, and the serialized file
''' must use it. Elements are written in property declaration order, so reordering properties
''' changes the output order.
''' </summary>
<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
<System.SerializableAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
<Xml.Serialization.XmlRootAttribute("archivo", [Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp", IsNullable:=False)> _
Public Class archivo_type

    ''' <summary>
    ''' XmlElement makes each informe a repeated element with no wrapper. A Nothing array writes no
    ''' informe elements.
    ''' </summary>
    Private informeField() As informe_type

    ''' <summary>
    ''' The element name "informe" is fixed by this attribute, so renaming the property leaves the
    ''' XML unchanged, while changing the attribute argument changes both written and read elements.
    ''' Each array entry becomes one informe element, in array order.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("informe")> _
    Public Property informe() As informe_type()
        Get
            ' Returns the stored array itself rather than a copy, so a caller that edits its
            ' entries edits this object; an empty array, like Nothing, writes no informe elements.
            Return Me.informeField
        End Get
        Set(ByVal value As informe_type())
            ' Stores the array reference as given; its entries are not copied or checked.
            Me.informeField = value
        End Set
    End Property

End Class

''' <summary>
''' informe_type relies on the implicit public parameterless constructor that XmlSerializer needs to
''' create it on read, as does every class here since none declares a constructor; adding only a
''' constructor with parameters would stop serialization. Its children are written in the order
''' mes_reportado, sujeto_obligado, then each aviso.
''' </summary>
<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
<System.SerializableAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
Public Class informe_type

    ''' <summary>
    ''' Kept as plain text, so whatever format the caller supplies is written unchanged; a Nothing
    ''' value omits the mes_reportado element instead of writing an empty one.
    ''' </summary>
    Private mes_reportadoField As String

    ''' <summary>
    ''' A Nothing reference omits the whole sujeto_obligado element; otherwise its fields are
    ''' written as its child elements.
    ''' </summary>
    Private sujeto_obligadoField As sujeto_obligado_type

    ''' <summary>
    ''' Each notice is written as a repeated "aviso" element. A Nothing array writes none.
    ''' </summary>
    Private avisoField() As aviso_type

    ''' <summary>
    ''' Without an XmlElement attribute the element name comes from the property name, so renaming
    ''' this property renames the element in the output and breaks reading older files.
    ''' </summary>
    Public Property mes_reportado() As String
        Get
            Return Me.mes_reportadoField
        End Get
        Set(ByVal value As String)
            Me.mes_reportadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Written between mes_reportado and the aviso elements because serialization follows
    ''' declaration order.
    ''' </summary>
    Public Property sujeto_obligado() As sujeto_obligado_type
        Get
            Return Me.sujeto_obligadoField
        End Get
        Set(ByVal value As sujeto_obligado_type)
            Me.sujeto_obligadoField = value
        End Set
    End Property

    ''' <summary>
    ''' With XmlElement the entries are written flat under informe, not inside a wrapper element; on
    ''' read, the aviso elements are gathered back into this array.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("aviso")> _
    Public Property aviso() As aviso_type()
        Get
            Return Me.avisoField
        End Get
        Set(ByVal value As aviso_type())
            Me.avisoField = value
        End Set
    End Property

End Class

''' <summary>
''' sujeto_obligado_type has four text fields, written as children in declaration order; any field
''' left as Nothing is omitted rather than written empty.
''' </summary>
<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
<System.SerializableAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
Public Class sujeto_obligado_type

    Private clave_entidad_colegiadaField As String

    Private clave_sujeto_obligadoField As String

    Private clave_actividadField As String

    ''' <summary>
    ''' Declared as text, not Boolean, so the serializer writes and reads whatever string is set
    ''' here without checking it.
    ''' </summary>
    Private exentoField As String

    Public Property clave_entidad_colegiada() As String
        Get
            Return Me.clave_entidad_colegiadaField
        End Get
        Set(ByVal value As String)
            Me.clave_entidad_colegiadaField = value
        End Set
    End Property

    Public Property clave_sujeto_obligado() As String
        Get
            Return Me.clave_sujeto_obligadoField
        End Get
        Set(ByVal value As String)
            Me.clave_sujeto_obligadoField = value
        End Set
    End Property

    Public Property clave_actividad() As String
        Get
            Return Me.clave_actividadField
        End Get
        Set(ByVal value As String)
            Me.clave_actividadField = value
        End Set
    End Property

    Public Property exento() As String
        Get
            Return Me.exentoField
        End Get
        Set(ByVal value As String)
            Me.exentoField = value
        End Set
    End Property

End Class

''' <summary>
''' datos_liquidacion_type has four text fields written in the order fecha_pago,
''' instrumento_monetario, moneda, monto_operacion; none is parsed or checked by this class.
''' </summary>
<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
<System.SerializableAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
Public Class datos_liquidacion_type

    ''' <summary>
    ''' Stored as text, so the written form is exactly the string the caller set; no conversion
    ''' happens on write or read.
    ''' </summary>
    Private fecha_pagoField As String

    Private instrumento_monetarioField As String

    Private monedaField As String

    ''' <summary>
    ''' Holds the total as text. Its decimal format comes from whatever string the caller passes.
    ''' </summary>
    Private monto_operacionField As String

    Public Property fecha_pago() As String
        Get
            Return Me.fecha_pagoField
        End Get
        Set(ByVal value As String)
            Me.fecha_pagoField = value
        End Set
    End Property

    Public Property instrumento_monetario() As String
        Get
            Return Me.instrumento_monetarioField
        End Get
        Set(ByVal value As String)
            Me.instrumento_monetarioField = value
        End Set
    End Property

    Public Property moneda() As String
        Get
            Return Me.monedaField
        End Get
        Set(ByVal value As String)
            Me.monedaField = value
        End Set
    End Property

    Public Property monto_operacion() As String
        Get
            Return Me.monto_operacionField
        End Get
        Set(ByVal value As String)
            Me.monto_operacionField = value
        End Set
    End Property

End Class

''' <summary>
''' datos_operacion_type writes its children in the order fecha_operacion, codigo_postal,
''' tipo_operacion, cantidad, then each datos_liquidacion entry as a repeated element.
''' </summary>
<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
<System.SerializableAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
Public Class datos_operacion_type

    Private fecha_operacionField As String

    ''' <summary>
    ''' Kept as text, so a value such as "01234" keeps its leading zero and stays five characters,
    ''' which a numeric type would drop.
    ''' </summary>
    Private codigo_postalField As String

    Private tipo_operacionField As String

    ''' <summary>
    ''' Quantity kept as text, exactly as the caller passes it.
    ''' </summary>
    Private cantidadField As String

    ''' <summary>
    ''' A Nothing array writes no payment elements.
    ''' </summary>
    Private datos_liquidacionField() As datos_liquidacion_type

    Public Property fecha_operacion() As String
        Get
            Return Me.fecha_operacionField
        End Get
        Set(ByVal value As String)
            Me.fecha_operacionField = value
        End Set
    End Property

    Public Property codigo_postal() As String
        Get
            Return Me.codigo_postalField
        End Get
        Set(ByVal value As String)
            Me.codigo_postalField = value
        End Set
    End Property

    Public Property tipo_operacion() As String
        Get
            Return Me.tipo_operacionField
        End Get
        Set(ByVal value As String)
            Me.tipo_operacionField = value
        End Set
    End Property

    Public Property cantidad() As String
        Get
            Return Me.cantidadField
        End Get
        Set(ByVal value As String)
            Me.cantidadField = value
        End Set
    End Property

    ''' <summary>
    ''' Each array entry becomes one datos_liquidacion element placed after cantidad, with no
    ''' wrapper element; an empty array writes none, the same as Nothing.
    ''' </summary>
    <Xml.Serialization.XmlElementAttribute("datos_liquidacion")> _
    Public Property datos_liquidacion() As datos_liquidacion_type()
        Get
            ' Returns the live array, so changes made to its entries show up in the next
            ' serialization.
            Return Me.datos_liquidacionField
        End Get
        Set(ByVal value As datos_liquidacion_type())
            Me.datos_liquidacionField = value
        End Set
    End Property

End Class

''' <summary>
''' fideicomiso_simple_type has three text fields written in the order denominacion_razon, rfc,
''' identificador_fideicomiso; a field left as Nothing is omitted.
''' </summary>
<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
<System.SerializableAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
Public Class fideicomiso_simple_type

    Private denominacion_razonField As String

    ''' <summary>
    ''' Same element name as the rfc field of persona_moral_simple_type, but each class declares its
    ''' own field and they share no base type, so a change to one must be repeated in the other.
    ''' </summary>
    Private rfcField As String

    Private identificador_fideicomisoField As String

    Public Property denominacion_razon() As String
        Get
            Return Me.denominacion_razonField
        End Get
        Set(ByVal value As String)
            Me.denominacion_razonField = value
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

    Public Property identificador_fideicomiso() As String
        Get
            Return Me.identificador_fideicomisoField
        End Get
        Set(ByVal value As String)
            Me.identificador_fideicomisoField = value
        End Set
    End Property

End Class

''' <summary>
''' persona_moral_simple_type writes its children in the order denominacion_razon,
''' fecha_constitucion, rfc, pais_nacionalidad; moving a property changes that order in the output.
''' </summary>
<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
<System.SerializableAttribute()> _
<System.ComponentModel.DesignerCategoryAttribute("code")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")> _
Public Class persona_moral_simple_type

    Private denominacion_razonField As String

    ''' <summary>
    ''' Plain text with no format check, so the serializer writes the caller's string unchanged.
    ''' </summary>
    Private fecha_constitucionField As String

    ''' <summary>
    ''' Set independently of pais_nacionalidad; nothing here ties the two values together.
    ''' </summary>
    Private rfcField As String

    ''' <summary>
    ''' A Nothing nationality is not written, which happens when the country key passed in is empty.
    ''' </summary>
    Private pais_nacionalidadField As String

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

End Class
