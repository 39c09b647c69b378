' Declares the form's controls and private state, and builds and releases them. The constructor
' creates the controls through InitializeComponent. Dispose releases the shared components
' container before handing off to the base Form. The private fields are created once, along with
' the form instance.
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Reporting.WinForms
Imports Dotnetrix.Controls
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DAO.OleDb

Partial Friend Class SueldosNovedades
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Public WithEvents Command3 As System.Windows.Forms.Button
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and assigning a
    ''' new control to a field moves those handlers to it.
    ''' </summary>
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents _Option5_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option5_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option5_2 As System.Windows.Forms.RadioButton
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents _Option4_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option4_1 As System.Windows.Forms.RadioButton
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents Command1 As System.Windows.Forms.Button

    ''' <summary>
    ''' The two filter objects are separate instances, so changing one leaves the other untouched.
    ''' </summary>
    Private MiFiltroN As New Declaraciones.DatosFiltrado
    Private MiFiltroN1 As New Declaraciones.DatosFiltrado
    ''' <summary>
    ''' ReadOnly fixes the reference after construction, but the engine and DataSets can still
    ''' change internally.
    ''' </summary>
    Private ReadOnly Mdb As New DAO.DBEngine
    Private ReadOnly copia As New DataSet
    Private ReadOnly copiaL As New DataSet

    ''' <summary>
    ''' This attribute makes the debugger step over the designer-generated constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False on the finalizer path, where managed components must not be touched.
        If Disposing Then
            ' The components field is Nothing when no container was created, so the check avoids a
            ' null call.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths.
        MyBase.Dispose(Disposing)
    End Sub

End Class
