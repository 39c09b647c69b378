''' <summary>
''' The report viewer form that ImprimeRep (Declaraciones.9.vb) fills, then shows, prints or exports.
''' </summary>
Public Class FrmReport
End Class
