' Data class for an alert that pairs a type string with a description string. It is placed in the
' reception namespace declared on the class, so XmlSerializer reads and writes both values as
' child elements.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.uif.shcp.gob.mx/recepcion/tpp")> _
Public Class alerta_type

    Private tipo_alertaField As String

    Private descripcion_alertaField As String

    ''' <summary>
    ''' Both accessors only store and return the value, with no checks, and a null value makes the
    ''' serializer leave that element out.
    ''' </summary>
    Public Property tipo_alerta() As String
        Get
            Return Me.tipo_alertaField
        End Get
        Set(ByVal value As String)
            Me.tipo_alertaField = value
        End Set
    End Property

    Public Property descripcion_alerta() As String
        Get
            Return Me.descripcion_alertaField
        End Get
        Set(ByVal value As String)
            Me.descripcion_alertaField = value
        End Set
    End Property
End Class
