' Builds a purchase-ledger report by nesting three SQL Server readers. The outer reader returns
' each month/year pair that has vouchers in the date range, the middle one returns the
' expense-detail types used in that month, and the inner one returns every voucher of that month
' and type, adding one Detalle row per voucher. After each month's vouchers, a grouped query adds
' a summary block for that month to the same Detalle table. All four queries filter by company,
' date range and the Nulo rule on CODASIENTO, and amounts are converted with COTIZACION1 in SQL
' and divided by FactorCambio in code. The single Cabecera row is added last, and the dataset is
' returned even when a query fails.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports Funcion
Imports BD
Imports TxtMoneda

Imports SentLibroCompra

Partial Public Class Informes

#Region "Atributos"

#End Region

    ''' <summary>
    ''' Fills the report dataset loaded from the XML at Direccion: voucher rows by month and expense
    ''' type into Detalle, then one header row into Cabecera. A FactorCambio of 0 means no
    ''' conversion.
    ''' </summary>
    Function InfLibroCompra2(ByVal Direccion As String,
                             ByVal EmpCodigo As Long, ByVal EmpDescripcion As String,
                           ByVal SucCodigo As Long, ByVal SucDescripcion As String,
                           ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer,
                           ByVal Libro As String,
                           ByVal Folio As String, ByVal NumeroDePagina As Boolean, ByVal Filtro_No_Generar As Integer, ByVal Mostrar_Marca_No_Generar As Boolean, _
                           ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String,
                           Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet



        ' The zero is replaced with 1 so every division below leaves amounts unchanged instead of
        ' dividing by zero. For example, a converted base of 2500 stays 2500 with FactorCambio 0
        ' and becomes 500 with FactorCambio 5.
        If FactorCambio = 0 Then FactorCambio = 1

        ' ds is a class-level field shared across calls, so the previous report's dataset is
        ' disposed and replaced. The XML must supply the Detalle and Cabecera tables, because rows
        ' are added to them by name.
        ds.Dispose()

        ds = New DataSet

        ds.ReadXml(Direccion)

        ' There are three connections so that the month, type and voucher readers can stay open at
        ' the same time. Without multiple active result sets, an open SqlDataReader ties up its
        ' connection.
        ser = New BD.ABD
        ser2 = New BD.ABD
        ser3 = New BD.ABD

        ' These connections are opened before the Try, so a failure to open one goes straight to
        ' the caller instead of reaching the message box below.
        cnn = ser.Abrir()
        cnn2 = ser2.Abrir()
        cnn3 = ser3.Abrir()

        Dim tiposiva As Long
        Dim siva As String
        Dim dr As DataRow
        Dim mes, tipogasto, anio As Integer
        Dim Fecha As Date
        Dim ACCION As Integer
        Dim numero As String


        Try

            ' This query lists the distinct month and year pairs in the range. It has no ORDER BY,
            ' so months are appended in the order the server returns them. It does not apply the
            ' ACCION, cost-centre or branch filters, so a listed month can produce no voucher
            ' rows.
            sql = " /*MESES*/ " & vbCrLf
            sql = sql & " select distinct(month(CONVERT(datetime, FECCOMPROBANTE, 103))) as Meses, year(CONVERT(datetime, FECCOMPROBANTE, 103)) as Anio from concompras where CONVERT(datetime, FECCOMPROBANTE, 103) BETWEEN " & vbCrLf
            sql = sql & "(cast(@Fecha_Desde AS DATETIME)) AND " & vbCrLf
            sql = sql & "(cast(@Fecha_Hasta AS DATETIME)) AND " & vbCrLf
            sql = sql & " CODEMPRESA = " & EmpCodigo & " "
            ' Nulo 1 keeps only vouchers that have a CODASIENTO, and Nulo 2 keeps only vouchers
            ' without one. Any other value adds no condition. The same rule is repeated in each
            ' query below.
            Select Case Nulo
                Case Is = 1
                    sql = sql & " AND CODASIENTO IS NOT NULL "
                Case Is = 2
                    sql = sql & " AND CODASIENTO IS NULL "
            End Select

            cmd = New SqlCommand(sql, cnn)
            ' A Nothing date is sent as an empty string, not as a null parameter. The same two
            ' parameters are bound again on every command because each command is built anew.
            cmd.Parameters.AddWithValue("@Fecha_Desde", If(Fecha_Desde, ""))
            cmd.Parameters.AddWithValue("@Fecha_Hasta", If(Fecha_Hasta, ""))
            ' A CommandTimeout of 0 lets the query run without a time limit.
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader
            While dar.Read
                mes = dar("Meses")
                anio = dar("Anio")

                sql = ""
                ' Only types that appear in this month and year are returned, so the voucher query
                ' below runs once per type actually used.
                sql = " /*Tipos de comprobantes*/ " & vbCrLf
                sql = sql & " select distinct(codtipogastodet) from concompras where CONVERT(datetime, FECCOMPROBANTE, 103) BETWEEN " & vbCrLf
                sql = sql & " (CAST(@Fecha_Desde AS DATETIME)) AND " & vbCrLf
                sql = sql & " (CAST(@Fecha_Hasta AS DATETIME)) AND " & vbCrLf
                sql = sql & " (MONTH(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & mes & " AND (YEAR(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & anio & " " & vbCrLf
                sql = sql & " AND CODEMPRESA = " & EmpCodigo & " "
                Select Case Nulo
                    Case Is = 1
                        sql = sql & " AND CODASIENTO IS NOT NULL "
                    Case Is = 2
                        sql = sql & " AND CODASIENTO IS NULL "
                End Select


                ' cnn2 is free here because dar2 from the previous month was closed before the
                ' next month starts.
                cmd2 = New SqlCommand(sql, cnn2)
                cmd2.Parameters.AddWithValue("@Fecha_Desde", If(Fecha_Desde, ""))
                cmd2.Parameters.AddWithValue("@Fecha_Hasta", If(Fecha_Hasta, ""))
                cmd2.CommandTimeout = 0
                dar2 = cmd2.ExecuteReader
                While dar2.Read
                    tipogasto = dar2("codtipogastodet")

                    sql = ""
                    sql = " /*Datos*/  " & vbCrLf
                    ' Each amount comes back twice: raw, and multiplied by COTIZACION1 (the INF
                    ' columns). Only the INF columns, ACCION and the description columns are
                    ' copied into the report.
                    sql = sql & " SELECT COM.NUMCOMPROBANTE, CONVERT(char(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONCOMPRA, COM.NUMCOMPRA, " & vbCrLf
                    sql = sql & " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, PRO.RUC, " & vbCrLf
                    sql = sql & " COM.IMPORTEBASEIMPO  AS GRAVADAS, (COM.COTIZACION1 * COM.IMPORTEBASEIMPO)  AS GRAVADASINF," & vbCrLf
                    sql = sql & " COM.IMPORTEIVA  AS IMPUESTOS,(COM.IMPORTEIVA * COM.COTIZACION1) AS IMPUESTOSINF," & vbCrLf
                    sql = sql & " COM.IMPORTEEXENTA  AS EXENTAS, (COM.IMPORTEEXENTA * COM.COTIZACION1) AS EXENTASINF," & vbCrLf
                    sql = sql & " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, " & vbCrLf
                    sql = sql & " ((COM.IMPORTEBASEIMPO * COM.COTIZACION1) + (COM.IMPORTEIVA * COM.COTIZACION1) + (COM.IMPORTEEXENTA * COM.COTIZACION1)) AS TOTALINF, " & vbCrLf
                    sql = sql & "  COM.ACCION, " & vbCrLf
                    sql = sql & " ISNULL (COM.COTIZACION1,0) AS COTIZACION1,ISNULL (CAST (COM.COTIZACION2 AS NUMERIC),0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA, " & vbCrLf
                    sql = sql & "  CAST (ISNULL ((select AVG (com.cotizacion2)  " & vbCrLf
                    sql = sql & "  FROM CONCOMPRAS COM, PROVEEDOR PRO  " & vbCrLf
                    sql = sql & " WHERE COM.CODEMPRESA = " & EmpCodigo & " AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR   " & vbCrLf
                    sql = sql & " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN  " & vbCrLf
                    sql = sql & " (cast(@Fecha_Desde AS DATETIME)) AND   " & vbCrLf
                    sql = sql & " (cast(@Fecha_Hasta AS DATETIME)) AND  " & vbCrLf
                    sql = sql & " (month(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & mes & " AND  " & vbCrLf
                    sql = sql & " COM.CODTIPOGASTODET = " & tipogasto & "  ),0)AS NUMERIC) AS COTIZACION3 , " & vbCrLf
                    sql = sql & "  ISNULL(COM.CODTIPOGASTODET, 0) AS CODTIPOGASTODET, " & vbCrLf
                    sql = sql & " ISNULL((SELECT RTRIM(TIG.NUMTIPOGASTODET) AS NUMTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS NUMTIPOGASTODET,  " & vbCrLf
                    sql = sql & " ISNULL((SELECT RTRIM(TIG.DESTIPOGASTODET) AS DESTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET),'') AS DESTIPOGASTODET,  " & vbCrLf
                    sql = sql & "  ISNULL((SELECT RTRIM(TIG.CODTIPOGASTO) AS CODTIPOGASTO FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS CODTIPOGASTO  " & vbCrLf
                    sql = sql & " FROM CONCOMPRAS COM, PROVEEDOR PRO   " & vbCrLf
                    sql = sql & " WHERE COM.CODEMPRESA = " & EmpCodigo & " AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR   " & vbCrLf
                    sql = sql & " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN  " & vbCrLf
                    sql = sql & " (cast(@Fecha_Desde AS DATETIME)) AND   " & vbCrLf
                    sql = sql & " (cast(@Fecha_Hasta AS DATETIME)) AND  " & vbCrLf
                    sql = sql & " (month(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & mes & " AND (year(CONVERT(datetime, FECCOMPROBANTE, 103))) = " & anio & " AND  " & vbCrLf
                    sql = sql & " COM.CODTIPOGASTODET = " & tipogasto & "   "
                    Select Case Nulo
                        Case Is = 1
                            sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                        Case Is = 2
                            sql = sql & " AND COM.CODASIENTO IS NULL "
                    End Select

                    ' Filtro_No_Generar 2 keeps only ACCION 1 or 2, and 3 keeps only ACCION 0.
                    ' Value 1, or any other value, adds no condition.
                    Select Case Filtro_No_Generar
                        Case Is = 1
                        Case Is = 2
                            sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                        Case Is = 3
                            sql = sql & " AND COM.ACCION = 0 "
                    End Select

                    ' A range is applied only when both bounds are non-zero. For example, Desde 5
                    ' with Hasta 0 adds no cost-centre filter. The branch range below follows the
                    ' same rule.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then

                        sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""

                    End If

                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then

                        sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""

                    End If


                    ' Vouchers of one type are ordered by date. Types and months appear in the
                    ' order their readers return them.
                    sql = sql & " ORDER BY CONVERT(datetime, COM.FECCOMPROBANTE, 103)  "

                    cmd3 = New SqlCommand(sql, cnn3)
                    cmd3.Parameters.AddWithValue("@Fecha_Desde", If(Fecha_Desde, ""))
                    cmd3.Parameters.AddWithValue("@Fecha_Hasta", If(Fecha_Hasta, ""))
                    cmd3.CommandTimeout = 0
                    dar3 = cmd3.ExecuteReader
                    While dar3.Read
                        ' Fecha keeps the date of the last voucher read. The month summary title
                        ' below uses it to name the month.
                        dr = ds.Tables("Detalle").NewRow
                        dr("Campo1") = dar3("FECCOMPROBANTE")
                        ' FECCOMPROBANTE arrives as a char(10) dd/mm/yyyy string, and it is
                        ' parsed day first whatever the thread culture.
                        Fecha = Date.ParseExact(CStr(dar3("FECCOMPROBANTE")).Trim, "d/M/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                        dr("Campo2") = dar3("NUMCOMPROBANTE")
                        dr("Campo3") = dar3("PROVEEDOR")
                        dr("Campo4") = dar3("RUC")
                        ' The month name comes from the current culture. Numero12 below stores the
                        ' two-digit month number, for example "03" for March.
                        dr("Campo6") = Format(Fecha, "MMMM")
                        dr("Campo7") = Format(Fecha, "yyyy")

                        ' Val turns a non-numeric ACCION into 0, so such a voucher takes the
                        ' ordinary branch.
                        ACCION = Val(dar3("ACCION"))
                        ' For ACCION 2 the taxed base goes to Numero6 instead of Numero1, and
                        ' Numero4 leaves the base out. With base 100, tax 10, exempt 5 and
                        ' COTIZACION1 1, this gives Numero6 100, Numero2 10, Numero3 5 and Numero4
                        ' 15. The ordinary branch gives Numero1 100 and Numero4 115.
                        If ACCION = 2 Then
                            dr("Numero1") = 0
                            aux.Text = 0
                            ' Each amount goes through aux in the same way: Text is reset to 0,
                            ' loaded with the value, run through TextoSQL, then read back with
                            ' CDbl and divided by FactorCambio.
                            aux.Text = dar3("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero6") = CDbl(aux.Text) / FactorCambio
                            aux.Text = 0
                            aux.Text = dar3("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero2") = CDbl(aux.Text) / FactorCambio
                            aux.Text = 0
                            aux.Text = dar3("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero3") = CDbl(aux.Text) / FactorCambio
                            aux.Text = 0
                            ' Tax and exempt amounts are added together before they reach aux, so
                            ' only their sum goes through TextoSQL.
                            aux.Text = dar3("IMPUESTOSINF") + dar3("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero4") = CDbl(aux.Text) / FactorCambio
                        Else
                            dr("Numero6") = 0
                            aux.Text = 0
                            aux.Text = dar3("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero1") = CDbl(aux.Text) / FactorCambio
                            aux.Text = 0
                            aux.Text = dar3("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero2") = CDbl(aux.Text) / FactorCambio
                            aux.Text = 0
                            aux.Text = dar3("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero3") = CDbl(aux.Text) / FactorCambio
                            aux.Text = 0
                            aux.Text = dar3("TOTALINF")
                            aux.TextoSQL(aux.Text)
                            dr("Numero4") = CDbl(aux.Text) / FactorCambio
                        End If

                        ' The "*" mark in Campo15 is set only for ACCION 1 or 2, and only when
                        ' Mostrar_Marca_No_Generar is True. Otherwise Campo15 stays unset.
                        If ACCION = 1 Or ACCION = 2 Then
                            If Mostrar_Marca_No_Generar = True Then
                                dr("Campo15") = "*"
                            End If
                        End If

                        ' Voucher rows carry the real CODTIPOGASTODET in Numero10. Summary rows
                        ' below put their group counter in the same column.
                        dr("Campo10") = dar3("DESTIPOGASTODET")
                        dr("Numero10") = dar3("CODTIPOGASTODET")
                        dr("Numero11") = dar3("CODTIPOGASTO")
                        dr("Numero12") = Format(Fecha, "MM")
                        ds.Tables("Detalle").Rows.Add(dr)
                    End While
                    ' Each voucher reader is closed before the next type is read, so cnn3 can take
                    ' the next command.
                    dar3.Close()
                End While
                dar2.Close()

                sql = ""
                ' This summary query totals the month per expense-detail type. It applies the same
                ' Nulo, ACCION, cost-centre and branch filters as the voucher query, so its totals
                ' match the voucher rows just added.
                sql = " /*Resumen de un mes*/  " & vbCrLf
                sql = sql & " SELECT DISTINCT(COM.CODTIPOGASTODET),  " & vbCrLf
                sql = sql & " ISNULL((SELECT RTRIM(TIG.NUMTIPOGASTODET) AS NUMTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS NUMTIPOGASTODET,   " & vbCrLf
                sql = sql & " ISNULL((SELECT RTRIM(TIG.DESTIPOGASTODET) AS DESTIPOGASTODET FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET),'') AS DESTIPOGASTODET,  " & vbCrLf
                sql = sql & " ISNULL((SELECT RTRIM(TIG.CODTIPOGASTO) AS CODTIPOGASTO FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '') AS CODTIPOGASTO,  " & vbCrLf
                sql = sql & " ISNULL((SELECT RTRIM(TIG.DESTIPOGASTO) AS DESTIPOGASTO FROM TIPOGASTO TIG WHERE  TIG.CODTIPOGASTO = (  " & vbCrLf
                sql = sql & " ISNULL((SELECT RTRIM(TIG.CODTIPOGASTO) AS CODTIPOGASTO FROM TIPOGASTODET TIG WHERE  COM.CODTIPOGASTODET = TIG.CODTIPOGASTODET), '')  " & vbCrLf
                sql = sql & " )), '') AS DESTIPOGASTO,  " & vbCrLf
                ' Like the voucher query, it sums both raw and COTIZACION1-converted amounts. The
                ' rows below read the INF sums, except ti, which reads the raw IMPUESTOS sum.
                sql = sql & " SUM(COM.IMPORTEBASEIMPO) AS GRAVADAS,SUM(COM.IMPORTEBASEIMPO * COM.COTIZACION1) AS GRAVADASINF," & vbCrLf
                sql = sql & "  SUM(COM.IMPORTEIVA)  AS IMPUESTOS, SUM(COM.IMPORTEIVA * COM.COTIZACION1)  AS IMPUESTOSINF, " & vbCrLf
                sql = sql & " SUM(COM.IMPORTEEXENTA) AS EXENTAS, SUM(COM.IMPORTEEXENTA * COM.COTIZACION1) AS EXENTASINF,  " & vbCrLf
                sql = sql & " SUM((COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA)) AS TOTAL,  " & vbCrLf
                sql = sql & " SUM(((COM.IMPORTEBASEIMPO * COM.COTIZACION1) + (COM.IMPORTEIVA * COM.COTIZACION1) + (COM.IMPORTEEXENTA * COM.COTIZACION1))) AS TOTALINF  " & vbCrLf
                sql = sql & " FROM CONCOMPRAS COM  " & vbCrLf
                sql = sql & " WHERE COM.CODEMPRESA = " & EmpCodigo & "  " & vbCrLf
                sql = sql & " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf
                sql = sql & " (CAST(@Fecha_Desde AS DATETIME)) AND " & vbCrLf
                sql = sql & " (CAST(@Fecha_Hasta AS DATETIME)) AND " & vbCrLf
                sql = sql & " (MONTH(CONVERT(DATETIME, FECCOMPROBANTE, 103))) = " & mes & " AND (YEAR(CONVERT(DATETIME, FECCOMPROBANTE, 103))) = " & anio & " "
                Select Case Nulo
                    Case Is = 1
                        sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                    Case Is = 2
                        sql = sql & " AND COM.CODASIENTO IS NULL "
                End Select

                Select Case Filtro_No_Generar
                    Case Is = 1
                    Case Is = 2
                        sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                    Case Is = 3
                        sql = sql & " AND COM.ACCION = 0 "
                End Select

                If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then

                    sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""

                End If

                If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then

                    sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""

                End If


                ' Ordering by CODTIPOGASTO keeps detail types of the same parent type next to each
                ' other. That is what lets the loop start a new heading only when DESTIPOGASTO
                ' changes.
                sql = sql & " GROUP BY CODTIPOGASTODET  " & vbCrLf
                sql = sql & " ORDER BY CODTIPOGASTO, CODTIPOGASTODET "

                ' cnn2 is used again for the summary, which is possible only because dar2 was
                ' closed just above.
                cmd2 = New SqlCommand(sql, cnn2)
                cmd2.Parameters.AddWithValue("@Fecha_Desde", If(Fecha_Desde, ""))
                cmd2.Parameters.AddWithValue("@Fecha_Hasta", If(Fecha_Hasta, ""))
                cmd2.CommandTimeout = 0
                dar2 = cmd2.ExecuteReader
                ' Antguardar, the totals and corr are declared inside the month loop with initial
                ' values, so they start over for each month.
                Dim Antguardar As String = Nothing
                Dim gt, ti, te, tt As Decimal
                ' corr is raised once per parent-type group. The first group of every month gets
                ' 33435, and the title row and every row of that group share that value in
                ' Numero10.
                Dim corr As Long = 33434

                While dar2.Read

                    ' A heading row with the parent type name in Campo3 is added each time
                    ' DESTIPOGASTO differs from the previous summary row.
                    If Antguardar <> dar2("DESTIPOGASTO") Then
                        corr += 1
                        ' Antguardar is Nothing only before the first group of the month. The
                        ' month title row, built from Fecha's month and year, is therefore added
                        ' once ahead of the first heading.
                        If Antguardar = Nothing Then
                            dr = ds.Tables("Detalle").NewRow
                            dr("Campo10") = "*** RESUMEN MES DE " & Format(Fecha, "MMMM").ToUpper & " " & Format(Fecha, "yyyy") & "***"
                            dr("Numero10") = corr
                            ds.Tables("Detalle").Rows.Add(dr)
                        End If
                        dr = ds.Tables("Detalle").NewRow
                        dr("Numero10") = corr
                        Antguardar = dar2("DESTIPOGASTO")
                        dr("Campo3") = Antguardar
                        ds.Tables("Detalle").Rows.Add(dr)
                    End If

                    ' One total row is added per detail type, with its name in Campo3. The same
                    ' aux conversion and FactorCambio division as the voucher rows apply, and
                    ' Numero6 is always 0.
                    dr = ds.Tables("Detalle").NewRow
                    dr("Numero10") = corr
                    dr("Campo3") = dar2("DESTIPOGASTODET")

                    dr("Numero6") = 0
                    aux.Text = 0
                    aux.Text = dar2("GRAVADASINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero1") = CDbl(aux.Text) / FactorCambio
                    gt = dar2("GRAVADASINF")

                    aux.Text = 0
                    aux.Text = dar2("IMPUESTOSINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero2") = CDbl(aux.Text) / FactorCambio
                    ti = dar2("IMPUESTOS")

                    aux.Text = 0
                    aux.Text = dar2("EXENTASINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero3") = CDbl(aux.Text) / FactorCambio
                    te = dar2("EXENTASINF")

                    aux.Text = 0
                    aux.Text = dar2("TOTALINF")
                    aux.TextoSQL(aux.Text)
                    dr("Numero4") = CDbl(aux.Text) / FactorCambio
                    tt = dar2("TOTALINF")

                    ' gt, ti, te and tt take the latest row's sums but are not read anywhere in
                    ' this method.
                    ds.Tables("Detalle").Rows.Add(dr)
                End While
                ' Once the summary reader closes, cnn2 is free again for the next month's type
                ' query.
                dar2.Close()

            End While
            ' On success the connections are closed here; the header row below is added only
            ' when every query has succeeded.
            dar.Close()
            ser.Cerrar(cnn)
            ser2.Cerrar(cnn2)
            ser3.Cerrar(cnn3)

            ' The Cabecera row is built only after every query has succeeded. A failure leaves
            ' whatever Detalle rows were added and no header row.
            dr = ds.Tables("Cabecera").NewRow
            dr("Campo1") = EmpDescripcion

            ' Val returns 0 for an empty, non-numeric or "0" title size, and 14 is used in those
            ' cases.
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If

            dr("Numero15") = Val(Tamano_Titulo)
            dr("Campo2") = Libro
            dr("Campo3") = Folio
            ' Numero10 is set to 1 only when NumeroDePagina is False. Otherwise it stays unset.
            If NumeroDePagina = False Then
                dr("Numero10") = 1
            End If

            ds.Tables("Cabecera").Rows.Add(dr)

        Catch ex As Exception
            ' The exception is shown rather than rethrown, all three connections are closed, and
            ' the partly filled dataset is still returned below.
            MsgBox(ex.ToString)
            cnn.Close()
            cnn2.Close()
            cnn3.Close()
        End Try

        ' The caller receives the same dataset that is now held in the ds field.
        Return ds

    End Function


End Class
