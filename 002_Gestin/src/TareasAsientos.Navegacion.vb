' Handles browsing, cancelling and keyboard shortcuts for a journal-entry form. The First,
' Previous, Next and Last buttons pick an entry number within the month and year in Controlm and
' Controla. Each one queries the minimum or maximum of FIngegr.modulo, of Rg-prefixed
' VValore.modulo (filtered by dia) and of Rg-prefixed VValore.op (filtered by baja), keeps the
' best of the three in the shared field A, and then calls Procesa and HabilitaControles.
' Cancelling clears the op marks on open VValore rows and then returns to the last or the current
' entry. Grid painting and the context menu are passed to shared helpers.
Imports DAO
Partial Friend Class TareasAsientos
    Inherits System.Windows.Forms.Form

    Public WithEvents _Tlb_C As System.Windows.Forms.ToolStripButton
    Public WithEvents ComboMes As System.Windows.Forms.ComboBox
    Public WithEvents LbTipoAsiento2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Base processing runs first. A parent notification whose WParam equals WM_LBUTTONDOWN means a
    ''' child control was clicked, and ClickLikeWeb then receives the cursor position converted to
    ''' form coordinates.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PARENTNOTIFY Then
            Dim wp As Int32 = m.WParam.ToInt32
            If wp = WM_LBUTTONDOWN Then
                ClickLikeWeb(Me, PointToClient(MousePosition))
            End If
        End If
    End Sub
    ''' <summary>
    ''' MyBase.ProcessCmdKey is never called, so any key not matched here returns False and gets
    ''' normal handling. Enter becomes Tab on every control except buttons, so Enter on a button
    ''' still presses it.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            If TypeOf ActiveControl Is Button = False Then
                ProcessCmdKey = True
                SendKeys.Send("{TAB}")
            End If
        End If
        ' Remaps the key that does not match the separator in Sep. With Sep "." the comma key
        ' sends "."; otherwise the numpad decimal key sends ",".
        If Sep = "." Then
            If keyData = Keys.Oemcomma Then
                ProcessCmdKey = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Keys.Decimal Then
                ProcessCmdKey = True
                EnviaSeparador(Me, ",")
            End If
        End If
    End Function
    ''' <summary>
    ''' Confirmation is asked only for a new entry (not "Modifica") whose grid has more than one
    ''' row. Answering No returns focus to the grid and leaves the entry unchanged.
    ''' </summary>
    Private Sub Cancela_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cancela.Click
        If LbTipoAsiento.Text <> "Modifica" Then
            If DGV.Rows.Count > 1 Then
                If MsgBox("¿Desea abandonar la registración de este asiento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    DGV.Focus()
                    Exit Sub
                End If
            End If
        End If
        ModificaDBGrid(False)
        Dim MBase As Database = ConectarBD(MiRuta)
        ' Clears op on every VValore row that still has no baja, so no open value keeps an op mark
        ' after the cancel.
        MBase.Execute("Update " & MNube & "VValore set op=Null where isnull(baja)")
        MBase.Close()
        ' For a new entry this goes to CommandUltimo_Click while OldNroRg is still set, so that
        ' method returns to OldNroRg when it is non-empty instead of querying. A modified entry is
        ' reloaded from the current A.
        If LbTipoAsiento.Text <> "Modifica" Then
            CommandUltimo_Click(CommandUltimo, New System.EventArgs)
        Else
            Procesa()
            HabilitaControles()
        End If
        LbTipoAsiento.Text = ""
        Label7.Visible = False
        ' Cleared only after navigating, because CommandUltimo_Click reads it.
        OldNroRg = ""
        DGV.Focus()
    End Sub
    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The Tags are set before the modal OrdenPago dialog opens. After it closes, the totals are
    ''' recomputed and, once pending messages are processed, a Down key is sent to the focused grid.
    ''' </summary>
    Private Sub CmValores_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CmValores.Click
        LlenaMdb()
        Principal.Tag = "x HaberAsiento"
        OrdenPago.Registra.Tag = "Salir sin controlar"
        OrdenPago.ShowDialog()
        TotalizaColumnas()
        DGV.Focus()
        Application.DoEvents()
        SendKeys.Send("{down}")
    End Sub
    ''' <summary>
    ''' Takes the largest candidate below NroRg. The comparisons are on text: with NroRg "Rg0005"
    ''' and candidates "Rg0003" and "Rg0004", A becomes "Rg0004". Likewise "Rg10" sorts before
    ''' "Rg9".
    ''' </summary>
    Private Sub CommandAnterior_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CommandAnterior.Click
        Cursor.Current = Cursors.WaitCursor
        Dim MBase As Database = ConectarBD(MiRuta)
        A = ""
        Dim Rs As Recordset = MBase.OpenRecordset("Select max(modulo) from " & MNube & "FIngegr where modulo<'" & NroRg & "' and modulo<>'Fondos' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            A = Rs.Fields(0).Value
        End If
        Rs.Close()
        Rs = MBase.OpenRecordset("Select max(modulo) from " & MNube & "VValore where modulo<'" & NroRg & "' and left(modulo,2)='Rg' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            If Rs.Fields(0).Value > A Then A = Rs.Fields(0).Value
        End If
        Rs.Close()
        ' iif turns a null op into '', so rows without op fail both conditions and are excluded.
        Rs = MBase.OpenRecordset("Select max(op) from " & MNube & "VValore where iif(isnull(op), '' ,op)<'" & NroRg & "' and iif(isnull(op), '' ,left(op,2))='Rg' and month(baja)=" & Controlm & " and year(baja)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            If Rs.Fields(0).Value > A Then A = Rs.Fields(0).Value
        End If
        Rs.Close()
        MBase.Close()
        ' An empty A means nothing earlier exists, so navigation falls back to the first entry.
        If A = "" Then
            CommandPrimero_Click(CommandPrimero, New System.EventArgs)
        Else
            Procesa()
            HabilitaControles()
        End If
        DGV.Focus()
    End Sub
    ''' <summary>
    ''' An empty A counts as "no candidate yet", so the first non-null minimum is taken and later
    ''' ones replace it only if smaller. If all three are null, Procesa still runs with A empty.
    ''' </summary>
    Private Sub CommandPrimero_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CommandPrimero.Click
        Cursor.Current = Cursors.WaitCursor
        Dim MBase As Database = ConectarBD(MiRuta)
        A = ""
        Dim Rs As Recordset = MBase.OpenRecordset("Select min(modulo) from " & MNube & "FIngegr where modulo<>'Fondos' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            A = Rs.Fields(0).Value
        End If
        Rs.Close()
        Rs = MBase.OpenRecordset("Select min(modulo) from " & MNube & "VValore where left(modulo,2)='Rg' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            If Rs.Fields(0).Value < A Or A = "" Then A = Rs.Fields(0).Value
        End If
        Rs.Close()
        Rs = MBase.OpenRecordset("Select min(op) from " & MNube & "VValore where left(op,2)='Rg' and month(baja)=" & Controlm & " and year(baja)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            If Rs.Fields(0).Value < A Or A = "" Then A = Rs.Fields(0).Value
        End If
        Rs.Close()
        MBase.Close()
        Procesa()
        HabilitaControles()
        DGV.Focus()
    End Sub
    ''' <summary>
    ''' Starts from the sentinel "Rg9999" and keeps the smallest candidate above NroRg. With NroRg
    ''' "Rg0005", a modulo "Rg0007" and an op "Rg0006", A ends as "Rg0006".
    ''' </summary>
    Private Sub CommandSiguiente_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CommandSiguiente.Click
        Cursor.Current = Cursors.WaitCursor
        Dim MBase As Database = ConectarBD(MiRuta)
        A = "Rg9999"
        Dim Rs As Recordset = MBase.OpenRecordset("Select min(modulo) from " & MNube & "FIngegr where modulo>'" & NroRg & "' and modulo<>'Fondos' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            A = Rs.Fields(0).Value
        End If
        Rs.Close()
        Rs = MBase.OpenRecordset("Select min(modulo) from " & MNube & "VValore where modulo>'" & NroRg & "' and left(modulo,2)='Rg' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            If Rs.Fields(0).Value < A Then A = Rs.Fields(0).Value
        End If
        Rs.Close()
        Rs = MBase.OpenRecordset("Select min(op) from " & MNube & "VValore where iif(isnull(op), '' ,op)>'" & NroRg & "' and iif(isnull(op), '' ,left(op,2))='Rg' and month(baja)=" & Controlm & " and year(baja)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        If Not IsDBNull(Rs.Fields(0).Value) Then
            If Rs.Fields(0).Value < A Then A = Rs.Fields(0).Value
        End If
        Rs.Close()
        MBase.Close()
        ' If the sentinel is still there, nothing later was found and the last entry is shown
        ' instead.
        If A = "Rg9999" Then
            CommandUltimo_Click(CommandUltimo, New System.EventArgs)
        Else
            Procesa()
            HabilitaControles()
        End If
        DGV.Focus()
    End Sub
    ''' <summary>
    ''' When OldNroRg is non-empty it is reused directly as A and no query runs. Otherwise the
    ''' largest of the three maxima is chosen. The grid gets focus only when the form is visible.
    ''' </summary>
    Sub CommandUltimo_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CommandUltimo.Click
        Cursor.Current = Cursors.WaitCursor
        If OldNroRg = "" Then
            A = ""
            Dim MBase As Database = ConectarBD(MiRuta), Rs As Recordset
            Rs = MBase.OpenRecordset("Select max(modulo) from " & MNube & "FIngegr where modulo<>'Fondos' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
            If Not IsDBNull(Rs.Fields(0).Value) Then
                A = Rs.Fields(0).Value
            End If
            Rs.Close()
            Rs = MBase.OpenRecordset("Select max(modulo) from " & MNube & "VValore where left(modulo,2)='Rg' and month(dia)=" & Controlm & " and year(dia)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
            If Not IsDBNull(Rs.Fields(0).Value) Then
                If Rs.Fields(0).Value > A Then A = Rs.Fields(0).Value
            End If
            Rs.Close()
            Rs = MBase.OpenRecordset("Select max(op) from " & MNube & "VValore where left(op,2)='Rg' and month(baja)=" & Controlm & " and year(baja)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
            If Not IsDBNull(Rs.Fields(0).Value) Then
                If Rs.Fields(0).Value > A Then A = Rs.Fields(0).Value
            End If
            Rs.Close()
            MBase.Close()
        Else
            A = OldNroRg
        End If
        Procesa()
        HabilitaControles()
        If Me.Visible Then DGV.Focus()
    End Sub
    ''' <summary>
    ''' The menu opens only when the active control is a DataGridView; on any other control opening
    ''' is cancelled.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim MyDGV As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        If MyDGV Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ManejarContextMenu(ContextMenuStrip1, MyDGV)
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' The third argument is True whenever the Cancela button is hidden.
        PintaDGV(sender, e, Not Cancela.Visible)
    End Sub
    Private Sub DGV_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGV.CellPainting
        ' Highlighting follows the current search text held in MiBusca.
        ResaltaDGV(e, MiBusca)
    End Sub

End Class
