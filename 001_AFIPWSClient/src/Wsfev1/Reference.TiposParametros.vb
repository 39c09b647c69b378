' Defines the data contracts for lookup messages of an electronic invoicing web service: points of
' sale, voucher types, document types and countries, plus three response wrappers. Each response
' carries a ResultGet array of items together with Errors and Events arrays. All eight classes
' follow one pattern. Values live in private backing fields, and public properties carry the
' DataMember mapping. Setters raise PropertyChanged only when the stored value actually changes.
' ExtensionData keeps XML elements the contract does not know, so a deserialize-then-serialize
' round trip keeps them.
Namespace Wsfev1
    
    ''' <summary>
    ''' Point of sale record. Nro is the only member that must appear in the message. The three
    ''' string members are written only when they are not Nothing. For example, a new instance with
    ''' only Nro set to 0 serializes as a single Nro element holding 0, because Integer 0 is still
    ''' emitted when IsRequired is true.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PtoVenta", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class PtoVenta
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements that the data contract serializer met but could not map to a member.
        ''' NonSerialized keeps this holder out of formatter-based serialization, which the
        ''' Serializable attribute enables. It still takes part in the data contract round trip
        ''' through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Unlike the other fields, this one has no OptionalField. A formatter stream that lacks it
        ''' fails instead of silently leaving it at 0, which matches the IsRequired rule on the
        ''' property.
        ''' </summary>
        Private NroField As Integer
        
        ''' <summary>
        ''' OptionalField lets formatter deserialization of a stream without this field succeed,
        ''' leaving the string as Nothing. The same applies to the two fields below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmisionTipoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BloqueadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchBajaField As String
        
        ''' <summary>
        ''' Plain get and set with no change notification. The serializer assigns this holder during
        ''' reading and consults it during writing. Clearing it to Nothing drops any unknown
        ''' elements from the next serialization.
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
        ''' IsRequired makes deserialization throw when the Nro element is missing. The element is
        ''' always written, even for 0. With no Order set, the serializer places it before the
        ''' ordered members, so the element order is Nro, EmisionTipo, Bloqueado, FchBaja.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Nro() As Integer
            Get
                Return Me.NroField
            End Get
            Set
                ' Integer comparison by value. Assigning the current number again raises no event,
                ' while assigning 0 over 5 raises PropertyChanged("Nro").
                If (Me.NroField.Equals(value) <> true) Then
                    Me.NroField = value
                    Me.RaisePropertyChanged("Nro")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue false omits the element when the string is Nothing. An empty string is
        ''' still written. Order 1 fixes its position after Nro. When reading, an element found out
        ''' of this sequence is not bound to the property and ends up in ExtensionData instead.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property EmisionTipo() As String
            Get
                Return Me.EmisionTipoField
            End Get
            Set
                ' Strings are compared by reference, not content. Assigning the same instance
                ' raises nothing. A different instance with equal text still replaces the field
                ' and raises the event. Assigning Nothing when the field is already Nothing raises
                ' nothing.
                If (Object.ReferenceEquals(Me.EmisionTipoField, value) <> true) Then
                    Me.EmisionTipoField = value
                    Me.RaisePropertyChanged("EmisionTipo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Bloqueado() As String
            Get
                Return Me.BloqueadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BloqueadoField, value) <> true) Then
                    Me.BloqueadoField = value
                    Me.RaisePropertyChanged("Bloqueado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The value is kept as raw text. No date parsing or format check happens here, so callers
        ''' must convert and validate it themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property FchBaja() As String
            Get
                Return Me.FchBajaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchBajaField, value) <> true) Then
                    Me.FchBajaField = value
                    Me.RaisePropertyChanged("FchBaja")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event synchronously on the caller's thread. RaiseEvent does nothing when no
        ''' handler is attached, so setters called during deserialization on a fresh object notify
        ''' nobody. Protected access lets derived classes raise notifications for their own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for the voucher type lookup. Each of its three arrays may be Nothing when its
    ''' element was absent from the reply. Callers must check each one for Nothing before iterating,
    ''' and should inspect Errors before trusting ResultGet.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CbteTipoResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class CbteTipoResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField() As CbteTipo
        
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
        ''' This property has no Order, so it is written first, followed by Errors (Order 1) and
        ''' then Events (Order 2). When the array is Nothing the element is omitted. An empty array
        ''' is still written as an empty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As CbteTipo()
            Get
                Return Me.ResultGetField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ResultGetField, value) <> true) Then
                    Me.ResultGetField = value
                    Me.RaisePropertyChanged("ResultGet")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The setter compares array references only. Changing items inside the existing array
        ''' raises no PropertyChanged, and only assigning a different array instance does.
        ''' </summary>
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One voucher type entry: a required integer Id plus optional description and two date
    ''' strings. Serialization order is Id, Desc, FchDesde, FchHasta.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CbteTipo", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class CbteTipo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private IdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchDesdeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchHastaField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required on read and always written. A missing Id element makes deserialization throw
        ''' instead of leaving 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Id() As Integer
            Get
                Return Me.IdField
            End Get
            Set
                If (Me.IdField.Equals(value) <> true) Then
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
        
        ''' <summary>
        ''' The date bounds are stored as unparsed strings. Nothing in this class checks that
        ''' FchDesde comes before FchHasta, or that either is well formed.
        ''' </summary>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for the document type lookup. It has the same three-array shape, ordering and
    ''' Nothing rules as CbteTipoResponse, but ResultGet holds DocTipo items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DocTipoResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class DocTipoResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField() As DocTipo
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As DocTipo()
            Get
                Return Me.ResultGetField
            End Get
            Set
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Document type entry with the same layout as CbteTipo. It has a required Integer Id, then
    ''' Desc, FchDesde and FchHasta, each omitted from the XML when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DocTipo", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class DocTipo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private IdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchDesdeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchHastaField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Id() As Integer
            Get
                Return Me.IdField
            End Get
            Set
                If (Me.IdField.Equals(value) <> true) Then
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for the country lookup. ResultGet holds PaisTipo items, and Errors and Events
    ''' follow the same optional, ordered pattern as the other responses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FEPaisResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class FEPaisResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultGetField() As PaisTipo
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property ResultGet() As PaisTipo()
            Get
                Return Me.ResultGetField
            End Get
            Set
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Country entry with only an Id and a description. It has no validity date fields, unlike
    ''' CbteTipo and DocTipo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PaisTipo", [Namespace]:="http://ar.gov.afip.dif.FEV1/")>  _
    Public Class PaisTipo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Short, not Integer, so it holds only -32768 to 32767. An Id element whose text lies
        ''' outside that range, such as 40000, cannot be read into it and deserialization fails.
        ''' </summary>
        Private IdField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Id() As Short
            Get
                Return Me.IdField
            End Get
            Set
                If (Me.IdField.Equals(value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written after Id because of Order 1 and omitted when Nothing. The reference comparison
        ''' in the setter follows the same rule as the other string members.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification helper as in the other classes. Each class declares its own event, so
        ''' handlers attached to one instance hear only that instance's property changes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
