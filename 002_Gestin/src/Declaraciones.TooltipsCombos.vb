' Shared UI and data helpers: warning beeps and messages, balloon tooltips anchored to a control
' or to a grid's current cell, whole-text selection, filling combo lists and autocomplete
' collections from SQL queries, and compacting the Externa database. The tooltip routines add an
' invisible zero-size label to act as the anchor, show the tip for 3500 ms and then remove the
' label. Reparar calls ControlUso first and compacts only when ControlUso returns False.
Partial Module Declaraciones
    ''' <summary>
    ''' Beeps, then shows a warning tip (type 1, which beeps again) on the caller's tooltip, and
    ''' always returns True so the result can be assigned or tested directly.
    ''' </summary>
    Public Function Incorrecto(ByRef MiObjeto As Object, MiTooltip As ToolTip) As Boolean
        Beep()
        MuestraTooltipUnico("Este dato es incorrecto.", MiObjeto, MiTooltip, 1)
        Return True
    End Function
    ''' <summary>
    ''' Always returns True after the beep and the exclamation box.
    ''' </summary>
    Public Function Utilizado() As Boolean
        Beep()
        MsgBox("El código ingresado ya se encuentra utilizado.", MsgBoxStyle.Exclamation)
        Return True
    End Function
    Public Sub MuestraTooltip(ByVal MiTexto As String, ByVal MiObjeto As Object, Optional ByVal TipoTooltip As Byte = 0)
        Dim MiTooltip As New ToolTip
        ' ToolTip.Show needs a control to position against, so this empty label serves as the
        ' anchor and the offsets below are relative to it.
        Dim MiLabel As New Label With {.Size = New Size(0, 0)}
        Try
            ' MiObjeto is late-bound; if adding to its Controls fails, the label goes into the
            ' parent at the object's location, so the offsets still land over the object.
            MiObjeto.Controls.Add(MiLabel)
        Catch
            MiObjeto.parent.controls.add(MiLabel)
            MiLabel.Location = MiObjeto.location
        End Try
        ' Only types 1 and 2 beep; values above 3 keep the tooltip's default icon.
        Select Case TipoTooltip
            Case 0
                MiTooltip.ToolTipIcon = ToolTipIcon.Info
            Case 1
                MiTooltip.ToolTipIcon = ToolTipIcon.Warning
                Beep()
            Case 2
                MiTooltip.ToolTipIcon = ToolTipIcon.Error
                Beep()
            Case 3
                MiTooltip.ToolTipIcon = ToolTipIcon.None
        End Select

        If MiObjeto.GetType.Name = "DataGridView" Then
            ' For a grid, the tip appears at the current cell's x and one row height below its
            ' top, so CurrentCell and CurrentRow must be set.
            MiTooltip.Show(MiTexto, MiLabel, MiObjeto.GetCellDisplayRectangle(MiObjeto.currentcell.ColumnIndex, MiObjeto.currentcell.RowIndex, False).x, MiObjeto.currentrow.height + MiObjeto.GetCellDisplayRectangle(MiObjeto.currentcell.ColumnIndex, MiObjeto.currentcell.RowIndex, False).y, 3500)
        Else
            ' Other controls get an offset of about 83% of their size; a 120 by 24 box puts the
            ' tip at (100, 20).
            MiTooltip.Show(MiTexto, MiLabel, MiObjeto.Width / 1.2, MiObjeto.Height / 1.2, 3500)
        End If
        ' Removes the label through its own parent, which covers both the Try and the Catch
        ' placements.
        MiLabel.Parent.Controls.Remove(MiLabel)
    End Sub
    ''' <summary>
    ''' Works like MuestraTooltip but uses the caller's ToolTip and has no parent fallback, so
    ''' MiObjeto must expose Controls.
    ''' </summary>
    Public Sub MuestraTooltipUnico(ByVal MiTexto As String, ByVal MiObjeto As Object, MiTooltip As ToolTip, ByVal TipoTooltip As Byte)
        Dim MiLabel As New Label With {.Size = New Size(0, 0)}
        MiObjeto.Controls.Add(MiLabel)
        Select Case TipoTooltip
            Case 0
                MiTooltip.ToolTipIcon = ToolTipIcon.Info
            Case 1
                MiTooltip.ToolTipIcon = ToolTipIcon.Warning
                Beep()
            Case 2
                MiTooltip.ToolTipIcon = ToolTipIcon.Error
                Beep()
            Case 3
                MiTooltip.ToolTipIcon = ToolTipIcon.None
        End Select

        If MiObjeto.GetType.Name = "DataGridView" Then
            MiTooltip.Show(MiTexto, MiLabel, MiObjeto.GetCellDisplayRectangle(MiObjeto.currentcell.ColumnIndex, MiObjeto.currentcell.RowIndex, False).x, MiObjeto.currentrow.height + MiObjeto.GetCellDisplayRectangle(MiObjeto.currentcell.ColumnIndex, MiObjeto.currentcell.RowIndex, False).y, 3500)
        Else
            MiTooltip.Show(MiTexto, MiLabel, MiObjeto.Width / 1.2, MiObjeto.Height / 1.2, 3500)
        End If
        MiObjeto.controls.remove(MiLabel)
    End Sub
    Public Sub Resaltar(ByVal Control As Object)
        'Resalta el texto contenido en un control
        Control.focus()
        ' Focus comes first, then the selection covers the whole text, which needs a text-box-like
        ' control with SelectionStart and TextLength.
        Control.SelectionStart = 0
        Control.SelectionLength = Control.TextLength
    End Sub
    Public Function Reparar(Optional Show As Boolean = True) As Boolean
        'Repara la base Externa
        If ControlUso(Show) = False Then
            Cursor.Current = Cursors.WaitCursor
            ' Compacts into Externa.bak, copies it over the original with overwrite, and only then
            ' deletes the backup.
            Mdb.CompactDatabase(MiRuta, MiRutaS & "\Externa.bak")
            IO.File.Copy(MiRutaS & "\Externa.bak", MiRuta, True)
            Kill(MiRutaS & "\Externa.bak")
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ControlUso(Optional Show As Boolean = True) As Boolean
        Try
            ' Deleting the .ldb lock file raises an error if another process holds it, and the
            ' Catch reports the database as in use by returning True.
            If Dir(MiRutaS & "\externa.ldb") <> "" Then Kill(MiRutaS & "\externa.ldb")
            Return False
        Catch
            If Show = True Then MsgBox("No se puede realizar esta operación. Es posible que el" & Chr(13) & "aplicativo esté siendo utilizado por otro operador en es-" & Chr(13) & "te mismo momento.", MsgBoxStyle.Information)
            Return True
        End Try
    End Function
    Public Sub LlenaCombo(ByVal Con As String, ByVal Sql As String, ByVal MiObjeto As Object, ByVal Tipo As Byte, Optional ReemplazaAño As Boolean = False)
        Dim Ar As New ArrayList
        Dim Ds As New DataSet
        Dim Da As New OleDb.OleDbDataAdapter(Sql, Con)
        Dim Dr As DataRow
        Da.Fill(Ds, "Table1")
        For Each Dr In Ds.Tables(0).Rows
            ' Only the first column is used; null values are skipped.
            If IsDBNull(Dr.ItemArray(0)) = False Then
                If ReemplazaAño Then
                    ' Longer placeholders are replaced first so that "AAAA-4" is not partly
                    ' consumed by "AAAA"; "/MM" becomes the two-digit month, so month 3 gives
                    ' "/03" and month 11 gives "/11".
                    Ar.Add(Replace(Replace(Replace(Replace(Replace(Replace(CStr(Dr.ItemArray(0)), "AAAA-4", CStr(Year(Today) - 4)), "AAAA-3", CStr(Year(Today) - 3)), "AAAA-2", CStr(Year(Today) - 2)), "AAAA-1", CStr(Year(Today) - 1)), "AAAA", CStr(Year(Today))), "/MM", "/" & Right(("0" & CStr(Month(Today))), 2)))
                Else
                    Ar.Add(Dr.ItemArray(0))
                End If
            End If
        Next
        MiObjeto.Items.Addrange(Ar.ToArray)
        Da.Dispose()
        ' Tipo 1 selects the first item and disables the combo when it has one item; Tipo 2
        ' selects and disables only with exactly one item, otherwise enables; Tipo 3 disables at
        ' two items. On Error Resume Next lets an empty list skip the SelectedIndex error.
        Select Case Tipo
            Case 1
                On Error Resume Next
                MiObjeto.SelectedIndex = 0
                If MiObjeto.items.count = 1 Then MiObjeto.Enabled = False
            Case 2
                If MiObjeto.items.count = 1 Then
                    MiObjeto.SelectedIndex = 0
                    MiObjeto.Enabled = False
                Else
                    MiObjeto.Enabled = True
                End If
            Case 3 'DGV
                On Error Resume Next
                MiObjeto.SelectedIndex = 0
                If MiObjeto.items.count = 2 Then MiObjeto.Enabled = False
        End Select
    End Sub
    Public Sub LlenaAutocomplete(ByRef MiObjeto As AutoCompleteStringCollection, ByRef MiSql As String)
        'Carga los alias en el texto autocompletar de 'Buscar'
        Dim Lst As New List(Of String)
        Dim MiBd As DAO.Database: MiBd = ConectarBD(MiRuta)
        Dim MiRs As DAO.Recordset = Nothing
        Try
            ' A snapshot recordset is read row by row, adding each first field to the autocomplete
            ' list; Finally closes the recordset and the database even if the query fails.
            MiRs = MiBd.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            While Not MiRs.EOF
                Lst.Add(MiRs(0).Value)
                MiRs.MoveNext()
            End While
            MiObjeto.AddRange(Lst.ToArray)
        Finally
            If MiRs IsNot Nothing Then MiRs.Close()
            MiBd.Close()
        End Try
    End Sub
End Module
