' Defines the data classes that a web service client writes to and reads from XML through
' XmlSerializer. Cmp_asoc, Item, Opcional, Actividad and ClsFEXGetCMP hold plain values,
' ClsFEXOutAuthorize holds an authorization result, and FEXGetCMPResponse and FEXResponseAuthorize
' each wrap a result object together with an error object and an events object. Every class keeps
' its values in private fields behind properties. Each setter stores the value and then calls that
' class's own RaisePropertyChanged, which raises PropertyChanged for any listener. The XmlElement
' Order numbers fix the sequence of child elements when a class is written or read, and no class
' checks, converts or computes any value.
Option Strict On
Option Explicit On


Namespace Wsfexv1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class Cmp_asoc
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for Cbte_tipo. A Short holds only -32768 to 32767, so a larger number in
        ''' the XML makes deserialization fail. The field reads 0 until something is assigned.
        ''' </summary>
        Private cbte_tipoField As Short
        
        ''' <summary>
        ''' Backing field for Cbte_punto_vta. It is an Integer, so it holds up to 2,147,483,647 and
        ''' stays 0 if its element never arrives.
        ''' </summary>
        Private cbte_punto_vtaField As Integer
        
        ''' <summary>
        ''' Backing field for Cbte_nro. A Long allows up to 9,223,372,036,854,775,807, which is well
        ''' past the Integer limit used for the point-of-sale field.
        ''' </summary>
        Private cbte_nroField As Long
        
        ''' <summary>
        ''' Backing field for Cbte_cuit. An 11-digit value such as 12345678901 overflows an Integer
        ''' but fits in this Long.
        ''' </summary>
        Private cbte_cuitField As Long
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Cbte_tipo() As Short
            Get
                ' Returns the stored value as it is. Reading never raises PropertyChanged.
                Return Me.cbte_tipoField
            End Get
            Set
                ' Stores the new value without comparing it to the old one. Assigning 5 when the
                ' field already holds 5 still raises the event on the next line.
                Me.cbte_tipoField = value
                ' The text passed here must match the property name exactly, because data-binding
                ' listeners look up the changed property by this string. If the property is
                ' renamed and this literal is not, those listeners stop refreshing.
                Me.RaisePropertyChanged("Cbte_tipo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Cbte_punto_vta() As Integer
            Get
                ' XmlSerializer also reads through this getter when writing, so the XML always
                ' reflects the field's current value.
                Return Me.cbte_punto_vtaField
            End Get
            Set
                ' XmlSerializer assigns through this setter while reading. The event then fires
                ' during deserialization, but a freshly built object has no listeners yet.
                Me.cbte_punto_vtaField = value
                ' The event is raised only after the field is updated, so a handler that reads
                ' Cbte_punto_vta sees the new value.
                Me.RaisePropertyChanged("Cbte_punto_vta")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Cbte_nro() As Long
            Get
                ' Plain read of the Long field, with no formatting applied.
                Return Me.cbte_nroField
            End Get
            Set
                ' Any Long is accepted. Negative numbers and zero are stored just like positive
                ' ones.
                Me.cbte_nroField = value
                ' Raised after every assignment, including assignments made during
                ' deserialization.
                Me.RaisePropertyChanged("Cbte_nro")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Cbte_cuit() As Long
            Get
                ' Returns the number itself. Any leading zeros from a textual source are already
                ' gone once the value is held as a Long.
                Return Me.cbte_cuitField
            End Get
            Set
                ' Because the setter takes a Long, a caller holding text must convert it first.
                ' The property accepts only numbers.
                Me.cbte_cuitField = value
                ' This is the last element in Order (3), so in the XML it is written after
                ' Cbte_tipo, Cbte_punto_vta and Cbte_nro, whatever order the properties were set
                ' in.
                Me.RaisePropertyChanged("Cbte_cuit")
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event makes Visual Basic create a hidden delegate field named
        ''' PropertyChangedEvent. RaisePropertyChanged reads that field below. The delegate holds
        ''' every handler added with AddHandler.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class, classes derived from it and other parts of this Partial
        ''' class can raise the event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate into a local first. If another thread removes the last handler
            ' between the check and the call, the local still holds the old list and no
            ' NullReferenceException occurs.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no handlers attached the delegate is Nothing, and the method simply does
            ' nothing.
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread, with Me as sender. If a
                ' handler throws, the exception leaves the setter after the field has already
                ' changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class Item
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for Pro_codigo. It is Nothing until set, and a Nothing string element is
        ''' left out of the XML entirely rather than written empty.
        ''' </summary>
        Private pro_codigoField As String
        
        ''' <summary>
        ''' Backing field for Pro_ds. An empty string is written as an empty element, which differs
        ''' from Nothing, where the element is omitted.
        ''' </summary>
        Private pro_dsField As String
        
        ''' <summary>
        ''' Decimal keeps base-10 digits exactly. For example, 0.1 plus 0.2 gives exactly 0.3 here,
        ''' whereas a Double would carry a small rounding error.
        ''' </summary>
        Private pro_qtyField As Decimal
        
        ''' <summary>
        ''' Backing field for Pro_umed. It is a whole number and defaults to 0.
        ''' </summary>
        Private pro_umedField As Integer
        
        ''' <summary>
        ''' Backing field for Pro_precio_uni. It is a Decimal, so the fractional digits written to
        ''' the XML match those assigned.
        ''' </summary>
        Private pro_precio_uniField As Decimal
        
        ''' <summary>
        ''' Backing field for Pro_bonificacion. It defaults to 0 when never set, so a zero is still
        ''' written to the XML.
        ''' </summary>
        Private pro_bonificacionField As Decimal
        
        ''' <summary>
        ''' Backing field for Pro_total_item. It is stored as assigned, and nothing in this class
        ''' derives it from Pro_qty, Pro_precio_uni or Pro_bonificacion.
        ''' </summary>
        Private pro_total_itemField As Decimal
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Pro_codigo() As String
            Get
                ' Returns the reference held in the field, which may be Nothing.
                Return Me.pro_codigoField
            End Get
            Set
                ' Accepts Nothing and empty strings alike. No length or content check is made.
                Me.pro_codigoField = value
                Me.RaisePropertyChanged("Pro_codigo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Pro_ds() As String
            Get
                Return Me.pro_dsField
            End Get
            Set
                Me.pro_dsField = value
                Me.RaisePropertyChanged("Pro_ds")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Pro_qty() As Decimal
            Get
                Return Me.pro_qtyField
            End Get
            Set
                ' Any Decimal is accepted, including zero and negative quantities.
                Me.pro_qtyField = value
                Me.RaisePropertyChanged("Pro_qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Pro_umed() As Integer
            Get
                Return Me.pro_umedField
            End Get
            Set
                Me.pro_umedField = value
                Me.RaisePropertyChanged("Pro_umed")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Pro_precio_uni() As Decimal
            Get
                Return Me.pro_precio_uniField
            End Get
            Set
                ' Stores the price exactly as given. Rounding, if any, has to happen before this
                ' setter.
                Me.pro_precio_uniField = value
                Me.RaisePropertyChanged("Pro_precio_uni")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Pro_bonificacion() As Decimal
            Get
                Return Me.pro_bonificacionField
            End Get
            Set
                Me.pro_bonificacionField = value
                Me.RaisePropertyChanged("Pro_bonificacion")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Pro_total_item() As Decimal
            Get
                Return Me.pro_total_itemField
            End Get
            Set
                ' Order 6 places this element last in the item, after all the values it sits
                ' beside.
                Me.pro_total_itemField = value
                Me.RaisePropertyChanged("Pro_total_item")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the same event pattern as in Cmp_asoc. Each class keeps its own handler list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The event is raised per property, so setting all seven properties of an Item
                ' triggers seven separate notifications.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class Opcional
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for Id. Because it is a String, a value like "01" keeps its leading zero
        ''' in the XML.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Backing field for Valor. Its text passes through unchanged, with no parsing into numbers
        ''' or dates.
        ''' </summary>
        Private valorField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                ' Id and Valor are set independently. Nothing ties a given Valor to its Id apart
                ' from sharing this object.
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Valor() As String
            Get
                Return Me.valorField
            End Get
            Set
                Me.valorField = value
                Me.RaisePropertyChanged("Valor")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class Actividad
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The only field of Actividad is a Long. When the element is absent it reads 0, which
        ''' cannot be told apart from an explicit 0.
        ''' </summary>
        Private idField As Long
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As Long
            Get
                Return Me.idField
            End Get
            Set
                ' Setting Id raises PropertyChanged with the name "Id", the same text Opcional
                ' uses. A listener must therefore tell the two apart by sender.
                Me.idField = value
                Me.RaisePropertyChanged("Id")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class FEXGetCMPResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the result object from the reply. It stays Nothing when the XML has no
        ''' FEXResultGet element, so callers must check it before reading members.
        ''' </summary>
        Private fEXResultGetField As ClsFEXGetCMPR
        
        ''' <summary>
        ''' Holds the error object. Its element sits at Order 1 and is read independently of the
        ''' result, so both may be present, or neither.
        ''' </summary>
        Private fEXErrField As ClsFEXErr
        
        ''' <summary>
        ''' Holds the events object. Like the other two, it is a reference and defaults to Nothing.
        ''' </summary>
        Private fEXEventsField As ClsFEXEvents
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXGetCMPR
            Get
                ' Returns the same object stored in the field. Changes made through that object
                ' are not reported by this class's event, which fires only from its own setters.
                Return Me.fEXResultGetField
            End Get
            Set
                ' Replacing the whole object fires FEXResultGet, while editing the existing object
                ' does not.
                Me.fEXResultGetField = value
                Me.RaisePropertyChanged("FEXResultGet")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class ClsFEXGetCMP
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ClsFEXGetCMP uses the same three value types as the first three fields of Cmp_asoc
        ''' (Short, Integer, Long) but has no Long fourth field.
        ''' </summary>
        Private cbte_tipoField As Short
        
        ''' <summary>
        ''' Point-of-sale number. It is named Punto_vta here, unlike Cbte_punto_vta in Cmp_asoc, so
        ''' the XML element names differ between the two classes.
        ''' </summary>
        Private punto_vtaField As Integer
        
        ''' <summary>
        ''' Together with the two fields above, this value forms the three-part key sent in Order 0,
        ''' 1 and 2.
        ''' </summary>
        Private cbte_nroField As Long
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Cbte_tipo() As Short
            Get
                Return Me.cbte_tipoField
            End Get
            Set
                ' Values above 32767 cannot be assigned, because the property type is Short.
                Me.cbte_tipoField = value
                Me.RaisePropertyChanged("Cbte_tipo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Cbte_nro() As Long
            Get
                Return Me.cbte_nroField
            End Get
            Set
                Me.cbte_nroField = value
                Me.RaisePropertyChanged("Cbte_nro")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class ClsFEXOutAuthorize
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for Id. It is a Long and defaults to 0 when the reply lacks the element.
        ''' </summary>
        Private idField As Long
        
        ''' <summary>
        ''' Backing field for Cuit. It is a Long, so an 11-digit number fits.
        ''' </summary>
        Private cuitField As Long
        
        Private cbte_tipoField As Short
        
        Private punto_vtaField As Integer
        
        Private cbte_nroField As Long
        
        ''' <summary>
        ''' Backing field for Cae. It is held as text, so any leading zeros and the exact digits
        ''' arrive untouched.
        ''' </summary>
        Private caeField As String
        
        ''' <summary>
        ''' Backing field for Fch_venc_Cae. It is a String, not a Date, so whatever format the XML
        ''' uses is kept as is, and comparing or sorting dates needs parsing by the caller.
        ''' </summary>
        Private fch_venc_CaeField As String
        
        ''' <summary>
        ''' Backing field for Fch_cbte. Like the field above, it is text with no date parsing.
        ''' </summary>
        Private fch_cbteField As String
        
        ''' <summary>
        ''' Backing field for Resultado. It is kept as received, and this class attaches no meaning
        ''' to particular values.
        ''' </summary>
        Private resultadoField As String
        
        ''' <summary>
        ''' Backing field for Reproceso. It is a free-form String, defaulting to Nothing.
        ''' </summary>
        Private reprocesoField As String
        
        ''' <summary>
        ''' Backing field for Motivos_Obs. It is Nothing when the reply leaves the element out.
        ''' </summary>
        Private motivos_ObsField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As Long
            Get
                Return Me.idField
            End Get
            Set
                ' XmlSerializer fills each of the eleven fields through its setter in Order 0 to
                ' 10, raising eleven events on the new object.
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Cuit() As Long
            Get
                Return Me.cuitField
            End Get
            Set
                Me.cuitField = value
                Me.RaisePropertyChanged("Cuit")
            End Set
        End Property
        
        '''<remarks/>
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
        Public Property Cae() As String
            Get
                Return Me.caeField
            End Get
            Set
                Me.caeField = value
                Me.RaisePropertyChanged("Cae")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Fch_venc_Cae() As String
            Get
                Return Me.fch_venc_CaeField
            End Get
            Set
                ' This setter takes any String. An invalid date text is stored without complaint.
                Me.fch_venc_CaeField = value
                Me.RaisePropertyChanged("Fch_venc_Cae")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Fch_cbte() As String
            Get
                Return Me.fch_cbteField
            End Get
            Set
                Me.fch_cbteField = value
                Me.RaisePropertyChanged("Fch_cbte")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Resultado() As String
            Get
                Return Me.resultadoField
            End Get
            Set
                ' Replacing Resultado raises its event even when the text is identical.
                Me.resultadoField = value
                Me.RaisePropertyChanged("Resultado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Reproceso() As String
            Get
                Return Me.reprocesoField
            End Get
            Set
                Me.reprocesoField = value
                Me.RaisePropertyChanged("Reproceso")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Motivos_Obs() As String
            Get
                Return Me.motivos_ObsField
            End Get
            Set
                Me.motivos_ObsField = value
                ' This is the last element, at Order 10, so it is written after every other field
                ' of the result.
                Me.RaisePropertyChanged("Motivos_Obs")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Partial Public Class FEXResponseAuthorize
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the authorization result. It is Nothing when no FEXResultAuth element was
        ''' received, for example when only the error part was filled.
        ''' </summary>
        Private fEXResultAuthField As ClsFEXOutAuthorize
        
        ''' <summary>
        ''' Holds the error object for this reply. It is kept apart from the result field, and
        ''' neither field depends on the other.
        ''' </summary>
        Private fEXErrField As ClsFEXErr
        
        ''' <summary>
        ''' Holds the events object for this reply. It defaults to Nothing.
        ''' </summary>
        Private fEXEventsField As ClsFEXEvents
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FEXResultAuth() As ClsFEXOutAuthorize
            Get
                ' Returns the stored ClsFEXOutAuthorize reference, so callers that read Cae or
                ' Resultado should first confirm it is not Nothing.
                Return Me.fEXResultAuthField
            End Get
            Set
                ' Assigning a new result object raises FEXResultAuth once, and the eleven inner
                ' fields raise their own events only through that object's handlers.
                Me.fEXResultAuthField = value
                Me.RaisePropertyChanged("FEXResultAuth")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        ''' This event list belongs to each FEXResponseAuthorize instance. Handlers on the inner
        ''' result object must be attached separately.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Only property names of this class are passed here, namely FEXResultAuth, FEXErr
                ' or FEXEvents.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
