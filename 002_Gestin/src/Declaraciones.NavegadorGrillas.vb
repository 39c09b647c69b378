' Gives the rest of the program shared helpers for Chrome automation through Selenium, fuzzy text
' comparison, and clipboard-style editing and painting of DataGridView controls. The browser
' helpers retry element and window lookups with short sleeps, so pages that are still loading do
' not fail at once. The grid helpers are meant to be called from a form's grid events and
' context-menu handlers. Paste and clear commit each edited value by moving the current cell away
' and back again. A few small utilities cover form background colour, image-to-data-URI conversion
' and context-menu item state.
Imports DAO.OleDb
Imports System.IO
Imports System.Math
Imports System.Reflection
Imports System.Threading
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Interactions

Partial Module Declaraciones

#Region "Web Services"

    ''' <summary>
    ''' Retries up to Intentos times, scrolling the element into view with a hover and waiting until
    ''' it is both enabled and displayed. If it sits within 150 px of the window's bottom edge, the
    ''' page is scrolled 60 px so later clicks land on it. It stops early if the browser is gone, or
    ''' if an XPath containing "//Select" reports not interactable. The final FindElement runs
    ''' outside the loop, so an element that never appeared raises Selenium's not-found exception to
    ''' the caller.
    ''' </summary>
    Private Function GetWebElement(ByVal webDriver As ChromeDriver, ByVal definition As By, Optional ByVal Intentos As Integer = 25) As IWebElement
        Dim actions As New Interactions.Actions(webDriver)
        For Veces As Integer = 1 To Intentos
            Try
                actions.MoveToElement(webDriver.FindElement(definition)).Perform()
                If webDriver.FindElement(definition).Enabled And webDriver.FindElement(definition).Displayed Then
                    If webDriver.FindElement(definition).Location.Y + 150 > webDriver.Manage.Window.Size.Height Then
                        webDriver.ExecuteScript("window.scrollBy(0,60)")
                    End If
                    Exit For
                Else
                    Thread.Sleep(400)
                End If
            Catch ex As Exception
                If ex.Message.Contains("chrome not reachable") Or ex.Message.Contains("target window already closed") Then
                    Exit For
                ElseIf definition.ToString.Contains("//Select") And ex.Message.Contains("element not interactable") Then
                    Exit For
                Else
                    Thread.Sleep(300)
                End If
            End Try
        Next
        Return webDriver.FindElement(definition)
    End Function

    ''' <summary>
    ''' Switches the driver to the window at position index in WindowHandles. A popup that has not
    ''' opened yet makes the index lookup throw, so it retries up to 45 times at 400 ms (about 18 s)
    ''' before giving up. It gives up silently, leaving the driver on its previous window.
    ''' </summary>
    Private Sub CambioVentana(ByVal webDriver As ChromeDriver, ByVal index As Integer)
        For intentos As Integer = 1 To 45
            Try
                Dim _windows = New ArrayList(webDriver.WindowHandles())
                webDriver.SwitchTo().Window(_windows(index))
                Exit For
            Catch ex As Exception
                If ex.Message.Contains("chrome not reachable") Or ex.Message.Contains("target window already closed") Then
                    Exit For
                Else
                    Thread.Sleep(400)
                End If
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Turns the edit distance into a score from 0 to 1 relative to the longer string. Example:
    ''' "kitten" vs "sitting" has distance 3 and a longest length of 7, giving 1 - 3/7 ≈ 0.571. Two
    ''' empty strings score 1.
    ''' </summary>
    Public Function GetSimilarity(ByVal string1 As String, ByVal string2 As String) As Single
        Dim dis As Single = ComputeDistance(string1, string2)
        Dim maxLen As Single = string1.Length
        If maxLen < string2.Length Then
            maxLen = string2.Length
        End If
        If maxLen = 0.0F Then
            Return 1.0F
        Else
            Return 1.0F - dis / maxLen
        End If
    End Function

    ''' <summary>
    ''' Levenshtein distance by the full (n+1)×(m+1) table, where d(i, j) is the cost of turning the
    ''' first i characters of s into the first j characters of t. Insertions, deletions and
    ''' substitutions each cost 1.
    ''' </summary>
    Private Function ComputeDistance(ByVal s As String, ByVal t As String) As Integer
        Dim n As Integer = s.Length
        Dim m As Integer = t.Length
        Dim d(n, m) As Integer
        Dim i As Integer = 0
        Dim cost As Integer
        If n = 0 Then
            Return m
        End If
        If m = 0 Then
            Return n
        End If
        While i <= n
            ' Arguments are evaluated left to right, so Increment returns i+1 and then i-1 reads
            ' the original i; Min therefore stores d(i,0) = i while advancing the loop counter.
            ' The next loop fills d(0,j) = j the same way.
            d(i, 0) = Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
        End While
        Dim j As Integer = 0
        While j <= m
            d(0, j) = Math.Min(System.Threading.Interlocked.Increment(j), j - 1)
        End While
        i = 1
        While i <= n
            j = 1
            While j <= m
                ' Compares one character of each string; a match carries the diagonal value over
                ' at no cost.
                cost = If(t.Substring(j - 1, 1) = s.Substring(i - 1, 1), 0, 1)
                d(i, j) = Math.Min(d(i - 1, j) + 1, Math.Min(d(i, j - 1) + 1, (d(i - 1, j - 1) + cost)))
                j += 1
            End While
            i += 1
        End While
        Return d(n, m)
    End Function

    ''' <summary>
    ''' Dir returns an empty string when chromedriver.exe is not beside the executable. In that case
    ''' the user is warned and False lets the caller skip the browser feature.
    ''' </summary>
    Private Function ExisteDllChrome() As Boolean
        If Dir(My.Application.Info.DirectoryPath & "\chromedriver.exe") = "" Then
            MsgBox("Faltan el archivo 'Chromedriver.exe' necesario para utilizar esta función. Actualice su EC-Gestión.", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' MiTipo selects the locator: 0 exact link text, 1 raw XPath, 2 partial link text, and any
    ''' other value finds any element whose own text contains MiTexto. Hovering happens outside the
    ''' Try, so a missing element throws at once. A failed click is retried once after one second,
    ''' and a second failure propagates.
    ''' </summary>
    Private Sub IntentaClick(ByVal midriver As ChromeDriver, ByVal MiTipo As Byte, ByVal MiTexto As String)
        Dim MiActions As New Actions(midriver)
        Dim MiBy As By
        If MiTipo = 0 Then
            MiBy = By.LinkText(MiTexto)
        ElseIf MiTipo = 1 Then
            MiBy = By.XPath(MiTexto)
        ElseIf MiTipo = 2 Then
            MiBy = By.PartialLinkText(MiTexto)
        Else
            MiBy = By.XPath("//*[contains(text(), " + LiteralXPath(MiTexto) + ")]")
        End If
        MiActions.MoveToElement(midriver.FindElement(MiBy)).Perform()
        Try
            midriver.FindElement(MiBy).Click()
        Catch ex As Exception
            Thread.Sleep(1000)
            midriver.FindElement(MiBy).Click()
        End Try
    End Sub

    ''' <summary>
    ''' Builds an XPath string literal for any text, because XPath 1.0 has no escape for quotes.
    ''' Text with no apostrophe is wrapped in single quotes; text with an apostrophe but no double
    ''' quote is wrapped in double quotes. Text with both is split on apostrophes into concat().
    ''' Example: it's "x" becomes concat('it', "'", 's "x"').
    ''' </summary>
    Private Function LiteralXPath(ByVal MiTexto As String) As String
        If Not MiTexto.Contains("'") Then Return "'" & MiTexto & "'"
        If Not MiTexto.Contains("""") Then Return """" & MiTexto & """"
        Return "concat('" & MiTexto.Replace("'", "', ""'"", '") & "')"
    End Function

#End Region

#Region "Manjeo DGV"

    ''' <summary>
    ''' Meant for a CellFormatting handler, and does nothing while the grid has no current cell.
    ''' With EsFalsoFullRowSelect, the whole current row gets a background colour, imitating
    ''' full-row selection while the grid stays in cell mode. The current cell's selection colour
    ''' shows both focus and whether its column is read-only. Other selected cells get the system
    ''' highlight when focused and a paler caption colour when not.
    ''' </summary>
    Public Sub PintaDGV(ByVal MiDgv As DataGridView, ByVal Mie As DataGridViewCellFormattingEventArgs, Optional EsFalsoFullRowSelect As Boolean = False)
        CasillaMono(MiDgv, Mie)
        If MiDgv.CurrentCell IsNot Nothing Then
            If EsFalsoFullRowSelect Then
                If Mie.RowIndex = MiDgv.CurrentCell.RowIndex Then
                    If MiDgv.Focused Then
                        Mie.CellStyle.BackColor = SystemColors.ActiveCaption
                    Else
                        Mie.CellStyle.BackColor = SystemColors.InactiveCaption
                    End If
                End If
            End If
            If Mie.RowIndex = MiDgv.CurrentCell.RowIndex And Mie.ColumnIndex = MiDgv.CurrentCell.ColumnIndex Then
                If MiDgv.Focused Then
                    If MiDgv.Columns(Mie.ColumnIndex).ReadOnly Then
                        Mie.CellStyle.SelectionBackColor = SystemColors.HotTrack
                    Else
                        Mie.CellStyle.SelectionBackColor = Color.LimeGreen
                    End If
                Else
                    If MiDgv.Columns(Mie.ColumnIndex).ReadOnly Then
                        Mie.CellStyle.SelectionBackColor = SystemColors.ActiveCaption
                    Else
                        Mie.CellStyle.SelectionBackColor = Color.DarkSeaGreen
                    End If
                End If
            Else
                If MiDgv.Focused Then
                    Mie.CellStyle.SelectionBackColor = SystemColors.Highlight
                Else
                    Mie.CellStyle.SelectionBackColor = SystemColors.GradientActiveCaption
                End If
            End If
            ' The grid's default selection colour is rewritten on every formatting call, so it
            ' tracks focus changes.
            If MiDgv.Focused Then
                MiDgv.DefaultCellStyle.SelectionBackColor = Color.Green
            Else
                MiDgv.DefaultCellStyle.SelectionBackColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Meant for a CellPainting handler: highlights the first case-insensitive occurrence of
    ''' MiTexto in each data cell with an orange box. Header cells (index -1) and cells without a
    ''' match are left to the grid's own painting.
    ''' </summary>
    Public Sub ResaltaDGV(ByVal Mie As DataGridViewCellPaintingEventArgs, ByVal MiTexto As String)
        If MiTexto = "" Then Exit Sub

        If Mie.RowIndex > -1 AndAlso Mie.ColumnIndex > -1 Then
            If Not String.IsNullOrWhiteSpace(MiTexto) Then
                Dim cellText As String = Mie.FormattedValue.ToString()
                Dim searchTextIndex As Integer = cellText.ToLower().IndexOf(MiTexto.ToLower())
                If searchTextIndex >= 0 Then
                    ' Setting Handled stops the grid's default painting, so this code must paint
                    ' the background, then the highlight, then the content last so the text stays
                    ' visible over the orange box.
                    Mie.Handled = True
                    Mie.PaintBackground(Mie.CellBounds, True)
                    Dim highlightCellBounds As Rectangle
                    highlightCellBounds = New Rectangle()
                    highlightCellBounds.Y = Mie.CellBounds.Y + 2
                    highlightCellBounds.Height = Mie.CellBounds.Height - 2
                    Dim textBeforeSearchText = cellText.Substring(0, searchTextIndex)
                    Dim searchText = cellText.Substring(searchTextIndex, MiTexto.Length)
                    Dim textBeforeSearchTextSize = TextRenderer.MeasureText(Mie.Graphics, textBeforeSearchText, Mie.CellStyle.Font, Mie.CellBounds.Size)
                    Dim searchTextSize = TextRenderer.MeasureText(Mie.Graphics, searchText, Mie.CellStyle.Font, Mie.CellBounds.Size)
                    Dim cellTextSize = TextRenderer.MeasureText(Mie.Graphics, cellText, Mie.CellStyle.Font, Mie.CellBounds.Size)
                    ' The offsets of 6, 5 and 4 pixels compensate for the padding TextRenderer
                    ' adds around measured text.
                    highlightCellBounds.Width = searchTextSize.Width - 6
                    ' The text start is estimated from the alignment, then shifted by the width of
                    ' the text before the match. Example, left aligned, cell X=100, prefix width
                    ' 30: X = 100+30-5 = 125. Centred, cell width 200, text width 80: X =
                    ' 100+100-40+30-5 = 185. A prefix of 5 px or less, as when the match is at the
                    ' start, uses the plain start.
                    If textBeforeSearchTextSize.Width > 5 Then
                        Select Case Mie.CellStyle.Alignment
                            Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                                highlightCellBounds.X = Mie.CellBounds.X + (Mie.CellBounds.Width / 2) - (cellTextSize.Width / 2) + textBeforeSearchTextSize.Width - 5
                            Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                                highlightCellBounds.X = Mie.CellBounds.X + Mie.CellBounds.Width - cellTextSize.Width + textBeforeSearchTextSize.Width - 5
                            Case Else
                                highlightCellBounds.X = Mie.CellBounds.X + textBeforeSearchTextSize.Width - 5
                        End Select
                    Else
                        Select Case Mie.CellStyle.Alignment
                            Case DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                                highlightCellBounds.X = Mie.CellBounds.X + (Mie.CellBounds.Width / 2) - (cellTextSize.Width / 2)
                            Case DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                                highlightCellBounds.X = Mie.CellBounds.X + Mie.CellBounds.Width - cellTextSize.Width
                            Case Else
                                highlightCellBounds.X = Mie.CellBounds.X + 4
                        End Select
                    End If
                    Dim highlightBackBrush = New SolidBrush(Color.Orange)
                    Mie.Graphics.FillRectangle(highlightBackBrush, highlightCellBounds)
                    highlightBackBrush.Dispose()
                    Mie.PaintContent(Mie.CellBounds)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pastes clipboard text into the grid given directly or as the active control of a
    ''' SplitContainer. Only exact type names are compared, so a class derived from DataGridView is
    ''' not recognised and the method returns False. Any error is shown in a message box and also
    ''' returns False.
    ''' </summary>
    Public Function PegaExcelaDGV(ByVal sender As Object) As Boolean
        Dim MiRetorno As Boolean
        Dim dblNumero As Double
        Dim MiDgv As DataGridView = Nothing
        Dim celdaex As DataGridViewTextBoxCell

        Cursor.Current = Cursors.WaitCursor
        If sender.GetType.Name = "DataGridView" Then
            MiDgv = sender
        ElseIf sender.GetType.Name = "SplitContainer" Then
            If sender.activecontrol.GetType.Name = "DataGridView" Then
                MiDgv = sender.activecontrol
            End If
        End If
        If Not IsNothing(MiDgv) Then
            Try
                Dim milinea As String = Clipboard.GetText(TextDataFormat.Text)
                ' Spreadsheet copies end with a trailing CRLF. Removing it keeps the split from
                ' producing an empty last row.
                If Right(milinea, 2) = vbCrLf Then
                    milinea = Left(milinea, Len(milinea) - 2)
                End If
                Dim milineas() As String = milinea.Split(New String() {vbCrLf}, StringSplitOptions.None)
                ' One line with no tab means a single value for the current cell. Anything else is
                ' a block laid out from the current cell, one row per line and one column per
                ' tab-separated field.
                If milineas.Length = 1 And InStr(milinea, vbTab) = 0 Then
                    If Not MiDgv.CurrentCell.ReadOnly And MiDgv.SelectionMode <> DataGridViewSelectionMode.FullRowSelect Then
                        celdaex = MiDgv(MiDgv.CurrentCell.ColumnIndex, MiDgv.CurrentRow.Index)
                        If Len(Clipboard.GetText) > celdaex.MaxInputLength Then
                            milinea = Left(milinea, celdaex.MaxInputLength)
                        End If
                        'Esto lo hago para que anda el cellvaluechanged
                        If (MiDgv.AllowUserToAddRows And MiDgv.Rows.Count - 1 = MiDgv.CurrentRow.Index) Or (Not MiDgv.AllowUserToAddRows And MiDgv.Rows.Count = 0) Then
                            If MiDgv.EditMode = DataGridViewEditMode.EditOnF2 Then
                                MiDgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                            End If
                            MiDgv.BeginEdit(True)
                            SendKeys.Send(" ")
                            Application.DoEvents()
                            MiDgv.EndEdit()
                        End If
                        ' Double columns accept text that Double.TryParse understands, and
                        ' anything else goes through Convierte with 0.
                        Select Case celdaex.ValueType.ToString
                            Case "System.Double"
                                If Double.TryParse(milinea.ToString, dblNumero) Then
                                    celdaex.Value = dblNumero
                                Else
                                    celdaex.Value = Convierte(milinea.ToString, 0)
                                End If
                            Case Else
                                celdaex.Value = milinea
                        End Select
                        ' The value is committed by leaving the cell and coming back. It goes to
                        ' the row above, or below on the first row, or to no cell when the grid
                        ' has a single row, then EndEdit and return.
                        MiDgv.BeginEdit(False)
                        If MiDgv.CurrentRow.Index > 0 Then
                            MiDgv.CurrentCell = MiDgv(MiDgv.CurrentCell.ColumnIndex, MiDgv.CurrentRow.Index - 1)
                            MiDgv.EndEdit()
                            MiDgv.CurrentCell = celdaex
                        Else
                            If MiDgv.CurrentRow.Index = 0 And MiDgv.Rows.Count > 1 Then
                                MiDgv.CurrentCell = MiDgv(MiDgv.CurrentCell.ColumnIndex, MiDgv.CurrentRow.Index + 1)
                                MiDgv.EndEdit()
                                MiDgv.CurrentCell = celdaex
                            Else
                                MiDgv.CurrentCell = Nothing
                                MiDgv.EndEdit()
                                MiDgv.CurrentCell = celdaex
                                MiDgv.NotifyCurrentCellDirty(True)
                            End If
                        End If
                        MiDgv.NotifyCurrentCellDirty(False)
                    End If
                Else
                    ' Example: "1\t2\r\n3\t4" pasted at row r, column c fills (r,c)=1, (r,c+1)=2,
                    ' (r+1,c)=3 and (r+1,c+1)=4. Blank fields keep the cell's existing value.
                    Dim renX0 As Integer = MiDgv.CurrentCell.RowIndex
                    Dim RenY0 As Integer = MiDgv.CurrentCell.ColumnIndex
                    Dim renX As Integer
                    Dim renY As Integer
                    For renX = 0 To milineas.Length - 1
                        Dim milineas2() As String = milineas(renX).Split(New Char() {vbTab})
                        For RenY = 0 To milineas2.Length - 1
                            ' The bounds test counts from row and column 0 rather than from the
                            ' anchor cell. A field that lands past the grid's edge throws inside
                            ' the inner Try, and the empty Catch skips just that field.
                            If renX + 1 <= MiDgv.Rows.Count Then
                                If RenY + 1 <= MiDgv.Columns.Count Then
                                    If Trim(milineas2(RenY)) <> "" Then
                                        Try
                                            celdaex = MiDgv.Rows(renX0 + renX).Cells(RenY0 + RenY)
                                            MiDgv.CurrentCell = celdaex
                                            If Not celdaex.ReadOnly And celdaex.Visible Then
                                                ' Over-long fields are cut to the cell's
                                                ' MaxInputLength with a beep. The text goes through
                                                ' EditingControl so the grid parses it like typed
                                                ' input.
                                                If Len(milineas2(RenY)) > celdaex.MaxInputLength Then
                                                    milineas2(RenY) = Left(milineas2(RenY), celdaex.MaxInputLength)
                                                    Beep()
                                                End If
                                                MiDgv.BeginEdit(False)
                                                Select Case celdaex.ValueType.ToString
                                                    Case "System.Double"
                                                        If Double.TryParse(milineas2(RenY).ToString, dblNumero) Then
                                                            MiDgv.EditingControl.Text = dblNumero
                                                        Else
                                                            MiDgv.EditingControl.Text = Convierte(milineas2(RenY).ToString, 0)
                                                        End If
                                                    Case Else
                                                        MiDgv.EditingControl.Text = milineas2(RenY)
                                                End Select
                                                ' Clearing the current cell and ending the edit
                                                ' commits the typed value before the next field is
                                                ' handled.
                                                MiDgv.CurrentCell = Nothing
                                                MiDgv.EndEdit()
                                                MiDgv.CurrentCell = celdaex
                                            End If
                                        Catch
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
                MiRetorno = True
            Catch ex As Exception
                MiRetorno = False
                MessageBox.Show(ex.Message, "EC Gestión", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MiRetorno = False
        End If
        Cursor.Current = Cursors.Default
        Return MiRetorno

    End Function

    ''' <summary>
    ''' Clears every selected, editable, non-blank cell to DBNull, only in CellSelect mode. Other
    ''' selection modes return False without changing anything. It returns True even when no cell
    ''' was cleared.
    ''' </summary>
    Public Function BorraCeldasDGV(ByVal sender As Object) As Boolean
        Dim MiRetorno As Boolean
        Dim Celdaex As DataGridViewCell
        Dim MiDgv As DataGridView = Nothing
        Cursor.Current = Cursors.WaitCursor
        If sender.GetType.Name = "DataGridView" Then
            MiDgv = sender
        ElseIf sender.GetType.Name = "SplitContainer" Then
            If sender.activecontrol.GetType.Name = "DataGridView" Then
                MiDgv = sender.activecontrol
            End If
        End If
        If Not IsNothing(MiDgv) Then
            If MiDgv.SelectionMode = DataGridViewSelectionMode.CellSelect Then
                For Each Celdaex In MiDgv.SelectedCells
                    MiDgv.CurrentCell = Celdaex
                    If Not MiDgv.CurrentCell.ReadOnly Then
                        If NulltoNada(Celdaex.Value) <> "" Then
                            ' Each cleared value is committed with the same leave-and-return
                            ' sequence as pasting. The new row needs the no-current-cell variant.
                            MiDgv.CurrentCell.Value = System.DBNull.Value
                            MiDgv.BeginEdit(False)
                            If MiDgv.AllowUserToAddRows And MiDgv.Rows.Count - 1 = MiDgv.CurrentRow.Index Then
                                MiDgv.CurrentCell = Nothing
                                MiDgv.EndEdit()
                                MiDgv.CurrentCell = Celdaex
                                MiDgv.NotifyCurrentCellDirty(True)
                            Else
                                If MiDgv.CurrentRow.Index > 0 Then
                                    Try
                                        ' Moving to the neighbouring row can throw, for example
                                        ' when that cell is invisible. The commit still proceeds
                                        ' through EndEdit.
                                        MiDgv.CurrentCell = MiDgv(MiDgv.CurrentCell.ColumnIndex, MiDgv.CurrentRow.Index - 1)
                                    Catch
                                    End Try
                                    MiDgv.EndEdit()
                                    MiDgv.CurrentCell = Celdaex
                                Else
                                    If MiDgv.CurrentRow.Index = 0 And MiDgv.Rows.Count > 1 Then
                                        Try
                                            MiDgv.CurrentCell = MiDgv(MiDgv.CurrentCell.ColumnIndex, MiDgv.CurrentRow.Index + 1)
                                        Catch
                                        End Try
                                        MiDgv.EndEdit()
                                        MiDgv.CurrentCell = Celdaex
                                    Else
                                        MiDgv.CurrentCell = Nothing
                                        MiDgv.EndEdit()
                                        MiDgv.CurrentCell = Celdaex
                                        MiDgv.NotifyCurrentCellDirty(True)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                MiRetorno = True
            Else
                MiRetorno = False
            End If
        Else
            MiRetorno = False
        End If
        Cursor.Current = Cursors.Default
        Return MiRetorno

    End Function

    ''' <summary>
    ''' Copies the selection to the clipboard, which is cleared first. A single selected cell whose
    ''' formatted text is empty therefore leaves the clipboard empty.
    ''' </summary>
    Public Function CopiaCeldasDGV(ByVal sender As Object) As Boolean
        Dim MiRetorno As Boolean
        Dim MiDgv As DataGridView = Nothing
        Cursor.Current = Cursors.WaitCursor
        If sender.GetType.Name = "DataGridView" Then
            MiDgv = sender
        ElseIf sender.GetType.Name = "SplitContainer" Then
            If sender.activecontrol.GetType.Name = "DataGridView" Then
                MiDgv = sender.activecontrol
            End If
        End If
        If Not IsNothing(MiDgv) Then
            Clipboard.Clear()
            ' A single visible selected cell is copied as its plain formatted text. Larger
            ' selections use the grid's own clipboard content, which follows the grid's
            ' ClipboardCopyMode.
            If MiDgv.GetCellCount(DataGridViewElementStates.Selected Or DataGridViewElementStates.Visible) = 1 Then
                If MiDgv.CurrentCell.FormattedValue <> "" Then
                    Clipboard.SetText(MiDgv.CurrentCell.FormattedValue)
                End If
            Else
                If Not IsNothing(MiDgv.GetClipboardContent) Then
                    Clipboard.SetDataObject(MiDgv.GetClipboardContent)
                End If
            End If
            MiRetorno = True
        Else
            MiRetorno = False
        End If
        Cursor.Current = Cursors.Default
        Return MiRetorno
    End Function

#End Region


    ''' <summary>
    ''' FondoClaro equal to 0 selects a near-black background (22,22,22), and any other value a dark
    ''' grey (81,80,81).
    ''' </summary>
    Public Sub CambiaFondoMDI(ByVal MiForm As Form)
        If FondoClaro = 0 Then
            MiForm.BackColor = Color.FromArgb(22, 22, 22)
        Else
            MiForm.BackColor = Color.FromArgb(81, 80, 81)
        End If
    End Sub

    ''' <summary>
    ''' Loads any image file that Bitmap.FromFile can read and re-encodes it as GIF whatever its
    ''' original format. It returns the result as a data URI that can be embedded directly in HTML.
    ''' The Using blocks release the image, which keeps the file locked while it is open.
    ''' </summary>
    Public Function ConvertirABase64(MiArchivo As String) As String
        Using imagen As Bitmap = Bitmap.FromFile(MiArchivo)
        Using ms As New MemoryStream()
            imagen.Save(ms, Drawing.Imaging.ImageFormat.Gif)
            Dim imageBytes As Byte() = ms.ToArray()
            Dim cadena64 = "data:image/gif;base64," + Convert.ToBase64String(imageBytes)
            Return cadena64
        End Using
        End Using
    End Function

    ''' <summary>
    ''' Sets which items of a grid context menu are shown and enabled. The item names
    ''' EliminarFilaTSM, ToolStripMenuItem1, CortarTSM and PegarTSM must all exist in the strip, or
    ''' the name lookup returns Nothing and setting a property on it throws.
    ''' </summary>
    Public Sub ManejarContextMenu(ByVal MiContext As ContextMenuStrip, ByVal MiDGV As DataGridView)
        ' Row deletion is offered only when row headers are visible. It is enabled only when the
        ' grid allows deleting rows and exactly one cell is selected.
        If MiDGV.RowHeadersVisible = True Then
            MiContext.Items("EliminarFilaTSM").Visible = True
            MiContext.Items("ToolStripMenuItem1").Visible = True
            If MiDGV.AllowUserToDeleteRows Then
                If MiDGV.GetCellCount(DataGridViewElementStates.Selected) = 1 Then
                    MiContext.Items("EliminarFilaTSM").Enabled = True
                Else
                    MiContext.Items("EliminarFilaTSM").Enabled = False
                End If
            Else
                MiContext.Items("EliminarFilaTSM").Enabled = False
            End If
        Else
            MiContext.Items("EliminarFilaTSM").Visible = False
            MiContext.Items("ToolStripMenuItem1").Visible = False
            MiContext.Items("EliminarFilaTSM").Enabled = False
        End If
        ' With one selected cell, cut and paste follow that cell's read-only state. With several
        ' selected, they follow the grid-wide ReadOnly flag.
        If MiDGV.GetCellCount(DataGridViewElementStates.Selected) = 1 Then
            If MiDGV.CurrentCell.ReadOnly Then
                MiContext.Items("CortarTSM").Enabled = False
                MiContext.Items("PegarTSM").Enabled = False
            Else
                MiContext.Items("CortarTSM").Enabled = True
                MiContext.Items("PegarTSM").Enabled = True
            End If
        Else
            If MiDGV.ReadOnly Then
                MiContext.Items("CortarTSM").Enabled = False
                MiContext.Items("PegarTSM").Enabled = False
            Else
                MiContext.Items("CortarTSM").Enabled = True
                MiContext.Items("PegarTSM").Enabled = True
            End If
        End If

    End Sub

End Module
