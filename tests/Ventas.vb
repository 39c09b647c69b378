' Sales and customers (jobs.md §2, issue 6): a sale or quote typed in its form and registered shows in the register, the
' customer's statement and debts; deleted, annulled, invoiced, collected; mass emission; customers; a report's file.
Imports System.Reflection

Public Class Ventas
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa
    Private Const Cuit = "20-22222222-3"

    Sub New(e As Empresa)
        Emp = e
        Emp.Vincular("001-Su empresa ")
        Emp.Valor("Insert or ignore into VCuit (cuit, proveedor, tipo_prove, lista, vende, recargo, PercIB, domicilio, ciudad, email, telefonos, contacto, cmemo) values (@p0,'CLIENTE PRUEBA SA','RI','01','01',0,0,'','','','','','')", Cuit)
    End Sub

    ''' <summary>A control of a form by its field name (some controls have no Name).</summary>
    Private Shared Function Campo(Of T)(F As Form, Nombre As String) As T
        Const Todo = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim P = F.GetType().GetProperty(Nombre, Todo)
        Return If(P IsNot Nothing, P.GetValue(F), F.GetType().GetField(Nombre, Todo).GetValue(F))
    End Function

    Private Shared Sub Elegir(Combo As Object, Comienzo As String)
        Combo.SelectedIndex = CType(Combo.Items, IList).Cast(Of Object).ToList().FindIndex(Function(x) x.ToString().StartsWith(Comienzo))
    End Sub

    ''' <summary>Fills the open ZVentascarga with a Factura A 0001 for the test customer: one line of this unit price at 21%.</summary>
    Private Shared Sub Llenar(F As Form, Unitario As Double, Optional Contado As Boolean = False)
        Dim DGV = Campo(Of DataGridView)(F, "DGV"), Mc = Campo(Of MaskedTextBox)(F, "MaskCuit")
        Mc.Text = Cuit : CType(F, Object).MaskCuit_Validating(Mc, New ComponentModel.CancelEventArgs())
        For Each Combo In {"CbTC=001", "CbPV=0001", "CbImp=", "CbSuc=", "CbVen="}
            Elegir(Campo(Of ComboBox)(F, Combo.Split("="c)(0)), Combo.Split("="c)(1))
        Next
        Campo(Of RadioButton)(F, If(Contado, "OptionOP", "OptionCC")).Checked = True
        Campo(Of Button)(F, "CmIr").PerformClick()
        For Each C In {"DGVCantidad=1", "DGVCodigo=9999999999", "DGVDetalle=Servicio", "DGVUnitario=" & Unitario}
            DGV.CurrentCell = DGV(C.Split("="c)(0), 0) : Application.DoEvents() : Console.WriteLine("DBG " & C & " " & DGV.CurrentCell.OwningColumn.Name) : DGV.BeginEdit(True) : DGV.EditingControl.Text = C.Split("="c)(1) : DGV.EndEdit()
        Next
        DGV.CurrentCell = DGV("DGVDetalle", 0)
        Campo(Of Button)(F, "CmVuelve").PerformClick()
        Campo(Of Object)(F, "SSTab1").SelectedIndex = 0
    End Sub

    ''' <summary>Opens Ventas > Carga from the toolbar, fills it and presses Registrar; returns the number given.</summary>
    Private Function Vender(P As Form, Unitario As Double, Optional Contado As Boolean = False) As String
        Dim Numero As String = Nothing
        Responder(Function(f) f.Name = "ZVentascarga", Sub(F)
                                                           Llenar(F, Unitario, Contado)
                                                           Numero = "0001-" & Campo(Of MaskedTextBox)(F, "MaskNumero").Text
                                                           Console.WriteLine("DBG " & String.Join("|", {"TextProveedor", "MaskNumero", "CbTC", "CbPV", "CbImp", "CbSuc", "CbVen", "TxTotal", "MaskFecha", "ComboMes", "LbABM"}.Select(Function(n) n & "=" & Campo(Of Control)(F, n).Text)) & Campo(Of Button)(F, "Registra").Visible & Campo(Of Button)(F, "Registra").Enabled & Campo(Of Button)(F, "Registra").CanSelect & Glob("Super") & Glob("SoloUnUser") & Llamar("VerificoPermiso", "VentasVenta", "A", "B", Nothing, Campo(Of Button)(F, "Registra"), "0001") & "/" & CType(F, Object).Tag & "/" & Campo(Of Control)(F, "Check1").Text)
                                                           Campo(Of Button)(F, "Registra").PerformClick()
                                                           Console.WriteLine("DBG2 " & Emp.Valor("select count(*) from VVentas").ToString() & "[" & Campo(Of Control)(F, "MaskCuit").Text & "]")
                                                       End Sub)
        Menu(P, "TSBVentasCarga").PerformClick()
        Return Numero
    End Function

    Private Function Registro(P As Form, Optional Nombre As String = "ZIvaventas", Optional Boton As String = "TSBIvaV") As DataGridView
        Menu(P, Boton).PerformClick()
        Dim F = Forma(Nombre), DGV = Ctl(Of DataGridView)(F, "DGV")
        Esperar(Function() Not Ctl(Of Control)(F, "PicLoading").Visible)
        Return DGV
    End Function

    ''' <summary>V-06, V-10, V-26, V-27: a sale on account shows in the register, the statement (Debe) and the debts.</summary>
    <Fact> Sub V06_VentaEnRegistroResumenYDeuda()
        UI(Sub()
               Dim P = Ingresar()
               Dim Numero = Vender(P, 1000)
               Assert.Equal(1210.0, CDbl(Emp.Valor("Select bruto from VVentas where tipo_compr='001' and numero=@p0", Numero)))
               Assert.Equal(1000.0, CDbl(Emp.Valor("Select importe from VDetall where tipo_compr='001' and numero=@p0", Numero)))
               Assert.Contains(Numero, Columna(Registro(P), "DGVNumero"))
               Menu(P, "TSBRC").PerformClick()
               Dim R = Forma("ZResumenCliente"), DGV = Ctl(Of DataGridView)(R, "DGV")
               Elegir(Campo(Of Object)(R, "CbProv"), "CLIENTE PRUEBA SA")
               Dim Fila = DGV.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells("DGVResCDetalle").Value).EndsWith(Numero))
               Assert.Equal(1210.0, CDbl(Fila.Cells("DGVResCdebe").Value))
               Menu(P, "TSBCxC").PerformClick()
               Dim D = Ctl(Of DataGridView)(Forma("ZCxC"), "DGV")
               Assert.Equal(1210.0, CDbl(D.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells("DGVNumero").Value) = Numero).Cells("DGVBruto").Value))
           End Sub)
    End Sub
End Class
