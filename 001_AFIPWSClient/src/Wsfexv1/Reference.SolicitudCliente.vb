' Holds an outgoing export request and a SOAP client for the service that receives it.
' ClsFEXRequest is a property bag that XmlSerializer writes in a fixed element order under one XML
' namespace, and it raises PropertyChanged on every assignment. ServiceSoapClient gets its channel
' handling from ClientBase and passes each service operation, in a blocking form and a
' Task-returning form, straight to that channel with no logic of its own. A caller fills a
' ClsFEXRequest, pairs it with an authentication object and passes both to FEXAuthorize or
' FEXAuthorizeAsync. Most other operations take only the authentication object, and a few also
' take one or two scalar arguments.
Option Strict On
Option Explicit On


Namespace Wsfexv1
    
    ''' <summary>
    ''' XmlType qualifies every element of this class with the namespace URI given here, so the
    ''' receiving side must expect exactly that URI or it will not recognise the payload.
    ''' DebuggerStepThrough makes the debugger step over the property accessors below instead of
    ''' into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Value-type fields such as this Long start at zero and have no companion flag to suppress
        ''' them, so they are always serialized; an Id that is never set goes out as 0 rather than
        ''' being left out.
        ''' </summary>
        Private idField As Long
        
        ''' <summary>
        ''' The date is kept as plain text, so nothing here converts, formats or checks it; whatever
        ''' string the caller assigns is sent as it is.
        ''' </summary>
        Private fecha_cbteField As String
        
        ''' <summary>
        ''' Short holds -32768 to 32767; under Option Strict a caller holding an Integer code must
        ''' convert it explicitly, and CShort throws OverflowException for anything outside that
        ''' range.
        ''' </summary>
        Private cbte_TipoField As Short
        
        Private punto_vtaField As Integer
        
        Private cbte_nroField As Long
        
        Private tipo_expoField As Short
        
        Private permiso_existenteField As String
        
        ''' <summary>
        ''' Array fields start as Nothing; XmlSerializer leaves a Nothing array out of the XML, but
        ''' an empty array still produces an empty wrapper element, so the two are not the same on
        ''' the wire.
        ''' </summary>
        Private permisosField() As Permiso
        
        Private dst_cmpField As Short
        
        Private clienteField As String
        
        ''' <summary>
        ''' A Long keeps only the numeric value, so an identifier typed with leading zeros loses
        ''' them, and 0 is sent when it is unset.
        ''' </summary>
        Private cuit_pais_clienteField As Long
        
        Private domicilio_clienteField As String
        
        Private id_impositivoField As String
        
        Private moneda_IdField As String
        
        ''' <summary>
        ''' Decimal avoids binary rounding, and XmlSerializer writes it culture-invariantly, so
        ''' 1234.5 is sent as "1234.5" with a dot whatever the machine's regional settings.
        ''' </summary>
        Private moneda_ctzField As Decimal
        
        Private obs_comercialesField As String
        
        ''' <summary>
        ''' Same Decimal handling as the rate above; the class never recomputes this total from the
        ''' items, so keeping the two consistent is up to the caller.
        ''' </summary>
        Private imp_totalField As Decimal
        
        Private obsField As String
        
        ''' <summary>
        ''' A Nothing array is omitted from the XML, as with the other array fields.
        ''' </summary>
        Private cmps_asocField() As Cmp_asoc
        
        Private forma_pagoField As String
        
        Private incotermsField As String
        
        Private incoterms_DsField As String
        
        Private idioma_cbteField As Short
        
        ''' <summary>
        ''' The item lines are serialized in array index order, so the order the caller builds is
        ''' the order the server receives.
        ''' </summary>
        Private itemsField() As Item
        
        Private opcionalesField() As Opcional
        
        Private fecha_pagoField As String
        
        Private actividadesField() As Actividad
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As Long
            Get
                ' Getters return the stored field with no defaulting, so an unset string reads
                ' back as Nothing.
                Return Me.idField
            End Get
            Set
                ' Setters store the value without validation, so Nothing, negative numbers or
                ' out-of-range codes are accepted here and only rejected, if at all, by the
                ' server.
                Me.idField = value
                ' The event fires on every assignment, even when the new value equals the old one;
                ' the name passed must match the property name exactly, or bound listeners will
                ' not refresh that member.
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Fecha_cbte() As String
            Get
                ' The Order values on these properties fix the element sequence from 0 for Id up
                ' to 26 for Actividades. Once any member has an Order, XmlSerializer requires one
                ' on every serialized member, so a new property needs its own unused number or
                ' serialization fails.
                Return Me.fecha_cbteField
            End Get
            Set
                Me.fecha_cbteField = value
                Me.RaisePropertyChanged("Fecha_cbte")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Cbte_Tipo() As Short
            Get
                ' Returned as a Short, so comparing it with Integer constants widens implicitly
                ' and needs no cast.
                Return Me.cbte_TipoField
            End Get
            Set
                ' Assigning a Short stores it directly; storing 0 here cannot be told apart from
                ' never having set it.
                Me.cbte_TipoField = value
                Me.RaisePropertyChanged("Cbte_Tipo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Punto_vta() As Integer
            Get
                Return Me.punto_vtaField
            End Get
            Set
                Me.punto_vtaField = value
                Me.RaisePropertyChanged("Punto_vta")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Cbte_nro() As Long
            Get
                Return Me.cbte_nroField
            End Get
            Set
                Me.cbte_nroField = value
                Me.RaisePropertyChanged("Cbte_nro")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Tipo_expo() As Short
            Get
                Return Me.tipo_expoField
            End Get
            Set
                Me.tipo_expoField = value
                Me.RaisePropertyChanged("Tipo_expo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Permiso_existente() As String
            Get
                ' String properties serialize as Nothing → element omitted and "" → empty element;
                ' a caller that needs the element present must assign at least an empty string.
                Return Me.permiso_existenteField
            End Get
            Set
                Me.permiso_existenteField = value
                Me.RaisePropertyChanged("Permiso_existente")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=7)>  _
        Public Property Permisos() As Permiso()
            Get
                ' XmlArray writes a wrapper element named after the property, containing one child
                ' element per Permiso in index order.
                Return Me.permisosField
            End Get
            Set
                ' The array is stored by reference, so later changes to its elements are seen by
                ' this request but raise no PropertyChanged; only replacing the whole array does.
                Me.permisosField = value
                Me.RaisePropertyChanged("Permisos")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Dst_cmp() As Short
            Get
                Return Me.dst_cmpField
            End Get
            Set
                ' Same Short range rule as the other Short members; the value is sent as a bare
                ' number.
                Me.dst_cmpField = value
                Me.RaisePropertyChanged("Dst_cmp")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Cliente() As String
            Get
                Return Me.clienteField
            End Get
            Set
                ' Free text goes out as given; XmlSerializer escapes characters such as & and < in
                ' element content, so the caller does not need to.
                Me.clienteField = value
                Me.RaisePropertyChanged("Cliente")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Cuit_pais_cliente() As Long
            Get
                Return Me.cuit_pais_clienteField
            End Get
            Set
                ' Same Long handling as Id: the number is written without leading zeros or
                ' separators.
                Me.cuit_pais_clienteField = value
                Me.RaisePropertyChanged("Cuit_pais_cliente")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Domicilio_cliente() As String
            Get
                Return Me.domicilio_clienteField
            End Get
            Set
                Me.domicilio_clienteField = value
                Me.RaisePropertyChanged("Domicilio_cliente")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Id_impositivo() As String
            Get
                Return Me.id_impositivoField
            End Get
            Set
                Me.id_impositivoField = value
                Me.RaisePropertyChanged("Id_impositivo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property Moneda_Id() As String
            Get
                Return Me.moneda_IdField
            End Get
            Set
                ' Stored as text and not checked against any list, so a wrong identifier is only
                ' detected by the server.
                Me.moneda_IdField = value
                Me.RaisePropertyChanged("Moneda_Id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property Moneda_ctz() As Decimal
            Get
                Return Me.moneda_ctzField
            End Get
            Set
                ' This Decimal is sent with invariant formatting, as described at the field; the
                ' class does not multiply it into Imp_total or any other amount.
                Me.moneda_ctzField = value
                Me.RaisePropertyChanged("Moneda_ctz")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Obs_comerciales() As String
            Get
                Return Me.obs_comercialesField
            End Get
            Set
                Me.obs_comercialesField = value
                Me.RaisePropertyChanged("Obs_comerciales")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property Imp_total() As Decimal
            Get
                Return Me.imp_totalField
            End Get
            Set
                ' The total is sent as assigned; the class never adds up the item lines, so a
                ' mismatch with Items passes through unchanged.
                Me.imp_totalField = value
                Me.RaisePropertyChanged("Imp_total")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property Obs() As String
            Get
                Return Me.obsField
            End Get
            Set
                Me.obsField = value
                Me.RaisePropertyChanged("Obs")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=18)>  _
        Public Property Cmps_asoc() As Cmp_asoc()
            Get
                Return Me.cmps_asocField
            End Get
            Set
                ' Same wrapper-element rule as Permisos; assigning Nothing removes the whole
                ' Cmps_asoc element from the next serialization.
                Me.cmps_asocField = value
                Me.RaisePropertyChanged("Cmps_asoc")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property Forma_pago() As String
            Get
                Return Me.forma_pagoField
            End Get
            Set
                Me.forma_pagoField = value
                Me.RaisePropertyChanged("Forma_pago")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property Incoterms() As String
            Get
                Return Me.incotermsField
            End Get
            Set
                Me.incotermsField = value
                Me.RaisePropertyChanged("Incoterms")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property Incoterms_Ds() As String
            Get
                Return Me.incoterms_DsField
            End Get
            Set
                Me.incoterms_DsField = value
                Me.RaisePropertyChanged("Incoterms_Ds")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property Idioma_cbte() As Short
            Get
                Return Me.idioma_cbteField
            End Get
            Set
                ' Short code, sent as a number with no check against the values the service
                ' accepts.
                Me.idioma_cbteField = value
                Me.RaisePropertyChanged("Idioma_cbte")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=23)>  _
        Public Property Items() As Item()
            Get
                Return Me.itemsField
            End Get
            Set
                ' Replacing the array raises the event once, however many items the new array
                ' holds.
                Me.itemsField = value
                Me.RaisePropertyChanged("Items")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=24)>  _
        Public Property Opcionales() As Opcional()
            Get
                Return Me.opcionalesField
            End Get
            Set
                ' Same array rules as the other collections: Nothing is omitted and an empty array
                ' is sent as an empty wrapper.
                Me.opcionalesField = value
                Me.RaisePropertyChanged("Opcionales")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property Fecha_pago() As String
            Get
                Return Me.fecha_pagoField
            End Get
            Set
                ' Text date like Fecha_cbte; the class does not compare the two dates with each
                ' other.
                Me.fecha_pagoField = value
                Me.RaisePropertyChanged("Fecha_pago")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=26)>  _
        Public Property Actividades() As Actividad()
            Get
                Return Me.actividadesField
            End Get
            Set
                ' Highest Order (26), so this is the last element written; a member added after it
                ' needs 27 or more.
                Me.actividadesField = value
                Me.RaisePropertyChanged("Actividades")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run on the thread that performs the assignment, before the setter returns.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that derived classes can raise the event for their own members; in VB,
        ''' RaiseEvent with no subscribers does nothing, so setters work when no listener is
        ''' attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is created on every call, and the sender is always
            ' this instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of Global.AFIPWSClient.Wsfexv1.ServiceSoap)
        Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap
        
        ''' <summary>
        ''' Reads the one endpoint configured for the ServiceSoap contract from the application
        ''' configuration; ClientBase throws InvalidOperationException if none or more than one
        ''' matches.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Chooses the configured endpoint by its name, which makes this the constructor to use
        ''' when the configuration lists several endpoints for the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviours from the named configuration but replaces its address with
        ''' this string; a malformed URI throws while the client is being built.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but with an EndpointAddress the caller has already built,
        ''' which can also carry identity or headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: the binding and address come entirely from code, which
        ''' suits hosts without application configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Every operation forwards to Channel, which ClientBase opens on first use. SOAP faults
        ''' reach the caller as FaultException; transport errors come as CommunicationException or
        ''' TimeoutException and can leave the client Faulted, in which case it should be aborted
        ''' and a new one created.
        ''' </summary>
        Public Function FEXAuthorize(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponseAuthorize Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXAuthorize
            Return MyBase.Channel.FEXAuthorize(Auth, Cmp)
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task without awaiting it, so most errors appear when the caller
        ''' awaits the task rather than at this call.
        ''' </summary>
        Public Function FEXAuthorizeAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponseAuthorize) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXAuthorizeAsync
            Return MyBase.Channel.FEXAuthorizeAsync(Auth, Cmp)
        End Function
        
        ''' <summary>
        ''' Takes a ClsFEXGetCMP query object in place of the full ClsFEXRequest used by
        ''' FEXAuthorize, so only the lookup fields need to be filled.
        ''' </summary>
        Public Function FEXGetCMP(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXGetCMP) As Global.AFIPWSClient.Wsfexv1.FEXGetCMPResponse Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetCMP
            Return MyBase.Channel.FEXGetCMP(Auth, Cmp)
        End Function
        
        Public Function FEXGetCMPAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXGetCMP) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXGetCMPResponse) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetCMPAsync
            Return MyBase.Channel.FEXGetCMPAsync(Auth, Cmp)
        End Function
        
        ''' <summary>
        ''' This and the other FEXGetPARAM operations need only the authentication object and return
        ''' the service's lookup data in their own response types.
        ''' </summary>
        Public Function FEXGetPARAM_Cbte_Tipo(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Cbte_Tipo Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Cbte_Tipo
            Return MyBase.Channel.FEXGetPARAM_Cbte_Tipo(Auth)
        End Function
        
        Public Function FEXGetPARAM_Cbte_TipoAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Cbte_Tipo) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Cbte_TipoAsync
            Return MyBase.Channel.FEXGetPARAM_Cbte_TipoAsync(Auth)
        End Function
        
        ''' <summary>
        ''' Blocking call, so the calling thread waits for the whole round trip; use the Async twin
        ''' on UI threads.
        ''' </summary>
        Public Function FEXGetPARAM_Tipo_Expo(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Tex Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Tipo_Expo
            Return MyBase.Channel.FEXGetPARAM_Tipo_Expo(Auth)
        End Function
        
        Public Function FEXGetPARAM_Tipo_ExpoAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Tex) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Tipo_ExpoAsync
            Return MyBase.Channel.FEXGetPARAM_Tipo_ExpoAsync(Auth)
        End Function
        
        ''' <summary>
        ''' Lookup call that takes only the authentication object, like the other FEXGetPARAM
        ''' operations.
        ''' </summary>
        Public Function FEXGetPARAM_Incoterms(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Inc Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Incoterms
            Return MyBase.Channel.FEXGetPARAM_Incoterms(Auth)
        End Function
        
        Public Function FEXGetPARAM_IncotermsAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Inc) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_IncotermsAsync
            Return MyBase.Channel.FEXGetPARAM_IncotermsAsync(Auth)
        End Function
        
        Public Function FEXGetPARAM_Idiomas(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Idi Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Idiomas
            Return MyBase.Channel.FEXGetPARAM_Idiomas(Auth)
        End Function
        
        Public Function FEXGetPARAM_IdiomasAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Idi) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_IdiomasAsync
            Return MyBase.Channel.FEXGetPARAM_IdiomasAsync(Auth)
        End Function
        
        ''' <summary>
        ''' Forwards only the authentication object, like the neighbouring lookups.
        ''' </summary>
        Public Function FEXGetPARAM_UMed(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Umed Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_UMed
            Return MyBase.Channel.FEXGetPARAM_UMed(Auth)
        End Function
        
        Public Function FEXGetPARAM_UMedAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Umed) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_UMedAsync
            Return MyBase.Channel.FEXGetPARAM_UMedAsync(Auth)
        End Function
        
        Public Function FEXGetPARAM_DST_pais(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_pais Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_DST_pais
            Return MyBase.Channel.FEXGetPARAM_DST_pais(Auth)
        End Function
        
        Public Function FEXGetPARAM_DST_paisAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_pais) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_DST_paisAsync
            Return MyBase.Channel.FEXGetPARAM_DST_paisAsync(Auth)
        End Function
        
        ''' <summary>
        ''' Returns a FEXResponse_DST_cuit, separate from the FEXResponse_DST_pais of the call
        ''' above, so callers cannot use one response type for both.
        ''' </summary>
        Public Function FEXGetPARAM_DST_CUIT(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_cuit Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_DST_CUIT
            Return MyBase.Channel.FEXGetPARAM_DST_CUIT(Auth)
        End Function
        
        Public Function FEXGetPARAM_DST_CUITAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_cuit) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_DST_CUITAsync
            Return MyBase.Channel.FEXGetPARAM_DST_CUITAsync(Auth)
        End Function
        
        Public Function FEXGetPARAM_MON(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_MON
            Return MyBase.Channel.FEXGetPARAM_MON(Auth)
        End Function
        
        Public Function FEXGetPARAM_MONAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_MONAsync
            Return MyBase.Channel.FEXGetPARAM_MONAsync(Auth)
        End Function
        
        ''' <summary>
        ''' The date is passed as text with no formatting applied here, so the caller must supply it
        ''' in the form the server expects.
        ''' </summary>
        Public Function FEXGetPARAM_MON_CON_COTIZACION(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Fecha_CTZ As String) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon_CON_COTIZACION Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_MON_CON_COTIZACION
            Return MyBase.Channel.FEXGetPARAM_MON_CON_COTIZACION(Auth, Fecha_CTZ)
        End Function
        
        Public Function FEXGetPARAM_MON_CON_COTIZACIONAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Fecha_CTZ As String) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon_CON_COTIZACION) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_MON_CON_COTIZACIONAsync
            Return MyBase.Channel.FEXGetPARAM_MON_CON_COTIZACIONAsync(Auth, Fecha_CTZ)
        End Function
        
        ''' <summary>
        ''' Takes a ClsFEX_LastCMP, not a ClsFEXAuthRequest, so the authentication object the other
        ''' calls share cannot be passed here directly.
        ''' </summary>
        Public Function FEXGetLast_CMP(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEX_LastCMP) As Global.AFIPWSClient.Wsfexv1.FEXResponseLast_CMP Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetLast_CMP
            Return MyBase.Channel.FEXGetLast_CMP(Auth)
        End Function
        
        Public Function FEXGetLast_CMPAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEX_LastCMP) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponseLast_CMP) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetLast_CMPAsync
            Return MyBase.Channel.FEXGetLast_CMPAsync(Auth)
        End Function
        
        ''' <summary>
        ''' The one operation with no arguments at all, so it can check that the service is
        ''' reachable before any credentials exist.
        ''' </summary>
        Public Function FEXDummy() As Global.AFIPWSClient.Wsfexv1.DummyResponse Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXDummy
            Return MyBase.Channel.FEXDummy
        End Function
        
        ''' <summary>
        ''' Task form of the no-argument check; awaiting it brings up any connection error.
        ''' </summary>
        Public Function FEXDummyAsync() As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.DummyResponse) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXDummyAsync
            Return MyBase.Channel.FEXDummyAsync
        End Function
        
        ''' <summary>
        ''' Mon_id is forwarded as given; an unknown identifier is reported in the response or as a
        ''' fault, not checked here.
        ''' </summary>
        Public Function FEXGetPARAM_Ctz(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Mon_id As String) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Ctz Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Ctz
            Return MyBase.Channel.FEXGetPARAM_Ctz(Auth, Mon_id)
        End Function
        
        Public Function FEXGetPARAM_CtzAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Mon_id As String) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Ctz) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_CtzAsync
            Return MyBase.Channel.FEXGetPARAM_CtzAsync(Auth, Mon_id)
        End Function
        
        ''' <summary>
        ''' Needs only authentication; the result comes back in a FEXResponse_LastID.
        ''' </summary>
        Public Function FEXGetLast_ID(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_LastID Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetLast_ID
            Return MyBase.Channel.FEXGetLast_ID(Auth)
        End Function
        
        Public Function FEXGetLast_IDAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_LastID) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetLast_IDAsync
            Return MyBase.Channel.FEXGetLast_IDAsync(Auth)
        End Function
        
        ''' <summary>
        ''' Lookup call with only the authentication object, forwarded unchanged.
        ''' </summary>
        Public Function FEXGetPARAM_PtoVenta(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_PtoVenta Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_PtoVenta
            Return MyBase.Channel.FEXGetPARAM_PtoVenta(Auth)
        End Function
        
        Public Function FEXGetPARAM_PtoVentaAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_PtoVenta) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_PtoVentaAsync
            Return MyBase.Channel.FEXGetPARAM_PtoVentaAsync(Auth)
        End Function
        
        ''' <summary>
        ''' Dst_merc is an Integer while the request's Dst_cmp is a Short, so passing that Short
        ''' here widens implicitly, but the reverse needs an explicit conversion under Option
        ''' Strict.
        ''' </summary>
        Public Function FEXCheck_Permiso(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal ID_Permiso As String, ByVal Dst_merc As Integer) As Global.AFIPWSClient.Wsfexv1.FEXResponse_CheckPermiso Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXCheck_Permiso
            Return MyBase.Channel.FEXCheck_Permiso(Auth, ID_Permiso, Dst_merc)
        End Function
        
        ''' <summary>
        ''' Task form of the permit check, with the same arguments forwarded unchanged.
        ''' </summary>
        Public Function FEXCheck_PermisoAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal ID_Permiso As String, ByVal Dst_merc As Integer) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_CheckPermiso) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXCheck_PermisoAsync
            Return MyBase.Channel.FEXCheck_PermisoAsync(Auth, ID_Permiso, Dst_merc)
        End Function
        
        ''' <summary>
        ''' Lookup call returning FEXResponse_Opc, forwarded with only the authentication object.
        ''' </summary>
        Public Function FEXGetPARAM_Opcionales(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Opc Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Opcionales
            Return MyBase.Channel.FEXGetPARAM_Opcionales(Auth)
        End Function
        
        Public Function FEXGetPARAM_OpcionalesAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Opc) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_OpcionalesAsync
            Return MyBase.Channel.FEXGetPARAM_OpcionalesAsync(Auth)
        End Function
        
        ''' <summary>
        ''' Forwards only the authentication object; the result comes back as a
        ''' FEXResponse_Actividades.
        ''' </summary>
        Public Function FEXGetPARAM_Actividades(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Actividades Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_Actividades
            Return MyBase.Channel.FEXGetPARAM_Actividades(Auth)
        End Function
        
        ''' <summary>
        ''' Task form of the last lookup; as with every Async member, the client must not be closed
        ''' or disposed until the task has completed.
        ''' </summary>
        Public Function FEXGetPARAM_ActividadesAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Actividades) Implements Global.AFIPWSClient.Wsfexv1.ServiceSoap.FEXGetPARAM_ActividadesAsync
            Return MyBase.Channel.FEXGetPARAM_ActividadesAsync(Auth)
        End Function
    End Class
End Namespace
