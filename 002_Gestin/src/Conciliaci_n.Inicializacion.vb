' Fields, constructor and disposal for one part of the Conciliación form, whose other partial
' parts share these fields.
Imports DAO.OleDb
Partial Class Conciliación
    Inherits System.Windows.Forms.Form

    Private ReadOnly Mdb As New DAO.DBEngine
    Private ReadOnly RSize As New Resizer
    Private MiFiltroN As New Declaraciones.DatosFiltrado
    Private MiFiltroN1 As New Declaraciones.DatosFiltrado
    Private MiFiltroN2 As New Declaraciones.DatosFiltrado
    ''' <summary>
    ''' Two separate OleDb adapters are kept as fields so each keeps its own state between calls.
    ''' </summary>
    Private dataAdapterExt As New OleDb.OleDbDataAdapter
    Private dataAdapterConc As New OleDb.OleDbDataAdapter

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The components list is released only on an explicit Dispose, not during finalization.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs in every case so the base form releases its own resources.
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

    Public WithEvents Cerrar As System.Windows.Forms.Button
End Class
