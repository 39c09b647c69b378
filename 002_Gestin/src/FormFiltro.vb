''' <summary>
''' A four-row search filter dialog that builds a parenthesised condition string in the form's Tag
''' from each row's column, comparator and text, joining rows with and/or. Command1 (or Enter after
''' validation) assembles Tag through ArmaQuery, copies the row entries into shared variables, and
''' hides the form so Tag stays readable. Command2 empties Tag and closes the form. Command3 resets
''' the rows. Each column list item packs a column expression at positions 101–700, a type character
''' at 701 and a decimal count at 702.
''' </summary>
Friend Class FormFiltro
    Inherits System.Windows.Forms.Form

    'tag=filtro
    'Filtro de búsqueda.

    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click

        'Se agrega la cadena para filtrar los datos. Se crea CAMPO + TEXTO + COMPARADOR
        Me.Tag = "("
        ' Row 0 passes an empty connector; rows 1–3 are prefixed with " and" or " or" by their
        ' option buttons.
        If CbCampo_0.Text <> "" Then
            ArmaQuery(CbCampo_0, Text1_0.Text, ComboC_0.Text, "")
        End If
        If CbCampo_1.Text <> "" Then ArmaQuery(CbCampo_1, Text1_1.Text, ComboC_1.Text, IIf(Option1.Checked, " and", " or"))
        If CbCampo_2.Text <> "" Then ArmaQuery(CbCampo_2, Text1_2.Text, ComboC_2.Text, IIf(Option4.Checked, " and", " or"))
        If CbCampo_3.Text <> "" Then ArmaQuery(CbCampo_3, Text1_3.Text, ComboC_3.Text, IIf(Option5.Checked, " and", " or"))
        'Cierra paréntesis que se abrió al principio
        Me.Tag = Me.Tag & ")"
        ' With no column chosen in any row only "()" would remain, so it becomes an empty Tag.
        If Me.Tag = "()" Then Me.Tag = ""

        ' These copies keep the current entries outside the form; Command3 clears most of them.
        Def = Text1_0.Text
        Def2 = Text1_1.Text
        Def3 = Text1_2.Text
        Def4 = Text1_3.Text
        Op1 = ComboC_0.Text
        Op2 = ComboC_1.Text
        Op3 = ComboC_2.Text
        Op4 = ComboC_3.Text
        Col1 = CbCampo_0.Text
        Col2 = CbCampo_1.Text
        Col3 = CbCampo_2.Text
        Col4 = CbCampo_3.Text
        YO2 = Option1.Checked
        YO3 = Option4.Checked
        YO4 = Option5.Checked
        ' The form is hidden rather than closed, so its Tag can still be read after this handler
        ' ends.
        Me.Hide()
        OcultoMono(Me)

    End Sub

    Private Sub Command2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Emptying Tag before closing means cancelling returns no condition.
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub Command3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Def = ""
        Def2 = ""
        Def3 = ""
        Def4 = ""
        Col2 = ""
        Col3 = ""
        Col4 = ""
        YO2 = False
        YO3 = False
        YO4 = False
        Text1_0.Text = Def 'Texto del filtro
        Text1_1.Text = Def2
        Text1_2.Text = Def3
        Text1_3.Text = Def4
        ' Setting SelectedIndex raises SelectedIndexChanged, which moves focus to the paired text
        ' box for the first three comparators.
        ComboC_0.SelectedIndex = 0 'Comparador de filtro
        ComboC_1.SelectedIndex = 0
        ComboC_2.SelectedIndex = 0
        ComboC_3.SelectedIndex = 0
        CbCampo_0.SelectedIndex = 0
        CbCampo_1.SelectedIndex = 0
        CbCampo_2.SelectedIndex = 0
        CbCampo_3.SelectedIndex = 0
        Option1.Checked = YO2
        Option4.Checked = YO3
        Option5.Checked = YO4
    End Sub

    Private Sub FormFiltro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Sistema
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
    End Sub

    Private Sub FormFiltro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Sistema
        Call SaleForm(Me, False)
    End Sub

    Private Sub FormFiltro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Validate runs the Validating handlers first, so a rejected date blocks the search.
        If e.KeyCode = System.Windows.Forms.Keys.Enter AndAlso Me.Validate() Then 'Intro
            Call Command1_Click(Command1, New System.EventArgs())
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf (e.KeyCode = System.Windows.Forms.Keys.F1) Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "1810")
        End If

    End Sub

    ''' <summary>
    ''' Picking a comparator sends focus to its row's text box when the form can take focus.
    ''' </summary>
    Private Sub ComboC_0_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ComboC_0.SelectedIndexChanged
        If Me.CanFocus = True Then
            Me.Text1_0.Focus()
        End If
    End Sub

    Private Sub ComboC_1_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ComboC_1.SelectedIndexChanged
        If Me.CanFocus = True Then
            Me.Text1_1.Focus()
        End If
    End Sub

    Private Sub ComboC_2_SelectedIndexChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ComboC_2.SelectedIndexChanged
        If Me.CanFocus = True Then
            Me.Text1_2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four text boxes and finds its row's comparator and column by the
    ''' sender's name.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating

        Dim AA As String
        Dim Dec As String
        If sender.name = "Text1_0" Then
            Dec = ComboC_0.Text
        ElseIf sender.name = "Text1_1" Then
            Dec = ComboC_1.Text
        ElseIf sender.name = "Text1_2" Then
            Dec = ComboC_2.Text
        Else
            Dec = ComboC_3.Text
        End If

        ' Comparators are padded for alignment, so a right part of three blanks or "Not" marks the
        ' text-match (Instr) comparators; only the relational ones convert or check the entered
        ' value.
        If Strings.Right(Dec, 3) <> "   " And Strings.Right(Dec, 3) <> "Not" Then
            If sender.name = "Text1_0" Then
                AA = CbCampo_0.Text
            ElseIf sender.name = "Text1_1" Then
                AA = CbCampo_1.Text
            ElseIf sender.name = "Text1_2" Then
                AA = CbCampo_2.Text
            Else
                AA = CbCampo_3.Text
            End If
            ' Type "F" or "N" rewrites the text through Convierte; type "d" may cancel leaving the
            ' box via ControlFecha.
            If Mid(AA, 701, 1) = "F" Or Mid(AA, 701, 1) = "N" Then
                sender.text = Convierte(sender.text, 0)
            ElseIf Mid(AA, 701, 1) = "d" Then
                If Me.CanFocus = True Then e.Cancel = ControlFecha(sender, ToolTip1, "")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends one row's condition to Tag. YO is placed before the first condition, or before the
    ''' group when all columns are searched.
    ''' </summary>
    Private Sub ArmaQuery(ByRef Col As System.Windows.Forms.ComboBox, ByRef Tex As String, ByRef Dec As String, Optional ByRef YO As String = "")

        Dim AA, Tipo, Decimales As String
        Dim I, D As Integer
        Dim Agrupa As Boolean
        Dim TexQ As String

        'Si se elige un campo en particular lo busca
        If Col.Text = "Cualquier columna" Then
            ' "Cualquier columna" covers items 1 to Count-1 and skips item 0.
            I = 1
            D = Col.Items.Count - 1
        Else
            I = Col.SelectedIndex
            D = Col.SelectedIndex
        End If

        'Busca el ID para filtrar en la consulta.
        Agrupa = I < D
        ' With several columns the conditions go in one parenthesised OR group, and YO is cleared
        ' so it is not repeated inside it, e.g. I=1, D=2 gives " and ( c1=x OR c2=x)".
        If Agrupa Then
            Tag = Tag & YO & " ("
            YO = ""
        End If
        For I = I To D
            ' E.g. "   =" becomes "=" and three blanks become "", so repeating this on each pass
            ' changes nothing further.
            Dec = Trim(Strings.Right(Dec, 3))   'Elimina los espacios cargados para alinear y deja en Dec sólo el comparador, p.ej.: "="
            Decimales = Mid(Col.Items(I), 702, 1)
            Tipo = Mid(Col.Items(I), 701, 1)
            AA = RTrim(Mid(Col.Items(I), 101, 600))
            If Dec = "=" Or Dec = "<" Or Dec = ">" Or Dec = "<>" Then
                If Tipo = "d" Then
                    Tag = Tag & YO & " " & AA & Dec & " #" & AFechaServer(Tex) & "#"
                ElseIf Tipo = "F" Or Tipo = "N" Then
                    ' A numeric zero compares the rounded value: "=" also accepts Null through OR,
                    ' "<>" adds the Null test through AND, and "<" or ">" compare only the rounded
                    ' value.
                    If IsNumeric(Tex) AndAlso CDbl(Tex) = 0 Then
                        If Dec = "<>" Then
                            Tag = Tag & YO & " (round(" & AA & "," & Decimales & ")" & Dec + Invierte(Tex) + " and " + AA + Dec + "Null)"
                        ElseIf Dec = "=" Then
                            Tag = Tag & YO & " (round(" & AA & "," & Decimales & ")" & Dec + Invierte(Tex) + " or " + AA + Dec + "Null)"
                        Else
                            Tag = Tag & YO & " round(" & AA & "," & Decimales & ")" & Dec + Invierte(Tex)
                        End If
                    Else
                        Tag = Tag & YO & " " & AA & Dec + Invierte(Tex)
                    End If
                Else
                    Tag = Tag & YO & " " & AA & Dec & Invierte(Tex)
                End If
            Else
                ' Quotes are doubled for the quoted literal; an empty Dec gives "contains" and
                ' "Not" gives "does not contain".
                TexQ = Replace(Tex, "'", "''")
                If Tipo = "F" Or Tipo = "N" Then
                    Tag = Tag & YO & " " & Dec & " Instr(round(" & AA & "," & Decimales & "),'" & TexQ & "')"
                Else
                    If Dec = "Not" Then
                        ' "Not" also matches rows where the column is null.
                        Tag = Tag & YO & " (" & Dec & " Instr(" & AA & ",'" & TexQ & "' ) or isnull(" & AA & "))"
                    Else
                        If Tipo = "d" Then
                            ' Dates are formatted dd/MM/yyyy so that typed text is searched within
                            ' that form.
                            Tag = Tag & YO & " " & Dec & " Instr(format(" & AA & ",'dd/MM/yyyy'),'" & TexQ & "')"
                        Else
                            Tag = Tag & YO & " " & Dec & " Instr(" & AA & ",'" & TexQ & "')"
                        End If
                    End If
                End If
            End If
            ' Columns in a group are joined by OR, with none after the last.
            If I < D Then Tag = Tag & " OR"
        Next
        If Agrupa Then Tag = Tag & ")"

    End Sub

End Class
