Imports System.Data.SqlClient

Partial Public Class Informes
    ''' <summary>
    ''' Builds the sales ledger DataSet for EmpCodigo between Fecha_Desde and Fecha_Hasta. The
    ''' result has one Detalle row per voucher and one Cabecera row with the taxpayer's name, RUC
    ''' and title size. Amounts are rounded to candecimales and converted according to FactorCambio,
    ''' MonInforme and MonSecundaria. The returned object is the class-level ds.
    ''' </summary>
    Public Function InfLibroVentasMIMC(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
        ByVal SucDescripcion As String, ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer, _
        ByVal MostrarCabecera As Boolean, ByVal Filtro_No_Generar As Integer, ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal candecimales As Integer, _
        Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, _
        Optional ByVal MonSecundaria As Integer = 0) As DataSet
        ' obj1 is where the VAT detail for each voucher comes from. Every branch that finds CODIVA
        ' null calls its DsRecorrerDescripcionMIVAMC with the voucher's CODCONVENTAS, then reads
        ' the table named "Table" from the result. One instance serves every pass of the loop, so
        ' nothing about it is rebuilt per voucher.
        Dim obj1 As SentLibroVentas.LibroVenta
        obj1 = New SentLibroVentas.LibroVenta
        Dim obj As Funcion.Funcion
        obj = New Funcion.Funcion
        Dim dt As DataSet
        ' tempCotizacion2 is a Double, and only the two FactorCambio 0 branches fill it. They set
        ' it once per voucher, with COTIZACION2 or the COTIZACION3 average, before any division by
        ' it. The FactorCambio branches never read it, so a value left from an earlier voucher
        ' cannot reach their results.
        Dim tempCotizacion2 As Double
        Try
            ' dt starts as an empty DataSet. DsRecorrerDescripcionMIVAMC replaces it for each
            ' voucher whose CODIVA is null. Vouchers that carry a CODIVA leave it untouched and
            ' never read it, so a stale detail table is never used for them.
            dt = New DataSet
        Catch ex As Exception
        End Try
        'Datos del cliente
        ds.Dispose()
        ' ds is a class field. Each call disposes the DataSet that the previous call returned and
        ' builds a new one, so an earlier result is disposed when this runs again.
        ds = New DataSet
        ' The XML at Direccion must define the Detalle and Cabecera tables with the Campo and
        ' Numero columns written below. A missing table makes Tables(...) return Nothing, and the
        ' first NewRow throws.
        ds.ReadXml(Direccion)
        ' The connection opened here serves both queries and is closed at the end of the outer
        ' Try, or in its Catch after an error.
        ser = New BD.ABD
        ' ser, cnn, sql, cmd, dar, ds, aux, aux1 and aux2 are not declared in this method, so they
        ' live outside it and are shared with any other code that uses them. Two calls on the same
        ' instance must not overlap. If they did, each would overwrite the other's command,
        ' reader, connection and result.
        cnn = ser.Abrir
        'fin
        Dim vGravadaTotal As Decimal = 0
        ' These are declared once for the whole loop. Each of the amount leaves below resets or
        ' assigns vGravadaTotal before reading it for a voucher, so the base written for one
        ' voucher never includes another voucher's base.
        Dim vGravada As Decimal = 0
        Dim vImporteIva As Decimal = 0
        ' vImpuesto10 and vImpuesto5 are reset before each voucher. They feed Numero4 in the
        ' leaves that add the split taxes.
        Dim vImpuesto10, vImpuesto5, vCohe, vPorcentaje As Decimal
        ' row is reused. It holds one new Detalle row per pass through the loop, and after the
        ' loop it holds the single Cabecera row that receives the company name, RUC and flags.
        Dim row As DataRow
        Dim Cod_Moneda As Long

        ' aux, aux1 and aux2 are shared class members. Their decimals are set once before the
        ' loop, and their Text is overwritten for every voucher.
        aux.TxtMonedaDecimales = CStr(candecimales)
        aux1.TxtMonedaDecimales = CStr(candecimales)
        aux2.TxtMonedaDecimales = CStr(candecimales)

        Try
            sql = ("")
            ' The *INF columns come back as text from STR(value, 15, 3): right-aligned in 15
            ' characters with three decimals. For example, 1234.5 becomes "       1234.500".
            ' EXENTASINF uses 0 decimals. A value too wide for 15 characters comes back as
            ' asterisks. The *INF products multiply by COTIZACION1 with the same default of 1
            ' for a null rate as the COTIZACION1 column. CAST AS FLOAT
            ' keeps the decimals of COTIZACION2 and COTIZACION3. COTIZACION3 is the average COTIZACION2 over all of the company's vouchers
            ' in the date range. It ignores the Nulo, ACCION, cost centre and branch filters added
            ' below, and it is 0 when no voucher in the range has a COTIZACION2.
            sql = (" SELECT COM.NUMCOMPROBANTE, ISNULL(COM.COTIZACION1,1) AS COTIZACION1, " & vbCrLf & _
             " ISNULL (CAST (COM.COTIZACION2 AS FLOAT),0) AS COTIZACION2, COM.ANULADO, " & vbCrLf & _
             " ISNULL (COM.CODMONEDA,0) AS CODMONEDA, CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONVENTAS,COM.CODIVA, COM.NUMVENTA, " & vbCrLf & _
             " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS CLIENTE, PRO.RUC, " & vbCrLf & _
             " COM.IMPORTEBASEIMPO AS GRAVADAS, COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEEXENTA  AS EXENTAS, " & vbCrLf & _
             " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, COM.ACCION , " & vbCrLf & _
             " ISNULL (STR ((COM.IMPORTEBASEIMPO * ISNULL(COM.COTIZACION1,1)),15,3),0) AS GRAVADASINF, " & vbCrLf & _
             " ISNULL(STR((COM.IMPORTEIVA * ISNULL(COM.COTIZACION1,1)),15,3),0) AS IMPUESTOSINF, " & vbCrLf & _
             " ISNULL (STR ((((ISNULL(COM.COTIZACION1,1) * COM.IMPORTEBASEIMPO) + (ISNULL(COM.COTIZACION1,1) * COM.IMPORTEIVA) + (COM.IMPORTEEXENTA * ISNULL(COM.COTIZACION1,1)))),15,3),0) AS TOTALINF, " & vbCrLf & _
             " ISNULL (STR ((COM.IMPORTEEXENTA * ISNULL(COM.COTIZACION1,1)),15,0),0)  AS EXENTASINF, " & vbCrLf & _
             " CAST (ISNULL ((SELECT AVG (COM.COTIZACION2) " & vbCrLf & _
             " FROM CONVENTAS COM, CLIENTES PRO " & vbCrLf & _
             " WHERE COM.CODEMPRESA = " & EmpCodigo & "  AND PRO.CODCLIENTE = COM.CODCLIENTE " & vbCrLf & _
             " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
             " (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
             " (CAST(@FechaHasta AS DATETIME))),0)AS FLOAT) AS COTIZACION3 " & vbCrLf & _
             " FROM CONVENTAS COM, CLIENTES PRO " & vbCrLf & _
             " WHERE COM.CODEMPRESA = " & EmpCodigo & "  AND PRO.CODCLIENTE = COM.CODCLIENTE ")
            ' Nulo 1 keeps vouchers that have a CODASIENTO, and 2 keeps those without one. Any
            ' other value keeps both.
            Select Case Nulo
                Case 1
                    sql = (sql & " AND COM.CODASIENTO IS NOT NULL ")
                Case 2
                    sql = (sql & " AND COM.CODASIENTO IS NULL ")
            End Select
            ' Filtro_No_Generar 2 keeps ACCION 1 or 2, and 3 keeps ACCION 0. Any other value keeps
            ' all rows.
            Select Case Filtro_No_Generar
                Case 2
                    sql = (sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )")
                Case 3
                    sql = (sql & " AND COM.ACCION = 0 ")
            End Select

            ' The cost centre range applies only when both bounds are nonzero. A 0 in either bound
            ' drops this filter. BETWEEN includes both ends.
            If Not (Desde_Centro_De_Costos = 0) And Not (Hasta_Centro_De_Costos = 0) Then
                ' For example, bounds 5 and 9 append " AND COM.CODCENTRO between 5 AND 9". The
                ' bounds are Longs written straight into the command text. A Desde above its Hasta
                ' makes BETWEEN match nothing, so the ledger comes back with no Detalle rows.
                sql = sql & " AND COM.CODCENTRO between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If

            ' Same rule as the cost centre range: a 0 in either bound drops the branch filter.
            If Not (Desde_Sucursal = 0) And Not (Hasta_Sucursal = 0) Then
                sql = sql & " AND COM.CODSUCURSAL between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If
            ' The date parameters are strings cast to DATETIME by the server, so the session's
            ' date format decides how they are read. BETWEEN includes both ends. The ORDER BY
            ' (date, then voucher number) sets the order of the Detalle rows.
            sql = (sql & " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
            "(CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
            "(CAST(@FechaHasta AS DATETIME)) " & vbCrLf & _
            " ORDER BY CONVERT(DATETIME, COM.FECCOMPROBANTE, 103), COM.NUMCOMPROBANTE ")

            ' EmpCodigo and the numeric range bounds are part of the command text, and the two
            ' dates go through parameters. Each date parameter appears twice, in the main filter
            ' and in the COTIZACION3 subquery, and one value serves both, so the average rate
            ' always covers the same date range as the listed vouchers.
            cmd = New SqlCommand(sql, cnn)
            ' A Nothing date is sent as "", which SQL Server casts to 1900-01-01, so that bound
            ' becomes 1900-01-01.
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
            ' A CommandTimeout of 0 lets the command wait without limit.
            cmd.CommandTimeout = 0
            ' ExecuteReader returns a forward-only reader over the filtered vouchers. Each Read
            ' moves to the next voucher in ORDER BY sequence, and every dar.Item below reads the
            ' current one.
            dar = cmd.ExecuteReader
            vImpuesto10 = 0
            vImpuesto5 = 0
            Dim fecha1 As Date
            ' mes holds the voucher's ACCION value as an Integer. It chooses the ACCION 2 branch
            ' below, and after the amount branches it decides whether the "*" mark is written.
            Dim mes As Integer
            ' One Detalle row is added per voucher, in query order.
            While dar.Read
                'Para cada registro de la primera tabla

                row = ds.Tables("Detalle").NewRow
                ' Campo1 to Campo7 hold the voucher's identifying text. The amount columns
                ' Numero1, Numero2, Numero3, Numero4, Numero6 and Numero7 are filled by one of
                ' twelve leaves below, chosen by ACCION, FactorCambio, MonInforme and
                ' MonSecundaria.
                row.Item("Campo1") = dar.Item("NUMVENTA")
                row.Item("Campo2") = dar.Item("NUMCOMPROBANTE")
                row.Item("Campo3") = dar.Item("FECCOMPROBANTE")
                ' FECCOMPROBANTE arrives as "dd/mm/yyyy" text (style 103). Assigning it to a Date
                ' parses it with the current culture. The month and year written below are right
                ' only under a day-first culture, and a day above 12 fails to convert under a
                ' month-first one.
                fecha1 = dar.Item("FECCOMPROBANTE")
                row.Item("Campo4") = dar.Item("CLIENTE")
                row.Item("Campo5") = dar.Item("RUC")
                ' The month name follows the current culture.
                row.Item("Campo6") = Format(fecha1, "MMMM")
                ' Campo7 takes the year as four digits from the same parsed fecha1. Campo6, Campo7
                ' and Numero5 all depend on that one conversion of the date text.
                row.Item("Campo7") = Format(fecha1, "yyyy")
                ' Val turns ACCION into a number. A stored 2 gives 2 and selects the first branch,
                ' and every other value, including 0 and 1, takes the Else branch further down.
                mes = Val(dar.Item("ACCION"))
                ' ACCION 2 rows put the taxable base in Numero6 and set Numero1 to 0. All other
                ' rows do the reverse. Inside each, FactorCambio <> 0 divides amounts by
                ' FactorCambio. FactorCambio = 0 divides by the voucher's own rate
                ' (tempCotizacion2) or writes amounts as stored, depending on how CODMONEDA
                ' compares with MonInforme and MonSecundaria. The VAT split is repeated in every
                ' leaf, so a change to it has to be made in each copy.
                If mes = 2 Then
                    ' FactorCambio is an Integer, so only whole conversion factors can be passed.
                    ' When it is nonzero it is the single divisor for every converted amount in
                    ' this branch, and the voucher's own COTIZACION2 and the COTIZACION3 average
                    ' are not consulted.
                    If FactorCambio <> 0 Then
                        ' When the voucher currency is both MonInforme and MonSecundaria, the
                        ' COTIZACION1 amounts are divided by FactorCambio. When it is MonInforme
                        ' only, header amounts are written as stored.
                        If MonInforme = dar.Item("CODMONEDA") Then
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                aux.Text = 0
                                ' aux takes the padded STR text of GRAVADASINF, and TextoSQL is
                                ' then called on that same text before aux.Text is divided. The
                                ' *INF columns already include COTIZACION1, so the division by
                                ' FactorCambio is the only further step.
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' For example, GRAVADASINF "     700000.000" with FactorCambio
                                ' 7000 gives 100.
                                row.Item("Numero6") = aux.Text / FactorCambio
                                row.Item("Numero1") = 0

                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                ' A null CODIVA means the VAT is split by rate from the voucher's
                                ' detail rows. Otherwise the header tax goes entirely into the 10%
                                ' column Numero2, and Numero7 is 0.
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    ' The result is read from its table named "Table", one row per
                                    ' VAT line, with PORCENTAJEIVA, IMPORTE and COHEFICIENTE. dt is
                                    ' replaced for every voucher that takes this path.
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    ' i is a Decimal loop counter, and Rows(i) converts it to an
                                    ' Integer index. The loop runs once per detail row, from 0 to
                                    ' Count - 1, in the order the detail table returns them.
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    ' These resets start the voucher's sums at zero. Without them,
                                    ' the base and VAT of the previous voucher that took this path
                                    ' would be carried into this voucher's columns.
                                    vImporteIva = 0
                                    vGravadaTotal = 0
                                    vGravada = 0
                                    Dim vMsg As Boolean = False
                                    ' A voucher with no detail rows gets 0 in both tax columns,
                                    ' and its vGravadaTotal stays 0.
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            ' Clearing vGravada for each detail row means a row at
                                            ' a rate other than 10 or 5 adds 0 to vGravadaTotal.
                                            ' It does not repeat the base of the row before it.
                                            vGravada = 0
                                            vImporteIva = 0
                                            ' PORCENTAJEIVA is held as a String. Comparing it with
                                            ' 10 or 5 converts it to a number, so "10.00" also
                                            ' matches. A detail row at any other rate writes
                                            ' neither tax column.
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            ' IMPORTE, COHEFICIENTE and PORCENTAJEIVA are
                                            ' converted to Decimal as they are assigned. A DBNull
                                            ' in any of them fails that conversion and jumps to
                                            ' the outer Catch, so this voucher and every later one
                                            ' are left out of Detalle.
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            ' PORCENTAJEIVA is read twice: as text for the rate
                                            ' tests and as a Decimal for the formula. A stored 10
                                            ' therefore both selects the 10% case and multiplies
                                            ' as 10.
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                ' Base = IMPORTE × COTIZACION1 / COHEFICIENTE, and
                                                ' tax = base × rate / 100. For example, IMPORTE
                                                ' 11000, COTIZACION1 1, COHEFICIENTE 1.1 and rate 10
                                                ' give a base of 10000 and a tax of 1000. A
                                                ' COHEFICIENTE of 0 divides by zero. Math.Round
                                                ' defaults to banker's rounding, so with
                                                ' candecimales 0 a tax of 1002.5 becomes 1002.
                                                ' candecimales must be within what Math.Round
                                                ' accepts (0 to 15 for Double, 0 to 28 for Decimal),
                                                ' or it throws.
                                                vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                ' The base is rounded on its own, not derived from
                                                ' the rounded tax. For example, IMPORTE 10,
                                                ' COTIZACION1 1, COHEFICIENTE 1.1 and candecimales 0
                                                ' give a base of 9.0909, rounded to 9, and a tax of
                                                ' 0.909, rounded to 1.
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                ' vImpuesto10 is a running sum over this voucher's
                                                ' 10% rows, and each row's share is rounded before
                                                ' it is added. Numero2 is rewritten on every 10%
                                                ' row, so it ends with the whole voucher's 10% tax.
                                                aux.Text = Math.Round(vImpuesto10, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                ' The rounded running tax is divided by FactorCambio
                                                ' and rounded again. For example, a 10% tax of 70000
                                                ' with FactorCambio 7000 writes 10.
                                                row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                                ' Numero7 is set to 0 only while it is still DBNull.
                                                ' A voucher with only 10% rows shows 0 in the 5%
                                                ' column instead of a blank, and a 5% value already
                                                ' written is kept.
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuestos al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                ' Same formula at 5%. For example, IMPORTE 10500,
                                                ' COTIZACION1 1 and COHEFICIENTE 1.05 give a base of
                                                ' 10000 and a tax of 500, and Numero7 is then
                                                ' rewritten with the running vImpuesto5.
                                                vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto5, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)
                                                ' This mirrors the 10% rule: Numero2 becomes 0 only
                                                ' if no 10% row has written it yet. A voucher with
                                                ' only 5% rows shows 0 in the 10% column rather than
                                                ' a blank.
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            ' vGravadaTotal sums the base over the detail rows and
                                            ' becomes the taxable total written for the voucher.
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    Else
                                        ' With no detail rows, both tax columns are 0 and
                                        ' vGravadaTotal stays 0. The Numero4 sum below is then the
                                        ' exempt amount alone, divided by FactorCambio.
                                        row.Item("Numero2") = 0
                                        row.Item("Numero7") = 0
                                    End If
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                    ' GRAVADASINF is STR text with a period as the decimal mark,
                                    ' which Val reads whatever the culture.
                                    vGravadaTotal = Val(dar.Item("GRAVADASINF"))
                                    ' vImpuesto10 takes the header tax so that the Numero4 sum
                                    ' below includes it, and vImpuesto5 stays 0 on this path. Both
                                    ' values come from STR text, so they are COTIZACION1-scaled
                                    ' and are divided by FactorCambio only inside Numero4.
                                    vImpuesto10 = Val(dar.Item("IMPUESTOSINF"))
                                    row.Item("Numero7") = 0
                                End If
                                ' STR formatted EXENTASINF with no decimals, so the exempt amount
                                ' is already a whole number before the division. For example,
                                ' 1500.6 becomes 1501, and FactorCambio 7000 then gives about
                                ' 0.2144 before rounding.
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)
                                ' aux, aux1 and aux2 hold the three parts of the total: the taxes
                                ' in aux, the base in aux1 and the exempt text in aux2. Their Val
                                ' values are then summed back into aux.
                                aux.Text = vImpuesto5 + vImpuesto10
                                aux1.Text = vGravadaTotal
                                aux2.Text = dar.Item("EXENTASINF")
                                ' Val reads a period as the decimal separator whatever the
                                ' culture, ignores blanks, and stops at the first character it
                                ' cannot read, so Val("12.5x") is 12.5. The total therefore
                                ' depends on the exact text held in aux, aux1 and aux2.
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' The sum is divided once by FactorCambio. For example, taxes
                                ' 70000, exempt 0 and base 700000 with FactorCambio 7000 give
                                ' 770000 / 7000 = 110.
                                row.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)
                            Else
                                ' Voucher in MonInforme but not MonSecundaria: header amounts are
                                ' unconverted, though the detail split still multiplies by
                                ' COTIZACION1.
                                row.Item("Numero6") = dar.Item("GRAVADAS")
                                row.Item("Numero1") = 0

                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    Dim vMsg As Boolean = False
                                    vImporteIva = 0
                                    vGravadaTotal = 0
                                    vGravada = 0
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            vGravada = 0
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                ' Numero2 takes the running tax with no division at
                                                ' all, in the same COTIZACION1-scaled units as the
                                                ' detail formula, and Numero7 below does the same
                                                ' for 5%.
                                                row.Item("Numero2") = Math.Round(vImpuesto10, candecimales)
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuesto al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                row.Item("Numero7") = Math.Round(vImpuesto5, candecimales)
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    Else
                                        row.Item("Numero2") = 0
                                        row.Item("Numero7") = 0
                                    End If
                                Else
                                    ' With a CODIVA, the stored header tax and base go in
                                    ' unconverted. vImpuesto10 takes IMPUESTOS so that the total
                                    ' below counts it exactly once.
                                    row.Item("Numero2") = dar.Item("IMPUESTOS")
                                    vGravadaTotal = dar.Item("GRAVADAS")
                                    vImpuesto10 = dar.Item("IMPUESTOS")
                                    row.Item("Numero7") = 0
                                End If
                                row.Item("Numero3") = dar.Item("EXENTAS")
                                ' The total is the plain sum of its parts with no further
                                ' rounding. For example, a 10% tax of 1000 on 10000, a 5% tax of
                                ' 500 on 10000 and exempt 2000 give 1000 + 500 + 2000 + 20000 =
                                ' 23500.
                                row.Item("Numero4") = vImpuesto5 + vImpuesto10 + dar.Item("EXENTAS") + vGravadaTotal
                            End If
                        Else
                            ' Voucher not in MonInforme: the *INF amounts are divided by
                            ' FactorCambio.
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            ' This leaf rounds Numero6 to candecimales after the division. The
                            ' same FactorCambio divides every amount written for the voucher, so
                            ' all of its columns share one unit.
                            row.Item("Numero6") = Math.Round(aux.Text / FactorCambio, candecimales)
                            row.Item("Numero1") = 0

                            vImpuesto5 = 0
                            vImpuesto10 = 0
                            If IsDBNull(dar.Item("CODIVA")) = True Then
                                dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim i As Decimal = 0
                                Dim j As Decimal = 0
                                Dim k As Decimal = 0
                                vImporteIva = 0
                                vGravadaTotal = 0
                                vGravada = 0
                                Dim vMsg As Boolean = False
                                If dt.Tables("Table").Rows.Count > 0 Then
                                    For i = 0 To dt.Tables("Table").Rows.Count - 1
                                        vGravada = 0
                                        Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                        vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                        vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        '****************************Impuestos al 10% **************************************************
                                        If vPorcIva = 10 Then
                                            ' The detail IMPORTE is scaled by COTIZACION1 here,
                                            ' and the running tax is then divided by FactorCambio,
                                            ' so the tax columns end in the same units as Numero6.
                                            vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                            vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                            aux.Text = Math.Round(vImpuesto10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                            If IsDBNull(row.Item("Numero7")) = True Then
                                                row.Item("Numero7") = 0
                                            End If
                                        End If
                                        '****************************Impuesto al 5% **************************************************
                                        If vPorcIva = 5 Then
                                            vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                            vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                            aux.Text = Math.Round(vImpuesto5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            row.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)
                                            If IsDBNull(row.Item("Numero2")) = True Then
                                                row.Item("Numero2") = 0
                                            End If
                                        End If
                                        vGravadaTotal = vGravadaTotal + vGravada
                                    Next
                                Else
                                    row.Item("Numero2") = 0
                                    row.Item("Numero7") = 0
                                End If
                            Else
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                ' vGravadaTotal and vImpuesto10 keep the undivided
                                ' COTIZACION1-scaled values. They are divided by FactorCambio only
                                ' once, when Numero4 is computed from their sum.
                                vGravadaTotal = Val(dar.Item("GRAVADASINF"))
                                vImpuesto10 = Val(dar.Item("IMPUESTOSINF"))
                                row.Item("Numero7") = 0
                            End If
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            row.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)
                            aux.Text = vImpuesto5 + vImpuesto10
                            aux1.Text = vGravadaTotal
                            aux2.Text = dar.Item("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            row.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)
                        End If
                    Else
                        ' A COTIZACION2 of 0 falls back to the period average COTIZACION3. If that
                        ' is also 0, every division by tempCotizacion2 below divides by zero.
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar.Item("cotizacion3")
                        End If
                        If MonInforme = dar.Item("CODMONEDA") Then
                            row.Item("Numero6") = dar.Item("GRAVADAS")
                            row.Item("Numero1") = 0

                            vImpuesto5 = 0
                            vImpuesto10 = 0
                            If IsDBNull(dar.Item("CODIVA")) = True Then
                                dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim i As Decimal = 0
                                Dim j As Decimal = 0
                                Dim k As Decimal = 0
                                vGravada = 0
                                vGravadaTotal = 0
                                vImporteIva = 0
                                Dim vMsg As Boolean = False
                                If dt.Tables("Table").Rows.Count > 0 Then
                                    For i = 0 To dt.Tables("Table").Rows.Count - 1
                                        vGravada = 0
                                        Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                        vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                        vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        '****************************Impuestos al 10% **************************************************
                                        If vPorcIva = 10 Then
                                            ' IMPORTE goes into the formula as stored here:
                                            ' neither COTIZACION1 nor tempCotizacion2 is applied.
                                            ' For example, IMPORTE 22000, COHEFICIENTE 1.1 and
                                            ' rate 10 give a base of 20000 and a tax of 2000,
                                            ' whatever the voucher's rates are.
                                            vImpuesto10 += Math.Round(vImporteIva / vCohe * vPorcentaje / 100, candecimales)
                                            vGravada = Math.Round(vImporteIva / vCohe, candecimales)
                                            row.Item("Numero2") = Math.Round(vImpuesto10, candecimales)
                                            If IsDBNull(row.Item("Numero7")) = True Then
                                                row.Item("Numero7") = 0
                                            End If
                                        End If
                                        '****************************Impuesto al 5% **************************************************
                                        If vPorcIva = 5 Then
                                            vImpuesto5 += Math.Round(vImporteIva / vCohe * vPorcentaje / 100, candecimales)
                                            vGravada = Math.Round(vImporteIva / vCohe, candecimales)
                                            row.Item("Numero7") = Math.Round(vImpuesto5, candecimales)
                                            If IsDBNull(row.Item("Numero2")) = True Then
                                                row.Item("Numero2") = 0
                                            End If
                                        End If
                                        vGravadaTotal = vGravadaTotal + vGravada
                                    Next
                                Else
                                    row.Item("Numero2") = 0
                                    row.Item("Numero7") = 0
                                End If
                            Else
                                row.Item("Numero2") = dar.Item("IMPUESTOS")
                                vGravadaTotal = dar.Item("GRAVADAS")
                                vImpuesto10 = dar.Item("IMPUESTOS")
                                row.Item("Numero7") = 0
                            End If
                            row.Item("Numero3") = dar.Item("EXENTAS")
                            ' Voucher in MonInforme with FactorCambio 0: header amounts and
                            ' the detail split are written unconverted.
                            row.Item("Numero4") = vImpuesto5 + vImpuesto10 + dar.Item("EXENTAS") + vGravadaTotal
                        Else
                            ' The voucher is outside MonInforme. MonSecundaria vouchers take the
                            ' *INF amounts as they are, and any other currency has every amount
                            ' divided by tempCotizacion2.
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' Vouchers in MonSecundaria take the COTIZACION1 amounts (*INF)
                                ' with no further division.
                                row.Item("Numero6") = aux.Text
                                row.Item("Numero1") = 0

                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    vImporteIva = 0
                                    vGravada = 0
                                    vGravadaTotal = 0
                                    Dim vMsg As Boolean = False
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            vGravada = 0
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto10, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                ' No rounding or division follows. vImpuesto10 is
                                                ' already a sum of values each rounded to
                                                ' candecimales, and Numero2 holds that sum as it
                                                ' leaves aux.
                                                row.Item("Numero2") = aux.Text
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuesto al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto5, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero7") = aux.Text
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    Else
                                        row.Item("Numero2") = 0
                                        row.Item("Numero7") = 0
                                    End If
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    row.Item("Numero2") = aux.Text
                                    ' GRAVADASINF and IMPUESTOSINF are read with Val, so their
                                    ' period decimal mark is read the same way under any culture.
                                    ' The totals stay COTIZACION1-scaled, like the other columns
                                    ' written in this leaf.
                                    vGravadaTotal = Val(dar.Item("GRAVADASINF"))
                                    vImpuesto10 = Val(dar.Item("IMPUESTOSINF"))
                                    row.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero3") = aux.Text
                                aux.Text = vImpuesto5 + vImpuesto10
                                aux1.Text = vGravadaTotal
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' Numero4 takes the summed text as it is, with no division, which
                                ' matches the undivided Numero6, Numero2 and Numero3 written in
                                ' this leaf.
                                row.Item("Numero4") = aux.Text
                            Else
                                ' Any other currency: every *INF amount and every detail tax below
                                ' is divided by tempCotizacion2 and then rounded to candecimales.
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' For example, GRAVADASINF "     700000.000" with tempCotizacion2
                                ' 7000 gives 100.
                                row.Item("Numero6") = Math.Round(aux.Text / tempCotizacion2, candecimales)
                                row.Item("Numero1") = 0

                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    vImporteIva = 0
                                    vGravadaTotal = 0
                                    vGravada = 0
                                    Dim vMsg As Boolean = False
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            vGravada = 0
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto10, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                ' The running tax, already scaled by COTIZACION1, is
                                                ' divided by the voucher rate. For example, 70000
                                                ' with tempCotizacion2 7000 writes 10.
                                                row.Item("Numero2") = Math.Round(aux.Text / tempCotizacion2, candecimales)
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuesto al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto5, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero7") = Math.Round(aux.Text / tempCotizacion2, candecimales)
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    Else
                                        row.Item("Numero2") = 0
                                        row.Item("Numero7") = 0
                                    End If
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    row.Item("Numero2") = Math.Round(aux.Text / tempCotizacion2, candecimales)
                                    ' vGravadaTotal and vImpuesto10 keep the undivided *INF values
                                    ' here. The division by tempCotizacion2 happens once, on their
                                    ' sum in Numero4, so dividing them here too would shrink the
                                    ' total a second time.
                                    vGravadaTotal = Val(dar.Item("GRAVADASINF"))
                                    vImpuesto10 = Val(dar.Item("IMPUESTOSINF"))
                                    row.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero3") = Math.Round(aux.Text / tempCotizacion2, candecimales)
                                aux.Text = vImpuesto5 + vImpuesto10
                                aux1.Text = vGravadaTotal
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' For example, base 700000, taxes 70000 and exempt 0 with
                                ' tempCotizacion2 7000 give 770000 / 7000 = 110.
                                row.Item("Numero4") = Math.Round(aux.Text / tempCotizacion2, candecimales)
                            End If
                        End If
                    End If
                Else
                    ' For rows other than ACCION 2, the base goes to Numero1, and Numero6 is set
                    ' to 0 in every leaf.
                    If FactorCambio <> 0 Then
                        Cod_Moneda = CLng(dar.Item("CODMONEDA"))
                        If MonInforme = dar.Item("CODMONEDA") Then
                            ' CODMONEDA already equals MonInforme here, so this is the same as
                            ' testing the voucher currency against MonSecundaria.
                            If MonSecundaria = MonInforme Then
                                ' This is the same split as the ACCION 2 leaf for this case, but
                                ' the base ends in Numero1 instead of Numero6. Numero1 is computed
                                ' only after the detail loop, from vGravadaTotal.
                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    vImporteIva = 0
                                    vGravadaTotal = 0
                                    vGravada = 0
                                    Dim vMsg As Boolean = False
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            vGravada = 0
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto10, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuesto al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto5, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    Else
                                        row.Item("Numero2") = 0
                                        row.Item("Numero7") = 0
                                    End If
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                    row.Item("Numero7") = 0
                                    ' On the header path, vGravadaTotal and vImpuesto10 take the
                                    ' COTIZACION1-scaled STR values, so Numero1 and Numero4 below
                                    ' divide them by FactorCambio exactly once.
                                    vGravadaTotal = Val(dar.Item("GRAVADASINF"))
                                    vImpuesto10 = Val(dar.Item("IMPUESTOSINF"))
                                End If
                                aux.Text = 0
                                aux.Text = vGravadaTotal
                                aux.TextoSQL(aux.Text)
                                ' vGravadaTotal already includes COTIZACION1: the detail rows
                                ' multiply by it, and the header path takes GRAVADASINF. A single
                                ' division by FactorCambio is applied to it.
                                row.Item("Numero1") = Math.Round(aux.Text / FactorCambio, candecimales)
                                row.Item("Numero6") = 0
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)
                                aux.Text = vImpuesto5 + vImpuesto10
                                aux1.Text = vGravadaTotal
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' For example, a base of 700000, taxes of 70000 and exempt 7000
                                ' with FactorCambio 7000 give 777000 / 7000 = 111.
                                row.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)
                            Else
                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    vImporteIva = 0
                                    vGravadaTotal = 0
                                    vGravada = 0
                                    Dim vMsg As Boolean = False
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            vGravada = 0
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                ' The detail split still multiplies IMPORTE by
                                                ' COTIZACION1, while the header path below copies
                                                ' the stored amounts. With a COTIZACION1 of 1, both
                                                ' paths give the same units.
                                                vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                row.Item("Numero2") = Math.Round(vImpuesto10, candecimales)
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuesto al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                row.Item("Numero7") = Math.Round(vImpuesto5, candecimales)
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    Else
                                        row.Item("Numero2") = 0
                                        row.Item("Numero7") = 0
                                    End If
                                Else
                                    row.Item("Numero2") = dar.Item("IMPUESTOS")
                                    ' vImpuesto10 is not set on this path, because Numero4 below
                                    ' reads IMPUESTOS directly rather than the split sums.
                                    vGravadaTotal = dar.Item("GRAVADAS")
                                    row.Item("Numero7") = 0
                                End If
                                ' No division by FactorCambio in this leaf. Numero4 adds the
                                ' header IMPUESTOS, not the split taxes.
                                row.Item("Numero1") = vGravadaTotal
                                row.Item("Numero6") = 0
                                row.Item("Numero3") = dar.Item("EXENTAS")
                                ' For example, IMPUESTOS 1500, EXENTAS 2000 and a split base of
                                ' 20000 give 23500, however the split rounded its taxes.
                                ' Math.Round then applies candecimales to that sum.
                                row.Item("Numero4") = Math.Round(dar.Item("IMPUESTOS") + dar.Item("EXENTAS") + vGravadaTotal, candecimales)
                            End If
                        Else
                            ' The voucher is outside MonInforme, so every amount is scaled by
                            ' COTIZACION1 and divided by FactorCambio, the same as in the leaf
                            ' where MonSecundaria equals MonInforme.
                            vImpuesto5 = 0
                            vImpuesto10 = 0
                            If IsDBNull(dar.Item("CODIVA")) = True Then
                                dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim i As Decimal = 0
                                Dim j As Decimal = 0
                                Dim k As Decimal = 0
                                vImporteIva = 0
                                vGravadaTotal = 0
                                vGravada = 0
                                Dim vMsg As Boolean = False
                                If dt.Tables("Table").Rows.Count > 0 Then
                                    For i = 0 To dt.Tables("Table").Rows.Count - 1
                                        vGravada = 0
                                        Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                        vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                        vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        '****************************Impuestos al 10% **************************************************
                                        If vPorcIva = 10 Then
                                            vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                            vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                            aux.Text = Math.Round(vImpuesto10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                            If IsDBNull(row.Item("Numero7")) = True Then
                                                row.Item("Numero7") = 0
                                            End If
                                        End If
                                        '****************************Impuesto al 5% **************************************************
                                        If vPorcIva = 5 Then
                                            vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                            vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                            aux.Text = Math.Round(vImpuesto5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            row.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)
                                            If IsDBNull(row.Item("Numero2")) = True Then
                                                row.Item("Numero2") = 0
                                            End If
                                        End If
                                        vGravadaTotal = vGravadaTotal + vGravada
                                    Next
                                Else
                                    row.Item("Numero2") = 0
                                    row.Item("Numero7") = 0
                                End If
                            Else
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero2") = Math.Round(aux.Text / FactorCambio, candecimales)
                                vGravadaTotal = Val(dar.Item("GRAVADASINF"))
                                vImpuesto10 = Val(dar.Item("IMPUESTOSINF"))
                                row.Item("Numero7") = 0
                            End If
                            aux.Text = 0
                            aux.Text = vGravadaTotal
                            aux.TextoSQL(aux.Text)
                            ' Numero1 is the COTIZACION1-scaled base divided by FactorCambio. For
                            ' example, 700000 with FactorCambio 7000 gives 100.
                            row.Item("Numero1") = Math.Round(aux.Text / FactorCambio, candecimales)
                            row.Item("Numero6") = 0
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            row.Item("Numero3") = Math.Round(aux.Text / FactorCambio, candecimales)
                            aux.Text = vImpuesto5 + vImpuesto10
                            aux1.Text = vGravadaTotal
                            aux2.Text = dar.Item("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            row.Item("Numero4") = Math.Round(aux.Text / FactorCambio, candecimales)
                        End If
                    Else
                        tempCODMONEDA = dar.Item("CODMONEDA")
                        ' Same fallback to COTIZACION3 as in the ACCION 2 branch, with the same
                        ' division by zero when both are 0.
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar.Item("cotizacion3")
                        End If
                        If MonInforme = dar.Item("CODMONEDA") Then
                            vImpuesto5 = 0
                            vImpuesto10 = 0
                            If IsDBNull(dar.Item("CODIVA")) = True Then
                                dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                Dim i As Decimal = 0
                                Dim j As Decimal = 0
                                Dim k As Decimal = 0
                                vImporteIva = 0
                                vGravadaTotal = 0
                                vGravada = 0
                                Dim vMsg As Boolean = False
                                If dt.Tables("Table").Rows.Count > 0 Then
                                    For i = 0 To dt.Tables("Table").Rows.Count - 1
                                        vGravada = 0
                                        Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                        vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                        vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                        '****************************Impuestos al 10% **************************************************
                                        If vPorcIva = 10 Then
                                            ' IMPORTE is used as stored here, without COTIZACION1,
                                            ' as in the matching ACCION 2 branch.
                                            vImpuesto10 += Math.Round(vImporteIva / vCohe * vPorcentaje / 100, candecimales)
                                            vGravada = Math.Round(vImporteIva / vCohe, candecimales)
                                            row.Item("Numero2") = Math.Round(vImpuesto10, candecimales)
                                            If IsDBNull(row.Item("Numero7")) = True Then
                                                row.Item("Numero7") = 0
                                            End If
                                        End If
                                        '****************************Impuesto al 5% **************************************************
                                        If vPorcIva = 5 Then
                                            vImpuesto5 += Math.Round(vImporteIva / vCohe * vPorcentaje / 100, candecimales)
                                            vGravada = Math.Round(vImporteIva / vCohe, candecimales)
                                            row.Item("Numero7") = Math.Round(vImpuesto5, candecimales)
                                            If IsDBNull(row.Item("Numero2")) = True Then
                                                row.Item("Numero2") = 0
                                            End If
                                        End If
                                        vGravadaTotal = vGravadaTotal + vGravada
                                    Next
                                Else
                                    row.Item("Numero2") = 0
                                    row.Item("Numero7") = 0
                                End If
                            Else
                                row.Item("Numero2") = dar.Item("IMPUESTOS")
                                vGravadaTotal = dar.Item("GRAVADAS")
                                vImpuesto10 = dar.Item("IMPUESTOS")
                                row.Item("Numero7") = 0
                            End If
                            ' Numero1 takes vGravadaTotal as it stands. That is the sum of the
                            ' per-row rounded bases, or GRAVADAS when the voucher has a CODIVA.
                            row.Item("Numero1") = vGravadaTotal
                            row.Item("Numero6") = 0
                            row.Item("Numero3") = dar.Item("EXENTAS")
                            ' The total adds the split taxes, not the header IMPUESTOS. For
                            ' example, taxes 1000 and 500, exempt 0 and base 20000 give 21500.
                            row.Item("Numero4") = vImpuesto5 + vImpuesto10 + dar.Item("EXENTAS") + vGravadaTotal
                        Else
                            ' MonSecundaria vouchers take the COTIZACION1-scaled amounts with no
                            ' division, as in the matching ACCION 2 leaf, but the base is written
                            ' to Numero1.
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    vImporteIva = 0
                                    vGravadaTotal = 0
                                    vGravada = 0
                                    Dim vMsg As Boolean = False
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            vGravada = 0
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                vImpuesto10 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto10, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero2") = aux.Text
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuesto al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                vImpuesto5 += Math.Round((((vImporteIva * dar.Item("COTIZACION1")) / vCohe) * vPorcentaje / 100), candecimales)
                                                vGravada = Math.Round(((vImporteIva * dar.Item("COTIZACION1")) / vCohe), candecimales)
                                                aux.Text = Math.Round(vImpuesto5, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero7") = aux.Text
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    Else
                                        row.Item("Numero2") = 0
                                        row.Item("Numero7") = 0
                                    End If
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    row.Item("Numero2") = aux.Text
                                    vGravadaTotal = Val(dar.Item("GRAVADASINF"))
                                    vImpuesto10 = Val(dar.Item("IMPUESTOSINF"))
                                    row.Item("Numero7") = 0
                                End If
                                aux.Text = 0
                                aux.Text = vGravadaTotal
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero1") = aux.Text
                                row.Item("Numero6") = 0
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero3") = aux.Text
                                aux.Text = vImpuesto5 + vImpuesto10
                                aux1.Text = vGravadaTotal
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' Here the summed text goes through TextoSQL once more before
                                ' Numero4 is written from aux.Text.
                                aux.TextoSQL(aux.Text)
                                row.Item("Numero4") = aux.Text
                            Else
                                ' These three Decimals carry the leaf's base, exempt amount and
                                ' taxes in one unit, already divided by tempCotizacion2, so adding
                                ' them needs no further division.
                                Dim vGravadaInf, vExentaInf, vImpuestoInf As Decimal
                                vImpuesto5 = 0
                                vImpuesto10 = 0
                                ' This path has no branch for an empty detail table. A voucher
                                ' without detail rows leaves Numero2 and Numero7 as DBNull unless
                                ' the voided step below zeroes them.
                                If IsDBNull(dar.Item("CODIVA")) = True Then
                                    dt = obj1.DsRecorrerDescripcionMIVAMC("", dar.Item("CODCONVENTAS"))
                                    Dim i As Decimal = 0
                                    Dim j As Decimal = 0
                                    Dim k As Decimal = 0
                                    vImporteIva = 0
                                    vGravadaTotal = 0
                                    vGravada = 0
                                    Dim vMsg As Boolean = False
                                    If dt.Tables("Table").Rows.Count > 0 Then
                                        For i = 0 To dt.Tables("Table").Rows.Count - 1
                                            vGravada = 0
                                            Dim vPorcIva As String = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            vImporteIva = dt.Tables("Table").Rows(i).Item("IMPORTE")
                                            vCohe = dt.Tables("Table").Rows(i).Item("COHEFICIENTE")
                                            vPorcentaje = dt.Tables("Table").Rows(i).Item("PORCENTAJEIVA")
                                            '****************************Impuestos al 10% **************************************************
                                            If vPorcIva = 10 Then
                                                ' Here IMPORTE is divided by the voucher rate before
                                                ' the coefficient, and COTIZACION1 is not applied.
                                                ' For example, IMPORTE 770000, tempCotizacion2 7000,
                                                ' COHEFICIENTE 1.1 and rate 10 give a base of 100
                                                ' and a tax of 10.
                                                vImpuesto10 += Math.Round(vImporteIva / tempCotizacion2 / vCohe * vPorcentaje / 100, candecimales)
                                                vGravada = Math.Round(vImporteIva / tempCotizacion2 / vCohe, candecimales)
                                                aux.Text = vImpuesto10
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero2") = aux.Text
                                                If IsDBNull(row.Item("Numero7")) = True Then
                                                    row.Item("Numero7") = 0
                                                End If
                                            End If
                                            '****************************Impuesto al 5% **************************************************
                                            If vPorcIva = 5 Then
                                                ' The 5% counterpart. For example, IMPORTE 735000,
                                                ' tempCotizacion2 7000, COHEFICIENTE 1.05 and rate 5
                                                ' give 105, then a base of 100 and a tax of 5.
                                                vImpuesto5 += Math.Round(vImporteIva / tempCotizacion2 / vCohe * vPorcentaje / 100, candecimales)
                                                vGravada = Math.Round(vImporteIva / tempCotizacion2 / vCohe, candecimales)
                                                aux.Text = Math.Round(vImpuesto5, candecimales)
                                                aux.TextoSQL(aux.Text)
                                                row.Item("Numero7") = aux.Text
                                                If IsDBNull(row.Item("Numero2")) = True Then
                                                    row.Item("Numero2") = 0
                                                End If
                                            End If
                                            vGravadaTotal = vGravadaTotal + vGravada
                                        Next
                                    End If
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    row.Item("Numero2") = Math.Round(aux.Text / tempCotizacion2, candecimales)
                                    ' Unlike the matching ACCION 2 leaf, the header base and tax
                                    ' are divided by tempCotizacion2 and rounded here, because
                                    ' Numero4 below adds them without another division.
                                    vGravadaTotal = Math.Round(Val(dar.Item("GRAVADASINF")) / tempCotizacion2, candecimales)
                                    vImpuesto10 = Math.Round(Val(dar.Item("IMPUESTOSINF")) / tempCotizacion2, candecimales)
                                    row.Item("Numero7") = 0
                                End If
                                aux1.Text = 0
                                ' Numero1 receives the base through aux1's text, while Numero4 is
                                ' summed from the Decimal copy in vGravadaInf.
                                aux1.Text = vGravadaTotal
                                ' Numero4 is summed as a Decimal from the three parts, not through
                                ' the aux text fields.
                                vGravadaInf = vGravadaTotal
                                row.Item("Numero1") = aux1.Text
                                row.Item("Numero6") = 0
                                ' EXENTASINF has no decimal part, so converting its padded text to
                                ' Decimal does not depend on the culture's decimal separator. If
                                ' the text is the asterisks STR returns for too-wide values, this
                                ' conversion throws and the voucher ends in the outer Catch,
                                ' whereas Val elsewhere reads asterisks as 0.
                                vExentaInf = dar.Item("EXENTASINF")
                                ' EXENTASINF is EXENTAS × COTIZACION1 with no decimals. It is
                                ' divided by the voucher rate and rounded to candecimales.
                                vExentaInf = Math.Round(vExentaInf / tempCotizacion2, candecimales)
                                row.Item("Numero3") = vExentaInf
                                aux.Text = vImpuesto5 + vImpuesto10
                                vImpuestoInf = vImpuesto5 + vImpuesto10
                                ' For example, a base of 100, exempt 2 and taxes 10 + 5 give 117.
                                ' This sum is not rounded again, because each part is already
                                ' rounded to candecimales.
                                row.Item("Numero4") = vGravadaInf + vExentaInf + vImpuestoInf
                            End If
                        End If
                    End If
                End If
                ' ACCION 1 and 2 are the values that Filtro_No_Generar 2 selects. With
                ' Mostrar_Marca_No_Generar set, those rows get "*" in Campo15.
                If mes = 1 Or mes = 2 Then
                    If Mostrar_Marca_No_Generar Then
                        row.Item("Campo15") = "*"
                    End If
                End If
                ' Voided vouchers stay in the ledger with " (ANULADO)" after the client name and
                ' every amount column set to 0. This runs after all the amount branches, so it
                ' overrides whatever they wrote.
                If dar.Item("ANULADO") = 1 Then
                    ' The suffix is appended to the client name read again from the reader, so
                    ' Campo4 ends as the name followed by " (ANULADO)".
                    row.Item("Campo4") = dar.Item("CLIENTE") & " (ANULADO)"
                    row.Item("Numero1") = 0
                    row.Item("Numero2") = 0
                    row.Item("Numero3") = 0
                    row.Item("Numero4") = 0
                    row.Item("Numero7") = 0
                    row.Item("Numero6") = 0
                End If
                ' Format "MM" gives a two-digit month, so March is "03".
                row.Item("Numero5") = Format(fecha1, "MM")
                ' Every detail row gets Campo20 = 1.
                row.Item("Campo20") = 1
                ' The row joins Detalle only after all its columns are set, so an exception while
                ' building it leaves this voucher out. The vouchers added before it stay in ds.
                ds.Tables("Detalle").Rows.Add(row)
            End While
            ' The header row is created here but filled only after the reader closes and the
            ' second query runs on the same connection.
            row = ds.Tables("Cabecera").NewRow
            ' The reader must be closed before the header command runs on the same connection.
            ' SqlClient allows only one open reader per connection unless MARS is enabled.
            dar.Close()
            sql = ("")
            ' Only NOMCONTRIBUYENTE and RUCCONTRIBUYENTE are copied to the header. If the join
            ' returns several rows, the last one read wins.
            sql = (" SELECT 							                                " & vbCrLf & _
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
           " AND e.codempresa = " & EmpCodigo & "						            ")
            ' Errors in the header query are swallowed. The Cabecera row is still added, with only
            ' Numero10 set.
            Try
                ' cmd and dar are reused for the header query. EmpCodigo is a Long written into
                ' the text directly, and the join pairs the company row with its parameter row
                ' through codempresa.
                cmd = New SqlCommand(sql, cnn)
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader
                Try
                    While dar.Read

                        row.Item("Campo1") = dar.Item("NOMCONTRIBUYENTE")
                        row.Item("Campo2") = dar.Item("RUCCONTRIBUYENTE")
                        ' Val gives 0 for empty or non-numeric text, so the title size falls back
                        ' to 14, while "12pt" gives 12. This is set only inside the loop, so with
                        ' no matching company row Numero15 stays DBNull.
                        If Val(Tamano_Titulo) = 0 Then
                            ' Tamano_Titulo is ByVal, so setting it to 14 changes only the local
                            ' copy, which then holds "14". Any later row read sees that value and
                            ' keeps it.
                            Tamano_Titulo = 14
                        End If
                        row.Item("Numero15") = Val(Tamano_Titulo)
                    End While
                    ' Close runs only when every row was read without error. An exception inside
                    ' the loop jumps to the inner Catch and skips it.
                    dar.Close()
                Catch
                End Try
            Catch
            End Try

            ' Numero10 holds the inverse of MostrarCabecera: it is 1 when MostrarCabecera is
            ' False.
            If MostrarCabecera = False Then
                row.Item("Numero10") = 1
            Else
                row.Item("Numero10") = 0
            End If
            ' The connection is closed, and then ser.Cerrar receives the same object. On the error
            ' path, only ser.Cerrar is called.
            cnn.Close()
            ser.Cerrar(cnn)
            ' The header row is added after the connection is closed; it only goes into the
            ' DataSet.
            ds.Tables("Cabecera").Rows.Add(row)
        Catch ex As Exception
            ' Any exception shows a message box and then falls through to return ds with the rows
            ' added so far. The connection is closed here on that path.
            MsgBox(ex.ToString)
            ser.Cerrar(cnn)
        End Try
        ' On success, the result holds one Detalle row per voucher plus one Cabecera row. After an
        ' exception, it may lack the Cabecera row and the vouchers from the failing one onward.
        Return ds
    End Function
End Class
