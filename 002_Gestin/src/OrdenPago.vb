' Declares the designer half of a Windows Forms form: its tooltip and buttons, a DAO database
' engine, and a few form-level fields. The constructor builds the controls, and Dispose releases
' the components container before the base form cleans up.
Imports DAO.OleDb
Imports DAO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class OrdenPago
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets these buttons' Click handlers be wired with Handles clauses.
    ''' </summary>
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents CmTodo As System.Windows.Forms.Button
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents CmRetIB As System.Windows.Forms.Button
    Public WithEvents CmRetSUSS As System.Windows.Forms.Button

    ''' <summary>
    ''' ReadOnly, so each form instance keeps the one engine it was created with.
    ''' </summary>
    Private ReadOnly Mdb As DBEngine = New DBEngineClass()
    Dim Puntero As Integer
    Dim MiFiltroN As New Declaraciones.DatosFiltrado
    Dim AutoCompleteGarante As New AutoCompleteStringCollection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on explicit disposal, not from finalization.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(Disposing)
    End Sub

End Class
