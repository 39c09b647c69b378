' Records stock movements of four kinds, chosen by the index of CbTipo: manual adjustments (0),
' entries by purchase delivery notes (1), exits by sales delivery notes (2) and transfers between
' depots (3). The grid DGV is bound to the per-user working table UID & "St". Load fills it,
' LlenaTablaProvisoria rewrites it from the grid, and closing drops it. When the form was opened
' from ComprasCarga, closing only hides the form, so the table keeps its lines. Cell events keep
' the three footer totals Lb1_0, Lb1_1 and Lb1_2 (total, quantity, valuation) current, using
' AveriguaCosto for unit cost. Registra_Click validates the header and lines, rejects numbers
' already registered, then LlenaTabla appends the grid lines to SStock. The form's Text and Tag
' choose which other form (StockCargaConsulta, ComprasCarga or ZIvaventas2) supplies its header
' values.
Imports DAO
Imports DAO.RecordsetTypeEnum
Imports DAO.RecordsetOptionEnum

Friend Class StockCarga
    Inherits Form
    Private ReadOnly Mdb As New DBEngine
    ''' <summary>
    ''' Account code found on Load by searching CCuenta names, without regard to case, for
    ''' 'mercader' or 'bienes de cam'. It holds two spaces when nothing matches. Both the supplier
    ''' lookup and MaskCuit_Validating accept only suppliers whose imputacion equals it.
    ''' </summary>
    Dim CtaMerca As String
    ''' <summary>
    ''' Filled on Load with up to 100 distinct details of VDetall lines with code "9999999999", most
    ''' frequent first. It is attached only to the editor of the DGVNombre column.
    ''' </summary>
    Dim AutoCompleteArticulo As New AutoCompleteStringCollection
    ''' <summary>
    ''' Makes Enter act as Tab on every control except buttons, opens a party lookup when Enter is
    ''' pressed on an unfilled CUIT, and swaps decimal keys to the system separator. Returning True
    ''' tells WinForms the key was consumed.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Dim RetVal = False
        If keyData = Keys.Enter Then
            ' The pattern is the text of the CUIT mask with nothing typed. Enter there opens a
            ' supplier or customer picker instead of moving on, depending on the movement type.
            If ActiveControl.Name = "MaskCuit" And MaskCuit.Text = "  -        - " Then
                RetVal = True
                If CbTipo.SelectedIndex = 1 Then
                    ' The Tag carries an extra SQL condition, so the supplier list offers only
                    ' suppliers imputed to the goods account in CtaMerca. The fourth toolbar item
                    ' is clicked programmatically before the dialog is shown. Afterwards the
                    ' validating handler runs by hand to load LbProveedor from whatever CUIT the
                    ' picker left in the mask.
                    Proveedores.Tag = " and imputacion='" & SqlTexto(CtaMerca) & "' "
                    Proveedores.Tlb_ButtonClick(Proveedores.Tlb.Items(3), New EventArgs)
                    Proveedores.ShowDialog()
                    MaskCuit_Validating(MaskCuit, New ComponentModel.CancelEventArgs(False))
                Else
                    ZClientes.Tag = "xCargaStock"
                    ZClientes.Tlb_ButtonClick(ZClientes.Tlb.Items(3), New EventArgs)
                    ZClientes._Tlb_Selecciona.Enabled = True
                    ZClientes.ShowDialog()
                    MaskCuit_Validating(MaskCuit, New ComponentModel.CancelEventArgs(False))
                End If
                ' After the picker closes, a Tab moves focus past the CUIT box and the function
                ' returns at once, skipping the separator handling below.
                SendKeys.Send("{TAB}")
                Return RetVal
            End If
            ' Buttons keep Enter so they still click. Any other control consumes it and gets a Tab
            ' instead.
            If Not TypeOf ActiveControl Is Button Then
                RetVal = True
                If TypeOf ActiveControl Is DataGridView Then
                    If IsNothing(DGV.CurrentCell) Then
                        SendKeys.Send("{TAB}")
                    Else
                        ' In grid column 1 Enter sends a space instead of a Tab, so focus stays in
                        ' that cell. Outside a current cell, or in any other column, the grid
                        ' moves on with Tab.
                        If DGV.CurrentCell.ColumnIndex = 1 Then
                            SendKeys.Send(" ")
                        Else
                            SendKeys.Send("{TAB}")
                        End If
                    End If
                Else
                    SendKeys.Send("{TAB}")
                End If
            End If
        End If
        ' With Sep equal to ".", the comma key is swallowed and a "." is sent. Otherwise the
        ' numeric-pad Decimal key is swallowed and a "," is sent. For example, with Sep "," the
        ' pad key types ",". These checks also run after the Enter handling and can set RetVal on
        ' their own.
        If Sep = "." Then 'Obliga a la correcta lectura del separador decimal del sistema
            If keyData = Keys.Oemcomma Then
                RetVal = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Then
                RetVal = True
                EnviaSeparador(Me, ",")
            End If
        End If
        Return RetVal
    End Function
    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        ' Under Mono the button's result runs the closing before its click, which asked already: the form is gone, or it stays on a No.
        If IsDisposed Or DialogResult = DialogResult.None Then Exit Sub
        Close()
    End Sub
    ''' <summary>
    ''' Status 0 is refused once the form is visible, and the combo falls back to 1. While the form
    ''' is still hidden, code may set index 0 from a stored budget without the refusal.
    ''' </summary>
    Private Sub CbPresup_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CbPresup.SelectedIndexChanged
        If CbPresup.SelectedIndex = 0 And Me.Visible Then
            CbPresup.SelectedIndex = 1
            MuestraTooltip("No es posible asignar este status a un presupuesto remitido.", Sender, 1)
        End If
    End Sub
    ''' <summary>
    ''' First hides every control and grid column that depends on the type, then shows only those of
    ''' the selected type. Types 0 and 3 put a fixed, filled CUIT into the hidden mask, so the
    ''' unfilled-CUIT checks in Registra_Click and MaskCuit_Validating do not stop them.
    ''' </summary>
    Private Sub CbTipo_SelectedIndexChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles CbTipo.SelectedIndexChanged
        MaskCuit.Visible = False
        LbProveedor.Visible = False
        Lb1_2.Visible = False
        Lb1_0.Visible = False
        Label6.Visible = False
        CbDesdeDep.Visible = False
        CbHastaDep.Visible = False
        DGV.Columns.Item("DGVValuación").Visible = False
        DGV.Columns.Item("DGVDepósito").Visible = False
        DGV.Columns.Item("DGVImporte").Visible = False
        DGV.Columns.Item("DGVTotal").Visible = False
        If CbTipo.SelectedIndex = 0 Then
            Label3.Text = "Ajustes de stock"
            MaskCuit.Text = "00-00000000-0"
            MaskCuit.BackColor = SystemColors.Window
            LbProveedor.Text = ""
            Label4.Text = ""
            DGV.Columns.Item("DGVImporte").Visible = True
            DGV.Columns.Item("DGVTotal").Visible = True
            DGV.Columns.Item("DGVValuación").Visible = True
            DGV.Columns.Item("DGVDepósito").Visible = True
            Lb1_2.Visible = True
            Lb1_0.Visible = True
            ' Rows.Count - 2 leaves out the trailing new-row placeholder. For example, three data
            ' lines plus the new row give Count 4, so i runs 0 to 2.
            For i As Integer = 0 To DGV.Rows.Count - 2
                ' The valuation of each line becomes its quantity times AveriguaCosto. Lines coded
                ' "9999999999" keep the valuation they already had, and no cost lookup is made for
                ' them.
                If NulltoNada(DGV.Item("DGVCodigo", i).Value) <> "9999999999" Then DGV.Item("DGVValuación", i).Value = DGV.Item("DGVCantidad", i).Value * AveriguaCosto(DGV.Item("DGVCodigo", i).Value)
            Next
            ' The "Fixed" format shows two decimals, for example 1234.5 appears as 1234.50.
            Lb1_2.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVValuación").Index), "Fixed")
        ElseIf CbTipo.SelectedIndex = 1 Then
            ' Types 1 and 2 show the CUIT mask and party label so the user must name a supplier or
            ' a customer. They hide the valuation column and its footer.
            Label3.Text = "Ingreso de artículos al stock por remitos de compra"
            MaskCuit.Visible = True
            MaskCuit.Text = "-        - "
            LbProveedor.Visible = True
            Label4.Text = "CUIT/DNI del proveedor:"
            DGV.Columns.Item("DGVImporte").Visible = True
            DGV.Columns.Item("DGVTotal").Visible = True
            DGV.Columns.Item("DGVDepósito").Visible = True
            Lb1_0.Visible = True
        ElseIf CbTipo.SelectedIndex = 2 Then
            Label3.Text = "Salida de artículos del stock por remitos de venta"
            MaskCuit.Visible = True
            LbProveedor.Visible = True
            MaskCuit.Text = "-        - "
            Label4.Text = "CUIT/DNI del cliente:"
            DGV.Columns.Item("DGVImporte").Visible = True
            DGV.Columns.Item("DGVTotal").Visible = True
            DGV.Columns.Item("DGVDepósito").Visible = True
            Lb1_0.Visible = True
        Else
            ' Transfers need no party. The source and destination depots come from CbDesdeDep and
            ' CbHastaDep, and LlenaTabla writes the line's quantity out of one and into the other.
            Label3.Text = "Traspaso de artículos entre depósitos (SÓLO CONSIGNAR DATOS DE SALIDAS)"
            MaskCuit.Text = "00-00000000-0"
            MaskCuit.BackColor = SystemColors.Window
            LbProveedor.Text = ""
            Label4.Text = "Desde depósito:"
            Label6.Visible = True
            CbDesdeDep.Visible = True
            CbHastaDep.Visible = True
        End If
        ' Called by hand so that DGVNombre refits to the width freed or taken by the columns just
        ' shown or hidden.
        StockCarga_Resize(Nothing, New EventArgs)
    End Sub
    ''' <summary>
    ''' Proposes the next movement number when the type is left while the number mask still shows
    ''' its zero pattern. Type 1 is skipped.
    ''' </summary>
    Private Sub CbTipo_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CbTipo.Validating
        Dim mBD As Database, dbRs As Recordset, Rs As Recordset
        ' In VB the comparison binds tighter than Not, so this reads "type is not 1" and "number
        ' is still the zero pattern".
        If Not CbTipo.SelectedIndex = 1 And MaskNumero.Text = "0000-00000000" Then
            mBD = ConectarBD(MiRuta)
            ' Finds the highest numeric value of the last eight characters of the numero field
            ' among movements of this type.
            dbRs = mBD.OpenRecordset("Select max(val(right(numero,8))) from " & MNube & "SStock where tipo=" & CbTipo.SelectedIndex, dbOpenSnapshot)
            If Not IsDBNull(dbRs.Fields(0).Value) Then
                ' Looks for any movement, of any type, whose last eight digits equal that maximum.
                ' This is only to borrow its first four characters as the prefix.
                Rs = mBD.OpenRecordset("Select numero from " & MNube & "SStock where val(right(iif(isnull(numero),'0',numero),8))=" & dbRs.Fields(0).Value, dbOpenSnapshot)
                ' For example, a maximum of 57 with prefix "0003" gives "0003-" followed by "
                ' 58", where the 58 is right-aligned in eight places.
                If Not IsDBNull(dbRs.Fields(0).Value) Then MaskNumero.Text = Microsoft.VisualBasic.Left(Rs.Fields(0).Value.ToString, 4) & "-" & Microsoft.VisualBasic.Right("        " & dbRs.Fields(0).Value + 1, 8)
                Rs.Close()
            End If
            dbRs.Close()
            mBD.Close()
        End If
    End Sub
    ''' <summary>
    ''' Restores the normal background of whichever depot combo changed. One handler serves both
    ''' combos through sender.
    ''' </summary>
    Private Sub CbHastaDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbHastaDep.SelectedIndexChanged, CbDesdeDep.SelectedIndexChanged
        sender.BackColor = SystemColors.Window
    End Sub
    ''' <summary>
    ''' Preview and print use the same PrintForm1 and differ only in PrintAction.
    ''' </summary>
    Private Sub Command8_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command8.Click
        PrintForm1.PrintAction = Printing.PrintAction.PrintToPreview
        PrintForm1.Print(Me)
    End Sub
    Private Sub Command3_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3_1.Click
        PrintForm1.PrintAction = Printing.PrintAction.PrintToPrinter
        PrintForm1.Print(Me)
    End Sub
    ''' <summary>
    ''' The menu opens only over a grid, because its items act on the active DataGridView. Over any
    ''' other control it is cancelled.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim NewControl As DataGridView = TryCast(ActiveControl, DataGridView)
        If NewControl Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, NewControl)
    End Sub
    ''' <summary>
    ''' A click in column 1 opens the price-list picker, unless column 0 is read-only.
    ''' </summary>
    Private Sub DGV_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV.CellClick
        If e.ColumnIndex = 1 And Not DGV.Columns(0).ReadOnly Then MuestraListaPx()
    End Sub
    ''' <summary>
    ''' Runs on the grid's own event and also by direct call from DGV_CellValidating, which passes
    ''' the current cell. It updates the quantity total, handles code entry through the picker,
    ''' recomputes the line total and valuation, and refreshes the footers.
    ''' </summary>
    Private Sub DGV_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValidated
        Dim Costo As Double, Rs As Recordset, Mdb As Database
        ' Acts only while the cell is in edit mode. Calls made from DGV_CellValidating meet this
        ' condition because they happen before the edit ends.
        If sender.IsCurrentCellInEditMode Then
            If e.ColumnIndex = DGV.Columns("DGVCantidad").Index Then Lb1_1.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVCantidad").Index), "F3")
            ' EditedFormattedValue is read because the typed code is not in Value until EndEdit
            ' below.
            If NulltoNada(DGV.Item("DGVCodigo", e.RowIndex).EditedFormattedValue) <> "" Then
                ' Commits the edit so the lookups below read the typed value. Mono raises CellValidated again inside EndEdit: that call is skipped.
                Static Confirmando As Boolean
                If Confirmando Then Exit Sub
                Confirmando = True : DGV.EndEdit() : Confirmando = False
                ' Code column: the line is looked up in VCodigo by group+code. Before that, any
                ' earlier "Incompleta" mark on the row is cleared.
                If DGV.CurrentCell.ColumnIndex = DGV.Columns.Item("DGVCodigo").Index Then
                    DGV.Item("DGVIncompleta", e.RowIndex).Value = Nothing
                    Mdb = ConectarBD(MiRuta)
                    Rs = Mdb.OpenRecordset("Select * from " & MNube & "VCodigo where grupo+codigo='" & Replace(CStr(DGV.Item("DGVCodigo", e.RowIndex).Value), "'", "''") & "'", dbOpenSnapshot)
                    ' The code "9999999999" is accepted as typed, with no VCodigo lookup and no
                    ' picker.
                    If DGV.Item("DGVCodigo", e.RowIndex).Value = "9999999999" Then
                        Rs.Close()
                        Mdb.Close()
                    ElseIf Rs.EOF Then
                        Rs.Close()
                        Mdb.Close()
                        ' For an unknown code the picker opens. If the line still has no name
                        ' afterwards, it is marked "Incompleta" and the cursor goes back to the
                        ' code cell, skipping the totals.
                        If Not MuestraListaPx() Then
                            DGV.Item("DGVIncompleta", e.RowIndex).Value = "Incompleta"
                            DGV.CurrentCell = DGV.Item(DGV.Columns.Item("DGVCodigo").Index, e.RowIndex)
                            Exit Sub
                        End If
                    Else
                        ' For a known code the picker opens as well, unless it is already on
                        ' screen, so the user can pick the price list.
                        Rs.Close()
                        Mdb.Close()
                        If Not ZListas.Visible Then MuestraListaPx()
                    End If
                End If
                ' The line total is quantity times price on the current row, for example 3 × 12.5
                ' = 37.5. Nulo reads empty cells for the multiplication.
                DGV.Item("DGVTotal", DGV.CurrentRow.Index).Value = Nulo(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value, 1) * Nulo(DGV.Item("DGVImporte", DGV.CurrentRow.Index).Value, 1)
                ' Valuation and totals change only after a price or quantity edit, not after a
                ' code edit.
                If e.ColumnIndex = DGV.Columns.Item("DGVImporte").Index Or e.ColumnIndex = DGV.Columns.Item("DGVCantidad").Index Then
                    Lb1_0.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVTotal").Index), "F2")
                    If NulltoNada(DGV.Item("DGVCodigo", e.RowIndex).Value) <> "9999999999" Then
                        Costo = AveriguaCosto(DGV.Item("DGVCodigo", e.RowIndex).Value)
                        ' The valuation uses the higher of the unit cost and the typed price. For
                        ' example, cost 10 and price 12 on 3 units give 36, while cost 15 and
                        ' price 12 give 45.
                        If Costo < Nulo(DGV.Item("DGVImporte", DGV.CurrentRow.Index).Value, 1) Then
                            DGV.Item("DGVValuación", DGV.CurrentRow.Index).Value = Nulo(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value, 1) * Nulo(DGV.Item("DGVImporte", DGV.CurrentRow.Index).Value, 1)
                        Else
                            DGV.Item("DGVValuación", DGV.CurrentRow.Index).Value = Nulo(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value, 1) * Costo
                        End If
                    End If
                    Lb1_2.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVValuación").Index), "F2")
                End If
                EscrituraTardiaMono(DGV, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the footer labels aligned under their columns when a width changes. CanFocus holds
    ''' this back while the form is not yet ready for input.
    ''' </summary>
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        If CanFocus Then AjustaTx()
    End Sub
    ''' <summary>
    ''' Only horizontal scrolling moves the columns sideways, so only it needs the labels realigned.
    ''' </summary>
    Private Sub DGV_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DGV.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll And CanFocus Then AjustaTx()
    End Sub
    ''' <summary>
    ''' Sets defaults on a row the user just started. The conditions exclude rows added by code
    ''' while the grid has no focus.
    ''' </summary>
    Private Sub DGV_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DGV.UserAddedRow
        If CanFocus And DGV.ContainsFocus Then
            DGV.Item("DGVImporte", DGV.CurrentRow.Index).Value = 0
            DGV.Item("DGVTotal", DGV.CurrentRow.Index).Value = 0
            ' A read-only depot column means only one depot exists (see Load), so that depot is
            ' filled in.
            If DGV.Columns.Item("DGVDepósito").ReadOnly Then DGV.Item("DGVDepósito", DGV.CurrentRow.Index).Value = DGVDepósito.Items(0).ToString
            ' List1 is visible only when the form serves a purchase. The new line then takes the
            ' purchase's branch, from the first 54 characters of ComprasCarga.CbSuc trimmed, when
            ' that entry is in the depot list, and otherwise takes the first depot.
            If List1.Visible Then
                If Not DGV.Columns.Item("DGVDepósito").ReadOnly Then
                    If DGVDepósito.Items.IndexOf(RTrim(Microsoft.VisualBasic.Left(ComprasCarga.CbSuc.Text, 54))) = -1 Then
                        DGV.Item("DGVDepósito", DGV.CurrentRow.Index).Value = DGVDepósito.Items(0).ToString
                    Else
                        DGV.Item("DGVDepósito", DGV.CurrentRow.Index).Value = RTrim(Microsoft.VisualBasic.Left(ComprasCarga.CbSuc.Text, 54))
                    End If
                End If
            Else
                If Not DGV.Columns.Item("DGVDepósito").ReadOnly Then
                    DGV.Item("DGVDepósito", DGV.CurrentRow.Index).Value = DGVDepósito.Items(0).ToString
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Colours the cells through the shared painter. Not Cierre is passed as its third argument.
    ''' </summary>
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, Not Cierre)
    End Sub
    ''' <summary>
    ''' Copies the parsed value into the cell before validation finishes, then runs
    ''' DGV_CellValidated directly, so totals and valuation reflect the value just typed.
    ''' </summary>
    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If sender.IsCurrentCellInEditMode Then
            If DGV.CurrentCell.ColumnIndex = DGV.Columns.Item("DGVCantidad").Index Then
                DGV.Item("DGVCantidad", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                ' Transfers refuse negative quantities. EndEdit commits the value, and Cancel
                ' keeps the cursor in the cell until the value is corrected.
                If CbTipo.SelectedIndex = 3 Then
                    If DGV.Item("DGVCantidad", e.RowIndex).Value < 0 Then
                        DGV.EndEdit()
                        MuestraTooltip("No se pueden transferir artículos en negativo entre depósitos.", sender, 1)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
            ElseIf DGV.CurrentCell.ColumnIndex = DGV.Columns.Item("DGVImporte").Index Then
                ' Price edits are parsed the same way. Convierte turns the typed text into the
                ' number stored in the cell.
                DGV.Item("DGVImporte", e.RowIndex).Value = Convierte(e.FormattedValue, 0)
                DGV_CellValidated(sender, New DataGridViewCellEventArgs(DGV.CurrentCell.ColumnIndex, DGV.CurrentCell.RowIndex))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Decides which columns of the current line may be edited. Empty or zero quantities, and
    ''' negative ones in a transfer, stay editable, and Home is sent to move to the start of the
    ''' row.
    ''' </summary>
    Private Sub DGV_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV.CurrentCellChanged
        If IsNothing(DGV.CurrentRow) Then Exit Sub
        If IsNothing(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value) Then
            SendKeys.Send("{HOME}")
        ElseIf Nulo(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value.ToString, 1) = 0 Then
            DGV.Columns("DGVCantidad").ReadOnly = False
            SendKeys.Send("{HOME}")
        ElseIf Nulo(DGV.Item("DGVCantidad", DGV.CurrentRow.Index).Value.ToString, 1) < 0 And CbTipo.SelectedIndex = 3 Then
            DGV.Columns("DGVCantidad").ReadOnly = False
            SendKeys.Send("{HOME}")
        Else
            ' A line is locked when it is dated before Limited, when it comes from a delivery note
            ' while a purchase is served, or when the movement belongs to a voucher (LbFact "Si").
            ' For example, a line dated before Limited gets its quantity, list and depot columns
            ' made read-only.
            Dim Bloq As Boolean = False
            If NulltoNada(DGV.Item("DGVFecha", DGV.CurrentRow.Index).Value) <> "" Then
                If DGV.Item("DGVFecha", DGV.CurrentRow.Index).Value < Limited Then Bloq = True
            End If
            If DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value.ToString <> "" And List1.Visible Then Bloq = True
            If LbFact.Text = "Si" Then Bloq = True
            DGV.Columns("DGVCantidad").ReadOnly = Bloq
            DGV.Columns("DGVLista").ReadOnly = Bloq
            ' With a single depot, the depot column stays read-only whatever the lock says.
            If DGVDepósito.Items.Count = 1 Then 'Si hay un solo depósito bloqueamos la columna
                DGV.Columns("DGVDepósito").ReadOnly = True
            Else
                DGV.Columns("DGVDepósito").ReadOnly = Bloq
            End If
        End If
    End Sub
    ''' <summary>
    ''' The same TextBox editor is reused across cells, so the handler is removed before it is added
    ''' to keep one subscription only. Autocomplete is reset to None before being enabled just for
    ''' DGVNombre.
    ''' </summary>
    Private Sub DGV_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DGV.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf PrimeraMayúscula
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.None
            End With
        End If
        If DGV.CurrentCell.ColumnIndex = DGV.Columns.Item("DGVNombre").Index AndAlso TypeOf e.Control Is TextBox Then
            With DirectCast(e.Control, TextBox)
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.CustomSource
                .AutoCompleteCustomSource = AutoCompleteArticulo
            End With
        End If
    End Sub
    ''' <summary>
    ''' A click on a row header selects the whole row. FullRowSelect is what DGV_KeyDown needs
    ''' before Delete removes a line.
    ''' </summary>
    Private Sub DGV_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.RowHeaderMouseClick
        DGV.CurrentCell = DGV.Item(0, e.RowIndex)
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.CurrentCell.Selected = True
    End Sub
    ''' <summary>
    ''' Entering any cell returns to cell selection, which ends the whole-row mode set by a
    ''' row-header click.
    ''' </summary>
    Private Sub DGV_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellEnter
        DGV.SelectionMode = DataGridViewSelectionMode.CellSelect
        ' Selecting fails when there is no current cell. The error is ignored.
        Try
            DGV.CurrentCell.Selected = True
        Catch
        End Try
        ' A line with no code yet needs an editable quantity.
        If NulltoNada(DGV.Item("DGVCodigo", DGV.CurrentRow.Index).Value) = "" Then DGV.Columns("DGVCantidad").ReadOnly = False
    End Sub
    ''' <summary>
    ''' Handling this event keeps the grid from showing its own error dialog for values it cannot
    ''' format.
    ''' </summary>
    Private Sub DGV_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV.DataError
        e.Cancel = False
    End Sub
    ''' <summary>
    ''' Delete removes a whole line only in full-row selection. The footers are recomputed after
    ''' removal. In column DGVLista the key 9 instead puts the code "9999999999" on the line and
    ''' jumps to its name.
    ''' </summary>
    Private Sub DGV_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV.KeyDown
        If e.KeyCode = Keys.Delete And DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            e.Handled = True
            i = CType(sender, DataGridView).CurrentRow.Index
            Try
                DGV.CurrentCell = DGV.Item(0, DGV.CurrentRow.Index)
                ' When the grid does not allow deleting rows, the key only beeps.
                If DGV.AllowUserToDeleteRows Then
                    ' While a purchase is served, lines brought in from a delivery note (DGVNumero
                    ' filled) cannot be deleted here. Only unselecting the note in List1 removes
                    ' them.
                    If List1.Visible Then
                        If NulltoNada(DGV.Item("DGVNumero", DGV.CurrentRow.Index).Value) <> "" Then
                            MuestraTooltip("Imposible eliminar esta línea. Active o desactive el remito asociado en el cuadro superior.", sender, 1)
                            Exit Sub
                        Else
                            QuitaLinea(DGV, i)
                            Lb1_1.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVCantidad").Index), "F3")
                            Lb1_0.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVTotal").Index), "Fixed")
                            Lb1_2.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVValuación").Index), "Fixed")
                        End If
                    Else
                        ' Otherwise only lines dated strictly after Limited can be deleted, so a
                        ' line dated exactly on Limited is refused as well.
                        If NulltoFecha(DGV.Item("DGVFecha", DGV.CurrentRow.Index).Value, 1) > Limited Then
                            QuitaLinea(DGV, i)
                            Lb1_1.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVCantidad").Index), "F3")
                            Lb1_0.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVTotal").Index), "Fixed")
                            Lb1_2.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVValuación").Index), "Fixed")
                        Else
                            MuestraTooltip("Imposible eliminar un movimiento de stock registrado en un período cerrado.", sender, 1)
                            Exit Sub
                        End If
                    End If
                Else
                    Beep()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical)
            End Try
        ElseIf Not IsNothing(sender.CurrentRow) Then
            ' Both the main-row 9 key and the numeric-pad 9 key trigger this.
            If DGV.CurrentCell.ColumnIndex = DGV.Columns("DGVLista").Index And (e.KeyCode = Keys.D9 Or e.KeyCode = Keys.NumPad9) Then
                DGV.Item("DGVCodigo", DGV.CurrentRow.Index).Value = "9999999999"
                DGV.CurrentCell = DGV.Item("DGVNombre", DGV.CurrentRow.Index)
            End If
        End If
    End Sub
    Private Sub DGV_HandleCreated(sender As Object, e As EventArgs) Handles DGV.HandleCreated
        LineaNuevaMono(DGV) : CabeceraMono(DGV)
    End Sub
    Private Sub DGV_DataSourceChanged(sender As Object, e As EventArgs) Handles DGV.DataSourceChanged
        ' Under Mono the lines are drawn again from their data as a new line is kept (LineaNuevaMono), which drops the values of a
        ' column the data lacks: the valuation, which St doesn't hold, gets a column in the grid's table before the grid binds it.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then CType(DGV.DataSource, DataSet).Tables(0).Columns.Add(DGV.Columns("DGVValuación").DataPropertyName, GetType(Double))
    End Sub
    ''' <summary>
    ''' Blocks leaving a row that has a quantity but lacks data to be saved. Rows without a quantity
    ''' pass, so an empty new row never blocks.
    ''' </summary>
    Private Sub DGV_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGV.RowValidating
        If CanFocus Then
            If NulltoNada(DGV.Item("DGVCantidad", e.RowIndex).Value) <> "" Then
                ' Transfers need only code and name, because LlenaTabla takes their depots from
                ' the two combos. Other types also need the line's depot, unless the depot column
                ' is read-only.
                If CbTipo.SelectedIndex = 3 Then
                    If NulltoNada(DGV.Item("DGVCodigo", e.RowIndex).Value) = "" Or NulltoNada(DGV.Item("DGVNombre", e.RowIndex).Value) = "" Then
                        e.Cancel = True
                        MuestraTooltip("Faltan datos necesarios para registrar esta línea (artículo o descripción)." & vbCrLf & "Presione 'Escape' si desea eliminar la línea completa.", sender, 1)
                    End If
                Else
                    If NulltoNada(DGV.Item("DGVCodigo", e.RowIndex).Value) = "" Or NulltoNada(DGV.Item("DGVNombre", e.RowIndex).Value) = "" Or (NulltoNada(DGV.Item("DGVDepósito", e.RowIndex).Value) = "" And Not DGV.Columns.Item("DGVDepósito").ReadOnly) Then
                        e.Cancel = True
                        MuestraTooltip("Faltan datos necesarios para registrar esta línea (artículo, descripción o depósito)." & vbCrLf & "Presione 'Escape' si desea eliminar la línea completa.", sender, 1)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    ''' <summary>
    ''' Runs the purchase setup only when the form was opened from ComprasCarga. It runs only the
    ''' first time, because Registra.DialogResult starts at None and is set to Cancel inside.
    ''' </summary>
    Private Sub StockCarga_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Me.Tag = "ComprasCarga" And Registra.DialogResult = Windows.Forms.DialogResult.None Then
            ' If Controli is below Limite, the grid and the note list are made read-only for this
            ' purchase.
            If Controli < Limite Then
                DGV.ReadOnly = True
                DGV.AllowUserToAddRows = False
                List1.Enabled = False
            End If
            MaskCuit.Text = ComprasCarga.MaskCuit.Text
            DGV.Columns.Item("DGVNumero").Visible = True
            Registra.Top = 12
            Registra.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            DGV.Width = Me.ClientSize.Width
            Label3.Width = Me.ClientSize.Width
            ' Setting this makes the purchase setup above run once for this form instance.
            ' Registra_Click then just hands the total back and closes.
            Registra.DialogResult = Windows.Forms.DialogResult.Cancel
            List1.Items.Clear()
            Command8.Top = 12
            Command8.Left = Registra.Left - Command8.Width
            Command3_1.Top = 12
            Command3_1.Left = Registra.Left - Command3_1.Width
            ' Each List1 item is built as the date text followed by " - N° " and the number.
            ' List1_Click reads the date from the first ten characters and the number from
            ' character 17 on (ten characters plus six). When modifying, the notes already tied to
            ' this invoice are listed and preselected, then notes not tied to any voucher are
            ' added for the same CUIT.
            If ComprasCarga.LbABM.Text = "Modifica" Then
                LLenaCombo(StrConexion, "Select cstr(fecha)+' - N° '+numero from " & MNube & "SStock where tipo_compr='" & SqlTexto(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value) & "' and nrofact='" & SqlTexto(Ivacompras.DGV.Item("DGVNumero", Ivacompras.DGV.CurrentRow.Index).Value) & "' and tipo=1 and cuit='" & SqlTexto(MaskCuit.Text) & "' and numero<>null group by cstr(fecha)+' - N° '+numero", List1, 0, False)
                For i = 0 To List1.Items.Count - 1
                    List1.SetSelected(i, True)
                Next
            End If
            'Agregamos los remitos que no estén cargados como comprobantes
            LLenaCombo(StrConexion, "Select cstr(fecha)+' - N° '+numero from " & MNube & "SStock where isnull(tipo_compr) and tipo=1 and cuit='" & SqlTexto(MaskCuit.Text) & "' and numero<>Null group by cstr(fecha)+' - N° '+numero", List1, 0, False)
            StockCarga_Resize(Nothing, New EventArgs)
        End If
        AjustaTx()
    End Sub
    ''' <summary>
    ''' F4 starts the calculator, Ctrl+C and Ctrl+V copy and paste grid cells, Delete clears the
    ''' selected cells, and F1 opens the help topic. Handled is set only when the grid helper
    ''' reports it acted.
    ''' </summary>
    Private Sub StockCarga_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.V And e.Control Then
            If PegaExcelaDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyValue = Keys.Delete Then
            If BorraCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3360")
        End If
    End Sub
    ''' <summary>
    ''' Fills the lists and the grid, finds CtaMerca, shows the footers, and then sets the header
    ''' according to the mode given by the form's Text and LbABM. The branches read the current row
    ''' of StockCargaConsulta or ZIvaventas2. At the end, everything is locked when Cierre is False
    ''' and this is not a copy.
    ''' </summary>
    Private Sub StockCarga_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        If Me.Visible Then
            Me.Owner = Principal
            AjustaFondo(Me, LetraGrande, True)
        End If
        Me.Icon = IconoDe(Principal.TSBRemitosCarga.Image)
        ' Only the detail texts of lines coded "9999999999" feed the name autocomplete.
        LlenaAutocomplete(AutoCompleteArticulo, "Select TOP 100 detalle from " & MNube & "VDetall where codigo='9999999999' and not isnull(detalle) group by detalle order by count(*) desc")
        DGVDepósito.Items.Clear()
        ' Lists active depots, plus any depot already used by lines in the working table, so
        ' loaded lines still find their value in the combo column. The first two characters of
        ' each item are the depot code, which LlenaTabla later stores.
        LLenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where (usa=1 and depósito=1) or codigo IN (select left(depósito,2) from " & UID & "St) order by codigo", DGVDepósito, 0, False)
        'Si hay un solo depósito, la columna Depósito dejará de ser "editable"
        If DGVDepósito.Items.Count = 1 Then DGV.Columns.Item("DGVDepósito").ReadOnly = True
        ' The transfer combos get the same list. This gives them the same item count, which the
        ' depot-matching loop further down relies on.
        LLenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where (usa=1 and depósito=1) or codigo IN (select left(depósito,2) from " & UID & "St) order by codigo", CbDesdeDep, 0, False)
        LLenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where (usa=1 and depósito=1) or codigo IN (select left(depósito,2) from " & UID & "St) order by codigo", CbHastaDep, 0, False)
        ' Binds the grid to the per-user working table, which may already hold lines, for example
        ' when a purchase reopens this form.
        LLenaDGV(StrConexion, "Select * from " & UID & "St", DGV, True)
        Dim Mdb As Database = ConectarBD(MiRuta)
        Dim Rs As Recordset
        ' Access's InStr with compare argument 1 compares as text, so the name match ignores case.
        Rs = Mdb.OpenRecordset("Select codigo from CCuenta where InStr(1, nombre, 'mercader', 1) or InStr(1, nombre, 'bienes de cam', 1)", dbOpenSnapshot)
        If Rs.EOF Then
            CtaMerca = "  "
        Else
            CtaMerca = Rs.Fields(0).Value
        End If
        Rs.Close()
        ' Footers are computed from whatever lines the working table already held.
        Lb1_2.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVValuación").Index), "F2")
        Lb1_1.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVCantidad").Index), "F3")
        Lb1_0.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVTotal").Index), "F2")
        'Si solo tilda en la configuración "Movimiento de artículos remitidos" y no tilda "Ajuste manual de stocks"
        If CatStock = 0 And Remitos > 0 Then CbTipo.SelectedIndex = 2
        ' Modify and copy modes take type, CUIT, date and party from the current row of
        ' StockCargaConsulta. Only modify takes the number, locks the type and sets Tag
        ' "Modifica", which Registra_Click and FormClosing test.
        If Me.Text = "Modificación de movimientos de stock" Or LbABM.Text = "Copia" Then
            Frame1.Visible = True
            List1.Visible = False
            Cancela.Visible = True
            CbTipo.Text = StockCargaConsulta.CbTipo.Text
            Application.DoEvents()
            MaskCuit.Text = StockCargaConsulta.DGV.Item("DGVCuit", StockCargaConsulta.DGV.CurrentRow.Index).Value
            If LbABM.Text <> "Copia" Then
                CbTipo.Enabled = False
                MaskNumero.Text = StockCargaConsulta.DGV.Item("DGVNumero", StockCargaConsulta.DGV.CurrentRow.Index).Value
                Me.Tag = "Modifica"
            End If
            MaskFecha.Text = StockCargaConsulta.DGV.Item("DGVFecha", StockCargaConsulta.DGV.CurrentRow.Index).Value
            If Not CbTipo.SelectedIndex = 0 Then LbProveedor.Text = StockCargaConsulta.DGV.Item("DGVProveedor", StockCargaConsulta.DGV.CurrentRow.Index).Value
            ' For a transfer, the party text holds the source depot code at characters 13 and 14
            ' and the destination code in its last two characters. Each combo is set to the item
            ' whose first two characters match.
            If CbTipo.SelectedIndex = 3 Then
                For i = 0 To CbDesdeDep.Items.Count - 1
                    If Microsoft.VisualBasic.Left(CbDesdeDep.Items(i), 2) = Mid(StockCargaConsulta.DGV.Item("DGVProveedor", StockCargaConsulta.DGV.CurrentRow.Index).Value, 13, 2) Then CbDesdeDep.SelectedIndex = i
                    If Microsoft.VisualBasic.Left(CbHastaDep.Items(i), 2) = Microsoft.VisualBasic.Right(StockCargaConsulta.DGV.Item("DGVProveedor", StockCargaConsulta.DGV.CurrentRow.Index).Value, 2) Then CbHastaDep.SelectedIndex = i
                Next
            End If
            Lb1_0.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVTotal").Index), "Fixed")
            Lb1_1.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVCantidad").Index), "#,###0.000")
            ' A movement tied to a voucher (Tipo_compr filled) gets its header locked and LbFact
            ' set to "Si". This later locks its lines, makes LlenaTabla copy the voucher fields,
            ' and makes Registra_Click delete by voucher keys.
            If NulltoNada(StockCargaConsulta.DGV.Item("DGVTipo_compr", StockCargaConsulta.DGV.CurrentRow.Index).Value) <> "" Then
                CbTipo.Enabled = False
                MaskCuit.Enabled = False
                MaskNumero.Enabled = False
                MaskFecha.Enabled = False
                DGV.AllowUserToAddRows = False
                LbFact.Text = "Si"
            End If
            ' A budget whose factura holds " R " plus this movement's number is linked to it. Its
            ' status is then shown in CbPresup and the type is locked.
            Rs = Mdb.OpenRecordset("Select status from " & MNube & "VPresup where factura=' R " & SqlTexto(StockCargaConsulta.DGV.Item("DGVNumero", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "'", dbOpenSnapshot)
            If Not Rs.EOF Then
                CbPresup.Visible = True
                Label31.Visible = True
                CbPresup.SelectedIndex = Rs.Fields(0).Value
                CbTipo.Enabled = False
            End If
            Rs.Close()
        ElseIf Me.Text = "Carga de movimientos de stock (por presupuesto)" Then
            ' Budget mode forces type 2, proposes the next number, and takes the customer from the
            ' current row of ZIvaventas2.
            CbTipo.SelectedIndex = 2
            Application.DoEvents()
            CbTipo_Validating(Nothing, New ComponentModel.CancelEventArgs(False))
            CbTipo.Enabled = False
            MaskCuit.Text = ZIvaventas2.DGV.Item("DGVCuit", ZIvaventas2.DGV.CurrentRow.Index).Value
            MaskCuit.Enabled = False
            LbProveedor.Text = ZIvaventas2.DGV.Item("DGVProveedor", ZIvaventas2.DGV.CurrentRow.Index).Value
            Frame1.Visible = True
            List1.Visible = False
            Cancela.Visible = True
            ' The date is today unless today is past Controld, in which case "01/" & Controlt is
            ' used.
            If Today > Controld Then
                MaskFecha.Text = "01/" & Controlt
            Else
                MaskFecha.Text = Today
            End If
            Label31.Visible = True
            CbPresup.Visible = True
            CbPresup.SelectedIndex = 1
        ElseIf Me.Text = "Carga de movimientos de stock" Then
            ' With the consultation form open, its selected type is reused. Otherwise the form
            ' starts with adjustments.
            If StockCargaConsulta.IsHandleCreated Then
                CbTipo.Text = StockCargaConsulta.CbTipo.Text
            Else
                CbTipo.SelectedIndex = 0
            End If
            Application.DoEvents()
        Else
            If CatStock = 0 And Remitos > 0 Then
                CbTipo.SelectedIndex = 2
                Application.DoEvents()
            Else 'Seleccionamos el tipo de movimiento de stock a cargar
                CbTipo.Text = StockCargaConsulta.CbTipo.Text
                Application.DoEvents()
            End If
        End If
        Mdb.Close()
        ' With Cierre False, every entry field and the grid become read-only, except when copying.
        If Cierre = False And LbABM.Text <> "Copia" Then
            CbTipo.Enabled = False
            MaskNumero.Enabled = False
            MaskFecha.Enabled = False
            MaskCuit.Enabled = False
            DGV.ReadOnly = True
            DGV.AllowUserToAddRows = False
        End If
        StockCarga_Resize(Nothing, New EventArgs)
        CbTipo.Focus()
    End Sub
    Private Sub StockCarga_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, True)
    End Sub
    Public Overrides Function ValidateChildren() As Boolean
        ' Mono's Close checks every box of the form, hidden ones too (the purchase's CUIT asked for a new customer); .NET's Close
        ' of a dialog checks only the active control, the button pressed.
        Return Modal OrElse MyBase.ValidateChildren()
    End Function
    ''' <summary>
    ''' When serving a purchase, closing is cancelled. The grid is saved to the working table and
    ''' the form is only hidden, so the table and its lines survive for ComprasCarga. Otherwise the
    ''' table is dropped.
    ''' </summary>
    Private Sub StockCarga_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.Tag = "ComprasCarga" Then
            e.Cancel = True
            LlenaTablaProvisoria()
            Me.Hide()
            OcultoMono(Me)
        Else
            ' Rows.Count above 1 means at least one line besides the new-row placeholder. No
            ' question is asked when modifying or in budget mode. Answering No keeps the form
            ' open.
            If DGV.Rows.Count > 1 And Me.Tag <> "Modifica" And Me.Text <> "Carga de movimientos de stock (por presupuesto)" Then
                If MsgBox("¿Desea cancelar la registración de este movimiento de stock?", 48 + 4) = vbNo Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            Cursor.Current = Cursors.WaitCursor
            Dim Mdb As Database = ConectarBD(MiRuta)
            ' The working table is dropped on every close outside the purchase mode.
            Mdb.Execute("Drop table " & UID & "St")
            Mdb.Close()
        End If
    End Sub
    Private Sub StockCarga_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub StockCarga_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        AjustaTx()
    End Sub
    ''' <summary>
    ''' Reloads the note lines each time the user clicks a note. It refuses notes dated after the
    ''' purchase, saves the grid, swaps the note lines in the working table for those of the
    ''' selected notes, and rebinds.
    ''' </summary>
    Private Sub List1_Click(sender As Object, e As EventArgs) Handles List1.Click
        ' The condition starts as "1=2", so with no note selected it matches nothing and no note
        ' lines are inserted. With two notes it becomes "1=2 or numero='...' or numero='...'".
        Dim Bl As String = "1=2"
        If Not List1.SelectedIndex = -1 Then
            If CType(Microsoft.VisualBasic.Left(List1.Text, 10), Date) > CDate(ComprasCarga.MaskFecha.Text) And List1.GetSelected(List1.SelectedIndex) Then
                List1.SetSelected(List1.SelectedIndex, False) 'Impide seleccionar un remito más nuevo que la fecha de la factura de Compra
                MuestraTooltip("Imposible imputar un remito de fecha posterior a la factura de compra.", sender, 1)
            End If
        End If
        'pasamos los datos de la grilla a la tabla provisoria
        LlenaTablaProvisoria()
        'Ahora armamos una base temporal con los datos de la compra seleccionada
        For i = 0 To List1.Items.Count - 1
            ' Characters from position 17 on are the note number, as built in StockCarga_Shown.
            If List1.GetSelected(i) Then Bl = Bl & " or numero='" & SqlTexto(Mid(List1.Items(i), 17)) & "'"
        Next
        Dim Mdb As Database = ConectarBD(MiRuta)
        ' Lines typed by hand have no numero and stay. Only lines from notes are replaced.
        Mdb.Execute("Delete from " & UID & "St where not isnull(numero)", dbFailOnError)
        ' When modifying, notes already tied to this invoice's voucher type are loaded as well as
        ' unassigned ones. Otherwise only unassigned notes are loaded. Each line's total is
        ' computed as quantity times price.
        If ComprasCarga.LbABM.Text = "Modifica" Then
            Mdb.Execute("Insert into " & UID & "St Select FECHA, CANTIDAD," & MNube & "sstock.CODIGO as CODIGO, Detalle, IMPORTE, cantidad*importe as TOTAL, NUMERO," & MNube & "sstock.depósito+'- '+nombre as depósito from " & MNube & "SStock, FSucurs where " & MNube & "sstock.depósito=FSucurs.codigo and cuit='" & SqlTexto(MaskCuit.Text) & "' and (tipo_compr='" & SqlTexto(Ivacompras.DGV.Item("DGVTipocompr", Ivacompras.DGV.CurrentRow.Index).Value) & "' or isnull(tipo_compr)) and (" & Bl & ")")
        Else
            Mdb.Execute("Insert into " & UID & "St Select FECHA, CANTIDAD," & MNube & "sstock.CODIGO as CODIGO, Detalle, IMPORTE, cantidad*importe as TOTAL, NUMERO," & MNube & "sstock.depósito+'- '+nombre as depósito from " & MNube & "SStock, FSucurs where " & MNube & "sstock.depósito=FSucurs.codigo and cuit='" & SqlTexto(MaskCuit.Text) & "' and isnull(tipo_compr) and (" & Bl & ")")
        End If
        Mdb.Close()
        ' Rebinding shows the merged table, and the footers are recomputed from it.
        LLenaDGV(StrConexion, "Select * from " & UID & "St", DGV, True)
        Lb1_1.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVCantidad").Index), "F3")
        Lb1_0.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVTotal").Index), "F2")
        Lb1_2.Text = Strings.Format(TotalizaColumnaGrid(DGV, DGV.Columns.Item("DGVValuación").Index), "F2")
    End Sub
    ''' <summary>
    ''' The mask turns red while it still shows the unfilled pattern.
    ''' </summary>
    Private Sub MaskCuit_TextChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles MaskCuit.TextChanged
        MaskCuit.BackColor = IIf(MaskCuit.Text = "  -        - ", Color.LightCoral, SystemColors.Window)
    End Sub
    Private Sub MaskCuit_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskCuit.Enter, MaskNumero.Enter, MaskFecha.Enter
        Resaltar(Sender)
    End Sub
    ''' <summary>
    ''' Fills LbProveedor from the CUIT, or offers to create the party. Returning with Cancel True
    ''' keeps focus in the box. An unfilled CUIT clears the name and is let through.
    ''' </summary>
    Private Sub MaskCuit_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskCuit.Validating
        Dim Ok As Boolean
        Dim Mdb As Database, Rs As Recordset
        If MaskCuit.Text = "  -        - " Then
            LbProveedor.Text = ""
            Exit Sub
        End If
        Mdb = ConectarBD(MiRuta)
        ' Purchase notes need a supplier imputed to CtaMerca.
        If CbTipo.SelectedIndex = 1 Then
            Rs = Mdb.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & SqlTexto(MaskCuit.Text) & "' and imputacion='" & SqlTexto(CtaMerca) & "'", dbOpenSnapshot)
            If Rs.EOF Then
                Rs.Close()
                LbProveedor.Text = ""
                ' A supplier that exists with another imputation is refused with a tooltip only.
                ' LbProveedor stays empty but focus may leave.
                Rs = Mdb.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & SqlTexto(MaskCuit.Text) & "'", dbOpenSnapshot)
                If Rs.EOF Then
                    Rs.Close()
                    ' A well-formed unknown CUIT opens the supplier creation form, passing a goods
                    ' account of CCuenta with usa=1 in its Tag. Without such an account, creation
                    ' is refused.
                    Ok = Validacuit(MaskCuit, ToolTip1, True)
                    If Ok Then
                        Rs = Mdb.OpenRecordset("Select codigo+'- '+nombre from CCuenta where usa=1 and InStr(1,nombre,'mercader',1)", dbOpenSnapshot)
                        If Rs.EOF Then
                            Rs.Close()
                            Mdb.Close()
                            MuestraTooltip("Imposible cargar proveedores de mercaderías. Debe definir una imputación 'Compra de mercaderías' antes de proceder.", Sender, 1)
                            e.Cancel = True
                        Else
                            Proveedoresaltas.Lbmotivo.Text = "alta x stock"
                            Proveedoresaltas.Tag = Rs.Fields(0).Value
                            Rs.Close()
                            Mdb.Close()
                            Proveedoresaltas.ShowDialog()
                            ' Focus stays if LbProveedor is still empty when the creation form
                            ' closes.
                            If LbProveedor.Text = "" Then e.Cancel = True
                        End If
                    Else
                        Mdb.Close()
                        e.Cancel = True
                        MaskCuit_Enter(MaskCuit, New EventArgs)
                        MaskCuit.BackColor = Color.LightCoral
                    End If
                Else
                    MuestraTooltip("Imposible utilizar al proveedor '" + Rs.Fields("proveedor").Value + "'. Debe definir su imputación predeterminada como 'Compra de mercaderías'.", Sender, 1)
                    Rs.Close()
                    Mdb.Close()
                End If
            Else
                LbProveedor.Text = Rs.Fields("proveedor").Value
                Rs.Close()
                Mdb.Close()
            End If
        Else
            ' Sales notes and any other type look the CUIT up among customers in VCuit, and an
            ' unknown but well-formed CUIT opens the customer creation form with the CUIT locked.
            Rs = Mdb.OpenRecordset("Select * from " & MNube & "VCuit where cuit='" & SqlTexto(MaskCuit.Text) & "'", dbOpenSnapshot)
            If Rs.EOF Then
                Rs.Close()
                Mdb.Close()
                LbProveedor.Text = ""
                Ok = Validacuit(MaskCuit, ToolTip1, True)
                If Ok Then
                    ZClientesaltas.MaskCuit.Text = MaskCuit.Text
                    ZClientesaltas.MaskCuit.Enabled = False
                    ZClientesaltas.Text = "Alta de cliente"
                    ZClientesaltas.Lbmotivo.Text = "alta x comprobante"
                    ZClientesaltas.ShowDialog()
                    If LbProveedor.Text = "" Then e.Cancel = True
                Else
                    e.Cancel = True
                    MaskCuit_Enter(MaskCuit, New EventArgs)
                    MaskCuit.BackColor = Color.LightCoral
                End If
            Else
                LbProveedor.Text = Rs.Fields("proveedor").Value
                Rs.Close()
                Mdb.Close()
            End If
        End If
    End Sub
    Private Sub MaskFecha_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskFecha.Validating
        ' ControlFecha's result is used as Cancel, so True means the date was rejected.
        e.Cancel = ControlFecha(MaskFecha, ToolTip1, "")
        If e.Cancel Then Exit Sub
        ' Dates before Limited are refused unless Super is set.
        If CType(MaskFecha.Text, Date) < Limited And Not Super Then
            MuestraTooltip("La fecha no puede ser anterior a la del último período cerrado.", Sender, 1)
            e.Cancel = True
            Resaltar(MaskFecha)
        End If
    End Sub
    ''' <summary>
    ''' The mask turns red when trimming leaves only the dash, the same unfilled state
    ''' Registra_Click tests as "    -".
    ''' </summary>
    Private Sub MaskNumero_TextChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles MaskNumero.TextChanged
        MaskNumero.BackColor = IIf(Trim(MaskNumero.Text) = "-", Color.LightCoral, SystemColors.Window)
    End Sub
    ''' <summary>
    ''' Validates the header and lines, then either rewrites an existing movement or appends a new
    ''' one to SStock, prints when Remitos asks for copies, and refreshes the forms it came from.
    ''' </summary>
    Private Sub Registra_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Registra.Click
        Dim Mdb As Database, Rs As Recordset
        ' When serving a purchase, it only passes the total text to ComprasCarga.CmStock.Tag and
        ' closes. FormClosing then saves the grid to the working table.
        If Me.Tag = "ComprasCarga" Then
            ComprasCarga.CmStock.Tag = Lb1_0.Text
            Close()
            Exit Sub
        End If
        ' When CambioCierre returns True, nothing is registered.
        If CambioCierre() Then Exit Sub
        If MaskFecha.Text < Limited And Not Super Then
            MuestraTooltip("La fecha no puede ser anterior a la del último período cerrado.", MaskFecha, 1)
        ElseIf MaskCuit.Text = "  -        - " Then
            MuestraTooltip("Faltan completar datos necesarios para registrar este movimiento.", MaskCuit, 1)
        ElseIf MaskNumero.Text = "    -" Then
            MuestraTooltip("Faltan completar el número para registrar este movimiento.", MaskNumero, 1)
        ElseIf DGV.Rows.Count = IIf(DGV.AllowUserToAddRows, 1, 0) Then
            MuestraTooltip("Faltan completar datos necesarios para registrar este movimiento.", Sender, 1)
        Else
            ' Transfers need two different depots. Other types need a depot on every line, and the
            ' loop bound leaves out the placeholder.
            If CbTipo.SelectedIndex = 3 Then
                If CbDesdeDep.Text = "" Then
                    MuestraTooltip("Faltan completar datos de depósito de salida para registrar este movimiento.", CbDesdeDep, 1)
                    Exit Sub
                End If
                If CbHastaDep.Text = "" Then
                    MuestraTooltip("Faltan completar datos de depósito de llegada para registrar este movimiento.", CbHastaDep, 1)
                    Exit Sub
                End If
                If CbDesdeDep.Text = CbHastaDep.Text Then
                    MuestraTooltip("No es posible seleccionar el mismo depósito de salida que el de llegada.", CbHastaDep, 1)
                    Exit Sub
                End If
            Else
                For i As Integer = 0 To DGV.Rows.Count - IIf(DGV.AllowUserToAddRows, 1, 0) - 1
                    If DGV.Item("DGVDepósito", i).Value.ToString = "" Then
                        MuestraTooltip("Hay movimientos de stock que no tienen registrado un depósito asociado.", Sender, 1)
                        Exit Sub
                    End If
                Next
            End If
            ' With AjStock 1, a manual adjustment must balance in both quantity and valuation. For
            ' example, +5 units at 10 and −5 at 10 pass because both footers are 0.
            If AjStock = 1 And CbTipo.SelectedIndex = 0 Then
                If Nulo(Lb1_1.Text, 1) <> 0 Then
                    MuestraTooltip("La suma de CANTIDAD en los ajustes manuales de stock debe dar cero.", Sender, 1)
                    Exit Sub
                ElseIf Nulo(Lb1_2.Text, 1) <> 0 Then
                    MuestraTooltip("La suma de VALUACIÓN en los ajustes manuales de stock debe dar cero.", Sender, 1)
                    Exit Sub
                End If
            End If
            'Buscar si ya está registrado
            Mdb = ConectarBD(MiRuta)
            ' When modifying, the duplicate search leaves out the movement being edited (its
            ' original CUIT and number). So keeping the same number is not reported as a
            ' duplicate.
            If Me.Tag = "Modifica" Then
                Rs = Mdb.OpenRecordset("Select * from " & MNube & "SStock where cuit='" & SqlTexto(MaskCuit.Text) & "' and numero='" & SqlTexto(MaskNumero.Text) & "' and isnull(tipo_compr) and not (cuit='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVCuit", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "' and numero='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVNumero", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "')", dbOpenSnapshot)
                If Rs.EOF Then
                    ' The original lines are deleted before the new ones are written. Voucher
                    ' movements are matched by voucher type, number and date. Manual ones are
                    ' matched by CUIT, number and the type shown in the consultation.
                    If LbFact.Text = "Si" Then
                        Mdb.Execute("Delete from " & MNube & "SStock where tipo_compr='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVTipo_compr", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "' and nrofact='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVNrofact", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "' and fechafact=" & StockCargaConsulta.DGV.Item("DGVFechaFact", StockCargaConsulta.DGV.CurrentRow.Index).Value & " and cuit='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVCuit", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "' and numero='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVNumero", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "' and tipo=" & StockCargaConsulta.CbTipo.SelectedIndex, dbFailOnError)
                    Else
                        Mdb.Execute("Delete from " & MNube & "SStock where isnull(tipo_compr) and cuit='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVCuit", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "' and numero='" & SqlTexto(StockCargaConsulta.DGV.Item("DGVNumero", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "' and tipo=" & StockCargaConsulta.CbTipo.SelectedIndex, dbFailOnError)
                    End If
                    LlenaTabla()
                    LlenaTablaProvisoria()
                    ' The linked budget takes the new status, and its factura moves from the old
                    ' number to the new one.
                    If CbPresup.Visible Then Mdb.Execute("Update " & MNube & "VPresup set status=" & CbPresup.SelectedIndex & ", factura=' R " & SqlTexto(MaskNumero.Text) & "' where factura=' R " & SqlTexto(StockCargaConsulta.DGV.Item("DGVNumero", StockCargaConsulta.DGV.CurrentRow.Index).Value) & "'")
                    Rs.Close()
                    Mdb.Close()
                    ' Any non-zero Remitos prints, with that many copies.
                    If Remitos Then
                        ZImprimeFact.TxCopias.Text = Remitos
                        ZImprimeFact.LbDatos_0.Text = MaskFecha.Text
                        ZImprimeFact.LbDatos_1.Text = "Remito"
                        ZImprimeFact.LbDatos_2.Text = MaskNumero.Text
                        ZImprimeFact.LbDatos_3.Text = MaskCuit.Text
                        ZImprimeFact.ShowDialog()
                        ZImprimeFact.Dispose()
                    End If
                    StockCargaConsulta.GetData()
                    Close()
                Else
                    MuestraTooltip("Este comprobante ya se encuentra registrado con fecha " & Rs.Fields("fecha").Value & ".", Sender, 1)
                    Rs.Close()
                    Mdb.Close()
                End If
            Else
                'Buscamos duplicados sólo en los manuales
                Rs = Mdb.OpenRecordset("Select * from " & MNube & "SStock where cuit='" & SqlTexto(MaskCuit.Text) & "' and numero='" & SqlTexto(MaskNumero.Text) & "' and isnull(tipo_compr)", dbOpenSnapshot)
                ' Duplicates are looked for only among manual movements (no voucher type) with the
                ' same CUIT and number.
                If Rs.EOF Then
                    LlenaTabla()
                    LlenaTablaProvisoria()
                    Mdb.Execute("Update " & UID & "St set numero='" & SqlTexto(MaskNumero.Text) & "'")
                    Rs.Close()
                    'imprime si corresponde
                    If Remitos Then
                        ZImprimeFact.TxCopias.Text = Remitos
                        ZImprimeFact.LbDatos_0.Text = MaskFecha.Text
                        ZImprimeFact.LbDatos_1.Text = "Remito"
                        ZImprimeFact.LbDatos_2.Text = MaskNumero.Text
                        ZImprimeFact.LbDatos_3.Text = MaskCuit.Text
                        ZImprimeFact.ShowDialog()
                        ZImprimeFact.Dispose()
                    End If
                    ' In budget mode the budget takes the status from the first character of
                    ' CbPresup.Text and is linked to this note. After that the form closes, and
                    ' FormClosing drops the working table.
                    If CbPresup.Visible Then
                        Mdb.Execute("Update " & MNube & "VPresup set status=" & Microsoft.VisualBasic.Left(CbPresup.Text, 1) & ", factura=' R " & SqlTexto(MaskNumero.Text) & "' where numero='" & SqlTexto(ZIvaventas2.DGV.Item("DGVNumero", ZIvaventas2.DGV.CurrentRow.Index).Value) & "'")
                        Mdb.Close()
                        ZIvaventas2.GetData()
                        Close()
                    Else
                        ' Types 0 and 3 keep their fixed CUIT. Other types clear it for the next
                        ' movement. The number, footers and working table are emptied, and the
                        ' grid is rebound blank for the next entry.
                        If Not CbTipo.SelectedIndex = 0 And Not CbTipo.SelectedIndex = 3 Then MaskCuit.Text = "  -        - "
                        MaskNumero.Text = "    -        "
                        LbProveedor.Text = ""
                        If CbTipo.SelectedIndex = 0 Then MaskCuit.BackColor = SystemColors.Window
                        Lb1_0.Text = Strings.Format(0, "Fixed")
                        Lb1_1.Text = Strings.Format(0, "F3")
                        Lb1_2.Text = Strings.Format(0, "Fixed")
                        Mdb.Execute("Delete from " & UID & "St", dbFailOnError)
                        Mdb.Close()
                        LLenaDGV(StrConexion, "Select * from " & UID & "St", DGV, True)
                        CbTipo.Focus()
                        If StockCargaConsulta.IsHandleCreated Then StockCargaConsulta.GetData()
                        ' A copy closes after one registration. Other modes stay open for the next
                        ' movement.
                        If LbABM.Text = "Copia" Then Close()
                    End If
                Else
                    MuestraTooltip("Este comprobante ya se encuentra registrado con fecha " & Rs.Fields("fecha").Value & ".", Sender, 1)
                    Rs.Close()
                    Mdb.Close()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Places the quantity and total labels under their columns. The valuation label is shown only
    ''' while its column is visible.
    ''' </summary>
    Private Sub AjustaTx() 'Reubica la tbox
        UbicaTx(DGV, "DGVTotal", Lb1_0)
        UbicaTx(DGV, "DGVCantidad", Lb1_1)
        If DGV.Columns.Item("DGVValuación").Visible Then
            UbicaTx(DGV, "DGVValuación", Lb1_2)
            Lb1_2.Visible = True
        Else
            Lb1_2.Visible = False
        End If
    End Sub
    Private Sub StockCarga_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'Este código es para que se reajuste al tamaño del dgv y sólo nos coma el excedente
        DGV.Columns.Item("DGVNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns.Item("DGVNombre").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
    ''' <summary>
    ''' Appends one SStock record for each grid line that has a code, so the placeholder row is
    ''' skipped. For a transfer, each line writes two records: for example, 4 units from depot 01 to
    ''' 03 become −4 at "01" and +4 at "03".
    ''' </summary>
    Private Sub LlenaTabla()
        Dim Mdb As Database
        Dim Rs As Recordset
        Mdb = ConectarBD(MiRuta)
        ' The table is opened as a dynaset so that AddNew and Update can write to it.
        Rs = Mdb.OpenRecordset("Select * from " & MNube & "SStock", dbOpenDynaset, dbFailOnError)
        For Each Row As DataGridViewRow In DGV.Rows
            If DGV.Item("DGVCodigo", Row.Index).Value <> "" Then
                Rs.AddNew()
                Rs.Fields("cuit").Value = MaskCuit.Text
                ' Number and date are written only when their masks are visible.
                If MaskNumero.Visible Then Rs.Fields("numero").Value = MaskNumero.Text
                If MaskFecha.Visible Then Rs.Fields("fecha").Value = MaskFecha.Text
                If CbTipo.SelectedIndex = 3 Then
                    Rs.Fields("cantidad").Value = -DGV.Item("DGVCantidad", Row.Index).Value
                Else
                    Rs.Fields("cantidad").Value = DGV.Item("DGVCantidad", Row.Index).Value
                End If
                Rs.Fields("codigo").Value = DGV.Item("DGVCodigo", Row.Index).Value
                Rs.Fields("detalle").Value = DGV.Item("DGVNombre", Row.Index).Value
                Rs.Fields("importe").Value = DGV.Item("DGVImporte", Row.Index).Value
                Rs.Fields("tipo").Value = CbTipo.SelectedIndex
                ' Voucher movements copy the voucher type, number and date from the consultation
                ' row, so they keep their link after being rewritten.
                If LbFact.Text = "Si" Then
                    Rs.Fields("tipo_compr").Value = StockCargaConsulta.DGV.Item("DGVTipo_compr", StockCargaConsulta.DGV.CurrentRow.Index).Value
                    Rs.Fields("tipo_compr").Value = StockCargaConsulta.DGV.Item("DGVTipo_compr", StockCargaConsulta.DGV.CurrentRow.Index).Value
                    Rs.Fields("nrofact").Value = StockCargaConsulta.DGV.Item("DGVNrofact", StockCargaConsulta.DGV.CurrentRow.Index).Value
                    Rs.Fields("fechafact").Value = StockCargaConsulta.DGV.Item("DGVFechafact", StockCargaConsulta.DGV.CurrentRow.Index).Value
                End If
                ' The depot code is the first two characters of the combo or cell text, for
                ' example "01" from "01- Central".
                If CbTipo.SelectedIndex = 3 Then
                    Rs.Fields("Depósito").Value = Microsoft.VisualBasic.Left(CbDesdeDep.Text, 2)
                Else
                    Rs.Fields("Depósito").Value = Microsoft.VisualBasic.Left(DGV.Item("DGVDepósito", Row.Index).Value, 2)
                End If
                ' In DAO, Update(1, False) is a regular update that is not forced.
                Rs.Update(1, False)
                If CbTipo.SelectedIndex = 3 Then 'Agregamos la línea de ingreso al depósito de llegada
                    Rs.AddNew()
                    Rs.Fields("cuit").Value = MaskCuit.Text
                    If MaskNumero.Visible Then Rs.Fields("numero").Value = MaskNumero.Text
                    If MaskFecha.Visible Then Rs.Fields("fecha").Value = MaskFecha.Text
                    Rs.Fields("cantidad").Value = DGV.Item("DGVCantidad", Row.Index).Value
                    Rs.Fields("codigo").Value = DGV.Item("DGVCodigo", Row.Index).Value
                    Rs.Fields("detalle").Value = DGV.Item("DGVNombre", Row.Index).Value
                    Rs.Fields("importe").Value = DGV.Item("DGVImporte", Row.Index).Value
                    Rs.Fields("tipo").Value = CbTipo.SelectedIndex
                    Rs.Fields("Depósito").Value = Microsoft.VisualBasic.Left(CbHastaDep.Text, 2)
                    Rs.Update(1, False)
                End If
            End If
        Next
        Rs.Close()
        Mdb.Close()
    End Sub
    ''' <summary>
    ''' Empties the per-user working table and writes every grid line that has a code. It keeps each
    ''' line's note number and date, which the purchase form and the next List1_Click rely on.
    ''' </summary>
    Private Sub LlenaTablaProvisoria()
        Dim Mdb As Database
        Dim Rs As Recordset
        Mdb = ConectarBD(MiRuta)
        Mdb.Execute("Delete from " & UID & "St", dbFailOnError)
        Rs = Mdb.OpenRecordset(UID & "St", dbOpenDynaset, dbFailOnError)
        For Each Row As DataGridViewRow In DGV.Rows
            If NulltoNada(DGV.Item("DGVCodigo", Row.Index).Value) <> "" Then
                Rs.AddNew()
                Rs.Fields("cantidad").Value = DGV.Item("DGVCantidad", Row.Index).Value
                Rs.Fields("codigo").Value = DGV.Item("DGVCodigo", Row.Index).Value
                Rs.Fields("detalle").Value = DGV.Item("DGVNombre", Row.Index).Value
                Rs.Fields("importe").Value = DGV.Item("DGVImporte", Row.Index).Value
                Rs.Fields("total").Value = DGV.Item("DGVTotal", Row.Index).Value
                Rs.Fields("numero").Value = DGV.Item("DGVNumero", Row.Index).Value
                Rs.Fields("fecha").Value = DGV.Item("DGVFecha", Row.Index).Value
                ' Transfer lines store the source depot, the same as the first record LlenaTabla
                ' writes.
                If CbTipo.SelectedIndex = 3 Then
                    Rs.Fields("Depósito").Value = Microsoft.VisualBasic.Left(CbDesdeDep.Text, 2)
                Else
                    Rs.Fields("Depósito").Value = Microsoft.VisualBasic.Left(DGV.Item("DGVDepósito", Row.Index).Value, 2)
                End If
                Rs.Update(1, False)
            End If
        Next
        Rs.Close()
        Mdb.Close()
    End Sub
    ''' <summary>
    ''' Returns the unit cost of an article as the price of its latest priced movement up to
    ''' Controld, marked up by the article's costoporc and costoad. The movement currently being
    ''' edited is left out of the purchase search.
    ''' </summary>
    Function AveriguaCosto(ByVal Articulo As String) As Double
        Dim Mdb As Database
        Dim Rs As Recordset
        Dim FeA As Date, FeS As Date, Costo As Double
        ' Quotes are doubled so the code can sit inside the SQL string literals below.
        Articulo = Replace(Articulo, "'", "''")
        Mdb = ConectarBD(MiRuta)
        'Buscamos la fecha del último ajuste confiable
        Rs = Mdb.OpenRecordset("Select max(fecha) from " & MNube & "SStock where codigo='" & Articulo & "' and importe<>0 and tipo<>2 and fecha<=#" & AFechaServer(Controld) & "# and not (numero<>'" & SqlTexto(MaskNumero.Text) & "' and tipo=" & CbTipo.SelectedIndex & ")", dbOpenSnapshot)
        FeA = NulltoFecha(Rs.Fields(0).Value, 0)
        Rs.Close()
        Rs = Mdb.OpenRecordset("Select max(fecha) from " & MNube & "SStock where codigo='" & Articulo & "' and importe<>0 and tipo<>2 and fecha<=#" & AFechaServer(Controld) & "# and not (numero='" & SqlTexto(MaskNumero.Text) & "' and tipo=" & CbTipo.SelectedIndex & ")", dbOpenSnapshot)
        If FeA < NulltoFecha(Rs.Fields(0).Value, 0) Then FeA = NulltoFecha(Rs.Fields(0).Value, 0)
        Rs.Close()
        ' FeS is the latest purchase voucher day (CCompras.dia) of a priced line of this article,
        ' leaving out the movement being edited.
        Rs = Mdb.OpenRecordset("Select max(dia) from " & MNube & "SStock, " & MNube & "CCompras where " & MNube & "sstock.nrofact=" & MNube & "CCompras.numero and " & MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and importe<>0 and tipo<>2 and dia<=#" & AFechaServer(Controld) & "# and codigo='" & Articulo & "' and not (" & MNube & "sstock.numero='" & SqlTexto(MaskNumero.Text) & "' and tipo=" & CbTipo.SelectedIndex & ")", dbOpenSnapshot)
        FeS = NulltoFecha(Rs.Fields(0).Value, 0)
        Rs.Close()
        ' A later adjustment date takes the highest adjustment (type 0) price of that day. If the
        ' latest row of that day is of another type, none is found and Costo stays 0. Equal dates,
        ' including when neither exists, use the purchase branch.
        If FeA > FeS Then
            Rs = Mdb.OpenRecordset("Select max(importe) from " & MNube & "SStock where tipo=0 and codigo='" & Articulo & "' and fecha=#" & AFechaServer(FeA) & "#", dbOpenSnapshot)
        Else
            ' This is the price of a purchase line of this article on day FeS, taken from the
            ' first row returned.
            Rs = Mdb.OpenRecordset("Select importe from " & MNube & "SStock, " & MNube & "CCompras where " & MNube & "sstock.codigo='" & Articulo & "' and " & MNube & "SStock.nrofact=" & MNube & "CCompras.numero and " & MNube & "SStock.fechafact=" & MNube & "CCompras.subdiario and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & MNube & "CCompras.dia=#" & AFechaServer(FeS) & "#", dbOpenSnapshot)
        End If
        ' With no row, or a null price, Costo stays 0 and the result is just costoad.
        If Not Rs.EOF AndAlso Not IsDBNull(Rs.Fields(0).Value) Then Costo = Rs.Fields(0).Value
        Rs.Close()
        Rs = Mdb.OpenRecordset("Select costoporc, costoad from " & MNube & "VCodigo where grupo+codigo='" & Articulo & "'", dbOpenSnapshot)
        ' For example, a price of 100, costoporc 0.2 and costoad 5 give 100 × 1.2 + 5 = 125.
        AveriguaCosto = Costo * (1 + Rs.Fields(0).Value) + Rs.Fields(1).Value
        Rs.Close()
        Mdb.Close()
    End Function
    ''' <summary>
    ''' Doubles single quotes so a value can be embedded in an SQL string literal, for example a'b
    ''' becomes a''b. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal Valor As Object) As String
        Return Replace(Convert.ToString(Valor), "'", "''")
    End Function
    ''' <summary>
    ''' Opens the list picker with no extra filter (" and 1=1 ") and the select button enabled. It
    ''' returns True when the current line has a name after the picker closes, which is how callers
    ''' tell whether an article was chosen.
    ''' </summary>
    Private Function MuestraListaPx() As Boolean
        ZListas.Tag = " and 1=1 "
        ZListas._Tlb_Selecciona.Enabled = True
        ZListas.ShowDialog()
        If NulltoNada(DGV.Item("DGVNombre", DGV.CurrentRow.Index).Value) <> "" Then
            MuestraListaPx = True
        Else
            MuestraListaPx = False
        End If
    End Function
    ''' <summary>
    ''' Cut is a copy followed by clearing the same cells.
    ''' </summary>
    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        CopiaCeldasDGV(ActiveControl)
        BorraCeldasDGV(ActiveControl)
    End Sub
    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        PegaExcelaDGV(ActiveControl)
    End Sub
    ''' <summary>
    ''' Forces whole-row selection so that DGV_KeyDown takes its Delete branch, then reuses that
    ''' branch with all of its deletion rules. The context menu opens only over a grid, so the cast
    ''' matches the control.
    ''' </summary>
    Private Sub EliminarFilaTSM_Click(sender As Object, e As EventArgs) Handles EliminarFilaTSM.Click
        Dim NewControl = DirectCast(ActiveControl, DataGridView)
        NewControl.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV_KeyDown(NewControl, New KeyEventArgs(Keys.Delete))
    End Sub
End Class
