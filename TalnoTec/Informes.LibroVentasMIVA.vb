#Region "Imports"
#End Region

Partial Public Class Informes

    ''' <summary>
    ''' Builds the sales VAT ledger: one Detalle row per invoice of EmpCodigo in the date range,
    ''' plus one Cabecera row with company data. Detail columns are the taxed base (Numero6 or
    ''' Numero1 depending on ACCION), 10% tax in Numero2, 5% tax in Numero7, exempt in Numero3 and
    ''' the row total in Numero4. How amounts are converted depends on FactorCambio, MonInforme,
    ''' MonSecundaria and the invoice CODMONEDA.
    ''' </summary>
    Function InfLibroVentasMIVA(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer, ByVal MostrarCabecera As Boolean, ByVal Filtro_No_Generar As Integer _
                                    , ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal candecimales As Integer, Optional ByVal FactorCambio As Double = 0, Optional ByVal MonInforme As Integer = 1 _
                                    , Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet

        ' ClsLibro supplies the per-invoice line breakdown. Every call below passes an empty
        ' string and the invoice's CODCONVENTAS, then reads the PORCENTAJEIVA, IMPORTE and
        ' COHEFICIENTE columns of the table named "Table" in the returned DataSet.
        Dim ClsLibro As New SentLibroVentas.LibroVenta
        Dim metodosVarios As New Funcion.Funcion
        ' dsIva is reassigned by DsRecorrerDescripcionMIVAMC on each invoice whose CODIVA is null.
        ' It is read only right after that reassignment, so its rows always belong to the invoice
        ' being processed in that pass of the reader loop.
        Dim dsIva As DataSet

        Try
            ' This empty DataSet is never read: every read of dsIva follows a fresh call to
            ' DsRecorrerDescripcionMIVAMC.
            dsIva = New DataSet
        Catch ex As Exception

        End Try

        ' ds is a class field shared across calls. Dispose here acts on the DataSet returned by
        ' the previous call, and each call fills a new one.
        ds.Dispose()
        ' Because ds starts empty, its tables come only from the XML read next. No Detalle or
        ' Cabecera row from an earlier call carries over into this result.
        ds = New DataSet()


        ' Direccion must name an XML file that defines the Detalle and Cabecera tables with the
        ' Campo and Numero columns used below. ds.Tables returns Nothing for a table name it does
        ' not hold.
        ds.ReadXml(Direccion)

        ' ser and cnn are class fields. The connection from ser.Abrir serves both the invoice
        ' query and the company header query, and it stays open until the header block near the
        ' end of the Try.
        ser = New BD.ABD
        ' The invoice reader stays open on cnn for the whole Detalle loop. The header command
        ' therefore runs only after that reader is closed.
        cnn = ser.Abrir
        ' MontoGrav is the taxed base of the current invoice and feeds Numero4 (and Numero1 in the
        ' non-2 ACCION half). MontoGravItem is one breakdown line's base, and precio is that
        ' line's IMPORTE. Every per-line block resets all three before its loop, so no amount from
        ' the previous invoice enters the sum.
        Dim MontoGrav, MontoGravItem, precio As Decimal
        MontoGrav = 0
        MontoGravItem = 0
        precio = 0
        ' The decimal count is set on all three helpers before any amount passes through them.
        aux.TxtMonedaDecimales = candecimales
        ' aux holds tax amounts and single values, aux1 the base and aux2 the exempt amount in the
        ' Numero4 sums. All three must share the report's decimal count before those sums read
        ' their Text back.
        aux1.TxtMonedaDecimales = candecimales
        aux2.TxtMonedaDecimales = candecimales
        ' fecha is set once per reader row from FECCOMPROBANTE and feeds Campo6, Campo7 and
        ' Numero5 of that same row.
        Dim fecha As Date
        ' MontoIva10 and MontoIva5 accumulate the 10% and 5% tax of one invoice. cohef and porcIva
        ' hold the current line's COHEFICIENTE and rate as Decimal for the arithmetic. montoiva
        ' holds one line's tax and is used only in the secondary-currency split without
        ' FactorCambio.
        Dim MontoIva10, MontoIva5, cohef, porcIva, montoiva As Decimal
        ' The invoice rate keeps its decimals here; the class field of the same name is an Integer.
        Dim tempCotizacion2 As Decimal
        ' The rate is read twice, once into this String for the 10 and 5 comparisons and once into
        ' porcIva for the formulas, so both always describe the same breakdown line.
        Dim porcentajeIva As String

        Try

            ' sql is a class field. It is rebuilt from an empty string for each of the two queries
            ' in this function.
            sql = ""
            ' COTIZACION1 falls back to 1 only in its own output column. The *INF products use the
            ' raw column inside ISNULL, so a null rate makes those amounts 0 rather than
            ' unconverted. COTIZACION2 and COTIZACION3 keep the decimal places of the stored
            ' rates. The COTIZACION3 subquery declares its own COM
            ' and PRO aliases and does not refer to the outer row. It is therefore one average of
            ' COTIZACION2 for the company over the whole date range, the same on every row. It
            ' ignores the Nulo, ACCION, cost-centre and branch filters added below. AVG skips null
            ' rates, and ISNULL turns an empty result into 0.
            sql = " SELECT COM.NUMCOMPROBANTE, ISNULL(COM.COTIZACION1,1) AS COTIZACION1, " & vbCrLf & _
" ISNULL (COM.COTIZACION2,0) AS COTIZACION2, " & vbCrLf & _
" ISNULL (COM.CODMONEDA,0) AS CODMONEDA, " & vbCrLf & _
" CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONVENTAS,COM.CODIVA, COM.NUMVENTA, " & vbCrLf & _
" (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS CLIENTE, PRO.RUC, " & vbCrLf & _
" COM.IMPORTEBASEIMPO AS GRAVADAS, COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEEXENTA  AS EXENTAS, " & vbCrLf & _
" (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, COM.ACCION , " & vbCrLf & _
" ISNULL (((COM.IMPORTEBASEIMPO * COM.COTIZACION1)),0) AS GRAVADASINF,ISNULL(((COM.IMPORTEIVA * COM.COTIZACION1)),0) AS IMPUESTOSINF, " & vbCrLf & _
" ISNULL (((((COM.COTIZACION1 * COM.IMPORTEBASEIMPO) + (COM.COTIZACION1 * COM.IMPORTEIVA) + (COM.IMPORTEEXENTA * COM.COTIZACION1)))),0) AS TOTALINF, " & vbCrLf & _
" ISNULL (((COM.IMPORTEEXENTA * COM.COTIZACION1)),0)  AS EXENTASINF, " & vbCrLf & _
" ISNULL ((SELECT AVG (COM.COTIZACION2) " & vbCrLf & _
" FROM CONVENTAS COM, CLIENTES PRO " & vbCrLf & _
" WHERE COM.CODEMPRESA = " & EmpCodigo & " AND PRO.CODCLIENTE = COM.CODCLIENTE " & vbCrLf & _
" AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
" (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
" (CAST(@FechaHasta AS DATETIME))),0) AS COTIZACION3 " & vbCrLf & _
" FROM CONVENTAS COM, CLIENTES PRO " & vbCrLf & _
" WHERE COM.CODEMPRESA = " & EmpCodigo & "  AND PRO.CODCLIENTE = COM.CODCLIENTE "

            ' 1 keeps only invoices with a CODASIENTO and 2 only those without. Any other value
            ' adds no filter.
            Select Case Nulo
                Case 1
                    sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                Case 2
                    sql = sql & " AND COM.CODASIENTO IS NULL "
            End Select

            ' 2 keeps ACCION 1 and 2, and 3 keeps ACCION 0. Any other value adds no filter.
            Select Case Filtro_No_Generar
                Case 2
                    ' The parentheses keep the OR inside the AND chain. Without them, "... AND
                    ' COM.ACCION = 1 OR COM.ACCION = 2" would also return every ACCION 2 invoice
                    ' of any company and any date.
                    sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                Case 3
                    sql = sql & " AND COM.ACCION = 0 "
            End Select

            ' Both bounds must be nonzero. If either is 0, no cost-centre filter is added.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                ' Both bounds are Long and enter the SQL as plain digits. BETWEEN includes both
                ' ends, so Desde 5 and Hasta 5 selects cost centre 5 only. A Desde above Hasta
                ' selects nothing.
                sql = sql & " AND COM.CODCENTRO between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If

            ' Same rule for the branch range: both bounds nonzero or no filter.
            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                ' Branch codes follow the same inclusive BETWEEN. For example, 2 and 4 keep
                ' invoices of branches 2, 3 and 4.
                sql = sql & " AND COM.CODSUCURSAL between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If


            ' The date filter is appended last because ORDER BY must close the statement, so every
            ' optional clause has to be added before this. The parameters are cast using the
            ' session's date format, so Fecha_Desde and Fecha_Hasta must be in a form the server
            ' reads as intended. BETWEEN includes both ends.
            sql = sql & " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
"(CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
"(CAST(@FechaHasta AS DATETIME)) " & vbCrLf & _
" ORDER BY CONVERT(DATETIME, COM.FECCOMPROBANTE, 103), COM.NUMCOMPROBANTE "

            ' cmd is a class field. The two parameters added next fill every @FechaDesde and
            ' @FechaHasta in the text, including the ones inside the COTIZACION3 subquery.
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' If replaces Nothing so each parameter always carries a value. SqlClient does not
            ' send a parameter whose Value is Nothing, and the query would then fail for the
            ' missing name. Both parameters serve the main filter and the COTIZACION3 subquery.
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
            ' A timeout of 0 removes the time limit, so a long period waits on the server as long
            ' as it takes.
            cmd.CommandTimeout = 0
            ' Rows arrive ordered by invoice date and then voucher number, and Detalle rows are
            ' added in that same order, one per reader row.
            dar = cmd.ExecuteReader

            ' fila is reused: first for each Detalle row inside the loop, then for the single
            ' Cabecera row after it.
            Dim fila As DataRow
            ' accion decides which of Numero1 and Numero6 receives the taxed base, and whether
            ' Campo15 may get the "*" marker.
            Dim accion As Integer

            ' Every branch below zeroes MontoIva10 and MontoIva5 again before working on its
            ' invoice, so tax totals never carry from one invoice to the next.
            MontoIva10 = 0
            MontoIva5 = 0
            montoiva = 0
            ' One Detalle row is built and added per invoice row. An exception anywhere in the
            ' body ends the loop through the outer Catch, keeping the rows already added.
            While dar.Read

                ' The row is filled completely before Rows.Add at the end of this body. A failure
                ' partway through therefore leaves this invoice out of Detalle rather than adding
                ' a half-filled row.
                fila = ds.Tables("Detalle").NewRow
                ' Campo1 and Campo2 copy NUMVENTA and NUMCOMPROBANTE as they come from the reader,
                ' with no formatting.
                fila.Item("Campo1") = dar.Item("NUMVENTA")
                fila.Item("Campo2") = dar.Item("NUMCOMPROBANTE")
                ' Campo3 keeps the CHAR(10) text exactly as the server produced it in style 103,
                ' so it shows day/month/year whatever the client culture.
                fila.Item("Campo3") = dar.Item("FECCOMPROBANTE")
                ' FECCOMPROBANTE comes back as CHAR(10) in day/month/year form (style 103). The
                ' implicit conversion to Date uses the current culture, so Campo6, Campo7 and
                ' Numero5 need a day-first culture. Under a month-first culture, day and month
                ' swap, or the conversion throws for days above 12.
                fecha = dar.Item("FECCOMPROBANTE")
                ' CLIENTE joins the trimmed surname and first name with one space. Under SQL
                ' Server's default null-concatenation setting, a null in either makes the whole
                ' CLIENTE null.
                fila.Item("Campo4") = dar.Item("CLIENTE")
                fila.Item("Campo5") = dar.Item("RUC")

                ' Month name and year come from the parsed fecha, so they follow the current
                ' culture.
                fila.Item("Campo6") = Format(fecha, "MMMM")
                ' The year keeps four digits, for example 2 March of a year 20xx gives "20xx" here
                ' and "March" or its local name in Campo6.
                fila.Item("Campo7") = Format(fecha, "yyyy")
                ' Val converts the ACCION value to a number. Only 2 is told apart below; every
                ' other value, including 0 and 1, takes the Numero1 half.
                accion = Val(dar.Item("ACCION"))

                ' ACCION 2 puts the taxed base in Numero6 and sets Numero1 to 0. Every other
                ' ACCION puts it in Numero1 and sets Numero6 to 0. Within each, a nonzero
                ' FactorCambio divides converted amounts by it. A zero FactorCambio uses the
                ' invoice rate tempCotizacion2 instead.
                If accion = 2 Then

                    ' In this half, a nonzero FactorCambio is the only divisor used. COTIZACION2
                    ' and COTIZACION3 are read only when FactorCambio is 0.
                    If FactorCambio <> 0 Then

                        ' CODMONEDA is 0 when null, so invoices without a currency match
                        ' MonInforme or MonSecundaria only when those are 0. MonSecundaria
                        ' defaults to 0, so such invoices land in the secondary-currency branches.
                        If MonInforme = dar.Item("CODMONEDA") Then

                            ' Invoice currency is both report and secondary currency. The *INF
                            ' amounts, already multiplied by COTIZACION1, are divided by
                            ' FactorCambio. Example: GRAVADAS 100 at COTIZACION1 7000 gives
                            ' GRAVADASINF 700000, and FactorCambio 7000 turns it back into 100.
                            If MonSecundaria = dar.Item("CODMONEDA") Then


                                aux.Text = 0
                                ' GRAVADASINF is IMPORTEBASEIMPO times COTIZACION1. Numero6 here
                                ' is that product divided by FactorCambio, without a Math.Round
                                ' like the other columns of this branch.
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero6") = aux.Text / FactorCambio

                                ' For ACCION 2 the base stays only in Numero6. Numero1 is written
                                ' as 0 so the report shows a number, not DBNull.
                                fila.Item("Numero1") = 0

                                MontoIva10 = 0
                                MontoIva5 = 0

                                ' A null CODIVA selects the split by breakdown lines into 10% and
                                ' 5% tax. A non-null CODIVA uses the invoice header amounts and
                                ' books all tax as 10%.
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ' Runs once for every invoice row whose CODIVA is null.
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    ' indice1 is a Decimal loop variable. Rows(indice1) converts
                                    ' it to an integer index, which is exact because it only takes
                                    ' whole values from 0 upward.
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    precio = 0
                                    MontoGrav = 0
                                    MontoGravItem = 0
                                    Dim Imprimir As Boolean = False
                                    Dim cuantos As Decimal
                                    ' Count - 1 makes the loop run zero times for an invoice with
                                    ' no lines. MontoGrav, MontoIva10 and MontoIva5 then stay at
                                    ' the 0 set just above.
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    ' The loop visits each breakdown row once, from 0 to Count -
                                    ' 1, in the order DsRecorrerDescripcionMIVAMC returned them.
                                    For indice1 = 0 To cuantos

                                        precio = 0
                                        ' A line whose rate is neither 10 nor 5 keeps this 0, so
                                        ' its IMPORTE counts in no column and not in Numero4
                                        ' either.
                                        MontoGravItem = 0
                                        ' A DBNull in any of these four fields cannot be converted
                                        ' to String or Decimal. It throws, and the outer Catch
                                        ' ends the report with the rows added so far.
                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        ' porcentajeIva is a String, and comparing it with 10
                                        ' converts it to Double, so "10" and "10.00" both match. A
                                        ' line with any other rate leaves Numero2 and Numero7
                                        ' untouched.
                                        If porcentajeIva = 10 Then

                                            ' Per-line split for an invoice with no CODIVA. Base =
                                            ' IMPORTE * COTIZACION1 / COHEFICIENTE, and tax = base
                                            ' * rate / 100, both rounded to candecimales. Example:
                                            ' IMPORTE 1100, COTIZACION1 1, COHEFICIENTE 1.1, rate
                                            ' 10 gives base 1000 and tax 100.
                                            MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            ' The base is rounded on its own, not derived from the
                                            ' rounded tax. The row's tax and base can therefore
                                            ' each carry their own rounding of the same line.
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                            ' MontoIva10 is cumulative, so Numero2 is rewritten on
                                            ' every 10% line and ends with the invoice total. For
                                            ' example, line taxes 700 and 350 with FactorCambio 7
                                            ' give Numero2 100 after the first line and 150 after
                                            ' the second.
                                            aux.Text = Math.Round(MontoIva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                            ' Once either rate has appeared, the other tax column
                                            ' is set to 0 if still empty, so a row does not end
                                            ' with one tax column filled and the other DBNull. An
                                            ' invoice with no 10% or 5% line leaves both as NewRow
                                            ' created them.
                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If

                                        End If

                                        ' Both rate tests run for every line. A rate equal to 10
                                        ' cannot also equal 5, so at most one of the two blocks
                                        ' runs per line.
                                        If porcentajeIva = 5 Then

                                            ' This is the 10% formula with rate 5. For example,
                                            ' IMPORTE 2100, COTIZACION1 2 and COHEFICIENTE 1.05
                                            ' give base 4000 and tax 200.
                                            MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                            aux.Text = Math.Round(MontoIva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            ' Numero7 ends with the whole invoice's 5% tax,
                                            ' because MontoIva5 keeps growing over the lines.
                                            fila.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)

                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If

                                        End If

                                        ' MontoGrav sums the base of every line and feeds the
                                        ' Numero4 total.
                                        MontoGrav += MontoGravItem

                                    Next
                                Else
                                    ' With CODIVA set, the invoice header totals are used. All tax
                                    ' goes to Numero2 and Numero7 is 0. The header tax goes into
                                    ' MontoIva10, so the Numero4 sum below adds it to base and
                                    ' exempt.
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                    ' MontoGrav takes GRAVADASINF only for the Numero4 sum.
                                    ' Numero6 was already set from the same value before the
                                    ' CODIVA test.
                                    MontoGrav = dar.Item("GRAVADASINF")
                                    ' The header tax goes into MontoIva10 while MontoIva5 stays 0,
                                    ' so Numero4 counts the whole IMPUESTOSINF once.
                                    MontoIva10 = dar.Item("IMPUESTOSINF")
                                    fila.Item("Numero7") = 0
                                End If

                                'Exentas
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                ' EXENTASINF is IMPORTEEXENTA times COTIZACION1, so the exempt
                                ' amount goes through the same division by FactorCambio as tax and
                                ' base.
                                fila.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)

                                'Total Impuestos
                                aux.Text = MontoIva10 + MontoIva5
                                ' The base and the exempt amount are held in aux1 and aux2 so that
                                ' all three parts of the total are read back through Val in one
                                ' expression.
                                aux1.Text = MontoGrav
                                aux2.Text = dar.Item("EXENTASINF")
                                ' Val reads only a period as the decimal separator and stops at
                                ' the first character it cannot parse. The three Text values must
                                ' therefore hold numbers in that form for this sum. Example: tax
                                ' 100 + exempt 50 + base 1000 = 1150, then divided by
                                ' FactorCambio.
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' The total is rounded only once, after division. Since the parts
                                ' were rounded separately, Numero4 can differ by one unit in the
                                ' last decimal from the sum of Numero2, Numero7, Numero3 and
                                ' Numero6.
                                fila.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)
                            Else

                                ' The invoice currency is the report currency but not the
                                ' secondary one, so the header base goes in as stored, with
                                ' neither FactorCambio nor COTIZACION1 applied.
                                fila.Item("Numero6") = dar.Item("GRAVADAS")


                                fila.Item("Numero1") = 0
                                MontoIva10 = 0
                                MontoIva5 = 0
                                ' Same rule as above: a null CODIVA splits by lines, and otherwise
                                ' the header amounts are used.
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    Dim Imprimir As Boolean = False
                                    precio = 0
                                    MontoGrav = 0
                                    MontoGravItem = 0
                                    Dim cuantos As Decimal
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    For indice1 = 0 To cuantos
                                        MontoGravItem = 0

                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        If porcentajeIva = 10 Then

                                            ' In this branch, line amounts are multiplied by
                                            ' COTIZACION1 and written without dividing by
                                            ' FactorCambio. For example, IMPORTE 550, COTIZACION1
                                            ' 2 and COHEFICIENTE 1.1 give base 1000 and tax 100.
                                            MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)
                                            ' Numero2 is overwritten with the running total on
                                            ' each 10% line, so after the loop it holds the
                                            ' invoice's whole 10% tax.
                                            fila.Item("Numero2") = Math.Round(MontoIva10, candecimales)

                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If

                                        End If
                                        If porcentajeIva = 5 Then

                                            MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)
                                            ' Numero7 likewise holds the running 5% total, rounded
                                            ' to candecimales.
                                            fila.Item("Numero7") = Math.Round(MontoIva5, candecimales)

                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If

                                        End If
                                        MontoGrav += MontoGravItem
                                    Next
                                Else
                                    ' The header tax goes into Numero2 as stored and also into
                                    ' MontoIva10, so Numero4 below includes it.
                                    fila.Item("Numero2") = dar.Item("IMPUESTOS")
                                    MontoGrav = dar.Item("GRAVADAS")
                                    MontoIva10 = dar.Item("IMPUESTOS")
                                    fila.Item("Numero7") = 0
                                End If

                                ' The exempt amount is also taken unconverted, matching the base
                                ' written to Numero6 in this branch.
                                fila.Item("Numero3") = dar.Item("EXENTAS")
                                ' Same total as in the converted branches, but taken directly
                                ' because the invoice is already in the report currency.
                                fila.Item("Numero4") = MontoIva10 + MontoIva5 + dar.Item("EXENTAS") + MontoGrav

                            End If


                        Else

                            'Gravadas
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            ' Invoice in a currency other than the report's: the
                            ' COTIZACION1-converted amounts are divided by FactorCambio.
                            fila.Item("Numero6") = Math.Round(aux.Text / FactorCambio, candecimales)

                            ' The ACCION 2 rule again: the base is in Numero6, so Numero1 is 0.
                            fila.Item("Numero1") = 0

                            ' Reset for this invoice; the per-line or header path below builds
                            ' both tax totals from zero.
                            MontoIva10 = 0
                            MontoIva5 = 0

                            If IsDBNull(dar.Item("CODIVA")) Then
                                dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim indice2, indice1, indice3 As Decimal

                                indice1 = 0
                                indice2 = 0
                                indice3 = 0
                                precio = 0
                                MontoGrav = 0
                                MontoGravItem = 0
                                Dim Imprimir As Boolean = False
                                Dim cuantos As Decimal
                                cuantos = dsIva.Tables("Table").Rows.Count - 1
                                For indice1 = 0 To cuantos
                                    MontoGravItem = 0

                                    porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                    precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                    cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                    porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                    If porcentajeIva = 10 Then

                                        ' With FactorCambio, the converted line is later divided
                                        ' back. For example, IMPORTE 110, COTIZACION1 7000,
                                        ' COHEFICIENTE 1.1 and rate 10 give tax 70000, and
                                        ' FactorCambio 7000 turns that into Numero2 10.
                                        MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                        aux.Text = Math.Round(MontoIva10, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        ' Numero2 takes the running 10% total divided by
                                        ' FactorCambio each time, so the last 10% line leaves the
                                        ' invoice's full converted tax.
                                        fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                        If IsDBNull(fila.Item("Numero7")) Then
                                            fila.Item("Numero7") = 0
                                        End If

                                    End If

                                    If porcentajeIva = 5 Then

                                        MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                        aux.Text = Math.Round(MontoIva5, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        ' The 5% total is divided by FactorCambio in the same way,
                                        ' for example 35000 / 7000 gives 5.
                                        fila.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)

                                        If IsDBNull(fila.Item("Numero2")) Then
                                            fila.Item("Numero2") = 0
                                        End If

                                    End If

                                    MontoGrav += MontoGravItem

                                Next
                            Else
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                ' MontoGrav and MontoIva10 stay multiplied by COTIZACION1 here.
                                ' Numero4 divides their sum by FactorCambio only once, below.
                                MontoGrav = dar.Item("GRAVADASINF")
                                MontoIva10 = dar.Item("IMPUESTOSINF")
                                fila.Item("Numero7") = 0
                            End If

                            'Exentas
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            ' EXENTASINF divided by FactorCambio. For example, 350000 / 7000 gives
                            ' 50.
                            fila.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)

                            'Total Impuestos
                            aux.Text = MontoIva10 + MontoIva5
                            aux1.Text = MontoGrav
                            aux2.Text = dar.Item("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            ' The total uses MontoGrav from the lines when CODIVA is null, while
                            ' Numero6 in this branch always came from GRAVADASINF. The two can
                            ' differ when the lines do not add up to the header base.
                            fila.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)
                        End If
                    Else


                        ' COTIZACION2 arrives as 0 when null, and the period average COTIZACION3
                        ' replaces it. Every division by tempCotizacion2 below needs the result to
                        ' be nonzero. It stays 0 only when both the invoice rate and the period
                        ' average are 0.
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        If tempCotizacion2 = 0 Then
                            ' The lowercase name still reaches the COTIZACION3 column, because a
                            ' data reader's name lookup falls back to a case-insensitive match.
                            ' For example, a null COTIZACION2 with a period average of 6950 gives
                            ' tempCotizacion2 6950.
                            tempCotizacion2 = dar.Item("cotizacion3")
                        End If

                        ' Invoice already in the report currency, so header amounts go in
                        ' unconverted.
                        If MonInforme = dar.Item("CODMONEDA") Then


                            ' Invoice and report share a currency, so GRAVADAS goes in as stored.
                            fila.Item("Numero6") = dar.Item("GRAVADAS")


                            fila.Item("Numero1") = 0
                            MontoIva10 = 0
                            MontoIva5 = 0

                            ' Same CODIVA rule: null means the split by lines, otherwise the
                            ' header totals.
                            If IsDBNull(dar.Item("CODIVA")) Then
                                dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim indice2, indice1, indice3 As Decimal

                                indice1 = 0
                                indice2 = 0
                                indice3 = 0
                                MontoGravItem = 0
                                MontoGrav = 0
                                precio = 0
                                Dim Imprimir As Boolean = False
                                Dim cuantos As Decimal
                                cuantos = dsIva.Tables("Table").Rows.Count - 1
                                For indice1 = 0 To cuantos
                                    MontoGravItem = 0

                                    porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                    precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                    cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                    porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                    If porcentajeIva = 10 Then
                                        ' Because the invoice is already in the report currency,
                                        ' the line is split without COTIZACION1. For example,
                                        ' IMPORTE 2200, COHEFICIENTE 1.1 and rate 10 give base
                                        ' 2000 and tax 200.
                                        MontoIva10 += Math.Round(((precio / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round((precio / cohef), candecimales)

                                        fila.Item("Numero2") = Math.Round(MontoIva10, candecimales)

                                        If IsDBNull(fila.Item("Numero7")) Then
                                            fila.Item("Numero7") = 0
                                        End If

                                    End If
                                    If porcentajeIva = 5 Then
                                        ' The 5% split works the same way. For example, IMPORTE
                                        ' 1050 and COHEFICIENTE 1.05 give base 1000 and tax 50.
                                        MontoIva5 += Math.Round(((precio / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round((precio / cohef), candecimales)
                                        fila.Item("Numero7") = Math.Round(MontoIva5, candecimales)

                                        If IsDBNull(fila.Item("Numero2")) Then
                                            fila.Item("Numero2") = 0
                                        End If

                                    End If
                                    MontoGrav += MontoGravItem
                                Next
                            Else
                                fila.Item("Numero2") = dar.Item("IMPUESTOS")
                                MontoGrav = dar.Item("GRAVADAS")
                                MontoIva10 = dar.Item("IMPUESTOS")
                                fila.Item("Numero7") = 0
                            End If

                            fila.Item("Numero3") = dar.Item("EXENTAS")
                            ' For example, base 2000, tax 200 and exempt 100 give 2300, with no
                            ' rounding or division.
                            fila.Item("Numero4") = MontoIva10 + MontoIva5 + dar.Item("EXENTAS") + MontoGrav
                        Else

                            ' Invoice in the secondary currency: the COTIZACION1-converted *INF
                            ' amounts are used as they are, with no division.
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                'Gravadas
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' The secondary-currency base goes in as GRAVADASINF, neither
                                ' divided nor rounded. For example, GRAVADAS 100 at COTIZACION1
                                ' 7000 gives 700000.
                                fila.Item("Numero6") = aux.Text

                                fila.Item("Numero1") = 0

                                MontoIva10 = 0
                                MontoIva5 = 0


                                If IsDBNull(dar.Item("CODIVA")) Then
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    precio = 0
                                    MontoGravItem = 0
                                    MontoGrav = 0
                                    Dim Imprimir As Boolean = False
                                    Dim cuantos As Decimal
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    For indice1 = 0 To cuantos
                                        MontoGravItem = 0

                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        If porcentajeIva = 10 Then

                                            ' Lines are converted with COTIZACION1 and written
                                            ' without division, matching the header path of this
                                            ' branch.
                                            MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                            aux.Text = Math.Round(MontoIva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            ' Numero2 takes the running 10% total as aux holds it.
                                            fila.Item("Numero2") = aux.Text

                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If

                                        End If

                                        If porcentajeIva = 5 Then

                                            MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)
                                            aux.Text = Math.Round(MontoIva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero7") = aux.Text

                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If

                                        End If

                                        MontoGrav += MontoGravItem
                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    ' Header tax multiplied by COTIZACION1, undivided, matching
                                    ' Numero6 above.
                                    fila.Item("Numero2") = aux.Text

                                    MontoGrav = dar.Item("GRAVADASINF")
                                    MontoIva10 = dar.Item("IMPUESTOSINF")
                                    fila.Item("Numero7") = 0
                                End If

                                'Exentas
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                ' EXENTASINF also goes in undivided, so all columns of this row
                                ' stay multiplied by COTIZACION1.
                                fila.Item("Numero3") = aux.Text

                                'Total Impuestos
                                aux.Text = MontoIva10 + MontoIva5
                                aux1.Text = MontoGrav
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' For example, tax 70000, exempt 0 and base 700000 give Numero4
                                ' 770000.
                                fila.Item("Numero4") = aux.Text
                            Else

                                'Gravadas
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' Any other currency: converted amounts are divided by
                                ' tempCotizacion2. Example: GRAVADASINF 700000 with
                                ' tempCotizacion2 7000 gives 100.
                                fila.Item("Numero6") = Math.Round(aux.Text / tempCotizacion2, candecimales)

                                ' The base stays only in Numero6 for ACCION 2.
                                fila.Item("Numero1") = 0

                                MontoIva10 = 0
                                MontoIva5 = 0

                                If IsDBNull(dar.Item("CODIVA")) Then
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    precio = 0
                                    MontoGrav = 0
                                    MontoGravItem = 0
                                    Dim Imprimir As Boolean = False
                                    Dim cuantos As Decimal
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    For indice1 = 0 To cuantos
                                        MontoGravItem = 0

                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        If porcentajeIva = 10 Then

                                            MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                            aux.Text = Math.Round(MontoIva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            ' The running 10% total is converted back with
                                            ' tempCotizacion2 each time. For example, 70000 / 7000
                                            ' gives 10.
                                            fila.Item("Numero2") = Math.Round(aux.Text / tempCotizacion2, candecimales)

                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If

                                        End If

                                        If porcentajeIva = 5 Then

                                            MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                            aux.Text = Math.Round(MontoIva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            ' The 5% total is divided in the same way. For
                                            ' example, 35000 / 7000 gives 5.
                                            fila.Item("Numero7") = Math.Round(aux.Text / tempCotizacion2, candecimales)


                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If

                                        End If

                                        MontoGrav += MontoGravItem

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    ' The header tax is divided by tempCotizacion2, for example
                                    ' IMPUESTOSINF 70000 / 7000 gives 10. MontoIva10 keeps the
                                    ' undivided 70000 for the total below.
                                    fila.Item("Numero2") = Math.Round(aux.Text / tempCotizacion2, candecimales)

                                    MontoGrav = dar.Item("GRAVADASINF")
                                    MontoIva10 = dar.Item("IMPUESTOSINF")
                                    fila.Item("Numero7") = 0
                                End If

                                'Exentas
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                ' EXENTASINF divided by tempCotizacion2, which is nonzero unless
                                ' both the invoice rate and the period average are 0.
                                fila.Item("Numero3") = Math.Round(aux.Text / tempCotizacion2, candecimales)

                                'Total Impuestos
                                aux.Text = MontoIva10 + MontoIva5
                                aux1.Text = MontoGrav
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' The undivided parts are summed first and divided once. For
                                ' example, (70000 + 0 + 700000) / 7000 gives 110.
                                fila.Item("Numero4") = Math.Round(aux.Text / tempCotizacion2, candecimales)

                            End If

                        End If

                    End If


                Else


                    ' Mirrors the ACCION 2 branches, but the base goes to Numero1 and Numero6 is
                    ' 0.
                    If FactorCambio <> 0 Then

                        Dim tempCODMONEDA As Long
                        tempCODMONEDA = dar.Item("CODMONEDA")


                        ' This half repeats the currency choice of ACCION 2. The base goes into
                        ' Numero1 only after the CODIVA path has set MontoGrav.
                        If MonInforme = dar.Item("CODMONEDA") Then

                            ' Inside this branch MonInforme already equals CODMONEDA, so this is
                            ' the same test as MonSecundaria = CODMONEDA in the ACCION 2 branch.
                            If MonSecundaria = MonInforme Then


                                ' Reset before this invoice's split. Both paths below set
                                ' MontoIva10 before Numero4 reads it.
                                MontoIva10 = 0
                                MontoIva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    precio = 0
                                    MontoGrav = 0
                                    MontoGravItem = 0
                                    Dim Imprimir As Boolean = False
                                    Dim cuantos As Decimal
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    For indice1 = 0 To cuantos
                                        MontoGravItem = 0

                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        If porcentajeIva = 10 Then

                                            ' Same converted split as the ACCION 2 branch with
                                            ' FactorCambio. For example, IMPORTE 220, COTIZACION1
                                            ' 7000 and COHEFICIENTE 1.1 give base 1400000 and tax
                                            ' 140000.
                                            MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)


                                            aux.Text = Math.Round(MontoIva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            ' The running tax is divided by FactorCambio, for
                                            ' example 140000 / 7000 gives 20 in Numero2.
                                            fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If

                                        End If

                                        If porcentajeIva = 5 Then

                                            MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)


                                            aux.Text = Math.Round(MontoIva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            ' The 5% running total is divided the same way.
                                            fila.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)

                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If

                                        End If

                                        MontoGrav += MontoGravItem
                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                    fila.Item("Numero7") = 0
                                    ' MontoGrav comes from the header only when CODIVA is set. On
                                    ' the per-line path it is the sum of the line bases.
                                    MontoGrav = dar.Item("GRAVADASINF")
                                    MontoIva10 = dar.Item("IMPUESTOSINF")
                                End If

                                aux.Text = 0
                                aux.Text = MontoGrav
                                aux.TextoSQL(aux.Text)

                                ' Unlike the ACCION 2 branches, which set the base before the
                                ' CODIVA test, Numero1 is written after it. Per-line invoices
                                ' therefore get the sum of their lines here. For example,
                                ' MontoGrav 1400000 / 7000 gives 200.
                                fila.Item("Numero1") = Math.Round(aux.Text / FactorCambio, candecimales)
                                ' Numero6 is 0 because the base of a non-2 ACCION row goes only in
                                ' Numero1.
                                fila.Item("Numero6") = 0


                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)

                                'Total Impuestos

                                aux.Text = MontoIva10 + MontoIva5
                                aux1.Text = MontoGrav
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' For example, (140000 + 0 + 1400000) / 7000 gives 220.
                                fila.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)
                            Else


                                MontoIva10 = 0
                                MontoIva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    precio = 0
                                    MontoGrav = 0
                                    MontoGravItem = 0
                                    Dim Imprimir As Boolean = False
                                    Dim cuantos As Decimal
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    For indice1 = 0 To cuantos
                                        MontoGravItem = 0

                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        If porcentajeIva = 10 Then

                                            ' Lines are multiplied by COTIZACION1 and written
                                            ' undivided in this branch, where the report currency
                                            ' is not the secondary one.
                                            MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)
                                            fila.Item("Numero2") = Math.Round(MontoIva10, candecimales)

                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If

                                        End If
                                        If porcentajeIva = 5 Then

                                            MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)
                                            ' Numero7 keeps the running 5% total, rounded to
                                            ' candecimales.
                                            fila.Item("Numero7") = Math.Round(MontoIva5, candecimales)

                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If

                                        End If

                                        MontoGrav += MontoGravItem

                                    Next
                                Else
                                    ' MontoIva10 is left at 0 on this header path, which does not
                                    ' matter for Numero4 because the total below reads IMPUESTOS
                                    ' from the reader directly.
                                    fila.Item("Numero2") = dar.Item("IMPUESTOS")
                                    MontoGrav = dar.Item("GRAVADAS")
                                    fila.Item("Numero7") = 0
                                End If

                                ' Numero1 takes MontoGrav with no conversion and no further
                                ' rounding.
                                fila.Item("Numero1") = MontoGrav
                                fila.Item("Numero6") = 0
                                fila.Item("Numero3") = dar.Item("EXENTAS")
                                ' This total adds the header IMPUESTOS, not the per-line
                                ' MontoIva10 and MontoIva5, and rounds to candecimales.
                                fila.Item("Numero4") = Math.Round(dar.Item("IMPUESTOS") + dar.Item("EXENTAS") + MontoGrav, candecimales)
                            End If


                        Else


                            ' The invoice is in neither the report currency nor matched by it, so
                            ' every amount is converted through COTIZACION1 and then divided by
                            ' FactorCambio.
                            MontoIva10 = 0
                            MontoIva5 = 0
                            If IsDBNull(dar.Item("CODIVA")) Then
                                dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim indice2, indice1, indice3 As Decimal

                                indice1 = 0
                                indice2 = 0
                                indice3 = 0
                                precio = 0
                                MontoGrav = 0
                                MontoGravItem = 0
                                Dim Imprimir As Boolean = False
                                Dim cuantos As Decimal
                                cuantos = dsIva.Tables("Table").Rows.Count - 1
                                For indice1 = 0 To cuantos
                                    MontoGravItem = 0

                                    porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                    precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                    cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                    porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                    If porcentajeIva = 10 Then

                                        ' The same converted split as in the other FactorCambio
                                        ' branches.
                                        MontoIva10 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                        aux.Text = Math.Round(MontoIva10, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        ' Numero2 is the running 10% total divided by
                                        ' FactorCambio.
                                        fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                        If IsDBNull(fila.Item("Numero7")) Then
                                            fila.Item("Numero7") = 0
                                        End If

                                    End If

                                    If porcentajeIva = 5 Then

                                        MontoIva5 += Math.Round((((precio * dar.Item("COTIZACION1")) / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round(((precio * dar.Item("COTIZACION1")) / cohef), candecimales)

                                        aux.Text = Math.Round(MontoIva5, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        fila.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)

                                        If IsDBNull(fila.Item("Numero2")) Then
                                            fila.Item("Numero2") = 0
                                        End If

                                    End If

                                    MontoGrav += MontoGravItem

                                Next
                            Else
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)

                                ' Both stay multiplied by COTIZACION1 until the divisions for
                                ' Numero1 and Numero4 below.
                                MontoGrav = dar.Item("GRAVADASINF")
                                MontoIva10 = dar.Item("IMPUESTOSINF")
                                fila.Item("Numero7") = 0
                            End If

                            aux.Text = 0
                            aux.Text = MontoGrav
                            aux.TextoSQL(aux.Text)
                            ' The base is MontoGrav divided by FactorCambio, so per-line invoices
                            ' use their line sum here too.
                            fila.Item("Numero1") = Math.Round(aux.Text / FactorCambio, candecimales)
                            fila.Item("Numero6") = 0

                            'Exentas
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            fila.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)

                            'Total Impuestos
                            aux.Text = MontoIva10 + MontoIva5
                            aux1.Text = MontoGrav
                            aux2.Text = dar.Item("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            ' One division of the whole sum. For example, (7000 + 3500 + 70000) /
                            ' 3500 gives 23.
                            fila.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)

                        End If

                    Else

                        Dim tempCODMONEDA As Long
                        tempCODMONEDA = dar.Item("CODMONEDA")


                        ' The same fallback as in the ACCION 2 half: a zero invoice rate is
                        ' replaced by the period average COTIZACION3 before any division below.
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar.Item("cotizacion3")
                        End If



                        ' An invoice in the report currency keeps its amounts as stored.
                        If (MonInforme = dar.Item("CODMONEDA")) Then


                            MontoIva10 = 0
                            MontoIva5 = 0
                            If IsDBNull(dar.Item("CODIVA")) Then
                                dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim indice2, indice1, indice3 As Decimal

                                indice1 = 0
                                indice2 = 0
                                indice3 = 0
                                precio = 0
                                MontoGrav = 0
                                MontoGravItem = 0
                                Dim Imprimir As Boolean = False
                                Dim cuantos As Decimal
                                cuantos = dsIva.Tables("Table").Rows.Count - 1
                                For indice1 = 0 To cuantos
                                    MontoGravItem = 0

                                    porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                    precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                    cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                    porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                    If porcentajeIva = 10 Then

                                        ' Invoice and report share a currency and there is no
                                        ' FactorCambio, so lines are split without any COTIZACION1
                                        ' factor.
                                        MontoIva10 += Math.Round(((precio / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round((precio / cohef), candecimales)

                                        ' Numero2 keeps the running 10% total of the invoice.
                                        fila.Item("Numero2") = Math.Round(MontoIva10, candecimales)
                                        If IsDBNull(fila.Item("Numero7")) Then
                                            fila.Item("Numero7") = 0
                                        End If


                                    End If
                                    If porcentajeIva = 5 Then
                                        ' The 5% line split without conversion. For example,
                                        ' IMPORTE 525 and COHEFICIENTE 1.05 give base 500 and tax
                                        ' 25.
                                        MontoIva5 += Math.Round(((precio / cohef) * porcIva) / 100, candecimales)
                                        MontoGravItem = Math.Round((precio / cohef), candecimales)

                                        fila.Item("Numero7") = Math.Round(MontoIva5, candecimales)
                                        If IsDBNull(fila.Item("Numero2")) Then
                                            fila.Item("Numero2") = 0
                                        End If
                                    End If


                                    MontoGrav += MontoGravItem
                                Next
                            Else
                                fila.Item("Numero2") = dar.Item("IMPUESTOS")
                                MontoGrav = dar.Item("GRAVADAS")
                                ' Header tax in MontoIva10 lets Numero4 include it.
                                MontoIva10 = dar.Item("IMPUESTOS")
                                fila.Item("Numero7") = 0
                            End If

                            ' Numero1 takes MontoGrav as stored, with no rounding or conversion.
                            fila.Item("Numero1") = MontoGrav
                            fila.Item("Numero6") = 0
                            fila.Item("Numero3") = dar.Item("EXENTAS")
                            ' For example, base 2000, tax 200 and exempt 50 give 2250.
                            fila.Item("Numero4") = MontoIva10 + MontoIva5 + dar.Item("EXENTAS") + MontoGrav

                        Else

                            ' Secondary currency without FactorCambio: amounts are converted with
                            ' COTIZACION1 and never divided.
                            If MonSecundaria = dar.Item("CODMONEDA") Then


                                MontoIva10 = 0
                                MontoIva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    precio = 0
                                    MontoGrav = 0
                                    MontoGravItem = 0
                                    Dim Imprimir As Boolean = False
                                    Dim cuantos As Decimal
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    For indice1 = 0 To cuantos
                                        MontoGravItem = 0

                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        If porcentajeIva = 10 Then

                                            ' Secondary-currency lines are rounded to a fixed 2
                                            ' decimals, not candecimales, and then multiplied by
                                            ' COTIZACION1 with no further rounding. Example:
                                            ' IMPORTE 110, COHEFICIENTE 1.1, rate 10 gives 100.00
                                            ' and 10.00. At COTIZACION1 7000 that becomes base
                                            ' 700000 and tax 70000.
                                            montoiva = Math.Round(((precio / cohef) * porcIva) / 100, 2)
                                            MontoGravItem = Math.Round((precio / cohef), 2)

                                            ' CType brings the late-bound product back to Decimal
                                            ' before it is added to the running total. The
                                            ' product's own type follows the COTIZACION1 column.
                                            MontoIva10 += CType(montoiva * dar.Item("COTIZACION1"), Decimal)
                                            MontoGravItem = CType(MontoGravItem * dar.Item("COTIZACION1"), Decimal)


                                            aux.Text = MontoIva10
                                            aux.TextoSQL(aux.Text)
                                            ' Numero2 holds the running converted 10% total, not
                                            ' divided by tempCotizacion2.
                                            fila.Item("Numero2") = aux.Text

                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If


                                        End If

                                        If porcentajeIva = 5 Then

                                            montoiva = Math.Round(((precio / cohef) * porcIva) / 100, 2)
                                            MontoGravItem = Math.Round((precio / cohef), 2)

                                            ' For example, IMPORTE 105, COHEFICIENTE 1.05 and rate
                                            ' 5 give 5.00, and at COTIZACION1 7000 that becomes
                                            ' tax 35000.
                                            MontoIva5 += CType(montoiva * dar.Item("COTIZACION1"), Decimal)
                                            MontoGravItem = CType(MontoGravItem * dar.Item("COTIZACION1"), Decimal)

                                            aux.Text = MontoIva5
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero7") = aux.Text

                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If


                                        End If

                                        MontoGrav += MontoGravItem

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    ' Header tax converted by COTIZACION1 and left undivided.
                                    fila.Item("Numero2") = aux.Text

                                    MontoGrav = dar.Item("GRAVADASINF")
                                    MontoIva10 = dar.Item("IMPUESTOSINF")
                                    fila.Item("Numero7") = 0
                                End If

                                aux.Text = 0
                                aux.Text = MontoGrav
                                aux.TextoSQL(aux.Text)
                                ' Numero1 takes the converted base without Math.Round.
                                fila.Item("Numero1") = aux.Text
                                fila.Item("Numero6") = 0


                                'Exentas
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                ' EXENTASINF goes in undivided like the other columns of this
                                ' branch.
                                fila.Item("Numero3") = aux.Text

                                'Total Impuestos
                                aux.Text = MontoIva10 + MontoIva5
                                aux1.Text = MontoGrav
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' Only in this branch does the summed total pass through TextoSQL
                                ' again before it is written to Numero4.
                                aux.TextoSQL(aux.Text)
                                ' For example, tax 70000, exempt 35000 and base 700000 give
                                ' 805000.
                                fila.Item("Numero4") = aux.Text

                            Else

                                ' Any other currency without FactorCambio: amounts are divided by
                                ' tempCotizacion2.
                                MontoIva10 = 0
                                MontoIva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    dsIva = ClsLibro.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim indice2, indice1, indice3 As Decimal

                                    indice1 = 0
                                    indice2 = 0
                                    indice3 = 0
                                    precio = 0
                                    MontoGrav = 0
                                    MontoGravItem = 0
                                    Dim Imprimir As Boolean = False
                                    Dim cuantos As Decimal
                                    cuantos = dsIva.Tables("Table").Rows.Count - 1
                                    For indice1 = 0 To cuantos
                                        MontoGravItem = 0

                                        porcentajeIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")
                                        precio = dsIva.Tables("Table").Rows(indice1).Item("IMPORTE")
                                        cohef = dsIva.Tables("Table").Rows(indice1).Item("COHEFICIENTE")
                                        porcIva = dsIva.Tables("Table").Rows(indice1).Item("PORCENTAJEIVA")

                                        If porcentajeIva = 10 Then

                                            ' For other currencies each line is divided by
                                            ' tempCotizacion2 before the coefficient, with no
                                            ' COTIZACION1 factor. Example: IMPORTE 7700,
                                            ' tempCotizacion2 7000, COHEFICIENTE 1.1, rate 10
                                            ' gives base 1 and tax 0.1.
                                            MontoIva10 += Math.Round((((precio / tempCotizacion2) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio / tempCotizacion2) / cohef), candecimales)


                                            ' No final Math.Round is needed: each added term was
                                            ' already rounded to candecimales, so the sum carries
                                            ' no more decimals than that.
                                            aux.Text = MontoIva10
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero2") = aux.Text

                                            If IsDBNull(fila.Item("Numero7")) Then
                                                fila.Item("Numero7") = 0
                                            End If

                                        End If

                                        If porcentajeIva = 5 Then

                                            ' For example, IMPORTE 7350, tempCotizacion2 7000,
                                            ' COHEFICIENTE 1.05 and rate 5 give 7350 / 7000 =
                                            ' 1.05, then base 1 and tax 0.05.
                                            MontoIva5 += Math.Round((((precio / tempCotizacion2) / cohef) * porcIva) / 100, candecimales)
                                            MontoGravItem = Math.Round(((precio / tempCotizacion2) / cohef), candecimales)

                                            aux.Text = Math.Round(MontoIva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            ' Numero7 holds the invoice's 5% total in the divided
                                            ' amounts.
                                            fila.Item("Numero7") = aux.Text


                                            If IsDBNull(fila.Item("Numero2")) Then
                                                fila.Item("Numero2") = 0
                                            End If

                                        End If

                                        MontoGrav += MontoGravItem

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    ' For example, IMPORTEIVA 10 at COTIZACION1 7000 gives
                                    ' IMPUESTOSINF 70000, and tempCotizacion2 7000 brings it back
                                    ' to 10.
                                    fila.Item("Numero2") = Math.Round(aux.Text / tempCotizacion2, candecimales)

                                    ' CDec makes the division Decimal. Unlike the other header
                                    ' paths, MontoGrav and MontoIva10 are converted here, because
                                    ' this branch has no final division.
                                    MontoGrav = Math.Round(CDec(dar.Item("GRAVADASINF")) / tempCotizacion2, candecimales)
                                    MontoIva10 = Math.Round(CDec(dar.Item("IMPUESTOSINF")) / tempCotizacion2, candecimales)
                                    fila.Item("Numero7") = 0
                                End If
                                aux1.Text = 0
                                aux1.Text = MontoGrav


                                Dim totalGenera1 As Decimal
                                ' totalGenera1 is the base already divided, as written to Numero1.
                                totalGenera1 = MontoGrav
                                ' Numero1 gets MontoGrav as it stands. On the per-line path it is
                                ' already divided by tempCotizacion2. On the CODIVA path it is
                                ' GRAVADASINF divided by tempCotizacion2.
                                fila.Item("Numero1") = aux1.Text
                                fila.Item("Numero6") = 0


                                Dim totalGenera3 As Decimal
                                ' The exempt amount starts as EXENTASINF and is divided on the
                                ' next step.
                                totalGenera3 = dar.Item("EXENTASINF")
                                ' The exempt amount is EXENTASINF divided by tempCotizacion2 and
                                ' rounded to candecimales.
                                totalGenera3 = (Math.Round(totalGenera3 / tempCotizacion2, candecimales))
                                fila.Item("Numero3") = totalGenera3


                                aux.Text = MontoIva10 + MontoIva5
                                Dim totGenera3 As Decimal
                                ' totGenera3 is the converted tax. The three parts of Numero4 are
                                ' already divided, so the total is a plain sum, for example 100 +
                                ' 5 + 10 gives 115.
                                totGenera3 = MontoIva10 + MontoIva5

                                ' Row total is base + exempt + 10% tax + 5% tax.
                                fila.Item("Numero4") = totalGenera1 + totalGenera3 + totGenera3
                            End If

                        End If

                    End If

                End If



                ' Only ACCION 1 and 2 rows can get the "*" marker, and only when
                ' Mostrar_Marca_No_Generar is set.
                If accion = 1 Or accion = 2 Then
                    ' Filtro_No_Generar 2 keeps only ACCION 1 and 2, so every row then gets the
                    ' marker. With 3, no row does.
                    If Mostrar_Marca_No_Generar Then
                        fila.Item("Campo15") = "*"
                    End If

                End If
                ' Numero5 takes the month as two digits, for example 03.
                fila.Item("Numero5") = Format(fecha, "MM")
                ' Every Detalle row carries 1 here, whatever its ACCION or currency.
                fila.Item("Campo20") = 1

                ' Rows.Add enforces any constraints the XML schema sets on Detalle. A violation
                ' throws into the outer Catch, and this row is left out.
                ds.Tables("Detalle").Rows.Add(fila)

            End While


            ' The header row is created here but added only after the header query. One Cabecera
            ' row is therefore added per call that reaches the end, even when the query returns
            ' nothing.
            fila = ds.Tables("Cabecera").NewRow

            ' A SqlConnection allows only one open reader unless MARS is enabled, so dar must be
            ' closed before the header command runs on cnn.
            dar.Close()

            ' sql is reused for the second query, starting from an empty string.
            sql = ""
            ' The join keeps the company only when it has a conparametro row. ISNULL and RTRIM
            ' make every selected column arrive as a trimmed string, never DBNull.
            sql = " SELECT 							                                " & vbCrLf & _
                  " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA,	        " & vbCrLf & _
                  " RTRIM(isnull(e.nomcontribuyente,   '')) 		AS NOMCONTRIBUYENTE,	" & vbCrLf & _
                  " RTRIM(isnull(e.ruccontribuyente,   '')) 		AS RUCCONTRIBUYENTE, 	" & vbCrLf & _
                  " RTRIM(isnull(e.nomrepresentante,   '')) 		AS NOMREPRESENTANTE, 	" & vbCrLf & _
                  " RTRIM(isnull(e.rucrepresentante,   ''))		AS RUCREPRESENTANTE, 	" & vbCrLf & _
                  " RTRIM(isnull(c.nomcontador,        '')) 		AS NOMCONTADOR,    	    " & vbCrLf & _
                  " RTRIM(isnull(c.ruccontador,        '')) 		AS RUCONTADOR,     	    " & vbCrLf & _
                  " RTRIM(isnull(c.formularionro,      '')) 		AS FORMULARIONRO,   	" & vbCrLf & _
                  " RTRIM(isnull(c.nroorden2,          ''))    	AS NROORDEN,		    " & vbCrLf & _
                  " RTRIM(isnull(c.inicio,		     ''))	    AS INICIO,		        " & vbCrLf & _
                  " RTRIM(isnull(c.fin,		         ''))       AS FIN   			    " & vbCrLf & _
                  " FROM empresa e, conparametro c                      			        " & vbCrLf & _
                  " WHERE e.codempresa =  c.codempresa               				        " & vbCrLf & _
                  " AND e.codempresa = " & EmpCodigo & "						            "

            ' Errors in the header read are swallowed, so the header row is still added with
            ' whatever was filled.
            Try


                ' The header command replaces the class field cmd. It carries no parameters, since
                ' EmpCodigo enters the text as digits.
                cmd = New SqlClient.SqlCommand(sql, cnn)
                ' dar now points at the header reader, so the outer Catch closes this one if a
                ' later step fails.
                dar = cmd.ExecuteReader
                Try
                    ' If several conparametro rows match, the last one read wins. With none,
                    ' Campo1, Campo2 and Numero15 stay unset. Only NOMCONTRIBUYENTE and
                    ' RUCCONTRIBUYENTE are used.
                    While dar.Read
                        fila.Item("Campo1") = dar.Item("NOMCONTRIBUYENTE")
                        fila.Item("Campo2") = dar.Item("RUCCONTRIBUYENTE")

                        ' A zero or non-numeric title size becomes 14.
                        If Val(Tamano_Titulo) = 0 Then
                            Tamano_Titulo = 14
                        End If

                        ' Val stops at the first character it cannot read, so "16pt" gives 16 and
                        ' "14" gives 14.
                        fila.Item("Numero15") = Val(Tamano_Titulo)
                    End While
                    ' If reading throws, this Close is skipped. Both Catch blocks swallow the
                    ' error, so the steps after them still run.
                    dar.Close()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try

            ' Numero10 carries the inverse of MostrarCabecera.
            If MostrarCabecera = False Then
                ' For example, MostrarCabecera True stores 0 and False stores 1.
                fila.Item("Numero10") = 1
            Else
                fila.Item("Numero10") = 0
            End If

            ' Both queries share cnn, which is closed here after the header read.
            cnn.Close()
            ' ser.Cerrar receives the connection after cnn.Close has run on it.
            ser.Cerrar(cnn)

            ' The Cabecera row is added after the connection is closed, so a failed header read
            ' still leaves one row with Numero10 set.
            ds.Tables("Cabecera").Rows.Add(fila)

        Catch ex As Exception
            ' Any error shows the full exception text and falls through to return ds with the rows
            ' added so far. The Cabecera row is absent if the error came before it was added.
            If dar IsNot Nothing AndAlso Not dar.IsClosed Then dar.Close()
            ' Closing the reader first and then the connection leaves neither open after an error.
            If cnn IsNot Nothing Then cnn.Close()
            ' MsgBox is modal, so the function returns ds only after the user dismisses the
            ' message.
            MsgBox(ex.ToString)
        End Try

        ' ds was replaced with a new DataSet before the Try, so the value returned here is never
        ' Nothing.
        Return ds

    End Function

End Class
