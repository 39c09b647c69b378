' Event handlers for the cash-box form, which lists the fund accounts of type 0 or 1 and refreshes
' the SSResumen summary tabs whenever the account, day, "all" checkbox or List1 changes. Most
' handlers route back into SSResumen_SelectedIndexChanged, so it is the single refresh path. Grid
' handlers add colouring, search highlighting, selection sums and toolbar enabling. On close, the
' per-user temporary tables UID & "Caja" and UID & "Caja1" are dropped.
Option Explicit On

Imports System.ComponentModel
Imports System.Resources
Imports ICSharpCode.SharpZipLib
Imports Dotnetrix.Controls
Imports DAO.OleDb
Imports System.Data.Common

Partial Friend Class Caja
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolStripSeparator2 As ToolStripSeparator
    Public WithEvents PicLoading As PictureBox
    Public WithEvents ToolStripSeparator3 As ToolStripSeparator

    ''' <summary>
    ''' The base handler runs first. A WM_PARENTNOTIFY carrying WM_LBUTTONDOWN is how a click on any
    ''' child control reaches the form, and it is passed to ClickLikeWeb as a point in client
    ''' coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then 'Click
            If m.WParam.ToInt32() = WM_LBUTTONDOWN Then ClickLikeWeb(Me, PointToClient(Cursor.Position))
        End If
    End Sub
    Private Sub CbDia_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CbDia.SelectedIndexChanged
        ' The day only affects tab 1, so other tabs are not reloaded. Focus is put back on the
        ' combo because the reload can move it elsewhere.
        If SSResumen.SelectedIndex = 1 Then
            SSResumen_SelectedIndexChanged(SSResumen, New System.EventArgs)
            If CbDia.Enabled Then CbDia.Focus()
        End If
    End Sub
    Private Sub Cerrar_Click(Sender As Object, e As EventArgs) Handles Cerrar.Click
        If Me.Enabled Then Close()
    End Sub
    Private Sub ChTodos_CheckStateChanged(Sender As Object, e As EventArgs) Handles ChTodos.CheckStateChanged
        ' CanFocus is false while the form is hidden or disabled, which keeps state changes made
        ' during setup from triggering a reload.
        If Me.CanFocus Then SSResumen_SelectedIndexChanged(SSResumen, New System.EventArgs)
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu only opens over a grid; for any other active control it is cancelled.
        Dim DGV1 As DataGridView = TryCast(ActiveControl, DataGridView)
        If DGV1 Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ManejarContextMenu(ContextMenuStrip1, DGV1)
    End Sub
    Private Sub DbCuentas_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DbCuentas.SelectedIndexChanged
        If Me.CanFocus Then
            TipoCta = Mid(DbCuentas.Text, 55, 1)
            ' Type 0 accounts cannot use tab 1. If tab 1 is showing, the view switches to tab 0;
            ' otherwise the current tab is reloaded directly.
            If TipoCta = 0 Then
                SSResumen.TabPages(1).Enabled = False
                If SSResumen.SelectedIndex = 1 Then
                    SSResumen.SelectedIndex = 0
                Else
                    SSResumen_SelectedIndexChanged(SSResumen, New System.EventArgs)
                End If
            Else
                SSResumen.TabPages(1).Enabled = True
                SSResumen_SelectedIndexChanged(SSResumen, New System.EventArgs)
            End If
            DbCuentas.Focus()
        End If
        SSResumen.Refresh()
    End Sub
    ''' <summary>
    ''' DGVResC is also handled by DGVResC_CellFormatting below, so both formatting routines run for
    ''' its cells.
    ''' </summary>
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVT.CellFormatting, DGVResC.CellFormatting, DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub
    Private Sub DGVResC_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVResC.CellPainting
        ' The summary grid highlights matches for MiBusca, while DGV and DGVT share MiBusca1.
        ResaltaDGV(e, MiBusca)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGVT.CellPainting, DGV.CellPainting
        ResaltaDGV(e, MiBusca1)
    End Sub
    Private Sub DGV_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV.ColumnWidthChanged
        ' The column-count checks here and in DGVResC_ColumnWidthChanged skip resizing until the
        ' grid's columns have been built.
        If DGV.Columns.Count >= 10 And Me.CanFocus Then Ajusta()
    End Sub
    Private Sub DGV_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        If Not IsNothing(sender.CurrentRow) Then
            ' Columns 0 to 3 belong to the income side (IModulo) and the rest to the expense side
            ' (EModulo). _Tlb_Info is enabled only when that side has a module and Liberado is
            ' true.
            If e.ColumnIndex < 4 Then
                If Convert.ToString(DGV.Item("IModulo", e.RowIndex).Value) <> "" Then
                    _Tlb_Info.Enabled = Liberado
                    _Tlb_Info1.Enabled = False
                Else
                    _Tlb_Info.Enabled = False
                End If
            Else
                If Convert.ToString(DGV.Item("EModulo", e.RowIndex).Value) <> "" Then
                    _Tlb_Info.Enabled = Liberado
                    _Tlb_Info1.Enabled = False
                Else
                    _Tlb_Info.Enabled = False
                End If
            End If
        End If
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged, DGVResC.SelectionChanged, DGVT.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub DGVResC_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVResC.CellFormatting
        If e.ColumnIndex = DGVResC.Columns("DGVResCSaldo").Index Then
            Try
                ' The balance is rounded before it is tested, so -0.004 becomes 0 and keeps the
                ' default colour. Only negative values turn red, or gold while selected. The empty
                ' Catch leaves cells whose value is not numeric unformatted.
                Select Case Math.Round(e.Value, 2)
                    Case Is < 0
                        e.CellStyle.ForeColor = Color.Red
                        e.CellStyle.SelectionForeColor = Color.Gold
                End Select
            Catch
            End Try
        End If
    End Sub
    Private Sub DGVResC_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGVResC.ColumnWidthChanged
        If DGVResC.Columns.Count >= 11 And Me.CanFocus Then AjustaTx()
    End Sub
    Private Sub DGVResC_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVResC.RowEnter
        ' An empty first cell means the grid has no data, and then nothing is changed.
        If Not IsNothing(sender(0, 0).Value) Then
            ' A row with a CUIT enables both info buttons. A row with only a module enables
            ' _Tlb_Info alone.
            If DGVResC.Item("DGVResCCuit", e.RowIndex).Value.ToString <> "" Then
                _Tlb_Info.Enabled = Liberado
                _Tlb_Info1.Enabled = True
            Else
                If DGVResC.Item("DGVResCModulo", e.RowIndex).Value.ToString <> "" Then
                    _Tlb_Info.Enabled = Liberado
                    _Tlb_Info1.Enabled = False
                Else
                    _Tlb_Info.Enabled = False
                End If
            End If
            If DGVResC.Item("DGVResCFecha", e.RowIndex).Value.ToString <> "" Then
                ' CbDia shows the row's date as short date, then " - ", then the weekday name in
                ' proper case, using the system's first day of week.
                CbDia.Text = Format(DGVResC.Item("DGVResCFecha", e.RowIndex).Value, "short date") & " - " &
                    StrConv(WeekdayName(Weekday(DGVResC.Item("DGVResCFecha", e.RowIndex).Value, FirstDayOfWeek.System), False, FirstDayOfWeek.System), VbStrConv.ProperCase)
            End If
        End If
    End Sub
    Private Sub DGVResC_Sorted(sender As Object, e As EventArgs) Handles DGVResC.Sorted
        ' Status bar item 1 shows the sort column, adding " (descendente)" for any order other
        ' than ascending.
        StB.Items.Item(1).Text = "Orden: " & DGVResC.SortedColumn.HeaderText & IIf(DGVResC.SortOrder = SortOrder.Ascending, "", " (descendente)")
    End Sub
    Private Sub DGVT_LostFocus(sender As Object, e As EventArgs) Handles DGVT.LostFocus
        ' Clearing the current cell leaves no highlighted cell in DGVT once it loses focus.
        DGVT.CurrentCell = Nothing
    End Sub
    Private Sub Caja_Activated(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' An empty account combo means no account of type 0 or 1 was loaded. The check runs on
        ' every activation, and the lines after Close() still run.
        If DbCuentas.Text = "" Then
            MsgBox("No existen cuentas de fondos parametrizadas como 'Caja'.", MsgBoxStyle.Exclamation)
            Close()
        End If
        Me.DGVT.CurrentCell = Nothing
        Me.DGVResC.Focus()
    End Sub
    Private Sub Caja_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2970")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            ' Handled is set only when cells were actually copied, so otherwise Ctrl+C keeps its
            ' normal behaviour.
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
        ElseIf e.KeyCode = Keys.F And e.Control Then
            If _Tlb_Busqueda.Enabled Then _Tlb_Busqueda0.PerformClick()
        ElseIf e.KeyCode = Keys.G And e.Control Then
            _Tlb_Busqueda1.PerformClick()
        End If
    End Sub
    Private Sub Caja_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TSBCaja.Image)
        ' Each restricted control is passed to NoLiberado with ToolTip1.
        If Not Liberado Then
            NoLiberado(_Tlb_Info, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Todas, Me, ToolTip1, 0)
            NoLiberado(ChTodos, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion1, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion2, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion3, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion4, Me, ToolTip1, 0)
            NoLiberado(_Tlb_Impresion5, Me, ToolTip1, 0)
        End If
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        LlenaCombo(StrConexion, "Select codigo+'- '+left(nombre+'                                                                                                    ',50)+tipo from FImppag where usa=1 and (tipo='1' or tipo='0') order by tipo desc, codigo", DbCuentas, 1, False)
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FImppag where usa=1 and tipo='6' order by codigo", List1, 0, False)
        ' List1 holds the type 6 accounts and is hidden when there are none.
        If List1.Items.Count = 0 Then List1.Visible = False
        ' Controls are enabled before CambioPeríodo loads the period.
        HabilitaControles()
        CambioPeríodo()
    End Sub
    Private Sub Caja_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        ' Cancelled is set before the tables are dropped.
        Cancelled = True
        With ConectarBD(MiRuta)
            ' Each DROP has its own Try, so one missing table does not keep the other from being
            ' dropped or the connection from being closed.
            Try
                .Execute("DROP table " & UID & "Caja")
            Catch
            End Try
            Try
                .Execute("DROP table " & UID & "Caja1")
            Catch
            End Try
            .Close()
        End With
        SaleForm(Me, True)
    End Sub
    Private Sub Caja_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub Caja_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' AjustaTx runs again once the form is shown and its layout is final.
        AjustaTx()
    End Sub
    Private Sub Caja_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' Disabled controls raise no mouse events, so tooltips for them are driven from the form's
        ' MouseMove.
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub List1_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List1.MouseDown
        ' Any mouse press on List1 reloads the current tab, even if the selection stays the same.
        SSResumen_SelectedIndexChanged(SSResumen, New System.EventArgs)
    End Sub
End Class
