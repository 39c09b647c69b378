' Defines the request and response message classes that the DataContract serializer reads and
' writes as XML. The messages are a lookup keyed by three numbers, a request that pairs one header
' object with an array of detail rows, and several responses that carry a result together with
' Errors and Events arrays. Each class keeps its values in private fields behind properties. A
' setter stores a value only when it differs from the current one, then announces the change
' through the class's own RaisePropertyChanged helper. The attributes fix element names, the
' shared XML namespace, which elements must be present and their order. ExtensionData keeps
' unknown elements so they survive a read-and-write round trip, and Option Strict Off allows late
' binding and implicit narrowing conversions in this file.
Option Strict Off
Option Explicit On

Namespace Wsfev1
    
    ''' <summary>
    ''' Lookup request whose three members are all IsRequired, so reading XML that lacks any of them
    ''' throws a SerializationException. Because they are value types that emit defaults, an unset
    ''' member is still written, as 0. CbteTipo has no Order and is written first, followed by
    ''' CbteNro (Order 1) and PtoVta (Order 2).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECompConsultaReq", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FECompConsultaReq
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds incoming elements that match no member of this class, and the serializer writes
        ''' them back out when the object is serialized again. NonSerialized keeps this field out of
        ''' formatter-based serialization, which SerializableAttribute would otherwise apply to
        ''' every field.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Starts at 0, and that 0 is what gets sent if the property is never assigned.
        ''' </summary>
        Private CbteTipoField As Integer
        
        ''' <summary>
        ''' Long holds 64-bit values, so numbers above 2147483647 fit here, unlike the Integer
        ''' fields beside it.
        ''' </summary>
        Private CbteNroField As Long
        
        Private PtoVtaField As Integer
        
        '''<summary>
        '''Campos de extensión de datos para el serializador.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property CbteTipo() As Integer
            Get
                Return Me.CbteTipoField
            End Get
            Set
                ' Integer Equals compares by value, so assigning 6 over an existing 6 stores
                ' nothing and raises no event. Only a real change notifies listeners.
                If (Me.CbteTipoField.Equals(value) <> true) Then
                    Me.CbteTipoField = value
                    Me.RaisePropertyChanged("CbteTipo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places this element after CbteTipo, whose Order is unset, and before PtoVta.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Public Property CbteNro() As Long
            Get
                Return Me.CbteNroField
            End Get
            Set
                If (Me.CbteNroField.Equals(value) <> true) Then
                    Me.CbteNroField = value
                    Me.RaisePropertyChanged("CbteNro")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property PtoVta() As Integer
            Get
                Return Me.PtoVtaField
            End Get
            Set
                If (Me.PtoVtaField.Equals(value) <> true) Then
                    Me.PtoVtaField = value
                    Me.RaisePropertyChanged("PtoVta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' VB keeps the handlers for this event in the hidden PropertyChangedEvent field, which
        ''' RaisePropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that derived classes can notify for their own members. The name is passed
        ''' on unchecked, so a misspelled name reaches listeners as given.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate to a local before the test, so a handler removed on another
            ' thread between the test and the call cannot leave a Nothing to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and no event arguments are allocated.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Response wrapping one FECompConsResponse with Errors and Events. None of these is required
    ''' and Nothing values are omitted, so an XML reply that contains only errors still
    ''' deserializes, with ResultGet left as Nothing. Callers must test ResultGet before reading it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECompConsultaResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FECompConsultaResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept a stream that lacks this field
        ''' instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField As FECompConsResponse
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        '''<summary>
        '''Campos de extensión de datos para el serializador.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue false means a Nothing result produces no element at all, rather than an
        ''' element marked nil.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As FECompConsResponse
            Get
                Return Me.ResultGetField
            End Get
            Set
                ' For a class-typed value the test is identity. Assigning a different object with
                ' identical contents still raises the event, while assigning the same instance
                ' again does not.
                If (Object.ReferenceEquals(Me.ResultGetField, value) <> true) Then
                    Me.ResultGetField = value
                    Me.RaisePropertyChanged("ResultGet")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Errors() As Err()
            Get
                Return Me.ErrorsField
            End Get
            Set
                ' Only replacing the whole array counts as a change. Writing Errors(0) = x mutates
                ' the existing array in place, so no event is raised.
                If (Object.ReferenceEquals(Me.ErrorsField, value) <> true) Then
                    Me.ErrorsField = value
                    Me.RaisePropertyChanged("Errors")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Events() As Evt()
            Get
                Return Me.EventsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EventsField, value) <> true) Then
                    Me.EventsField = value
                    Me.RaisePropertyChanged("Events")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Request made of one header and an array of detail rows. Both members lack an Order, so the
    ''' serializer sorts them by name and writes FeCabReq before FeDetReq. Neither is required, and
    ''' a Nothing value for either is simply left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEARequest", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FECAEARequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FeCabReqField As FECAEACabRequest
        
        ''' <summary>
        ''' The array length sets how many detail elements are written. An empty array is still
        ''' written as an empty element, while Nothing writes nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FeDetReqField() As FECAEADetRequest
        
        '''<summary>
        '''Campos de extensión de datos para el serializador.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property FeCabReq() As FECAEACabRequest
            Get
                Return Me.FeCabReqField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FeCabReqField, value) <> true) Then
                    Me.FeCabReqField = value
                    Me.RaisePropertyChanged("FeCabReq")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property FeDetReq() As FECAEADetRequest()
            Get
                Return Me.FeDetReqField
            End Get
            Set
                ' Changing an element inside the array raises no event; only assigning a new array
                ' reference does.
                If (Object.ReferenceEquals(Me.FeDetReqField, value) <> true) Then
                    Me.FeDetReqField = value
                    Me.RaisePropertyChanged("FeDetReq")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Response that pairs a header with an array of detail results, then Events and Errors. The
    ''' two unordered members come first by name (FeCabResp, then FeDetResp), followed by Events at
    ''' Order 2 and Errors at Order 3. That is the opposite of the Errors-then-Events order in the
    ''' other responses here. The serializer expects elements in this order when reading, so an
    ''' element arriving out of place is not assigned to its member and can end up only in
    ''' ExtensionData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEAResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FECAEAResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FeCabRespField As FECAEACabResponse
        
        ''' <summary>
        ''' One entry per detail result, in the order the elements appear in the XML; Nothing when
        ''' the element is absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FeDetRespField() As FECAEADetResponse
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        '''<summary>
        '''Campos de extensión de datos para el serializador.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property FeCabResp() As FECAEACabResponse
            Get
                Return Me.FeCabRespField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FeCabRespField, value) <> true) Then
                    Me.FeCabRespField = value
                    Me.RaisePropertyChanged("FeCabResp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property FeDetResp() As FECAEADetResponse()
            Get
                Return Me.FeDetRespField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FeDetRespField, value) <> true) Then
                    Me.FeDetRespField = value
                    Me.RaisePropertyChanged("FeDetResp")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2, with no member at Order 1, is valid because only the relative order matters.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Events() As Evt()
            Get
                Return Me.EventsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EventsField, value) <> true) Then
                    Me.EventsField = value
                    Me.RaisePropertyChanged("Events")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 makes Errors the last element of this message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property Errors() As Err()
            Get
                Return Me.ErrorsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorsField, value) <> true) Then
                    Me.ErrorsField = value
                    Me.RaisePropertyChanged("Errors")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification pattern as the other classes. Each class has its own copy, so a
        ''' handler subscribed on one object hears only that object's changes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Response that wraps a single FECAEAGet in ResultGet next to Errors and Events, all optional
    ''' and ordered ResultGet, Errors (1), Events (2). A reply carrying only errors leaves ResultGet
    ''' as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEAGetResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FECAEAGetResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField As FECAEAGet
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        '''<summary>
        '''Campos de extensión de datos para el serializador.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As FECAEAGet
            Get
                Return Me.ResultGetField
            End Get
            Set
                ' Identity test again: the event fires when a different FECAEAGet instance is
                ' assigned, even if its fields are equal.
                If (Object.ReferenceEquals(Me.ResultGetField, value) <> true) Then
                    Me.ResultGetField = value
                    Me.RaisePropertyChanged("ResultGet")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Errors() As Err()
            Get
                Return Me.ErrorsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorsField, value) <> true) Then
                    Me.ErrorsField = value
                    Me.RaisePropertyChanged("Errors")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Events() As Evt()
            Get
                Return Me.EventsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EventsField, value) <> true) Then
                    Me.EventsField = value
                    Me.RaisePropertyChanged("Events")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Result record with two required numbers, Periodo and Orden, and optional text and array
    ''' members. The unordered CAEA and Periodo are sorted by name and come first. Orden follows at
    ''' Order 2, then the four date strings at 3 to 6 and Observaciones at 7.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEAGet", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FECAEAGet
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Stored exactly as received; nothing in this class checks its length or content.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAEAField As String
        
        ''' <summary>
        ''' Required value. A missing Periodo element makes deserialization throw, while a present 0
        ''' is accepted as is.
        ''' </summary>
        Private PeriodoField As Integer
        
        ''' <summary>
        ''' Short limits Orden to -32768 through 32767, so an incoming value outside that range
        ''' fails to deserialize instead of being truncated.
        ''' </summary>
        Private OrdenField As Short
        
        ''' <summary>
        ''' The date members are kept as plain strings. Nothing here parses or validates them, so
        ''' whatever format arrives is what callers receive.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchVigDesdeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchVigHastaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchTopeInfField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchProcesoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObservacionesField() As Obs
        
        '''<summary>
        '''Campos de extensión de datos para el serializador.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CAEA() As String
            Get
                Return Me.CAEAField
            End Get
            Set
                ' ReferenceEquals on strings compares instances, not text. A runtime-built "ABC"
                ' assigned over a different "ABC" instance raises the event, even though the text
                ' is unchanged.
                If (Object.ReferenceEquals(Me.CAEAField, value) <> true) Then
                    Me.CAEAField = value
                    Me.RaisePropertyChanged("CAEA")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired with the default Order puts Periodo right after CAEA and makes its absence in
        ''' XML an error.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Periodo() As Integer
            Get
                Return Me.PeriodoField
            End Get
            Set
                If (Me.PeriodoField.Equals(value) <> true) Then
                    Me.PeriodoField = value
                    Me.RaisePropertyChanged("Periodo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property Orden() As Short
            Get
                Return Me.OrdenField
            End Get
            Set
                If (Me.OrdenField.Equals(value) <> true) Then
                    Me.OrdenField = value
                    Me.RaisePropertyChanged("Orden")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional: when it is Nothing no element is written, and when the element is missing on
        ''' read the field stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property FchVigDesde() As String
            Get
                Return Me.FchVigDesdeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchVigDesdeField, value) <> true) Then
                    Me.FchVigDesdeField = value
                    Me.RaisePropertyChanged("FchVigDesde")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property FchVigHasta() As String
            Get
                Return Me.FchVigHastaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchVigHastaField, value) <> true) Then
                    Me.FchVigHastaField = value
                    Me.RaisePropertyChanged("FchVigHasta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property FchTopeInf() As String
            Get
                Return Me.FchTopeInfField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchTopeInfField, value) <> true) Then
                    Me.FchTopeInfField = value
                    Me.RaisePropertyChanged("FchTopeInf")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property FchProceso() As String
            Get
                Return Me.FchProcesoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchProcesoField, value) <> true) Then
                    Me.FchProcesoField = value
                    Me.RaisePropertyChanged("FchProceso")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Array of Obs entries placed last in the element. Nothing when absent, so check it before
        ''' iterating.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property Observaciones() As Obs()
            Get
                Return Me.ObservacionesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObservacionesField, value) <> true) Then
                    Me.ObservacionesField = value
                    Me.RaisePropertyChanged("Observaciones")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Response like FECAEAGetResponse, except that ResultGet is an array, so several FECAEASinMov
    ''' entries can arrive in one reply. ResultGet is written first, then Errors (1) and Events (2).
    ''' Any of the three may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEASinMovConsResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FECAEASinMovConsResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Holds every FECAEASinMov element in the order read. An empty ResultGet element yields an
        ''' empty array, while a missing one leaves Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField() As FECAEASinMov
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        '''<summary>
        '''Campos de extensión de datos para el serializador.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As FECAEASinMov()
            Get
                Return Me.ResultGetField
            End Get
            Set
                ' Replacing the array raises the event, but editing its entries in place does not,
                ' so listeners miss element-level changes.
                If (Object.ReferenceEquals(Me.ResultGetField, value) <> true) Then
                    Me.ResultGetField = value
                    Me.RaisePropertyChanged("ResultGet")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Errors() As Err()
            Get
                Return Me.ErrorsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorsField, value) <> true) Then
                    Me.ErrorsField = value
                    Me.RaisePropertyChanged("Errors")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Events() As Evt()
            Get
                Return Me.EventsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EventsField, value) <> true) Then
                    Me.EventsField = value
                    Me.RaisePropertyChanged("Events")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Notifies with the property name as given. Listeners on this object are called
        ''' synchronously on the thread that ran the setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
