' Builds the dataset for a purchase ledger report split by month, with each amount multiplied by
' its purchase's COTIZACION1 and then divided by a common factor. InfLibroCompra2MIVA reloads the
' class-level ds from an XML file and then runs three nested readers on three separate
' connections: distinct months in the date range, distinct CODTIPOGASTODET values within each
' month, and the purchases of each value, adding one Detalle row per purchase. After each month's
' purchases it adds a summary block grouped by DESTIPOGASTO and CODTIPOGASTODET, then a retention
' block. A single Cabecera row with the title data comes last. Almost every amount goes through
' aux.Text and aux.TextoSQL before it is written to a row.
#Region "Imports"
Imports System.Data.SqlClient

#End Region

Partial Public Class Informes

#Region "Libro Compra Mensualizada IVA y Moneda Extranjera sin Ageipo"
    ''' <summary>
    ''' Nulo and Filtro_No_Generar pick extra WHERE clauses, and the cost-center and branch ranges
    ''' apply only when both of their bounds are nonzero. The returned ds holds all Detalle rows and
    ''' one Cabecera row. If a query fails, the exception is shown in a message box and ds is
    ''' returned with whatever rows were added before the failure.
    ''' </summary>
    Public Function InfLibroCompra2MIVA(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer, ByVal Libro As String, ByVal Folio As String, ByVal NumeroDePagina As Boolean, ByVal Filtro_No_Generar As Integer, ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal candecimales As Integer, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet
        Dim D As New SentLibroCompra.LibroCompra
        Dim Func As New Funcion.Funcion
        Dim dsrecorre As DataSet
        Dim gravada10, gravada5 As Decimal
        Dim coeficiente, porcentaje As Decimal
        Dim IVA As Long
        Dim miva As String
        Dim dr As DataRow
        Try
            dsrecorre = New DataSet
        Catch ex As Exception
        End Try

        ' Both are set back to zero again for each purchase before its per-rate breakdown is read.
        gravada10 = 0
        gravada5 = 0
        ' A factor of 0 means no conversion.
        If FactorCambio = 0 Then FactorCambio = 1

        ' ds is disposed, created again and then filled from the XML at Direccion, which must
        ' define the Detalle and Cabecera tables used below. These steps run outside the later
        ' Try, so a failure here reaches the caller instead of the message box.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)

        ' Each reader level gets its own connection, so the month, type and detail readers can all
        ' stay open at the same time. The Finally block at the end closes all three connections.
        ser = New BD.ABD
        ser2 = New BD.ABD
        ser3 = New BD.ABD
        cnn = ser.Abrir
        cnn2 = ser2.Abrir
        cnn3 = ser3.Abrir
        Dim exentas_aux As New Decimal
        Dim exentas_aux2 As New Decimal
        Dim importe As New Decimal

        ' The decimal count is set on all three aux fields before any amount is assigned to their
        ' Text.
        aux.TxtMonedaDecimales = candecimales
        aux1.TxtMonedaDecimales = candecimales
        aux2.TxtMonedaDecimales = candecimales

        ' Holds the date of the most recently read purchase row. The monthly summary title uses
        ' it, so the title shows the month of the last purchase that was read; if no purchase has
        ' been read yet, it shows the default Date value.
        Dim fechacompr As Date

        Try

            ' The month and its year are taken, so every later query selects that month with
            ' MONTH(...) and YEAR(...) inside the date range. FECCOMPROBANTE is parsed with style
            ' 103 (dd/mm/yyyy), while the two range parameters are cast with the server's own date
            ' format.
            sql = " /*MESES*/ " & vbCrLf & _
                  " select distinct(month(CONVERT(datetime, FECCOMPROBANTE, 103))) as Meses, year(CONVERT(datetime, FECCOMPROBANTE, 103)) as Anio from concompras where CONVERT(datetime, FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                   "(cast(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                   "(cast(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                   " CODEMPRESA = " & EmpCodigo & " "
            ' Nulo = 1 keeps only rows that have a CODASIENTO, Nulo = 2 keeps only rows without
            ' one, and any other value adds no filter. The same switch is repeated in every query
            ' of this method.
            Select Case Nulo
                Case 1
                    sql = sql & " AND CODASIENTO IS NOT NULL "
                Case 2
                    sql = sql & " AND CODASIENTO IS NULL "
            End Select
            ' Both dates are passed as parameters. If() replaces a Nothing argument with an empty
            ' string, so the parameter always has a value.
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
            ' A CommandTimeout of 0 makes the command wait without any time limit.
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader
            ' One pass per month and year found in the range. All of that month's detail rows, its
            ' summary and its retentions are added before the next month starts.
            While dar.Read
                Dim mesConsulta As Integer
                mesConsulta = dar.Item("Meses")
                Dim anioConsulta As Integer
                anioConsulta = dar.Item("Anio")

                sql = ""
                ' This query applies only the Nulo filter. The ACCION, cost-center and branch
                ' filters are applied only in the detail query, so a CODTIPOGASTODET listed here
                ' can still produce no detail rows.
                sql = " /*Tipos de comprobantes*/ " & vbCrLf & _
                      " select distinct(codtipogastodet) from concompras where CONVERT(datetime, FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                      " (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                      " (CAST(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                      " (MONTH(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (YEAR(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & anioConsulta & " " & vbCrLf & _
                      " AND CODEMPRESA = " & EmpCodigo & " "
                Select Case Nulo
                    Case 1
                        sql = sql & " AND CODASIENTO IS NOT NULL "
                    Case 2
                        sql = sql & " AND CODASIENTO IS NULL "
                End Select
                cmd2 = New SqlClient.SqlCommand(sql, cnn2)
                cmd2.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
                cmd2.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
                cmd2.CommandTimeout = 0
                dar2 = cmd2.ExecuteReader
                ' One pass per CODTIPOGASTODET. Each pass runs the detail query restricted to that
                ' code.
                While dar2.Read
                    Dim tipoComprobante As Integer
                    tipoComprobante = dar2.Item("codtipogastodet")
                    sql = ""
                    ' Each *INF column is the stored amount multiplied by COTIZACION1. For
                    ' example, IMPORTEBASEIMPO 100 with COTIZACION1 7000 gives GRAVADASINF 700000.
                    ' COTIZACION3 is the average COTIZACION2 over the company's purchases for this
                    ' month and code, and that average is taken without the Nulo, ACCION,
                    ' cost-center or branch filters.
                    sql = " /*Datos*/  " & vbCrLf & _
                          " SELECT COM.NUMCOMPROBANTE, CONVERT(char(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONCOMPRA, COM.NUMCOMPRA, COM.CODIVA, " & vbCrLf & _
                          " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, PRO.RUC, " & vbCrLf & _
                          " COM.IMPORTEBASEIMPO  AS GRAVADAS, (COM.COTIZACION1 * COM.IMPORTEBASEIMPO)  AS GRAVADASINF," & vbCrLf & _
                          " COM.IMPORTEIVA  AS IMPUESTOS, (COM.IMPORTEIVA * COM.COTIZACION1) AS IMPUESTOSINF," & vbCrLf & _
                          " COM.IMPORTEEXENTA  AS EXENTAS, (COM.IMPORTEEXENTA * COM.COTIZACION1) AS EXENTASINF," & vbCrLf & _
                          " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, " & vbCrLf & _
                          " ((COM.IMPORTEBASEIMPO * COM.COTIZACION1) + (COM.IMPORTEIVA * COM.COTIZACION1) + (COM.IMPORTEEXENTA * COM.COTIZACION1)) AS TOTALINF, " & vbCrLf & _
                          " COM.ACCION, " & vbCrLf & _
                          " ISNULL (COM.COTIZACION1,0) AS COTIZACION1,ISNULL (CAST (COM.COTIZACION2 AS NUMERIC),0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA, " & vbCrLf & _
                          " CAST (ISNULL ((select AVG (com.cotizacion2)  " & vbCrLf & _
                          " FROM CONCOMPRAS COM, PROVEEDOR PRO  " & vbCrLf & _
                          " WHERE COM.CODEMPRESA = " & EmpCodigo & " AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR   " & vbCrLf & _
                          " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN  " & vbCrLf & _
                          " (cast(@FechaDesde AS DATETIME)) AND   " & vbCrLf & _
                          " (cast(@FechaHasta AS DATETIME)) AND  " & vbCrLf & _
                          " (month(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (year(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & anioConsulta & " AND  " & vbCrLf & _
                          " COM.CODTIPOGASTODET = " & tipoComprobante & "  ),0)AS NUMERIC) AS COTIZACION3 , " & vbCrLf & _
                          " ISNULL(COM.CODTIPOGASTODET, 0) AS CODTIPOGASTODET, " & vbCrLf & _
                          " ISNULL((SELECT RTRIM(TIG.NUMTIPOGASTODET) AS NUMTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS NUMTIPOGASTODET,  " & vbCrLf & _
                          " ISNULL((SELECT RTRIM(TIG.DESTIPOGASTODET) AS DESTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET),'') AS DESTIPOGASTODET,  " & vbCrLf & _
                          " ISNULL((SELECT RTRIM(TIG.CODTIPOGASTO) AS CODTIPOGASTO FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS CODTIPOGASTO  " & vbCrLf & _
                          " FROM CONCOMPRAS COM, PROVEEDOR PRO " & vbCrLf & _
                          " WHERE COM.CODEMPRESA = " & EmpCodigo & " AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR   " & vbCrLf & _
                          " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN  " & vbCrLf & _
                          " (cast(@FechaDesde AS DATETIME)) AND   " & vbCrLf & _
                          " (cast(@FechaHasta AS DATETIME)) AND  " & vbCrLf & _
                          " (month(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (year(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & anioConsulta & " AND  " & vbCrLf & _
                          " COM.CODTIPOGASTODET = " & tipoComprobante & " "
                    Select Case Nulo
                        Case 1
                            sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                        Case 2
                            sql = sql & " AND COM.CODASIENTO IS NULL "
                    End Select
                    ' Filtro_No_Generar = 2 keeps rows whose ACCION is 1 or 2, Filtro_No_Generar =
                    ' 3 keeps rows whose ACCION is 0, and 1 or any other value adds no filter.
                    Select Case Filtro_No_Generar
                        Case 1
                        Case 2
                            sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                        Case 3
                            sql = sql & " AND COM.ACCION = 0 "
                    End Select

                    ' BETWEEN includes both bounds. If either bound is 0, the whole range is
                    ' ignored.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                        sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If
                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                        sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If
                    ' Ordering by the parsed date keeps the rows in date order even though
                    ' FECCOMPROBANTE is read back as text.
                    sql = sql & " ORDER BY CONVERT(datetime, COM.FECCOMPROBANTE, 103)  "
                    cmd3 = New SqlClient.SqlCommand(sql, cnn3)
                    cmd3.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
                    cmd3.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
                    cmd3.CommandTimeout = 0
                    dar3 = cmd3.ExecuteReader
                    ' Every purchase row becomes one Detalle row. Campo1 holds the dd/mm/yyyy
                    ' text, Campo6 the month name and Campo7 the year.
                    While dar3.Read
                        Dim accion As Integer
                        dr = ds.Tables("Detalle").NewRow
                        dr("Campo1") = dar3.Item("FECCOMPROBANTE")
                        ' Visual Basic converts the dd/mm/yyyy text to a Date using the current
                        ' culture. The month name and month number written below both come from
                        ' this value.
                        fechacompr = dar3.Item("FECCOMPROBANTE")
                        dr("Campo2") = dar3.Item("NUMCOMPROBANTE")
                        dr("Campo3") = dar3.Item("PROVEEDOR")
                        dr("Campo4") = dar3.Item("RUC")
                        dr("Campo6") = (Format(fechacompr, "MMMM"))
                        dr("Campo7") = (Format(fechacompr, "yyyy"))
                        ' Val turns ACCION into a number. ACCION 2 puts the taxable amount in
                        ' Numero6 and sets Numero1 to 0, while every other value puts it in
                        ' Numero1 and sets Numero6 to 0.
                        accion = Val(dar3.Item("ACCION"))
                        If accion = 2 Then
                            dr("Numero1") = 0
                            ' aux.Text receives a number and is then divided by FactorCambio, so
                            ' Visual Basic converts the text back to a number for the division.
                            ' For example, 700000 with FactorCambio 7000 gives 100.
                            aux.Text = 0
                            aux.Text = dar3.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero6") = aux.Text / FactorCambio
                            gravada5 = 0
                            gravada10 = 0
                            ' When CODIVA is null, the purchase has a per-rate breakdown for its
                            ' CODCONCOMPRA. That breakdown's table "Table" supplies PORCENTAJEIVA,
                            ' IMPORTE, COHEFICIENTE and Impuesto for each line.
                            If IsDBNull(dar3.Item("CODIVA")) Then
                                dsrecorre = D.DsRecorrerDescripcionMIVA(dar3.Item("CODCONCOMPRA"), "")
                                Dim j As Decimal
                                Dim ImportelIVA As Decimal
                                Dim acu As Decimal
                                importe = 0
                                exentas_aux = 0
                                exentas_aux2 = 0
                                Dim primeravuelta = False
                                ' Each breakdown line sets either the 10% tax column Numero2 or
                                ' the 5% column Numero7. An assignment replaces the column's
                                ' value, so when two lines share a rate, the later line's amount
                                ' is what remains.
                                For j = 0 To dsrecorre.Tables("Table").Rows.Count - 1
                                    importe = 0
                                    miva = dsrecorre.Tables("Table").Rows(j)("PORCENTAJEIVA")
                                    importe = dsrecorre.Tables("Table").Rows(j)("IMPORTE")
                                    coeficiente = dsrecorre.Tables("Table").Rows(j)("COHEFICIENTE")
                                    porcentaje = dsrecorre.Tables("Table").Rows(j)("PORCENTAJEIVA")
                                    ' miva holds the rate as text, and comparing it with 10
                                    ' converts it to a number. A rate that is neither 10 nor 5
                                    ' writes nothing.
                                    If miva = 10 Then
                                        ' The line's tax is multiplied by the purchase's
                                        ' COTIZACION1 and rounded to candecimales. For example,
                                        ' Impuesto 909.09 times 1, rounded to 0 decimals, gives
                                        ' 909.
                                        gravada10 = dsrecorre.Tables("Table").Rows(j)("Impuesto") * dar3.Item("COTIZACION1") 'Detalla en Guaranies
                                        aux.Text = Math.Round(gravada10, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        dr("Numero2") = aux.Text / FactorCambio
                                        ' The other rate's column is filled with 0 only while it
                                        ' is still empty, so it never erases an amount already
                                        ' written. This way a purchase with a single rate shows 0
                                        ' rather than blank in the other column.
                                        If IsDBNull(dr("Numero7")) Then
                                            dr("Numero7") = 0
                                        End If
                                    End If
                                    If miva = 5 Then
                                        gravada5 = dsrecorre.Tables("Table").Rows(j)("Impuesto") * dar3.Item("COTIZACION1")  'Detalla en Guaranies
                                        aux.Text = gravada5
                                        aux.TextoSQL(aux.Text)
                                        dr("Numero7") = aux.Text / FactorCambio
                                        If IsDBNull(dr("Numero2")) Then
                                            dr("Numero2") = 0
                                        End If
                                    End If
                                    exentas_aux = (exentas_aux + exentas_aux2)
                                Next
                            Else
                                ' When the purchase has a single CODIVA, its whole tax
                                ' IMPUESTOSINF goes into Numero2 and Numero7 is set to 0.
                                aux.Text = 0
                                aux.Text = dar3.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text / FactorCambio
                                exentas_aux = dar3.Item("GRAVADASINF")
                                dr("Numero7") = 0
                            End If
                            aux.Text = 0
                            aux.Text = dar3.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            ' Numero3 receives the exempt amount converted by COTIZACION1 and
                            ' divided by FactorCambio.
                            dr("Numero3") = aux.Text / FactorCambio

                            aux.Text = dar3.Item("IMPUESTOSINF")
                            aux2.Text = dar3.Item("EXENTASINF")
                            aux1.Text = dar3.Item("GRAVADASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            ' The total is taken directly from TOTALINF, which is the sum of the
                            ' three amounts each multiplied by COTIZACION1. For example, 100 + 10
                            ' + 0 at 7000 gives 770000.
                            dr("Numero4") = (dar3.Item("TOTALINF") / FactorCambio)

                        Else
                            ' This branch handles every ACCION other than 2. Its tax breakdown is
                            ' the same as above, except that the 5% amount is also rounded to
                            ' candecimales.
                            gravada5 = 0
                            gravada10 = 0
                            If IsDBNull(dar3.Item("CODIVA")) Then
                                dsrecorre = D.DsRecorrerDescripcionMIVA(dar3.Item("CODCONCOMPRA"), "")
                                Dim j As Decimal
                                Dim ImportelIVA As Decimal
                                Dim acu As Decimal
                                importe = 0
                                exentas_aux = 0
                                exentas_aux2 = 0
                                Dim primeravuelta = False
                                For j = 0 To dsrecorre.Tables("Table").Rows.Count - 1
                                    miva = dsrecorre.Tables("Table").Rows(j)("PORCENTAJEIVA")
                                    importe = dsrecorre.Tables("Table").Rows(j)("IMPORTE")
                                    coeficiente = dsrecorre.Tables("Table").Rows(j)("COHEFICIENTE")
                                    porcentaje = dsrecorre.Tables("Table").Rows(j)("PORCENTAJEIVA")
                                    If miva = 10 Then
                                        gravada10 = dsrecorre.Tables("Table").Rows(j)("Impuesto") * dar3.Item("COTIZACION1")  'Detalla en Guaranies
                                        aux.Text = Math.Round(gravada10, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        dr("Numero2") = aux.Text / FactorCambio
                                        If IsDBNull(dr("Numero7")) Then
                                            dr("Numero7") = 0
                                        End If
                                    End If
                                    If miva = 5 Then
                                        gravada5 = dsrecorre.Tables("Table").Rows(j)("Impuesto") * dar3.Item("COTIZACION1")  'Detalla en Guaranies
                                        aux.Text = Math.Round(gravada5, candecimales)
                                        aux.TextoSQL(aux.Text)
                                        dr("Numero7") = aux.Text / FactorCambio
                                        If IsDBNull(dr("Numero2")) Then
                                            dr("Numero2") = 0
                                        End If
                                    End If
                                    exentas_aux = (exentas_aux + exentas_aux2)
                                Next
                            Else
                                aux.Text = 0
                                aux.Text = dar3.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                dr("Numero2") = aux.Text / FactorCambio
                                dr("Numero7") = 0
                                exentas_aux = dar3.Item("GRAVADASINF")
                            End If
                            aux.Text = 0
                            aux.Text = dar3.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            ' Outside ACCION 2, the taxable amount goes to Numero1 and Numero6 is
                            ' set to 0.
                            dr("Numero1") = aux.Text / FactorCambio
                            dr("Numero6") = 0

                            aux.Text = 0
                            aux.Text = dar3.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero3") = aux.Text / FactorCambio
                            aux.Text = dar3.Item("IMPUESTOSINF")
                            aux1.Text = dar3.Item("GRAVADASINF")
                            aux2.Text = dar3.Item("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            dr("Numero4") = (dar3.Item("TOTALINF") / FactorCambio)
                        End If

                        ' Rows whose ACCION is 1 or 2 get a "*" in Campo15, but only when
                        ' Mostrar_Marca_No_Generar is set.
                        If accion = 1 Or accion = 2 Then
                            If Mostrar_Marca_No_Generar = True Then
                                dr("Campo15") = "*"
                            End If
                        End If
                        dr("Campo10") = dar3.Item("DESTIPOGASTODET")
                        dr("Numero10") = dar3.Item("CODTIPOGASTODET")
                        dr("Numero11") = dar3.Item("CODTIPOGASTO")
                        ' "MM" gives the month as two-digit text, such as "03", which the numeric
                        ' column stores as 3.
                        dr("Numero12") = Format(fechacompr, "MM")
                        ds.Tables("Detalle").Rows.Add(dr)
                    End While
                    ' Closing the reader frees cnn3 for the next code's detail query.
                    dar3.Close()
                End While
                ' The type reader must be closed here because cnn2 is reused next for the summary
                ' query and then the retention query.
                dar2.Close()

                sql = ""
                ' This query groups the month's purchases by CODTIPOGASTODET and CODIVA and looks
                ' up DESTIPOGASTO through CODTIPOGASTO. MIVA10 and MIVA5 add up Impuesto times
                ' COTIZACION1 for that code, month and rate. Those subqueries filter only by code
                ' and date, not by company or the other filters. The GRAVADAINFRECALCULADO columns
                ' divide IMPORTE times COTIZACION1 by COHEFICIENTE; for example, 11000 times 1
                ' divided by 1.1 gives 10000.
                sql = " /*Resumen de un mes*/  " & vbCrLf & _
                      " SELECT DISTINCT(COM.CODTIPOGASTODET),  COM.CODIVA,  " & vbCrLf & _
                      " ISNULL((SELECT RTRIM(TIG.NUMTIPOGASTODET) AS NUMTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS NUMTIPOGASTODET,   " & vbCrLf & _
                      " ISNULL((SELECT RTRIM(TIG.DESTIPOGASTODET) AS DESTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET),'') AS DESTIPOGASTODET,  " & vbCrLf & _
                      " ISNULL((SELECT RTRIM(TIG.CODTIPOGASTO) AS CODTIPOGASTO FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS CODTIPOGASTO,  " & vbCrLf & _
                      " ISNULL((SELECT RTRIM(TIG.DESTIPOGASTO) AS DESTIPOGASTO FROM TIPOGASTO TIG WHERE  TIG.CODTIPOGASTO = (  " & vbCrLf & _
                      " ISNULL((SELECT RTRIM(TIG.CODTIPOGASTO) AS CODTIPOGASTO FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '')  " & vbCrLf & _
                      " )), '') AS DESTIPOGASTO,  " & vbCrLf & _
                      " SUM(COM.IMPORTEBASEIMPO) AS GRAVADAS,SUM(COM.IMPORTEBASEIMPO * COM.COTIZACION1) AS GRAVADASINF," & vbCrLf & _
                      "  SUM(COM.IMPORTEIVA)  AS IMPUESTOS, SUM(COM.IMPORTEIVA * COM.COTIZACION1)  AS IMPUESTOSINF, " & vbCrLf & _
                      " ISNULL((SELECT SUM(M.IMPUESTO*C.COTIZACION1) FROM MAGICIVA M, IVA I,CONCOMPRAS C WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND (I.PORCENTAJEIVA = 10.00000)  AND M.CODCONCOMPRA IN (SELECT CO.CODCONCOMPRA FROM CONCOMPRAS CO WHERE CO.CODTIPOGASTODET = COM.CODTIPOGASTODET  AND CONVERT(DATETIME, CO.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                      " (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                      " (CAST(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                      " (MONTH(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (YEAR(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & anioConsulta & " )),0) AS MIVA10, " & vbCrLf & _
                      " ISNULL((SELECT SUM(M.IMPORTE*C.COTIZACION1/I.COHEFICIENTE) FROM MAGICIVA M, IVA I,CONCOMPRAS C WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND (I.PORCENTAJEIVA = 10.00000)  AND M.CODCONCOMPRA IN (SELECT CO.CODCONCOMPRA FROM CONCOMPRAS CO WHERE CO.CODTIPOGASTODET = COM.CODTIPOGASTODET  AND CONVERT(DATETIME, CO.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                      " (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                      " (CAST(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                      " (MONTH(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (YEAR(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & anioConsulta & " )),0) AS GRAVADAINFRECALCULADO10, " & vbCrLf & _
                      " ISNULL((SELECT SUM(M.IMPUESTO*C.COTIZACION1) FROM MAGICIVA M, IVA I, CONCOMPRAS C WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND (I.PORCENTAJEIVA = 5.00000)  AND M.CODCONCOMPRA IN (SELECT CO.CODCONCOMPRA FROM CONCOMPRAS CO WHERE CO.CODTIPOGASTODET = COM.CODTIPOGASTODET AND CONVERT(DATETIME, CO.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                      " (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                      " (CAST(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                      " (MONTH(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (YEAR(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & anioConsulta & ")),0) AS MIVA5, " & vbCrLf & _
                       " ISNULL((SELECT SUM(M.IMPORTE*C.COTIZACION1/I.COHEFICIENTE) FROM MAGICIVA M, IVA I, CONCOMPRAS C WHERE C.CODCONCOMPRA=M.CODCONCOMPRA AND M.CODIVA = I.CODIVA AND (I.PORCENTAJEIVA = 5.00000)  AND M.CODCONCOMPRA IN (SELECT CO.CODCONCOMPRA FROM CONCOMPRAS CO WHERE CO.CODTIPOGASTODET = COM.CODTIPOGASTODET AND CONVERT(DATETIME, CO.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                      " (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                      " (CAST(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                       " (MONTH(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (YEAR(CONVERT(DATETIME, CO.FECCOMPROBANTE, 103))) = " & anioConsulta & ")),0) AS GRAVADAINFRECALCULADO5, " & vbCrLf & _
                      " SUM(COM.IMPORTEEXENTA) AS EXENTAS, SUM(COM.IMPORTEEXENTA * COM.COTIZACION1) AS EXENTASINF,  " & vbCrLf & _
                      " SUM((COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA)) AS TOTAL,  " & vbCrLf & _
                      " SUM(((COM.IMPORTEBASEIMPO * COM.COTIZACION1) + (COM.IMPORTEIVA * COM.COTIZACION1) + (COM.IMPORTEEXENTA * COM.COTIZACION1))) AS TOTALINF  " & vbCrLf & _
                      " FROM CONCOMPRAS COM  " & vbCrLf & _
                      " WHERE COM.CODEMPRESA = " & EmpCodigo & "  " & vbCrLf & _
                      " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                      " (CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                      " (CAST(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                      " (MONTH(CONVERT(DATETIME, FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (YEAR(CONVERT(DATETIME, FECCOMPROBANTE, 103))) = " & anioConsulta & " "
                Select Case Nulo
                    Case 1
                        sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                    Case 2
                        sql = sql & " AND COM.CODASIENTO IS NULL "
                End Select
                Select Case Filtro_No_Generar
                    Case 1
                    Case 2
                        sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                    Case 3
                        sql = sql & " AND COM.ACCION = 0 "
                End Select
                If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                    sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                End If
                If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                    sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                End If

                ' A code with some purchases that have a CODIVA and some that do not gives two
                ' summary rows with the same description. Ordering by CODTIPOGASTO keeps each
                ' group's rows together, and the group-change check below relies on that.
                sql = sql & " GROUP BY CODTIPOGASTODET, CODIVA  " & vbCrLf & _
                            " ORDER BY CODTIPOGASTO, CODTIPOGASTODET "
                cmd2 = New SqlClient.SqlCommand(sql, cnn2)
                cmd2.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
                cmd2.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
                cmd2.CommandTimeout = 0
                dar2 = cmd2.ExecuteReader
                Dim auxGravadas As Decimal
                Dim auxImpuestos As Decimal
                Dim auxExentas As Decimal
                Dim auxTotales As Decimal
                ' grupo starts as Nothing, which marks the first group of the month. codigoGrupoo
                ' is reset for every month and goes up by one per group, so the first group gets
                ' 33435 and the next gets 33436.
                Dim grupo As String = Nothing
                Dim codigoGrupoo As Long = 33434

                While dar2.Read
                    ' A change of DESTIPOGASTO starts a new group. A header row carrying the group
                    ' name in Campo3 is added, and every later row in that group carries the same
                    ' Numero10.
                    If grupo <> dar2.Item("DESTIPOGASTO") Then
                        codigoGrupoo = codigoGrupoo + 1
                        ' Only the month's first group adds the title row first. That row holds
                        ' the uppercase month name and the four-digit year of fechacompr.
                        If grupo = Nothing Then
                            dr = ds.Tables("Detalle").NewRow
                            dr("Campo10") = "*** RESUMEN MES DE " & (Format(fechacompr, "MMMM")).ToUpper & " " & (Format(fechacompr, "yyyy")) & "***"
                            dr("Numero10") = codigoGrupoo
                            ds.Tables("Detalle").Rows.Add(dr)
                        End If
                        dr = ds.Tables("Detalle").NewRow
                        dr("Numero10") = codigoGrupoo
                        grupo = dar2.Item("DESTIPOGASTO")
                        dr("Campo3") = grupo
                        ds.Tables("Detalle").Rows.Add(dr)
                    End If
                    ' Each grouped row becomes one summary line with the same column layout as the
                    ' detail rows. Numero6 is always 0 here.
                    dr = ds.Tables("Detalle").NewRow
                    dr("Numero10") = codigoGrupoo
                    dr("Campo3") = dar2.Item("DESTIPOGASTODET")
                    dr("Numero6") = 0
                    aux.Text = 0
                    aux.Text = dar2.Item("GRAVADASINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero1") = aux.Text / FactorCambio
                    auxGravadas = dar2.Item("GRAVADASINF")
                    aux.Text = 0
                    aux.Text = dar2.Item("MIVA10")
                    aux.TextoSQL(aux.Text)
                    ' Numero2 first receives MIVA10, but IMPUESTOSINF is assigned right after and
                    ' replaces it. The value that ends up in Numero2 is therefore the group's
                    ' total tax.
                    dr("Numero2") = aux.Text / FactorCambio
                    aux.Text = 0
                    aux.Text = dar2.Item("IMPUESTOSINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero2") = aux.Text / FactorCambio
                    auxImpuestos = dar2.Item("IMPUESTOSINF")
                    aux.Text = 0
                    aux.Text = dar2.Item("EXENTASINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero3") = aux.Text / FactorCambio
                    auxExentas = dar2.Item("EXENTASINF")
                    aux.Text = 0
                    aux.Text = dar2.Item("TOTALINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero4") = aux.Text / FactorCambio
                    auxTotales = dar2.Item("TOTALINF")
                    ds.Tables("Detalle").Rows.Add(dr)
                End While
                dar2.Close()
                sql = ""
                ' This query adds up both retention amounts, each multiplied by COTIZACION1, using
                ' the same filters as the summary. Because it is an aggregate with no GROUP BY, it
                ' returns exactly one row, and ISNULL turns an empty month into 0.
                sql = "SELECT isnull(SUM(COM.IMPORTERETENCION* COM.COTIZACION1),0) AS IMPORTERETENCION, " & vbCrLf & _
                      "ISNULL(SUM(COM.IMPORTERETENCIONRENTA * COM.COTIZACION1),0) AS IMPORTERETENCIONRENTA " & vbCrLf & _
                      "FROM CONCOMPRAS COM " & vbCrLf & _
                      "WHERE COM.CODEMPRESA = " & EmpCodigo & "  " & vbCrLf & _
                      "AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                      "(CAST(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                      "(CAST(@FechaHasta AS DATETIME)) AND " & vbCrLf & _
                      "(MONTH(CONVERT(DATETIME, FECCOMPROBANTE, 103))) = " & mesConsulta & " AND (YEAR(CONVERT(DATETIME, FECCOMPROBANTE, 103))) = " & anioConsulta & " "
                Select Case Nulo
                    Case 1
                        sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                    Case 2
                        sql = sql & " AND COM.CODASIENTO IS NULL "
                End Select
                Select Case Filtro_No_Generar
                    Case 1
                    Case 2
                        sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                    Case 3
                        sql = sql & " AND COM.ACCION = 0 "
                End Select
                If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                    sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                End If
                If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                    sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                End If
                cmd2 = New SqlClient.SqlCommand(sql, cnn2)
                cmd2.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
                cmd2.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
                cmd2.CommandTimeout = 0
                dar2 = cmd2.ExecuteReader
                Dim contador As Integer = 0

                While dar2.Read
                    contador = contador + 1
                    ' Only on the first row read, an empty Detalle row is added to separate the
                    ' summary block from the retention lines.
                    If contador = 1 Then
                        dr = ds.Tables("Detalle").NewRow
                        ds.Tables("Detalle").Rows.Add(dr)
                    End If

                    ' The income retention goes in the exempt column Numero3, with Numero2 set to
                    ' 0.
                    dr = ds.Tables("Detalle").NewRow
                    dr("Campo3") = "IMPORTE RETENCION RENTA"
                    dr("Numero2") = 0
                    aux.Text = 0
                    aux.Text = dar2.Item("IMPORTERETENCIONRENTA")
                    aux.TextoSQL(aux.Text)
                    dr("Numero3") = aux.Text / FactorCambio
                    ds.Tables("Detalle").Rows.Add(dr)

                    ' The VAT retention goes in the tax column Numero2, with Numero3 set to 0.
                    dr = ds.Tables("Detalle").NewRow
                    dr("Campo3") = "IMPORTE RETENCION IVA"
                    aux.Text = 0
                    aux.Text = dar2.Item("IMPORTERETENCION")
                    aux.TextoSQL(aux.Text)
                    dr("Numero2") = aux.Text / FactorCambio
                    dr("Numero3") = 0
                    ds.Tables("Detalle").Rows.Add(dr)
                End While
                ' Closing this reader frees cnn2 for the next month's type query.
                dar2.Close()
            End While
            dar.Close()
            ' Exactly one Cabecera row is added, after all the months. It holds the company
            ' description, Libro and Folio.
            dr = ds.Tables("Cabecera").NewRow
            dr("Campo1") = EmpDescripcion
            ' Val gives 0 for text that is empty or does not start with a number. In that case the
            ' title size falls back to 14.
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If
            dr("Numero15") = Val(Tamano_Titulo)
            dr("Campo2") = Libro
            dr("Campo3") = Folio

            ' Numero10 is set to 1 only when page numbers are turned off. When they are on,
            ' Numero10 stays empty.
            If NumeroDePagina <> True Then
                dr("Numero10") = 1
            End If
            ds.Tables("Cabecera").Rows.Add(dr)

        Catch ex As Exception
            ' The full exception text is shown in a message box. Rows already added stay in ds.
            MsgBox(ex.ToString)
        Finally
            ' The three connections are closed here whether the queries finished or failed.
            ser.Cerrar(cnn)
            ser2.Cerrar(cnn2)
            ser3.Cerrar(cnn3)
        End Try
        ' The returned object is the same ds that the class holds, so a later call disposes it and
        ' replaces it.
        Return ds
    End Function

#End Region

End Class
