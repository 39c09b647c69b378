' Part of the Caja form that declares its toolbar buttons and separators, holds a DAO engine and
' two filter objects, and calls InitializeComponent when constructed.
Partial Friend Class Caja
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public WithEvents _Tlb_Filtro As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_Button10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tlb_Todas As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tlb_Button12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Tlb As System.Windows.Forms.ToolStrip

    Private ReadOnly Mdb As New DAO.DBEngine
    ''' <summary>
    ''' Each form instance gets its own two filter objects, created with the form.
    ''' </summary>
    Private MiFiltroN As New Declaraciones.DatosFiltrado
    Private MiFiltroN1 As New Declaraciones.DatosFiltrado

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component list is disposed only on an explicit dispose, while the base call below
        ' runs in both cases.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
