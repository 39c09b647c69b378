Option Strict Off
Option Explicit On

Imports DAO.OleDb
Imports System.IO
Imports System.IO.Path
Imports Microsoft.Reporting.WinForms
Imports OpenQA.Selenium
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium.Support.Extensions
Imports System.Windows.Forms
Imports AFIPWSClient
Imports QRCoder.QRCodeGenerator
Imports QRCoder.QRCode

Partial Module Declaraciones

    ''' <summary>
    ''' One DAO engine shared by the whole module; Convierte opens its fallback database through
    ''' ConectarBD rather than through this field.
    ''' </summary>
    Public Mdb As New DAO.DBEngine
    Public TopeCF As Double = 92720
    ''' <summary>
    ''' WithEvents lets event handlers in this module attach to these two instances, which are
    ''' created as soon as the module is first touched.
    ''' </summary>
    Public WithEvents ZIvaventas2 As New ZIvaventas
    Public WithEvents ZResumenVentas2 As New ZResumenVentas
    Public StrConexion As String
    Public MiMsg As String
    Public MiEscPath As String
    Public MiAdpPath As String
    Public MiDownPath As String
    Public MiRutaS As String
    Public MIRutaECE As String
    Public UID As String
    Public Sep As String
    ''' <summary>
    ''' In VB.NET, names in a comma list without their own As take the type of the next As, so
    ''' MsgAutomatismo, Par1Automatismo and MiCommand are all String.
    ''' </summary>
    Public HayAutomatismo As Boolean = False, MsgAutomatismo, Par1Automatismo, MiCommand As String
    ''' <summary>
    ''' By the same rule i and GoPr are Integer, while Mivar alone is Int16.
    ''' </summary>
    Public Mivar As Int16, i, GoPr As Integer, LastFocused As String
    Public Terminar As Byte
    Public Const Sep25 = "                                                  "

    Public EsPresup As Byte
    Public L1, L2 As String

    Public ContinúaOCFecha, ContinúaOPFecha As Date
    Public ContinúaOCRecibo, ContinúaOCCobrador, ContinúaOCObs, ContinúaOCImputaciones, ContinúaOPObs, ContinúaOPImputaciones As String
    Public ContinúaOC As Boolean = False, ContinúaOP As Boolean = False

    ''' <summary>
    ''' Each TC constant is a list of quoted three-digit codes separated by commas, shaped to drop
    ''' straight into an SQL IN (...) clause. Some codes sit in several lists (for example '003' is
    ''' in TCA and TCNC), so a single code can match more than one group.
    ''' </summary>
    Public Const TCA = "'001','002','003','004','017','039','060','063','081','095','112','115','201','202','203'"
    Public Const TCE = "'019','020','021'"
    Public Const TCB = "'006','007','008','009','018','040','061','064','080','082','083','110','113','116','206','207','208'"
    Public Const TCNC = "'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'"
    Public Const TCC = "'011','012','013','015','041','111','114','117','211','212','213'"
    Public Const TCM = "'051','052','053','054','057','058','059','118','119','120'"
    Public Const TCACBU = "'075','076','077'"
    Public Const TCTk = "'081','082','083','110','111','112','113','114','115','116','117','118','119','120'"
    Public Const TCAd = "'066'"
    Public Const TCND = "'002','007','012','020','052','076','115','116','117','120','196','202','207'"
    Public Const TCNDA = "'002','020','052','076','115','120','196','202'"
    Public Const TCNDB = "'007','116','207'"
    Public Const TC99 = "'099'"
    Public Const TC95 = "'095'"
    Public Const TCT = "'195','196','197'"
    Public Const TCFCF = "'201','206','211'"
    Public Const TCFCNC = "'203','208','213'"
    Public Const TCFCND = "'202','207','212'"
    Public Const TCLQ = "'058','059','060','061','063','064'"

    Public LetraGrande, FondoClaro As Byte, FondoOpaco As Byte
    Public AnchoPrincipal As Integer, MiOriginalSize As Size
    Public MiPDF As String
    Public v_tiempo As Date, v_texto As String, MMoviendo As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive, so FPos and FName each hold 101 entries, indexed 0 to 100.
    ''' </summary>
    Public FPos(100) As Point, FName(100) As String
    Public SqlServer, SqlDatabase, SqlUsuario, SqlPassword As String
    Public Caduca As Integer
    Public Controli As Integer
    Public CierreIVA As Integer
    Public Limited As Date
    Public UltimocierreIVA As Date
    Public Controld As Date
    Public Controldi As Date
    Public IdBloqueo, IdBloqueoPuro, Controlt, Limitet As String, Controlm As Byte, Controla As Short
    Public TasaIVA As Single
    Public NroEmpresa As String
    Public Usuario As String
    Public Domicilio As String
    Public Telefonos As String
    Public Leyenda As String
    Public LeyendaME As String
    Public NombrePresup As String
    Public CBU As String
    Public NombreE As String
    Public CuitE As String
    Public MailE As String
    Public MailS As String
    ''' <summary>
    ''' All of these flags are Byte, because only the last name carries an As clause.
    ''' ActualizaPeriodo compares several of them against zero (Factura, CatStock, Remitos) to
    ''' enable menus.
    ''' </summary>
    Public CatIva, Ret_IVA, RetGcias, RetIB, Ret_SUSS, OPago, Recibos, Factura, RG1361, CatStock, RG1575, RG2616, Lector, VtaCdo, CompraCdo, Remitos, AjStock, StNegativo, ImpAjMan, PerIVA, PerIB, PerGc, ListaCosto, RECE, WSConsultaPadron, TipoMail, DetalleCompras, DescUnif, NoRegFuturo As Byte
    ''' <summary>
    ''' Here FECCbteAsocTipo and FECCbteAsocPtoVta are Integer, FECCbteAsocNro is Long, and
    ''' everything from FECCbteAsocFecha onward is String.
    ''' </summary>
    Public FECCbteAsocTipo, FECCbteAsocPtoVta As Integer, FECCbteAsocNro As Long, FECCbteAsocFecha, FEModoTransf, FETipoExpo, FEIdiomaExpo, FEDisponeDespacho, FEPaísDestino, FECUITDestino, FEUnidadMedida, FEIncoterms, FEAnulaFCE As String
    Public FEPermisos(100) As Wsfexv1.Permiso
    ''' <summary>
    ''' SeguridadT has 161 slots, and SeguridadR is 161 rows by 4 columns (0 to 3).
    ''' </summary>
    Public SeguridadT(160) As String, SeguridadR(160, 3) As String, Super As Boolean, SoloUnUser As Boolean = False
    Public MiContraAcceso As String, Cierre, ReCierre As Boolean
    Public ColFiltro As Short
    Public Def, Def2, Def3, Def4, Op1, Op2, Op3, Op4, Col1, Col2, Col3, Col4 As String, YO2, YO3, YO4 As Boolean
    Public PunteStock As Short, FechaTrabajo As Date, PunteFondos As String = ""

    Public Marcador As String

    Private m_streams As IList(Of Stream)
    Private m_currentPageIndex As Integer

    ''' <summary>
    ''' These are the standard Windows message identifiers for a child notifying its parent and for
    ''' a left-button press, for comparing against a window message number.
    ''' </summary>
    Public Const WM_PARENTNOTIFY As Integer = &H210
    Public Const WM_LBUTTONDOWN As Integer = &H201

    Function Validacuit(ByRef MiObjeto As Object, MiTooltip As ToolTip, Optional ByVal NoPermitePropio As Boolean = True) As Boolean
        ' An empty masked field (blank at the start and at the end) counts as valid and shows no
        ' tooltip.
        If Left(MiObjeto.text, 2) = "  " And Right(MiObjeto.text, 1) = " " Then
            Validacuit = True
            Exit Function
        End If
        ' Digits 1–2 and 4–11 are weighted 5,4,3,2,7,6,5,4,3,2, so positions 3 and 12 are treated
        ' as separators and position 13 is the check digit. Mod binds tighter than subtraction, so
        ' the expected digit is 11 minus (sum Mod 11). For example, a sum of 91 gives 91 Mod 11 =
        ' 3, so the digit must be 8. A remainder of 1 would require 10, which no single digit
        ' matches, so such numbers always fail. A remainder of 0 passes only with digit 0, because
        ' And binds tighter than Or.
        If 11 - (Val(Mid(MiObjeto.text, 1, 1)) * 5 + Val(Mid(MiObjeto.text, 2, 1)) * 4 + Val(Mid(MiObjeto.text, 4, 1)) * 3 + Val(Mid(MiObjeto.text, 5, 1)) * 2 + Val(Mid(MiObjeto.text, 6, 1)) * 7 + Val(Mid(MiObjeto.text, 7, 1)) * 6 + Val(Mid(MiObjeto.text, 8, 1)) * 5 + Val(Mid(MiObjeto.text, 9, 1)) * 4 + Val(Mid(MiObjeto.text, 10, 1)) * 3 + Val(Mid(MiObjeto.text, 11, 1)) * 2) Mod 11 = Val(Mid(MiObjeto.text, 13, 1)) _
         Or (Val(Mid(MiObjeto.text, 1, 1)) * 5 + Val(Mid(MiObjeto.text, 2, 1)) * 4 + Val(Mid(MiObjeto.text, 4, 1)) * 3 + Val(Mid(MiObjeto.text, 5, 1)) * 2 + Val(Mid(MiObjeto.text, 6, 1)) * 7 + Val(Mid(MiObjeto.text, 7, 1)) * 6 + Val(Mid(MiObjeto.text, 8, 1)) * 5 + Val(Mid(MiObjeto.text, 9, 1)) * 4 + Val(Mid(MiObjeto.text, 10, 1)) * 3 + Val(Mid(MiObjeto.text, 11, 1)) * 2) Mod 11 = 0 _
         And Val(Mid(MiObjeto.text, 13, 1)) = 0 Then
            ' A correct checksum is still rejected if the text has fewer than 13 non-space
            ' characters.
            If Len(Replace(MiObjeto.text, " ", "")) < 13 Then
                Validacuit = False
            ElseIf NoPermitePropio Then
                ' When NoPermitePropio is set, the exact text stored in Cuit is rejected, compared
                ' character for character including the separators.
                If MiObjeto.text = Cuit Then
                    Validacuit = False
                Else
                    Validacuit = True
                End If
            Else
                Validacuit = True
            End If
        Else
            Validacuit = False
        End If
        If Validacuit = False Then
            ' The tooltip argument only acts as a switch. Passing Nothing makes the function fail
            ' silently, with no beep or message.
            If Not IsNothing(MiTooltip) Then
                Beep()
                MuestraTooltip("El CUIT ingresado es incorrecto o inválido.", MiObjeto, 1)
            End If
        End If
    End Function

    Sub ActualizaPeriodo()
        Dim LetTit As String
        Dim MesMax As Integer

        ' Str puts a leading space before positive numbers, hence Trim. For month 3 and year 2024
        ' this gives Controlt "03/2024" and Controli 202403.
        Controlt = Format(Controlm, "00") & "/" & Trim(Str(Controla))
        Controli = Val(Trim(Str(Controla)) & Format(Controlm, "00"))
        ' The text "01/MM/YYYY" becomes a Date through culture conversion, so it assumes a
        ' day-first date format. Adding one month and subtracting one day then gives the month's
        ' last day, such as 31/03/2024.
        Controldi = "01/" & Controlt
        Controld = Controldi.AddMonths(1).AddDays(-1) ' Devuelve el último día del mes

        With Principal
            ' Periods at or below Limite are treated as closed. Above it, the day after month end
            ' is checked against Caducadi, and past that only Super keeps Cierre.
            If Controli > Limite Then
                If Controld.AddDays(1) > Caducadi Then
                    If Super Then
                        Cierre = True
                    Else
                        Cierre = False
                    End If
                Else
                    Cierre = True
                End If
                ' ReCierre, which gates sales entry, stays open only while the period is above
                ' CierreIVA. Otherwise only Super keeps it.
                If Controli > CierreIVA Then
                    LetTit = " (Abierto)"
                    ReCierre = True
                Else
                    LetTit = " (Cierre parcial)"
                    If Super Then
                        ReCierre = True
                    Else
                        ReCierre = False
                    End If
                End If
                ' MesMax is today's month as YYYYMM. Periods after it turn gold; current or past
                ' periods turn green if above CierreIVA and orange otherwise.
                MesMax = Val(Trim(Str(Year(Today))) & Format(Month(Today), "00"))
                If Controli <= MesMax Then
                    If Controli > CierreIVA Then
                        .TlbPeríodo.ForeColor = Color.Green
                    Else
                        .TlbPeríodo.ForeColor = Color.Orange
                    End If
                Else
                    .TlbPeríodo.ForeColor = Color.Gold
                End If
            Else
                If Super Then
                    ReCierre = True
                    Cierre = True
                Else
                    ReCierre = False
                    Cierre = False
                End If
                LetTit = " (Cerrado)"
                .TlbPeríodo.ForeColor = Color.Red
            End If

            ' For a Byte, Nothing means 0, so these tests ask whether Factura is nonzero. IIf
            ' evaluates both branches before choosing one.
            .MPresup1.Enabled = IIf(Factura <> Nothing, ReCierre, False)
            .MPresup0.Enabled = IIf(Factura <> Nothing, Liberado, False)
            .Cargacompras.Enabled = Cierre : .CargaRecibosC.Enabled = Cierre : .Cargaventas.Enabled = ReCierre : .Cargarecibosv.Enabled = Cierre
            .MenuTransferencias.Enabled = IIf(Liberado, Cierre, False) : .TsmChRech.Enabled = IIf(Liberado, Cierre, False)
            .MenuDebeHaber.Enabled = Cierre : .Menust2.Enabled = Cierre
            .TlbPresupAltas.Enabled = IIf(Factura <> Nothing, IIf(Liberado, ReCierre, False), False)

            .TSBTransf.Enabled = IIf(Liberado, Cierre, False)
            .TSBRemitosCarga.Enabled = IIf(CatStock = 1 Or Remitos > 0, IIf(Liberado, Cierre, False), False)
            .TSBVentasCarga.Enabled = ReCierre
            .TSBOC.Enabled = Cierre
            .TSBComprasCarga.Enabled = Cierre
            .TSBOP.Enabled = Cierre

            .Deudaprov.Text = "Comprobantes no pagados al " & Controld
            .Deudaclientes.Text = "Comprobantes no cobrados al " & Controld

            .StatusBar1_AE.Items(2).Text = "Período activo: " & Controlt & LetTit
            .TlbPeríodo.Text = Controlt

            .ModStock.Enabled = IIf(CatStock = 1 Or Remitos > 0, Liberado, False)
            .Menust4.Enabled = IIf(CatStock, True, False)
            .ConfStock.Enabled = IIf(CatStock = 1 Or Remitos > 0, True, False)
            ' TSBRemitosCarga and Menust2 were already set above. These later assignments are the
            ' values that remain, so Menust2 ends up disabled unless CatStock is 1 or Remitos is
            ' positive.
            .TSBRemitosCarga.Enabled = IIf(CatStock = 1 Or Remitos > 0, IIf(Liberado, Cierre, False), False)
            .Menust2.Enabled = IIf(CatStock = 1 Or Remitos > 0, Cierre, False)
            .TSBStockC.Enabled = IIf(Remitos > 0, Liberado, IIf(Liberado, CatStock, False))
            .TSBRA.Enabled = IIf(Liberado, CatStock, False)
            .TSBInvStock.Enabled = IIf(Liberado, CatStock, False)
            .TSBMargStock.Enabled = IIf(Liberado, CatStock, False)
        End With
    End Sub

    Sub Barra(ByRef X As Byte)
        With Principal
            ' X = Nothing is the same as X = 0 for a Byte, so Barra(0) starts the bar: it shows
            ' the wait cursor and sets the value to 3.
            If X = Nothing Then
                Cursor.Current = Cursors.WaitCursor
                .TlbProgressBar.Visible = True
                .TlbProgressBar.Value = 3
                ' Setting the value, stepping back one and setting it again makes the bar redraw
                ' at the exact value immediately instead of animating toward it.
                .TlbProgressBar.Value -= 1
                .TlbProgressBar.Value = 3
                .TlbProgressBar.PerformStep()
                .Refresh()
            Else
                ' Barra(100) fills the bar and hides it, ending the sequence that Barra(0) began.
                If X = 100 Then
                    .TlbProgressBar.Value = 100
                    .TlbProgressBar.Value -= 1
                    .TlbProgressBar.Value = 100
                    .TlbProgressBar.Visible = False
                Else
                    ' X is a Byte, so values from 101 to 255 are clamped to 99. PerformStep then
                    ' advances by the bar's Step.
                    .TlbProgressBar.Value = IIf(X > 99, 99, X)
                    .TlbProgressBar.Value -= 1
                    .TlbProgressBar.Value = IIf(X > 99, 99, X)
                    .TlbProgressBar.PerformStep()
                End If
            End If
        End With
    End Sub

    Function Convierte(ByVal Convertido As Object, Optional ByVal Formato As Byte = Nothing) As Object
        Dim RsCam As DAO.Recordset, MiBase As DAO.Database

        If Not IsDBNull(Convertido) Then
            Try
                ' Commas become dots, and the text is evaluated as a DataTable expression, so
                ' "1,5+2" is computed as 1.5+2 = 3.5. The result's dots are then replaced with
                ' Sep.
                Convertido = New DataTable().Compute(Invierte(Convertido), "")
                Convertido = Replace(Convertido, ".", Sep)
                If Right(Convertido, 1) = Sep Then ' Fix imbécil para ".24" de INVIERTE que causa error/99
                    Convertido = 0
                End If
            Catch
                ' If the expression parser rejects the text, it is run as "Select <expr> from
                ' FEmpres" against the database at MiRuta, so database functions can evaluate it.
                ' If that also fails, the result is 0.
                MiBase = ConectarBD(MiRuta)
                Try
                    RsCam = MiBase.OpenRecordset("Select " + Invierte(Convertido) + " from FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    Convertido = Replace(RsCam.Fields(0).Value, ".", Sep)
                    RsCam.Close()
                Catch
                    Convertido = 0
                End Try
                MiBase.Close()
            End Try
        Else
            ' A DBNull input yields 0 rather than an error.
            Convertido = 0
        End If
        ' Any nonzero Formato returns a "Fixed" string with two decimals, for example 3.5 becomes
        ' "3.50" in the current culture. Otherwise the raw value is returned.
        If Formato <> Nothing Then
            Return Format(Convertido, "Fixed")
        Else
            Return Convertido
        End If
    End Function

    Function Invierte(ByVal Convertido As Object) As Object
        ' Every comma is turned into a dot, including any thousands separators, so "1.234,5"
        ' becomes "1.234.5". That fails Compute and falls through to the database path in
        ' Convierte.
        Return Replace(Convertido, ",", ".")
    End Function

End Module
