' Declares data-contract classes that DataContractSerializer maps to and from XML elements in one
' fixed contract namespace. Each class keeps its values in private fields behind properties. The
' setters store a new value and raise PropertyChanged only when it differs from the old one, so
' observers are told only about real changes. FECAEResponse ties several of these types together:
' it holds a header object, an array of FECAEDetResponse items, and arrays of Evt and Err. Every
' class except FECAEDetResponse declares its own ExtensionData slot, so XML elements the contract
' does not know survive a read-then-write round trip.
Option Strict On
Option Explicit On


Namespace Wsfev1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AlicIva", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class AlicIva
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds XML elements that were read but match no data member, so writing the same object
        ''' back out reproduces them. NonSerialized leaves this field out of the field-based
        ''' serialization that SerializableAttribute enables. DataContractSerializer reaches it
        ''' through the ExtensionData property instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private IdField As Integer
        
        Private BaseImpField As Double
        
        Private ImporteField As Double
        
        ''' <summary>
        ''' EditorBrowsable Advanced hides this member from default IntelliSense lists. The
        ''' serializer reads and writes it through the IExtensibleDataObject interface. The setter
        ''' raises no PropertyChanged because ExtensionData is not a data member.
        ''' </summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired makes deserialization throw when the Id element is absent, and makes the
        ''' element be written even when it holds 0. Id has no Order, so it sorts before BaseImp
        ''' (Order 1) and Importe (Order 2), giving the XML sequence Id, BaseImp, Importe.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Id() As Integer
            Get
                Return Me.IdField
            End Get
            Set
                ' Value types are compared with Equals, so assigning the value already stored
                ' changes nothing and raises no event.
                If (Me.IdField.Equals(value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Public Property BaseImp() As Double
            Get
                Return Me.BaseImpField
            End Get
            Set
                ' Double.Equals treats NaN as equal to NaN and 0.0 as equal to -0.0. Assigning NaN
                ' twice raises only the first time, and assigning -0.0 over 0.0 neither replaces
                ' the field nor raises.
                If (Me.BaseImpField.Equals(value) <> true) Then
                    Me.BaseImpField = value
                    Me.RaisePropertyChanged("BaseImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property Importe() As Double
            Get
                Return Me.ImporteField
            End Get
            Set
                If (Me.ImporteField.Equals(value) <> true) Then
                    Me.ImporteField = value
                    Me.RaisePropertyChanged("Importe")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic backs this event with the hidden field PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied to a local before the null test, so a handler removed on
            ' another thread between the test and the call cannot make the invoke throw
            ' NullReferenceException.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The name passed must match the property name exactly, because listeners such as
                ' data bindings filter on it.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Opcional", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Opcional
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets field-based deserialization of a stream that lacks this field
        ''' succeed, leaving the field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ValorField As String
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue false drops the element on write when Id is Nothing. IsRequired is
        ''' false here, so a missing element on read leaves Id Nothing rather than failing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Id() As String
            Get
                Return Me.IdField
            End Get
            Set
                ' String setters compare references, not text. Assigning a different string
                ' instance with the same characters still stores it and raises PropertyChanged.
                ' Reassigning the identical instance raises nothing.
                If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Valor() As String
            Get
                Return Me.ValorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ValorField, value) <> true) Then
                    Me.ValorField = value
                    Me.RaisePropertyChanged("Valor")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same snapshot-then-invoke pattern as in AlicIva. Opcional inherits only from Object, so
        ''' it carries its own copy.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Comprador", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Comprador
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private DocTipoField As Integer
        
        ''' <summary>
        ''' DocNro is Long, so numbers above Integer.MaxValue (2147483647) fit here. The Integer
        ''' DocTipo above does not have that range.
        ''' </summary>
        Private DocNroField As Long
        
        Private PorcentajeField As Double
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DocTipo, DocNro and Porcentaje are all required and are written in that order (no Order,
        ''' then 1, then 2). A Comprador read from XML with any of them missing throws
        ''' SerializationException instead of defaulting to 0.
        ''' </summary>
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property Porcentaje() As Double
            Get
                Return Me.PorcentajeField
            End Get
            Set
                ' Double.Equals is exact, so a value that differs from the stored one only in its
                ' last bit counts as a change and raises PropertyChanged.
                If (Me.PorcentajeField.Equals(value) <> true) Then
                    Me.PorcentajeField = value
                    Me.RaisePropertyChanged("Porcentaje")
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Actividad", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Actividad
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' This Id is Long, unlike the Integer Id of AlicIva, so values above 2147483647 round-trip
        ''' without overflow.
        ''' </summary>
        Private IdField As Long
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Id is the only data member. With IsRequired, an Actividad element that has no Id child
        ''' fails to deserialize.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Id() As Long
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Obs", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Obs
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private CodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MsgField As String
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Code is required and always written, even when it is 0. Msg below is optional and
        ''' dropped when Nothing, so a received Obs may carry a code with no message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Code() As Integer
            Get
                Return Me.CodeField
            End Get
            Set
                If (Me.CodeField.Equals(value) <> true) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Msg() As String
            Get
                Return Me.MsgField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MsgField, value) <> true) Then
                    Me.MsgField = value
                    Me.RaisePropertyChanged("Msg")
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class FECAEResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' All four payload fields use OptionalField and EmitDefaultValue false, so any of them can
        ''' be Nothing after a read. Test each one before dereferencing or indexing it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FeCabRespField As FECAECabResponse
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FeDetRespField() As FECAEDetResponse
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EventsField() As Evt
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ErrorsField() As Err
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FeCabResp and FeDetResp have no Order, so they are written first, sorted alphabetically
        ''' (FeCabResp, then FeDetResp). Events (Order 2) and Errors (Order 3) follow them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property FeCabResp() As FECAECabResponse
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
        Public Property FeDetResp() As FECAEDetResponse()
            Get
                Return Me.FeDetRespField
            End Get
            Set
                ' Arrays compare by reference. Replacing an element inside the current array
                ' raises nothing, and only assigning a different array instance raises
                ' PropertyChanged.
                If (Object.ReferenceEquals(Me.FeDetRespField, value) <> true) Then
                    Me.FeDetRespField = value
                    Me.RaisePropertyChanged("FeDetResp")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order here jumps straight to 2. The serializer sorts by Order value rather than
        ''' requiring consecutive numbers, so the gap does not change the XML.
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
        ''' When the Errors element is absent, this property stays Nothing rather than becoming an
        ''' empty array, because deserialization leaves the field at its default.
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
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEDetResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class FECAEDetResponse
        Inherits FEDetResponse
        
        ''' <summary>
        ''' FECAEDetResponse declares no ExtensionData, PropertyChanged or RaisePropertyChanged of
        ''' its own. It relies on FEDetResponse for them, and the setters below call a
        ''' RaisePropertyChanged that the base class must make accessible.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAEFchVtoField As String
        
        ''' <summary>
        ''' DataContractSerializer writes base-class members before derived ones. CAE and CAEFchVto
        ''' have no Order and sort alphabetically, so they appear after every FEDetResponse element,
        ''' with CAE first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CAE() As String
            Get
                Return Me.CAEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CAEField, value) <> true) Then
                    Me.CAEField = value
                    Me.RaisePropertyChanged("CAE")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CAEFchVto is held as a string, so no date parsing or format check happens here. Whatever
        ''' text arrives is stored as is.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CAEFchVto() As String
            Get
                Return Me.CAEFchVtoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CAEFchVtoField, value) <> true) Then
                    Me.CAEFchVtoField = value
                    Me.RaisePropertyChanged("CAEFchVto")
                End If
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Evt", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Evt
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Evt has the same shape as Obs, a required Integer Code and an optional Msg, but a
        ''' distinct contract name, so the two cannot stand in for each other in the XML.
        ''' </summary>
        Private CodeField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MsgField As String
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Code() As Integer
            Get
                Return Me.CodeField
            End Get
            Set
                If (Me.CodeField.Equals(value) <> true) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Msg is omitted on write when it is Nothing. A Code of 0 is still written, because Code
        ''' is required.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Msg() As String
            Get
                Return Me.MsgField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MsgField, value) <> true) Then
                    Me.MsgField = value
                    Me.RaisePropertyChanged("Msg")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The field is assigned before this method runs, so a handler that throws propagates
            ' out of the setter after the new value is already stored.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
