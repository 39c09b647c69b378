' Declares the XML data classes that a SOAP client fills from the service's responses and uses to
' read query results. Three wrapper classes share one shape: an array of result records, then an
' error object, then an events object. Two small record classes hold a numeric id, a description
' and two validity strings. A large record holds one queried document, with nested arrays of
' permits, associated documents, items, optional entries and activities. Every class stores each
' value in a private field, and its property setter writes that field and then raises
' PropertyChanged through the class's own protected helper.
Option Strict Off
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace Wsfexv1
    
    ''' <summary>
    ''' Wraps the result of a lookup whose records are of type ClsFEXResponse_Inc, alongside the
    ''' error and events objects. The XmlType namespace must match the one used in the service's XML
    ''' exactly, or the serializer will not map the response elements onto these properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Inc
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until a setter or the deserializer assigns it, so callers should test for
        ''' Nothing before looping over FEXResultGet.
        ''' </summary>
        Private fEXResultGetField() As ClsFEXResponse_Inc
        
        ''' <summary>
        ''' Holds the error object returned with the result. Its contents are defined by ClsFEXErr,
        ''' so this class makes no decision based on it.
        ''' </summary>
        Private fEXErrField As ClsFEXErr
        
        Private fEXEventsField As ClsFEXEvents
        
        ''' <summary>
        ''' XmlArray maps the array to a wrapper element with one child element per record. Order 0
        ''' puts this element before FEXErr (1) and FEXEvents (2). With XmlSerializer, once any
        ''' member carries an Order value, every serialized member of the class must carry one.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXResponse_Inc()
            Get
                Return Me.fEXResultGetField
            End Get
            Set
                ' The setter does not compare the old and new values. Assigning the same array
                ' again still raises PropertyChanged.
                Me.fEXResultGetField = value
                ' The name passed here is a literal string. If the property is renamed and this
                ' string is not, listeners bound by name stop getting updates for it, and the
                ' compiler gives no warning.
                Me.RaisePropertyChanged("FEXResultGet")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 makes the error element follow the result array. A response whose elements come
        ''' in a different sequence may not bind to these properties.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FEXErr() As ClsFEXErr
            Get
                Return Me.fEXErrField
            End Get
            Set
                Me.fEXErrField = value
                Me.RaisePropertyChanged("FEXErr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property FEXEvents() As ClsFEXEvents
            Get
                Return Me.fEXEventsField
            End Get
            Set
                Me.fEXEventsField = value
                Me.RaisePropertyChanged("FEXEvents")
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attach here. The hidden delegate field that Visual Basic creates for this
        ''' event is what RaisePropertyChanged reads as PropertyChangedEvent.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter in this class calls this helper after storing its value, so listeners always
        ''' see the new value when they read the property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate into a local first. If another thread removes the last handler
            ' between the Nothing test and the call, the call still uses the snapshot and does not
            ' fail on Nothing.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' When no listener is attached, nothing is raised, so setting properties during
            ' deserialization costs only the field write.
            If (Not (propertyChanged) Is Nothing) Then
                ' Passes this instance as the sender, so one handler attached to several records
                ' can tell which record changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one record in the Tex lookup: a Short id, a description, and validity start and
    ''' end values. Instances arrive inside FEXResponse_Tex.FEXResultGet.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXResponse_Tex
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Short value type, so it is always written when serialized. If the element is missing
        ''' on input, the value stays 0, and 0 cannot be told apart from a real id of 0.
        ''' </summary>
        Private tex_IdField As Short
        
        Private tex_DsField As String
        
        ''' <summary>
        ''' The validity start is kept as raw text. The code does no date parsing or checking, so
        ''' any comparison must first convert the string in whatever format the service sends.
        ''' </summary>
        Private tex_vig_desdeField As String
        
        ''' <summary>
        ''' Like the start value, the end of the validity range is raw text and may be Nothing if
        ''' the element is missing.
        ''' </summary>
        Private tex_vig_hastaField As String
        
        ''' <summary>
        ''' Order 0 to 3 in this class fixes the element sequence as id, description, start, end.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Tex_Id() As Short
            Get
                Return Me.tex_IdField
            End Get
            Set
                Me.tex_IdField = value
                Me.RaisePropertyChanged("Tex_Id")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Tex_Ds() As String
            Get
                Return Me.tex_DsField
            End Get
            Set
                Me.tex_DsField = value
                Me.RaisePropertyChanged("Tex_Ds")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Tex_vig_desde() As String
            Get
                Return Me.tex_vig_desdeField
            End Get
            Set
                Me.tex_vig_desdeField = value
                Me.RaisePropertyChanged("Tex_vig_desde")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Tex_vig_hasta() As String
            Get
                Return Me.tex_vig_hastaField
            End Get
            Set
                Me.tex_vig_hastaField = value
                Me.RaisePropertyChanged("Tex_vig_hasta")
            End Set
        End Property
        
        ''' <summary>
        ''' Same event pattern as the other classes. Each class declares its own event and helper
        ''' rather than sharing a base class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Same three-part shape as FEXResponse_Inc, but the result array holds ClsFEXResponse_Tex
    ''' records. Code that handles one wrapper can be adapted to another by changing only the record
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Tex
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Remains Nothing when the response has no array wrapper element, so check it before
        ''' reading its Length or looping.
        ''' </summary>
        Private fEXResultGetField() As ClsFEXResponse_Tex
        
        Private fEXErrField As ClsFEXErr
        
        Private fEXEventsField As ClsFEXEvents
        
        ''' <summary>
        ''' The array is exposed directly, not copied. Changing one element in place does not raise
        ''' PropertyChanged; only assigning a whole new array does.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXResponse_Tex()
            Get
                Return Me.fEXResultGetField
            End Get
            Set
                Me.fEXResultGetField = value
                Me.RaisePropertyChanged("FEXResultGet")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FEXErr() As ClsFEXErr
            Get
                Return Me.fEXErrField
            End Get
            Set
                Me.fEXErrField = value
                Me.RaisePropertyChanged("FEXErr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property FEXEvents() As ClsFEXEvents
            Get
                Return Me.fEXEventsField
            End Get
            Set
                Me.fEXEventsField = value
                Me.RaisePropertyChanged("FEXEvents")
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
    ''' One record in the Cbte_Tipo lookup, with the same four-member layout as ClsFEXResponse_Tex
    ''' but different element names. The XML element names follow the property names, so the two
    ''' classes cannot be swapped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXResponse_Cbte_Tipo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Short id, limited to the range -32768 to 32767. A larger value in the XML makes
        ''' deserialization fail rather than wrap around.
        ''' </summary>
        Private cbte_IdField As Short
        
        Private cbte_DsField As String
        
        ''' <summary>
        ''' Raw text. As with the Tex record, any date meaning has to be taken from the string by
        ''' the caller.
        ''' </summary>
        Private cbte_vig_desdeField As String
        
        Private cbte_vig_hastaField As String
        
        ''' <summary>
        ''' Order 0 to 3 must stay as they are, because the serializer reads elements in this
        ''' sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Cbte_Id() As Short
            Get
                Return Me.cbte_IdField
            End Get
            Set
                Me.cbte_IdField = value
                Me.RaisePropertyChanged("Cbte_Id")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Cbte_Ds() As String
            Get
                Return Me.cbte_DsField
            End Get
            Set
                Me.cbte_DsField = value
                Me.RaisePropertyChanged("Cbte_Ds")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Cbte_vig_desde() As String
            Get
                Return Me.cbte_vig_desdeField
            End Get
            Set
                Me.cbte_vig_desdeField = value
                Me.RaisePropertyChanged("Cbte_vig_desde")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Cbte_vig_hasta() As String
            Get
                Return Me.cbte_vig_hastaField
            End Get
            Set
                Me.cbte_vig_hastaField = value
                Me.RaisePropertyChanged("Cbte_vig_hasta")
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
    ''' Wrapper for the Cbte_Tipo lookup, pairing an array of ClsFEXResponse_Cbte_Tipo records with
    ''' error and events objects in the fixed order 0, 1, 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Cbte_Tipo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backs FEXResultGet. It is Nothing until it is assigned, whether by code or by
        ''' deserialization.
        ''' </summary>
        Private fEXResultGetField() As ClsFEXResponse_Cbte_Tipo
        
        Private fEXErrField As ClsFEXErr
        
        Private fEXEventsField As ClsFEXEvents
        
        ''' <summary>
        ''' Serialized as a wrapper element holding one child element per ClsFEXResponse_Cbte_Tipo
        ''' record.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXResponse_Cbte_Tipo()
            Get
                Return Me.fEXResultGetField
            End Get
            Set
                Me.fEXResultGetField = value
                Me.RaisePropertyChanged("FEXResultGet")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FEXErr() As ClsFEXErr
            Get
                Return Me.fEXErrField
            End Get
            Set
                Me.fEXErrField = value
                Me.RaisePropertyChanged("FEXErr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property FEXEvents() As ClsFEXEvents
            Get
                Return Me.fEXEventsField
            End Get
            Set
                Me.fEXEventsField = value
                Me.RaisePropertyChanged("FEXEvents")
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
    ''' Holds one queried document as a flat list of 32 members, Order 0 through 31. Scalar fields
    ''' mix number types with strings. Five members are arrays (Permisos, Cmps_asoc, Items,
    ''' Opcionales, Actividades), and each is serialized as a wrapper element with child entries.
    ''' Date-like members are kept as strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXGetCMPR
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Long, so it is written as 0 when unset. The serializer cannot tell a missing element
        ''' from an id of 0.
        ''' </summary>
        Private idField As Long
        
        Private fecha_cbteField As String
        
        Private cbte_tipoField As Short
        
        ''' <summary>
        ''' Declared Integer, while Cbte_tipo is Short and Cbte_nro is Long. Each range is enforced
        ''' when the XML is read, so an out-of-range value throws rather than being truncated.
        ''' </summary>
        Private punto_vtaField As Integer
        
        ''' <summary>
        ''' Long allows numbers beyond the Integer range, for example 3000000000, which would
        ''' overflow an Integer.
        ''' </summary>
        Private cbte_nroField As Long
        
        Private tipo_expoField As Short
        
        Private permiso_existenteField As String
        
        ''' <summary>
        ''' Array of Permiso entries, each holding an id string and an Integer. It is Nothing when
        ''' the wrapper element is missing.
        ''' </summary>
        Private permisosField() As Permiso
        
        Private dst_cmpField As Short
        
        Private clienteField As String
        
        ''' <summary>
        ''' Declared Long, so a numeric text value that does not fit in a Long fails to deserialize.
        ''' </summary>
        Private cuit_pais_clienteField As Long
        
        Private domicilio_clienteField As String
        
        Private id_impositivoField As String
        
        Private moneda_IdField As String
        
        ''' <summary>
        ''' Decimal keeps values such as 1234.56 exactly, with no binary floating-point rounding.
        ''' The serializer reads and writes decimals in invariant culture, so the decimal point is
        ''' always a period whatever the machine's locale.
        ''' </summary>
        Private moneda_ctzField As Decimal
        
        Private obs_comercialesField As String
        
        ''' <summary>
        ''' Like Moneda_ctz, a Decimal written in invariant format. It defaults to 0 when the
        ''' element is missing.
        ''' </summary>
        Private imp_totalField As Decimal
        
        Private obsField As String
        
        Private cmps_asocField() As Cmp_asoc
        
        Private forma_pagoField As String
        
        Private incotermsField As String
        
        Private incoterms_DsField As String
        
        Private idioma_cbteField As Short
        
        Private itemsField() As Item
        
        Private fecha_cbte_caeField As String
        
        Private fch_venc_CaeField As String
        
        Private caeField As String
        
        Private resultadoField As String
        
        Private motivos_ObsField As String
        
        Private opcionalesField() As Opcional
        
        Private fecha_pagoField As String
        
        Private actividadesField() As Actividad
        
        ''' <summary>
        ''' Order values here run 0 to 31 with no gaps. A new property must take a new Order value,
        ''' and reusing an existing one breaks the sequence the serializer relies on.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As Long
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Fecha_cbte() As String
            Get
                Return Me.fecha_cbteField
            End Get
            Set
                Me.fecha_cbteField = value
                Me.RaisePropertyChanged("Fecha_cbte")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Cbte_tipo() As Short
            Get
                Return Me.cbte_tipoField
            End Get
            Set
                Me.cbte_tipoField = value
                Me.RaisePropertyChanged("Cbte_tipo")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Permiso_existente() As String
            Get
                Return Me.permiso_existenteField
            End Get
            Set
                Me.permiso_existenteField = value
                Me.RaisePropertyChanged("Permiso_existente")
            End Set
        End Property
        
        ''' <summary>
        ''' An XmlArray member inside the record. Its wrapper element sits between Permiso_existente
        ''' (6) and Dst_cmp (8).
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=7)>  _
        Public Property Permisos() As Permiso()
            Get
                Return Me.permisosField
            End Get
            Set
                Me.permisosField = value
                Me.RaisePropertyChanged("Permisos")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Dst_cmp() As Short
            Get
                Return Me.dst_cmpField
            End Get
            Set
                Me.dst_cmpField = value
                Me.RaisePropertyChanged("Dst_cmp")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Cliente() As String
            Get
                Return Me.clienteField
            End Get
            Set
                Me.clienteField = value
                Me.RaisePropertyChanged("Cliente")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Cuit_pais_cliente() As Long
            Get
                Return Me.cuit_pais_clienteField
            End Get
            Set
                Me.cuit_pais_clienteField = value
                Me.RaisePropertyChanged("Cuit_pais_cliente")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property Moneda_Id() As String
            Get
                Return Me.moneda_IdField
            End Get
            Set
                Me.moneda_IdField = value
                Me.RaisePropertyChanged("Moneda_Id")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this to the same Decimal value still raises PropertyChanged, because the setter
        ''' does not compare the old and new values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property Moneda_ctz() As Decimal
            Get
                Return Me.moneda_ctzField
            End Get
            Set
                Me.moneda_ctzField = value
                Me.RaisePropertyChanged("Moneda_ctz")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property Imp_total() As Decimal
            Get
                Return Me.imp_totalField
            End Get
            Set
                Me.imp_totalField = value
                Me.RaisePropertyChanged("Imp_total")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' The Cmp_asoc element layout is defined by that class. This member only fixes the
        ''' wrapper's position at Order 18.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=18)>  _
        Public Property Cmps_asoc() As Cmp_asoc()
            Get
                Return Me.cmps_asocField
            End Get
            Set
                Me.cmps_asocField = value
                Me.RaisePropertyChanged("Cmps_asoc")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property Idioma_cbte() As Short
            Get
                Return Me.idioma_cbteField
            End Get
            Set
                Me.idioma_cbteField = value
                Me.RaisePropertyChanged("Idioma_cbte")
            End Set
        End Property
        
        ''' <summary>
        ''' Items are reached only through this array. Changing an Item in place goes unnoticed by
        ''' this record's PropertyChanged listeners.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=23)>  _
        Public Property Items() As Item()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                Me.RaisePropertyChanged("Items")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property Fecha_cbte_cae() As String
            Get
                Return Me.fecha_cbte_caeField
            End Get
            Set
                Me.fecha_cbte_caeField = value
                Me.RaisePropertyChanged("Fecha_cbte_cae")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property Fch_venc_Cae() As String
            Get
                Return Me.fch_venc_CaeField
            End Get
            Set
                Me.fch_venc_CaeField = value
                Me.RaisePropertyChanged("Fch_venc_Cae")
            End Set
        End Property
        
        ''' <summary>
        ''' Returned as a string and stored as-is, with no length or format checks in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property Cae() As String
            Get
                Return Me.caeField
            End Get
            Set
                Me.caeField = value
                Me.RaisePropertyChanged("Cae")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property Resultado() As String
            Get
                Return Me.resultadoField
            End Get
            Set
                Me.resultadoField = value
                Me.RaisePropertyChanged("Resultado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property Motivos_Obs() As String
            Get
                Return Me.motivos_ObsField
            End Get
            Set
                Me.motivos_ObsField = value
                Me.RaisePropertyChanged("Motivos_Obs")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=29)>  _
        Public Property Opcionales() As Opcional()
            Get
                Return Me.opcionalesField
            End Get
            Set
                Me.opcionalesField = value
                Me.RaisePropertyChanged("Opcionales")
            End Set
        End Property
        
        ''' <summary>
        ''' Another date-like value kept as text, with the same caveats as Fecha_cbte.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property Fecha_pago() As String
            Get
                Return Me.fecha_pagoField
            End Get
            Set
                Me.fecha_pagoField = value
                Me.RaisePropertyChanged("Fecha_pago")
            End Set
        End Property
        
        ''' <summary>
        ''' The last element in the sequence (Order 31). Any member added after it needs Order 32 or
        ''' higher.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=31)>  _
        Public Property Actividades() As Actividad()
            Get
                Return Me.actividadesField
            End Get
            Set
                Me.actividadesField = value
                Me.RaisePropertyChanged("Actividades")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised by each of the 32 setters with the setter's own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' A two-member entry used inside ClsFEXGetCMPR.Permisos: a string id followed by an Integer,
    ''' in element Order 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class Permiso
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private id_permisoField As String
        
        ''' <summary>
        ''' An Integer value type, so it is written even when unset and reads back as 0 when the
        ''' element is missing.
        ''' </summary>
        Private dst_mercField As Integer
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id_permiso() As String
            Get
                Return Me.id_permisoField
            End Get
            Set
                Me.id_permisoField = value
                Me.RaisePropertyChanged("Id_permiso")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Dst_merc() As Integer
            Get
                Return Me.dst_mercField
            End Get
            Set
                Me.dst_mercField = value
                Me.RaisePropertyChanged("Dst_merc")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The same snapshot-then-invoke pattern as the other classes, so removing a handler
        ''' concurrently cannot make the call fail on Nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
