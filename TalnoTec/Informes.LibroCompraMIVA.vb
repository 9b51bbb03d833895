' Builds the data set for the MIVA purchase ledger report. It loads a report layout from an XML
' file into ds, writes one Detalle row for each purchase returned by a filtered SQL query, and
' finally adds one Cabecera row with the company name, tax number and display flags. Each purchase
' row goes down a decision tree keyed on ACCION, FactorCambio, the row's currency and the
' MonInforme and MonSecundaria codes. That tree decides whether amounts are taken as stored, taken
' as multiplied by COTIZACION1 in the query, or divided further by FactorCambio or by a per-row
' rate. Purchases without a CODIVA are split into 10 and 5 percent parts using the lines returned
' by Haber.DsRecorrerDescripcionMIVA. The method works on ds, ser, cnn, cmd, dar and sql, which
' are declared outside it, so two calls must not run at the same time.
Imports BD

Partial Public Class Informes

    ''''''''''''''''''''''''''''''''''''''
    'PARA EL LIBRO DE COMPRA DE MIVA
    '' '''''''''''''''''''''''''''''''''''
    Public Function InfLibroCompraMIVA(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                                    ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Fecha_Desde As String, _
                                    ByVal Fecha_Hasta As String, ByVal Nulo As Integer, ByVal MostrarCabecera As Boolean, _
                                    ByVal Filtro_No_Generar As Integer, ByVal Mostrar_Marca_No_Generar As Boolean, _
                                    ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, _
                                    ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
                                    ByVal Tamano_Titulo As String, ByVal candecimales As Integer, ByVal GeneranNo As Integer, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet
        ' Haber is created once per call and reused for every purchase that needs its VAT lines
        ' broken down. Its DsRecorrerDescripcionMIVA result replaces ds2 each time.
        Dim Haber As New SentLibroCompra.LibroCompra
        Dim fun As New Funcion.Funcion
        Dim ds2 As DataSet
        Dim CODMONEDA As Long
        Dim TempCodigo As String
        Dim fila As DataRow
        ' Iva10 and Iva5 hold one purchase's tax at 10 and 5 percent, Gravadas holds its taxable
        ' base, and Gravadas1 holds the base of a single breakdown line. They are not cleared at
        ' the top of each row. Each branch below resets or assigns them before use, so a new
        ' branch must do the same or it will carry the previous purchase's figures.
        Dim Total, Iva5, Iva10, Gravadas, Gravadas1 As Decimal
        ' Used only when FactorCambio is 0 and the row's currency matches neither MonInforme nor
        ' MonSecundaria. In that case amounts are divided by this rate.
        Dim tempCotizacion2 As Double

        ' ds2 gets a DataSet here only so it is never Nothing. Every breakdown below overwrites it
        ' with the result for the current purchase.
        Try
            ds2 = New DataSet
        Catch ex As Exception
        End Try

        ' This runs outside the Try, so ds must already reference a DataSet when the method is
        ' called. A Nothing ds, or a failing ReadXml on the next lines, reaches the caller as an
        ' exception instead of a message box.
        ds.Dispose()
        ds = New DataSet
        ' The file at Direccion supplies everything the report rows are added to. The code below
        ' expects tables named Detalle and Cabecera holding every Campo and Numero column it
        ' writes. A missing table or column raises an error inside the Try once the first row is
        ' built.
        ds.ReadXml(Direccion)
        ser = New ABD
        ' The connection is opened before the Try, so a failure in Abrir also propagates to the
        ' caller. After this point, cnn carries both the detail query and the header query.
        cnn = ser.Abrir
        Total = 0
        Iva10 = 0
        Iva5 = 0

        ' All three helpers take the same decimal count before any of them is used. candecimales
        ' is also the digits argument of every Math.Round below, so it must lie in the range
        ' Math.Round accepts, or rounding throws and the error handler runs.
        aux.TxtMonedaDecimales = candecimales
        aux1.TxtMonedaDecimales = candecimales
        aux2.TxtMonedaDecimales = candecimales

        'Genera el SQL para la consulta
        Try
            ' COTIZACION3 is the average COTIZACION2 of all the company's purchases with T.OTROS =
            ' 0 in the date range. It ignores the Nulo, ACCION, cost centre and branch filters
            ' added later, so it has the same value on every row. AVG skips NULL rates, and ISNULL
            ' turns an empty result into 0. The three tables are joined in the WHERE clause, and
            ' EmpCodigo is appended as a number.
            sql = ""
            ' The query returns every amount twice. GRAVADAS, IMPUESTOS and EXENTAS are as stored.
            ' The INF columns are multiplied by COTIZACION1, which defaults to 1 when NULL, so an
            ' invoice without a rate keeps its stored amount. The INF columns are built with STR,
            ' so they arrive as right-aligned text with three decimals (EXENTASINF with none), and
            ' a value wider than 15 characters comes back as asterisks. COTIZACION2 and
            ' COTIZACION3 are cast to FLOAT, so their decimals are kept.
            sql = "  SELECT COM.NUMCOMPROBANTE, ISNULL(COM.COTIZACION1,1) AS COTIZACION1," & _
                  " ISNULL (CAST (COM.COTIZACION2 AS FLOAT),0) AS COTIZACION2," & _
                  " ISNULL (COM.CODMONEDA,0) AS CODMONEDA, CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103)" & _
                  " AS FECCOMPROBANTE, COM.CODCONCOMPRA,COM.CODIVA, COM.NUMCOMPRA,   " & vbCrLf & _
                  " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, PRO.RUC, " & vbCrLf & _
                  " COM.IMPORTEBASEIMPO AS GRAVADAS, COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEEXENTA  AS EXENTAS, " & vbCrLf & _
                  " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, COM.ACCION ," & vbCrLf & _
                  " ISNULL (STR ((COM.IMPORTEBASEIMPO * ISNULL(COM.COTIZACION1,1)),15,3),0) AS GRAVADASINF,ISNULL(STR((COM.IMPORTEIVA * ISNULL(COM.COTIZACION1,1)),15,3),0) AS IMPUESTOSINF,  " & vbCrLf & _
                  " ISNULL (STR ((((ISNULL(COM.COTIZACION1,1) * COM.IMPORTEBASEIMPO) + (ISNULL(COM.COTIZACION1,1) * COM.IMPORTEIVA) + (COM.IMPORTEEXENTA * ISNULL(COM.COTIZACION1,1)))),15,3),0) AS TOTALINF,  " & vbCrLf & _
                  " ISNULL (STR ((COM.IMPORTEEXENTA * ISNULL(COM.COTIZACION1,1)),15,0),0)  AS EXENTASINF," & vbCrLf & _
                  " CAST (ISNULL ((SELECT AVG (COM.COTIZACION2) " & vbCrLf & _
                  " FROM CONCOMPRAS COM, PROVEEDOR PRO, TIPOCOMPROBANTE T " & vbCrLf & _
                  " WHERE COM.CODCOMPROBANTE=T.CODCOMPROBANTE AND COM.CODEMPRESA =" & EmpCodigo & _
                  " AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR  AND T.OTROS = 0 " & vbCrLf & _
                  " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN  " & vbCrLf & _
                  " (CAST(@FechaDesde AS DATETIME)) AND  " & vbCrLf & _
                  " (CAST(@FechaHasta AS DATETIME))),0)AS FLOAT) AS COTIZACION3" & vbCrLf & _
                  " FROM CONCOMPRAS COM, PROVEEDOR PRO, TIPOCOMPROBANTE T  " & vbCrLf & _
                  " WHERE COM.CODCOMPROBANTE=T.CODCOMPROBANTE AND " & _
                  " COM.CODEMPRESA = " & EmpCodigo & " AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR" & _
                  " AND T.OTROS = 0 "

            ' Nulo 1 keeps only purchases that have a CODASIENTO, and Nulo 2 keeps only those that
            ' lack one. Any other value adds no condition, so both kinds are listed.
            Select Case Nulo
                Case 1 : sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                Case 2 : sql = sql & " AND COM.CODASIENTO IS NULL "
            End Select
            ' When GeneranNo is 0, Filtro_No_Generar picks the ACCION set. A value of 2 keeps
            ' ACCION 1 or 2, a value of 3 keeps ACCION 0, and anything else keeps every ACCION.
            If GeneranNo = 0 Then
                Select Case Filtro_No_Generar
                Case 2 : sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                Case 3 : sql = sql & " AND COM.ACCION = 0 "
                End Select
            Else
                ' When GeneranNo is non-zero, Filtro_No_Generar is ignored and ACCION 1 is
                ' dropped. A NULL ACCION is also dropped, because the SQL comparison <> yields
                ' unknown for NULL.
                sql = sql & " AND COM.ACCION <> 1 "

            End If

            ' The cost centre range applies only when both bounds are non-zero, and BETWEEN
            ' includes both ends. For example, 3 and 0 add no filter at all, while 3 and 7 keep
            ' centres 3 to 7.
            If (Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0) Then
                sql = sql & " AND COM.CODCENTRO between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If
            ' The branch range follows the same rule: both bounds must be non-zero or the filter
            ' is skipped, and both ends are inclusive.
            If (Desde_Sucursal <> 0 And Hasta_Sucursal <> 0) Then
                sql = sql & " AND COM.CODSUCURSAL between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If
            ' The column is converted with style 103 (day/month/year), but the two parameters go
            ' through a plain CAST, which follows the session's date settings. Fecha_Desde and
            ' Fecha_Hasta must therefore be written in a form that session reads correctly.
            ' Ordering by the converted date, then by NUMCOMPROBANTE, fixes the order of the
            ' Detalle rows.
            sql = sql & " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                        "(CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                        "(CAST(@FechaHasta AS DATETIME)) " & vbCrLf & _
                        " ORDER BY CONVERT(DATETIME, COM.FECCOMPROBANTE, 103), COM.NUMCOMPROBANTE "
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' If sends Nothing as an empty string rather than DBNull. The same two parameters also
            ' feed the COTIZACION3 subquery.
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
            ' A CommandTimeout of 0 lets the query run with no time limit.
            cmd.CommandTimeout = 0
            ' The reader stays open on cnn for the whole loop. The header query below can only run
            ' after it is closed.
            dar = cmd.ExecuteReader

            'Genera los datos a partir de las consultas
            Gravadas = 0
            ' Cleared once before the loop. After this, every branch that uses them resets or
            ' assigns them per purchase.
            Gravadas1 = 0
            ' Each purchase row read becomes exactly one Detalle row. No grouping or totals are
            ' computed here.
            While dar.Read
                ' The new row is only added to Detalle at the end of the loop body. A purchase
                ' that fails part way through is therefore left out, while rows added earlier stay
                ' in ds.
                fila = ds.Tables("Detalle").NewRow()
                fila.Item("Campo1") = dar("NUMCOMPRA")
                TempCodigo = dar("NUMCOMPRA")
                fila.Item("Campo2") = dar("NUMCOMPROBANTE")
                fila.Item("Campo3") = dar("FECCOMPROBANTE")
                Dim Fecha1 As Date
                ' The query returns the date as dd/mm/yyyy text, and this assignment converts it
                ' with the current culture's date rules. Campo6, Campo7 and Numero5 all depend on
                ' it, so the culture must read day first for those fields to match the text in
                ' Campo3.
                Fecha1 = dar("FECCOMPROBANTE")
                fila.Item("Campo4") = dar("PROVEEDOR")
                ' Only a tax number equal to a single space is replaced by the XXXXX placeholder.
                ' Any other value, including longer blanks, is copied as it is.
                If dar("RUC") = " " Then
                    fila.Item("Campo5") = "XXXXX"
                Else : fila.Item("Campo5") = dar("RUC")
                End If
                ' The month name comes from the current culture, for example the full month name
                ' for Fecha1, and Campo7 gets the four-digit year.
                fila.Item("Campo6") = Format(Fecha1, "MMMM")
                fila.Item("Campo7") = Format(Fecha1, "yyyy")
                ' Both tax columns start at 0 for every row. A purchase whose breakdown has no 10
                ' percent or no 5 percent line therefore shows 0 in that column rather than an
                ' empty value.
                fila.Item("Numero2") = 0
                fila.Item("Numero7") = 0
                Dim accion As Integer
                ' Val reads the leading number in the ACCION text. The result is stored in
                ' Numero8, drives the star mark at the end of the row, and chooses the layout
                ' below. ACCION 2 puts the taxable base in Numero6 and 0 in Numero1, and every
                ' other value does the reverse.
                accion = Val(dar("ACCION"))
                fila.Item("Numero8") = accion
                ' Every ACCION 2 branch below writes the base into Numero6 from the stored
                ' GRAVADAS or GRAVADASINF column, not from the breakdown sum. When the breakdown
                ' runs, Numero6 and the base inside Numero4 can therefore differ.
                If accion = 2 Then
                    ' A non-zero FactorCambio means amounts are divided by it, which is safe from
                    ' division by zero inside this branch. When FactorCambio is 0, the per-row
                    ' rate further down is used instead.
                    If FactorCambio <> 0 Then 'Si convierte a dolares
                        ' The query turns a NULL currency into 0. Such a row therefore matches
                        ' MonInforme or MonSecundaria whenever they are 0, which is the default
                        ' for MonSecundaria.
                        If MonInforme = dar("CODMONEDA") Then
                            ' With FactorCambio set and the row in both the report currency and
                            ' the secondary currency, amounts are taken from the INF columns
                            ' (already multiplied by COTIZACION1) and divided by FactorCambio.
                            If MonSecundaria = dar("CODMONEDA") Then 'Si el informe va en Guaranies, y la transacción es en Guaranies
                                aux.Text = 0
                                aux.Text = dar("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' This base is divided but not rounded, unlike the tax, exempt and
                                ' total columns of this branch. If aux.Text reads back as 1000000
                                ' and FactorCambio is 5000, Numero6 is 200.
                                fila.Item("Numero6") = aux.Text / FactorCambio
                                fila.Item("Numero1") = 0

                                Iva5 = 0
                                Iva10 = 0
                                ' Only purchases whose CODIVA is NULL are split by VAT rate. A
                                ' purchase with a CODIVA takes its tax as one amount in the Else
                                ' part.
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ' The breakdown is looked up by CODCONCOMPRA. The returned
                                    ' table named Table must have IMPORTE, COHEFICIENTE and
                                    ' PORCENTAJEIVA columns, with one row per line of the
                                    ' purchase.
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    ' Gravadas and Iva10 restart for each purchase because the
                                    ' loop only adds to them. Iva5 was already cleared a few lines
                                    ' above.
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    ' An empty breakdown runs no iterations. That leaves Gravadas,
                                    ' Iva10 and Iva5 at 0 and both tax columns at 0, so the total
                                    ' below becomes just the exempt amount.
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        gravadas2 = 0
                                        Gravadas1 = 0
                                        ' tipoiva is text and is compared with the numbers 10 and
                                        ' 5. A line at any other percentage matches neither test,
                                        ' and because Gravadas1 was reset to 0, it adds nothing to
                                        ' the base or the taxes.
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            ' Each line's base is IMPORTE times COTIZACION1
                                            ' divided by COHEFICIENTE, and its tax is that base
                                            ' times the percentage over 100. With IMPORTE 110000,
                                            ' COTIZACION1 1, COHEFICIENTE 1.1, PORCENTAJEIVA 10
                                            ' and candecimales 0, the base is 100000 and the tax
                                            ' is 10000. Each line is rounded before it is added,
                                            ' so two lines of 0.4 each give 0, not 1. Math.Round
                                            ' also sends halves to the even neighbour, so 2.5
                                            ' becomes 2.
                                            Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva10, candecimales)
                                            aux.TextoSQL(aux.Text)

                                            ' Numero2 is overwritten on every 10 percent line with
                                            ' the running total, so after the loop it holds the
                                            ' whole 10 percent tax. If aux.Text reads back as
                                            ' 10000 and FactorCambio is 5000, it holds 2.
                                            fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        ' The 5 percent lines follow the same formula as the 10
                                        ' percent lines. For example, IMPORTE 105, COTIZACION1 1,
                                        ' COHEFICIENTE 1.05 and PORCENTAJEIVA 5 give a base of 100
                                        ' and a tax of 5.
                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero7") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        ' Gravadas collects the base of the 10 and 5 percent lines
                                        ' only. It feeds the total in Numero4, not Numero6.
                                        Gravadas = Gravadas + Gravadas1


                                    Next als

                                Else

                                    ' Without a breakdown, the whole tax of the purchase goes to
                                    ' the 10 percent column and Numero7 is set to 0, whatever rate
                                    ' the tax was charged at.
                                    aux.Text = dar("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                    Iva10 = Val(dar("IMPUESTOSINF"))
                                    ' The STR text has a dot as the decimal separator, which Val
                                    ' reads whatever the culture.
                                    Gravadas = Val(dar("GRAVADASINF"))
                                    fila.Item("Numero7") = 0
                                End If
                                ' The exempt amount comes from EXENTASINF, which the query formats
                                ' with no decimals, and is then divided by FactorCambio.
                                aux.Text = dar("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero3") = Math.Round(((aux.Text) / FactorCambio), candecimales)
                                aux.Text = Iva10 + Iva5
                                aux1.Text = Gravadas
                                aux2.Text = dar("EXENTASINF")
                                ' Val reads each helper's text up to the first character it cannot
                                ' take as part of a number, using a dot as the decimal point. The
                                ' total is therefore the tax, the base from this branch and the
                                ' exempt amount, in the INF scale, all divided by FactorCambio.
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                fila.Item("Numero4") = Math.Round((aux.Text) / FactorCambio, candecimales)
                            Else 'Si transaccion realizada en Guaranies
                                ' Here the row is in the report currency but not the secondary
                                ' one, so the stored amounts are used with no division. The
                                ' breakdown below still multiplies each line by COTIZACION1, while
                                ' the Else part takes IMPUESTOS and GRAVADAS as stored.
                                fila.Item("Numero6") = dar("GRAVADAS")
                                fila.Item("Numero1") = 0

                                Iva5 = 0
                                Iva10 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    fin = False
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        Gravadas1 = 0
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            fila.Item("Numero2") = Math.Round(Iva10, candecimales)
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            fila.Item("Numero7") = Math.Round(Iva5, candecimales)
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        Gravadas = Gravadas + Gravadas1

                                    Next als
                                Else
                                    ' The whole stored tax goes to the 10 percent column, and the
                                    ' stored base feeds the total.
                                    fila.Item("Numero2") = dar("IMPUESTOS")
                                    Iva10 = dar("IMPUESTOS")
                                    Gravadas = dar("GRAVADAS")
                                    fila.Item("Numero7") = 0
                                End If
                                fila.Item("Numero3") = dar("EXENTAS")
                                ' The total adds the tax, the stored exempt amount and this
                                ' branch's base directly, with no rounding, because no division
                                ' happens here.
                                fila.Item("Numero4") = Iva10 + Iva5 + dar("EXENTAS") + Gravadas
                            End If

                        Else 'Si convierte a Guaranies
                            ' Here the row is not in the report currency while FactorCambio is
                            ' set, so every amount comes from the INF columns and is divided by
                            ' FactorCambio. Unlike the branch at the top of the FactorCambio case,
                            ' the base is rounded.
                            aux.Text = 0
                            aux.Text = dar("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            fila.Item("Numero6") = Math.Round((aux.Text) / FactorCambio, candecimales)
                            fila.Item("Numero1") = 0

                            Iva5 = 0
                            Iva10 = 0
                            If IsDBNull(dar.Item("CODIVA")) Then
                                ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                Dim Iva, als As Decimal
                                Dim tipoiva As String
                                Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                Dim fin As Boolean

                                TMPGRAVADA = 0
                                TMPIVA = 0
                                fin = False
                                Dim gravadas2 As Decimal
                                gravadas2 = 0
                                Gravadas1 = 0
                                Gravadas = 0
                                Iva10 = 0
                                fin = False
                                For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                    Gravadas1 = 0
                                    tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                    TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                    TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                    TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                    If tipoiva = 10 Then
                                        ' This is the same per-line formula with COTIZACION1 as
                                        ' before. Each 10 percent line rewrites Numero2 with the
                                        ' running total divided by FactorCambio.
                                        Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                        aux.Text = Math.Round(Iva10, candecimales)
                                        aux.TextoSQL(aux.Text)

                                        fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                        If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                    End If

                                    If tipoiva = 5 Then
                                        Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                        aux.Text = Math.Round(Iva5, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        fila.Item("Numero7") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                        If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                    End If
                                    Gravadas = Gravadas + Gravadas1


                                Next als

                            Else
                                ' Without a breakdown, the INF tax divided by FactorCambio fills
                                ' the 10 percent column, and Val reads the INF texts for the
                                ' total.
                                aux.Text = dar("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                Iva10 = Val(dar("IMPUESTOSINF"))
                                Gravadas = Val(dar("GRAVADASINF"))
                                fila.Item("Numero7") = 0
                            End If
                            aux.Text = dar("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            fila.Item("Numero3") = Math.Round((aux.Text) / FactorCambio, candecimales)
                            aux.Text = Iva10 + Iva5
                            aux1.Text = Gravadas
                            aux2.Text = dar("EXENTASINF")
                            ' The total adds the tax, the base and the exempt amount read through
                            ' Val, then divides by FactorCambio, as in the first FactorCambio
                            ' branch.
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            fila.Item("Numero4") = Math.Round((aux.Text) / FactorCambio, candecimales)
                        End If

                    Else
                        'Si NO convierte a dolares
                        tempCotizacion2 = dar("COTIZACION2")
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar("cotizacion3")
                        End If
                        ' A purchase in the report currency keeps its stored amounts. The
                        ' breakdown in this branch leaves out COTIZACION1, so lines stay in the
                        ' purchase's own currency.
                        If MonInforme = dar("CODMONEDA") Then
                            'Si el informe va en Dolares, y la transacción en guaranies
                            fila.Item("Numero6") = dar("GRAVADAS")
                            fila.Item("Numero1") = 0

                            Iva5 = 0
                            Iva10 = 0
                            If IsDBNull(dar.Item("CODIVA")) Then
                                ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                Dim Iva, als As Decimal
                                Dim tipoiva As String
                                Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                Dim fin As Boolean

                                TMPGRAVADA = 0
                                TMPIVA = 0
                                fin = False
                                Dim gravadas2 As Decimal
                                gravadas2 = 0
                                Gravadas1 = 0
                                Gravadas = 0
                                Iva10 = 0
                                fin = False
                                For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                    Gravadas1 = 0
                                    tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                    TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                    TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                    TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                    If tipoiva = 10 Then
                                        ' The base is IMPORTE over COHEFICIENTE, and the tax is
                                        ' that base times the percentage over 100, both rounded
                                        ' per line. For example, 110 with coefficient 1.1 at 10
                                        ' percent gives a base of 100 and a tax of 10.
                                        Iva10 = Iva10 + Math.Round((TMPGRAVADA / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round(TMPGRAVADA / TMPCOHEFICIENTE, candecimales)
                                        fila.Item("Numero2") = Math.Round(Iva10, candecimales)
                                        If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                    End If

                                    If tipoiva = 5 Then
                                        Iva5 = Iva5 + Math.Round((TMPGRAVADA / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round(TMPGRAVADA / TMPCOHEFICIENTE, candecimales)
                                        fila.Item("Numero7") = Math.Round(Iva5, candecimales)
                                        If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                    End If
                                    Gravadas = Gravadas + Gravadas1

                                Next als

                            Else
                                ' Without a breakdown, the stored tax goes to the 10 percent
                                ' column and the stored base feeds the total.
                                fila.Item("Numero2") = dar("IMPUESTOS")
                                Iva10 = dar("IMPUESTOS")
                                Gravadas = dar("GRAVADAS")
                                fila.Item("Numero7") = 0
                            End If
                            fila.Item("Numero3") = dar("EXENTAS")
                            ' The total is the sum of the tax, the stored exempt amount and this
                            ' branch's base, with no conversion.
                            fila.Item("Numero4") = Iva10 + Iva5 + dar("EXENTAS") + Gravadas
                        Else
                            'Si convierte a Guaranies
                            If MonSecundaria = dar("CODMONEDA") Then

                                ' A purchase in the secondary currency takes the INF amounts,
                                ' already multiplied by COTIZACION1 in the query, and divides
                                ' nothing further.
                                aux.Text = 0
                                aux.Text = dar("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero6") = aux.Text
                                fila.Item("Numero1") = 0

                                Iva5 = 0
                                Iva10 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    fin = False
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        Gravadas1 = 0
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            ' The breakdown here leaves out COTIZACION1, while the
                                            ' base and the non-breakdown path of this branch use
                                            ' the INF columns that include it.
                                            Iva10 = Iva10 + Math.Round((TMPGRAVADA / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round(TMPGRAVADA / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero2") = aux.Text
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round((TMPGRAVADA / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round(TMPGRAVADA / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero7") = aux.Text
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        Gravadas = Gravadas + Gravadas1

                                    Next als

                                Else
                                    ' Without a breakdown, the INF tax goes to the 10 percent
                                    ' column, and Val turns the INF texts into numbers for the
                                    ' total.
                                    aux.Text = dar("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = aux.Text
                                    Iva10 = Val(dar("IMPUESTOSINF"))
                                    Gravadas = Val(dar("GRAVADASINF"))
                                    fila.Item("Numero7") = 0
                                End If
                                aux.Text = dar("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero3") = aux.Text
                                aux.Text = Iva10 + Iva5
                                aux1.Text = Gravadas
                                aux2.Text = dar("EXENTASINF")
                                ' The total is the Val sum of tax, base and exempt text in the INF
                                ' scale, stored without division.
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                fila.Item("Numero4") = aux.Text
                            Else
                                ' A purchase in neither the report nor the secondary currency is
                                ' divided by tempCotizacion2, which is its own rate or the period
                                ' average. If both are 0, the divisor stays 0.
                                aux.Text = 0
                                aux.Text = dar("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero6") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                fila.Item("Numero1") = 0

                                Iva5 = 0
                                Iva10 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    fin = False
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        Gravadas1 = 0
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            ' Each line is multiplied by COTIZACION1 and summed,
                                            ' and the running 10 percent total is then divided by
                                            ' tempCotizacion2 into Numero2.
                                            Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)

                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero2") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero7") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        Gravadas = Gravadas + Gravadas1

                                    Next als

                                Else
                                    ' Without a breakdown, the INF tax over tempCotizacion2 fills
                                    ' the 10 percent column, and the INF texts feed the total.
                                    aux.Text = dar("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                    Iva10 = Val(dar("IMPUESTOSINF"))
                                    Gravadas = Val(dar("GRAVADASINF"))
                                    fila.Item("Numero7") = 0
                                End If
                                aux.Text = dar("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero3") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                aux.Text = Iva10 + Iva5
                                aux1.Text = Gravadas
                                aux2.Text = dar("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' The total, read through Val, is divided by the same rate as the
                                ' other columns of this row.
                                fila.Item("Numero4") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                            End If
                        End If
                    End If
                Else 'Es moneda es Guaranies
                    ' All branches from here on write the taxable base into Numero1 and 0 into
                    ' Numero6. This is the reverse of the ACCION 2 layout.
                    If FactorCambio <> 0 Then 'Si convierte a Dolares o Reales
                        'PRIORIDAD CUANDO CONVIERTE A DOLARES
                        CODMONEDA = dar("CODMONEDA")
                        ' The row's currency is compared with MonInforme to choose between the
                        ' stored amounts and the converted ones.
                        If MonInforme = dar("CODMONEDA") Then
                            ' Inside this branch MonInforme already equals the row's currency.
                            ' Comparing MonSecundaria with MonInforme is therefore the same test
                            ' that the ACCION 2 branch makes against CODMONEDA.
                            If MonSecundaria = MonInforme Then 'Si el informe va en Dolares, y la transacción es en Dolares

                                Iva10 = 0
                                Iva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    fin = False
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        Gravadas1 = 0
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            ' This is the same per-line formula with COTIZACION1.
                                            ' Both tax columns are divided by FactorCambio after
                                            ' each line.
                                            Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero7") = Math.Round(aux.Text / FactorCambio, candecimales)
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        Gravadas = Gravadas + Gravadas1

                                    Next als

                                Else
                                    ' Without a breakdown, the INF tax over FactorCambio fills the
                                    ' 10 percent column. The INF base is read with Val so it can
                                    ' feed Numero1 and the total.
                                    aux.Text = dar("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                    Iva10 = Val(dar("IMPUESTOSINF"))
                                    fila.Item("Numero7") = 0
                                    Gravadas = Val(dar("GRAVADASINF"))
                                End If
                                aux.Text = 0
                                aux.Text = Gravadas
                                aux.TextoSQL(aux.Text)
                                ' Numero1 takes the base, which is the breakdown sum or
                                ' GRAVADASINF, divided by FactorCambio and rounded. If Gravadas
                                ' reads back as 1000000 and FactorCambio is 5000, this gives 200.
                                fila.Item("Numero1") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                fila.Item("Numero6") = 0
                                aux.Text = dar("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero3") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                aux.Text = Iva10 + Iva5
                                aux1.Text = Gravadas
                                aux2.Text = dar("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' The total is the Val sum of tax, base and exempt text, divided
                                ' by FactorCambio.
                                fila.Item("Numero4") = Math.Round((aux.Text) / FactorCambio, candecimales)
                            Else
                                ' The row is in the report currency but the secondary currency
                                ' differs, so amounts stay as stored with no FactorCambio
                                ' division.
                                Iva10 = 0
                                Iva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    fin = False
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        Gravadas1 = 0
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            ' Each line is multiplied by COTIZACION1 even though
                                            ' the stored path of this branch is not converted.
                                            Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            fila.Item("Numero2") = Math.Round((Iva10), candecimales)
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            fila.Item("Numero7") = Math.Round((Iva5), candecimales)
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        Gravadas = Gravadas + Gravadas1

                                    Next als

                                Else
                                    ' Iva10 is not set in this path. The total below takes the
                                    ' stored IMPUESTOS directly instead.
                                    fila.Item("Numero2") = dar("IMPUESTOS")
                                    Gravadas = dar("GRAVADAS")
                                    fila.Item("Numero7") = 0
                                End If
                                fila.Item("Numero1") = Gravadas
                                fila.Item("Numero6") = 0
                                fila.Item("Numero3") = dar("EXENTAS")
                                ' This total uses the stored IMPUESTOS even when the breakdown
                                ' ran, so the breakdown taxes are not part of it. Only the
                                ' breakdown base, through Gravadas, enters it.
                                fila.Item("Numero4") = dar("IMPUESTOS") + dar("EXENTAS") + Gravadas
                            End If
                        Else 'Si transaccion realizada en Guaranies

                            ' A row outside the report currency, with FactorCambio set, is
                            ' converted from the INF amounts and divided by FactorCambio in every
                            ' column.
                            Iva10 = 0
                            Iva5 = 0
                            If IsDBNull(dar.Item("CODIVA")) Then
                                ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                Dim Iva, als As Decimal
                                Dim tipoiva As String
                                Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                Dim fin As Boolean

                                TMPGRAVADA = 0
                                TMPIVA = 0
                                fin = False
                                Dim gravadas2 As Decimal
                                gravadas2 = 0
                                Gravadas1 = 0
                                Gravadas = 0
                                Iva10 = 0
                                fin = False
                                For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                    Gravadas1 = 0
                                    tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                    TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                    TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                    TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                    If tipoiva = 10 Then
                                        ' This is the same per-line formula with COTIZACION1, with
                                        ' both tax columns divided by FactorCambio.
                                        Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                        aux.Text = Math.Round(Iva10, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                        If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                    End If

                                    If tipoiva = 5 Then
                                        Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                        aux.Text = Math.Round(Iva5, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        fila.Item("Numero7") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                        If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                    End If
                                    Gravadas = Gravadas + Gravadas1

                                Next als
                            Else
                                ' Without a breakdown, the INF tax and base are used, the tax
                                ' going to the 10 percent column.
                                aux.Text = dar("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero2") = Math.Round((aux.Text) / FactorCambio, candecimales)
                                Iva10 = Val(dar("IMPUESTOSINF"))
                                Gravadas = Val(dar("GRAVADASINF"))
                                fila.Item("Numero7") = 0
                            End If
                            aux.Text = "0"
                            aux.Text = Gravadas
                            aux.TextoSQL(aux.Text)
                            ' Numero1 takes the breakdown base or GRAVADASINF divided by
                            ' FactorCambio, and Numero6 is cleared for this layout.
                            fila.Item("Numero1") = Math.Round((aux.Text) / FactorCambio, candecimales)
                            fila.Item("Numero6") = 0
                            aux.Text = dar("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            fila.Item("Numero3") = Math.Round((aux.Text) / FactorCambio, candecimales)
                            aux.Text = Iva10 + Iva5
                            aux1.Text = Gravadas
                            aux2.Text = dar("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            ' The total is the Val sum of tax, base and exempt text, divided by
                            ' FactorCambio.
                            fila.Item("Numero4") = Math.Round((aux.Text) / FactorCambio, candecimales)
                        End If

                    Else 'Si No convierte a nada
                        tempCODMONEDA = dar("CODMONEDA")
                        ' As in the ACCION 2 branch, a purchase without its own rate falls back to
                        ' the period average COTIZACION3.
                        tempCotizacion2 = dar("COTIZACION2")
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar("cotizacion3")
                        End If
                        ' A purchase already in the report currency keeps its stored amounts, and
                        ' the breakdown leaves out COTIZACION1.
                        If MonInforme = dar("CODMONEDA") Then
                            Iva10 = 0
                            Iva5 = 0
                            If IsDBNull(dar.Item("CODIVA")) Then
                                ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                Dim Iva, als As Decimal
                                Dim tipoiva As String
                                Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                Dim fin As Boolean

                                TMPGRAVADA = 0
                                TMPIVA = 0
                                fin = False
                                Dim gravadas2 As Decimal
                                gravadas2 = 0
                                Gravadas1 = 0
                                Gravadas = 0
                                Iva10 = 0
                                fin = False
                                For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                    Gravadas1 = 0
                                    tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                    TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                    TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                    TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                    If tipoiva = 10 Then
                                        ' The base is IMPORTE over COHEFICIENTE and the tax is its
                                        ' percentage, each rounded per line before being summed.
                                        Iva10 = Iva10 + Math.Round((TMPGRAVADA / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round((TMPGRAVADA / TMPCOHEFICIENTE), candecimales)

                                        fila.Item("Numero2") = Math.Round(Iva10, candecimales)
                                        If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                    End If

                                    If tipoiva = 5 Then
                                        Iva5 = Iva5 + Math.Round((TMPGRAVADA / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                        Gravadas1 = Math.Round((TMPGRAVADA / TMPCOHEFICIENTE), candecimales)

                                        fila.Item("Numero7") = Math.Round(Iva5, candecimales)
                                        If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                    End If
                                    Gravadas = Gravadas + Gravadas1

                                Next als

                            Else
                                ' Without a breakdown, the stored tax goes to the 10 percent
                                ' column and the stored base is used for Numero1 and the total.
                                fila.Item("Numero2") = dar("IMPUESTOS")
                                Iva10 = dar("IMPUESTOS")
                                Gravadas = dar("GRAVADAS")
                                fila.Item("Numero7") = 0
                            End If
                            fila.Item("Numero1") = Gravadas
                            fila.Item("Numero6") = 0
                            fila.Item("Numero3") = dar("EXENTAS")
                            ' The total is tax, stored exempt amount and base with no conversion.
                            fila.Item("Numero4") = Iva10 + Iva5 + dar("EXENTAS") + Gravadas

                        Else
                            ' A purchase in the secondary currency uses the INF amounts, already
                            ' multiplied by COTIZACION1, without further division.
                            If MonSecundaria = dar("CODMONEDA") Then
                                Iva10 = 0
                                Iva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    fin = False
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        Gravadas1 = 0
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            ' Each line is multiplied by COTIZACION1 so the tax
                                            ' matches the INF scale of the other columns in this
                                            ' branch.
                                            Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero2") = aux.Text
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)

                                            aux.Text = Math.Round(Iva5, candecimales)
                                            aux.TextoSQL(aux.Text)

                                            fila.Item("Numero7") = aux.Text
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        Gravadas = Gravadas + Gravadas1

                                    Next als

                                Else
                                    ' Without a breakdown, the INF tax fills the 10 percent
                                    ' column, and the INF texts become numbers through Val.
                                    aux.Text = dar("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = aux.Text
                                    Iva10 = Val(dar("IMPUESTOSINF"))
                                    Gravadas = Val(dar("GRAVADASINF"))
                                    fila.Item("Numero7") = 0
                                End If
                                aux.Text = 0
                                aux.Text = Gravadas
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero1") = aux.Text
                                fila.Item("Numero6") = 0
                                aux.Text = dar("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero3") = aux.Text
                                aux.Text = Iva10 + Iva5
                                aux1.Text = Gravadas
                                aux2.Text = dar("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' Unlike the other Val totals, this one and the one in the last
                                ' branch go through TextoSQL before being stored.
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero4") = aux.Text
                            Else
                                ' A purchase in neither the report nor the secondary currency is
                                ' divided by tempCotizacion2 in every column.
                                Iva10 = 0
                                Iva5 = 0
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ds2 = Haber.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    Dim Iva, als As Decimal
                                    Dim tipoiva As String
                                    Dim TMPGRAVADA, TMPIVA, TMPCOHEFICIENTE, TMPPORCENTAJEIVA As Decimal
                                    Dim fin As Boolean

                                    TMPGRAVADA = 0
                                    TMPIVA = 0
                                    fin = False
                                    Dim gravadas2 As Decimal
                                    gravadas2 = 0
                                    Gravadas1 = 0
                                    Gravadas = 0
                                    Iva10 = 0
                                    fin = False
                                    For als = 0 To ds2.Tables("Table").Rows.Count - 1
                                        Gravadas1 = 0
                                        tipoiva = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")
                                        TMPGRAVADA = ds2.Tables("Table").Rows(als).Item("IMPORTE")
                                        TMPCOHEFICIENTE = ds2.Tables("Table").Rows(als).Item("COHEFICIENTE")
                                        TMPPORCENTAJEIVA = ds2.Tables("Table").Rows(als).Item("PORCENTAJEIVA")

                                        If tipoiva = 10 Then
                                            ' Each line is multiplied by COTIZACION1, and the
                                            ' running tax is divided by tempCotizacion2.
                                            Iva10 = Iva10 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva10, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero2") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                            If IsDBNull(fila.Item("Numero7")) Then fila.Item("Numero7") = 0
                                        End If

                                        If tipoiva = 5 Then
                                            Iva5 = Iva5 + Math.Round(((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE * TMPPORCENTAJEIVA) / 100, candecimales)
                                            Gravadas1 = Math.Round((TMPGRAVADA * dar("COTIZACION1")) / TMPCOHEFICIENTE, candecimales)
                                            aux.Text = Math.Round(Iva5, candecimales)
                                            aux.TextoSQL(aux.Text)
                                            fila.Item("Numero7") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                            If IsDBNull(fila.Item("Numero2")) Then fila.Item("Numero2") = 0
                                        End If
                                        Gravadas = Gravadas + Gravadas1

                                    Next als

                                Else
                                    ' Without a breakdown, the INF tax over tempCotizacion2 fills
                                    ' the 10 percent column.
                                    aux.Text = dar("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    fila.Item("Numero2") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                    Iva10 = Val(dar("IMPUESTOSINF"))
                                    Gravadas = Val(dar("GRAVADASINF"))
                                    fila.Item("Numero7") = 0
                                End If
                                aux.Text = 0
                                aux.Text = Gravadas
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero1") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                fila.Item("Numero6") = 0
                                aux.Text = dar("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                fila.Item("Numero3") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                                aux.Text = Iva10 + Iva5
                                aux1.Text = Gravadas
                                aux2.Text = dar("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                aux.TextoSQL(aux.Text)
                                ' The total, read through Val and TextoSQL, is divided by the same
                                ' rate as the other columns.
                                fila.Item("Numero4") = Math.Round((aux.Text) / tempCotizacion2, candecimales)
                            End If
                        End If
                    End If
                End If
                ' ACCION 1 or 2 gets a star in Campo15, but only when Mostrar_Marca_No_Generar is
                ' set. Otherwise Campo15 is left unset.
                If accion = 1 Or accion = 2 Then
                    If Mostrar_Marca_No_Generar = True Then fila.Item("Campo15") = "*"
                End If
                ' Numero5 gets the two-digit month, for example 03 for a March date, from the same
                ' Fecha1 conversion as Campo6 and Campo7.
                fila.Item("Numero5") = Format(Fecha1, "MM")
                fila.Item("Campo20") = 1
                ' The row is added only after every column is set, so a purchase that raised an
                ' error never appears half filled.
                ds.Tables("Detalle").Rows.Add(fila)
            End While

            'Genera la cabecera
            fila = ds.Tables("Cabecera").NewRow()
            ' SqlConnection allows only one open reader at a time unless multiple active result
            ' sets are enabled. The detail reader must therefore close before the header query
            ' runs on the same cnn.
            dar.Close()
            sql = ""
            Dim SQLAdi_1 As String

            ' The header query pairs the company with its parameter row. Only NOMCONTRIBUYENTE and
            ' RUCCONTRIBUYENTE are read below; the other columns are selected but never used.
            sql = " SELECT 				                                " & vbCrLf & _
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

            ' Any error in the header query is swallowed by these nested Try blocks. The Cabecera
            ' row is still added with whatever was set, and if no row matches, Campo1, Campo2 and
            ' Numero15 stay unset.
            Try
                cmd = New SqlClient.SqlCommand(sql, cnn)
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader

                Try
                    ' If the join returns several rows, each one overwrites the previous, so the
                    ' last row read wins.
                    While dar.Read
                        fila.Item("Campo1") = dar("NOMCONTRIBUYENTE")
                        fila.Item("Campo2") = dar("RUCCONTRIBUYENTE")
                        ' A title size that Val reads as 0, such as empty or non-numeric text,
                        ' becomes 14.
                        If Val(Tamano_Titulo) = 0 Then
                            Tamano_Titulo = 14
                        End If
                        fila.Item("Numero15") = Val(Tamano_Titulo)
                    End While
                    dar.Close()
                Catch
                End Try
            Catch
            End Try

            ' Numero10 is the reverse of MostrarCabecera: 1 when the header is to be hidden and 0
            ' when it is shown.
            If MostrarCabecera = False Then
                fila.Item("Numero10") = 1
            Else
                fila.Item("Numero10") = 0
            End If
            ' The connection is closed before ser.Cerrar is called. Both run only when no error
            ' reached the outer handler.
            cnn.Close()
            ser.Cerrar(cnn)
            ' The Cabecera row is added only on this success path. After an error, ds holds the
            ' Detalle rows added so far and no header.
            ds.Tables("Cabecera").Rows.Add(fila)

        Catch ex As Exception
            ' The error is shown in a message box, which needs an interactive session and blocks
            ' until it is dismissed. The method then returns ds instead of raising the error.
            MsgBox(ex.ToString)
            ' The reader may still be open if the failure happened inside the detail loop. It is
            ' closed before the connection so both are released.
            If dar IsNot Nothing AndAlso Not dar.IsClosed Then dar.Close()
            If cnn IsNot Nothing Then
                cnn.Close()
                ser.Cerrar(cnn)
            End If
        End Try
        ' The same ds referenced outside the method is returned, so later calls that dispose and
        ' reload it affect whatever the caller still holds.
        Return ds
    End Function

End Class
