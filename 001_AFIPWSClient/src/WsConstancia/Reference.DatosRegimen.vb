' Plain data classes that XmlSerializer fills from, and writes to, the SOAP messages of the
' constancia service; they carry no logic of their own. datosRegimenGeneral is the root, holding
' arrays of actividad, impuesto and regimen plus one categoria, while errorConstancia carries a
' person's names and a list of error strings. Every value-type element is paired with an
' XmlIgnore'd Specified flag, which is the only way the serializer tells an absent element from a
' zero. Each setter raises PropertyChanged so bound views refresh, and the classes are Partial so
' extra members can live in another file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace WsConstancia
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Partial Public Class errorConstancia
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private apellidoField As String
        
        ''' <summary>
        ''' Bound to repeated "error" elements with no wrapper element, so three error elements in a
        ''' response become a three-item array; IsNullable lets an item be nil.
        ''' </summary>
        Private errorField() As String
        
        ''' <summary>
        ''' A Long, so identifiers above Integer.MaxValue (2147483647) still deserialize without
        ''' overflow.
        ''' </summary>
        Private idPersonaField As Long
        
        ''' <summary>
        ''' Companion flag for idPersona: the serializer sets it True only when the element is
        ''' present, so a missing idPersona reads as 0 with this False, not as a real 0.
        ''' </summary>
        Private idPersonaFieldSpecified As Boolean
        
        Private nombreField As String
        
        ''' <summary>
        ''' Order values 0 to 3 fix the element sequence this class reads and writes; once any
        ''' member has an Order, XmlSerializer requires one on every serialized member, so a new
        ''' element needs the next number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property apellido() As String
            Get
                Return Me.apellidoField
            End Get
            Set
                Me.apellidoField = Value
                Me.RaisePropertyChanged("apellido")
            End Set
        End Property
        
        ''' <summary>
        ''' Bracketed because error is a VB keyword; the string passed to RaisePropertyChanged stays
        ''' "error" so it still matches the property name that binding sees.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("error", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=1)>  _
        Public Property [error]() As String()
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = Value
                Me.RaisePropertyChanged("error")
            End Set
        End Property
        
        ''' <summary>
        ''' When writing, this value is emitted only if idPersonaSpecified is True; setting it here
        ''' does not touch that flag, so callers must set both.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property idPersona() As Long
            Get
                Return Me.idPersonaField
            End Get
            Set
                Me.idPersonaField = Value
                Me.RaisePropertyChanged("idPersona")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag out of the XML itself; XmlSerializer recognises the "Specified"
        ''' suffix by name, so renaming either property breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property idPersonaSpecified() As Boolean
            Get
                Return Me.idPersonaFieldSpecified
            End Get
            Set
                Me.idPersonaFieldSpecified = Value
                Me.RaisePropertyChanged("idPersonaSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                Me.nombreField = Value
                Me.RaisePropertyChanged("nombre")
            End Set
        End Property
        
        ''' <summary>
        ''' VB RaiseEvent does nothing when no handler is attached, so objects built by the
        ''' serializer with no listeners pay only for the event-args allocation.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires on every set, even when the new value equals the old, and the name passed must
        ''' match the property exactly or listeners filtering by name will miss it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Partial Public Class regimen
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' String elements need no Specified flag: an absent element simply leaves the field
        ''' Nothing.
        ''' </summary>
        Private descripcionRegimenField As String
        
        Private idImpuestoField As Integer
        
        ''' <summary>
        ''' False after deserialization means idImpuesto was missing and its 0 should not be treated
        ''' as a real identifier.
        ''' </summary>
        Private idImpuestoFieldSpecified As Boolean
        
        Private idRegimenField As Integer
        
        Private idRegimenFieldSpecified As Boolean
        
        Private periodoField As Integer
        
        Private periodoFieldSpecified As Boolean
        
        Private tipoRegimenField As String
        
        ''' <summary>
        ''' The Order values 0 to 4 here mirror the schema sequence descripcionRegimen, idImpuesto,
        ''' idRegimen, periodo, tipoRegimen; reordering them changes what is written and can make
        ''' incoming elements out of sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property descripcionRegimen() As String
            Get
                Return Me.descripcionRegimenField
            End Get
            Set
                Me.descripcionRegimenField = Value
                Me.RaisePropertyChanged("descripcionRegimen")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idImpuesto() As Integer
            Get
                Return Me.idImpuestoField
            End Get
            Set
                Me.idImpuestoField = Value
                Me.RaisePropertyChanged("idImpuesto")
            End Set
        End Property
        
        ''' <summary>
        ''' Example: idImpuesto = 0 with this False writes no idImpuesto element, while the same 0
        ''' with this True writes the element with value 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property idImpuestoSpecified() As Boolean
            Get
                Return Me.idImpuestoFieldSpecified
            End Get
            Set
                Me.idImpuestoFieldSpecified = Value
                Me.RaisePropertyChanged("idImpuestoSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property idRegimen() As Integer
            Get
                Return Me.idRegimenField
            End Get
            Set
                Me.idRegimenField = Value
                Me.RaisePropertyChanged("idRegimen")
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with idRegimen in the same way; the two are independent, so one regimen can carry
        ''' idRegimen without idImpuesto.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property idRegimenSpecified() As Boolean
            Get
                Return Me.idRegimenFieldSpecified
            End Get
            Set
                Me.idRegimenFieldSpecified = Value
                Me.RaisePropertyChanged("idRegimenSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property periodo() As Integer
            Get
                Return Me.periodoField
            End Get
            Set
                Me.periodoField = Value
                Me.RaisePropertyChanged("periodo")
            End Set
        End Property
        
        ''' <summary>
        ''' periodo is an Integer like the other ids, so a missing period and a zero period differ
        ''' only through this flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property periodoSpecified() As Boolean
            Get
                Return Me.periodoFieldSpecified
            End Get
            Set
                Me.periodoFieldSpecified = Value
                Me.RaisePropertyChanged("periodoSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Last in the sequence at Order 4; a new element for this type would take Order 5.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property tipoRegimen() As String
            Get
                Return Me.tipoRegimenField
            End Get
            Set
                Me.tipoRegimenField = Value
                Me.RaisePropertyChanged("tipoRegimen")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Partial Public Class datosRegimenGeneral
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each array here maps to repeated sibling elements named after the singular type, with no
        ''' wrapping list element around them.
        ''' </summary>
        Private actividadField() As actividad
        
        ''' <summary>
        ''' A single nested object, not an array, so at most one categoriaAutonomo element is read;
        ''' being a reference type, its absence shows as Nothing and no Specified flag is needed.
        ''' </summary>
        Private categoriaAutonomoField As categoria
        
        Private impuestoField() As impuesto
        
        Private regimenField() As regimen
        
        ''' <summary>
        ''' IsNullable allows a nil actividad element, which becomes a Nothing entry in the array,
        ''' so code walking the array should expect empty slots.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("actividad", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property actividad() As actividad()
            Get
                Return Me.actividadField
            End Get
            Set
                Me.actividadField = Value
                Me.RaisePropertyChanged("actividad")
            End Set
        End Property
        
        ''' <summary>
        ''' The element name categoriaAutonomo differs from its type name categoria; the serializer
        ''' uses the property name for the element and the type only for its content.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property categoriaAutonomo() As categoria
            Get
                Return Me.categoriaAutonomoField
            End Get
            Set
                Me.categoriaAutonomoField = Value
                Me.RaisePropertyChanged("categoriaAutonomo")
            End Set
        End Property
        
        ''' <summary>
        ''' Same repeated-element mapping as actividad: every impuesto element becomes one array
        ''' item, kept in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("impuesto", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=2)>  _
        Public Property impuesto() As impuesto()
            Get
                Return Me.impuestoField
            End Get
            Set
                Me.impuestoField = Value
                Me.RaisePropertyChanged("impuesto")
            End Set
        End Property
        
        ''' <summary>
        ''' The property shares the name of its element type regimen; inside this class the type
        ''' name in the declaration still resolves to the class, as the compiled code shows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("regimen", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=3)>  _
        Public Property regimen() As regimen()
            Get
                Return Me.regimenField
            End Get
            Set
                Me.regimenField = Value
                Me.RaisePropertyChanged("regimen")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Partial Public Class actividad
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private descripcionActividadField As String
        
        ''' <summary>
        ''' Long like idPersona, giving room for large activity identifiers.
        ''' </summary>
        Private idActividadField As Long
        
        ''' <summary>
        ''' Set by the serializer only when idActividad appears; with it False, idActividad stays 0.
        ''' </summary>
        Private idActividadFieldSpecified As Boolean
        
        Private nomencladorField As Integer
        
        Private nomencladorFieldSpecified As Boolean
        
        Private ordenField As Integer
        
        Private ordenFieldSpecified As Boolean
        
        Private periodoField As Integer
        
        Private periodoFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property descripcionActividad() As String
            Get
                Return Me.descripcionActividadField
            End Get
            Set
                Me.descripcionActividadField = Value
                Me.RaisePropertyChanged("descripcionActividad")
            End Set
        End Property
        
        ''' <summary>
        ''' Writes are gated on idActividadSpecified, so assigning a value alone leaves it out of
        ''' any outgoing XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idActividad() As Long
            Get
                Return Me.idActividadField
            End Get
            Set
                Me.idActividadField = Value
                Me.RaisePropertyChanged("idActividad")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property idActividadSpecified() As Boolean
            Get
                Return Me.idActividadFieldSpecified
            End Get
            Set
                Me.idActividadFieldSpecified = Value
                Me.RaisePropertyChanged("idActividadSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' nomenclador has its own Specified pair, so an actividad may carry it with or without an
        ''' id.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property nomenclador() As Integer
            Get
                Return Me.nomencladorField
            End Get
            Set
                Me.nomencladorField = Value
                Me.RaisePropertyChanged("nomenclador")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property nomencladorSpecified() As Boolean
            Get
                Return Me.nomencladorFieldSpecified
            End Get
            Set
                Me.nomencladorFieldSpecified = Value
                Me.RaisePropertyChanged("nomencladorSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' orden is just the element read at position 3; nothing here sorts the actividad array by
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property orden() As Integer
            Get
                Return Me.ordenField
            End Get
            Set
                Me.ordenField = Value
                Me.RaisePropertyChanged("orden")
            End Set
        End Property
        
        ''' <summary>
        ''' When this is False the orden value is 0 by default and says nothing about position.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ordenSpecified() As Boolean
            Get
                Return Me.ordenFieldSpecified
            End Get
            Set
                Me.ordenFieldSpecified = Value
                Me.RaisePropertyChanged("ordenSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Shares the periodo name with the other types but belongs only to this actividad's
        ''' element sequence at Order 4.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property periodo() As Integer
            Get
                Return Me.periodoField
            End Get
            Set
                Me.periodoField = Value
                Me.RaisePropertyChanged("periodo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property periodoSpecified() As Boolean
            Get
                Return Me.periodoFieldSpecified
            End Get
            Set
                Me.periodoFieldSpecified = Value
                Me.RaisePropertyChanged("periodoSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Partial Public Class categoria
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Like every string field, read as Nothing when the element is absent and written only
        ''' when not Nothing.
        ''' </summary>
        Private descripcionCategoriaField As String
        
        Private idCategoriaField As Integer
        
        Private idCategoriaFieldSpecified As Boolean
        
        Private idImpuestoField As Integer
        
        Private idImpuestoFieldSpecified As Boolean
        
        Private periodoField As Integer
        
        Private periodoFieldSpecified As Boolean
        
        ''' <summary>
        ''' Order runs 0 to 3 for descripcionCategoria, idCategoria, idImpuesto and periodo,
        ''' matching the sequence expected in the categoriaAutonomo element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property descripcionCategoria() As String
            Get
                Return Me.descripcionCategoriaField
            End Get
            Set
                Me.descripcionCategoriaField = Value
                Me.RaisePropertyChanged("descripcionCategoria")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idCategoria() As Integer
            Get
                Return Me.idCategoriaField
            End Get
            Set
                Me.idCategoriaField = Value
                Me.RaisePropertyChanged("idCategoria")
            End Set
        End Property
        
        ''' <summary>
        ''' Lets a caller tell a category sent with id 0 from one whose idCategoria element was left
        ''' out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property idCategoriaSpecified() As Boolean
            Get
                Return Me.idCategoriaFieldSpecified
            End Get
            Set
                Me.idCategoriaFieldSpecified = Value
                Me.RaisePropertyChanged("idCategoriaSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property idImpuesto() As Integer
            Get
                Return Me.idImpuestoField
            End Get
            Set
                Me.idImpuestoField = Value
                Me.RaisePropertyChanged("idImpuesto")
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of idCategoriaSpecified: either id can be present alone.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property idImpuestoSpecified() As Boolean
            Get
                Return Me.idImpuestoFieldSpecified
            End Get
            Set
                Me.idImpuestoFieldSpecified = Value
                Me.RaisePropertyChanged("idImpuestoSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' As elsewhere, the serializer writes periodo only when periodoSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property periodo() As Integer
            Get
                Return Me.periodoField
            End Get
            Set
                Me.periodoField = Value
                Me.RaisePropertyChanged("periodo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property periodoSpecified() As Boolean
            Get
                Return Me.periodoFieldSpecified
            End Get
            Set
                Me.periodoFieldSpecified = Value
                Me.RaisePropertyChanged("periodoSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Partial Public Class impuesto
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the impuesto's text description; no Specified flag since a missing element leaves
        ''' Nothing.
        ''' </summary>
        Private descripcionImpuestoField As String
        
        Private idImpuestoField As Integer
        
        Private idImpuestoFieldSpecified As Boolean
        
        Private periodoField As Integer
        
        Private periodoFieldSpecified As Boolean
        
        ''' <summary>
        ''' The sequence here is shorter than in regimen or categoria, with only Orders 0 to 2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property descripcionImpuesto() As String
            Get
                Return Me.descripcionImpuestoField
            End Get
            Set
                Me.descripcionImpuestoField = Value
                Me.RaisePropertyChanged("descripcionImpuesto")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property idImpuesto() As Integer
            Get
                Return Me.idImpuestoField
            End Get
            Set
                Me.idImpuestoField = Value
                Me.RaisePropertyChanged("idImpuesto")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting idImpuesto does not flip this flag; both must be set before serializing an
        ''' impuesto built in code.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property idImpuestoSpecified() As Boolean
            Get
                Return Me.idImpuestoFieldSpecified
            End Get
            Set
                Me.idImpuestoFieldSpecified = Value
                Me.RaisePropertyChanged("idImpuestoSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property periodo() As Integer
            Get
                Return Me.periodoField
            End Get
            Set
                Me.periodoField = Value
                Me.RaisePropertyChanged("periodo")
            End Set
        End Property
        
        ''' <summary>
        ''' periodoSpecified False after reading means no period came with this impuesto and periodo
        ''' holds the default 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property periodoSpecified() As Boolean
            Get
                Return Me.periodoFieldSpecified
            End Get
            Set
                Me.periodoFieldSpecified = Value
                Me.RaisePropertyChanged("periodoSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each class keeps its own copy of this helper and event, so handlers attached to a
        ''' datosRegimenGeneral do not see changes made inside its nested objects.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
