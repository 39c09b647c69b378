' Stand-in for Microsoft.Reporting.WinForms (Microsoft ReportViewer, local processing): LocalReport and the types
' it takes. It reads no report definition (.rdlc): it lays out what it is handed, the report's title and parameter
' values and the rows of its data sources as a plain table, in pages, and renders them to PDF, EMF, an image or
' tab-separated text.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms
    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Enum ZoomMode
        FullPage
        PageWidth
        Percent
    End Enum

    Public Delegate Function CreateStreamCallback(name As String, extension As String, encoding As Encoding, mimeType As String, willSeek As Boolean) As Stream

    Public NotInheritable Class Warning
        Public ReadOnly Property Message As String
    End Class

    Public Class ReportParameter
        Public Property Name As String
        Public ReadOnly Property Values As New Specialized.StringCollection

        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String, dataSourceValue As Object)
            Me.Name = name
            Value = dataSourceValue
        End Sub
    End Class

    Public Class ReportPageSettings
        Public Property PaperSize As PaperSize
        Public Property Margins As Margins
        Public Property IsLandscape As Boolean
    End Class

    ''' <summary>Pages laid out in hundredths of an inch, each a list of lines in a fixed-pitch font.</summary>
    Friend Class Hojas
        Public Ancho, Alto As Integer
        Public Margen As Margins
        Public Puntos As Single
        Public Paginas As New List(Of List(Of String))
    End Class

    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public Property ReportPath As String
        Public Property DisplayName As String
        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
        Private ReadOnly Parametros As New List(Of ReportParameter)

        ''' <summary>
        ''' This is empty in this stub, and nothing is cached: each render reads the data sources
        ''' and parameters again. ReportViewer's Refresh makes the report be processed anew.
        ''' </summary>
        Public Sub Refresh()
        End Sub

        Public Sub SetParameters(parameter As ReportParameter)
            SetParameters({parameter})
        End Sub

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p In parameters
                ' Any name is accepted here, and it replaces an earlier value of the same name.
                ' ReportViewer instead rejects a parameter that its report definition does not
                ' declare.
                Parametros.RemoveAll(Function(x) x.Name = p.Name)
                Parametros.Add(p)
            Next
        End Sub

        ''' <summary>A4, 1 cm margins; landscape when the table is wider than 130 characters.</summary>
        Public Function GetDefaultPageSettings() As ReportPageSettings
            Dim Apaisada As Boolean = Lineas().SelectMany(Function(l) l).Max(Function(l) l.Length) > 130
            Return New ReportPageSettings With {.IsLandscape = Apaisada, .Margins = New Margins(39, 39, 39, 39),
                .PaperSize = If(Apaisada, New PaperSize("A4", 1169, 827), New PaperSize("A4", 827, 1169))}
        End Function

        ''' <summary>The header lines (title, parameter values, column titles) and the rows, in columns padded to
        ''' their width or, for a spreadsheet, separated by tabs.</summary>
        Private Function Lineas(Optional Tabulado As Boolean = False) As List(Of String)()
            Dim Cabecera As New List(Of String) From {If(DisplayName, "")}
            For Each p In Parametros
                Dim v As String = p.Values(0)
                If v <> "" AndAlso Not v.StartsWith("file:") AndAlso v <> DisplayName Then Cabecera.AddRange(v.Replace(vbCr, "").Split(CChar(vbLf)))
            Next
            Cabecera.Add("")
            Dim Filas As New List(Of String)
            For Each ds In DataSources
                Dim Lista = TryCast(ListBindingHelper.GetList(ds.Value), IList)
                If Lista Is Nothing Then Continue For
                Dim Campos = ListBindingHelper.GetListItemProperties(Lista).Cast(Of PropertyDescriptor).Where(Function(c) c.PropertyType IsNot GetType(Byte()) AndAlso Not GetType(IList).IsAssignableFrom(c.PropertyType)).ToList()
                Dim Celdas As New List(Of String()) From {Campos.Select(Function(c) c.DisplayName).ToArray()}
                For Each Item In Lista
                    Celdas.Add(Campos.Select(Function(c) Texto(c.GetValue(Item))).ToArray())
                Next
                Dim Anchos = Campos.Select(Function(c, i) Math.Min(40, Celdas.Max(Function(f) f(i).Length))).ToArray()
                For k = 0 To Celdas.Count - 1
                    Dim f = Celdas(k)
                    Dim Linea As String = If(Tabulado, String.Join(vbTab, f), String.Join(" ", Campos.Select(Function(c, i) Ajusta(f(i), Anchos(i), k > 0 AndAlso EsNumero(c.PropertyType)))))
                    If k > 0 Then
                        Filas.Add(Linea)
                    Else
                        Cabecera.Add(Linea)
                        If Not Tabulado Then Cabecera.Add(New String("-"c, Linea.Length))
                    End If
                Next
            Next
            Return {Cabecera, Filas}
        End Function

        Private Shared Function EsNumero(t As Type) As Boolean
            t = If(Nullable.GetUnderlyingType(t), t)
            Return t.IsPrimitive AndAlso t IsNot GetType(Boolean) AndAlso t IsNot GetType(Char) OrElse t Is GetType(Decimal)
        End Function

        Private Shared Function Ajusta(s As String, n As Integer, Derecha As Boolean) As String
            If s.Length > n Then Return s.Substring(0, n)
            Return If(Derecha, s.PadLeft(n), s.PadRight(n))
        End Function

        Private Shared Function Texto(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If TypeOf v Is Date Then Return If(CDate(v).TimeOfDay = TimeSpan.Zero, CDate(v).ToShortDateString(), CDate(v).ToString())
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return CDbl(v).ToString("#,##0.00##")
            Return v.ToString().Replace(vbCr, "").Replace(vbLf, " ")
        End Function

        ''' <summary>Lays the lines out in pages of the size that deviceInfo gives (cm, mm or in), or the default's.</summary>
        Friend Function Pagina(deviceInfo As String) As Hojas
            Dim d = GetDefaultPageSettings()
            Dim h As New Hojas With {.Ancho = Medida(deviceInfo, "PageWidth", d.PaperSize.Width), .Alto = Medida(deviceInfo, "PageHeight", d.PaperSize.Height),
                .Margen = New Margins(Medida(deviceInfo, "MarginLeft", 39), Medida(deviceInfo, "MarginRight", 39), Medida(deviceInfo, "MarginTop", 39), Medida(deviceInfo, "MarginBottom", 39))}
            Dim Todas = Lineas(), Cabecera = Todas(0), Filas = Todas(1)
            Dim Largo As Integer = Cabecera.Concat(Filas).Max(Function(l) l.Length)
            h.Puntos = CSng(Math.Max(4, Math.Min(10, (h.Ancho - h.Margen.Left - h.Margen.Right) * 0.72 / (0.6 * Largo))))
            ' Each page holds what fits; pages after the first repeat the column titles when rows go on.
            Dim PorHoja As Integer = Math.Max(4, CInt(Math.Floor((h.Alto - h.Margen.Top - h.Margen.Bottom) * 0.72 / (h.Puntos * 1.2))) - 2)
            Dim Lista = Cabecera.Concat(Filas).ToList(), Resto As Integer = 0
            Do
                Dim Hoja As New List(Of String)
                If h.Paginas.Count > 0 AndAlso Resto >= Cabecera.Count Then Hoja.AddRange(Cabecera.Skip(Cabecera.Count - 2))
                Dim n As Integer = Math.Min(Lista.Count - Resto, PorHoja - Hoja.Count)
                Hoja.AddRange(Lista.GetRange(Resto, n))
                Resto += n
                h.Paginas.Add(Hoja)
            Loop While Resto < Lista.Count
            For i = 0 To h.Paginas.Count - 1
                h.Paginas(i).Add("")
                h.Paginas(i).Add("Página " & (i + 1) & " de " & h.Paginas.Count)
            Next
            Return h
        End Function

        Private Shared Function Dato(deviceInfo As String, Nombre As String) As String
            Dim m = RegularExpressions.Regex.Match(If(deviceInfo, ""), "<" & Nombre & ">\s*([^<]*?)\s*</" & Nombre & ">", RegularExpressions.RegexOptions.IgnoreCase)
            Return If(m.Success, m.Groups(1).Value, "")
        End Function

        Private Shared Function Medida(deviceInfo As String, Nombre As String, Defecto As Integer) As Integer
            Dim v As String = Dato(deviceInfo, Nombre).ToLower()
            If v = "" Then Return Defecto
            ' A size is an invariant number (a point, never a comma) and its unit.
            Dim m = RegularExpressions.Regex.Match(v, "^(\d*\.?\d+)(cm|mm|in)$")
            If Not m.Success Then Throw New ArgumentException("The value of the " & Nombre & " DeviceInfo parameter is not valid.")
            Dim n As Double = Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
            Return CInt(n * 100 / If(m.Groups(2).Value = "cm", 2.54, If(m.Groups(2).Value = "mm", 25.4, 1)))
        End Function

        ''' <summary>
        ''' This stub never reads the format argument: each page goes to its own stream as the image
        ''' type that OutputFormat names, or EMF when none is named. ReportViewer renders to the
        ''' format named.
        ''' </summary>
        Public Sub Render(format As String, deviceInfo As String, createStream As CreateStreamCallback, ByRef warnings As Warning())
            ' The warnings this stub returns are always an empty array, and Warning.Message is
            ' never set. ReportViewer lists the warnings it met while rendering.
            warnings = New Warning() {}
            Dim h = Pagina(deviceInfo)
            Dim Salida As String = Dato(deviceInfo, "OutputFormat").ToUpper()
            For i = 0 To h.Paginas.Count - 1
                Dim s As Stream = createStream(DisplayName & i, If(Salida = "EMF" OrElse Salida = "", "emf", Salida.ToLower()), Nothing, "image/" & If(Salida = "", "emf", Salida.ToLower()), False)
                Dim b As Byte() = Imagen(h, i, Salida)
                s.Write(b, 0, b.Length)
            Next
        End Sub

        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String, ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            warnings = New Warning() {}
            streams = New String() {}
            encoding = Nothing
            Select Case format.ToUpper()
                Case "PDF"
                    mimeType = "application/pdf" : fileNameExtension = "pdf"
                    Return Pdf(Pagina(deviceInfo))
                Case "EXCEL"
                    ' Tab-separated Unicode text, which the spreadsheet opens as a sheet.
                    mimeType = "application/vnd.ms-excel" : fileNameExtension = "xls"
                    Dim t = Lineas(True)
                    Return System.Text.Encoding.Unicode.GetPreamble().Concat(System.Text.Encoding.Unicode.GetBytes(String.Join(vbCrLf, t(0).Concat(t(1))))).ToArray()
                Case "IMAGE"
                    ' One image of the first page; JPEG unless deviceInfo asks for another format.
                    Dim Salida As String = Dato(deviceInfo, "OutputFormat").ToUpper()
                    ' ReportViewer's image renderer defaults to TIFF when deviceInfo names no
                    ' OutputFormat. This stub gives JPEG.
                    If Salida = "" Then Salida = "JPEG"
                    mimeType = "image/" & Salida.ToLower() : fileNameExtension = If(Salida = "JPEG", "jpg", Salida.ToLower())
                    Return Imagen(Pagina(deviceInfo), 0, Salida)
            End Select
            Throw New NotSupportedException(format)
        End Function

        ''' <summary>Page i as an EMF (the text as filled outlines) or, drawn from it, as a bitmap in the given format.</summary>
        Friend Shared Function Imagen(h As Hojas, i As Integer, Salida As String) As Byte()
            If Salida = "EMF" OrElse Salida = "" Then Return Metarchivo(h, i)
            Using b As Bitmap = Mapa(h, i), ms As New MemoryStream()
                Dim Formato = GetType(ImageFormat).GetProperty(If(Salida = "JPG", "Jpeg", StrConv(Salida, VbStrConv.ProperCase))).GetValue(Nothing)
                b.Save(ms, CType(Formato, ImageFormat))
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>Page i drawn at Escala x 100 dots per inch.</summary>
        Friend Shared Function Mapa(h As Hojas, i As Integer, Optional Escala As Integer = 1) As Bitmap
            Dim b As New Bitmap(h.Ancho * Escala, h.Alto * Escala)
            b.SetResolution(100 * Escala, 100 * Escala)
            Using mf As New Metafile(New MemoryStream(Metarchivo(h, i))), g = Graphics.FromImage(b)
                g.Clear(Color.White)
                g.SmoothingMode = SmoothingMode.HighQuality
                g.DrawImage(mf, New Rectangle(0, 0, b.Width, b.Height))
            End Using
            Return b
        End Function

        ''' <summary>An EMF in units of 1/300 inch: the outlines of the page's lines filled black, then their holes
        ''' (the outlines turning the other way) filled white.</summary>
        Private Shared Function Metarchivo(h As Hojas, i As Integer) As Byte()
            Dim An As Integer = h.Ancho * 3, Al As Integer = h.Alto * 3, Em As Single = h.Puntos * 300 / 72
            Dim Contornos As New List(Of List(Of PointF))
            Using p As New GraphicsPath()
                For k = 0 To h.Paginas(i).Count - 1
                    If h.Paginas(i)(k) <> "" Then p.AddString(h.Paginas(i)(k), FontFamily.GenericMonospace, 0, Em, New PointF(h.Margen.Left * 3, h.Margen.Top * 3 + k * Em * 1.2F), StringFormat.GenericTypographic)
                Next
                p.Flatten()
                Dim pts = If(p.PointCount > 0, p.PathPoints, New PointF() {}), t = If(p.PointCount > 0, p.PathTypes, New Byte() {})
                For j = 0 To pts.Length - 1
                    If (t(j) And 7) = 0 Then Contornos.Add(New List(Of PointF))
                    Contornos.Last().Add(pts(j))
                Next
            End Using
            Dim Area = Function(c As List(Of PointF)) Enumerable.Range(0, c.Count).Sum(Function(k) CDbl(c(k).X) * c((k + 1) Mod c.Count).Y - CDbl(c((k + 1) Mod c.Count).X) * c(k).Y)
            Dim Signo As Integer = If(Contornos.Count = 0, 0, Math.Sign(Area(Contornos.OrderByDescending(Function(c) Math.Abs(Area(c))).First())))
            Dim Cuerpo As New MemoryStream(), w As New BinaryWriter(Cuerpo), n As Integer = 1
            w.Write(37) : w.Write(12) : w.Write(&H80000008) ' no pen
            For Each Pincel In {&H80000004, &H80000000} ' black, then white
                Dim Grupo = Contornos.Where(Function(c) (Math.Sign(Area(c)) = Signo) = (Pincel = &H80000004)).ToList()
                If Grupo.Count = 0 Then Continue For
                Dim Total As Integer = Grupo.Sum(Function(c) c.Count)
                w.Write(37) : w.Write(12) : w.Write(Pincel)
                w.Write(91) : w.Write(32 + 4 * Grupo.Count + 4 * Total) : w.Write(0) : w.Write(0) : w.Write(An - 1) : w.Write(Al - 1) : w.Write(Grupo.Count) : w.Write(Total)
                For Each c In Grupo
                    w.Write(c.Count)
                Next
                For Each q In Grupo.SelectMany(Function(c) c)
                    w.Write(CShort(Math.Round(q.X))) : w.Write(CShort(Math.Round(q.Y)))
                Next
                n += 2
            Next
            w.Write(14) : w.Write(20) : w.Write(0) : w.Write(16) : w.Write(20)
            Dim Todo As New MemoryStream(), e As New BinaryWriter(Todo)
            For Each v In {1, 88, 0, 0, An - 1, Al - 1, 0, 0, h.Ancho * 254 \ 10, h.Alto * 254 \ 10, &H464D4520, &H10000, 88 + CInt(Cuerpo.Length), n + 2, 1, 0, 0, 0, An, Al, h.Ancho * 254 \ 1000, h.Alto * 254 \ 1000}
                e.Write(v)
            Next
            e.Write(Cuerpo.ToArray())
            Return Todo.ToArray()
        End Function

        ''' <summary>A PDF with one page per page, the lines in Courier (WinAnsi, so Latin-1 characters show).</summary>
        Private Shared Function Pdf(h As Hojas) As Byte()
            Dim ms As New MemoryStream(), Pos As New List(Of Long)
            Dim Escribe = Sub(s As String)
                              Dim b = s.Select(Function(c) CByte(If(AscW(c) < 256, AscW(c), 63))).ToArray()
                              ms.Write(b, 0, b.Length)
                          End Sub
            Dim Objeto = Sub(s As String)
                             Pos.Add(ms.Position)
                             Escribe(Pos.Count & " 0 obj" & vbLf & s & vbLf & "endobj" & vbLf)
                         End Sub
            Dim Num = Function(x As Double) x.ToString("0.##", Globalization.CultureInfo.InvariantCulture)
            Dim n As Integer = h.Paginas.Count
            Escribe("%PDF-1.4" & vbLf)
            Objeto("<< /Type /Catalog /Pages 2 0 R >>")
            Objeto("<< /Type /Pages /Count " & n & " /Kids [" & String.Join(" ", Enumerable.Range(0, n).Select(Function(i) (4 + 2 * i) & " 0 R")) & "] >>")
            Objeto("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            For Each Hoja In h.Paginas
                Dim Texto As String = "BT /F1 " & Num(h.Puntos) & " Tf " & Num(h.Puntos * 1.2) & " TL " & Num(h.Margen.Left * 0.72) & " " & Num((h.Alto - h.Margen.Top) * 0.72 - h.Puntos) & " Td" & vbLf &
                    String.Join(vbLf, Hoja.Select(Function(l) "(" & l.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj T*")) & vbLf & "ET"
                Objeto("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & Num(h.Ancho * 0.72) & " " & Num(h.Alto * 0.72) & "] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (Pos.Count + 2) & " 0 R >>")
                Objeto("<< /Length " & Texto.Length & " >>" & vbLf & "stream" & vbLf & Texto & vbLf & "endstream")
            Next
            Dim Xref As Long = ms.Position
            Escribe("xref" & vbLf & "0 " & (Pos.Count + 1) & vbLf & "0000000000 65535 f " & vbLf & String.Concat(Pos.Select(Function(p) p.ToString("0000000000") & " 00000 n " & vbLf)))
            Escribe("trailer" & vbLf & "<< /Size " & (Pos.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & Xref & vbLf & "%%EOF" & vbLf)
            Return ms.ToArray()
        End Function
    End Class
End Namespace
