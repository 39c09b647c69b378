' Runs the query in MiSql against StrConexion on a BackgroundWorker and binds the resulting
' DataSet table "table1" to DGVResC. DataAdapter_Work starts a load; if one is still running it
' sets the shared Cancelled flag, and Data_rowchanged throws on the next committed row so Fill
' aborts. The completion handler binds the data, sorts by subdiario, reports any stored load error
' and restores the scroll position and current cell.
Partial Class Caja
    Inherits System.Windows.Forms.Form

    Private CajaLoadError As Exception

    ''' <summary>
    ''' Sizing the column to Fill and then back to NotSet makes it take the spare width once, after
    ''' which it keeps that width.
    ''' </summary>
    Private Sub Caja_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        DGVResC.Columns("DetalleC").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGVResC.Columns("DetalleC").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub DataAdapter_Work()
        If Not IsNothing(BGWData) Then
            If BGWData.IsBusy Then
                Cancelled = True
                ' PicLoading is hidden only in the completion handler, so this loop waits for the
                ' old worker to finish.
                While PicLoading.Visible = True
                    Application.DoEvents()
                End While
            End If
        End If
        CartelLoading(PicLoading, DGVResC)
        Cancelled = False
        BGWData = New System.ComponentModel.BackgroundWorker
        AddHandler BGWData.DoWork, AddressOf BGWData_DoWork
        AddHandler BGWData.RunWorkerCompleted, AddressOf BGWData_RunWorkerCompleted
        BGWData.RunWorkerAsync()
    End Sub

    Private Sub BGWData_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim MyDataSet As New DataSet
        Dim MyData As New OleDb.OleDbDataAdapter(MiSql, StrConexion)
        MyDataSet.Tables.Add("table1")
        ' Each committed row checks Cancelled, which lets a newer load stop this Fill partway.
        AddHandler MyDataSet.Tables("table1").RowChanged, AddressOf Data_rowchanged
        Try
            MyData.Fill(MyDataSet, "table1")
        Catch ex As Exception
            ' A cancellation throw is not stored as an error; the partial rows are cleared.
            If Not Cancelled Then CajaLoadError = ex
            MyDataSet.Clear()
            Cancelled = False
        End Try
        MyData.Dispose()
        e.Result = MyDataSet
    End Sub

    Private Sub BGWData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If Me.CanFocus Or Me.Visible Then
            ' Designer-defined columns are kept; columns are generated only if the grid has none.
            If DGVResC.ColumnCount > 0 Then
                DGVResC.AutoGenerateColumns = False
            Else
                DGVResC.AutoGenerateColumns = True
            End If
            DGVResC.DataSource = e.Result
            DGVResC.DataMember = "table1"
            DGVResC.Sort(DGVResC.Columns("DGVResCSubdiario"), System.ComponentModel.ListSortDirection.Ascending)
            HabilitaControles()
            Caja_Resize(SSResumen, New System.EventArgs)
            StB.Items(2).Text = "Total: " & DGVResC.RowCount & " registros"
            PicLoading.Visible = False
            If Not IsNothing(CajaLoadError) Then
                ' The error is cleared before the modal box so it is reported only once.
                Dim LoadErr As Exception = CajaLoadError
                CajaLoadError = Nothing
                MessageBox.Show("Error al cargar los datos: " & LoadErr.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Restoring fails if the stored indexes exceed the new row or column count, and such
            ' failures are ignored.
            Try
                DGVResC.FirstDisplayedCell = DGVResC(y1, x1)
                DGVResC.CurrentCell = DGVResC(y2, x2)
            Catch
            End Try
        End If
    End Sub

    Private Sub Data_rowchanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        If Cancelled And e.Action = DataRowAction.Commit Then
            Throw New Exception("Cancelled")
        End If
    End Sub
End Class
