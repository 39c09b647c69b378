' Holds a Windows Forms window's controls in WithEvents fields: a tab control with tab pages,
' group boxes, labels, buttons, two combo boxes, a text box and a file-open dialog. Because the
' fields are WithEvents, any Handles clause can bind to these controls' events. The one handler
' shown closes the window when Command1 is clicked.
Partial Class PosicionIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tab control comes from the Dotnetrix library rather than System.Windows.Forms. Because
    ''' it is a WithEvents field, assigning a new instance to it unhooks Handles handlers from the
    ''' old control and hooks them to the new one.
    ''' </summary>
    Friend WithEvents SSTab1 As Dotnetrix.Controls.TabControl
    ''' <summary>
    ''' This tab page is Private, unlike the other controls, so code outside this class cannot reach
    ''' it directly.
    ''' </summary>
    Private WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Public and Friend fields let other forms and modules read and change these controls
    ''' directly, so renaming or retyping one can break callers outside this class.
    ''' </summary>
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents CbSuc As System.Windows.Forms.ComboBox
    Public WithEvents Label58 As System.Windows.Forms.Label
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label59 As System.Windows.Forms.Label
    Public WithEvents Label64 As System.Windows.Forms.Label
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents Button8 As System.Windows.Forms.Button
    Public WithEvents Button9 As System.Windows.Forms.Button
    Public WithEvents BtDetalleIVACF As System.Windows.Forms.Button
    Public WithEvents BtDetalleIVADF As System.Windows.Forms.Button
    Public WithEvents Button15 As System.Windows.Forms.Button
    Public WithEvents Button14 As System.Windows.Forms.Button
    Public WithEvents Button13 As System.Windows.Forms.Button
    Public WithEvents Button12 As System.Windows.Forms.Button
    Public WithEvents Button10 As System.Windows.Forms.Button
    Public WithEvents Button11 As System.Windows.Forms.Button
    Public WithEvents Button16 As System.Windows.Forms.Button
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents BtnFacturar As System.Windows.Forms.Button
    Public WithEvents BtnConsultar As System.Windows.Forms.Button
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents CbPV As System.Windows.Forms.ComboBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' OpenFileDialog only lets the user pick a path. Reading the file is left to the caller, after
    ''' ShowDialog returns OK.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button5 As System.Windows.Forms.Button
    Public WithEvents BtnConsultarR As System.Windows.Forms.Button
    Public WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is declared as a TextBox despite its name, so the user can edit its text unless it is
    ''' made read-only.
    ''' </summary>
    Friend WithEvents Label57 As System.Windows.Forms.TextBox
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents BtnConsultarE As System.Windows.Forms.Button
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents BtParámetrosImpoC As System.Windows.Forms.Button
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents CommandExporta2 As System.Windows.Forms.Button
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Button17 As System.Windows.Forms.Button
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Button18 As System.Windows.Forms.Button
    Public WithEvents BtParámetrosImpoV As System.Windows.Forms.Button

    ''' <summary>
    ''' Close raises FormClosing, where a handler may cancel it. A form opened with Show is then
    ''' disposed. One opened with ShowDialog is only hidden and returns DialogResult.Cancel unless a
    ''' result was set first.
    ''' </summary>
    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

End Class
