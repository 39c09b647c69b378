' Helpers for the ledger screens: checking typed date text, building a fixed-layout DAO ledger
' table, and opening the detail form behind a ledger line. LlamaInfo opens the database at MiRuta
' and queries tables whose names start with MNube to find the key and date that identify the
' entry. It writes that key to Principal.Tag, usually shows a form, and then clears the tag.
' Principal.Tag is therefore only non-empty while LlamaInfo runs. MiRuta and MNube must be set
' before LlamaInfo is called.
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Dotnetrix.TabControlEx
Imports System.Drawing.Printing
Imports DAO.DataTypeEnum
Imports DAO.RecordsetTypeEnum

Partial Module Declaraciones



    Public MiRuta As String
    ''' <summary>
    ''' Prefix glued in front of every table name in LlamaInfo's queries; the empty default leaves
    ''' the names bare.
    ''' </summary>
    Public MNube As String = ""
    ''' <summary>
    ''' Returns True when the text could not be converted to a date and False when it could.
    ''' MiObjeto is late-bound, so Text, Height and the grid members are resolved at run time.
    ''' </summary>
    Public Function ControlFecha(ByVal MiObjeto As Object, ByVal MiTooltip As ToolTip, Optional ByVal MiFechaTexto As String = "") As Boolean
        ControlFecha = False
        Try
            ' A non-empty MiFechaTexto is only checked: the converted value lands in the ByVal
            ' copy and the control's text is left alone.
            If MiFechaTexto <> "" Then ' lo uso para renglones de cuotas, que no pone fecha
                MiFechaTexto = CDate(MiFechaTexto)
            Else
                ' On success the control's text is replaced by the converted date rendered back as
                ' a string, which normalises how it is written.
                MiObjeto.text = CDate(MiObjeto.text)
            End If

            ' Clears any error tooltip left by an earlier failed attempt.
            MiTooltip.Hide(MiObjeto)
        Catch
            Beep()
            ' In a grid the tooltip is placed at the current cell's left edge, one row height
            ' below the cell's top. The grid's own cell tooltips are switched off first so they do
            ' not overlap it.
            If MiObjeto.GetType.Name = "DataGridView" Then
                MiObjeto.ShowCellToolTips = False
                MiTooltip.Show("La fecha ingresada es incorrecta.", MiObjeto, New Point(MiObjeto.GetCellDisplayRectangle(MiObjeto.currentcell.ColumnIndex, MiObjeto.currentcell.RowIndex, False).x, MiObjeto.currentrow.height + MiObjeto.GetCellDisplayRectangle(MiObjeto.currentcell.ColumnIndex, MiObjeto.currentcell.RowIndex, False).y), 5000)
            Else
                ' Other controls get the message just below their bottom edge; it disappears after
                ' 5000 ms.
                MiTooltip.Show("La fecha ingresada es incorrecta.", MiObjeto, New Point(0, MiObjeto.Height), 5000)
            End If

            ControlFecha = True
        End Try
    End Function
    ''' <summary>
    ''' Builds a table with thirteen fields and adds it to Base. All fields must be appended to the
    ''' TableDef before the TableDef is appended to the collection.
    ''' </summary>
    Public Sub CrearTabla(ByRef Base As Object, ByRef Nombre As String)
        Dim SVD As DAO.TableDef

        SVD = Base.CreateTableDef(Nombre)
        With SVD
            .Fields.Append(.CreateField("subdiario", dbLong))
            .Fields.Append(.CreateField("fecha", dbDate))
            .Fields.Append(.CreateField("vto", dbDate))
            .Fields.Append(.CreateField("modulo", dbText))
            .Fields.Append(.CreateField("valor", dbLong))
            .Fields.Append(.CreateField("detalle", dbText))
            ' Only detalle accepts an empty string; the other text fields keep DAO's default.
            .Fields("detalle").AllowZeroLength = True
            .Fields.Append(.CreateField("obs", dbText))
            .Fields.Append(.CreateField("debe", dbDouble))
            .Fields.Append(.CreateField("haber", dbDouble))
            .Fields.Append(.CreateField("saldo", dbDouble))
            .Fields.Append(.CreateField("cuit", dbText))
            .Fields.Append(.CreateField("orden", dbLong))
            ' op holds at most 6 characters.
            .Fields.Append(.CreateField("op", dbText, 6))
        End With

        Base.TableDefs.Append(SVD)
    End Sub
    ''' <summary>
    ''' Dispatches on the first two characters of Tipo. Most keys are a two-letter code, then the
    ''' last four characters of Tipo trimmed, then a date. For example, Tipo "OP 0042" gives "OP"
    ''' &amp; "0042" &amp; date. TipoCuenta picks which values table is consulted: 5, 6 or 9.
    ''' </summary>
    Public Sub LlamaInfo(ByRef Tipo As String, ByRef Dia As String, ByRef Detalle As String, ByRef MuestraValor As Byte, Optional ByRef TipoCuenta As Byte = 0)
        Dim Base As DAO.Database
        Dim Rec As DAO.Recordset

        Select Case Left(Tipo, 2)
            Case "OP"
                Base = ConectarBD(MiRuta)
                ' The payment date is compared as dd/MM/yyyy text, so Dia must already be in that
                ' form. SoloNro(Tipo) is inserted unquoted and must therefore be valid numeric SQL
                ' text.
                Rec = Base.OpenRecordset("Select num_op from " & MNube & "CPagos where format(fecha_pago,'dd/MM/yyyy')='" & Replace(Dia, "'", "''") & "' and num_op=" & SoloNro(Tipo), dbOpenSnapshot)
                If Not Rec.EOF Then
                    Rec.Close()
                    ' A matching payment keeps the "OP" key unless MuestraValor asks for the
                    ' values view. In that case the prefix depends on TipoCuenta, and any other
                    ' TipoCuenta leaves the tag empty.
                    If MuestraValor = 0 Then
                        Principal.Tag = "OP" & Trim(Right(Tipo, 4)) & Dia
                    Else
                        If TipoCuenta = 9 Then
                            Principal.Tag = "V2" & Trim(Right(Tipo, 4)) & Dia
                        ElseIf TipoCuenta = 6 Then
                            Rec = Base.OpenRecordset("Select dia from " & MNube & "VValore where baja=#" & AFechaServer(Dia) & "# and op='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                            ' The date in the key is the dia of the values row, not the Dia passed
                            ' in.
                            Principal.Tag = "V1" & Trim(Right(Tipo, 4)) & Rec.Fields(0).Value
                            Rec.Close()
                        ElseIf TipoCuenta = 5 Then
                            Principal.Tag = "Va" & Trim(Right(Tipo, 4)) & Dia
                        End If
                    End If
                Else
                    Rec.Close()
                    If TipoCuenta = 9 Then
                        Rec = Base.OpenRecordset("Select dia from " & MNube & "CValore2 where baja=#" & AFechaServer(Dia) & "# and modulo='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                        Principal.Tag = "V2" & Trim(Right(Tipo, 4)) & Rec.Fields(0).Value
                        Rec.Close()
                    ElseIf TipoCuenta = 6 Then
                        Principal.Tag = "V1" & Trim(Right(Tipo, 4)) & Dia
                    Else
                        Rec = Base.OpenRecordset("Select dia from " & MNube & "CValore where baja=#" & AFechaServer(Dia) & "# and modulo='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                        ' This key uses SoloNro(Tipo) and the named dia field, unlike the trimmed
                        ' right-hand part used elsewhere.
                        Principal.Tag = "Va" & SoloNro(Tipo) & Rec.Fields("dia").Value
                        Rec.Close()
                    End If
                End If
                Base.Close()
                InfoCompras.ShowDialog()

            Case "OC"
                Base = ConectarBD(MiRuta)
                ' Same date-as-text match as the OP branch, but against collections.
                Rec = Base.OpenRecordset("Select num_op from " & MNube & "VCobros where format(fecha_pago,'dd/MM/yyyy')='" & Replace(Dia, "'", "''") & "' and num_op=" & SoloNro(Tipo), dbOpenSnapshot)
                If Not Rec.EOF Then
                    Rec.Close()
                    If MuestraValor = 0 Then
                        Principal.Tag = "OC" & Trim(Right(Tipo, 4)) & Dia
                    Else
                        Principal.Tag = "VV" & Trim(Right(Tipo, 4)) & Dia
                    End If
                Else
                    Rec.Close()
                    Rec = Base.OpenRecordset("Select dia from " & MNube & "VValore where baja=#" & AFechaServer(Dia) & "# and modulo='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                    Principal.Tag = "VV" & Trim(Right(Tipo, 4)) & Rec.Fields("dia").Value
                    Rec.Close()
                End If
                Base.Close()
                ZInfoVentas.ShowDialog()

            Case "Fo"
                If TipoCuenta = 9 Then
                    Principal.Tag = "V2" & Trim(Right(Tipo, 4)) & Dia
                    ' Tabs 1 and 2 are disabled before the dialog opens, and this routine never
                    ' re-enables them.
                    InfoCompras.SSResumen.TabPages(1).Enabled = False
                    InfoCompras.SSResumen.TabPages(2).Enabled = False
                    InfoCompras.ShowDialog()
                ElseIf TipoCuenta = 6 Then
                    Base = ConectarBD(MiRuta)
                    ' It first looks for a values row dated Dia with the same detail, then for one
                    ' whose baja is Dia. If neither exists, nothing is shown.
                    Rec = Base.OpenRecordset("Select dia from " & MNube & "VValore where dia=#" & AFechaServer(Dia) & "# and detalle='" & Replace(Detalle, "'", "''") & "'", dbOpenSnapshot)
                    If Not Rec.EOF Then
                        Rec.Close()
                        Principal.Tag = "VV" & Trim(Right(Tipo, 4)) & Dia
                        Base.Close()
                        ZInfoVentas.ShowDialog()
                    Else
                        Rec.Close()
                        Rec = Base.OpenRecordset("Select dia from " & MNube & "VValore where baja=#" & AFechaServer(Dia) & "# and detalle='" & Replace(Detalle, "'", "''") & "'", dbOpenSnapshot)
                        If Not Rec.EOF Then
                            Principal.Tag = "VV" & Trim(Right(Tipo, 4)) & Rec.Fields("dia").Value
                            Rec.Close()
                            Base.Close()
                            ZInfoVentas.ShowDialog()
                        Else
                            Rec.Close()
                            Base.Close()
                        End If
                    End If
                Else
                    Base = ConectarBD(MiRuta)
                    Rec = Base.OpenRecordset("Select dia from " & MNube & "CValore where baja=#" & AFechaServer(Dia) & "# and modulo='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                    Principal.Tag = "Va" & Trim(Right(Tipo, 4)) & Rec.Fields("dia").Value
                    Rec.Close()
                    Base.Close()
                    InfoCompras.ShowDialog()
                End If

            Case "Rg"
                ' "Rg" keys use the whole Tipo followed by a date. When no row is found, they fall
                ' back to Dia.
                Base = ConectarBD(MiRuta)
                If TipoCuenta = 5 Then
                    Rec = Base.OpenRecordset("Select dia from " & MNube & "CValore where baja=#" & AFechaServer(Dia) & "# and modulo='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                    If Rec.EOF Then
                        Principal.Tag = Tipo & Dia
                    Else
                        Principal.Tag = Tipo & Rec.Fields(0).Value
                    End If
                    Rec.Close()
                Else
                    ' For TipoCuenta 6 the lookup first tries baja+modulo, returning dia. It then
                    ' tries dia+op, returning baja.
                    If TipoCuenta = 6 Then
                        Rec = Base.OpenRecordset("Select dia from " & MNube & "VValore where baja=#" & AFechaServer(Dia) & "# and modulo='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                        If Rec.EOF Then
                            Rec.Close()
                            Rec = Base.OpenRecordset("Select baja from " & MNube & "VValore where dia=#" & AFechaServer(Dia) & "# and op='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                        End If
                        If Rec.EOF Then
                            Principal.Tag = Tipo & Dia
                        Else
                            Principal.Tag = Tipo & Rec.Fields(0).Value
                        End If
                        Rec.Close()
                    ElseIf TipoCuenta = 9 Then
                        ' TipoCuenta 9 searches in the opposite order: first dia+op, returning
                        ' baja, then baja+modulo, returning dia.
                        Rec = Base.OpenRecordset("Select baja from " & MNube & "CValore2 where dia=#" & AFechaServer(Dia) & "# and op='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                        If Rec.EOF Then
                            Rec.Close()
                            Rec = Base.OpenRecordset("Select dia from " & MNube & "CValore2 where baja=#" & AFechaServer(Dia) & "# and modulo='" & Replace(Tipo, "'", "''") & "'", dbOpenSnapshot)
                        End If
                        If Rec.EOF Then
                            Principal.Tag = Tipo & Dia
                        Else
                            Principal.Tag = Tipo & Rec.Fields(0).Value
                        End If
                        Rec.Close()
                    Else
                        Principal.Tag = Tipo & Dia
                    End If
                End If

                Base.Close()
                ' The form is closed before being shown again with a manual start position.
                TareasAsientos.Close()
                TareasAsientos.StartPosition = FormStartPosition.Manual
                MuestraForm(TareasAsientos)

        End Select
        ' Runs after whichever form was shown. A Tipo with any other prefix comes straight here
        ' and only clears the tag.
        Principal.Tag = ""
    End Sub

End Module
