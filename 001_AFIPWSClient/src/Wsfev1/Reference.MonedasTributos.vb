Imports System.Runtime.Serialization

Namespace Wsfev1
    
    ''' <summary>
    ''' The KnownType attribute lets the serializer accept a FECAEASinMovResponse wherever a
    ''' FECAEASinMov is declared, marking it with an xsi:type. None of the three members sets an
    ''' Order, so the XML order is alphabetical: CAEA, FchProceso, then PtoVta.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEASinMov", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECAEASinMovResponse))>  _
    Public Class FECAEASinMov
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements the contract does not declare, so they survive a read and a later write.
        ''' It is NonSerialized so that binary formatting, allowed by the Serializable attribute,
        ''' skips it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets older binary-serialized data that lacks this field still deserialize,
        ''' leaving it Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAEAField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchProcesoField As String
        
        ''' <summary>
        ''' An Integer with no OptionalField, so it always has a value and starts at 0.
        ''' </summary>
        Private PtoVtaField As Integer
        
        ''' <summary>
        ''' Visual Basic stores the handlers of this event in the hidden PropertyChangedEvent field,
        ''' which RaisePropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' During deserialization, unknown elements are collected here, and they are written back
        ''' when the object is serialized again. Setting it raises no PropertyChanged.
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
        ''' With EmitDefaultValue false, a CAEA of Nothing is left out of the XML entirely instead
        ''' of being sent as an empty or nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CAEA() As String
            Get
                Return Me.CAEAField
            End Get
            Set
                ' The compare is by reference, not by text. A different String instance with the
                ' same characters still counts as a change and raises the event.
                If (Object.ReferenceEquals(Me.CAEAField, value) <> true) Then
                    Me.CAEAField = value
                    Me.RaisePropertyChanged("CAEA")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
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
        ''' IsRequired makes deserialization throw a SerializationException when the PtoVta element
        ''' is absent. Because EmitDefaultValue keeps its default here, PtoVta is always written,
        ''' even when it is 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property PtoVta() As Integer
            Get
                Return Me.PtoVtaField
            End Get
            Set
                ' Value comparison: setting 0 on a new object raises nothing, because the field
                ' already holds 0, while setting 5 raises one event.
                If (Me.PtoVtaField.Equals(value) <> true) Then
                    Me.PtoVtaField = value
                    Me.RaisePropertyChanged("PtoVta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Shared by all setters of this class and of FECAEASinMovResponse. The handler list is
        ''' copied to a local first, so a handler removed by another thread between the check and
        ''' the call cannot cause a NullReferenceException.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' When the serializer creates the object and runs the setters, no handler can be
            ' attached yet, so nothing is raised during deserialization.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Adds result members to FECAEASinMov. In the XML, the inherited CAEA, FchProceso and PtoVta
    ''' come first, followed by Resultado, Errors and Events.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEASinMovResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class FECAEASinMovResponse
        Inherits Global.AFIPWSClient.Wsfev1.FECAEASinMov
        
        ''' <summary>
        ''' The new members are all OptionalField. A binary stream written before they existed still
        ''' loads, leaving them Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultadoField As String
        
        ''' <summary>
        ''' An array of Err. Nothing and an empty array differ: the first is omitted from the XML,
        ''' and the second is written as an empty element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        ''' <summary>
        ''' Having no Order, Resultado comes before the Order 1 and Order 2 members of this class.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Resultado() As String
            Get
                Return Me.ResultadoField
            End Get
            Set
                ' Calls the inherited Protected RaisePropertyChanged, so handlers see this derived
                ' instance as the sender.
                If (Object.ReferenceEquals(Me.ResultadoField, value) <> true) Then
                    Me.ResultadoField = value
                    Me.RaisePropertyChanged("Resultado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 puts Errors after Resultado and before Events, which has Order 2.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Errors() As Err()
            Get
                Return Me.ErrorsField
            End Get
            Set
                ' Only replacing the array is detected. Changing an element inside the same array
                ' keeps the reference and raises no event.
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
    End Class
    
    ''' <summary>
    ''' Does not inherit from FECAEASinMov, so it declares its own extension data, event and
    ''' RaisePropertyChanged. Its XML order is ResultGet, then Errors, then Events.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECotizacionResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class FECotizacionResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Unlike the other responses, ResultGet here is a single Cotizacion rather than an array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField As Cotizacion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A ResultGet of Nothing is omitted from the XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As Cotizacion
            Get
                Return Me.ResultGetField
            End Get
            Set
                ' Swapping in another Cotizacion raises "ResultGet" here. Changing MonCotiz on the
                ' Cotizacion already held raises only on that Cotizacion, not on this response.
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
        
        ''' <summary>
        ''' Order 2 makes Events the last element of the response.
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
        ''' Same copy-then-invoke pattern as in FECAEASinMov, kept per class because this type has
        ''' its own event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' One rate entry in the XML order MonId, MonCotiz, FchCotiz. Only MonCotiz is required.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Cotizacion", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class Cotizacion
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MonIdField As String
        
        ''' <summary>
        ''' A Double without OptionalField, defaulting to 0.0.
        ''' </summary>
        Private MonCotizField As Double
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchCotizField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property MonId() As String
            Get
                Return Me.MonIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MonIdField, value) <> true) Then
                    Me.MonIdField = value
                    Me.RaisePropertyChanged("MonId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required and always written, so a rate of 0.0 still appears in the XML. A missing
        ''' MonCotiz element makes deserialization fail.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Public Property MonCotiz() As Double
            Get
                Return Me.MonCotizField
            End Get
            Set
                ' Double.Equals treats NaN as equal to NaN, so assigning NaN twice raises one
                ' event, not two. It also treats 0.0 and -0.0 as equal, so switching between them
                ' raises nothing.
                If (Me.MonCotizField.Equals(value) <> true) Then
                    Me.MonCotizField = value
                    Me.RaisePropertyChanged("MonCotiz")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' FchCotiz is a String, so the serializer does not check its text format.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property FchCotiz() As String
            Get
                Return Me.FchCotizField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchCotizField, value) <> true) Then
                    Me.FchCotizField = value
                    Me.RaisePropertyChanged("FchCotiz")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raises on the Cotizacion itself. Any response that holds this object does not receive
        ''' the event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Same layout as MonedaResponse, except that ResultGet holds TributoTipo elements.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FETributoResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class FETributoResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' An array that may be Nothing when the XML has no ResultGet element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField() As TributoTipo
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The array is written in its own element order. An empty array is sent as an empty
        ''' ResultGet element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As TributoTipo()
            Get
                Return Me.ResultGetField
            End Get
            Set
                ' Reference comparison, so assigning the same array again raises nothing.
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
        
        ''' <summary>
        ''' Copies the handler list before invoking it, as in the other classes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' One entry with a required numeric Id, followed by Desc, FchDesde and FchHasta in Order 1 to
    ''' 3.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TributoTipo", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class TributoTipo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Short limits Id to -32768 through 32767. An XML value outside that range cannot be read
        ''' into this field.
        ''' </summary>
        Private IdField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchDesdeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchHastaField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required, so a TributoTipo without an Id element fails to deserialize. An Id of 0 is
        ''' still written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Id() As Short
            Get
                Return Me.IdField
            End Get
            Set
                ' Assigning the same number again is ignored. For example, setting 3 twice raises
                ' a single "Id" event.
                If (Me.IdField.Equals(value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Desc, FchDesde and FchHasta are omitted from the XML when Nothing, and are read back as
        ''' Nothing when missing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Desc() As String
            Get
                Return Me.DescField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescField, value) <> true) Then
                    Me.DescField = value
                    Me.RaisePropertyChanged("Desc")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property FchDesde() As String
            Get
                Return Me.FchDesdeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchDesdeField, value) <> true) Then
                    Me.FchDesdeField = value
                    Me.RaisePropertyChanged("FchDesde")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' FchHasta is last, with Order 3.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property FchHasta() As String
            Get
                Return Me.FchHastaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchHastaField, value) <> true) Then
                    Me.FchHastaField = value
                    Me.RaisePropertyChanged("FchHasta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raises on this entry only. The FETributoResponse holding it gets no event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps an array of Moneda, together with the same Errors and Events arrays as the other
    ''' responses.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MonedaResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class MonedaResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing when the XML carries no ResultGet element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField() As Moneda
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With EmitDefaultValue false, a ResultGet of Nothing is omitted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As Moneda()
            Get
                Return Me.ResultGetField
            End Get
            Set
                ' Mutating an element of the held array keeps the reference and raises nothing
                ' here.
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
        
        ''' <summary>
        ''' Copies the handlers before invoking them, as elsewhere.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as TributoTipo, but with a String Id and no required member at all. A Moneda
    ''' element with no children still deserializes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Moneda", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Public Class Moneda
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Unlike TributoTipo's Short Id, this Id is an optional String and may be Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchDesdeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchHastaField As String
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Id() As String
            Get
                Return Me.IdField
            End Get
            Set
                ' A new String instance with equal text still raises "Id", because the compare is
                ' by reference.
                If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Desc() As String
            Get
                Return Me.DescField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescField, value) <> true) Then
                    Me.DescField = value
                    Me.RaisePropertyChanged("Desc")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property FchDesde() As String
            Get
                Return Me.FchDesdeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchDesdeField, value) <> true) Then
                    Me.FchDesdeField = value
                    Me.RaisePropertyChanged("FchDesde")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 places FchHasta after FchDesde, making it the last element of each Moneda.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property FchHasta() As String
            Get
                Return Me.FchHastaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchHastaField, value) <> true) Then
                    Me.FchHastaField = value
                    Me.RaisePropertyChanged("FchHasta")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raises on this Moneda only. A MonedaResponse that holds it is not notified.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
