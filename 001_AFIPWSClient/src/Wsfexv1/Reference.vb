' Maps responses of the fexv1 web service, in the XML namespace set on each type, to objects that
' XmlSerializer reads and writes. For most result types there is a matching outer response type.
' Each outer type holds its result in FEXResultGet, which is either one object or an array, and
' also holds FEXErr and FEXEvents. These three are serialized in that fixed element order. Every
' property setter stores the new value and then calls the class's own RaisePropertyChanged, so
' bound views see each assignment, including assignments made while a response is being
' deserialized. The classes share no state; each keeps only its private backing fields.
Option Strict On
Option Explicit On


Namespace Wsfexv1
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXResponse_Opc
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Short, so an incoming value outside -32768 to 32767 makes deserialization throw instead
        ''' of wrapping. When the element is absent the field stays 0, which cannot be told apart
        ''' from a real 0.
        ''' </summary>
        Private opc_IdField As Short
        
        ''' <summary>
        ''' Holds the element text exactly as received. It is Nothing when the element is absent and
        ''' an empty string when the element is present but empty.
        ''' </summary>
        Private opc_DsField As String
        
        ''' <summary>
        ''' Kept as a string rather than a Date, so whatever text the service sends passes through
        ''' unchanged. Callers must parse it themselves.
        ''' </summary>
        Private opc_vig_desdeField As String
        
        ''' <summary>
        ''' A string for the same reason as Opc_vig_desde. An absent element leaves Nothing, so
        ''' check for Nothing before parsing.
        ''' </summary>
        Private opc_vig_hastaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Opc_Id() As Short
            Get
                ' Getters return the stored value directly; no conversion or defaulting happens on
                ' read.
                Return Me.opc_IdField
            End Get
            Set
                ' The value is stored before notifying, so a handler that reads the property sees
                ' the new value. The event fires even when the value is unchanged.
                Me.opc_IdField = value
                ' This literal must match the property name exactly. If the property is renamed
                ' and the string is not, bindings listening for the new name get no update.
                Me.RaisePropertyChanged("Opc_Id")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Opc_Ds() As String
            Get
                ' Returns Nothing when the service omitted the element.
                Return Me.opc_DsField
            End Get
            Set
                Me.opc_DsField = value
                ' Each setter passes its own name, so one handler can tell which of the four
                ' properties changed.
                Me.RaisePropertyChanged("Opc_Ds")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Opc_vig_desde() As String
            Get
                Return Me.opc_vig_desdeField
            End Get
            Set
                ' No format check happens here. Any string, including one that is not a date, is
                ' accepted and announced.
                Me.opc_vig_desdeField = value
                Me.RaisePropertyChanged("Opc_vig_desde")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Opc_vig_hasta() As String
            Get
                Return Me.opc_vig_hastaField
            End Get
            Set
                Me.opc_vig_hastaField = value
                ' Every serialized member carries an Order value. XmlSerializer requires Order on
                ' all members once any member uses it, so a new member added here needs one too.
                Me.RaisePropertyChanged("Opc_vig_hasta")
            End Set
        End Property
        
        ''' <summary>
        ''' VB backs this event with a hidden field, PropertyChangedEvent, which holds the combined
        ''' handler delegate that RaisePropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can announce changes to members it adds. Outside code can
        ''' only subscribe.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means that if the last handler is removed on
            ' another thread between the check and the call, the local copy still holds a
            ' delegate. This avoids a NullReferenceException.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the field is Nothing and the call is skipped, so setting
            ' properties costs nothing extra when nothing is bound.
            If (Not (propertyChanged) Is Nothing) Then
                ' Passes Me as the sender and a new argument object per call. All subscribed
                ' handlers run in order on the setter's thread.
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
    Public Class FEXResponse_Opc
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' XmlArray means the items sit inside one wrapper element. If the wrapper is absent the
        ''' field stays Nothing, and if it is present with no items the array is empty. Callers
        ''' should check both cases.
        ''' </summary>
        Private fEXResultGetField() As ClsFEXResponse_Opc
        
        ''' <summary>
        ''' Holds whatever the deserializer built from the FEXErr element, or Nothing if the
        ''' response had none.
        ''' </summary>
        Private fEXErrField As ClsFEXErr
        
        ''' <summary>
        ''' Holds the FEXEvents element in the same way: Nothing when absent.
        ''' </summary>
        Private fEXEventsField As ClsFEXEvents
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXResponse_Opc()
            Get
                ' Returns the stored array itself. Replacing an item inside it changes this object
                ' without raising PropertyChanged; only assigning a whole new array notifies.
                Return Me.fEXResultGetField
            End Get
            Set
                ' Assigning Nothing here is allowed and still raises the event.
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
                ' FEXErr and FEXEvents announce under their own names, separately from
                ' FEXResultGet.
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
        ''' The event and its raise method are declared again in each class, because the classes
        ''' share no base type.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Works like the method in ClsFEXResponse_Opc: copy the delegate, check it, then invoke
        ''' it.
        ''' </summary>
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
    Public Class ClsFEXResponse_CheckPermiso
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The status text is stored as received. No fixed set of values is checked here, so
        ''' comparisons must match the service's text exactly.
        ''' </summary>
        Private statusField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Status() As String
            Get
                ' Nothing when the Status element was missing from the response.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                ' The name passed matches the Status property.
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Local copy for the same race reason as in the other classes.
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
    Public Class FEXResponse_CheckPermiso
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A single object marked with XmlElement, not an array, so the response is read as one
        ''' FEXResultGet element.
        ''' </summary>
        Private fEXResultGetField As ClsFEXResponse_CheckPermiso
        
        Private fEXErrField As ClsFEXErr
        
        Private fEXEventsField As ClsFEXEvents
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXResponse_CheckPermiso
            Get
                ' Returns Nothing when the response carried only FEXErr or FEXEvents.
                Return Me.fEXResultGetField
            End Get
            Set
                ' Replacing the result object notifies. Changing its Status afterwards raises the
                ' event on that inner object, not on this one.
                Me.fEXResultGetField = value
                Me.RaisePropertyChanged("FEXResultGet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FEXErr() As ClsFEXErr
            Get
                ' Same FEXErr handling as in FEXResponse_Opc.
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
                ' Returns the stored FEXEvents reference unchanged.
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
                ' Handlers receive this outer response as the sender, not the inner result.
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
    Public Class ClsFEXResponse_PtoVenta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Integer, so values beyond the 32-bit signed range make deserialization fail. An absent
        ''' element leaves 0.
        ''' </summary>
        Private pve_NroField As Integer
        
        ''' <summary>
        ''' Kept as a string, not a Boolean. Any text the service sends is stored without
        ''' conversion, and callers must interpret it.
        ''' </summary>
        Private pve_BloqueadoField As String
        
        ''' <summary>
        ''' A string for the same reason: no parsing happens, and an absent element leaves Nothing.
        ''' </summary>
        Private pve_FchBajaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Pve_Nro() As Integer
            Get
                ' Returns the number as deserialized, with no range check beyond the Integer type.
                Return Me.pve_NroField
            End Get
            Set
                Me.pve_NroField = value
                Me.RaisePropertyChanged("Pve_Nro")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Pve_Bloqueado() As String
            Get
                Return Me.pve_BloqueadoField
            End Get
            Set
                Me.pve_BloqueadoField = value
                ' Announced under the exact property name, like the other setters.
                Me.RaisePropertyChanged("Pve_Bloqueado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Pve_FchBaja() As String
            Get
                Return Me.pve_FchBajaField
            End Get
            Set
                Me.pve_FchBajaField = value
                ' Notifies even when the same text is assigned again.
                Me.RaisePropertyChanged("Pve_FchBaja")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Same copy-then-invoke step used throughout this namespace.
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
    Public Class FEXResponse_PtoVenta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' An array inside a wrapper element, like the one in FEXResponse_Opc. An empty wrapper
        ''' yields a zero-length array and a missing wrapper yields Nothing.
        ''' </summary>
        Private fEXResultGetField() As ClsFEXResponse_PtoVenta
        
        Private fEXErrField As ClsFEXErr
        
        Private fEXEventsField As ClsFEXEvents
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXResponse_PtoVenta()
            Get
                ' Returns the live array, so item edits bypass change notification.
                Return Me.fEXResultGetField
            End Get
            Set
                Me.fEXResultGetField = value
                ' Only whole-array replacement reaches bound views.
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
                ' FEXErr announces separately from the result.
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
                ' FEXEvents follows the same rule.
                Me.RaisePropertyChanged("FEXEvents")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Same pattern as the other response types.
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
    Public Class ClsFEXResponse_LastID
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Long, the 64-bit signed type, so it holds larger values than the Short and Integer
        ''' fields in this namespace. An absent element leaves 0.
        ''' </summary>
        Private idField As Long
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As Long
            Get
                ' Returns the stored value. A result of 0 may mean the element was missing.
                Return Me.idField
            End Get
            Set
                Me.idField = value
                ' Raised on every assignment, including the one made during deserialization.
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Same guarded invoke as elsewhere.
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
    Public Class FEXResponse_LastID
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A single result object, marked with XmlElement as in FEXResponse_CheckPermiso.
        ''' </summary>
        Private fEXResultGetField As ClsFEXResponse_LastID
        
        Private fEXErrField As ClsFEXErr
        
        Private fEXEventsField As ClsFEXEvents
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FEXResultGet() As ClsFEXResponse_LastID
            Get
                ' Nothing when the response had no FEXResultGet element.
                Return Me.fEXResultGetField
            End Get
            Set
                Me.fEXResultGetField = value
                ' Notifies for the reference change only.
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
                ' Same FEXErr handling as the other response types.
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
                ' Same FEXEvents handling.
                Me.RaisePropertyChanged("FEXEvents")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers get this response object as the sender.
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
    Public Class ClsFEXResponse_Ctz
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Decimal keeps base-10 digits exactly. For example, 0.1 read from the XML stays exactly
        ''' 0.1, where a Double would store an approximation. XmlSerializer reads the value in
        ''' culture-independent form with a dot as the separator.
        ''' </summary>
        Private mon_ctzField As Decimal
        
        ''' <summary>
        ''' Kept as text, so callers must parse it before doing any date arithmetic.
        ''' </summary>
        Private mon_fechaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Mon_ctz() As Decimal
            Get
                ' Returns 0 when the element was absent.
                Return Me.mon_ctzField
            End Get
            Set
                Me.mon_ctzField = value
                ' Notifies with the exact property name.
                Me.RaisePropertyChanged("Mon_ctz")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Mon_fecha() As String
            Get
                Return Me.mon_fechaField
            End Get
            Set
                Me.mon_fechaField = value
                ' Notifies even when the same text is assigned again.
                Me.RaisePropertyChanged("Mon_fecha")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Same guarded invoke as the other classes. No outer response type wraps this
                ' result in the code shown here.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
