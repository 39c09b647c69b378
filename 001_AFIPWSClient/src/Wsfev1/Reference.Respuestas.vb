' Declares the reply types that the data-contract serializer fills from the service's XML: Err,
' the FECabResponse and FEDetResponse bases with their known subtypes, FERegXReqResponse,
' DummyResponse and FERecuperaLastCbteResponse. Each class pairs a private backing field with a
' public property. The property's DataMember attribute sets whether its element must be present,
' whether a Nothing value is written, and where the element sits in the stream. Every setter
' stores a changed value and then calls the class's own RaisePropertyChanged, so a bound view
' refreshes. Elements the contract does not declare are kept in ExtensionData, so a wider reply
' still reads and can be written back unchanged.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace Wsfev1
    
    ''' <summary>
    ''' One error item, carried in the Errors arrays of FERegXReqResponse and
    ''' FERecuperaLastCbteResponse. Code must be present in the XML; Msg may be absent and then
    ''' stays Nothing. DebuggerStepThrough makes the debugger step over these accessors instead of
    ''' into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Err", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class Err
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds XML elements that this contract does not declare, so they survive a
        ''' read-then-write round trip. NonSerialized keeps the field out of the field-based
        ''' serialization that SerializableAttribute turns on.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private CodeField As Integer
        
        ''' <summary>
        ''' OptionalField lets field-based deserialization accept a stream that lacks this field
        ''' instead of failing. The data-contract path is governed separately by the DataMember
        ''' settings on the Msg property.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MsgField As String
        
        ''' <summary>
        ''' The serializer assigns this during reading and reads it back during writing. Clearing it
        ''' to Nothing drops any unknown elements on the next write.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired means deserialization throws a SerializationException when the Code element
        ''' is missing, rather than quietly leaving 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Code() As Integer
            Get
                Return Me.CodeField
            End Get
            Set
                ' Value comparison: setting Code to the value it already holds raises no event.
                ' Assigning 600 and then 600 again fires PropertyChanged once.
                If (Me.CodeField.Equals(value) <> true) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue:=false leaves the Msg element out entirely when the value is Nothing,
        ''' instead of writing a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Msg() As String
            Get
                Return Me.MsgField
            End Get
            Set
                ' ReferenceEquals compares identity, not text. Assigning a different String
                ' instance with the same characters still raises PropertyChanged, while assigning
                ' Nothing over Nothing does not.
                If (Object.ReferenceEquals(Me.MsgField, value) <> true) Then
                    Me.MsgField = value
                    Me.RaisePropertyChanged("Msg")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attached here are called by RaisePropertyChanged only after a setter has
        ''' actually replaced a value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared notification helper for every setter of this class. Each class below repeats the
        ''' same pattern with its own copy.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden delegate field VB creates for the event. Copying
            ' it to a local first means a handler removed on another thread between the check and
            ' the call cannot cause a NullReferenceException.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing, and the change passes silently.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Header shape for replies. The KnownType entries let the serializer accept an
    ''' FECAEACabResponse or FECAECabResponse wherever this type is declared, choosing the subtype
    ''' from the type marker in the XML.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECabResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECAEACabResponse)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECAECabResponse))>  _
    Public Class FECabResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Long, so a Cuit value above Integer's 2,147,483,647 still fits.
        ''' </summary>
        Private CuitField As Long
        
        Private PtoVtaField As Integer
        
        Private CbteTipoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchProcesoField As String
        
        Private CantRegField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReprocesoField As String
        
        ''' <summary>
        ''' Same unknown-element store as in Err. It is filled for derived instances as well, since
        ''' they inherit this property.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Members with no Order come first, in alphabetical order, and the rest follow by
        ''' ascending Order. The stream therefore reads Cuit, PtoVta, CbteTipo, FchProceso, CantReg,
        ''' Resultado, Reproceso.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Cuit() As Long
            Get
                Return Me.CuitField
            End Get
            Set
                ' A Long compared by value: re-setting the same number raises nothing.
                If (Me.CuitField.Equals(value) <> true) Then
                    Me.CuitField = value
                    Me.RaisePropertyChanged("Cuit")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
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
        ''' Order values only need to sort, not run consecutively. Starting at 2 with no Order 1 in
        ''' this class is therefore accepted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property CbteTipo() As Integer
            Get
                Return Me.CbteTipoField
            End Get
            Set
                If (Me.CbteTipoField.Equals(value) <> true) Then
                    Me.CbteTipoField = value
                    Me.RaisePropertyChanged("CbteTipo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as the raw text from the XML; nothing in this class parses it into a date.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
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
        ''' Required like Cuit, PtoVta and CbteTipo. A reply missing CantReg throws during reading
        ''' instead of yielding 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Public Property CantReg() As Integer
            Get
                Return Me.CantRegField
            End Get
            Set
                If (Me.CantRegField.Equals(value) <> true) Then
                    Me.CantRegField = value
                    Me.RaisePropertyChanged("CantReg")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property Resultado() As String
            Get
                Return Me.ResultadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ResultadoField, value) <> true) Then
                    Me.ResultadoField = value
                    Me.RaisePropertyChanged("Resultado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional: when Nothing, the Reproceso element is not written at all.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property Reproceso() As String
            Get
                Return Me.ReprocesoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReprocesoField, value) <> true) Then
                    Me.ReprocesoField = value
                    Me.RaisePropertyChanged("Reproceso")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same change-notification helper as in Err, private to this class's subscribers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Detail shape for replies, with two known subtypes resolved from the XML type marker. An
    ''' instance carries the number range CbteDesde to CbteHasta, plus an optional Resultado and an
    ''' optional Obs array.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FEDetResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECAEADetResponse)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECAEDetResponse))>  _
    Public Class FEDetResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private ConceptoField As Integer
        
        Private DocTipoField As Integer
        
        ''' <summary>
        ''' Long, like the two range bounds below, so values past Integer's limit still deserialize.
        ''' </summary>
        Private DocNroField As Long
        
        Private CbteDesdeField As Long
        
        Private CbteHastaField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CbteFchField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObservacionesField() As Obs
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Concepto and DocTipo have no Order, so they sort alphabetically ahead of DocNro (Order
        ''' 2). The element order is Concepto, DocTipo, DocNro, CbteDesde, CbteHasta, CbteFch,
        ''' Resultado, Observaciones.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Concepto() As Integer
            Get
                Return Me.ConceptoField
            End Get
            Set
                If (Me.ConceptoField.Equals(value) <> true) Then
                    Me.ConceptoField = value
                    Me.RaisePropertyChanged("Concepto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property DocTipo() As Integer
            Get
                Return Me.DocTipoField
            End Get
            Set
                If (Me.DocTipoField.Equals(value) <> true) Then
                    Me.DocTipoField = value
                    Me.RaisePropertyChanged("DocTipo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property DocNro() As Long
            Get
                Return Me.DocNroField
            End Get
            Set
                If (Me.DocNroField.Equals(value) <> true) Then
                    Me.DocNroField = value
                    Me.RaisePropertyChanged("DocNro")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The bounds are stored exactly as read. Nothing here checks that CbteDesde is not greater
        ''' than CbteHasta.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=3)>  _
        Public Property CbteDesde() As Long
            Get
                Return Me.CbteDesdeField
            End Get
            Set
                If (Me.CbteDesdeField.Equals(value) <> true) Then
                    Me.CbteDesdeField = value
                    Me.RaisePropertyChanged("CbteDesde")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
        Public Property CbteHasta() As Long
            Get
                Return Me.CbteHastaField
            End Get
            Set
                If (Me.CbteHastaField.Equals(value) <> true) Then
                    Me.CbteHastaField = value
                    Me.RaisePropertyChanged("CbteHasta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raw date text as received, optional, and omitted on write when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property CbteFch() As String
            Get
                Return Me.CbteFchField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CbteFchField, value) <> true) Then
                    Me.CbteFchField = value
                    Me.RaisePropertyChanged("CbteFch")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property Resultado() As String
            Get
                Return Me.ResultadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ResultadoField, value) <> true) Then
                    Me.ResultadoField = value
                    Me.RaisePropertyChanged("Resultado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' When the element is absent this stays Nothing, not an empty array. Callers must test for
        ''' Nothing before reading Length or looping.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property Observaciones() As Obs()
            Get
                Return Me.ObservacionesField
            End Get
            Set
                ' Changing elements inside the existing array, or sorting it in place, raises no
                ' PropertyChanged because the reference is unchanged. Assign a new array to
                ' notify.
                If (Object.ReferenceEquals(Me.ObservacionesField, value) <> true) Then
                    Me.ObservacionesField = value
                    Me.RaisePropertyChanged("Observaciones")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification pattern as in Err.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply holding a required RegXReq integer plus optional Errors and Events arrays.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FERegXReqResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class FERegXReqResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private RegXReqField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' RegXReq has no Order, so it is written first, ahead of Errors (Order 1) and Events
        ''' (Order 2). It is required, so a reply without it throws.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property RegXReq() As Integer
            Get
                Return Me.RegXReqField
            End Get
            Set
                If (Me.RegXReqField.Equals(value) <> true) Then
                    Me.RegXReqField = value
                    Me.RaisePropertyChanged("RegXReq")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' An absent Errors element leaves this Nothing. A reply may therefore carry RegXReq with
        ''' neither array set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Errors() As Err()
            Get
                Return Me.ErrorsField
            End Get
            Set
                ' Only assigning a different array instance notifies; editing an Err inside it
                ' raises that Err's own event instead.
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
                ' Same identity rule as Errors: only assigning a new array notifies.
                If (Object.ReferenceEquals(Me.EventsField, value) <> true) Then
                    Me.EventsField = value
                    Me.RaisePropertyChanged("Events")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification pattern as in Err.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply made only of three optional strings; any of them may come back as Nothing. It has no
    ''' required member, so even an empty element deserializes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DummyResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class DummyResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AppServerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DbServerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AuthServerField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' AppServer and DbServer have no Order and sort alphabetically ahead of AuthServer (Order
        ''' 2). The element order is therefore AppServer, DbServer, AuthServer, regardless of
        ''' declaration order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property AppServer() As String
            Get
                Return Me.AppServerField
            End Get
            Set
                ' Each of the three setters notifies on a new String instance, even when the text
                ' is identical.
                If (Object.ReferenceEquals(Me.AppServerField, value) <> true) Then
                    Me.AppServerField = value
                    Me.RaisePropertyChanged("AppServer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property DbServer() As String
            Get
                Return Me.DbServerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DbServerField, value) <> true) Then
                    Me.DbServerField = value
                    Me.RaisePropertyChanged("DbServer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property AuthServer() As String
            Get
                Return Me.AuthServerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AuthServerField, value) <> true) Then
                    Me.AuthServerField = value
                    Me.RaisePropertyChanged("AuthServer")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification pattern as in Err.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply holding three required integers, PtoVta, CbteTipo and CbteNro, plus optional Errors
    ''' and Events arrays in that element order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FERecuperaLastCbteResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class FERecuperaLastCbteResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private PtoVtaField As Integer
        
        Private CbteTipoField As Integer
        
        Private CbteNroField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' PtoVta has no Order, so it precedes CbteTipo (1) and CbteNro (2) in the stream.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Public Property CbteTipo() As Integer
            Get
                Return Me.CbteTipoField
            End Get
            Set
                If (Me.CbteTipoField.Equals(value) <> true) Then
                    Me.CbteTipoField = value
                    Me.RaisePropertyChanged("CbteTipo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required like PtoVta and CbteTipo. A reply missing any of the three throws during
        ''' reading, even when it also carries Errors.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property CbteNro() As Integer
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
        
        ''' <summary>
        ''' Errors and Events follow at Order 3 and 4. When missing they stay Nothing, so test
        ''' before iterating.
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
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
        ''' Same notification pattern as in Err.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
