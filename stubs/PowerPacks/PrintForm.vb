' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm (Visual Basic Power Packs): prints an image
' of a form as the screen shows it (whole window or client area), through a PrintDocument to the printer, the
' preview or a file. The image is copied from the screen because Mono's DrawToBitmap leaves out child controls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing
    Public Class PrintForm
        Inherits Component

        Public Enum PrintOption
            CompatibleModeClientAreaOnly = 1
            CompatibleModeFullWindow = 2
            ClientAreaOnly = 3
            FullWindow = 4
            Scrollable = 5
        End Enum

        Private Ajustes As New PrinterSettings
        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrintFileName As String

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property PrinterSettings As PrinterSettings
            Get
                Return Ajustes
            End Get
            Set(value As PrinterSettings)
                If value IsNot Nothing Then Ajustes = value
            End Set
        End Property

        Public Sub Print(printForm As Form, Optional printFormOption As PrintOption = PrintOption.FullWindow)
            Dim Cliente As Boolean = printFormOption = PrintOption.ClientAreaOnly OrElse printFormOption = PrintOption.CompatibleModeClientAreaOnly
            Dim Origen As Point = If(Cliente, printForm.PointToScreen(Point.Empty), If(printForm.Parent Is Nothing, printForm.Location, printForm.Parent.PointToScreen(printForm.Location)))
            Dim Tamaño As Size = If(Cliente, printForm.ClientSize, printForm.Size)
            Dim Imagen As New Bitmap(Tamaño.Width, Tamaño.Height)
            printForm.Refresh()
            Using g = Graphics.FromImage(Imagen)
                Dim Visible As Rectangle = Rectangle.Intersect(New Rectangle(Origen, Tamaño), SystemInformation.VirtualScreen) ' Mono's copy fails on a part off the screen
                g.CopyFromScreen(Visible.Location, New Point(Visible.X - Origen.X, Visible.Y - Origen.Y), Visible.Size)
            End Using
            Dim Doc As New PrintDocument With {.DocumentName = DocumentName, .PrinterSettings = Ajustes}
            Doc.DefaultPageSettings.Landscape = Ajustes.DefaultPageSettings.Landscape
            Doc.DefaultPageSettings.Margins = Ajustes.DefaultPageSettings.Margins
            AddHandler Doc.QueryPageSettings, Sub(s, e)
                                                  ' Mono's preview draws every page upright on its paper: a landscape page is previewed on the
                                                  ' paper turned, as .NET's preview shows it. The printer turns it itself.
                                                  If Not e.PageSettings.Landscape OrElse Not Doc.PrintController.IsPreview Then Return
                                                  e.PageSettings.PaperSize = New PaperSize(e.PageSettings.PaperSize.PaperName, e.PageSettings.PaperSize.Height, e.PageSettings.PaperSize.Width)
                                                  e.PageSettings.Landscape = False
                                              End Sub
            AddHandler Doc.PrintPage, Sub(s, e)
                                          Dim r As Rectangle = e.MarginBounds
                                          Dim k As Double = Math.Min(r.Width / Imagen.Width, r.Height / Imagen.Height)
                                          e.Graphics.DrawImage(Imagen, r.X, r.Y, CInt(Imagen.Width * k), CInt(Imagen.Height * k))
                                      End Sub
            Select Case PrintAction
                Case PrintAction.PrintToPreview
                    Using Vista As New PrintPreviewDialog With {.Document = Doc}
                        ' Mono's print button (Tag 0) only writes "do print here", and its preview keeps its own controller in the
                        ' document: the button prints the document here, through a plain controller, as .NET's does.
                        For Each Barra In Vista.Controls.OfType(Of ToolBar)()
                            AddHandler Barra.ButtonClick, Sub(s, e)
                                                              If Not Equals(e.Button.Tag, 0) Then Return
                                                              Doc.PrintController = New StandardPrintController
                                                              Doc.Print()
                                                          End Sub
                        Next
                        Vista.ShowDialog()
                        ' Mono's preview prints through a PrintControllerWithStatusDialog that only hides its "Printing" form,
                        ' left in Application.OpenForms: it is closed, as .NET's is once the pages are made.
                        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "PrintingDialog").ToList() : f.Close() : Next
                    End Using
                Case PrintAction.PrintToFile
                    Ajustes.PrintToFile = True
                    Ajustes.PrintFileName = PrintFileName
                    Doc.Print()
                Case Else
                    Doc.Print()
            End Select
        End Sub
    End Class
End Namespace
