' Stand-in for Microsoft.Reporting.WinForms.ReportViewer (Microsoft ReportViewer control): shows the pages that
' its LocalReport lays out, one at a time, with buttons to turn pages, print them and export them to PDF.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms
    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
        ''' <summary>
        ''' ShowFindControls and ShowZoomControl are plain stored values that change nothing on
        ''' screen, since this stub's toolbar has no find or zoom controls; the real control shows
        ''' or hides those controls by them.
        ''' </summary>
        Public Property ShowFindControls As Boolean = True
        Public Property ShowZoomControl As Boolean = True
        Private Modo As ZoomMode = ZoomMode.PageWidth
        Private Hojas As Hojas
        Private Actual As Integer
        Private ReadOnly Barra As New ToolStrip
        Private ReadOnly Anterior As New ToolStripButton("<"), Siguiente As New ToolStripButton(">"), Numero As New ToolStripLabel
        Private ReadOnly Imprimir As New ToolStripButton("Imprimir"), Exportar As New ToolStripButton("Exportar a PDF")
        Private ReadOnly Marco As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
        Private ReadOnly Hoja As New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.White}

        Public Sub New()
            Barra.Items.AddRange({Anterior, Numero, Siguiente, New ToolStripSeparator, Imprimir, Exportar})
            Marco.Controls.Add(Hoja)
            Controls.Add(Marco)
            Controls.Add(Barra)
            AddHandler Anterior.Click, Sub() Muestra(Actual - 1)
            AddHandler Siguiente.Click, Sub() Muestra(Actual + 1)
            AddHandler Imprimir.Click, AddressOf ImprimeHojas
            AddHandler Exportar.Click, AddressOf ExportaPdf
            AddHandler Marco.Resize, Sub() Ajusta()
        End Sub

        Public Property ShowExportButton As Boolean
            Get
                Return Exportar.Visible
            End Get
            Set(value As Boolean)
                Exportar.Visible = value
            End Set
        End Property

        Public Property ShowPageNavigationControls As Boolean
            Get
                Return Anterior.Visible
            End Get
            Set(value As Boolean)
                Anterior.Visible = value : Siguiente.Visible = value : Numero.Visible = value
            End Set
        End Property

        Public Property ZoomMode As ZoomMode
            Get
                Return Modo
            End Get
            Set(value As ZoomMode)
                Modo = value
                Ajusta()
            End Set
        End Property

        ''' <summary>
        ''' The mode is ignored and the view stays as it is, whereas the real control switches
        ''' between its normal and print-layout views.
        ''' </summary>
        Public Function SetDisplayMode(mode As DisplayMode) As Integer
            Return 0
        End Function

        Public Sub RefreshReport()
            ' The pages are laid out at once on the calling thread, whereas the real control's
            ' RefreshReport returns first and renders in the background.
            Hojas = LocalReport.Pagina(Nothing)
            Muestra(0)
        End Sub

        Private Sub Muestra(i As Integer)
            If Hojas Is Nothing OrElse i < 0 OrElse i >= Hojas.Paginas.Count Then Return
            Actual = i
            Numero.Text = (i + 1) & " / " & Hojas.Paginas.Count
            Hoja.Image = LocalReport.Mapa(Hojas, i)
            Ajusta()
        End Sub

        Private Sub Ajusta()
            If Hoja.Image Is Nothing Then Return
            Dim w As Integer = Marco.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            Select Case Modo
                Case ZoomMode.PageWidth : Hoja.Size = New Size(w, w * Hoja.Image.Height \ Hoja.Image.Width)
                Case ZoomMode.FullPage : Hoja.Size = Marco.ClientSize
                ' Any other mode, Percent included, shows the page at its bitmap's own size, since
                ' no zoom percent is kept; the real control scales the page by ZoomPercent.
                Case Else : Hoja.Size = Hoja.Image.Size
            End Select
        End Sub

        Private Sub ImprimeHojas(sender As Object, e As EventArgs)
            If Hojas Is Nothing Then Return
            Dim Doc As New PrintDocument With {.DocumentName = LocalReport.DisplayName}
            Doc.DefaultPageSettings.Landscape = Hojas.Ancho > Hojas.Alto
            Dim n As Integer = 0
            AddHandler Doc.PrintPage, Sub(s, ev)
                                          Using b = LocalReport.Mapa(Hojas, n, 3)
                                              ev.Graphics.DrawImage(b, ev.PageBounds)
                                          End Using
                                          n += 1
                                          ev.HasMorePages = n < Hojas.Paginas.Count
                                      End Sub
            Using Dialogo As New PrintDialog With {.Document = Doc, .UseEXDialog = True}
                If Dialogo.ShowDialog(Me) = DialogResult.OK Then Doc.Print()
                ' Mono's PrintDialog prints through a PrintControllerWithStatusDialog that only hides its "Printing" form,
                ' left in Application.OpenForms: it is closed, as .NET's is once printing ends.
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "PrintingDialog").ToList() : f.Close() : Next
            End Using
        End Sub

        Private Sub ExportaPdf(sender As Object, e As EventArgs)
            Using Dialogo As New SaveFileDialog With {.Filter = "PDF|*.pdf", .FileName = LocalReport.DisplayName & ".pdf"}
                If Dialogo.ShowDialog(Me) <> DialogResult.OK Then Return
                File.WriteAllBytes(Dialogo.FileName, LocalReport.Render("PDF", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
            End Using
        End Sub
    End Class
End Namespace
