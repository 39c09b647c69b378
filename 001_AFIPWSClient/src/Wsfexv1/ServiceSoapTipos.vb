' Types of the export invoice service (WSFEXv1) that its other files name but do not declare:
' the last-number query and its answer, the dummy answer and the parameter-table answers.
Namespace Wsfexv1

    ''' <summary>
    ''' Holds the XML namespace that every type below names in its XmlType attribute, so serialized
    ''' elements carry it and incoming elements must carry it to be read.
    ''' </summary>
    Friend Module EspacioFEXV1
        Friend Const FEXV1 As String = "http://ar.gov.afip.dif.fexv1/"
    End Module

    ''' <summary>
    ''' The XmlElement Order values fix the sequence of elements on the wire, and XmlSerializer
    ''' needs Order on every element member once any member has it. Cuit is Long because its values
    ''' may pass Integer's 2,147,483,647, while Pto_venta and Cbte_Tipo must fit Short, up to
    ''' 32,767.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEX_LastCMP
        <XmlElement(Order:=0)> Public Property Token As String
        <XmlElement(Order:=1)> Public Property Sign As String
        <XmlElement(Order:=2)> Public Property Cuit As Long
        <XmlElement(Order:=3)> Public Property Pto_venta As Short
        <XmlElement(Order:=4)> Public Property Cbte_Tipo As Short
    End Class

    ''' <summary>
    ''' Cbte_fecha stays text, so no date parsing happens here, and a missing Cbte_nro element
    ''' deserializes as 0.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_LastCMP
        <XmlElement(Order:=0)> Public Property Cbte_nro As Long
        <XmlElement(Order:=1)> Public Property Cbte_fecha As String
    End Class

    ''' <summary>
    ''' The result is paired with error and event elements, and any element absent from the reply
    ''' leaves its property Nothing.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponseLast_CMP
        <XmlElement(Order:=0)> Public Property FEXResult_LastCMP As ClsFEXResponse_LastCMP
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

    ''' <summary>
    ''' Unlike the table answers, FEXResultGet here is a single element, not an array.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponse_Ctz
        <XmlElement(Order:=0)> Public Property FEXResultGet As ClsFEXResponse_Ctz
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

    ''' <summary>
    ''' Each server field is kept exactly as the received text.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class DummyResponse
        <XmlElement(Order:=0)> Public Property AppServer As String
        <XmlElement(Order:=1)> Public Property DbServer As String
        <XmlElement(Order:=2)> Public Property AuthServer As String
    End Class

    ''' <summary>
    ''' The validity fields are plain strings, so no date conversion or range check is done on them.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_Inc
        <XmlElement(Order:=0)> Public Property Inc_Id As String
        <XmlElement(Order:=1)> Public Property Inc_Ds As String
        <XmlElement(Order:=2)> Public Property Inc_vig_desde As String
        <XmlElement(Order:=3)> Public Property Inc_vig_hasta As String
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_Mon
        <XmlElement(Order:=0)> Public Property Mon_Id As String
        <XmlElement(Order:=1)> Public Property Mon_Ds As String
        <XmlElement(Order:=2)> Public Property Mon_vig_desde As String
        <XmlElement(Order:=3)> Public Property Mon_vig_hasta As String
    End Class

    ''' <summary>
    ''' XmlArray reads FEXResultGet as a wrapper element whose children are named after the item
    ''' type, here ClsFEXResponse_Mon. An empty wrapper gives a zero-length array, and a missing one
    ''' leaves the property Nothing.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponse_Mon
        <XmlArray(Order:=0)> Public Property FEXResultGet As ClsFEXResponse_Mon()
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_Mon_CON_Cotizacion
        <XmlElement(Order:=0)> Public Property Mon_Id As String
        <XmlElement(Order:=1)> Public Property Mon_Ds As String
        ''' <summary>
        ''' Decimal keeps the rate's decimal digits exactly, and it is read from the XML decimal
        ''' form with a dot as separator.
        ''' </summary>
        <XmlElement(Order:=2)> Public Property Mon_ctz As Decimal
        <XmlElement(Order:=3)> Public Property Fecha_ctz As String
    End Class

    ''' <summary>
    ''' Uses the same wrapper layout as the currency answer, with items named
    ''' ClsFEXResponse_Mon_CON_Cotizacion.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponse_Mon_CON_COTIZACION
        <XmlArray(Order:=0)> Public Property FEXResultGet As ClsFEXResponse_Mon_CON_Cotizacion()
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_UMed
        <XmlElement(Order:=0)> Public Property Umed_Id As String
        <XmlElement(Order:=1)> Public Property Umed_Ds As String
        <XmlElement(Order:=2)> Public Property Umed_vig_desde As String
        <XmlElement(Order:=3)> Public Property Umed_vig_hasta As String
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponse_Umed
        <XmlArray(Order:=0)> Public Property FEXResultGet As ClsFEXResponse_UMed()
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_Idi
        ''' <summary>
        ''' Idi_Id is numeric, unlike the string identifiers of the other tables, so non-numeric
        ''' text in this element makes deserialization fail.
        ''' </summary>
        <XmlElement(Order:=0)> Public Property Idi_Id As Integer
        <XmlElement(Order:=1)> Public Property Idi_Ds As String
        <XmlElement(Order:=2)> Public Property Idi_vig_desde As String
        <XmlElement(Order:=3)> Public Property Idi_vig_hasta As String
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponse_Idi
        <XmlArray(Order:=0)> Public Property FEXResultGet As ClsFEXResponse_Idi()
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_DST_pais
        ''' <summary>
        ''' A code outside the Short range of -32,768 to 32,767 makes deserialization fail.
        ''' </summary>
        <XmlElement(Order:=0)> Public Property DST_Codigo As Short
        <XmlElement(Order:=1)> Public Property DST_Ds As String
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponse_DST_pais
        <XmlArray(Order:=0)> Public Property FEXResultGet As ClsFEXResponse_DST_pais()
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

    <XmlType([Namespace]:=FEXV1)> Public Class ClsFEXResponse_DST_cuit
        ''' <summary>
        ''' DST_CUIT is Long for the same range reason as Cuit in the last-number query.
        ''' </summary>
        <XmlElement(Order:=0)> Public Property DST_CUIT As Long
        <XmlElement(Order:=1)> Public Property DST_Ds As String
    End Class

    ''' <summary>
    ''' Follows the same wrapper-and-items layout, with the error and event elements after the
    ''' array.
    ''' </summary>
    <XmlType([Namespace]:=FEXV1)> Public Class FEXResponse_DST_cuit
        <XmlArray(Order:=0)> Public Property FEXResultGet As ClsFEXResponse_DST_cuit()
        <XmlElement(Order:=1)> Public Property FEXErr As ClsFEXErr
        <XmlElement(Order:=2)> Public Property FEXEvents As ClsFEXEvents
    End Class

End Namespace
