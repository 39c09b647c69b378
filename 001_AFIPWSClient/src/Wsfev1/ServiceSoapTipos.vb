' Data contracts of the electronic invoice service (WSFEv1) that its other files name but do not
' declare: credentials, the CAE request and its header, the derived header/detail types and the
' parameter-table answers.
Namespace Wsfev1

    ''' <summary>
    ''' Each contract here sets Name to its own class name, so renaming a class in code does not
    ''' change its name on the wire.
    ''' </summary>
    <DataContract(Name:="FEAuthRequest", [Namespace]:=FEV1)> Public Class FEAuthRequest
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property Token As String
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Sign As String
        ''' <summary>
        ''' Cuit is IsRequired, so it is always written, including 0, and a message that lacks it
        ''' fails to deserialize with a SerializationException. Token and Sign above are simply
        ''' omitted when Nothing.
        ''' </summary>
        <DataMember(IsRequired:=True, Order:=2)> Public Property Cuit As Long
    End Class

    <DataContract(Name:="FECAERequest", [Namespace]:=FEV1)> Public Class FECAERequest
        ''' <summary>
        ''' FeCabReq is declared as FECAECabRequest, so an instance of exactly that type needs no
        ''' xsi:type. A header or detail array of Nothing is omitted.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property FeCabReq As FECAECabRequest
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property FeDetReq As FECAEDetRequest()
    End Class

    ''' <summary>
    ''' The KnownType entries let FECAECabRequest and FECAEACabRequest appear wherever FECabRequest
    ''' is the declared type; the serializer then writes an xsi:type naming the derived contract.
    ''' Any further subclass needs its own KnownType here, or serializing it throws.
    ''' </summary>
    <DataContract(Name:="FECabRequest", [Namespace]:=FEV1), KnownType(GetType(FECAECabRequest)), KnownType(GetType(FECAEACabRequest))>
    Public Class FECabRequest
        ''' <summary>
        ''' All three are required. They are written even when 0, and reading a message that lacks
        ''' any of them throws.
        ''' </summary>
        <DataMember(IsRequired:=True, Order:=0)> Public Property CantReg As Integer
        <DataMember(IsRequired:=True, Order:=1)> Public Property PtoVta As Integer
        <DataMember(IsRequired:=True, Order:=2)> Public Property CbteTipo As Integer
    End Class

    ''' <summary>
    ''' This class adds no members, so it carries exactly FECabRequest's three fields under its own
    ''' contract name.
    ''' </summary>
    <DataContract(Name:="FECAECabRequest", [Namespace]:=FEV1)> Public Class FECAECabRequest
        Inherits FECabRequest
    End Class

    <DataContract(Name:="FECAEACabRequest", [Namespace]:=FEV1)> Public Class FECAEACabRequest
        Inherits FECabRequest
    End Class

    <DataContract(Name:="FECAEDetRequest", [Namespace]:=FEV1)> Public Class FECAEDetRequest
        Inherits FEDetRequest
    End Class

    <DataContract(Name:="FECAECabResponse", [Namespace]:=FEV1)> Public Class FECAECabResponse
        Inherits FECabResponse
    End Class

    <DataContract(Name:="FECAEACabResponse", [Namespace]:=FEV1)> Public Class FECAEACabResponse
        Inherits FECabResponse
        ''' <summary>
        ''' DataContractSerializer writes base-class members before derived ones, so Periodo and
        ''' Orden follow whatever FECabResponse declares, even though their Order values are 0 and
        ''' 1.
        ''' </summary>
        <DataMember(IsRequired:=True, Order:=0)> Public Property Periodo As Integer
        <DataMember(IsRequired:=True, Order:=1)> Public Property Orden As Short
    End Class

    <DataContract(Name:="FECAEADetResponse", [Namespace]:=FEV1)> Public Class FECAEADetResponse
        Inherits FEDetResponse
        ''' <summary>
        ''' CAEA likewise comes after the members of FEDetResponse.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property CAEA As String
    End Class

    <DataContract(Name:="IvaTipo", [Namespace]:=FEV1)> Public Class IvaTipo
        ''' <summary>
        ''' Id is a String here and in OpcionalTipo, but an Integer in ConceptoTipo and a Long in
        ''' ActividadesTipo. FchDesde and FchHasta stay as strings exactly as received and are never
        ''' parsed into dates.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property Id As String
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Desc As String
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property FchDesde As String
        <DataMember(EmitDefaultValue:=False, Order:=3)> Public Property FchHasta As String
    End Class

    <DataContract(Name:="OpcionalTipo", [Namespace]:=FEV1)> Public Class OpcionalTipo
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property Id As String
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Desc As String
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property FchDesde As String
        <DataMember(EmitDefaultValue:=False, Order:=3)> Public Property FchHasta As String
    End Class

    <DataContract(Name:="ConceptoTipo", [Namespace]:=FEV1)> Public Class ConceptoTipo
        <DataMember(IsRequired:=True, Order:=0)> Public Property Id As Integer
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Desc As String
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property FchDesde As String
        <DataMember(EmitDefaultValue:=False, Order:=3)> Public Property FchHasta As String
    End Class

    <DataContract(Name:="ActividadesTipo", [Namespace]:=FEV1)> Public Class ActividadesTipo
        <DataMember(IsRequired:=True, Order:=0)> Public Property Id As Long
        <DataMember(IsRequired:=True, Order:=1)> Public Property Orden As Short
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property Desc As String
    End Class

    ''' <summary>
    ''' Every member is optional and omitted when Nothing, so after a call any of ResultGet, Errors
    ''' or Events can be Nothing. For example, a reply carrying only Errors leaves ResultGet as
    ''' Nothing.
    ''' </summary>
    <DataContract(Name:="IvaTipoResponse", [Namespace]:=FEV1)> Public Class IvaTipoResponse
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property ResultGet As IvaTipo()
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Errors As Err()
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property Events As Evt()
    End Class

    <DataContract(Name:="OpcionalTipoResponse", [Namespace]:=FEV1)> Public Class OpcionalTipoResponse
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property ResultGet As OpcionalTipo()
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Errors As Err()
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property Events As Evt()
    End Class

    <DataContract(Name:="ConceptoTipoResponse", [Namespace]:=FEV1)> Public Class ConceptoTipoResponse
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property ResultGet As ConceptoTipo()
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Errors As Err()
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property Events As Evt()
    End Class

    <DataContract(Name:="FEPtoVentaResponse", [Namespace]:=FEV1)> Public Class FEPtoVentaResponse
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property ResultGet As PtoVenta()
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Errors As Err()
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property Events As Evt()
    End Class

    <DataContract(Name:="FEActividadesResponse", [Namespace]:=FEV1)> Public Class FEActividadesResponse
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Property ResultGet As ActividadesTipo()
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public Property Errors As Err()
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public Property Events As Evt()
    End Class

End Namespace
