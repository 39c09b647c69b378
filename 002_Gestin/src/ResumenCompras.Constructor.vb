' Sets up the form's shared fields, builds its designer controls when constructed and releases the
' designer container when disposed.
Imports DAO.OleDb
Imports Dotnetrix.Controls
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Friend Class ResumenCompras
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Public WithEvents Command1 As System.Windows.Forms.Button

    ''' <summary>
    ''' One DAO engine is created per form instance and, being ReadOnly, cannot be replaced
    ''' afterwards.
    ''' </summary>
    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngineClass
    Private MiFiltroN As New Declaraciones.DatosFiltrado
    Private MiFiltroN1 As New Declaraciones.DatosFiltrado
    Private MiFiltroN2 As New Declaraciones.DatosFiltrado
    Private MiFiltroN3 As New Declaraciones.DatosFiltrado

    Dim Columna As Integer = 0
    Dim Direccion As Byte = 0
    Private ControlOption As Boolean = True

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on explicit disposal, not on the finalizer path.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in every case so the form's own resources are freed.
        MyBase.Dispose(Disposing)
    End Sub

End Class
