' Provides a SOAP client for a web service with two operations: EstaActivo, which returns a
' Boolean, and ReporteAntilavado, which returns a clsReporte holding arrays of header and detail
' rows. Each operation can be called synchronously through Invoke. It can also be called
' asynchronously through InvokeAsync, where the base protocol calls a cached private callback that
' wraps the raw InvokeCompletedEventArgs into a typed event-args object and raises the matching
' Completed event. The data classes only hold string properties that XmlSerializer fills from the
' response. The client also tracks whether UseDefaultCredentials was chosen by the caller, so that
' moving Url away from a localhost address clears only credentials that were switched on
' automatically.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsAntilavado

    ''' <summary>
    ''' The binding name and namespace here must match the service description, because the SOAP
    ''' action and element namespaces of every call are derived from them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsAntilavadoSoap", [Namespace]:="http://www.Galnodor.com/Antilavado")> _
    Public Class wsAntilavado
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callback for asynchronous EstaActivo calls. It is created on the first
        ''' EstaActivoAsync call and reused for every later call on this instance.
        ''' </summary>
        Private EstaActivoOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Completion callback for asynchronous ReporteAntilavado calls, created lazily and reused
        ''' in the same way as the EstaActivo one.
        ''' </summary>
        Private ReporteAntilavadoOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once UseDefaultCredentials counts as the caller's choice; False while it was only
        ''' turned on by the constructor for a local URL. The Url setter reads this flag to decide
        ''' whether it may clear the credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' The assignment runs through the shadowing Url setter below, not the base property
            ' directly.
            Me.Url = My.MySettings.Default.SelsaRia_wsAntilavado_wsAntilavado
            If (Me.IsLocalFileSystemWebService(Me.Url) = True) Then
                ' This goes through the shadowing property, which sets the flag to True as a side
                ' effect. The next line must come after it to put the flag back to False, so the
                ' automatic choice can still be undone later.
                Me.UseDefaultCredentials = True
                Me.useDefaultCredentialsSetExplicitly = False
            Else
                Me.useDefaultCredentialsSetExplicitly = True
            End If
        End Sub

        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can undo automatically enabled
        ''' credentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = True) _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = False)) _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = False)) Then
                    ' Writes the base property directly so that the flag stays False instead of
                    ' being marked explicit.
                    MyBase.UseDefaultCredentials = False
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Any assignment, even one that repeats the current value, marks the credential choice as
        ''' explicit. After that, the Url setter never changes it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = True
            End Set
        End Property

        ''' <summary>
        ''' Raised only from OnEstaActivoOperationCompleted, after an EstaActivoAsync call finishes,
        ''' fails or is cancelled.
        ''' </summary>
        Public Event EstaActivoCompleted As EstaActivoCompletedEventHandler

        Public Event ReporteAntilavadoCompleted As ReporteAntilavadoCompletedEventHandler

        ''' <summary>
        ''' The document/literal wrapped style and the request and response namespaces determine the
        ''' exact XML of the call. They must agree with the service or the response will not
        ''' deserialize.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Galnodor.com/Antilavado/EstaActivo", RequestNamespace:="http://www.Galnodor.com/Antilavado", ResponseNamespace:="http://www.Galnodor.com/Antilavado", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function EstaActivo() As Boolean
            ' The empty array means the operation sends no parameters. The return value comes back
            ' as the first element of results.
            Dim results() As Object = Me.Invoke("EstaActivo", New Object(-1) {})
            ' A SOAP fault surfaces as an exception from Invoke before this line, so this cast
            ' only sees a completed response.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState. The completed event then carries no caller token to tell
        ''' concurrent calls apart.
        ''' </summary>
        Public Overloads Sub EstaActivoAsync()
            Me.EstaActivoAsync(Nothing)
        End Sub

        Public Overloads Sub EstaActivoAsync(ByVal userState As Object)
            ' Creates the delegate only on the first use, so repeated asynchronous calls share one
            ' callback instance.
            If (Me.EstaActivoOperationCompleted Is Nothing) Then
                Me.EstaActivoOperationCompleted = AddressOf Me.OnEstaActivoOperationCompleted
            End If
            ' Returns immediately. The outcome, including any error or cancellation, arrives later
            ' through the callback and the EstaActivoCompleted event.
            Me.InvokeAsync("EstaActivo", New Object(-1) {}, Me.EstaActivoOperationCompleted, userState)
        End Sub

        Private Sub OnEstaActivoOperationCompleted(ByVal arg As Object)
            ' Reads the compiler-provided backing field of the event. With no subscribers, the
            ' result or error of the call is dropped silently.
            If (Not (Me.EstaActivoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands over Error and Cancelled rather than throwing here. They are rethrown only
                ' when a handler reads Result.
                RaiseEvent EstaActivoCompleted(Me, New EstaActivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same binding rules as EstaActivo. The three parameters are serialized as child elements
        ''' named after the method's parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.Galnodor.com/Antilavado/ReporteAntilavado", RequestNamespace:="http://www.Galnodor.com/Antilavado", ResponseNamespace:="http://www.Galnodor.com/Antilavado", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ReporteAntilavado(ByVal Mes As String, ByVal Year As Integer, ByVal RFCEmpresa As String) As clsReporte
            ' The array order must stay Mes, Year, RFCEmpresa, because values are matched to the
            ' method's parameters by position.
            Dim results() As Object = Me.Invoke("ReporteAntilavado", New Object() {Mes, Year, RFCEmpresa})
            ' The first element of results holds the deserialized clsReporte, whose arrays are
            ' filled from the response elements.
            Return CType(results(0), clsReporte)
        End Function

        Public Overloads Sub ReporteAntilavadoAsync(ByVal Mes As String, ByVal Year As Integer, ByVal RFCEmpresa As String)
            Me.ReporteAntilavadoAsync(Mes, Year, RFCEmpresa, Nothing)
        End Sub

        ''' <summary>
        ''' userState is handed back in the completed event args and is also the token that
        ''' CancelAsync uses to identify this call.
        ''' </summary>
        Public Overloads Sub ReporteAntilavadoAsync(ByVal Mes As String, ByVal Year As Integer, ByVal RFCEmpresa As String, ByVal userState As Object)
            If (Me.ReporteAntilavadoOperationCompleted Is Nothing) Then
                Me.ReporteAntilavadoOperationCompleted = AddressOf Me.OnReporteAntilavadoOperationCompleted
            End If
            ' The same three values in the same order as the synchronous call. Completion is
            ' routed to OnReporteAntilavadoOperationCompleted.
            Me.InvokeAsync("ReporteAntilavado", New Object() {Mes, Year, RFCEmpresa}, Me.ReporteAntilavadoOperationCompleted, userState)
        End Sub

        Private Sub OnReporteAntilavadoOperationCompleted(ByVal arg As Object)
            ' As with EstaActivo, nothing is raised when there are no subscribers, so unobserved
            ' failures are lost.
            If (Not (Me.ReporteAntilavadoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results so that handlers get a typed clsReporte through Result
                ' instead of an Object array.
                RaiseEvent ReporteAntilavadoCompleted(Me, New ReporteAntilavadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Forwards to the base protocol. A cancelled call still completes through its callback,
        ''' with Cancelled set to True on the event args.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing) _
                        OrElse (url Is String.Empty)) Then
                Return False
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' a bad Url setting fails here during construction or Url assignment.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024) _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return True
            End If
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Response of ReporteAntilavado: two independent arrays that nothing here keeps in step.
    ''' Property names map to XML element names by default, so renaming a property changes which
    ''' element it reads.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Galnodor.com/Antilavado")> _
    Public Class clsReporte

        ''' <summary>
        ''' Holds whatever array the serializer or caller assigns, with no copying or validation in
        ''' the accessors.
        ''' </summary>
        Private encabezadosField() As clsReporteEnc

        Private detallesField() As clsReporteDet

        Public Property Encabezados() As clsReporteEnc()
            Get
                Return Me.encabezadosField
            End Get
            Set
                Me.encabezadosField = value
            End Set
        End Property

        Public Property Detalles() As clsReporteDet()
            Get
                Return Me.detallesField
            End Get
            Set
                Me.detallesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One header row of the report. Every value, including dates and identifiers, is a String, so
    ''' any parsing or format checking happens outside this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Galnodor.com/Antilavado")> _
    Public Class clsReporteEnc

        ''' <summary>
        ''' Each private field backs exactly one public property below. The serializer reads and
        ''' writes only through the properties.
        ''' </summary>
        Private mesReportadoField As String

        Private claveSujetoField As String

        Private prioridadField As String

        Private tipoAlertaField As String

        Private tipoPersonaField As String

        Private nombreField As String

        Private apellidoPaternoField As String

        Private apellidoMaternoField As String

        Private fechaNacimientoField As String

        ''' <summary>
        ''' RFC and RFCMoral are separate elements, each with its own backing field and property.
        ''' </summary>
        Private rFCField As String

        Private cURPField As String

        Private paisNacionalidadField As String

        Private actividadEconomicaField As String

        Private denominacionRazonField As String

        Private fechaConstitucionField As String

        Private rFCMoralField As String

        Private coloniaField As String

        Private calleField As String

        Private numeroExteriorField As String

        Private numeroInteriorField As String

        Private codigoPostalField As String

        ''' <summary>
        ''' The fields ending in Ext form a second address block, separate from the Colonia, Calle
        ''' and CodigoPostal fields above.
        ''' </summary>
        Private paisExtField As String

        Private estadoExtField As String

        Private ciudadExtField As String

        Private coloniaExtField As String

        Private calleExtField As String

        Private numeroExteriorExtField As String

        Private numeroInteriorExtField As String

        Private codigoPostalExtField As String

        Private clavePaisField As String

        Private numeroTelefonoField As String

        Private correoElectronicoField As String

        Public Property MesReportado() As String
            Get
                Return Me.mesReportadoField
            End Get
            Set
                Me.mesReportadoField = value
            End Set
        End Property

        Public Property ClaveSujeto() As String
            Get
                Return Me.claveSujetoField
            End Get
            Set
                Me.claveSujetoField = value
            End Set
        End Property

        Public Property Prioridad() As String
            Get
                Return Me.prioridadField
            End Get
            Set
                Me.prioridadField = value
            End Set
        End Property

        Public Property TipoAlerta() As String
            Get
                Return Me.tipoAlertaField
            End Get
            Set
                Me.tipoAlertaField = value
            End Set
        End Property

        Public Property TipoPersona() As String
            Get
                Return Me.tipoPersonaField
            End Get
            Set
                Me.tipoPersonaField = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                Me.nombreField = value
            End Set
        End Property

        Public Property ApellidoPaterno() As String
            Get
                Return Me.apellidoPaternoField
            End Get
            Set
                Me.apellidoPaternoField = value
            End Set
        End Property

        Public Property ApellidoMaterno() As String
            Get
                Return Me.apellidoMaternoField
            End Get
            Set
                Me.apellidoMaternoField = value
            End Set
        End Property

        Public Property FechaNacimiento() As String
            Get
                Return Me.fechaNacimientoField
            End Get
            Set
                Me.fechaNacimientoField = value
            End Set
        End Property

        ''' <summary>
        ''' The property name, not the field name, decides the XML element, so RFC maps to an
        ''' element named RFC.
        ''' </summary>
        Public Property RFC() As String
            Get
                Return Me.rFCField
            End Get
            Set
                Me.rFCField = value
            End Set
        End Property

        Public Property CURP() As String
            Get
                Return Me.cURPField
            End Get
            Set
                Me.cURPField = value
            End Set
        End Property

        Public Property PaisNacionalidad() As String
            Get
                Return Me.paisNacionalidadField
            End Get
            Set
                Me.paisNacionalidadField = value
            End Set
        End Property

        Public Property ActividadEconomica() As String
            Get
                Return Me.actividadEconomicaField
            End Get
            Set
                Me.actividadEconomicaField = value
            End Set
        End Property

        Public Property DenominacionRazon() As String
            Get
                Return Me.denominacionRazonField
            End Get
            Set
                Me.denominacionRazonField = value
            End Set
        End Property

        Public Property FechaConstitucion() As String
            Get
                Return Me.fechaConstitucionField
            End Get
            Set
                Me.fechaConstitucionField = value
            End Set
        End Property

        Public Property RFCMoral() As String
            Get
                Return Me.rFCMoralField
            End Get
            Set
                Me.rFCMoralField = value
            End Set
        End Property

        Public Property Colonia() As String
            Get
                Return Me.coloniaField
            End Get
            Set
                Me.coloniaField = value
            End Set
        End Property

        Public Property Calle() As String
            Get
                Return Me.calleField
            End Get
            Set
                Me.calleField = value
            End Set
        End Property

        Public Property NumeroExterior() As String
            Get
                Return Me.numeroExteriorField
            End Get
            Set
                Me.numeroExteriorField = value
            End Set
        End Property

        Public Property NumeroInterior() As String
            Get
                Return Me.numeroInteriorField
            End Get
            Set
                Me.numeroInteriorField = value
            End Set
        End Property

        Public Property CodigoPostal() As String
            Get
                Return Me.codigoPostalField
            End Get
            Set
                Me.codigoPostalField = value
            End Set
        End Property

        ''' <summary>
        ''' Each Ext property is filled independently; the class does not require the Ext block to
        ''' be complete or empty as a whole.
        ''' </summary>
        Public Property PaisExt() As String
            Get
                Return Me.paisExtField
            End Get
            Set
                Me.paisExtField = value
            End Set
        End Property

        Public Property EstadoExt() As String
            Get
                Return Me.estadoExtField
            End Get
            Set
                Me.estadoExtField = value
            End Set
        End Property

        Public Property CiudadExt() As String
            Get
                Return Me.ciudadExtField
            End Get
            Set
                Me.ciudadExtField = value
            End Set
        End Property

        Public Property ColoniaExt() As String
            Get
                Return Me.coloniaExtField
            End Get
            Set
                Me.coloniaExtField = value
            End Set
        End Property

        Public Property CalleExt() As String
            Get
                Return Me.calleExtField
            End Get
            Set
                Me.calleExtField = value
            End Set
        End Property

        Public Property NumeroExteriorExt() As String
            Get
                Return Me.numeroExteriorExtField
            End Get
            Set
                Me.numeroExteriorExtField = value
            End Set
        End Property

        Public Property NumeroInteriorExt() As String
            Get
                Return Me.numeroInteriorExtField
            End Get
            Set
                Me.numeroInteriorExtField = value
            End Set
        End Property

        Public Property CodigoPostalExt() As String
            Get
                Return Me.codigoPostalExtField
            End Get
            Set
                Me.codigoPostalExtField = value
            End Set
        End Property

        Public Property ClavePais() As String
            Get
                Return Me.clavePaisField
            End Get
            Set
                Me.clavePaisField = value
            End Set
        End Property

        Public Property NumeroTelefono() As String
            Get
                Return Me.numeroTelefonoField
            End Get
            Set
                Me.numeroTelefonoField = value
            End Set
        End Property

        ''' <summary>
        ''' Last header property. No format is enforced on this or any other value; the text is
        ''' stored exactly as received.
        ''' </summary>
        Public Property CorreoElectronico() As String
            Get
                Return Me.correoElectronicoField
            End Get
            Set
                Me.correoElectronicoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One detail row of the report, again holding only strings with no checks in its accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34230"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.Galnodor.com/Antilavado")> _
    Public Class clsReporteDet

        Private empresaField As String

        Private rFCField As String

        Private cPSucursalField As String

        ''' <summary>
        ''' Cantidad is a String even though it holds a count-like value. Arithmetic needs an
        ''' explicit conversion by the caller.
        ''' </summary>
        Private cantidadField As String

        Private dblTotalField As String

        Private datFechaAltaField As String

        Private instrumentoMonetarioField As String

        Private monedaField As String

        Private tipoOperacionField As String

        Public Property Empresa() As String
            Get
                Return Me.empresaField
            End Get
            Set
                Me.empresaField = value
            End Set
        End Property

        Public Property RFC() As String
            Get
                Return Me.rFCField
            End Get
            Set
                Me.rFCField = value
            End Set
        End Property

        Public Property CPSucursal() As String
            Get
                Return Me.cPSucursalField
            End Get
            Set
                Me.cPSucursalField = value
            End Set
        End Property

        Public Property Cantidad() As String
            Get
                Return Me.cantidadField
            End Get
            Set
                Me.cantidadField = value
            End Set
        End Property

        ''' <summary>
        ''' Despite the dbl prefix, the value is kept as text exactly as it appears in the response.
        ''' Numeric conversion happens outside this class.
        ''' </summary>
        Public Property dblTotal() As String
            Get
                Return Me.dblTotalField
            End Get
            Set
                Me.dblTotalField = value
            End Set
        End Property

        ''' <summary>
        ''' Despite the dat prefix, this is stored as a String. The element name the serializer
        ''' expects is datFechaAlta, prefix included.
        ''' </summary>
        Public Property datFechaAlta() As String
            Get
                Return Me.datFechaAltaField
            End Get
            Set
                Me.datFechaAltaField = value
            End Set
        End Property

        Public Property InstrumentoMonetario() As String
            Get
                Return Me.instrumentoMonetarioField
            End Get
            Set
                Me.instrumentoMonetarioField = value
            End Set
        End Property

        Public Property Moneda() As String
            Get
                Return Me.monedaField
            End Get
            Set
                Me.monedaField = value
            End Set
        End Property

        Public Property TipoOperacion() As String
            Get
                Return Me.tipoOperacionField
            End Get
            Set
                Me.tipoOperacionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for EstaActivoAsync. It keeps the raw results array and exposes the
    ''' first element as Result.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")> _
    Public Class EstaActivoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly, such as the client's callback, can build these
        ''' args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading Result before checking Error or Cancelled will throw if the call did not
        ''' succeed.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' AsyncCompletedEventArgs throws InvalidOperationException when the call was
                ' cancelled and TargetInvocationException wrapping Error when it failed. Only a
                ' successful call reaches the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Typed completion data for ReporteAntilavadoAsync, built the same way as
    ''' EstaActivoCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ReporteAntilavadoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Gives handlers the clsReporte from the first results element, after the same error and
        ''' cancellation check.
        ''' </summary>
        Public ReadOnly Property Result() As clsReporte
            Get
                Me.RaiseExceptionIfNecessary
                ' Runs only after RaiseExceptionIfNecessary has returned normally, so the results
                ' array comes from a completed response.
                Return CType(Me.results(0), clsReporte)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Signature that handlers of EstaActivoCompleted must match. The sender is the client instance
    ''' that made the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")> _
    Public Delegate Sub EstaActivoCompletedEventHandler(ByVal sender As Object, ByVal e As EstaActivoCompletedEventArgs)

    ''' <summary>
    ''' Signature that handlers of ReporteAntilavadoCompleted must match. e.UserState returns the
    ''' token passed to ReporteAntilavadoAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.33440")> _
    Public Delegate Sub ReporteAntilavadoCompletedEventHandler(ByVal sender As Object, ByVal e As ReporteAntilavadoCompletedEventArgs)
End Namespace
