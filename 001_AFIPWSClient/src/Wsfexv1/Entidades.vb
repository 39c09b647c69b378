Imports System.Xml.Serialization
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices.ComTypes
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports AFIPWSClient.AFIPWSClient
Imports AFIPWSClient.Wsaa

Namespace Wsfexv1

    ''' <summary>
    ''' Response type for the activities query. The XmlType namespace must match the one in the
    ''' export service's XML. If it does not, the serializer will not bind the incoming elements and
    ''' every property stays Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
        System.SerializableAttribute(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.ComponentModel.DesignerCategoryAttribute("code"),
        System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>
    Public Class FEXResponse_Actividades
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds Nothing until a response is deserialized or a caller assigns it.
        ''' </summary>
        Private fEXResultGetField() As ClsFEXResponse_ActividadTipo

        Private fEXErrField As ClsFEXErr

        Private fEXEventsField As ClsFEXEvents

        ''' <summary>
        ''' Once one member carries Order, XmlSerializer requires an Order on every serialized
        ''' member. The numbers 0, 1, 2 fix the element sequence, so any new member needs the next
        ''' number too.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property FEXResultGet() As ClsFEXResponse_ActividadTipo()
            Get
                Return Me.fEXResultGetField
            End Get
            Set
                Me.fEXResultGetField = value
                ' Raised on every assignment, even when the value is unchanged. RaiseEvent does
                ' nothing when no handler is attached.
                Me.RaisePropertyChanged("FEXResultGet")
            End Set
        End Property

        ''' <summary>
        ''' The type lets the result, the error and the events all be set at once, so callers check
        ''' each one instead of inferring one from another.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property FEXErr() As ClsFEXErr
            Get
                Return Me.fEXErrField
            End Get
            Set
                Me.fEXErrField = value
                Me.RaisePropertyChanged("FEXErr")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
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
        ''' Each class declares its own event and raiser, so a handler attached here only hears
        ''' about this object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
            Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' The name passed must match the property name exactly, or bindings listening for that
        ''' property will not refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Credentials sent with export calls. The elements go in the order Token, Sign, Cuit. Cuit is
    ''' numeric, so leading zeros are not kept.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
      System.SerializableAttribute(),
      System.Diagnostics.DebuggerStepThroughAttribute(),
      System.ComponentModel.DesignerCategoryAttribute("code"),
      System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>
    Public Class ClsFEXAuthRequest
        Implements System.ComponentModel.INotifyPropertyChanged

        Private tokenField As String

        Private signField As String

        Private cuitField As Long

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property Token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
                Me.RaisePropertyChanged("Token")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property Sign() As String
            Get
                Return Me.signField
            End Get
            Set
                Me.signField = value
                Me.RaisePropertyChanged("Sign")
            End Set
        End Property

        ''' <summary>
        ''' Long is used because a value above 2,147,483,647 would not fit in Integer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property Cuit() As Long
            Get
                Return Me.cuitField
            End Get
            Set
                Me.cuitField = value
                Me.RaisePropertyChanged("Cuit")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
            Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Error block of a reply. ErrCode is a value type and reads 0 when the element is absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
      System.SerializableAttribute(),
      System.Diagnostics.DebuggerStepThroughAttribute(),
      System.ComponentModel.DesignerCategoryAttribute("code"),
      System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>
    Public Class ClsFEXErr
        Implements System.ComponentModel.INotifyPropertyChanged

        Private errCodeField As Integer

        Private errMsgField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property ErrCode() As Integer
            Get
                Return Me.errCodeField
            End Get
            Set
                Me.errCodeField = value
                Me.RaisePropertyChanged("ErrCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property ErrMsg() As String
            Get
                Return Me.errMsgField
            End Get
            Set
                Me.errMsgField = value
                Me.RaisePropertyChanged("ErrMsg")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
            Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' One activity entry. Orden is a Short, so a value outside -32,768 to 32,767 makes
    ''' deserialization fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
      System.SerializableAttribute(),
      System.Diagnostics.DebuggerStepThroughAttribute(),
      System.ComponentModel.DesignerCategoryAttribute("code"),
      System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>
    Public Class ClsFEXResponse_ActividadTipo
        Implements System.ComponentModel.INotifyPropertyChanged

        Private idField As Long

        Private ordenField As Short

        Private descField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property Id() As Long
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property Orden() As Short
            Get
                Return Me.ordenField
            End Get
            Set
                Me.ordenField = value
                Me.RaisePropertyChanged("Orden")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property Desc() As String
            Get
                Return Me.descField
            End Get
            Set
                Me.descField = value
                Me.RaisePropertyChanged("Desc")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
            Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Event block. Like ClsFEXErr, EventCode reads 0 when the element is missing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),
      System.SerializableAttribute(),
      System.Diagnostics.DebuggerStepThroughAttribute(),
      System.ComponentModel.DesignerCategoryAttribute("code"),
      System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>
    Public Class ClsFEXEvents
        Implements System.ComponentModel.INotifyPropertyChanged

        Private eventCodeField As Integer

        Private eventMsgField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property EventCode() As Integer
            Get
                Return Me.eventCodeField
            End Get
            Set
                Me.eventCodeField = value
                Me.RaisePropertyChanged("EventCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property EventMsg() As String
            Get
                Return Me.eventMsgField
            End Get
            Set
                Me.eventMsgField = value
                Me.RaisePropertyChanged("EventMsg")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
            Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
