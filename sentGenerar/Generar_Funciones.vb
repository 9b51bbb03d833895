' Builds and runs the purchase-book queries for one company. Two readers list unposted purchase
' vouchers, grouped by voucher, account and comment: one reads debit detail lines and the other
' reads credit lines. A third routine undoes posting by deleting the accounting entries already
' generated for vouchers in a range. All three open a connection through BD.ABD and keep the
' connection, command, reader and SQL text in the class fields cnn, cmd, dr and sql, so each call
' replaces what an earlier call left there. The two readers return the SqlDataReader still open on
' its connection, while the undo routine closes everything and reports its result through the
' class array a.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Imports System.Math


Partial Public Class Generar

#Region "Libro Compras"

    Public Function LeerLibroComprasDebeMIvaMCuenta(ByVal UsuCodigo As Long, _
                                                    ByVal EmpCodigo As Long, _
                                                    ByVal Fecha_Comprobante_Desde As String, _
                                                    ByVal Fecha_Comprobante_Hasta As String, _
                                                    ByVal Numero_Comprobante_Desde As Long, _
                                                    ByVal Numero_Comprobante_Hasta As Long, _
                                                    ByVal Codigo_Proveedor As Long, _
                                                    ByVal todos As Boolean, _
                                                    ByVal agruparCC As Boolean, _
                                                    ByVal agruparTC As Boolean, _
                                                    ByVal agruparM As Boolean, _
                                                    ByVal agruparFC As Boolean, _
                                                    ByVal generarUNO As Boolean, _
                                                    ByVal Codigo_De_Comprobante As Long) As SqlDataReader
        ' The connection lands in the class field cnn and must stay open as long as the returned
        ' reader is read.
        Dim cct As New BD.ABD
        cnn = cct.Abrir
        Dim sql_Ante As String = ""
        Dim sql_Ante_2 As String = ""
        sql = ""
        ' Each filter is written twice. sql uses alias C for the outer header table. sql_Ante_2
        ' uses CD because the COTI subqueries below alias the header table CONCOMPRAS as CD,
        ' hiding the outer detail alias. The three date branches exclude each other, so at most
        ' one date clause is added.
        If Not Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then
            ' The stored date is parsed with style 103 (dd/mm/yyyy), while both bounds arrive as
            ' string parameters that the server casts to DATETIME.
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@FechaDesde  AS DATETIME)) AND (CAST(@FechaHasta  AS DATETIME))   "
            sql_Ante_2 &= " AND CONVERT(DATETIME, CD.FECCOMPROBANTE, 103) BETWEEN (CAST(@FechaDesde  AS DATETIME)) AND (CAST(@FechaHasta  AS DATETIME))   "
        End If
        If Not Fecha_Comprobante_Desde = "" And Fecha_Comprobante_Hasta = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE,103) >= CAST(@FechaDesde AS DATETIME)"
            sql_Ante_2 &= " AND CONVERT(DATETIME, CD.FECCOMPROBANTE,103) >= CAST(@FechaDesde AS DATETIME)"

        End If
        If Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE,103) <= CAST(@FechaHasta AS DATETIME)"
            sql_Ante_2 &= " AND CONVERT(DATETIME, CD.FECCOMPROBANTE,103) <= CAST(@FechaHasta AS DATETIME)"
        End If

        ' Voucher numbers are concatenated as literals, and zero means no bound. Example: Desde
        ' 100 with Hasta 0 skips this branch and the next one adds only " AND C.NUMCOMPRA >=100".
        If Not Numero_Comprobante_Desde = 0 And Not Numero_Comprobante_Hasta = 0 Then
            sql &= " AND C.NUMCOMPRA between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""
            sql_Ante_2 &= " AND CD.NUMCOMPRA between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""

        End If
        If Not Numero_Comprobante_Desde = 0 And Numero_Comprobante_Hasta = 0 Then
            sql &= " AND C.NUMCOMPRA >=" & Numero_Comprobante_Desde
            sql_Ante_2 &= " AND CD.NUMCOMPRA >=" & Numero_Comprobante_Desde

        End If
        If Numero_Comprobante_Desde = 0 And Not Numero_Comprobante_Hasta = 0 Then
            sql &= " AND C.NUMCOMPRA <=" & Numero_Comprobante_Hasta
            sql_Ante_2 &= " AND CD.NUMCOMPRA <=" & Numero_Comprobante_Hasta
        End If

        If todos = False Then
            sql &= " AND C.CODPROVEEDOR = " & Codigo_Proveedor & " "
            sql_Ante_2 &= " AND CD.CODPROVEEDOR = " & Codigo_Proveedor & " "

        End If

        If Codigo_De_Comprobante <> 0 Then
            sql &= " AND C.CODCOMPROBANTE = " & Codigo_De_Comprobante & " "
            sql_Ante_2 &= " AND CD.CODCOMPROBANTE = " & Codigo_De_Comprobante & " "

        End If

        ' sql_Ante holds the outer-table filters so that sql can be reused for the full statement,
        ' which appends them after its fixed WHERE conditions.
        sql_Ante = sql


        sql = ""
        ' COTI1 and COTI2 average the rates over every unposted debit voucher that passes the same
        ' filters and has this row's currency. They are not limited to this voucher, and ISNULL
        ' turns an empty set into 0. Header amounts are taken once per group, so a voucher with
        ' IVA 21 and two detail lines in one group yields 21.
        sql = " SELECT C.CODCONCOMPRA, C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C.COTIZACION1, C.COTIZACION2, RTRIM(CD.COMENTARIO) AS COMENTARIO, CD.CODPLANCUENTA AS CODPLANCUENTA,  " & vbCrLf & _
                 " SUM(CD.IMPORTEEXENTO)   AS IMPORTEEXENTA, " & vbCrLf & _
                 " SUM(CD.IMPORTENETOGRAVADO)  AS IMPORTEGRABADA, " & vbCrLf & _
                 " MAX(C.IMPORTEIVA)      AS IMPORTEIVA,  " & vbCrLf & _
                 " MAX(C.IMPORTERETENCION)AS IMPORTERETENCION,  " & vbCrLf & _
                 " MAX(C.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO, " & vbCrLf & _
                 " ISNULL((SELECT AVG(CD.COTIZACION1) FROM CONCOMPRAS CD, CONCOMPRASDETALLE CDE WHERE CD.CODCONCOMPRA=CDE.CODCONCOMPRA AND CDE.TIPOMOVIMIENTO=0 AND CD.ACCION <> 2 AND CD.ACCION <> 1 AND CD.CODASIENTO IS NULL AND CD.CODEMPRESA =" & EmpCodigo & " AND C.CODMONEDA=CD.CODMONEDA AND CD.CODIVA IS NULL AND CD.CODCONCOMPRA IN(SELECT CODCONCOMPRA FROM CONCOMPRASDETALLE) " & sql_Ante_2 & "),0) AS COTI1, " & vbCrLf & _
                 " ISNULL((SELECT AVG(CD.COTIZACION2) FROM CONCOMPRAS CD, CONCOMPRASDETALLE CDE WHERE CD.CODCONCOMPRA=CDE.CODCONCOMPRA AND CDE.TIPOMOVIMIENTO=0 AND CD.ACCION <> 2 AND CD.ACCION <> 1 AND CD.CODASIENTO IS NULL AND CD.CODEMPRESA =" & EmpCodigo & " AND C.CODMONEDA=CD.CODMONEDA AND CD.CODIVA IS NULL AND CD.CODCONCOMPRA IN(SELECT CODCONCOMPRA FROM CONCOMPRASDETALLE) " & sql_Ante_2 & "),0) AS COTI2 " & vbCrLf & _
                 " FROM CONCOMPRAS C, CONCOMPRASDETALLE CD  " & vbCrLf & _
                 " WHERE C.CODCONCOMPRA=CD.CODCONCOMPRA AND CD.TIPOMOVIMIENTO=0 AND C.ACCION <> 2 AND C.ACCION <> 1 " & vbCrLf & _
                 " AND C.CODIVA IS NULL AND C.CODCONCOMPRA IN(SELECT CODCONCOMPRA FROM CONCOMPRASDETALLE) " & vbCrLf & _
                 " AND C.CODASIENTO IS NULL AND C.CODEMPRESA = " & EmpCodigo & " "
        sql &= sql_Ante
        ' Grouping on CODCONCOMPRA keeps every voucher separate. Detail lines of one voucher that
        ' share account and comment are summed into a single row.
        sql &= " GROUP BY C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, CD.CODPLANCUENTA, C.CODCONCOMPRA, C.COTIZACION1, C.COTIZACION2, CD.COMENTARIO"
        ' Each optional sort key is followed by a comma, and the last two keys are always
        ' appended, so the list stays valid for every combination of flags. Example: agruparCC and
        ' agruparM set give ORDER BY CODCENTRO, CODMONEDA, CD.CODPLANCUENTA, C.CODCONCOMPRA.
        sql &= " ORDER BY "
        If agruparCC = True Then
            sql &= " CODCENTRO, "
        End If

        If agruparTC = True Then
            sql &= " CODCOMPROBANTE, "
        End If

        If agruparM = True Then
            sql &= " CODMONEDA, "
        End If
        If agruparFC = True Then
            ' agruparFC sorts on both header rates, first COTIZACION1 and then COTIZACION2.
            sql &= " COTIZACION1, COTIZACION2, "
        End If
        sql &= " CD.CODPLANCUENTA, C.CODCONCOMPRA "

        ' On failure the connection is closed and the exception rethrown. On success it stays
        ' open, because the returned reader still reads from it and the caller must close both.
        Try
            cmd = New SqlCommand(sql, cnn)
            ' If(x, "") passes an empty string instead of Nothing, so the parameter always gets a
            ' value, even when its date clause was skipped and the statement never uses it.
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Comprobante_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Comprobante_Hasta, ""))
            dr = cmd.ExecuteReader
        Catch
            cnn.Close()
            Throw
        Finally

        End Try
        Return dr

    End Function

    ''' <summary>
    ''' Credit-side counterpart of the debit reader: the same header conditions and filters, but
    ''' detail lines with TIPOMOVIMIENTO = 1 and no rate-average columns. Its GROUP BY and ORDER BY
    ''' match the debit query, so for the same arguments both readers deliver their rows in the same
    ''' key order.
    ''' </summary>
    Public Function LeerLibroComprasHaberMIvaMCuenta(ByVal UsuCodigo As Long, _
                                                     ByVal EmpCodigo As Long, _
                                                     ByVal Fecha_Comprobante_Desde As String, _
                                                     ByVal Fecha_Comprobante_Hasta As String, _
                                                     ByVal Numero_Comprobante_Desde As Long, _
                                                     ByVal Numero_Comprobante_Hasta As Long, _
                                                     ByVal Codigo_Proveedor As Long, _
                                                     ByVal todos As Boolean, _
                                                     ByVal agruparCC As Boolean, _
                                                     ByVal agruparTC As Boolean, _
                                                     ByVal agruparM As Boolean, _
                                                     ByVal agruparFC As Boolean, _
                                                     ByVal generarUNO As Boolean, _
                                                     ByVal Codigo_De_Comprobante As Long) As SqlDataReader
        Dim cct As New BD.ABD
        cnn = cct.Abrir

        sql = ""
        sql = " SELECT C.CODCONCOMPRA, C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C.COTIZACION1, C.COTIZACION2, RTRIM(CD.COMENTARIO) AS COMENTARIO, CD.CODPLANCUENTA,  " & vbCrLf & _
                " SUM(CD.IMPORTEEXENTO)   AS IMPORTEEXENTA, " & vbCrLf & _
                " SUM(CD.IMPORTENETOGRAVADO)  AS IMPORTEGRABADA, " & vbCrLf & _
                " MAX(C.IMPORTEIVA)      AS IMPORTEIVA,  " & vbCrLf & _
                " MAX(C.IMPORTERETENCION)AS IMPORTERETENCION,  " & vbCrLf & _
                " MAX(C.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO " & vbCrLf & _
                " FROM CONCOMPRAS C, CONCOMPRASDETALLE CD  " & vbCrLf & _
                " WHERE C.CODCONCOMPRA=CD.CODCONCOMPRA AND CD.TIPOMOVIMIENTO = 1 AND C.ACCION <> 2 AND C.ACCION <> 1  " & vbCrLf & _
                " AND C.CODIVA IS NULL AND C.CODCONCOMPRA IN(SELECT CODCONCOMPRA FROM CONCOMPRASDETALLE) " & vbCrLf & _
                " AND C.CODASIENTO IS NULL AND C.CODEMPRESA = " & EmpCodigo & " "


        ' With no subqueries, only the C alias is needed, so each filter is appended straight onto
        ' the statement before GROUP BY.
        If Not Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@FechaDesde  AS DATETIME)) AND (CAST(@FechaHasta  AS DATETIME))   "
        End If
        If Not Fecha_Comprobante_Desde = "" And Fecha_Comprobante_Hasta = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE,103) >= CAST(@FechaDesde AS DATETIME)"

        End If
        If Fecha_Comprobante_Desde = "" And Not Fecha_Comprobante_Hasta = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE,103) <= CAST(@FechaHasta AS DATETIME)"
        End If
        If Not Numero_Comprobante_Desde = 0 And Not Numero_Comprobante_Hasta = 0 Then
            sql &= " AND C.NUMCOMPRA between " & Numero_Comprobante_Desde & " AND " & Numero_Comprobante_Hasta & ""

        End If
        If Not Numero_Comprobante_Desde = 0 And Numero_Comprobante_Hasta = 0 Then
            sql &= " AND C.NUMCOMPRA >=" & Numero_Comprobante_Desde

        End If
        If Numero_Comprobante_Desde = 0 And Not Numero_Comprobante_Hasta = 0 Then
            sql &= " AND C.NUMCOMPRA <=" & Numero_Comprobante_Hasta

        End If

        If todos = False Then
            sql &= " AND C.CODPROVEEDOR = " & Codigo_Proveedor & " "
        End If

        If Codigo_De_Comprobante <> 0 Then
            sql &= " AND C.CODCOMPROBANTE = " & Codigo_De_Comprobante & " "
        End If

        ' Same grouping keys as the debit query, so rows split at the same voucher, account and
        ' comment boundaries.
        sql &= " GROUP BY C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, CD.CODPLANCUENTA, C.CODCONCOMPRA, C.COTIZACION1, C.COTIZACION2, CD.COMENTARIO  "
        sql &= " ORDER BY "
        If agruparCC = True Then
            sql &= " CODCENTRO, "
        End If

        If agruparTC = True Then
            sql &= " CODCOMPROBANTE, "
        End If

        If agruparM = True Then
            sql &= " CODMONEDA, "
        End If
        If agruparFC = True Then
            sql &= " COTIZACION1, COTIZACION2, "
        End If
        sql &= " CD.CODPLANCUENTA, C.CODCONCOMPRA "

        ' As in the debit reader, the connection is closed only on failure and stays open with the
        ' returned reader on success.
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Comprobante_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Comprobante_Hasta, ""))
            dr = cmd.ExecuteReader
        Catch
            cnn.Close()
            Throw
        Finally

        End Try
        Return dr

    End Function

    ''' <summary>
    ''' Removes the accounting entries already generated for posted vouchers of the company that
    ''' match the filters, fall within the company's fiscal period and have ACCION = 0. The returned
    ''' class array a holds the entry number of each removed entry starting at index 1, or a(1) = -1
    ''' when no voucher detail row matched. Desde_C and Hasta_C bound NUMCOMPROBANTE, and empty
    ''' means no bound.
    ''' </summary>
    Public Function RevertirLibroCompraMIvaMCuenta(ByVal UsuCodigo As Long, _
                                                ByVal EmpCodigo As Long, ByVal Desde_Fecha As String, _
                                                ByVal Hasta_Fecha As String, _
                                                ByVal Desde_N As Long, _
                                                ByVal Hasta_N As Long, _
                                                ByVal Desde_C As String, _
                                                ByVal Hasta_C As String) As String()

        Dim cct As New BD.ABD
        cnn = cct.Abrir()
        ' The fiscal period start and end are read from CONPARAMETRO as dd/mm/yyyy text and pasted
        ' into both queries as literals. Vouchers outside that period are therefore excluded
        ' whatever date range the caller passes.
        Dim FechaInicio As String = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),INICIO,103)", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        Dim FechaHasta As String = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),FIN,103)", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        sql = ""

        sql = "SELECT C.CODCONCOMPRA AS CODCONCOMPRA, C.NUMCOMPRA AS NUMCOMPRA, C.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
               "C.CODSUCURSAL AS CODSUCURSAL, C.CODIVA AS CODIVA, C.CODCENTRO AS CODCENTRO, C.CODASIENTO AS CODASIENTO, " & vbCrLf & _
               "C.CODMONEDA AS CODMONEDA, " & vbCrLf & _
               "C.CODPROVEEDOR AS CODPROVEEDOR, CD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
               "RTRIM(CD.COMENTARIO) AS COMENTARIO, " & vbCrLf & _
               "C.NUMCOMPROBANTE AS NUMCOMPROBANTE, " & vbCrLf & _
               "CONVERT(CHAR(10), C.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, " & vbCrLf & _
               "C.TIPOIVA AS TIPOIVA, C.IMPORTEEXENTA AS IMPORTEEXENTA, C.PORCENTAJEIVA AS PORCENTAJEIVA, " & vbCrLf & _
               "C.COHEFICIENTE AS COHEFICIENTE, C.IMPORTERETENCION AS IMPORTERETENCION, " & vbCrLf & _
               "C.IMPORTEGRABADA AS IMPORTEGRABADA, C.IMPORTEIVA AS IMPORTEIVA, " & vbCrLf & _
               "C.IMPORTEBASEIMPO AS IMPORTEBASEIMPO, C.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
               "C.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
               "CD.IMPORTEEXENTO AS IMPORTEEXENTO, " & vbCrLf & _
               "CD.IMPORTENETOGRAVADO AS IMPORTENETOGRAVADO, " & vbCrLf & _
               "CD.TIPOMOVIMIENTO AS TIPOMOVIMIENTO, " & vbCrLf & _
               "ISNULL(C.ACCION, 0) AS LIBRO " & vbCrLf & _
               "FROM CONCOMPRAS C, CONCOMPRASDETALLE CD " & vbCrLf & _
               "WHERE C.CODCONCOMPRA = CD.CODCONCOMPRA And C.CODEMPRESA =" & EmpCodigo & " " & vbCrLf & _
               "AND C.CODASIENTO IS NOT NULL AND C.CODIVA Is NULL " & vbCrLf & _
               "AND C.CODCONCOMPRA IN(SELECT CODCONCOMPRA FROM CONCOMPRASDETALLE) "

        ' Same open-bound rules as the readers: an empty date or a zero number adds no clause.
        If Not Desde_Fecha = "" And Not Hasta_Fecha = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
        End If
        If Desde_Fecha = "" And Not Hasta_Fecha = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) <= CAST(@HastaFecha  AS DATETIME)"

        End If
        If Not Desde_Fecha = "" And Hasta_Fecha = "" Then
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) >= CAST(@DesdeFecha  AS DATETIME)"
        End If

        If Not Desde_N = 0 And Not Hasta_N = 0 Then
            sql &= " AND C.NUMCOMPRA between '" & Desde_N & "' AND '" & Hasta_N & "'"
        End If
        If Desde_N = 0 And Not Hasta_N = 0 Then
            sql &= " AND C.NUMCOMPRA <='" & Hasta_N & "'"

        End If
        If Not Desde_N = 0 And Hasta_N = 0 Then
            sql &= " AND C.NUMCOMPRA >='" & Desde_N & "'"
        End If

        ' The NUMCOMPROBANTE bounds are text, so they go through the @DesdeC and @HastaC
        ' parameters instead of literals.
        If Not Desde_C = "" And Not Hasta_C = "" Then
            sql &= " AND C.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC"
        End If
        If Desde_C = "" And Not Hasta_C = "" Then
            sql &= " AND C.NUMCOMPROBANTE <=@HastaC"

        End If
        If Not Desde_C = "" And Hasta_C = "" Then
            sql &= " AND C.NUMCOMPROBANTE >=@DesdeC"
        End If
        sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST('" & FechaInicio & "'  AS DATETIME)) AND (CAST('" & FechaHasta & "'  AS DATETIME))   "

        ' Both queries require ACCION = 0, and the rows of this one decide the "-1" result.
        sql &= " AND C.ACCION = 0 "

        Dim intCount As Long
        ' dr is a class field. Clearing it first keeps the Finally block from closing a reader
        ' left over from an earlier call when this call fails before ExecuteReader.
        dr = Nothing

        Try
            ' Disposing the previous table can fail, for example when none was created yet. That
            ' failure is ignored so a fresh table is always built.
            Try
                detAsiento3.Dispose()
            Catch ex As Exception
            End Try
            detAsiento3 = New DataTable
            MakeTable3()
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DesdeFecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@HastaFecha", If(Hasta_Fecha, ""))
            cmd.Parameters.AddWithValue("@DesdeC", If(Desde_C, ""))
            cmd.Parameters.AddWithValue("@HastaC", If(Hasta_C, ""))
            dr = cmd.ExecuteReader()

            ' One row is added per matching detail line, so a voucher with three detail lines adds
            ' three rows for the same CODCONCOMPRA. Within this method only the table's row count
            ' is read afterwards.
            While dr.Read
                MakeDataSet3(dr("CODCONCOMPRA"), 1, 1, 1, 1, 1)
            End While
            ' The first reader must be closed before the second ExecuteReader, because ADO.NET
            ' allows only one open reader per connection unless multiple active result sets are
            ' enabled.
            dr.Close()

            sql = ""
            ' DISTINCT yields each entry once even when several vouchers share it, so each entry
            ' is deleted once. Requiring a detail row through IN keeps the voucher set the same as
            ' the join in the first query.
            sql = " SELECT DISTINCT(C.CODASIENTO) " & vbCrLf & _
                " FROM CONCOMPRAS C WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODIVA IS NULL AND C.CODASIENTO IS NOT NULL " & vbCrLf & _
                " AND C.CODCONCOMPRA IN(SELECT CODCONCOMPRA FROM CONCOMPRASDETALLE) "

            If Not Desde_Fecha = "" And Not Hasta_Fecha = "" Then
                sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
            End If
            If Desde_Fecha = "" And Not Hasta_Fecha = "" Then
                sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) <= CAST(@HastaFecha  AS DATETIME)"

            End If
            If Not Desde_Fecha = "" And Hasta_Fecha = "" Then
                sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) >= CAST(@DesdeFecha  AS DATETIME)"
            End If

            If Not Desde_N = 0 And Not Hasta_N = 0 Then
                sql &= " AND C.NUMCOMPRA between " & Desde_N & " AND " & Hasta_N & vbTab
            End If
            If Desde_N = 0 And Not Hasta_N = 0 Then
                sql &= " AND C.NUMCOMPRA <='" & Hasta_N & "'"

            End If
            If Not Desde_N = 0 And Hasta_N = 0 Then
                sql &= " AND C.NUMCOMPRA >='" & Desde_N & "'"
            End If

            If Not Desde_C = "" And Not Hasta_C = "" Then
                sql &= " AND C.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
            End If
            If Desde_C = "" And Not Hasta_C = "" Then
                sql &= " AND C.NUMCOMPROBANTE <=@HastaC"

            End If
            If Not Desde_C = "" And Hasta_C = "" Then
                sql &= " AND C.NUMCOMPROBANTE >=@DesdeC"
            End If
            sql &= " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN (CAST('" & FechaInicio & "'  AS DATETIME)) AND (CAST('" & FechaHasta & "'  AS DATETIME))   "
            sql &= " AND C.ACCION = 0 "

            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DesdeFecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@HastaFecha", If(Hasta_Fecha, ""))
            cmd.Parameters.AddWithValue("@DesdeC", If(Desde_C, ""))
            cmd.Parameters.AddWithValue("@HastaC", If(Hasta_C, ""))
            dr = cmd.ExecuteReader()

            ' a is filled from index 1, and a(0) is not written here.
            intCount = 1
            While dr.Read()
                ' The entry number is looked up before UpdateBoletas and EliminarAsiento act on
                ' that entry.
                a(intCount) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", dr("codasiento"), EmpCodigo)
                ' The query guarantees a non-null CODASIENTO, so this check only keeps code 0 away
                ' from UpdateBoletas. EliminarAsiento is still called for it.
                If dr("codasiento") <> 0 Then
                    UpdateBoletas(1, "NULL", dr("codasiento"), 1)
                End If
                sentAsientos.EliminarAsiento(dr("codasiento"), UsuCodigo, EmpCodigo, 3)
                intCount = intCount + 1
            End While
            ' This check runs after the deletions. Both queries share the ACCION filter, so when
            ' the first query returned nothing, no entry was deleted before a(1) is set.
            If detAsiento3.Rows.Count = 0 Then
                a(1) = -1
            End If


        Finally
            ' With no Catch, a failure propagates after the reader and connection are closed. The
            ' readers differ here: they keep their connection open for the caller.
            If dr IsNot Nothing Then dr.Close()
            cnn.Close()
        End Try
        Return a

    End Function

#End Region

End Class
