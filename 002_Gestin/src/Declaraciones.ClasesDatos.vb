' Provides helpers for Selenium frame switching, keyword matching and batch execution of text
' commands, plus two plain data holders. ProcesarSentencias opens one database connection and runs
' every line of the input through it. Lines are either stored as application settings or executed
' as SQL, and the result of each is recorded in a returned log. CambioFrame retries a Selenium
' frame switch and swallows failures, so callers never get an exception from it.
Imports DAO.OleDb
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TreeView
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

Partial Module Declaraciones

    ''' <summary>
    ''' An empty Texto selects the frame by MiIndex; otherwise Texto names the frame. If every
    ''' attempt fails, the sub returns without raising, and the driver stays in its current context.
    ''' </summary>
    Private Sub CambioFrame(webDriver As ChromeDriver, Texto As String, Optional MiIndex As Integer = 0, Optional Intentos As Integer = 25)
        For i = 1 To Intentos
            Try
                If Texto = "" Then
                    webDriver.SwitchTo.Frame(MiIndex)
                Else
                    webDriver.SwitchTo.Frame(Texto)
                End If
            Catch ex As Exception
                ' A closed or unreachable browser cannot recover, so retrying stops at once. Any
                ' other error waits 400 ms and tries again, giving about 10 seconds over the
                ' default 25 attempts.
                If ex.Message.Contains("chrome not reachable") Or ex.Message.Contains("target window already closed") Then
                    Exit For
                Else
                    Thread.Sleep(400)
                    Continue For
                End If
            End Try

            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Returns True if any token of Busqueda occurs in SText, ignoring case. For example,
    ''' "foo,,BAR" with "," gives the tokens "foo", "" and "BAR". The empty token is skipped, so it
    ''' cannot match everything.
    ''' </summary>
    Public Function MultipleStringsSearch(SText As String, Busqueda As String, MiSeparador As String) As Boolean
        Dim ArrayBusqueda() As String
        Dim Cont As Integer
        MultipleStringsSearch = False
        ArrayBusqueda = Split(Busqueda, MiSeparador)
        For Cont = LBound(ArrayBusqueda) To UBound(ArrayBusqueda)
            If Len(ArrayBusqueda(Cont)) > 0 Then
                If InStr(1, SText, ArrayBusqueda(Cont), vbTextCompare) > 0 Then
                    MultipleStringsSearch = True
                    Exit For
                End If
            End If
        Next Cont
    End Function

    Public Function ProcesarSentencias(MiTexto As String, MuestraMsg As Boolean) As String
        Dim Arraysentencias() As String
        Dim MiSentencia As String
        Dim miMsg As String
        Dim BD As DAO.Database

        miMsg = ""
        ' Only CRLF and CR are line breaks here, so text that uses bare LF stays on one line.
        Arraysentencias = MiTexto.Split({vbCrLf, vbCr}, StringSplitOptions.None)
        BD = ConectarBD(MiRuta)

        For Each MiSentencia In Arraysentencias
            If MiSentencia.Trim <> "" Then
                ' The keyword must start the line with no leading spaces; Trim is only used to
                ' skip blank lines.
                If Microsoft.VisualBasic.Left(MiSentencia, 11).ToUpper = "SAVESETTING" Then
                    Dim Msent() As String
                    ' Expects "SAVESETTING,app,section,key,value". A line with fewer fields is
                    ' caught and logged as ERROR. Extra commas create extra pieces, which are
                    ' ignored.
                    Msent = MiSentencia.Split({","}, StringSplitOptions.None)
                    Try
                        SaveSetting(Msent(1), Msent(2), Msent(3), Msent(4))
                        miMsg = miMsg & "OK - " & MiSentencia & vbCrLf
                    Catch ex As Exception
                        miMsg = miMsg & "ERROR - " & MiSentencia & " - " & ex.Message & vbCrLf
                    End Try
                Else
                    Try
                        ' Acute accents are turned into apostrophes before the SQL statement runs.
                        BD.Execute(Replace(MiSentencia, "´", "'"))
                        miMsg = miMsg & "OK - " & MiSentencia & vbCrLf
                    Catch ex As Exception
                        miMsg = miMsg & "ERROR - " & MiSentencia & " - " & ex.Message & vbCrLf
                    End Try
                End If
            End If
        Next

        BD.Close()

        If MuestraMsg Then
            MsgBox(miMsg, MsgBoxStyle.Information)
        End If

        Return miMsg

    End Function

    Public Class DatosATM
        Public SimplificadoATM, InscriptoATM, TasaCeroATM, RiesgoATM As Boolean
        Public TipoATM As String
        Public ActividadesATM As String
        Public ResumenATM As String
    End Class
    Public Class DatosFiltrado
        Public ColFiltro As Short
        Public Def, Def2, Def3, Def4, Op1, Op2, Op3, Op4, Col1, Col2, Col3, Col4 As String
        Public Resultado, Resaltado As String
        Public TextoFiltro As String = "Filtro: Todos los registros"
        Public YO2, YO3, YO4 As Boolean

    End Class

End Module
