Option Strict On
Option Explicit On


Namespace WsConstancia
    
    ''' <summary>
    ''' Has no data members, so it reads and writes as an empty element. XmlSerializer skips any
    ''' child elements the service sends inside it by default, so their content never reaches this
    ''' object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Public Class SRValidationException
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Declared with Implements, so any binding code that subscribes through
        ''' INotifyPropertyChanged receives these events. No property in this class raises it, since
        ''' the class has none.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Builds a new PropertyChangedEventArgs on each call. RaiseEvent does nothing when no
        ''' handler is attached, so calling this with no listeners is harmless.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Public Class metadata
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backs the fechaHora element. A Date defaults to DateTime.MinValue, so this field alone
        ''' cannot tell a missing element from a real value.
        ''' </summary>
        Private fechaHoraField As Date
        
        ''' <summary>
        ''' Paired by name with fechaHora. XmlSerializer writes fechaHora only when this is True,
        ''' and sets it True when it reads that element. A caller who assigns fechaHora must also
        ''' set fechaHoraSpecified, or the date is left out of the XML.
        ''' </summary>
        Private fechaHoraFieldSpecified As Boolean
        
        Private servidorField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property fechaHora() As Date
            Get
                ' Order:=0 here and Order:=1 on servidor make the serializer write fechaHora
                ' before servidor.
                Return Me.fechaHoraField
            End Get
            Set
                Me.fechaHoraField = value
                ' Fires even when the new value equals the old one, so listeners get one event per
                ' assignment, including each one the serializer makes while reading.
                Me.RaisePropertyChanged("fechaHora")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property fechaHoraSpecified() As Boolean
            Get
                Return Me.fechaHoraFieldSpecified
            End Get
            Set
                ' XmlIgnore keeps this flag out of the XML itself. It only decides whether
                ' fechaHora is emitted.
                Me.fechaHoraFieldSpecified = value
                Me.RaisePropertyChanged("fechaHoraSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property servidor() As String
            Get
                Return Me.servidorField
            End Get
            Set
                ' A null servidor is simply not written, because this element has no IsNullable
                ' setting.
                Me.servidorField = value
                Me.RaisePropertyChanged("servidor")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Public Class errorRegimenGeneral
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each string maps to one repeated error element with no wrapper element around the list.
        ''' IsNullable lets a null entry be written as an element carrying xsi:nil instead of being
        ''' dropped.
        ''' </summary>
        Private errorField() As String
        
        Private mensajeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("error", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property [error]() As String()
            Get
                ' Returns the stored array itself, so changing its items in place raises no
                ' PropertyChanged.
                Return Me.errorField
            End Get
            Set
                ' Keeps the caller's array reference as is. A null array produces no error
                ' elements on output.
                Me.errorField = value
                ' The lowercase name matches the property as declared. Listeners bound to the name
                ' error depend on it.
                Me.RaisePropertyChanged("error")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property mensaje() As String
            Get
                Return Me.mensajeField
            End Get
            Set
                Me.mensajeField = value
                ' Raised after the field is stored, so a handler that reads mensaje sees the new
                ' value.
                Me.RaisePropertyChanged("mensaje")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise change events for its own added properties
        ''' through the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Public Class errorMonotributo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same fields and XML mapping as errorRegimenGeneral, so code that reads either type can
        ''' handle error and mensaje alike. Only the XML type name differs.
        ''' </summary>
        Private errorField() As String
        
        Private mensajeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("error", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property [error]() As String()
            Get
                ' Like the regime class, this hands back the live array rather than a copy.
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
                ' The name passed is the lowercase declared name. A listener filtering on it must
                ' match that exactly.
                Me.RaisePropertyChanged("error")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property mensaje() As String
            Get
                Return Me.mensajeField
            End Get
            Set
                ' mensaje is written after all error items, following Order:=1.
                Me.mensajeField = value
                Me.RaisePropertyChanged("mensaje")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each instance raises only its own event, so a listener must subscribe to every object it
        ''' watches.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
