' Builds RDLC reports in the shared FrmReport viewer and sends them to the printer, to PDF, JPEG
' or Excel files, or to the screen, and adds helpers for file names, keystroke casing and amounts
' spelled out in Spanish. ImprimeRep loads the report, binds the DataSet, sets the optional
' parameters and then branches on DirectoPrinter. Direct printing shares module state:
' CreateStream fills m_streams during Render, and PrintPage then walks m_currentPageIndex through
' that list. So the list must be reset and the index set to zero before Print. ALetras and
' Num2Text turn an amount into uppercase Spanish words, with cents shown as a fraction of 100.
Imports System.Data.SqlClient
Imports Gestión.ConsultasFacturasV5
Imports Microsoft.Reporting.WinForms
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing.Imaging
Imports QRCoder

Partial Module Declaraciones

    ''' <summary>
    ''' DirectoPrinter selects the output. A value of 1 or more prints that many copies on the
    ''' default printer, -1 writes a PDF, -2 writes a JPEG and -3 writes an Excel file. 0 or any
    ''' value below -3 shows the viewer as a modal dialog. Each Par and flag argument sets a report
    ''' parameter only when it is non-empty or True, so the report must declare every parameter the
    ''' caller asks for.
    ''' </summary>
    Sub ImprimeRep(ByVal Titulo As String, ByVal Reporte As String, ByVal Data As DataSet, ByVal Pie As Boolean, ByVal Logo As Boolean, ByVal Filtro As String, ByVal Orden As String, ByVal CampoOrden As String, ByVal DireccionOrden As Byte, ByVal DirectoPrinter As Integer, ByVal MiForm As System.Windows.Forms.Form, Optional ByVal Par5 As String = "", Optional ByVal Par6 As String = "", Optional ByVal Par7 As String = "", Optional ByVal Par8 As String = "", Optional ByVal Empresa As String = "", Optional ByVal NoGrupos As String = "", Optional ByVal Incrustado As Boolean = True, Optional Par12 As String = "")

        With My.Forms.FrmReport
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' When Liberado is False, the title gets a restricted-version note, and lines further
            ' down also hide the export, find, navigation and zoom controls.
            .Text = Titulo & IIf(Not Liberado, " (Versión Free! Listador con funciones restringidas).", "")
            If Incrustado Then
                ' Embedded reports are found by the resource name "Gestión." plus Reporte.
                ' External reports are loaded from the file Reporte inside the MiRutaS folder.
                .ReportViewer1.LocalReport.ReportEmbeddedResource = "Gestión." & Reporte
                .ReportViewer1.LocalReport.Refresh()
            Else
                .ReportViewer1.LocalReport.ReportPath = MiRutaS & "\" & Reporte
            End If
            .ClientesBindingSource.DataSource = Data
            ' The sort column is looked up in the table named "Clientes", so CampoOrden must exist
            ' there even when the report uses other tables. DireccionOrden 2 sorts descending, and
            ' any other value sorts ascending.
            If CampoOrden <> "" Then .ClientesBindingSource.Sort = Data.Tables("Clientes").Columns(CampoOrden).ColumnName & IIf(DireccionOrden = 2, " DESC", "")
            .ReportViewer1.LocalReport.DisplayName = Titulo
            If Pie Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL1", L1))
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL2", L2))
            End If
            If Logo Then
                ' The logo is passed as a file URI to Logo.jpg in MiRutaS.
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPImagePath", "file:///" & MiRutaS & "\Logo.jpg"))
            End If
            If Filtro <> "" Then
                ' Strips the caption the caller added, so "Filtro: Activos" becomes "Activos". The
                ' same applies to "Orden: " just below.
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL3", Replace(Filtro, "Filtro: ", "")))
            End If
            If Orden <> "" Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL4", Replace(Orden, "Orden: ", "")))
            End If
            If Par5 <> "" Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL5", Par5))
            End If
            If Par6 <> "" Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL6", Par6))
            End If
            If Par7 <> "" Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL7", Par7))
            End If
            If Par8 <> "" Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL8", Par8))
            End If
            If Empresa <> "" Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPLE", Empresa))
            End If
            If NoGrupos <> "" Then
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPLG", NoGrupos))
            End If
            ' Errors while setting RPLT and RPL12 are swallowed, so reports that reject these
            ' parameters still render.
            Try
                .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPLT", Titulo))
            Catch
            End Try
            Try
                If Par12 <> "" Then
                    .ReportViewer1.LocalReport.SetParameters(New ReportParameter("RPL12", Par12))
                End If
            Catch
            End Try
            ' Receives the rendering warnings from whichever Render call runs below.
            Dim Aviso() As Microsoft.Reporting.WinForms.Warning = Nothing
            .ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            .ReportViewer1.RefreshReport()
            .ReportViewer1.ZoomMode = ZoomMode.PageWidth
            .ReportViewer1.ShowExportButton = Liberado
            .ReportViewer1.ShowFindControls = Liberado
            .ReportViewer1.ShowPageNavigationControls = Liberado
            .ReportViewer1.ShowZoomControl = Liberado
            If DirectoPrinter >= 1 Then
                ' PageSettings sizes are in hundredths of an inch, and dividing by 40 gives
                ' roughly centimetres: an A4 width of 827 gives 20.675cm. InvariantCulture keeps
                ' the decimal point even under a comma-decimal locale.
                Dim deviceInfo As String =
                                "<DeviceInfo>" + "<OutputFormat>EMF</OutputFormat>" + "<PageWidth>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().PaperSize.Width / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</PageWidth>" + "<PageHeight>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().PaperSize.Height / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</PageHeight>" + "<MarginTop>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Top / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginTop>" + "<MarginLeft>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Left / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginLeft>" + "<MarginRight>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Right / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginRight>" + "<MarginBottom>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Bottom / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginBottom>" + "</DeviceInfo>"
                ' The list is replaced before Render because CreateStream only appends. Each EMF
                ' page becomes one stream.
                m_streams = New List(Of IO.Stream)()
                .ReportViewer1.LocalReport.Render("Image", deviceInfo, AddressOf CreateStream, Aviso)
                ' Each stream is rewound so the Metafile in PrintPage reads it from the beginning.
                For Each stream As IO.Stream In m_streams
                    stream.Position = 0
                Next
                ' A report with no pages raises an exception here that this method does not catch.
                If m_streams Is Nothing OrElse m_streams.Count = 0 Then
                    Throw New Exception("Error: Nada que imprimir.")
                End If
                Dim printDoc As PrintDocument = New PrintDocument()
                If Not printDoc.PrinterSettings.IsValid Then
                    MsgBox("Error de impresión:" & vbCr & "No se puede encontrar una impresora predeterminada.", 16)
                Else
                    ' DirectoPrinter doubles as the copy count, so 2 prints two copies.
                    ' Orientation follows the report's own page settings.
                    printDoc.PrinterSettings.Copies = DirectoPrinter
                    printDoc.DefaultPageSettings.Landscape = .ReportViewer1.LocalReport.GetDefaultPageSettings().IsLandscape
                    AddHandler printDoc.PrintPage, AddressOf PrintPage
                    ' The index must restart at 0, because PrintPage draws
                    ' m_streams(m_currentPageIndex) and advances it on each call.
                    m_currentPageIndex = 0
                    printDoc.Print()
                End If
            ElseIf DirectoPrinter = -1 Then
                Dim deviceInfo As String =
                                 "<DeviceInfo>" + "<OutputFormat>PDF</OutputFormat>" + "<PageWidth>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().PaperSize.Width / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</PageWidth>" + "<PageHeight>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().PaperSize.Height / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</PageHeight>" + "<MarginTop>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Top / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginTop>" + "<MarginLeft>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Left / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginLeft>" + "<MarginRight>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Right / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginRight>" + "<MarginBottom>" & (.ReportViewer1.LocalReport.GetDefaultPageSettings().Margins.Bottom / 40.0).ToString(System.Globalization.CultureInfo.InvariantCulture) & "cm</MarginBottom>" + "</DeviceInfo>"
                Dim bytes As Byte()
                Try
                Dim mimeType As String
                Dim encoding As String
                Dim filenameExtension As String
                Dim streams As String()
                bytes = .ReportViewer1.LocalReport.Render("Pdf", deviceInfo, mimeType, encoding, filenameExtension, streams, Aviso)
                    ' With no MiPDF path, the file goes to MiEscPath under the cleaned title, so
                    ' "Ventas/Norte" becomes "Ventas-Norte.pdf". Otherwise MiPDF is used exactly
                    ' as given. Any failure is shown in a message box.
                    If MiPDF = "" Then
                        Dim fs As New FileStream(MiEscPath & "\" & RemoveInvalidFileNameChars(Titulo) & ".pdf", FileMode.Create)
                        fs.Write(bytes, 0, bytes.Length)
                        fs.Close()
                    Else
                        Dim fs As New FileStream(MiPDF, FileMode.Create)
                        fs.Write(bytes, 0, bytes.Length)
                        fs.Close()
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ElseIf DirectoPrinter = -2 Then
                Dim bytes As Byte()
                Dim Aviso1() As String = Nothing
                Try
                    Dim mimeType As String
                    Dim encoding As String
                    Dim filenameExtension As String
                    Dim streams As String()
                    ' The JPEG render passes only the output format, with no page size or margins.
                    bytes = Gestión.FrmReport.ReportViewer1.LocalReport.Render("Image", "<DeviceInfo>" + "<OutputFormat>JPEG</OutputFormat>" + "</DeviceInfo>", mimeType, encoding, filenameExtension, streams, Aviso)
                    If MiPDF = "" Then
                        Dim fs As New FileStream(MiEscPath & "\" & RemoveInvalidFileNameChars(Titulo) & ".jpg", FileMode.Create)
                        fs.Write(bytes, 0, bytes.Length)
                        fs.Close()
                    Else
                        Dim fs As New FileStream(MiPDF, FileMode.Create)
                        fs.Write(bytes, 0, bytes.Length)
                        fs.Close()
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ElseIf DirectoPrinter = -3 Then
                Dim bytes As Byte()
                Try
                    Dim mimeType As String
                    Dim encoding As String
                    Dim filenameExtension As String
                    Dim streams As String()
                    ' Excel is rendered with no device info and saved with the extension .xls.
                    bytes = Gestión.FrmReport.ReportViewer1.LocalReport.Render("Excel", Nothing, mimeType, encoding, filenameExtension, streams, Aviso)
                    If MiPDF = "" Then
                        Dim fs As New FileStream(MiEscPath & "\" & RemoveInvalidFileNameChars(Titulo) & ".xls", FileMode.Create)
                        fs.Write(bytes, 0, bytes.Length)
                        fs.Close()
                    Else
                        Dim fs As New FileStream(MiPDF, FileMode.Create)
                        fs.Write(bytes, 0, bytes.Length)
                        fs.Close()
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                ' Setting the owner ties the modal viewer to the calling form. ShowDialog blocks
                ' until the user closes it.
                .Owner = MiForm
                .ShowDialog()
            End If
            ' Every branch ends here, so the viewer form is disposed after each call, and the next
            ' use of My.Forms.FrmReport creates a fresh instance.
            .Dispose()
            GoPr = 0
        End With
    End Sub

    ''' <summary>
    ''' Replaces each character that the platform forbids in file names with ReplaceChar, except the
    ''' backslash. "Caja: Norte?" becomes "Caja- Norte-", but "A\B" keeps its separator and still
    ''' forms a subfolder when joined to a path.
    ''' </summary>
    Function RemoveInvalidFileNameChars(ByVal UserInput As String, Optional ByVal ReplaceChar As String = "-") As String
        Dim MyArr() As Char = System.IO.Path.GetInvalidFileNameChars()
        For Each C As Char In MyArr
            If C <> "\" Then UserInput = UserInput.Replace(C, ReplaceChar)
        Next
        Return UserInput
    End Function

    ''' <summary>
    ''' Called by LocalReport.Render for each stream it produces. It appends a new MemoryStream to
    ''' m_streams and ignores its arguments, so the list order is the page order.
    ''' </summary>
    Private Function CreateStream(ByVal name As String, ByVal fileNameExtension As String, ByVal encoding As Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As IO.Stream
        Dim stream As IO.Stream = New MemoryStream()
        m_streams.Add(stream)
        Return stream
    End Function

    ''' <summary>
    ''' Called by PrintDocument once per page. With 3 streams, calls draw indexes 0, 1 and 2, and
    ''' HasMorePages turns False after the third call.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Each EMF stream is loaded as a Metafile and drawn as a bitmap.
        Dim pageImage As Image = New Bitmap(New Metafile(m_streams(m_currentPageIndex)))

        ' Adjust rectangular area with printer margins.
        Dim adjustedRect As New Rectangle(ev.PageBounds.Left - CInt(ev.PageSettings.HardMarginX), ev.PageBounds.Top - CInt(ev.PageSettings.HardMarginY), ev.PageBounds.Width, ev.PageBounds.Height)

        ' Draw a white background for the report
        ev.Graphics.FillRectangle(Brushes.White, adjustedRect)

        ' Draw the report content
        ev.Graphics.DrawImage(pageImage, adjustedRect)

        ' Prepare for the next page. Make sure we haven't hit the end.
        m_currentPageIndex += 1
        ev.HasMorePages = m_currentPageIndex < m_streams.Count
    End Sub

    ''' <summary>
    ''' KeyPress handler. The sender is late-bound and needs Text and SelectedText, as a TextBox
    ''' has. The key is uppercased only when the box is empty or fully selected, so the first
    ''' character typed becomes a capital.
    ''' </summary>
    Public Sub PrimeraMayúscula(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If (sender.text.length = 0) Or (sender.SelectedText.Length = sender.text.length) Then
            ' The uppercased string is converted back to a Char on assignment.
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If

        ' An apostrophe is always replaced by a backtick, in any position.
        If e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' The sign is dropped and the value rounded to two decimals. The cents are the fraction times
    ''' 100, kept as unpadded text: 10.05 gives "DIEZ CON 5/100." and 1234.5 gives "MIL DOSCIENTOS
    ''' TREINTA Y CUATRO CON 50/100.".
    ''' </summary>
    Public Function ALetras(ByVal value As Double) As String
        Dim cents As String
        If value < 0 Then value *= -1
        value = Math.Round(value, 2)
        cents = Math.Round(Math.Round(value - Int(value), 2) * 100.0)
        ' A whole amount has cents "0", so it gets only the words and a final period.
        If cents <> "0" Then
            Return Num2Text(Int(value)) & " CON " & cents & "/100."
        Else : Return Num2Text(Int(value)) & "."
        End If
    End Function

    ''' <summary>
    ''' Expects a non-negative whole number, as ALetras passes. Cases are tried in order, so exact
    ''' values such as 20 or 100 match before the "Is &lt;" ranges, and each range recurses on
    ''' smaller parts.
    ''' </summary>
    Public Function Num2Text(ByVal value As Double) As String
        Select Case value
            Case 0 : Num2Text = "CERO"
            Case 1 : Num2Text = "UN"
            Case 2 : Num2Text = "DOS"
            Case 3 : Num2Text = "TRES"
            Case 4 : Num2Text = "CUATRO"
            Case 5 : Num2Text = "CINCO"
            Case 6 : Num2Text = "SEIS"
            Case 7 : Num2Text = "SIETE"
            Case 8 : Num2Text = "OCHO"
            Case 9 : Num2Text = "NUEVE"
            Case 10 : Num2Text = "DIEZ"
            Case 11 : Num2Text = "ONCE"
            Case 12 : Num2Text = "DOCE"
            Case 13 : Num2Text = "TRECE"
            Case 14 : Num2Text = "CATORCE"
            Case 15 : Num2Text = "QUINCE"
            ' Only 16 to 19 reach this case, because 0 to 15 matched earlier: 17 gives
            ' "DIECISIETE".
            Case Is < 20 : Num2Text = "DIECI" & Num2Text(value - 10)
            Case 20 : Num2Text = "VEINTE"
            ' 21 gives "VEINTIUN", because 1 maps to the short form "UN".
            Case Is < 30 : Num2Text = "VEINTI" & Num2Text(value - 20)
            Case 30 : Num2Text = "TREINTA"
            Case 40 : Num2Text = "CUARENTA"
            Case 50 : Num2Text = "CINCUENTA"
            Case 60 : Num2Text = "SESENTA"
            Case 70 : Num2Text = "SETENTA"
            Case 80 : Num2Text = "OCHENTA"
            Case 90 : Num2Text = "NOVENTA"
            ' Splits into tens and units: 45 gives "CUARENTA Y CINCO".
            Case Is < 100 : Num2Text = Num2Text(Int(value \ 10) * 10) & " Y " & Num2Text(value Mod 10)
            Case 100 : Num2Text = "CIEN"
            Case Is < 200 : Num2Text = "CIENTO " & Num2Text(value - 100)
            ' Regular hundreds join the digit word to "CIENTOS": 300 gives "TRESCIENTOS". 500, 700
            ' and 900 are irregular and listed separately.
            Case 200, 300, 400, 600, 800 : Num2Text = Num2Text(Int(value \ 100)) & "CIENTOS"
            Case 500 : Num2Text = "QUINIENTOS"
            Case 700 : Num2Text = "SETECIENTOS"
            Case 900 : Num2Text = "NOVECIENTOS"
            ' 345 gives "TRESCIENTOS" plus "CUARENTA Y CINCO".
            Case Is < 1000 : Num2Text = Num2Text(Int(value \ 100) * 100) & " " & Num2Text(value Mod 100)
            Case 1000 : Num2Text = "MIL"
            ' 1000 to 1999 read "MIL" with no "UN" in front, while exactly 1000 matched just
            ' above.
            Case Is < 2000 : Num2Text = "MIL " & Num2Text(value Mod 1000)
            Case Is < 1000000
                Num2Text = Num2Text(Int(value \ 1000)) & " MIL"
                ' The remainder is added only when it is non-zero, because a non-zero Double tests
                ' True: 2000 gives "DOS MIL".
                If value Mod 1000 Then Num2Text = Num2Text & " " & Num2Text(value Mod 1000)
            Case 1000000 : Num2Text = "UN MILLON"
            Case Is < 2000000 : Num2Text = "UN MILLON " & Num2Text(value Mod 1000000)
            Case Is < 1000000000000.0#
                ' Millions use the same split as thousands: the count of millions, then the
                ' remainder below one million only when it is non-zero.
                Num2Text = Num2Text(Int(value / 1000000)) & " MILLONES "
                If (value - Int(value / 1000000) * 1000000) Then Num2Text = Num2Text & " " & Num2Text(value - Int(value / 1000000) * 1000000)
            ' BILLON is the long-scale 10^12, so values in the millions case run up to 999,999
            ' million.
            Case 1000000000000.0# : Num2Text = "UN BILLON"
            Case Is < 2000000000000.0# : Num2Text = "UN BILLON " & Num2Text(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
            Case Else
                Num2Text = Num2Text(Int(value / 1000000000000.0#)) & " BILLONES"
                If (value - Int(value / 1000000000000.0#) * 1000000000000.0#) Then Num2Text = Num2Text & " " & Num2Text(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
        End Select
    End Function

End Module
