Imports System.Data.SqlClient
Imports BD.ABD
Imports Funcion._Funcion
Imports SentAsientos._SentAsientos
Imports SentLibroCompra._CPLibroCompra
Imports SentLibroVentas._LVLibroVentas

Partial Public Class Generar

    Public Function GenerarAsientosLibroComprasMIvaMCuentaUno_OLD(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal Codigo_Centro_De_Costos As Long, ByVal candecimal As Integer, ByVal condiciones As String) As String()


        Dim a As New SqlConnection
        Dim conc As BD.ABD

        Dim codConcompras As Long
        Dim cod_original_Concompras As Long
        Dim asiento_actual As Long
        ' Slots 0 and 1 end up holding the first and last entry codes. On failure, slots 1 and 2
        ' are set to -1.
        Dim nroasientos(3) As String
        Dim v_nro_concompras As String = ""
        ' Code of the first entry created in this run. It stays 0 until the first batch has been
        ' sent and then never changes.
        Dim ultimo_v_nro_concompras As Long
        Dim cotizacion1, cotizacion2 As String

        Dim cant_asiento_linea As Integer
        ' True until the first voucher's header has been built. It decides whether a pending batch
        ' must be sent and where @CODINI comes from.
        Dim marca As Boolean

        Dim importe As String
        Dim importeD As String
        Dim importeH As String

        marca = True

        conc = New BD.ABD

        a = conc.Abrir

        sql = ""
        ' The condiciones string is appended after both WHERE clauses, so it must begin with AND
        ' and refer only to alias C, because the second branch has no CD. Only rows with a null
        ' CODASIENTO are read, so the stamping UPDATE keeps a posted purchase out of later runs.
        sql = "DECLARE @CODEMPRESA NUMERIC(18) " & vbCrLf & _
                "SET @CODEMPRESA =" & EmpCodigo & " " & vbCrLf & _
                "SELECT C.CODCONCOMPRA AS CODCONCOMPRA, C.NUMCOMPRA AS NUMCOMPRA, C.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                "C.CODMONEDA AS CODMONEDA, C.CODSUCURSAL AS CODSUCURSAL, C.CODCENTRO AS CODCENTRO, " & vbCrLf & _
                "CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                "C.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                "C.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                "CD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                "ISNULL(CD.IMPORTEEXENTO,0) + ISNULL(CD.IMPORTENETOGRAVADO,0) AS IMPORTE , " & vbCrLf & _
                "ISNULL(CD.TIPOMOVIMIENTO,0) AS TIPOMOVIMIENTO, " & vbCrLf & _
                "SUBSTRING(ISNULL(RTRIM(CD.COMENTARIO),''),1,80) AS COMENTARIO, " & vbCrLf & _
                "0 AS ORDEN " & vbCrLf & _
                "FROM CONCOMPRAS C, CONCOMPRASDETALLE CD " & vbCrLf & _
                "WHERE C.CODCONCOMPRA = CD.CODCONCOMPRA " & vbCrLf & _
                "AND C.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                "AND C.ACCION <> 2 AND C.ACCION <> 1  " & vbCrLf & _
                "AND C.CODASIENTO IS NULL AND C.CODIVA IS NULL  " & vbCrLf & _
                "" & condiciones & " " & vbCrLf & _
                " UNION ALL " & vbCrLf & _
                "SELECT C.CODCONCOMPRA AS CODCONCOMPRA, C.NUMCOMPRA  AS NUMCOMPRA, C.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                "C.CODMONEDA AS CODMONEDA, C.CODSUCURSAL AS CODSUCURSAL, C.CODCENTRO AS CODCENTRO, " & vbCrLf & _
                "CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                "C.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                "C.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                "ISNULL(I.CUENTAHABER,0) AS CODPLANCUENTA, " & vbCrLf & _
                "ISNULL(M.IMPUESTO,0) + 0 AS IMPORTE, " & vbCrLf & _
                "0 AS TIPOMOVIMIENTO, " & vbCrLf & _
                "SUBSTRING(ISNULL((SELECT MAX(ISNULL(CDT.COMENTARIO,'')) AS COMENTARIO FROM CONCOMPRASDETALLE CDT WHERE CDT.CODCONCOMPRA = C.CODCONCOMPRA),''),1,80) AS COMENTARIO, " & vbCrLf & _
                "1 AS ORDEN " & vbCrLf & _
                "FROM CONCOMPRAS C, IVA I , MAGICIVA M " & vbCrLf & _
                "WHERE C.CODCONCOMPRA = M.CODCONCOMPRA  " & vbCrLf & _
                "AND I.CODIVA = M.CODIVA " & vbCrLf & _
                "AND C.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                "AND C.ACCION <> 2 AND C.ACCION <> 1  " & vbCrLf & _
                "AND C.CODASIENTO IS NULL AND C.CODIVA IS NULL  " & vbCrLf & _
                " " & condiciones & " " & vbCrLf & _
                "ORDER BY C.NUMCOMPRA, C.CODCOMPROBANTE "

        Try

            Dim cm As New SqlCommand(sql, a)
            cm.CommandTimeout = 60000000

            Dim dr As SqlDataReader = cm.ExecuteReader

            Try
                sql = ""


                While dr.Read
                    ' A change in either key starts a new entry. For example, rows keyed (15, 2),
                    ' (15, 2), (15, 3) give two entries, the first with two lines. This test only
                    ' works because the ORDER BY keeps each voucher's rows together.
                    If v_nro_concompras.Trim <> CStr(dr!NUMCOMPRA).Trim Or cod_original_Concompras <> dr!CODCOMPROBANTE Then

                        v_nro_concompras = CStr(dr!NUMCOMPRA).Trim
                        cod_original_Concompras = dr!CODCOMPROBANTE

                        ' The header's rates, currency, centre and date are all taken from the
                        ' first row of the voucher.
                        cotizacion1 = dr!COTIZACION1
                        cotizacion2 = dr!COTIZACION2
                        ' The rate, read as text, is turned into a SQL number literal assuming
                        ' dots as thousands separators and a comma as decimal separator. For
                        ' example, "1.234,50" becomes "1234.50".
                        cotizacion1 = cotizacion1.Replace(".", "")
                        cotizacion1 = cotizacion1.Replace(",", ".")
                        cotizacion2 = cotizacion2.Replace(".", "")
                        cotizacion2 = cotizacion2.Replace(",", ".")


                        ' The previous voucher's batch is sent before the next one is built. Every
                        ' batch declares the same variables, so two vouchers cannot share a batch.
                        ' Running them in order also lets the next batch's MAX(CODASIENTO) see the
                        ' row just inserted.
                        If marca = False Then


                            sql = sql & " select @codini as codigoIni, @coda as codigoFin "
                            nroasientos = Actualizar(sql)
                            ' Only the first batch's result is kept here, which fixes the run's
                            ' starting code.
                            If ultimo_v_nro_concompras = 0 Then
                                ultimo_v_nro_concompras = nroasientos(1)
                            End If


                            asiento_actual = nroasientos(1)
                        End If


                        sql = ""

                        ' Line numbers restart at 1 for each entry.
                        cant_asiento_linea = 0

                        ' @CODA is one above the highest CODASIENTO in the whole table. @NUEVO is
                        ' the highest NUMASIENTO of this company dated inside the CONPARAMETRO
                        ' INICIO..FIN period, and the entry takes @NUEVO + 1. If the highest
                        ' number in the period is 41, the new entry is 42.
                        sql = " DECLARE @INICIO CHAR(30), @FIN CHAR(20), @EMP NUMERIC(9), @CODA AS NUMERIC(18), @CODINI AS NUMERIC(18), @NUEVO AS NUMERIC(9)  " & vbCrLf & _
                                " SET @EMP    = " & EmpCodigo & " " & vbCrLf & _
                                " SET @CODA   = (SELECT ISNULL(MAX(CODASIENTO),0)+1 FROM ASIENTOS) " & vbCrLf & _
                                " SET @INICIO = (SELECT PA.INICIO FROM CONPARAMETRO PA WHERE CODEMPRESA = @EMP)   " & vbCrLf & _
                                " SET @FIN    = (SELECT PA.FIN FROM CONPARAMETRO PA WHERE CODEMPRESA = @EMP)  " & _
                                vbTab & "  " & vbCrLf & _
                                " SET @NUEVO  = (SELECT ISNULL(MAX(NUMASIENTO),0) AS MAXIMO FROM ASIENTOS " & vbCrLf & _
                                "WHERE CODEMPRESA = @EMP AND FECHAASIENTO BETWEEN @INICIO AND @FIN) " & vbCrLf

                        ' The first batch uses its own @CODA as @CODINI. Later batches embed the
                        ' saved first code, so every batch reports the same starting code.
                        If marca = True Then

                            sql = sql & " SET @CODINI   =  @CODA   " & vbCrLf

                        Else
                            sql = sql & " SET @CODINI   =  " & ultimo_v_nro_concompras & "   "
                        End If


                        ' FECHACOMPROBANTE arrives as dd/mm/yyyy text (CONVERT style 103) and is
                        ' inserted as a string literal, so the server must read dates in that
                        ' order.
                        sql = sql & " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, " & vbCrLf & _
                                        "CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, " & vbCrLf & _
                                        "MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & vbCrLf & _
                                        "VALUES ( @CODA, " & dr!CODMONEDA & ", " & UsuCodigo & ", " & vbCrLf & _
                                        "" & dr!CODCENTRO & ", " & dr!CODSUCURSAL & ", @NUEVO + 1 , " & vbCrLf & _
                                        "" & EmpCodigo & ", '" & dr!FECHACOMPROBANTE & "', " & cotizacion1 & "," & cotizacion2 & ",0,1,0,GETDATE(),0)" & vbCrLf 'BLOQUE III : ASIENTOS  


                        ' Stamping the purchase with the new code is what excludes it from the
                        ' next run's query.
                        sql = sql & "UPDATE CONCOMPRAS SET CODASIENTO =  @CODA WHERE CODCONCOMPRA =" & dr!CODCONCOMPRA & " " & vbCrLf

                        If marca = True Then

                            ' The flag is cleared after the first header, so the next key change
                            ' sends this batch instead of overwriting it.
                            asientoinicio = codConcompras
                            marca = False

                        End If

                    End If

                    cant_asiento_linea = cant_asiento_linea + 1

                    ' The same text conversion as the rates: "10.500,25" becomes "10500.25".
                    importe = dr!IMPORTE
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")

                    ' TIPOMOVIMIENTO 0 puts the amount in IMPORTED, and 1 puts it in IMPORTEH. The
                    ' other column gets 0.
                    If dr!TIPOMOVIMIENTO = 0 Then
                        importeD = importe
                        importeH = 0
                    ElseIf dr!TIPOMOVIMIENTO = 1 Then
                        importeH = importe
                        importeD = 0
                    End If


                    ' Single quotes in the comment are doubled so the text stays one SQL literal.
                    ' For example, it's becomes 'it''s'.
                    sql = sql & "INSERT INTO DETASIENTO(CODDETASIENTO,CODASIENTO,CODPLANCUENTA,COMENTARIO,IMPORTED,IMPORTEH,ELIMINADO) " & vbCrLf & _
                                    "VALUES(" & cant_asiento_linea & ", @CODA," & dr!CODPLANCUENTA & ",'" & Convert.ToString(dr!COMENTARIO).Replace("'", "''") & "'," & vbCrLf & _
                                    "" & importeD & "," & importeH & ",0) "

                End While

                ' The last voucher has no following row to trigger its send, so its batch is
                ' finished here.
                If sql <> "" Then
                    sql = sql & " select @codini as codigoIni, @coda as codigoFin "

                End If
                asientofin = codConcompras

                If sql <> "" Then

                    sql = sql & " select @codini as codigoIni, @coda as codigoFin "
                    ' Sends the final batch. Its result becomes the last code of the run.
                    nroasientos = Actualizar(sql)

                    If ultimo_v_nro_concompras = 0 Then
                        ultimo_v_nro_concompras = nroasientos(1)
                    End If
                    asiento_actual = nroasientos(1)

                    ' The first code goes in slot 0 and the last in slot 1. With no rows read, sql
                    ' stays empty and the array is returned unfilled.
                    nroasientos(0) = ultimo_v_nro_concompras
                    nroasientos(1) = asiento_actual


                End If

            Catch ex As Exception
                ' The error is shown to the user and -1 marks the failure in slots 1 and 2. This
                ' method opens no transaction, so batches sent before the failure stay applied.
                MsgBox(ex.ToString)
                nroasientos(1) = -1
                nroasientos(2) = -1
                Return nroasientos
            Finally
                dr.Close()
                a.Close()
            End Try

        Finally
            a.Close()
        End Try

        Return nroasientos
    End Function

    ''' <summary>
    ''' Does the same posting as the _OLD function, with four differences. It reads the company's
    ''' period bounds once and embeds them as literals in every batch. It loads all rows into a
    ''' DataTable before looping. It orders by CODCONCOMPRA first. If one voucher's batch fails, it
    ''' shows the error and continues with the next voucher.
    ''' </summary>
    Public Function GenerarAsientosLibroComprasMIvaMCuentaUno(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal Codigo_Centro_De_Costos As Long, ByVal candecimal As Integer, ByVal condiciones As String) As String()


        Dim a As New SqlConnection
        Dim da As SqlDataAdapter
        Dim conc As BD.ABD

        Dim rsinicio As String
        Dim rsfin As String

        Dim dt As DataTable
        Dim codConcompras As Long
        Dim cod_original_Concompras As Long
        Dim asiento_actual As Long
        Dim nroasientos(3) As String
        Dim v_nro_concompras As String = ""
        Dim ultimo_v_nro_concompras As Long
        Dim cotizacion1, cotizacion2 As String

        Dim cant_asiento_linea As Integer
        Dim marca As Boolean

        Dim importe As String
        Dim importeD As String
        Dim importeH As String
        Dim i As Integer

        marca = True

        conc = New BD.ABD

        a = conc.Abrir

        sql = ""
        ' Only the bounds are selected here. If several rows came back, the loop would keep the
        ' last one.
        sql = " DECLARE @INICIO CHAR(30), @FIN CHAR(20), @EMP NUMERIC(9), @CODA AS NUMERIC(18), @CODINI AS NUMERIC(18), @NUEVO AS NUMERIC(9)  " & vbCrLf & _
                " SET @EMP    = " & EmpCodigo & " " & vbCrLf & _
                " SET @INICIO = (SELECT PA.INICIO FROM CONPARAMETRO PA WITH (nolock) WHERE CODEMPRESA = @EMP)   " & vbCrLf & _
                " SET @FIN    = (SELECT PA.FIN FROM CONPARAMETRO PA WITH (nolock) WHERE CODEMPRESA = @EMP)  " & _
                vbTab & "  " & vbCrLf & _
                " select @inicio as inicio, @fin as fin "

        Dim cm As New SqlCommand(sql, a)
        cm.CommandTimeout = 600000000

        ' dr here is the class-level reader. It is closed before the main query because connection
        ' a must carry the fill that follows.
        dr = cm.ExecuteReader
        Try
            While dr.Read
                rsinicio = dr!inicio
                rsfin = dr!fin
            End While
        Catch
            dr.Close()
            a.Close()
            Throw
        End Try
        dr.Close()


        dt = New DataTable
        da = New SqlDataAdapter

        sql = ""
        ' Ordering by CODCONCOMPRA first keeps all rows of one purchase adjacent, as the
        ' key-change test requires.
        sql = "DECLARE @CODEMPRESA NUMERIC(18) " & vbCrLf & _
                "SET @CODEMPRESA =" & EmpCodigo & " " & vbCrLf & _
                "SELECT C.CODCONCOMPRA AS CODCONCOMPRA, C.NUMCOMPRA AS NUMCOMPRA, C.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                "C.CODMONEDA AS CODMONEDA, C.CODSUCURSAL AS CODSUCURSAL, C.CODCENTRO AS CODCENTRO, " & vbCrLf & _
                "CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                "C.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                "C.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                "CD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                "ISNULL(CD.IMPORTEEXENTO,0) + ISNULL(CD.IMPORTENETOGRAVADO,0) AS IMPORTE , " & vbCrLf & _
                "ISNULL(CD.TIPOMOVIMIENTO,0) AS TIPOMOVIMIENTO, " & vbCrLf & _
                "SUBSTRING(ISNULL(RTRIM(CD.COMENTARIO),''),1,80) AS COMENTARIO, " & vbCrLf & _
                "0 AS ORDEN " & vbCrLf & _
                "FROM CONCOMPRAS C WITH (nolock), CONCOMPRASDETALLE CD " & vbCrLf & _
                "WHERE C.CODCONCOMPRA = CD.CODCONCOMPRA " & vbCrLf & _
                "AND C.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                "AND C.ACCION <> 2 AND C.ACCION <> 1  " & vbCrLf & _
                "AND C.CODASIENTO IS NULL AND C.CODIVA IS NULL  " & vbCrLf & _
                "" & condiciones & " " & vbCrLf & _
                " UNION ALL " & vbCrLf & _
                "SELECT C.CODCONCOMPRA AS CODCONCOMPRA, C.NUMCOMPRA  AS NUMCOMPRA, C.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                "C.CODMONEDA AS CODMONEDA, C.CODSUCURSAL AS CODSUCURSAL, C.CODCENTRO AS CODCENTRO, " & vbCrLf & _
                "CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                "C.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                "C.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                "ISNULL(I.CUENTAHABER,0) AS CODPLANCUENTA, " & vbCrLf & _
                "ISNULL(M.IMPUESTO,0) + 0 AS IMPORTE, " & vbCrLf & _
                "0 AS TIPOMOVIMIENTO, " & vbCrLf & _
                "SUBSTRING(ISNULL((SELECT MAX(ISNULL(CDT.COMENTARIO,'')) AS COMENTARIO FROM CONCOMPRASDETALLE CDT WHERE CDT.CODCONCOMPRA = C.CODCONCOMPRA),''),1,80) AS COMENTARIO, " & vbCrLf & _
                "1 AS ORDEN " & vbCrLf & _
                "FROM CONCOMPRAS C WITH (nolock), IVA I , MAGICIVA M " & vbCrLf & _
                "WHERE C.CODCONCOMPRA = M.CODCONCOMPRA  " & vbCrLf & _
                "AND I.CODIVA = M.CODIVA " & vbCrLf & _
                "AND C.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                "AND C.ACCION <> 2 AND C.ACCION <> 1  " & vbCrLf & _
                "AND C.CODASIENTO IS NULL AND C.CODIVA IS NULL  " & vbCrLf & _
                " " & condiciones & " " & vbCrLf & _
                "ORDER BY C.CODCONCOMPRA, C.NUMCOMPRA, C.CODCOMPROBANTE "

        Try

            Dim nros_asientos As Integer
            dt.Rows.Clear()
            cm = New SqlCommand(sql, a)

            cm.CommandTimeout = 600000000
            da = New SqlDataAdapter(cm)
            ' Fill reads every row up front, so no reader is open on a while the loop runs and
            ' batches are sent.
            da.Fill(dt)

            Try
                sql = ""

                For nros_asientos = 0 To dt.Rows.Count - 1
                    ' Same key-change rule as the _OLD loop: a different NUMCOMPRA (after
                    ' trimming) or CODCOMPROBANTE starts a new entry.
                    If v_nro_concompras.Trim <> CStr(dt.Rows(nros_asientos)("NUMCOMPRA")).Trim Or cod_original_Concompras <> dt.Rows(nros_asientos)("CODCOMPROBANTE") Then


                        v_nro_concompras = CStr(dt.Rows(nros_asientos)("NUMCOMPRA")).Trim
                        cod_original_Concompras = dt.Rows(nros_asientos)("CODCOMPROBANTE")


                        cotizacion1 = dt.Rows(nros_asientos)("COTIZACION1")
                        cotizacion2 = dt.Rows(nros_asientos)("COTIZACION2")
                        cotizacion1 = cotizacion1.Replace(".", "")
                        cotizacion1 = cotizacion1.Replace(",", ".")
                        cotizacion2 = cotizacion2.Replace(".", "")
                        cotizacion2 = cotizacion2.Replace(",", ".")


                        If marca = False Then


                            sql = sql & " select @codini as codigoIni, @coda as codigoFin "
                            ' A failed send is only shown to the user. Its SQL is dropped by the
                            ' reset below and the next voucher's batch is built as usual. If the
                            ' first batch fails, ultimo_v_nro_concompras stays 0 and the next
                            ' successful batch sets it.
                            Try
                                nroasientos = Actualizar(sql)
                                If ultimo_v_nro_concompras = 0 Then
                                    ultimo_v_nro_concompras = nroasientos(1)
                                End If


                                asiento_actual = nroasientos(1)
                            Catch Ex As Exception
                                MsgBox(Ex.ToString)
                            End Try

                        End If


                        sql = ""

                        cant_asiento_linea = 0

                        ' The period bounds from the first query are spliced in as quoted
                        ' literals, replacing the per-batch CONPARAMETRO lookups of the _OLD
                        ' version.
                        sql = " DECLARE  @EMP NUMERIC(9), @CODA AS NUMERIC(18), @CODINI AS NUMERIC(18), @NUEVO AS NUMERIC(9)  " & vbCrLf & _
                                " SET @EMP    = " & EmpCodigo & " " & vbCrLf & _
                                " SET @CODA   = (SELECT ISNULL(MAX(CODASIENTO),0)+1 FROM ASIENTOS WITH (nolock)) " & vbCrLf & _
                                " SET @NUEVO  = (SELECT ISNULL(MAX(NUMASIENTO),0) AS MAXIMO FROM ASIENTOS WITH (nolock) " & vbCrLf & _
                                "WHERE CODEMPRESA = @EMP AND FECHAASIENTO BETWEEN '" & rsinicio & "' AND '" & rsfin & "') " & vbCrLf

                        ' As before, only the very first batch takes its own @CODA as @CODINI.
                        If marca = True Then

                            sql = sql & " SET @CODINI   =  @CODA   " & vbCrLf

                        Else
                            sql = sql & " SET @CODINI   =  " & ultimo_v_nro_concompras & "   "
                        End If

                        ' Header values come from the first row of the voucher. The date is
                        ' dd/mm/yyyy text inserted as a literal.
                        sql = sql & " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, " & vbCrLf & _
                                        "CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, " & vbCrLf & _
                                        "MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & vbCrLf & _
                                        "VALUES ( @CODA, " & dt.Rows(nros_asientos)("CODMONEDA") & ", " & UsuCodigo & ", " & vbCrLf & _
                                        "" & dt.Rows(nros_asientos)("CODCENTRO") & ", " & dt.Rows(nros_asientos)("CODSUCURSAL") & ", @NUEVO + 1 , " & vbCrLf & _
                                        "" & EmpCodigo & ", '" & dt.Rows(nros_asientos)("FECHACOMPROBANTE") & "', " & cotizacion1 & "," & cotizacion2 & ",0,1,0,GETDATE(),0)" & vbCrLf 'BLOQUE III : ASIENTOS  


                        ' After this stamp, the purchase no longer matches CODASIENTO IS NULL in
                        ' later runs.
                        sql = sql & "UPDATE CONCOMPRAS SET CODASIENTO =  @CODA WHERE CODCONCOMPRA =" & dt.Rows(nros_asientos)("CODCONCOMPRA") & " " & vbCrLf

                        If marca = True Then

                            asientoinicio = codConcompras
                            marca = False

                        End If

                    End If

                    ' Line numbering restarts per entry through the reset above, so CODDETASIENTO
                    ' counts 1, 2, 3 within each entry.
                    cant_asiento_linea = cant_asiento_linea + 1

                    ' Dots are removed and the comma becomes the decimal point. For example,
                    ' "2.000,75" becomes "2000.75".
                    importe = dt.Rows(nros_asientos)("IMPORTE")
                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")

                    ' Type 0 goes to the debit column and type 1 to the credit column. IVA rows
                    ' always arrive as type 0.
                    If dt.Rows(nros_asientos)("TIPOMOVIMIENTO") = 0 Then
                        importeD = importe
                        importeH = 0
                    ElseIf dt.Rows(nros_asientos)("TIPOMOVIMIENTO") = 1 Then
                        importeH = importe
                        importeD = 0
                    End If


                    ' The comment text has its quotes doubled so it stays inside one SQL literal.
                    sql = sql & "INSERT INTO DETASIENTO(CODDETASIENTO,CODASIENTO,CODPLANCUENTA,COMENTARIO,IMPORTED,IMPORTEH,ELIMINADO) " & vbCrLf & _
                                    "VALUES(" & cant_asiento_linea & ", @CODA," & dt.Rows(nros_asientos)("CODPLANCUENTA") & ",'" & Convert.ToString(dt.Rows(nros_asientos)("COMENTARIO")).Replace("'", "''") & "'," & vbCrLf & _
                                    "" & importeD & "," & importeH & ",0) "

                    i = nros_asientos
                Next
                If sql <> "" Then
                    sql = sql & " select @codini as codigoIni, @coda as codigoFin "
                End If
                asientofin = codConcompras

                ' The last voucher's batch is sent here, because no later key change will send it.
                If sql <> "" Then

                    sql = sql & " select @codini as codigoIni, @coda as codigoFin "

                    nroasientos = Actualizar(sql)
                    If ultimo_v_nro_concompras = 0 Then
                        ultimo_v_nro_concompras = nroasientos(1)
                    End If
                    asiento_actual = nroasientos(1)

                    ' Returned slots: 0 holds the first entry code of the run and 1 holds the
                    ' last.
                    nroasientos(0) = ultimo_v_nro_concompras
                    nroasientos(1) = asiento_actual

                End If


            Catch ex As Exception
                ' A failure while building or sending the final batch is shown, and -1 marks
                ' failure in slots 1 and 2.
                MsgBox(ex.ToString)
                nroasientos(1) = -1
                nroasientos(2) = -1
                Return nroasientos
            Finally
                a.Close()
            End Try

        Catch Ex As Exception
            ' The outer handler covers failures of the fill itself and applies the same -1
            ' marking.
            MsgBox(Ex.ToString)
            nroasientos(1) = -1
            nroasientos(2) = -1
        Finally
            a.Close()
        End Try

        Return nroasientos

    End Function

End Class
