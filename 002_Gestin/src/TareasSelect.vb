''' <summary>
''' A SQL command console over the company database. Typed statements that start with UPDATE,
''' DELETE, DROP or INSERT are executed through ProcesarSentencias and produce no grid. Anything
''' else fills DGV through LlenaDGV. The Habilita flag decides what is allowed.
''' TextRango_TextChanged sets it by comparing an access code, and Load forces it on for Super
''' users. While locked, only a single SELECT or TRANSFORM runs, and the grid is read-only.
''' </summary>
Friend Class TareasSelect
	Dim Habilita As Boolean

	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		Text1.Text = ""
		Text1.Focus()
	End Sub


    Private Sub Cerrar_Click(Sender As Object, e As EventArgs) Handles Cerrar.Click

        Me.Close()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ManejarContextMenu(ContextMenuStrip1, DGV)
    End Sub

    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        ' The inverted flag is passed so that cells are formatted differently when the grid is
        ' read-only.
        PintaDGV(sender, e, Not Habilita)
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub

    Private Sub TareasSelect_KeyDown(Sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
		' F4 opens the calculator, F1 opens help topic 2810, and Ctrl+C is marked handled only
		' when CopiaCeldasDGV reports a copy.
		If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2810")
        ElseIf e.KeyCode = Keys.C And e.Control Then
            'Handles row copy
            If CopiaCeldasDGV(Me.ActiveControl) Then e.Handled = True
        End If
    End Sub

    Private Sub TareasSelect_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = IconoDe(My.Resources.Comandos)
        Owner = Principal
        AjustaFondo(Me, Declaraciones.LetraGrande, True)
        ' Runs the access check once on the field's initial text so that Habilita and Label2 start
        ' in a consistent state.
        TextRango_TextChanged(TextRango, New System.EventArgs())
        Label1.Text = "Ingrese el comando de actualización/consulta suministrado por " & NombreE & ":"

        If Super Then
            ' Super users skip the code, and the field is disabled so later typing cannot relock
            ' them.
            TextRango.Enabled = False
            Habilita = True
            Label2.Text = "H A B I L I T A D O  (permite modificación y consultas)."
        End If
    End Sub

    Private Sub TareasSelect_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, False)
    End Sub

    Private Sub TareasSelect_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub Registra_Click(Sender As Object, e As EventArgs) Handles Registra.Click
        If Trim(Text1.Text) = "" Then
            MuestraTooltip("Comando inválido." & Err.Description, Sender, 2)
            Exit Sub
        End If

        ' Only the leading characters are compared, after uppercasing but without trimming, so
        ' "delete from t" matches DELETE.
        If Strings.Left(Text1.Text.ToUpper, 6) = "UPDATE" Or Strings.Left(Text1.Text.ToUpper, 6) = "DELETE" Or Strings.Left(Text1.Text.ToUpper, 4) = "DROP" Or Strings.Left(Text1.Text.ToUpper, 6) = "INSERT" Then
            ' Collapses the form to end just above the grid, because these statements return no
            ' rows to show.
            Me.Height = DGV.Top + Me.Height - Me.ClientRectangle.Height - 4
            If Habilita Then
                Cursor.Current = Cursors.WaitCursor
                ' One statement a line: Mono's box ends a typed line with vbLf alone, .NET's with vbCrLf as ProcesarSentencias splits
                ProcesarSentencias(Join(Text1.Lines, vbCrLf), True)
            Else
                MuestraTooltip("No se encuentra habilitado para efectuar esta operación.", Sender, 1)
            End If
        Else
            ' When locked, EsConsulta must accept the text; otherwise nothing runs.
            If Not Habilita AndAlso Not EsConsulta(Text1.Text) Then
                MuestraTooltip("No se encuentra habilitado para efectuar esta operación.", Sender, 1)
                Exit Sub
            End If
            ' Editing, adding and deleting rows are allowed only when the form is enabled.
            DGV.ReadOnly = Not Habilita
            DGV.AllowUserToAddRows = Habilita
            DGV.AllowUserToDeleteRows = Habilita
            Try
                Cursor.Current = Cursors.WaitCursor
                ' Clears the previous result's columns so the new query defines its own.
                DGV.Columns.Clear()
				LlenaDGV(StrConexion, Text1.Text, DGV, False)
                ' Extends the form to show the grid plus four command-box heights.
                Me.Height = DGV.Top + Me.Height - Me.ClientRectangle.Height + Text1.Height * 4
            Catch
                ' On failure the grid is hidden again and the error text is shown in the tooltip.
                Me.Height = DGV.Top + Me.Height - Me.ClientRectangle.Height
                MuestraTooltip("Comando inválido." & Err.Description, Sender, 2)
            End Try
        End If
    End Sub

    Private Function EsConsulta(Texto As String) As Boolean
        ' Trailing semicolons, spaces, CR, LF and tabs are stripped, so "select * from t;" passes,
        ' while "SELECT 1; DELETE FROM t" keeps an inner ";" and is rejected.
        Dim T As String = Texto.Trim.ToUpper.TrimEnd(";"c, " "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab)
        Return (T.StartsWith("SELECT") OrElse T.StartsWith("TRANSFORM")) AndAlso Not T.Contains(";")
    End Function

    Private Sub TextRango_TextChanged(Sender As Object, e As EventArgs) Handles TextRango.TextChanged
        ' The entered number must equal a truncated value computed from today's date, NroEmpresa
        ' and both CUITs with dashes removed, so the code changes daily. Alternatively,
        ' MiContraAcceso is accepted only when CuitE has the exact shown value.
        If Val(TextRango.Text) = Int(Today.ToOADate * (31 + Val(NroEmpresa)) / Calcula(NroEmpresa) / Val(Replace(CuitE, "-", "")) * Val(Replace(Cuit, "-", ""))) Or (TextRango.Text = MiContraAcceso And CuitE = "  -        - ") Then
            ' Every edit re-evaluates the code, so any non-matching change relocks the form.
            Habilita = True
            Label2.Text = "H A B I L I T A D O  (permite modificación y consultas)."
            Text1.Focus()
        Else
            Habilita = False
            Label2.Text = "Bloqueado (sólo admite consultas)."
        End If
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        'Handles Copy to clipboard
        CopiaCeldasDGV(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Cut is a copy followed by clearing the same cells.
    ''' </summary>
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        'Handles Copy to clipboard
        CopiaCeldasDGV(Me.ActiveControl)
        BorraCeldasDGV(Me.ActiveControl)
    End Sub

    Private Sub PegarTSM_Click(sender As Object, e As EventArgs) Handles PegarTSM.Click
        'Handles Paste from clipboard
        PegaExcelaDGV(Me.ActiveControl)
    End Sub

    Private Sub CopiarTablaAlPortapapelesExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiarTablaAlPortapapelesExcelToolStripMenuItem.Click
        ExpExcel(DGV, ToolTip1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
			'Copia un bitmap de la pantalla
			CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    ''' <summary>
    ''' Switches the focused grid to full-row selection, which assumes the active control is a
    ''' DataGridView.
    ''' </summary>
    Private Sub EliminarFilaTSM_Click(sender As Object, e As EventArgs) Handles EliminarFilaTSM.Click
        Dim Grilla As DataGridView
        Grilla = Me.ActiveControl
        Grilla.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    End Sub
End Class
