' Defines the remaining classes of the aviso XML tree for XmlSerializer. Most are plain string
' holders for phone, address, representative, person, fideicomiso and modificatorio data; three
' are choice classes whose single Item property holds one of several alternatives. aviso_type
' reaches persona_aviso_type, which combines a tipo_persona_type choice, a tipo_domicilio_type
' choice and a phone record, and it reaches dueno_beneficiario_type, which wraps the smaller
' tipo_persona_simple_type choice. In each choice class the runtime type of Item picks the element
' name written, and on reading the element name picks the class created.
Imports System.Xml.Serialization

''' <summary>
''' Choice wrapper used by dueno_beneficiario_type, carrying no data of its own beyond the one Item.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class tipo_persona_simple_type

    ''' <summary>
    ''' Typed as Object so it can hold any of the three alternatives, which means the serializer,
    ''' not the compiler, enforces which types are allowed.
    ''' </summary>
    Private itemField As Object

    ''' <summary>
    ''' Example: Item = New persona_fisica_simple_type writes a persona_fisica element, and reading
    ''' a fideicomiso element fills Item with a fideicomiso_simple_type. Assigning any other type,
    ''' such as persona_fisica_type, makes serialization throw InvalidOperationException, and a null
    ''' Item writes no child.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("persona_fisica", GetType(persona_fisica_simple_type)), _
     System.Xml.Serialization.XmlElementAttribute("persona_moral", GetType(persona_moral_simple_type)), _
     System.Xml.Serialization.XmlElementAttribute("fideicomiso", GetType(fideicomiso_simple_type))> _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set(ByVal value As Object)
            Me.itemField = value
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for one dueno_beneficiario entry, which aviso_type holds as repeated elements, each
''' containing a tipo_persona element with the short person forms.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class dueno_beneficiario_type

    ''' <summary>
    ''' A null value here produces an empty dueno_beneficiario element, since the entry has no other
    ''' members.
    ''' </summary>
    Private tipo_personaField As tipo_persona_simple_type

    Public Property tipo_persona() As tipo_persona_simple_type
        Get
            Return Me.tipo_personaField
        End Get
        Set(ByVal value As tipo_persona_simple_type)
            Me.tipo_personaField = value
        End Set
    End Property
End Class

''' <summary>
''' Phone record attached once to each persona_aviso_type; all three values are strings with no
''' format checks, so leading zeros in numbers are preserved.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class telefono_type

    Private clave_paisField As String

    Private numero_telefonoField As String

    Private correo_electronicoField As String

    ''' <summary>
    ''' clave_pais is kept apart from numero_telefono, and nothing here joins or validates the two.
    ''' </summary>
    Public Property clave_pais() As String
        Get
            Return Me.clave_paisField
        End Get
        Set(ByVal value As String)
            Me.clave_paisField = value
        End Set
    End Property

    Public Property numero_telefono() As String
        Get
            Return Me.numero_telefonoField
        End Get
        Set(ByVal value As String)
            Me.numero_telefonoField = value
        End Set
    End Property

    Public Property correo_electronico() As String
        Get
            Return Me.correo_electronicoField
        End Get
        Set(ByVal value As String)
            Me.correo_electronicoField = value
        End Set
    End Property
End Class

''' <summary>
''' Address alternative chosen under the extranjero element. Besides the street-level fields it
''' shares with nacional_type, it adds pais, estado_provincia and ciudad_poblacion, which come first
''' in the serialized order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class extranjero_type

    Private paisField As String

    Private estado_provinciaField As String

    Private ciudad_poblacionField As String

    Private coloniaField As String

    Private calleField As String

    Private numero_exteriorField As String

    Private numero_interiorField As String

    ''' <summary>
    ''' codigo_postal is a string, so values containing letters or leading zeros pass through
    ''' unchanged.
    ''' </summary>
    Private codigo_postalField As String

    Public Property pais() As String
        Get
            Return Me.paisField
        End Get
        Set(ByVal value As String)
            Me.paisField = value
        End Set
    End Property

    Public Property estado_provincia() As String
        Get
            Return Me.estado_provinciaField
        End Get
        Set(ByVal value As String)
            Me.estado_provinciaField = value
        End Set
    End Property

    Public Property ciudad_poblacion() As String
        Get
            Return Me.ciudad_poblacionField
        End Get
        Set(ByVal value As String)
            Me.ciudad_poblacionField = value
        End Set
    End Property

    Public Property colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set(ByVal value As String)
            Me.coloniaField = value
        End Set
    End Property

    Public Property calle() As String
        Get
            Return Me.calleField
        End Get
        Set(ByVal value As String)
            Me.calleField = value
        End Set
    End Property

    Public Property numero_exterior() As String
        Get
            Return Me.numero_exteriorField
        End Get
        Set(ByVal value As String)
            Me.numero_exteriorField = value
        End Set
    End Property

    Public Property numero_interior() As String
        Get
            Return Me.numero_interiorField
        End Get
        Set(ByVal value As String)
            Me.numero_interiorField = value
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
End Class

''' <summary>
''' Address alternative chosen under the nacional element. It holds only the five street-level
''' fields, with no country, state or city members, so those values cannot be carried on this path.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class nacional_type

    ''' <summary>
    ''' The field order here matches the tail of extranjero_type, so the shared fields are written
    ''' in the same relative order under either alternative.
    ''' </summary>
    Private coloniaField As String

    Private calleField As String

    Private numero_exteriorField As String

    Private numero_interiorField As String

    Private codigo_postalField As String

    Public Property colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set(ByVal value As String)
            Me.coloniaField = value
        End Set
    End Property

    Public Property calle() As String
        Get
            Return Me.calleField
        End Get
        Set(ByVal value As String)
            Me.calleField = value
        End Set
    End Property

    Public Property numero_exterior() As String
        Get
            Return Me.numero_exteriorField
        End Get
        Set(ByVal value As String)
            Me.numero_exteriorField = value
        End Set
    End Property

    Public Property numero_interior() As String
        Get
            Return Me.numero_interiorField
        End Get
        Set(ByVal value As String)
            Me.numero_interiorField = value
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
End Class

''' <summary>
''' Choice wrapper for the address of a persona_aviso entry.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class tipo_domicilio_type

    ''' <summary>
    ''' A single slot, so an entry carries one address object or none; setting Item replaces any
    ''' earlier alternative.
    ''' </summary>
    Private itemField As Object

    ''' <summary>
    ''' Example: Item = New nacional_type writes a nacional element, and Item = New extranjero_type
    ''' writes extranjero. On reading, the class is picked from the element name, so callers must
    ''' test Item with TypeOf before casting. Any other type fails at serialization time.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("nacional", GetType(nacional_type)), _
     System.Xml.Serialization.XmlElementAttribute("extranjero", GetType(extranjero_type))> _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set(ByVal value As Object)
            Me.itemField = value
        End Set
    End Property
End Class

''' <summary>
''' Full fideicomiso alternative of tipo_persona_type, separate from the fideicomiso_simple_type
''' used in the short choice; its last member nests a representante_apoderado_type under the
''' apoderado_delegado element name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class fideicomiso_type

    Private denominacion_razonField As String

    Private rfcField As String

    ''' <summary>
    ''' identificador_fideicomiso is free text like the other fields, and nothing here enforces its
    ''' uniqueness or format.
    ''' </summary>
    Private identificador_fideicomisoField As String

    ''' <summary>
    ''' A null apoderado_delegado omits that element; otherwise the representative's six strings are
    ''' written inside it.
    ''' </summary>
    Private apoderado_delegadoField As representante_apoderado_type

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

    Public Property apoderado_delegado() As representante_apoderado_type
        Get
            Return Me.apoderado_delegadoField
        End Get
        Set(ByVal value As representante_apoderado_type)
            Me.apoderado_delegadoField = value
        End Set
    End Property
End Class

''' <summary>
''' Representative record shared by persona_moral_type and fideicomiso_type. Its fields equal those
''' of persona_fisica_simple_type minus pais_nacionalidad, but the classes are unrelated, so values
''' must be copied member by member between them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class representante_apoderado_type

    Private nombreField As String

    Private apellido_paternoField As String

    Private apellido_maternoField As String

    Private fecha_nacimientoField As String

    Private rfcField As String

    Private curpField As String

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

    ''' <summary>
    ''' The birth date is text, serialized exactly as assigned.
    ''' </summary>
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
End Class

''' <summary>
''' Full person alternative of tipo_persona_type, carrying the seven persona_fisica_simple_type
''' fields plus actividad_economica. Because it is a separate class, it cannot be placed in
''' tipo_persona_simple_type.Item.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class persona_fisica_type

    Private nombreField As String

    Private apellido_paternoField As String

    Private apellido_maternoField As String

    Private fecha_nacimientoField As String

    Private rfcField As String

    Private curpField As String

    Private pais_nacionalidadField As String

    ''' <summary>
    ''' Declared last, so actividad_economica is written after pais_nacionalidad.
    ''' </summary>
    Private actividad_economicaField As String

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

    Public Property actividad_economica() As String
        Get
            Return Me.actividad_economicaField
        End Get
        Set(ByVal value As String)
            Me.actividad_economicaField = value
        End Set
    End Property
End Class

''' <summary>
''' Choice wrapper used by persona_aviso_type, taking the full alternatives rather than the short
''' ones in tipo_persona_simple_type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class tipo_persona_type

    ''' <summary>
    ''' A single slot, so one entry carries one person kind; setting Item replaces any previous
    ''' alternative.
    ''' </summary>
    Private itemField As Object

    ''' <summary>
    ''' These three element names match those in tipo_persona_simple_type but map to different
    ''' classes. For example, a persona_moral element reads into persona_moral_type here and into
    ''' persona_moral_simple_type there.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("fideicomiso", GetType(fideicomiso_type)), _
     System.Xml.Serialization.XmlElementAttribute("persona_moral", GetType(persona_moral_type)), _
     System.Xml.Serialization.XmlElementAttribute("persona_fisica", GetType(persona_fisica_type))> _
    Public Property Item() As Object
        Get
            Return Me.itemField
        End Get
        Set(ByVal value As Object)
            Me.itemField = value
        End Set
    End Property
End Class

''' <summary>
''' One person entry of an aviso, repeated directly under aviso_type as persona_aviso elements,
''' tying one person choice, one address choice and one phone record together.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class persona_aviso_type

    ''' <summary>
    ''' The three members are written in declaration order, tipo_persona, tipo_domicilio, then
    ''' telefono, and a null member is left out rather than written empty.
    ''' </summary>
    Private tipo_personaField As tipo_persona_type

    ''' <summary>
    ''' When set, its Item must still be a nacional_type or an extranjero_type, or serialization of
    ''' the whole aviso fails.
    ''' </summary>
    Private tipo_domicilioField As tipo_domicilio_type

    Private telefonoField As telefono_type

    Public Property tipo_persona() As tipo_persona_type
        Get
            Return Me.tipo_personaField
        End Get
        Set(ByVal value As tipo_persona_type)
            Me.tipo_personaField = value
        End Set
    End Property

    Public Property tipo_domicilio() As tipo_domicilio_type
        Get
            Return Me.tipo_domicilioField
        End Get
        Set(ByVal value As tipo_domicilio_type)
            Me.tipo_domicilioField = value
        End Set
    End Property

    Public Property telefono() As telefono_type
        Get
            Return Me.telefonoField
        End Get
        Set(ByVal value As telefono_type)
            Me.telefonoField = value
        End Set
    End Property
End Class

''' <summary>
''' Block referenced from aviso_type.modificatorio holding two strings; when that property is null,
''' no modificatorio element is written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class modificatorio_type

    ''' <summary>
    ''' folio_modificacion is stored as text, so leading zeros or mixed characters survive a round
    ''' trip through the serializer.
    ''' </summary>
    Private folio_modificacionField As String

    Private descripcion_modificacionField As String

    Public Property folio_modificacion() As String
        Get
            Return Me.folio_modificacionField
        End Get
        Set(ByVal value As String)
            Me.folio_modificacionField = value
        End Set
    End Property

    Public Property descripcion_modificacion() As String
        Get
            Return Me.descripcion_modificacionField
        End Get
        Set(ByVal value As String)
            Me.descripcion_modificacionField = value
        End Set
    End Property
End Class
