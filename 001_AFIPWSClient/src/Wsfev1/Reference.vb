Namespace Wsfev1
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FEDetRequest", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECAEADetRequest)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECAEDetRequest)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FECompConsResponse))>  _
    Partial Public Class FEDetRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Every class in this file keeps unknown elements from a reply in extensionDataField, and
        ''' DataContractSerializer writes them back out when the object is serialized again.
        ''' NonSerialized keeps that field out of [Serializable] formatter streams. The KnownType
        ''' list lets a FECAEADetRequest, FECAEDetRequest or FECompConsResponse instance travel
        ''' where an FEDetRequest is declared, tagged with its own contract name. A derived type
        ''' left off this list cannot be written in that position.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Value fields such as this one carry no OptionalField mark, so a [Serializable] formatter
        ''' stream that lacks ConceptoField, or any other Integer, Long or Double field here, fails
        ''' to load with SerializationException instead of defaulting to 0. Data contract reading
        ''' reaches the value only through the Concepto property.
        ''' </summary>
        Private ConceptoField As Integer
        
        ''' <summary>
        ''' Holds whatever Integer the caller sets. Nothing in this class checks it against a list
        ''' of codes, so any value, negatives included, is sent as it is.
        ''' </summary>
        Private DocTipoField As Integer
        
        ''' <summary>
        ''' DocNro, CbteDesde and CbteHasta are Long, so values above 2147483647 fit, unlike the
        ''' Integer members.
        ''' </summary>
        Private DocNroField As Long
        
        ''' <summary>
        ''' CbteDesde and CbteHasta are separate fields, and nothing here requires CbteDesde to be
        ''' at most CbteHasta. A pair such as 10 and 5 is stored and written unchanged.
        ''' </summary>
        Private CbteDesdeField As Long
        
        Private CbteHastaField As Long
        
        ''' <summary>
        ''' OptionalField only affects [Serializable] formatter streams: a stream without this field
        ''' still loads and leaves it Nothing. Data contract reading follows the DataMember
        ''' attributes instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CbteFchField As String
        
        ''' <summary>
        ''' Starts at 0.0 and, being required, is written as 0 if never set. No rounding to two
        ''' decimals happens anywhere in this class, so a value such as 12.345 is stored and written
        ''' with all its digits.
        ''' </summary>
        Private ImpTotalField As Double
        
        ''' <summary>
        ''' Each amount is set and notified on its own. Setting ImpNeto does not recompute ImpTotal
        ''' or any other total, so keeping the sums consistent is the caller's job.
        ''' </summary>
        Private ImpTotConcField As Double
        
        Private ImpNetoField As Double
        
        Private ImpOpExField As Double
        
        Private ImpTribField As Double
        
        ''' <summary>
        ''' ImpIVA is stored apart from the Iva array. The two are set separately and nothing here
        ''' compares one with the other.
        ''' </summary>
        Private ImpIVAField As Double
        
        ''' <summary>
        ''' The date members are plain strings, so no date format is parsed or checked here. The
        ''' text goes into the XML exactly as set, and text read from a reply comes back unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchServDesdeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchServHastaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchVtoPagoField As String
        
        ''' <summary>
        ''' MonId is an optional string while MonCotiz is a required Double. A request with MonId
        ''' left Nothing still carries a MonCotiz element, which is 0 unless something set it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MonIdField As String
        
        Private MonCotizField As Double
        
        ''' <summary>
        ''' Array fields start as Nothing and are left out of the XML until an array is assigned. A
        ''' zero-length array is not Nothing, so it is written as an empty element, while Nothing is
        ''' left out.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CbtesAsocField() As CbteAsoc
        
        ''' <summary>
        ''' This class creates none of its arrays. Reading Tributos, Iva or any other array member
        ''' before something assigns it returns Nothing, so code that reads them must check for
        ''' Nothing first.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TributosField() As Tributo
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IvaField() As AlicIva
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OpcionalesField() As Opcional
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompradoresField() As Comprador
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PeriodoAsocField As Periodo
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActividadesField() As Actividad
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Nothing on an instance made with New until something assigns it. Assigning one
                ' object's ExtensionData to another makes the second object write the first one's
                ' unknown elements as well.
                Return Me.extensionDataField
            End Get
            Set
                ' This setter raises no PropertyChanged, unlike the data members.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Concepto and DocTipo have no Order, so they are written before every ordered member and
        ''' sorted by name between themselves. Renaming either one changes both its element name and
        ''' its position in the sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Concepto() As Integer
            Get
                Return Me.ConceptoField
            End Get
            Set
                ' Integer.Equals compares values, so setting Concepto to the number it already
                ' holds returns without a notification. On a new object, setting it from 0 to 0
                ' raises nothing either.
                If (Me.ConceptoField.Equals(value) <> true) Then
                    Me.ConceptoField = value
                    ' The field is assigned before the event is raised, so a handler that reads
                    ' Concepto sees the new value.
                    Me.RaisePropertyChanged("Concepto")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Members marked IsRequired are always written, so an Integer that was never set is sent
        ''' as 0. On reading, a missing required element throws SerializationException.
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
        
        ''' <summary>
        ''' Order values run from 2 to 23 with no 1. Only their relative order counts, and it must
        ''' match the sequence the service expects. A new member needs an Order that puts it in the
        ''' right place.
        ''' </summary>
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
        ''' Order 3 puts CbteDesde right after DocNro (2) and before CbteHasta (4). The written
        ''' sequence therefore starts Concepto, DocTipo, DocNro, CbteDesde, CbteHasta.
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
        ''' With EmitDefaultValue false, a Nothing value is left out of the XML. Any string that is
        ''' not Nothing is written as it stands.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property CbteFch() As String
            Get
                Return Me.CbteFchField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. An equal string built separately
                ' still replaces the field and raises PropertyChanged.
                If (Object.ReferenceEquals(Me.CbteFchField, value) <> true) Then
                    Me.CbteFchField = value
                    ' The name passed is a literal string. If the property is renamed and this
                    ' text is not, bound views listen for a name that is no longer raised.
                    Me.RaisePropertyChanged("CbteFch")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Amounts are binary Double values. A sum such as 0.1 + 0.2 holds 0.30000000000000004 and
        ''' is written with all of those digits, so a total compared with the sum of its parts can
        ''' differ in the last places.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=6)>  _
        Public Property ImpTotal() As Double
            Get
                Return Me.ImpTotalField
            End Get
            Set
                ' Double.Equals treats NaN as equal to NaN and 0.0 as equal to -0.0. Assigning
                ' either value over its match leaves the field as it is and raises nothing.
                If (Me.ImpTotalField.Equals(value) <> true) Then
                    Me.ImpTotalField = value
                    Me.RaisePropertyChanged("ImpTotal")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 6 through 11 keep the six required amounts in one fixed run between CbteFch (5)
        ''' and FchServDesde (12). Swapping two Order values swaps their elements in the XML, and
        ''' nothing fails at compile time.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=7)>  _
        Public Property ImpTotConc() As Double
            Get
                Return Me.ImpTotConcField
            End Get
            Set
                If (Me.ImpTotConcField.Equals(value) <> true) Then
                    Me.ImpTotConcField = value
                    Me.RaisePropertyChanged("ImpTotConc")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=8)>  _
        Public Property ImpNeto() As Double
            Get
                Return Me.ImpNetoField
            End Get
            Set
                If (Me.ImpNetoField.Equals(value) <> true) Then
                    Me.ImpNetoField = value
                    Me.RaisePropertyChanged("ImpNeto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=9)>  _
        Public Property ImpOpEx() As Double
            Get
                Return Me.ImpOpExField
            End Get
            Set
                If (Me.ImpOpExField.Equals(value) <> true) Then
                    Me.ImpOpExField = value
                    Me.RaisePropertyChanged("ImpOpEx")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=10)>  _
        Public Property ImpTrib() As Double
            Get
                Return Me.ImpTribField
            End Get
            Set
                ' Like every Double setter here, assigning the same number is ignored. Replacing
                ' 1.0 with 1.0000000000000002 counts as a change and raises PropertyChanged.
                If (Me.ImpTribField.Equals(value) <> true) Then
                    Me.ImpTribField = value
                    Me.RaisePropertyChanged("ImpTrib")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=11)>  _
        Public Property ImpIVA() As Double
            Get
                Return Me.ImpIVAField
            End Get
            Set
                If (Me.ImpIVAField.Equals(value) <> true) Then
                    Me.ImpIVAField = value
                    Me.RaisePropertyChanged("ImpIVA")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' FchServDesde, FchServHasta and FchVtoPago are each omitted on their own when Nothing.
        ''' Nothing here ties them together, so setting only one of them writes only that one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property FchServDesde() As String
            Get
                Return Me.FchServDesdeField
            End Get
            Set
                ' Replacing Nothing with a string, or a string with Nothing, always passes this
                ' check and notifies. Assigning Nothing over Nothing does not.
                If (Object.ReferenceEquals(Me.FchServDesdeField, value) <> true) Then
                    Me.FchServDesdeField = value
                    Me.RaisePropertyChanged("FchServDesde")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property FchServHasta() As String
            Get
                Return Me.FchServHastaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchServHastaField, value) <> true) Then
                    Me.FchServHastaField = value
                    Me.RaisePropertyChanged("FchServHasta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public Property FchVtoPago() As String
            Get
                Return Me.FchVtoPagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchVtoPagoField, value) <> true) Then
                    Me.FchVtoPagoField = value
                    Me.RaisePropertyChanged("FchVtoPago")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 15 sits just before MonCotiz at 16, so when MonId is set the two appear next to
        ''' each other in the XML.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=16)>  _
        Public Property MonCotiz() As Double
            Get
                Return Me.MonCotizField
            End Get
            Set
                If (Me.MonCotizField.Equals(value) <> true) Then
                    Me.MonCotizField = value
                    Me.RaisePropertyChanged("MonCotiz")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each element is written under its own CbteAsoc contract. A Nothing entry inside the
        ''' array is written as a nil element rather than skipped, so the written element count
        ''' matches the array's length.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public Property CbtesAsoc() As CbteAsoc()
            Get
                ' Returns the stored array itself, not a copy. A caller that changes an element
                ' through this getter changes this object's data directly.
                Return Me.CbtesAsocField
            End Get
            Set
                ' Array members are checked by instance too. Changing elements inside the current
                ' array raises nothing, and only assigning a different array notifies bound views.
                If (Object.ReferenceEquals(Me.CbtesAsocField, value) <> true) Then
                    Me.CbtesAsocField = value
                    Me.RaisePropertyChanged("CbtesAsoc")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 18 puts Tributos after CbtesAsoc. Each Tributo inside it writes Id first, then
        ''' Desc, BaseImp, Alic and Importe, following Tributo's own Order values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public Property Tributos() As Tributo()
            Get
                Return Me.TributosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TributosField, value) <> true) Then
                    Me.TributosField = value
                    Me.RaisePropertyChanged("Tributos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public Property Iva() As AlicIva()
            Get
                Return Me.IvaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IvaField, value) <> true) Then
                    Me.IvaField = value
                    Me.RaisePropertyChanged("Iva")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public Property Opcionales() As Opcional()
            Get
                Return Me.OpcionalesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OpcionalesField, value) <> true) Then
                    Me.OpcionalesField = value
                    Me.RaisePropertyChanged("Opcionales")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public Property Compradores() As Comprador()
            Get
                Return Me.CompradoresField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CompradoresField, value) <> true) Then
                    Me.CompradoresField = value
                    Me.RaisePropertyChanged("Compradores")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' PeriodoAsoc is one object, not an array. Both of Periodo's dates are optional, so a
        ''' Periodo with neither set is written as an element with no children.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public Property PeriodoAsoc() As Periodo
            Get
                Return Me.PeriodoAsocField
            End Get
            Set
                ' The reference is stored as given. The same Periodo assigned to two requests is
                ' shared, so changing its dates changes what both of them write.
                If (Object.ReferenceEquals(Me.PeriodoAsocField, value) <> true) Then
                    Me.PeriodoAsocField = value
                    Me.RaisePropertyChanged("PeriodoAsoc")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 23 is the highest in this class, so Actividades is the last FEDetRequest element.
        ''' Members of a derived type follow it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=23)>  _
        Public Property Actividades() As Actividad()
            Get
                Return Me.ActividadesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ActividadesField, value) <> true) Then
                    Me.ActividadesField = value
                    Me.RaisePropertyChanged("Actividades")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers are called in the order they were added. Notifications come only from the
        ''' property setters, never from deserialization writing straight to the fields.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so the derived request and response types raise through this one event. The
        ''' sender is Me, so handlers receive the derived instance. The event is raised on the
        ''' setting thread after the field is assigned, so if a handler throws, the new value stays
        ''' stored and the exception reaches the setter's caller.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' When no handler is attached, RaiseEvent does nothing and throws no
            ' NullReferenceException, so the setters work on objects that nobody listens to.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Periodo", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Periodo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Period with two optional dates. Neither member has IsRequired, so a reply may omit
        ''' either or both without failing, and each then stays Nothing.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' FchDesde and FchHasta are separate strings and nothing compares them. A FchDesde later
        ''' than FchHasta is stored and written as given.
        ''' </summary>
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
        ''' Neither member has an Order, so they sort by name and FchDesde is written before
        ''' FchHasta.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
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
        ''' Periodo declares its own event and does not derive from FEDetRequest. A handler on an
        ''' FEDetRequest does not hear changes made to the dates inside its PeriodoAsoc.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only Periodo and classes derived from it can raise this event. Outside
        ''' code cannot fire a change notification for a Periodo.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECAEADetRequest", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class FECAEADetRequest
        Inherits FEDetRequest
        
        ''' <summary>
        ''' Members of a derived contract always follow every FEDetRequest member, whatever their
        ''' Order. CAEA and CbteFchHsGen have no Order and sort by ordinal name, so CAEA is written
        ''' first.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAEAField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CbteFchHsGenField As String
        
        ''' <summary>
        ''' Both members here are omitted when Nothing. An FECAEADetRequest with neither set writes
        ''' the same elements as an FEDetRequest holding the same values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CAEA() As String
            Get
                Return Me.CAEAField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CAEAField, value) <> true) Then
                    Me.CAEAField = value
                    Me.RaisePropertyChanged("CAEA")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CbteFchHsGen() As String
            Get
                Return Me.CbteFchHsGenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CbteFchHsGenField, value) <> true) Then
                    Me.CbteFchHsGenField = value
                    Me.RaisePropertyChanged("CbteFchHsGen")
                End If
            End Set
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FECompConsResponse", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class FECompConsResponse
        Inherits FECAEDetRequest
        
        ''' <summary>
        ''' This response type is also an FECAEDetRequest, and all inherited members are read before
        ''' these. Resultado has no Order, so it comes before CodAutorizacion through CbteTipo.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodAutorizacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmisionTipoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchVtoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FchProcesoField As String
        
        ''' <summary>
        ''' Starts as Nothing. A reply that has no Observaciones element leaves it Nothing rather
        ''' than an empty array, so check for Nothing before reading its Length.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObservacionesField() As Obs
        
        Private PtoVtaField As Integer
        
        Private CbteTipoField As Integer
        
        ''' <summary>
        ''' Resultado is optional, so a reply without it still loads, with Resultado left as
        ''' Nothing. Code that reads the result must allow for Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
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
        ''' Order restarts at 1 here because ordering is applied per level of the hierarchy. These
        ''' values do not clash with FEDetRequest's Order 2 to 23, since every inherited member is
        ''' written first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property CodAutorizacion() As String
            Get
                Return Me.CodAutorizacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodAutorizacionField, value) <> true) Then
                    Me.CodAutorizacionField = value
                    Me.RaisePropertyChanged("CodAutorizacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property EmisionTipo() As String
            Get
                Return Me.EmisionTipoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmisionTipoField, value) <> true) Then
                    Me.EmisionTipoField = value
                    Me.RaisePropertyChanged("EmisionTipo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property FchVto() As String
            Get
                Return Me.FchVtoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FchVtoField, value) <> true) Then
                    Me.FchVtoField = value
                    Me.RaisePropertyChanged("FchVto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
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
        ''' Order 5 places Observaciones after FchProceso and before the required PtoVta and
        ''' CbteTipo. The full sequence at this level is Resultado, CodAutorizacion, EmisionTipo,
        ''' FchVto, FchProceso, Observaciones, PtoVta, CbteTipo.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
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
        
        ''' <summary>
        ''' PtoVta and CbteTipo are required, so a reply that lacks either one fails deserialization
        ''' instead of giving 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=6)>  _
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
        ''' Being a required Integer, CbteTipo is always written when this object is serialized
        ''' again, as 0 if nothing ever set it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=7)>  _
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
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CbteAsoc", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class CbteAsoc
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Associated voucher. Tipo, PtoVta and Nro are required and written even as 0. Cuit and
        ''' CbteFch are omitted when Nothing.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private TipoField As Integer
        
        Private PtoVtaField As Integer
        
        ''' <summary>
        ''' Nro is Long while Tipo and PtoVta are Integer, so a number such as 3000000000 fits here
        ''' but would not fit in PtoVta.
        ''' </summary>
        Private NroField As Long
        
        ''' <summary>
        ''' Cuit is a String, not a number. Leading zeros or separators in the text are kept as
        ''' given, and nothing checks its digits.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CuitField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CbteFchField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Tipo has no Order and so comes first. PtoVta (1), Nro (2), Cuit (3) and CbteFch (4)
        ''' follow it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Tipo() As Integer
            Get
                Return Me.TipoField
            End Get
            Set
                If (Me.TipoField.Equals(value) <> true) Then
                    Me.TipoField = value
                    Me.RaisePropertyChanged("Tipo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property Nro() As Long
            Get
                Return Me.NroField
            End Get
            Set
                If (Me.NroField.Equals(value) <> true) Then
                    Me.NroField = value
                    Me.RaisePropertyChanged("Nro")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property Cuit() As String
            Get
                Return Me.CuitField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CuitField, value) <> true) Then
                    Me.CuitField = value
                    Me.RaisePropertyChanged("Cuit")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Tributo", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Tributo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Tax line. Id is Short, which is narrower than the Integer codes elsewhere in this file.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Short holds only -32768 to 32767. A wider value converted into it outside that range
        ''' throws OverflowException at the conversion.
        ''' </summary>
        Private IdField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescField As String
        
        ''' <summary>
        ''' BaseImp, Alic and Importe are stored separately, and nothing here computes Importe from
        ''' the other two. BaseImp 100 and Alic 3 with Importe 5 are accepted and sent as given.
        ''' </summary>
        Private BaseImpField As Double
        
        Private AlicField As Double
        
        Private ImporteField As Double
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required, so an Id left at its default is sent as 0, and a reply that lacks the Id
        ''' element fails to load.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Id() As Short
            Get
                Return Me.IdField
            End Get
            Set
                ' Short.Equals compares values, so assigning 5 over a stored 5 raises nothing.
                If (Me.IdField.Equals(value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Desc is the only optional member here, and it is omitted when Nothing.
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
        
        ''' <summary>
        ''' BaseImp, Alic and Importe are required, so all three are written even when they are 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property BaseImp() As Double
            Get
                Return Me.BaseImpField
            End Get
            Set
                If (Me.BaseImpField.Equals(value) <> true) Then
                    Me.BaseImpField = value
                    Me.RaisePropertyChanged("BaseImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=3)>  _
        Public Property Alic() As Double
            Get
                Return Me.AlicField
            End Get
            Set
                ' Alic is a Double with no range check. A rate given as 21 or as 0.21 is stored as
                ' given, and the class does not decide which scale is meant.
                If (Me.AlicField.Equals(value) <> true) Then
                    Me.AlicField = value
                    Me.RaisePropertyChanged("Alic")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=4)>  _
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
        ''' Handlers on a Tributo hear only its own five members. Changing an item inside a
        ''' request's Tributos array raises nothing on the request itself.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
