' Builds a purchase-ledger report as a DataSet. It loads the table layout from an XML file, runs
' one SQL query over the company's purchase vouchers with optional filters, and copies each result
' row into the Detalle table, converting amounts to the report currency. It then writes a single
' summary row into Cabecera. The date filter text is built once and appended both to an averaging
' subquery and to the main WHERE clause, so both see the same window. The reader and the
' connection are closed in nested Finally blocks whether or not the query succeeds.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports BD

Partial Public Class Informes


    ''' <summary>
    ''' Each paired range filter applies only when both of its bounds are set, meaning non-empty
    ''' dates or nonzero numbers; with one bound missing, that filter is dropped entirely. Nulo
    ''' picks vouchers with or without an accounting entry, and any other value keeps both.
    ''' </summary>
    Function InfMayorCompendio(ByVal Direccion As String, _
                                 ByVal EmpCodigo As Long, _
                                 ByVal EmpDescripcion As String, _
                                 ByVal SucCodigo As Long, _
                                 ByVal CodigoCuentaDesde As String, _
                               ByVal CodigoCuentaHasta As String, _
                               ByVal SucDescripcion As String, _
                                 ByVal Desde_Fecha_Comprobante As String, _
                                 ByVal Hasta_Fecha_Comprobante As String, _
                                 ByVal Desde_Numero_Comprobante As Long, _
                                 ByVal Hasta_Numero_Comprobante As Long, _
                                 ByVal Desde_Numero_Compra As Long, _
                                 ByVal Hasta_Numero_Compra As Long, _
                                 ByVal Desde_Fecha_Grabacion As String, _
                                 ByVal Hasta_Fecha_Grabacion As String, _
                               ByVal Nulo As Integer, _
                               ByVal Desde_Centro_De_Costos As Long, _
                               ByVal Hasta_Centro_De_Costos As Long, _
                               ByVal Desde_Sucursal As Long, _
                               ByVal Hasta_Sucursal As Long, _
                                 ByVal Tamano_Titulo As String, _
                               Optional ByVal FactorCambio As Integer = 0, _
                               Optional ByVal MonInforme As Integer = 1, _
                               Optional ByVal MonPrincipal As Integer = 0, _
                               Optional ByVal MonSecundaria As Integer = 0) As DataSet

        InfMayorCompendio = New DataSet
        ' The XML at Direccion must define the Detalle and Cabecera tables with the Campo and
        ' Numero columns filled below; ReadXml gives the new DataSet that layout.
        InfMayorCompendio.ReadXml(Direccion)

        cnn = ser.Abrir

        Dim Drow As DataRow
        Dim I As Integer
        Dim tempCotizacion2 As Double

        ' Codes shorter than 14 characters get zeros appended until they are 13 long, because the
        ' loop runs from the current length up to 12. For example, a 5-character code gets 8 zeros
        ' and an empty code gets 13, while a 13-character code passes the test but the loop runs
        ' zero times.
        If Len(CodigoCuentaDesde) < 14 Then
            For I = Len(CodigoCuentaDesde) To 1 + 11
                CodigoCuentaDesde = CodigoCuentaDesde & "0"
            Next I
        End If
        ' The upper bound is padded the same way, so both bounds have the same width as the padded
        ' account numbers they are compared with.
        If Len(CodigoCuentaHasta) < 14 Then
            For I = Len(CodigoCuentaHasta) To 1 + 11
                CodigoCuentaHasta = CodigoCuentaHasta & "0"
            Next I
        End If

        ' RangoFecha is reset before use, and each clause starts with AND so it can follow any
        ' WHERE. Quotes in the input are doubled so the literal stays closed, and style 103 reads
        ' the stored dates as day/month/year.
        RangoFecha = ""
        If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
            RangoFecha = RangoFecha & "AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN " & _
                    "(cast('" & Replace(Desde_Fecha_Comprobante, "'", "''") & "' AS DATETIME)) AND " & _
                    "(cast('" & Replace(Hasta_Fecha_Comprobante, "'", "''") & "' AS DATETIME)) "
        End If


        ' The recording-date clause is independent of the voucher-date one, and both may be
        ' applied together.
        If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
            RangoFecha = RangoFecha & "AND CONVERT(DATETIME, COM.FECGRA, 103) BETWEEN " & _
                    "(CAST('" & Replace(Desde_Fecha_Grabacion, "'", "''") & "' AS DATETIME)) AND " & _
                    "(CAST('" & Replace(Hasta_Fecha_Grabacion, "'", "''") & "' AS DATETIME)) "
        End If

        sql = ""

        ' @EMPRE is declared once and reused by the main WHERE and every subquery. The INF columns
        ' multiply each amount by COTIZACION1 and format it with STR: three decimals, except
        ' exempt amounts, which get none. They give 0 when the rate is null. COTIZACION3 averages
        ' COTIZACION2 over all of the company's purchases in the date window, ignoring the other
        ' filters appended later. DEBITO and CREDITO are 0 when the account is not found.
        sql = " DECLARE @EMPRE AS NUMERIC(9) " & vbCrLf & _
        " SET @EMPRE = " & EmpCodigo & vbTab & vbCrLf & _
        "  SELECT COM.NUMCOMPROBANTE, COM.CODCOMPROBANTE, RTRIM(COMPRO.DESCOMPROBANTE) AS DESCOMPROBANTE, " & vbCrLf & _
        "  ISNULL (COM.COTIZACION1,0) AS COTIZACION1,ISNULL (CAST (COM.COTIZACION2 AS FLOAT),0) AS COTIZACION2, " & _
        "ISNULL (COM.CODMONEDA,0) AS CODMONEDA,  " & vbCrLf & _
        "  CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONCOMPRA, COM.NUMCOMPRA, " & vbCrLf & _
        "  (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, PRO.RUC, " & vbCrLf & _
        " COM.IMPORTEBASEIMPO AS GRAVADAS, COM.IMPORTEIVA AS IMPUESTOS, COM.IMPORTEEXENTA AS EXENTAS, " & vbCrLf & _
        " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, " & vbCrLf & _
        "  ISNULL (STR ((COM.IMPORTEBASEIMPO * COM.COTIZACION1),15,3),0) AS GRAVADASINF," & _
        "ISNULL (STR ((COM.IMPORTEIVA * COM.COTIZACION1),15,3),0) AS IMPUESTOSINF, " & vbCrLf & _
        " ISNULL (STR ((((COM.IMPORTEBASEIMPO * COM.COTIZACION1) + (COM.IMPORTEIVA * COM.COTIZACION1) + (COM.COTIZACION1 * COM.IMPORTEEXENTA))),15,3),0) AS TOTALINF, " & vbCrLf & _
        " ISNULL (STR ((COM.IMPORTEEXENTA * COM.COTIZACION1),15,0),0)  AS EXENTASINF, " & vbCrLf & _
        "  CAST (ISNULL ((select AVG (com.cotizacion2)  " & vbCrLf & _
        " FROM CONCOMPRAS COM, PROVEEDOR PRO " & vbCrLf & _
        "  WHERE COM.CODEMPRESA = @EMPRE And PRO.CODPROVEEDOR = COM.CODPROVEEDOR  " & vbCrLf & _
        "  " & RangoFecha & " ),0)AS FLOAT) AS COTIZACION3 , " & vbCrLf & _
        " ISNULL((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAD AND PLA.CODEMPRESA = @EMPRE),0) AS DEBITO, " & vbCrLf & _
        " ISNULL((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAH AND PLA.CODEMPRESA = @EMPRE),0) AS CREDITO, " & vbCrLf & _
        " RTRIM(COMENTARIOD) AS COMENTARIOD, " & vbCrLf & _
        " RTRIM(COMENTARIOH) AS COMENTARIOH,  " & vbCrLf & _
        " ISNULL((SELECT A.NUMASIENTO FROM ASIENTOS A WHERE A.CODEMPRESA = @EMPRE AND A.CODASIENTO = COM.CODASIENTO)              ,0) AS NRO" & vbTab & vbCrLf & _
        "  FROM CONCOMPRAS COM, PROVEEDOR PRO, TIPOCOMPROBANTE COMPRO " & vbCrLf & _
        "  WHERE COM.CODEMPRESA = @EMPRE AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR" & vbTab & " " & vbCrLf & _
        "  AND COM.CODCOMPROBANTE = COMPRO.CODCOMPROBANTE "

        ' 1 keeps only vouchers that have an accounting entry and 2 keeps only those without one.
        Select Case Nulo
            Case 1 : sql = sql & " AND COM.CODASIENTO IS NOT NULL "
            Case 2 : sql = sql & " AND COM.CODASIENTO IS  NULL " & vbTab & "                                                                            "
        End Select

        ' Cost-center limits are concatenated as numbers, and the range is inclusive at both ends.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If

        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If

        If Desde_Numero_Comprobante <> 0 And Hasta_Numero_Comprobante <> 0 Then
            sql = sql & " AND COM.NUMCOMPROBANTE BETWEEN " & Desde_Numero_Comprobante & "  AND " & Hasta_Numero_Comprobante & ""
        End If

        If Desde_Numero_Compra <> 0 And Hasta_Numero_Compra <> 0 Then
            ' NUMCOMPRA is cast to a number so the range compares numerically rather than as text.
            sql = sql & " AND CAST(COM.NUMCOMPRA AS NUMERIC(25))     BETWEEN " & Desde_Numero_Compra & " AND " & Hasta_Numero_Compra & ""
        End If

        ' The debit account, padded to 13 characters as the bounds are, must fall in the range; a
        ' purchase with no debit account counts as account 0, as its DEBITO column shows.
        sql = sql & " AND ISNULL((SELECT CASE LEN(PLA.NUMPLANCUENTA) WHEN 1 THEN CAST(PLA.NUMPLANCUENTA AS VARCHAR(18)) + '000000000000' " & _
            "WHEN 3 THEN CAST(PLA.NUMPLANCUENTA AS VARCHAR(18)) + '0000000000' WHEN 5 THEN CAST(PLA.NUMPLANCUENTA AS VARCHAR(18)) + '00000000' " & _
            "WHEN 7 THEN CAST(PLA.NUMPLANCUENTA AS VARCHAR(18)) + '000000' WHEN 10 THEN CAST(PLA.NUMPLANCUENTA AS VARCHAR(18)) + '000' END " & _
            "FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAD AND PLA.CODEMPRESA = @EMPRE), '0000000000000') BETWEEN @CuentaDesde AND @CuentaHasta "

        ' The same date clauses used inside COTIZACION3 now restrict the main query. Rows come out
        ' by voucher date, then type, then number.
        sql = sql & RangoFecha
        sql = sql & " ORDER BY COM.FECCOMPROBANTE, COM.CODCOMPROBANTE,  COM.NUMCOMPROBANTE"
        Try

            cmd = New SqlCommand(sql, cnn)
            ' The padded account bounds go in as parameters, matching the names used in the
            ' account filter above.
            cmd.Parameters.AddWithValue("@CuentaDesde", CodigoCuentaDesde)
            cmd.Parameters.AddWithValue("@CuentaHasta", CodigoCuentaHasta)
            cmd.CommandTimeout = 300000
            dar = cmd.ExecuteReader
            Try
                Dim NumReg As Long = 0
                While dar.Read
                    Drow = InfMayorCompendio.Tables("Detalle").NewRow
                    Drow.Item("Campo1") = dar.Item("NUMCOMPRA")
                    Drow.Item("Campo2") = dar.Item("NRO")
                    Drow.Item("Campo3") = dar.Item("NUMCOMPROBANTE")
                    Drow.Item("Campo4") = dar.Item("FECCOMPROBANTE")
                    Drow.Item("Campo5") = dar.Item("COMENTARIOD")
                    ' A nonzero FactorCambio overrides per-voucher rates. Rows already in the
                    ' report currency are copied unchanged, and all others divide their INF
                    ' amounts by the factor.
                    If FactorCambio <> 0 Then
                        If MonInforme = dar.Item("CODMONEDA") Then

                            Drow.Item("Numero1") = dar.Item("GRAVADAS")
                            Drow.Item("Numero2") = dar.Item("IMPUESTOS")
                            Drow.Item("Numero3") = dar.Item("EXENTAS")
                            Drow.Item("Numero5") = dar.Item("TOTAL")
                        Else
                            ' aux is reused as a conversion buffer. It is reset first, then each
                            ' INF text is loaded and passed through TextoSQL before being divided.
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            ' For example, a GRAVADASINF of 1500 with a factor of 5 gives 300 in
                            ' Numero1.
                            Drow.Item("Numero1") = aux.Text / FactorCambio
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            Drow.Item("Numero2") = aux.Text / FactorCambio
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            Drow.Item("Numero3") = aux.Text / FactorCambio
                            aux.Text = dar.Item("TOTALINF")
                            aux.TextoSQL(aux.Text)
                            Drow.Item("Numero5") = aux.Text / FactorCambio
                        End If
                    Else

                        ' Without a report factor, rows in another currency are divided by the
                        ' voucher's COTIZACION2. If it is zero or null, the average COTIZACION3 is
                        ' used instead. Both keep their decimals.
                        tempCODMONEDA = dar("CODMONEDA")
                        ' COTIZACION2 arrives as 0 instead of null because the query wraps it in
                        ' ISNULL.
                        tempCotizacion2 = dar("COTIZACION2")
                        If tempCotizacion2 = 0 Then tempCotizacion2 = dar("cotizacion3")

                        If MonInforme = dar.Item("CODMONEDA") Then
                            Drow.Item("Numero1") = dar.Item("GRAVADAS")
                            Drow.Item("Numero2") = dar.Item("IMPUESTOS")
                            Drow.Item("Numero3") = dar.Item("EXENTAS")
                            Drow.Item("Numero5") = dar.Item("TOTAL")
                        ElseIf tempCotizacion2 <> 0 Then
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            ' For example, a GRAVADASINF of 7000 with a voucher rate of 7 gives
                            ' 1000 in Numero1.
                            Drow.Item("Numero1") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            Drow.Item("Numero2") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            Drow.Item("Numero3") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("TOTALINF")
                            aux.TextoSQL(aux.Text)
                            Drow.Item("Numero5") = aux.Text / tempCotizacion2

                        End If

                    End If
                    ' NumReg counts only the rows actually added, and the header reports it.
                    InfMayorCompendio.Tables("Detalle").Rows.Add(Drow)
                    NumReg = NumReg + 1
                End While
                Drow = InfMayorCompendio.Tables("Cabecera").NewRow
                Drow.Item("Campo1") = EmpDescripcion
                ' Val returns 0 for empty or non-numeric text, so the title size falls back to 14.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                Drow.Item("Numero15") = Val(Tamano_Titulo)
                Drow.Item("Numero1") = NumReg
                InfMayorCompendio.Tables("Cabecera").Rows.Add(Drow)
            Finally
                ' The reader is closed before the connection, even if copying a row throws.
                dar.Close()
            End Try
        Finally
            ' If the query throws, the connection is still closed and handed back through
            ' ser.Cerrar.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
    End Function


End Class
