' Filters and searches DataGridView rows, searches a TextBox, and provides small value converters.
' FiltradoN shows a four-condition filter dialog. It fills the dialog from either the caller's
' saved DatosFiltro or the module-wide last values, then returns the condition text, a readable
' label and highlight text. Buscado and BuscadoTx show a one-condition search dialog. They scan
' from the start or from just past the current position, and on a hit they switch the toolbar
' search button into repeat mode. Both dialogs share the module fields Op1–Op4, Col1–Col4,
' Def–Def4 and YO2–YO4, which are read back after ShowDialog, so the last criteria carry over
' between calls.
Imports System.Net.Mail
Partial Module Declaraciones

    ''' <summary>
    ''' Padding that is concatenated several times so that every field of a column entry can be cut
    ''' to a fixed width with Left.
    ''' </summary>
    Public Const Sep50 As String = "                                                                                                    "

    ''' <summary>
    ''' Shows the filter dialog and stores the outcome in DatosFiltro, which is passed ByRef so the
    ''' caller keeps it for the next call. It returns True only when the resulting condition text
    ''' differs from the one passed in. Tipo selects the clause prefix, and MiLabel is optional and
    ''' late-bound through its text property.
    ''' </summary>
    Public Function FiltradoN(ByVal Grid As DataGridView, ByVal MiLabel As Object, ByVal Tipo As Byte,
                              ByRef TextoResaltado As String,
                              Optional ByRef DatosFiltro As DatosFiltrado = Nothing) As Boolean

        Dim Icolumna As Integer
        Dim stexto As String
        Dim sColumnaActual As String = ""

        Dim DatosFiltroEntrada As String
        Dim fFiltro As New FormFiltro

        ' Saved before the dialog so the final result can be compared with it to decide the return
        ' value.
        DatosFiltroEntrada = DatosFiltro.Resultado

        With fFiltro

            ' Row 0's column list starts with "Cualquier columna" and rows 1–3 start with an empty
            ' entry, so the extra rows can be left unused.
            .ComboC_0.SelectedIndex = 0
            .ComboC_1.SelectedIndex = 0
            .ComboC_2.SelectedIndex = 0
            .ComboC_3.SelectedIndex = 0

            .CbCampo_0.Items.Add("Cualquier columna")
            .CbCampo_1.Items.Add("")
            .CbCampo_2.Items.Add("")
            .CbCampo_3.Items.Add("")

            ' Only visible columns are offered. Each entry is fixed-width: header at 1–100,
            ' HeaderCell.Tag (or DataPropertyName when the Tag is empty) at 101–700, format at
            ' 701–710 and Name at 711–760. For example, a column named "Importe" sits at position
            ' 711, which is where Buscado reads it back with Mid(Col1, 711, 50).
            For Icolumna = 0 To Grid.Columns.Count - 1

                If Grid.Columns(Icolumna).Visible Then

                    stexto = Left(Grid.Columns(Icolumna).HeaderText & Sep50 & Sep50, 100) &
                             Left(IIf(Grid.Columns(Icolumna).HeaderCell.Tag <> "", Grid.Columns(Icolumna).HeaderCell.Tag, Grid.Columns(Icolumna).DataPropertyName) +
                                  Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50, 600) &
                             Left(Grid.Columns(Icolumna).DefaultCellStyle.Format & "          ", 10) & Left(Grid.Columns(Icolumna).Name & Sep50, 50)

                    .CbCampo_0.Items.Add(stexto)

                    ' The current cell is read only when a current row exists. Its entry becomes
                    ' the default column for row 0 when no Col1 is stored.
                    If Not IsNothing(Grid.CurrentRow) Then
                        With Grid.CurrentCell
                            If .ColumnIndex = Icolumna Then
                                sColumnaActual = stexto
                            End If
                        End With
                    End If

                    .CbCampo_1.Items.Add(stexto)
                    .CbCampo_2.Items.Add(stexto)
                    .CbCampo_3.Items.Add(stexto)
                End If
            Next

            ' A non-empty saved result means this caller already has its own filter, so its values
            ' take priority over the module-wide last-used values.
            If DatosFiltro.Resultado <> "" Then
                .Option1.Checked = DatosFiltro.YO2
                .Option4.Checked = DatosFiltro.YO3
                .Option5.Checked = DatosFiltro.YO4

                .ComboC_0.Text = DatosFiltro.Op1
                .ComboC_1.Text = DatosFiltro.Op2
                .ComboC_2.Text = DatosFiltro.Op3
                .ComboC_3.Text = DatosFiltro.Op4

                .CbCampo_0.Text = DatosFiltro.Col1
                .CbCampo_1.Text = DatosFiltro.Col2
                .CbCampo_2.Text = DatosFiltro.Col3
                .CbCampo_3.Text = DatosFiltro.Col4

                .Text1_0.Text = DatosFiltro.Def
                .Text1_1.Text = DatosFiltro.Def2
                .Text1_2.Text = DatosFiltro.Def3
                .Text1_3.Text = DatosFiltro.Def4
            Else
                .Option1.Checked = YO2
                .Option4.Checked = YO3
                .Option5.Checked = YO4

                'Recupero los alores anteriores
                On Error Resume Next

                ' Errors are ignored up to On Error GoTo 0, so a failing assignment just leaves
                ' that combo as it was.
                If Op1 <> "" Then .ComboC_0.Text = Op1
                If Op2 <> "" Then .ComboC_1.Text = Op2
                If Op3 <> "" Then .ComboC_2.Text = Op3
                If Op4 <> "" Then .ComboC_3.Text = Op4

                ' The current grid column is the default, and a stored Col1 replaces it.
                .CbCampo_0.Text = sColumnaActual
                If Col1 <> "" Then .CbCampo_0.Text = Col1

                .CbCampo_1.Text = Col2
                .CbCampo_2.Text = Col3
                .CbCampo_3.Text = Col4
                On Error GoTo 0

                .Text1_0.Text = Def
                ' Values for rows 1–3 are restored only when that row's column is set, which keeps
                ' unused rows blank.
                If .CbCampo_1.Text <> "" Then .Text1_1.Text = Def2
                If .CbCampo_2.Text <> "" Then .Text1_2.Text = Def3
                If .CbCampo_3.Text <> "" Then .Text1_3.Text = Def4

            End If

            .ShowDialog()

            ' After the dialog, the module fields hold its choices and are copied into DatosFiltro
            ' so this caller can restore them. The built condition comes from the form's Tag and
            ' is empty when there is no filter.
            DatosFiltro.Def = Def
            DatosFiltro.Def2 = Def2
            DatosFiltro.Def3 = Def3
            DatosFiltro.Def4 = Def4

            DatosFiltro.Op1 = Op1
            DatosFiltro.Op2 = Op2
            DatosFiltro.Op3 = Op3
            DatosFiltro.Op4 = Op4

            DatosFiltro.Col1 = Col1
            DatosFiltro.Col2 = Col2
            DatosFiltro.Col3 = Col3
            DatosFiltro.Col4 = Col4

            DatosFiltro.YO2 = YO2
            DatosFiltro.YO3 = YO3
            DatosFiltro.YO4 = YO4

            DatosFiltro.Resultado = .Tag

            TextoResaltado = ""

            ' Records the grid's current column index in the shared ColFiltro field.
            If Not IsNothing(Grid.CurrentRow) Then ColFiltro = Grid.CurrentCell.ColumnIndex

            If DatosFiltro.Resultado = "" Then
                If Not IsNothing(MiLabel) Then
                    MiLabel.text = "Filtro: Todos los registros"
                End If
            Else

                ' Turns the bare condition C into " and C" for appending to an existing WHERE, or
                ' " having C" for a grouped query. Any other Tipo leaves C unprefixed.
                If Tipo = 1 Then DatosFiltro.Resultado = " and " & DatosFiltro.Resultado
                If Tipo = 2 Then DatosFiltro.Resultado = " having " & DatosFiltro.Resultado

                If Not IsNothing(MiLabel) Then

                    ' The label uses the first 100 characters of the column entry (the header) and
                    ' the first 12 of the operator text, lowercased. For example, header
                    ' "Cliente", operator "Contiene" and value "ana" give: Filtro: 'Cliente'
                    ' contiene 'ana'.
                    MiLabel.text = "Filtro: '" & RTrim(Left(.CbCampo_0.Text, 100)) & "' " & StrConv(RTrim(Left(.ComboC_0.Text, 12)), VbStrConv.Lowercase) + " '" & .Text1_0.Text & "'"

                    If .CbCampo_1.Text <> "" Then
                        ' YO2, YO3 and YO4 choose whether each extra condition is joined with "y"
                        ' or "o".
                        MiLabel.text = MiLabel.text + IIf(YO2, " y '", " o '") + RTrim(Left(.CbCampo_1.Text, 100)) + "' " + StrConv(RTrim(Left(.ComboC_1.Text, 12)), VbStrConv.Lowercase) + " '" + .Text1_1.Text + "'"
                    End If

                    If .CbCampo_2.Text <> "" Then
                        MiLabel.text = MiLabel.text + IIf(YO3, " y '", " o '") + RTrim(Left(.CbCampo_2.Text, 100)) + "' " + StrConv(RTrim(Left(.ComboC_2.Text, 12)), VbStrConv.Lowercase) + " '" + .Text1_2.Text + "'"
                    End If

                    If .CbCampo_3.Text <> "" Then
                        MiLabel.text = MiLabel.text + IIf(YO4, " y '", " o '") + RTrim(Left(.CbCampo_3.Text, 100)) + "' " + StrConv(RTrim(Left(.ComboC_3.Text, 12)), VbStrConv.Lowercase) + " '" + .Text1_3.Text + "'"
                    End If

                    ' Highlight text is set only for a single condition whose operator starts with
                    ' "Contiene". In every other case DatosFiltro.Resaltado keeps whatever it
                    ' already held, and that value is what TextoResaltado receives at the end.
                    If .CbCampo_1.Text = "" And .CbCampo_2.Text = "" And .CbCampo_3.Text = "" Then
                        If RTrim(Left(.ComboC_0.Text, 12)) = "Contiene" Then
                            DatosFiltro.Resaltado = Def
                        End If
                    End If

                End If

            End If

        End With

        fFiltro.Close()

        ' Compares the prefixed result with the value passed in, so reapplying the same filter
        ' returns False.
        If DatosFiltroEntrada = DatosFiltro.Resultado Then
            FiltradoN = False
        Else
            FiltradoN = True
        End If

        If Not IsNothing(MiLabel) Then DatosFiltro.TextoFiltro = MiLabel.text
        TextoResaltado = DatosFiltro.Resaltado

    End Function

    ''' <summary>
    ''' Searches the grid for Def using Op1 and Col1. With Muestra True it shows the dialog and
    ''' starts at the top. With False it repeats the last search, starting just past the current
    ''' cell. It returns Def whenever a search ran, hit or miss, and "" when nothing was searched.
    ''' </summary>
    Public Function Buscado(ByVal Grid As DataGridView, ByVal Muestra As Boolean, ByVal BotónBusca As ToolStripSplitButton, ByVal Mitooltip As ToolTip) As String

        Dim Icolumna As Integer
        Dim Ifila As Integer
        Dim IcolumnaHasta As Integer
        Dim IcolumnaDesde As Integer
        Dim Realiza As Boolean = False
        Dim Operador As String
        Dim MiBusqueda As String

        MiBusqueda = ""
        ' Reads CurrentCell unconditionally, so the grid must have a current cell when this is
        ' called.
        IcolumnaHasta = Grid.CurrentCell.ColumnIndex

        If Muestra Then

            Dim fBusco As New FormBusca
            Dim stexto As String

            With fBusco
                .ComboC_0.SelectedIndex = 0

                .CbCampo_0.Items.Add("Cualquier columna")

                For Icolumna = 0 To Grid.Columns.Count - 1

                    If Grid.Columns(Icolumna).Visible Then
                        stexto = Left(Grid.Columns(Icolumna).HeaderText & Sep50 & Sep50, 100) &
                                 Left(IIf(Grid.Columns(Icolumna).HeaderCell.Tag <> "", Grid.Columns(Icolumna).HeaderCell.Tag, Grid.Columns(Icolumna).DataPropertyName) +
                                      Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50 + Sep50, 600) &
                                 Left(Grid.Columns(Icolumna).DefaultCellStyle.Format & "          ", 10) & Left(Grid.Columns(Icolumna).Name & Sep50, 50)

                        .CbCampo_0.Items.Add(stexto)
                    End If

                Next

                'Recupero los alores anteriores
                On Error Resume Next

                If Op1 <> "" Then .ComboC_0.Text = Op1
                If Col1 <> "" Then
                    .CbCampo_0.Text = Col1
                Else
                    .CbCampo_0.SelectedIndex = 0
                End If

                On Error GoTo 0

                .Text1_0.Text = Def

                .ShowDialog()

                ' Tag protocol: an empty Tag means no search. An "IniNo" prefix turns Muestra off
                ' so the search continues from the current cell. The text from position 6 onward
                ' becomes the caption of the repeat menu item.
                If .Tag <> "" Then Realiza = True

                If Left(.Tag, 5) = "IniNo" Then
                    Muestra = False
                End If

                MiBusqueda = Mid(.Tag, 6)

            End With

            fBusco.Close()

        Else

            Realiza = True

        End If

        ' Runs only when there is a search value and the dialog did not cancel; otherwise the
        ' button is reset to its initial state.
        If Def <> "" And Realiza Then

            If Col1 = "Cualquier columna" Or Col1 = "" Then

                ' Any-column search scans every column of a row. Continuing from the last column
                ' sets IcolumnaDesde to Columns.Count, so the For loop is skipped for that row and
                ' the search moves to the next row.
                IcolumnaHasta = Grid.Columns.Count - 1

                If Muestra Then
                    IcolumnaDesde = 0
                    Ifila = 0
                Else
                    IcolumnaDesde = Grid.CurrentCell.ColumnIndex + 1
                    Ifila = Grid.CurrentCell.RowIndex
                End If

            Else

                ' A single-column search recovers the column Name from position 711 of the stored
                ' entry. Because only one cell per row is checked, a repeat starts on the next
                ' row.
                IcolumnaHasta = Grid.Columns(Trim(Mid(Col1, 711, 50))).Index
                IcolumnaDesde = IcolumnaHasta

                If Muestra Then
                    Ifila = 0
                Else
                    Ifila = Grid.CurrentCell.RowIndex + 1
                End If

            End If

            ' Keeps the last three characters of the operator text, trimmed. For example, text
            ' ending in " <>" gives "<>". Anything other than =, <, >, <> or Not falls through to
            ' a "contains" match.
            Operador = Trim(Right(Op1, 3))

            Do While Not (Ifila = Grid.Rows.Count)

                If Operador = "=" Or Operador = "<" Or Operador = ">" Or Operador = "<>" Then

                    If Operador = "=" Then

                        For Icolumna = IcolumnaDesde To IcolumnaHasta

                            If Grid.Columns(Icolumna).Visible Then
                                With Grid.Item(Icolumna, Ifila)
                                    ' Compares the cell value with the Def string late-bound, so
                                    ' numeric and date cells depend on VB's conversion rules.
                                    ' DBNull cells are skipped. Exit Do leaves Ifila below
                                    ' Rows.Count, which marks a hit.
                                    If Not IsDBNull(.Value) AndAlso .Value = Def Then
                                        Grid.CurrentCell = Grid(Icolumna, Ifila)
                                        Exit Do
                                    End If
                                End With
                            End If

                        Next

                    Else

                        If Operador = "<" Then

                            For Icolumna = IcolumnaDesde To IcolumnaHasta

                                If Grid.Columns(Icolumna).Visible Then
                                    With Grid.Item(Icolumna, Ifila)
                                        If Not IsDBNull(.Value) AndAlso .Value < Def Then
                                            Grid.CurrentCell = Grid(Icolumna, Ifila)
                                            Exit Do
                                        End If
                                    End With
                                End If

                            Next


                        Else

                            If Operador = ">" Then

                                For Icolumna = IcolumnaDesde To IcolumnaHasta

                                    If Grid.Columns(Icolumna).Visible Then
                                        With Grid.Item(Icolumna, Ifila)
                                            If Not IsDBNull(.Value) AndAlso .Value > Def Then
                                                Grid.CurrentCell = Grid(Icolumna, Ifila)
                                                Exit Do
                                            End If
                                        End With
                                    End If

                                Next

                            Else

                                If Operador = "<>" Then

                                    For Icolumna = IcolumnaDesde To IcolumnaHasta

                                        If Grid.Columns(Icolumna).Visible Then
                                            With Grid.Item(Icolumna, Ifila)
                                                If Not IsDBNull(.Value) AndAlso .Value <> Def Then
                                                    Grid.CurrentCell = Grid(Icolumna, Ifila)
                                                    Exit Do
                                                End If
                                            End With
                                        End If

                                    Next

                                End If

                            End If

                        End If

                    End If

                Else

                    If Operador = "Not" Then

                        For Icolumna = IcolumnaDesde To IcolumnaHasta

                            If Grid.Columns(Icolumna).Visible Then

                                With Grid.Item(Icolumna, Ifila)
                                    ' Text matches use the formatted (displayed) value and a
                                    ' case-insensitive InStr. "Not" stops at the first visible
                                    ' cell that does not contain Def.
                                    If InStr(1, .FormattedValue, Def, CompareMethod.Text) = 0 Then
                                        Grid.CurrentCell = Grid(Icolumna, Ifila)
                                        Exit Do
                                    End If
                                End With
                            End If

                        Next

                    Else
                        For Icolumna = IcolumnaDesde To IcolumnaHasta

                            If Grid.Columns(Icolumna).Visible Then

                                With Grid.Item(Icolumna, Ifila)
                                    If InStr(1, .FormattedValue, Def, CompareMethod.Text) <> 0 Then
                                        Grid.CurrentCell = Grid(Icolumna, Ifila)
                                        Exit Do
                                    End If
                                End With
                            End If

                        Next

                    End If

                End If

                ' After the first row, an any-column search restarts at column 0, so only the
                ' starting row begins mid-row.
                If Col1 = "Cualquier columna" Or Col1 = "" Then IcolumnaDesde = 0
                Ifila = Ifila + 1

            Loop

            ' Reaching Rows.Count means no cell matched. The search does not wrap back to the top.
            If Ifila = Grid.Rows.Count Then

                Beep()
                ' Cell tooltips are switched off before the five-second message is shown at the
                ' grid's top-left corner.
                Grid.ShowCellToolTips = False
                Mitooltip.Show("No se encuentra la expresión '" & Def & "' en la búsqueda efectuada.", Grid, New Point(0, 0), 5000)

            Else
                ' Repeat mode: the button gets the alternate image and the "Repite" tag, menu item
                ' 1 is enabled, and items 2 and 3 are shown, with item 3 captioned with the last
                ' search when one was given.
                BotónBusca.Image = My.Resources.Buscar2
                BotónBusca.ToolTipText = "Repite la última búsqueda (Ctrl+G)"
                BotónBusca.Tag = "Repite"
                BotónBusca.DropDownItems(1).Enabled = True
                If MiBusqueda <> "" Then BotónBusca.DropDownItems(3).Text = MiBusqueda
                BotónBusca.DropDownItems(2).Visible = True
                BotónBusca.DropDownItems(3).Visible = True
            End If

            Buscado = Def
        Else
            ' Restores the button to plain search mode and hides the repeat items.
            BotónBusca.Image = My.Resources.Buscar
            BotónBusca.ToolTipText = "Búsqueda de registros (Ctrl+F)"
            BotónBusca.Tag = ""
            BotónBusca.DropDownItems(1).Enabled = False
            BotónBusca.DropDownItems(2).Visible = False
            BotónBusca.DropDownItems(3).Visible = False

            Buscado = ""
        End If

    End Function

    ''' <summary>
    ''' Finds Def inside a TextBox and selects the match. Muestra is ByRef, so an "IniNo" dialog
    ''' result also tells the caller that following searches continue from the selection.
    ''' </summary>
    Public Sub BuscadoTx(ByRef MiText As TextBox, ByRef Muestra As Boolean, ByVal BotónBusca As ToolStripSplitButton, ByVal MiTooltip As ToolTip)

        Dim Realiza As Boolean = False
        Dim Pos As Integer
        Dim sBusco As Integer
        Dim SoloBusco As String = ""

        If Muestra Then

            Dim fBusco As New FormBusca

            With fBusco
                .Label1.Text = "El texto:"
                .CbCampo_0.Visible = False
                .ComboC_0.SelectedIndex = 0
                .ComboC_0.Enabled = False

                If Op1 <> "" Then .ComboC_0.Text = Op1
                .Text1_0.Text = Def

                .ShowDialog()

                If .Tag <> "" Then Realiza = True

                If Left(.Tag, 5) = "IniNo" Then
                    Muestra = False
                End If

                ' Takes the Tag text from position 18 onward, with quotes removed, as the caption
                ' of the repeat menu item.
                SoloBusco = Replace(Mid(.Tag, 18), "'", "")

            End With

            fBusco.Close()

        Else

            Realiza = True

        End If

        If Def <> "" And Realiza Then

            If Muestra Then
                Pos = 1
            Else
                ' Converts the 0-based selection into InStr's 1-based start just past it. For
                ' example, SelectionStart 10 and SelectionLength 4 give Pos 15, which is 0-based
                ' index 14, the first character after the selection.
                Pos = MiText.SelectionStart + MiText.SelectionLength + 1
            End If

            sBusco = InStr(Pos, MiText.Text, Def, CompareMethod.Text)

            If sBusco > 0 Then

                ' Subtracts one to turn InStr's 1-based position back into a 0-based
                ' SelectionStart.
                MiText.SelectionStart = sBusco - 1
                MiText.SelectionLength = Len(Def)
                MiText.ScrollToCaret()

                BotónBusca.Image = My.Resources.Buscar2
                BotónBusca.ToolTipText = "Repite la última búsqueda (Ctrl+G)"
                BotónBusca.Tag = "Repite"
                BotónBusca.DropDownItems(1).Enabled = True
                If SoloBusco <> "" Then BotónBusca.DropDownItems(3).Text = SoloBusco
                BotónBusca.DropDownItems(2).Visible = True
                BotónBusca.DropDownItems(3).Visible = True
            Else
                Beep()
                MiTooltip.Show("No se encuentra la expresión '" & Def & "' en la búsqueda efectuada.", MiText, New Point(0, 0), 5000)
            End If

        Else
            BotónBusca.Image = My.Resources.Buscar
            BotónBusca.ToolTipText = "Búsqueda de registros (Ctrl+F)"
            BotónBusca.Tag = ""
            BotónBusca.DropDownItems(1).Enabled = False
            BotónBusca.DropDownItems(2).Visible = False
            BotónBusca.DropDownItems(3).Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Returns 0 for DBNull, Nothing or text that CDbl cannot parse; otherwise it parses the
    ''' value's ToString. Formato 0 returns a string in "Fixed" format (two decimals, current
    ''' culture). Any other Formato returns the Double for writing to the database.
    ''' </summary>
    Public Function Nulo(ByVal Convertido As Object, Optional ByVal Formato As Byte = 0) As Object

        'Convierte un objeto en double o 'Fixed'. Formato=1 es para convertir a bd

        If IsDBNull(Convertido) Then
            Nulo = 0
        Else
            ' Late-bound comparison with Nothing, which for strings also treats "" as Nothing and
            ' so returns 0.
            If Convertido = Nothing Then
                Nulo = 0
            Else
                Try
                    Nulo = CDbl(Convertido.ToString)
                Catch
                    Nulo = 0
                End Try
            End If
        End If

        ' For example, 2.5 becomes "2.50" with a period decimal separator, or "2,50" where the
        ' culture uses a comma.
        If Formato = 0 Then Nulo = Format(Nulo, "Fixed")

    End Function

    ''' <summary>
    ''' Removes every "OP", "OC" and space, compared case-sensitively, so "OP 00123" becomes
    ''' "00123".
    ''' </summary>
    Public Function SoloNro(ByRef Convertido As String) As String

        Dim Reparada As String

        Reparada = Replace(Convertido, "OP", "")
        Reparada = Replace(Reparada, "OC", "")
        Reparada = Replace(Reparada, " ", "")

        SoloNro = Reparada

    End Function

    ''' <summary>
    ''' Beeps and shows the "required" message through MuestraTooltip on MiObjeto. It always returns
    ''' True, so callers can assign the result straight to a validation-failed flag.
    ''' </summary>
    Public Function Obligatorio(ByRef MiObjeto As Object, ByVal MiTooltip As ToolTip) As Boolean

        Beep()
        MuestraTooltip("Este dato es obligatorio.", MiObjeto, 1)

        Obligatorio = True

    End Function

End Module
