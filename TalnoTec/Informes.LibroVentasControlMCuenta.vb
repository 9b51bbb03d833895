' Builds one report by reading a layout file into a fresh DataSet, opening a database connection,
' and running a single SQL query. The query joins vouchers with their detail lines, accounts,
' customers and voucher types, and its WHERE clause is assembled from whichever filter ranges the
' caller filled in. Each result row becomes a Detalle row, with its amounts either copied or
' converted to the report currency through the aux field and an exchange-rate divisor. A single
' Cabecera row then echoes the active filters and the title size. The layout must be loaded before
' rows are added, and the reader is closed before the connection in every outcome.
Imports System.Data
Imports System.Data.SqlClient
Imports BD

Partial Public Class Informes

#Region "INFORMES MULTICUENTAS"

    ''' <summary>
    ''' Fills the report layout read from Direccion with one Detalle row per voucher detail line and
    ''' one Cabecera row describing the filters. Any exception ends the fill and goes on to the
    ''' caller once the reader and the connection are closed.
    ''' </summary>
    Public Function InfLibroVentasControlMCuenta(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde_Fecha_Comprobante As String, ByVal Hasta_Fecha_Comprobante As String, ByVal Desde_Numero_Comprobante As Long, ByVal Hasta_Numero_Comprobante As Long, ByVal Desde_Numero_Compra As Long, ByVal Hasta_Numero_Compra As Long, ByVal Desde_Fecha_Grabacion As String, ByVal Hasta_Fecha_Grabacion As String, ByVal Nulo As Integer, ByVal NumeroDePagina As Boolean, ByVal Filtro_No_Generar As Integer, ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal candecimales As Integer, Optional ByVal FactorCambio As Integer = Nothing, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = Nothing, Optional ByVal MonSecundaria As Integer = Nothing) As DataSet


        ds.Dispose()
        ' A new DataSet is created on every call, so no rows from an earlier run reach this
        ' report; the tables "Detalle" and "Cabecera" must come from the file read next, or the
        ' row building below fails.
        ds = New DataSet
        ds.ReadXml(Direccion)
        ser = New ABD
        cnn = ser.Abrir()
        ' The three aux fields get the caller's decimal count; only aux is used for the amount
        ' conversions below.
        aux.TxtMonedaDecimales = candecimales
        aux1.TxtMonedaDecimales = candecimales
        aux2.TxtMonedaDecimales = candecimales
        ' The rate keeps its decimals here; the class field of the same name is an Integer.
        Dim tempCotizacion2 As Double


        Try
            ' Each date fragment is added only when both of its bounds are non-empty. The fragment
            ' is spliced twice, into the COTIZACION3 subquery and at the end of the main WHERE,
            ' and one set of parameters serves both. Stored dates are read with style 103, while
            ' the bounds arrive as strings that CAST interprets under the session's date settings.
            RangoFecha = ""
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                RangoFecha = RangoFecha & "AND CONVERT(DATETIME, VEN.FECCOMPROBANTE, 103) BETWEEN (cast(@DESDEFECCOMP AS DATETIME)) AND (cast(@HASTAFECCOMP AS DATETIME)) "
            End If

            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                RangoFecha = RangoFecha & "AND CONVERT(DATETIME, VEN.FECGRA, 103) BETWEEN (CAST(@DESDEFECGRA AS DATETIME)) AND (CAST(@HASTAFECGRA AS DATETIME)) "
            End If

            ' The statement starts with its fixed joins, and every later filter begins with "
            ' AND", so the fragments below can be appended in any order before ORDER BY.
            sql = ""
            ' The join with CONVENTASDETALLE yields one row per detail line, so voucher totals
            ' (GRAVADAS, TOTAL and the rest) repeat on every line of a voucher. The INF columns
            ' are those amounts multiplied by COTIZACION1. COTIZACION2 and COTIZACION3 are cast to
            ' FLOAT, so their decimals are kept, and COTIZACION3 is the average COTIZACION2 over the
            ' filtered dates.
            sql = " DECLARE @EMPRE AS NUMERIC(9)  " & vbCrLf & _
                  " SET @EMPRE =   " & EmpCodigo & "    " & vbCrLf & _
                  " SELECT  VEN.NUMCOMPROBANTE, VEN.CODCOMPROBANTE, RTRIM(COMPRO.DESCOMPROBANTE) AS DESCOMPROBANTE, " & vbCrLf & _
                  " ISNULL (VEN.COTIZACION1,0) AS COTIZACION1,ISNULL (CAST (VEN.COTIZACION2 AS FLOAT),0) AS COTIZACION2, ISNULL (VEN.CODMONEDA,0) AS CODMONEDA, " & vbCrLf & _
                  " CONVERT(CHAR(10), VEN.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, VEN.CODCONVENTAS, VEN.NUMVENTA,  " & vbCrLf & _
                  " (RTRIM(CLI.APELLIDO) + ' ' + RTRIM(CLI.NOMBRE)) AS CLIENTE, CLI.RUC, " & vbCrLf & _
                  " VEN.IMPORTEBASEIMPO AS GRAVADAS, VEN.IMPORTEIVA AS IMPUESTOS, VEN.IMPORTEEXENTA AS EXENTAS,  " & vbCrLf & _
                  " (VEN.IMPORTEBASEIMPO + VEN.IMPORTEIVA + VEN.IMPORTEEXENTA) AS TOTAL,  " & vbCrLf & _
                  " PLA.NUMPLANCUENTA AS NUMPLANCUENTA, PLA.DESPLANCUENTA AS DESPLANCUENTA,  " & vbCrLf & _
                  " CD.CONLINEA, ISNULL(CD.IMPORTEEXENTO,0) AS IMPORTEEXENTO,ISNULL(CD.IMPORTENETOGRAVADO,0)  AS IMPORTENETOGRAVADO,RTRIM(CD.COMENTARIO)AS COMENTARIO, " & vbCrLf & _
                  " ISNULL(CD.IMPORTEEXENTO*VEN.COTIZACION1,0) AS IMPORTEEXENTOINF,ISNULL(CD.IMPORTENETOGRAVADO*VEN.COTIZACION1,0)  AS IMPORTENETOGRAVADOINF,RTRIM(CD.COMENTARIO)AS COMENTARIO,  " & vbCrLf & _
                  " CD.TIPOMOVIMIENTO AS TIPOMOVIMIENTO," & vbCrLf & _
                  " ISNULL((SELECT A.NUMASIENTO FROM ASIENTOS A WHERE A.CODEMPRESA = @EMPRE AND A.CODASIENTO = VEN.CODASIENTO),0) AS NRO, VEN.ACCION, " & vbCrLf & _
                  " ISNULL (((VEN.IMPORTEBASEIMPO * VEN.COTIZACION1)),0) AS GRAVADASINF,ISNULL (((VEN.IMPORTEIVA * VEN.COTIZACION1)),0) AS IMPUESTOSINF, " & vbCrLf & _
                  " ISNULL ((((VEN.IMPORTEBASEIMPO + VEN.IMPORTEIVA + VEN.IMPORTEEXENTA)* (VEN.COTIZACION1))),0) AS TOTALINF, " & vbCrLf & _
                  " ISNULL (((VEN.IMPORTEEXENTA * VEN.COTIZACION1)),0)  AS EXENTASINF,  " & vbCrLf & _
                  " CAST (ISNULL ((SELECT AVG (VEN.COTIZACION2)FROM CONVENTAS VEN, CLIENTES CLI WHERE VEN.CODEMPRESA = @EMPRE AND VEN.CODCLIENTE = VEN.CODCLIENTE " & RangoFecha & " ),0)AS FLOAT) AS COTIZACION3  " & vbCrLf & _
                  " FROM CONVENTAS VEN, CLIENTES CLI, TIPOCOMPROBANTE COMPRO, PLANCUENTAS PLA, CONVENTASDETALLE CD " & vbCrLf & _
                  " WHERE VEN.CODEMPRESA = @EMPRE AND CLI.CODCLIENTE = VEN.CODCLIENTE AND CD.CODCONVENTAS=VEN.CODCONVENTAS AND PLA.CODPLANCUENTA=CD.CODPLANCUENTA  " & vbCrLf & _
                  " AND COMPRO.CODCOMPROBANTE = VEN.CODCOMPROBANTE" & vbTab

            ' Nulo 1 keeps vouchers that have a CODASIENTO, and 2 keeps those without one; any
            ' other value adds no condition.
            Select Case Nulo
                Case 1
                    sql = sql & " AND VEN.CODASIENTO IS NOT NULL "
                Case 2
                    sql = sql & " AND VEN.CODASIENTO IS NULL "
            End Select

            ' Filtro_No_Generar 2 keeps ACCION 1 or 2, and 3 keeps ACCION 0; other values do not
            ' filter. The same ACCION values drive the "*" mark further down.
            Select Case Filtro_No_Generar
                Case 2
                    sql = sql & " AND (VEN.ACCION = 1 OR VEN.ACCION = 2 )"
                Case 3
                    sql = sql & " AND VEN.ACCION = 0 "
            End Select

            ' Each numeric range applies only when both bounds are non-zero, so Desde 5 with Hasta
            ' 0 disables it. The Long values are concatenated as digits, and BETWEEN includes both
            ' ends.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                sql = sql & " AND VEN.CODCENTRO BETWEEN " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If
            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                sql = sql & " AND VEN.CODSUCURSAL BETWEEN " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If
            If Desde_Numero_Comprobante <> 0 And Hasta_Numero_Comprobante <> 0 Then
                sql = sql & " AND VEN.NUMCOMPROBANTE BETWEEN " & Desde_Numero_Comprobante & "  AND " & Hasta_Numero_Comprobante & ""
            End If
            If Desde_Numero_Compra <> 0 And Hasta_Numero_Compra <> 0 Then
                sql = sql & " AND VEN.NUMVENTA      BETWEEN " & Desde_Numero_Compra & " AND " & Hasta_Numero_Compra & "   "
            End If
            ' Vouchers with ANULADO other than 0 are always excluded, whatever the other filters
            ' say.
            sql = sql & " AND VEN.ANULADO = 0 "
            ' Rows come back ordered by voucher date, type and number. Lines of one voucher have
            ' no set order among themselves, because CONLINEA is not in the ORDER BY.
            sql = sql & RangoFecha & " ORDER BY VEN.FECCOMPROBANTE, VEN.CODCOMPROBANTE, VEN.NUMVENTA  "
            cmd = New SqlCommand(sql, cnn)
            ' Parameters are added under exactly the same conditions that put their names into
            ' RangoFecha. If a fragment were added without its parameters, or the other way round,
            ' the query would fail on an undeclared variable.
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                cmd.Parameters.AddWithValue("@DESDEFECCOMP", Desde_Fecha_Comprobante)
                cmd.Parameters.AddWithValue("@HASTAFECCOMP", Hasta_Fecha_Comprobante)
            End If
            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                cmd.Parameters.AddWithValue("@DESDEFECGRA", Desde_Fecha_Grabacion)
                cmd.Parameters.AddWithValue("@HASTAFECGRA", Hasta_Fecha_Grabacion)
            End If
            dar = cmd.ExecuteReader()
            Dim drw As DataRow
            ' Each detail line of each voucher gives exactly one Detalle row.
            While dar.Read()


                drw = ds.Tables("Detalle").NewRow()

                ' FECCOMPROBANTE arrives as dd/mm/yyyy text and is converted to Date by VB's
                ' string conversion. Numero10 then gets the two-digit month, and Campo10 gets the
                ' month name in the current culture.
                Dim fec As Date = dar!FECCOMPROBANTE
                drw("Numero10") = Format(fec, "MM")
                drw("Campo10") = Format(fec, "MMMM")
                drw("Numero11") = dar!CODCOMPROBANTE
                drw("Campo11") = dar!DESCOMPROBANTE
                drw("Campo1") = dar!NUMCOMPROBANTE
                drw("Campo2") = dar!FECCOMPROBANTE
                drw("Campo3") = dar!CLIENTE
                drw("Campo4") = dar!RUC
                drw("Campo5") = dar!NUMVENTA
                drw("Numero6") = dar!NRO
                drw("Campo9") = EmpDescripcion


                ' Only one account pair is filled per row: Numero4/Campo19 when TIPOMOVIMIENTO is
                ' 0, otherwise Numero5/Campo20. The other pair stays unset.
                If dar!TIPOMOVIMIENTO = 0 Then ' Debe
                    drw("Numero4") = dar!NUMPLANCUENTA
                    drw("Campo19") = dar!DESPLANCUENTA
                Else ' Haber
                    drw("Numero5") = dar!NUMPLANCUENTA
                    drw("Campo20") = dar!DESPLANCUENTA
                End If


                drw("Campo6") = dar!COMENTARIO
                drw("Campo7") = dar!CONLINEA

                ' For an Integer, Nothing is 0, so this test means FactorCambio <> 0. Leaving the
                ' optional argument out takes the Else branch.
                If FactorCambio <> Nothing Then
                    ' When the voucher's currency already matches MonInforme (default 1), the
                    ' stored amounts are copied unchanged.
                    If MonInforme = dar!CODMONEDA Then
                        drw("Numero1") = dar!GRAVADAS
                        drw("Numero2") = dar!IMPUESTOS
                        drw("Numero3") = dar!EXENTAS
                        drw("Numero9") = dar!TOTAL
                        drw("Numero7") = dar!IMPORTEEXENTO
                        drw("Numero8") = dar!IMPORTENETOGRAVADO
                    Else
                        ' Each converted amount takes the same path: the INF column (amount ×
                        ' COTIZACION1) goes through aux.Text and TextoSQL, and CDbl reads it back
                        ' and divides by FactorCambio. For example, GRAVADAS 100 with COTIZACION1
                        ' 4 gives GRAVADASINF 400, and with FactorCambio 8 Numero1 becomes 50.
                        aux.Text = 0
                        aux.Text = dar!GRAVADASINF
                        aux.TextoSQL(aux.Text)
                        drw("Numero1") = CDbl(aux.Text) / FactorCambio
                        aux.Text = 0
                        aux.Text = dar!IMPUESTOSINF
                        aux.TextoSQL(aux.Text)
                        drw("Numero2") = CDbl(aux.Text) / FactorCambio
                        aux.Text = 0
                        aux.Text = dar!EXENTASINF
                        aux.TextoSQL(aux.Text)
                        drw("Numero3") = CDbl(aux.Text) / FactorCambio
                        aux.Text = 0
                        aux.Text = dar!TOTALINF
                        aux.TextoSQL(aux.Text)
                        drw("Numero9") = CDbl(aux.Text) / FactorCambio
                        aux.Text = 0
                        aux.Text = dar!IMPORTEEXENTOINF
                        aux.TextoSQL(aux.Text)
                        drw("Numero7") = CDbl(aux.Text) / FactorCambio
                        aux.Text = 0
                        aux.Text = dar!IMPORTENETOGRAVADOINF
                        aux.TextoSQL(aux.Text)
                        drw("Numero8") = CDbl(aux.Text) / FactorCambio
                    End If
                Else
                    ' Without a factor, the voucher's own COTIZACION2 is the divisor, and the
                    ' period average is used when that is 0. Both keep their decimals.
                    tempCotizacion2 = dar!COTIZACION2

                    ' If both COTIZACION2 and COTIZACION3 are 0, the Double divisions below do not
                    ' raise but give Infinity or NaN. When no date filter is set, COTIZACION3
                    ' averages over all of the company's vouchers.
                    If tempCotizacion2 = 0 Then
                        tempCotizacion2 = dar!COTIZACION3
                    End If
                    If MonInforme = dar!CODMONEDA Then
                        drw("Numero1") = dar!GRAVADAS
                        drw("Numero2") = dar!IMPUESTOS
                        drw("Numero3") = dar!EXENTAS
                        drw("Numero9") = dar!TOTAL
                        drw("Numero7") = dar!IMPORTEEXENTO
                        drw("Numero8") = dar!IMPORTENETOGRAVADO
                    Else
                        ' A voucher in MonSecundaria keeps the INF amounts as they are, with no
                        ' division. When MonSecundaria is left at its default of 0, vouchers whose
                        ' CODMONEDA is null (returned as 0 by ISNULL) also take this branch.
                        If MonSecundaria = dar!CODMONEDA Then
                            aux.Text = 0
                            aux.Text = dar!GRAVADASINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero1") = aux.Text
                            aux.Text = dar!IMPUESTOSINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero2") = aux.Text
                            aux.Text = dar!EXENTASINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero3") = aux.Text
                            aux.Text = dar!TOTALINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero9") = aux.Text
                            aux.Text = 0
                            aux.Text = dar!IMPORTEEXENTOINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero7") = aux.Text
                            aux.Text = 0
                            aux.Text = dar!IMPORTENETOGRAVADOINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero8") = aux.Text

                        Else
                            ' For other currencies, the INF amount is divided by the chosen rate.
                            ' For example, TOTAL 50 with COTIZACION1 4 gives TOTALINF 200, and
                            ' with COTIZACION2 2 Numero9 is 100.
                            aux.Text = 0
                            aux.Text = dar!GRAVADASINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero1") = CDbl(aux.Text) / tempCotizacion2
                            aux.Text = dar!IMPUESTOSINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero2") = CDbl(aux.Text) / tempCotizacion2
                            aux.Text = dar!EXENTASINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero3") = CDbl(aux.Text) / tempCotizacion2
                            aux.Text = dar!TOTALINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero9") = CDbl(aux.Text) / tempCotizacion2
                            aux.Text = 0
                            aux.Text = dar!IMPORTEEXENTOINF
                            aux.TextoSQL(aux.Text)
                            drw("Numero7") = CDbl(aux.Text) / tempCotizacion2
                            aux.Text = 0
                            aux.Text = dar!IMPORTENETOGRAVADOINF
                            aux.TextoSQL(aux.Text)

                            drw("Numero8") = CDbl(aux.Text) / tempCotizacion2
                        End If

                    End If


                End If


                ' ACCION values 1 and 2, the set that Filtro_No_Generar case 2 selects, get a "*"
                ' in Campo15, but only when the caller asks for the mark.
                If Val(dar!ACCION) = 1 Or Val(dar!ACCION) = 2 Then
                    If Mostrar_Marca_No_Generar = True Then
                        drw("Campo15") = "*"
                    End If
                End If

                ds.Tables("Detalle").Rows.Add(drw)
            End While

            ' One Cabecera row is always written, even when the query returned no rows. Each range
            ' is echoed under the same both-bounds condition that applied it to the SQL. The
            ' cost-centre and branch ranges filter the query but are not written here.
            drw = ds.Tables("Cabecera").NewRow()
            drw("Campo9") = EmpDescripcion
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                drw("Campo1") = Desde_Fecha_Comprobante
                drw("Campo2") = Hasta_Fecha_Comprobante
            End If

            If Desde_Numero_Comprobante <> 0 And Hasta_Numero_Comprobante <> 0 Then
                drw("Campo3") = Desde_Numero_Comprobante
                drw("Campo4") = Hasta_Numero_Comprobante
            End If

            If Desde_Numero_Compra <> 0 And Hasta_Numero_Compra <> 0 Then
                drw("Campo5") = Desde_Numero_Compra
                drw("Campo6") = Hasta_Numero_Compra
            End If

            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                drw("Campo7") = Desde_Fecha_Grabacion
                drw("Campo8") = Hasta_Fecha_Grabacion
            End If

            ' Numero10 is set to 1 only when page numbers are not wanted; otherwise it stays
            ' unset.
            If NumeroDePagina = False Then
                drw("Numero10") = 1
            End If

            ' Val returns 0 for a blank or non-numeric string, so those fall back to 14, while
            ' "12pt" yields 12. The assignment stores 14 in the String parameter.
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If

            drw("Numero15") = Val(Tamano_Titulo)

            ds.Tables("Cabecera").Rows.Add(drw)

        Catch
            ' The exception is rethrown as it is, keeping its stack trace, after Finally has run.
            Throw
        Finally
            ' The reader is closed before the connection is handed to ser.Cerrar, on success and
            ' on failure alike.
            If dar IsNot Nothing Then dar.Close()
            ser.Cerrar(cnn)
        End Try
        ' The DataSet returned holds the layout read from the file plus the new rows, which are
        ' still in the Added state.
        Return ds
    End Function

#End Region

End Class
