Imports System.Data.SqlClient

Partial Public Class Informes
    ''' <summary>
    ''' Fills the report DataSet with purchase-book lines, one row per detail line of each purchase,
    ''' so a purchase with three detail lines yields three rows that all repeat the purchase's own
    ''' totals. Detalle rows carry account, comment and amounts in the report currency, and a single
    ''' Cabecera row echoes the filters that were applied. The DataSet returned is the shared ds
    ''' field, so a later call replaces it.
    ''' </summary>
    Public Function InfLibroCompraControlMCuenta(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, _
                                    ByVal Desde_Fecha_Comprobante As String, ByVal Hasta_Fecha_Comprobante As String, _
                                    ByVal Desde_Numero_Comprobante As Long, ByVal Hasta_Numero_Comprobante As Long, _
                                    ByVal Desde_Numero_Compra As Long, ByVal Hasta_Numero_Compra As Long, _
                                    ByVal Desde_Fecha_Grabacion As String, ByVal Hasta_Fecha_Grabacion As String, _
                                    ByVal Nulo As Integer, ByVal NumeroDePagina As Boolean, ByVal Filtro_No_Generar As Integer, _
                                    ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
                                    ByVal Tamano_Titulo As String, ByVal candecimales As Integer, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet

        ds.Dispose()

        ' The XML at Direccion must define Detalle and Cabecera tables with every Campo and Numero
        ' column written below, or the row assignments fail at run time.
        ds = New DataSet
        ds.ReadXml(Direccion)
        ser = New BD.ABD
        ' The connection opened here is the one the command uses, and the Finally block hands it
        ' back through Cerrar.
        cnn = ser.Abrir
        ' All three helpers get the decimal count before any amount passes through aux in the
        ' loop.
        aux.TxtMonedaDecimales = candecimales
        aux1.TxtMonedaDecimales = candecimales
        aux2.TxtMonedaDecimales = candecimales

        Dim dr As DataRow

        Dim cotiza As Long
        Dim tempCotizacion2 As Double
        Dim impformatoinf As String

        Try
            ' RangoFecha is built once and used twice: in the outer WHERE and inside the
            ' COTIZACION3 subquery, so the fallback average covers the same date window as the
            ' listed purchases.
            RangoFecha = ""
            ' A date range is applied only when both bounds are non-empty, and the parameters at
            ' 85 and 89 are added under the identical tests, so each @ name in the SQL always has
            ' a value.
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                RangoFecha += "AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) BETWEEN (cast(@DESDEFECCOMPROBANTE AS DATETIME)) AND (cast(@HASTAFECCOMPROBANTE AS DATETIME)) "
            End If
            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                ' Dates are converted with style 103 (day/month/year), so the strings passed in
                ' must use that order.
                RangoFecha += "AND CONVERT(DATETIME, COM.FECGRA, 103) BETWEEN (CAST(@DESDEFECGRABACION AS DATETIME)) AND (CAST(@HASTAFECGRABACION AS DATETIME)) "
            End If

            sql = ""
            ' Every *INF column is the original amount times COTIZACION1, wrapped in ISNULL, so a
            ' purchase with no COTIZACION1 gives 0 there. Example: GRAVADAS 100 with COTIZACION1
            ' 7000 gives GRAVADASINF 700000.
            sql = "DECLARE @EMPRE AS NUMERIC(9) " & vbCrLf & _
                  "SET @EMPRE =" & EmpCodigo & " " & vbCrLf & _
                  "SELECT COM.NUMCOMPROBANTE, COM.CODCOMPROBANTE, RTRIM(COMPRO.DESCOMPROBANTE) AS DESCOMPROBANTE,  " & vbCrLf & _
                  "ISNULL (COM.COTIZACION1,0) AS COTIZACION1,ISNULL (CAST (COM.COTIZACION2 AS FLOAT),0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA,   " & vbCrLf & _
                  "CONVERT(CHAR(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONCOMPRA, COM.NUMCOMPRA,   " & vbCrLf & _
                  "(RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, PRO.RUC,  " & vbCrLf & _
                  "COM.IMPORTEBASEIMPO AS GRAVADAS, COM.IMPORTEIVA AS IMPUESTOS, COM.IMPORTEEXENTA AS EXENTAS,  " & vbCrLf & _
                  "(COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL," & vbCrLf & _
                  "PLA.NUMPLANCUENTA AS NUMPLANCUENTA, PLA.DESPLANCUENTA AS DESPLANCUENTA," & vbCrLf & _
                  "CD.CONLINEA, ISNULL(CD.IMPORTEEXENTO,0) AS IMPORTEEXENTO,ISNULL(CD.IMPORTENETOGRAVADO,0)  AS IMPORTENETOGRAVADO,RTRIM(CD.COMENTARIO)AS COMENTARIO," & vbCrLf & _
                  "ISNULL(CD.IMPORTEEXENTO*COM.COTIZACION1,0) AS IMPORTEEXENTOINF,ISNULL(CD.IMPORTENETOGRAVADO*COM.COTIZACION1,0)  AS IMPORTENETOGRAVADOINF,RTRIM(CD.COMENTARIO)AS COMENTARIO," & vbCrLf & _
                  "CD.TIPOMOVIMIENTO AS TIPOMOVIMIENTO," & vbCrLf & _
                  "ISNULL((SELECT A.NUMASIENTO FROM ASIENTOS A WHERE A.CODEMPRESA = @EMPRE AND A.CODASIENTO = COM.CODASIENTO),0) AS NRO, COM.ACCION,  " & vbCrLf & _
                  "ISNULL (((COM.IMPORTEBASEIMPO * COM.COTIZACION1)),0) AS GRAVADASINF,ISNULL (((COM.IMPORTEIVA * COM.COTIZACION1)),0) AS IMPUESTOSINF,  " & vbCrLf & _
                  "ISNULL ((((COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA)* (COM.COTIZACION1))),0) AS TOTALINF,  " & vbCrLf & _
                  "ISNULL (((COM.IMPORTEEXENTA * COM.COTIZACION1)),0)  AS EXENTASINF, " & vbCrLf & _
                  "CAST (((SELECT AVG (COM.COTIZACION2)FROM CONCOMPRAS COM, PROVEEDOR PRO WHERE COM.CODEMPRESA = @EMPRE AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR " & RangoFecha & "))AS FLOAT) AS COTIZACION3  " & vbCrLf & _
                  "FROM CONCOMPRAS COM, PROVEEDOR PRO, TIPOCOMPROBANTE COMPRO, PLANCUENTAS PLA, CONCOMPRASDETALLE CD " & vbCrLf & _
                  "WHERE COM.CODEMPRESA = @EMPRE AND PRO.CODPROVEEDOR = COM.CODPROVEEDOR AND COM.CODCONCOMPRA=CD.CODCONCOMPRA AND CD.CODPLANCUENTA=PLA.CODPLANCUENTA " & vbCrLf & _
                  "AND COM.CODCOMPROBANTE = COMPRO.CODCOMPROBANTE" & vbTab
            ' Nulo 1 keeps purchases with an accounting entry, 2 keeps those without, and any
            ' other value applies no filter.
            Select Case Nulo
                Case 1 : sql += " AND COM.CODASIENTO IS NOT NULL " 'Con Asiento Contable Generado
                Case 2 : sql += " AND COM.CODASIENTO IS NULL "    'Sin Asiento Contable Generado
            End Select
            ' Filtro_No_Generar 2 keeps ACCION 1 or 2, 3 keeps ACCION 0, and any other value keeps
            ' all.
            Select Case Filtro_No_Generar
                Case 2 : sql += " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                Case 3 : sql += " AND COM.ACCION = 0 "

            End Select
            ' As with the other numeric ranges, a zero in either bound turns this filter off, so a
            ' range cannot start or end at 0.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                sql += " AND COM.CODCENTRO BETWEEN " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If
            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                sql += " AND COM.CODSUCURSAL BETWEEN " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If

            If Desde_Numero_Comprobante <> 0 And Hasta_Numero_Comprobante <> 0 Then
                sql += " AND COM.NUMCOMPROBANTE BETWEEN " & Desde_Numero_Comprobante & "  AND " & Hasta_Numero_Comprobante & ""
            End If
            If Desde_Numero_Compra <> 0 And Hasta_Numero_Compra <> 0 Then
                sql += " AND COM.NUMCOMPRA      BETWEEN " & Desde_Numero_Compra & " AND " & Hasta_Numero_Compra & "   "
            End If

            ' RangoFecha begins with AND, so it must follow the WHERE clauses and come before
            ' ORDER BY; the date, document type and purchase number order is the order the Detalle
            ' rows are added in.
            sql += RangoFecha & " ORDER BY COM.FECCOMPROBANTE, COM.CODCOMPROBANTE, COM.NUMCOMPRA  "
            cmd = New SqlCommand(sql, cnn)
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                cmd.Parameters.AddWithValue("@DESDEFECCOMPROBANTE", Desde_Fecha_Comprobante)
                cmd.Parameters.AddWithValue("@HASTAFECCOMPROBANTE", Hasta_Fecha_Comprobante)
            End If
            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                cmd.Parameters.AddWithValue("@DESDEFECGRABACION", Desde_Fecha_Grabacion)
                cmd.Parameters.AddWithValue("@HASTAFECGRABACION", Hasta_Fecha_Grabacion)
            End If
            ' A timeout of 0 lets the query run with no time limit, which matters for wide date
            ' ranges.
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader
            While dar.Read
                dr = ds.Tables("Detalle").NewRow
                'Carga detalle
                Dim fec As Date = dar.Item("FECCOMPROBANTE")
                ' Numero10 holds the two-digit month and Campo10 its name, e.g. month 3 gives "03"
                ' and its name in the current culture, giving the report a month to group by.
                dr.Item("Numero10") = Format(fec, "MM")
                dr.Item("Campo10") = Format(fec, "MMMM")
                dr.Item("Numero11") = dar.Item("CODCOMPROBANTE")
                dr.Item("Campo11") = dar.Item("DESCOMPROBANTE")
                dr.Item("Campo1") = dar.Item("NUMCOMPROBANTE")
                dr.Item("Campo2") = dar.Item("FECCOMPROBANTE")
                dr.Item("Campo3") = dar.Item("PROVEEDOR")
                dr.Item("Campo4") = dar.Item("RUC")
                dr.Item("Campo5") = dar.Item("NUMCOMPRA")
                dr.Item("Numero6") = dar.Item("NRO")
                dr.Item("Campo9") = EmpDescripcion
                ' TIPOMOVIMIENTO 0 places the account in the Numero4/Campo19 pair and any other
                ' value in Numero5/Campo20, so each row fills only one of the two pairs.
                If dar.Item("TIPOMOVIMIENTO") = 0 Then
                    dr.Item("Numero4") = dar.Item("NUMPLANCUENTA")
                    dr.Item("Campo19") = dar.Item("DESPLANCUENTA")
                Else
                    dr.Item("Numero5") = dar.Item("NUMPLANCUENTA")
                    dr.Item("Campo20") = dar.Item("DESPLANCUENTA")
                End If
                dr.Item("Campo6") = dar.Item("COMENTARIO")
                dr.Item("Campo7") = dar.Item("CONLINEA")

                ' A nonzero FactorCambio counts as True: all foreign amounts are then converted
                ' with that single factor instead of each purchase's own rate.
                If FactorCambio Then
                    ' Purchases already in the report currency keep their original amounts with no
                    ' conversion.
                    If MonInforme = dar.Item("CODMONEDA") Then
                        dr.Item("Numero1") = dar.Item("GRAVADAS")
                        dr.Item("Numero2") = dar.Item("IMPUESTOS")
                        dr.Item("Numero3") = dar.Item("EXENTAS")
                        dr.Item("Numero9") = dar.Item("TOTAL")

                        dr.Item("Numero7") = dar.Item("IMPORTEEXENTO") ' ISNULL(CD.IMPORTEEXENTO,0) AS IMPORTEEXENTO
                        dr.Item("Numero8") = dar.Item("IMPORTENETOGRAVADO") 'ISNULL(CD.IMPORTENETOGRAVADO,0)  AS IMPORTENETOGRAVADO
                    Else
                        ' Other currencies take the local amount (amount × COTIZACION1) divided by
                        ' the given factor. Example: 100 at COTIZACION1 7000 with FactorCambio
                        ' 6500 gives 700000 / 6500 ≈ 107.69.
                        aux.Text = 0
                        aux.Text = dar.Item("GRAVADASINF")
                        aux.TextoSQL(aux.Text)
                        dr.Item("Numero1") = aux.Text / FactorCambio
                        aux.Text = 0
                        aux.Text = dar.Item("IMPUESTOSINF")
                        aux.TextoSQL(aux.Text)
                        dr.Item("Numero2") = aux.Text / FactorCambio
                        aux.Text = 0
                        aux.Text = dar.Item("EXENTASINF")
                        aux.TextoSQL(aux.Text)
                        dr.Item("Numero3") = aux.Text / FactorCambio
                        aux.Text = 0
                        aux.Text = dar.Item("TOTALINF")
                        aux.TextoSQL(aux.Text)
                        dr.Item("Numero9") = aux.Text / FactorCambio
                        aux.Text = 0
                        aux.Text = dar.Item("IMPORTEEXENTOINF")
                        aux.TextoSQL(aux.Text)
                        dr.Item("Numero7") = aux.Text / FactorCambio
                        aux.Text = 0
                        aux.Text = dar.Item("IMPORTENETOGRAVADOINF")
                        aux.TextoSQL(aux.Text)
                        dr.Item("Numero8") = aux.Text / FactorCambio
                    End If
                Else
                    ' With no fixed factor, each purchase's COTIZACION2 is the divisor, and where
                    ' it is 0 the average COTIZACION2 over the filtered range stands in.
                    tempCotizacion2 = dar.Item("COTIZACION2")
                    If tempCotizacion2 = 0 Then
                        tempCotizacion2 = dar.Item("COTIZACION3")
                    End If
                    If MonInforme = dar.Item("CODMONEDA") Then
                        dr.Item("Numero1") = dar.Item("GRAVADAS")
                        dr.Item("Numero2") = dar.Item("IMPUESTOS")
                        dr.Item("Numero3") = dar.Item("EXENTAS")
                        dr.Item("Numero9") = dar.Item("TOTAL")

                        dr.Item("Numero7") = dar.Item("IMPORTEEXENTO") ' ISNULL(CD.IMPORTEEXENTO,0) AS IMPORTEEXENTO
                        dr.Item("Numero8") = dar.Item("IMPORTENETOGRAVADO") 'ISNULL(CD.IMPORTENETOGRAVADO,0)  AS IMPORTENETOGRAVADO
                    Else
                        ' Purchases in the secondary currency get the amount times COTIZACION1 and
                        ' no division, so their values are in the currency that COTIZACION1
                        ' converts into.
                        If MonSecundaria = dar.Item("CODMONEDA") Then
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero1") = aux.Text
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero2") = aux.Text
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero3") = aux.Text
                            aux.Text = dar.Item("TOTALINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero9") = aux.Text
                            aux.Text = 0
                            aux.Text = dar.Item("IMPORTEEXENTOINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero7") = aux.Text
                            aux.Text = 0
                            aux.Text = dar.Item("IMPORTENETOGRAVADOINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero8") = aux.Text
                        Else
                            ' Any other currency is brought to local by COTIZACION1 and then
                            ' divided by COTIZACION2 or its average. Example: 50 × 7000 = 350000,
                            ' and 350000 / 7000 gives 50.
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero1") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("IMPUESTOSINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero2") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero3") = aux.Text / tempCotizacion2
                            aux.Text = dar.Item("TOTALINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero9") = aux.Text / tempCotizacion2
                            aux.Text = 0
                            aux.Text = dar.Item("IMPORTEEXENTOINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero7") = aux.Text / tempCotizacion2
                            aux.Text = 0
                            aux.Text = dar.Item("IMPORTENETOGRAVADOINF")
                            aux.TextoSQL(aux.Text)
                            dr.Item("Numero8") = aux.Text / tempCotizacion2
                        End If
                    End If

                End If
                ' ACCION 1 or 2 are the same values that Filtro_No_Generar 2 keeps; the "*" in
                ' Campo15 appears only when the caller asks for the mark.
                If Val(dar.Item("ACCION")) = 1 Or Val(dar.Item("ACCION")) = 2 Then
                    If Mostrar_Marca_No_Generar = True Then
                        dr.Item("Campo15") = "*"
                    End If
                End If

                ' Each row is added only after every column is set, so a failed conversion above
                ' stops the loop with no half-filled row in the table.
                ds.Tables("Detalle").Rows.Add(dr)
            End While
            'Carga cabecera
            dr = ds.Tables("Cabecera").NewRow
            ' The single Cabecera row echoes only the ranges that were really applied, using the
            ' same both-bounds tests as the filters.
            dr.Item("Campo9") = EmpDescripcion
            If Desde_Fecha_Comprobante <> "" And Hasta_Fecha_Comprobante <> "" Then
                dr.Item("Campo1") = Desde_Fecha_Comprobante
                dr.Item("Campo2") = Hasta_Fecha_Comprobante
            End If
            If Desde_Numero_Comprobante <> 0 And Hasta_Numero_Comprobante <> 0 Then
                dr.Item("Campo3") = Desde_Numero_Comprobante
                dr.Item("Campo4") = Hasta_Numero_Comprobante
            End If
            If Desde_Numero_Compra <> 0 And Hasta_Numero_Compra <> 0 Then
                dr.Item("Campo5") = Desde_Numero_Compra
                dr.Item("Campo6") = Hasta_Numero_Compra
            End If
            If Desde_Fecha_Grabacion <> "" And Hasta_Fecha_Grabacion <> "" Then
                dr.Item("Campo7") = Desde_Fecha_Grabacion
                dr.Item("Campo8") = Hasta_Fecha_Grabacion
            End If

            ' Numero10 set to 1 is the flag for hiding page numbers; when they are shown it stays
            ' unset.
            If Not NumeroDePagina Then
                dr.Item("Numero10") = 1 'no muestra numero de pagina
            End If
            ' Val gives 0 for empty or non-numeric text, so "" and "abc" both fall back to a title
            ' size of 14, while "16" stays 16.
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If
            dr.Item("Numero15") = Val(Tamano_Titulo)
            ds.Tables("Cabecera").Rows.Add(dr)
        Finally
            ' The Finally block runs on success and on failure; the reader is closed only if one
            ' was opened, and the connection is always handed to Cerrar.
            If dar IsNot Nothing Then dar.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Lists exchange rates per currency for one company, with sale and collection factors and
    ''' movement date, plus a Cabecera row holding the company name and the row count.
    ''' </summary>
    Public Function InfMoneda(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal condiciones As String) As DataSet
        ' Unlike the purchase report, this DataSet is local, so each call returns a new one.
        Dim ds As New DataSet
        ds.ReadXml(Direccion)
        ' ser is not created here, so the instance must already hold it, as
        ' InfLibroCompraControlMCuenta sets it.
        cnn = ser.Abrir
        Dim dr As DataRow

        sql = ""

        sql = " SELECT RTRIM(M.CODMONEDA) AS CODMONEDA,RTRIM (M.NUMMONEDA)AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA," & vbCrLf & _
            " C.FACTORVENTA AS VENTA, C.FACTORCOBRO AS COBRO, CONVERT (VARCHAR (10),C.FECHAMOVIMIENTO,103) AS FECHA " & vbCrLf & _
            " FROM MONEDA M, COTIZACION C " & vbCrLf & _
            " WHERE C.CODMONEDA = M.CODMONEDA And C.CODEMPRESA = " & EmpCodigo & "  "
        ' condiciones is added as-is after the company test, so it must be empty or start with
        ' AND.
        sql += " " & condiciones & ""

        ' Ordering by currency and then by date keeps each currency's rates together in time
        ' order.
        sql += " ORDER BY M.CODMONEDA,C.FECHAMOVIMIENTO "

        Try
            cmd = New SqlCommand(sql, cnn)

            ' ExecuteReader is inside the outer Try, so its failure still reaches the Cerrar call
            ' at 309.
            dar = cmd.ExecuteReader
            Try
                ' num counts the Detalle rows added and goes into the header as the record count.
                Dim num As Long = 0
                While dar.Read

                    dr = ds.Tables("Detalle").NewRow

                    dr.Item("Campo1") = dar.Item("NUMMONEDA")
                    dr.Item("Campo2") = dar.Item("DESMONEDA")
                    dr.Item("Numero1") = dar.Item("VENTA")
                    ' The column name is written in lower case here, which works because DataRow
                    ' column lookup is case-insensitive when the exact case is not found.
                    dr.Item("numero2") = dar.Item("COBRO")
                    dr.Item("Campo5") = dar.Item("FECHA")

                    ds.Tables("Detalle").Rows.Add(dr)
                    num = num + 1
                End While
                ' If an exception is raised while reading, this header row is skipped; the
                ' exception is caught and the DataSet comes back with only the detail rows added
                ' so far.
                dr = ds.Tables("Cabecera").NewRow

                dr.Item("Campo1") = EmpDescripcion
                dr.Item("Numero1") = num
                ds.Tables("Cabecera").Rows.Add(dr)
            Catch ex1 As Exception

            Finally
                ' The inner Finally closes both reader and connection before the outer Finally
                ' calls Cerrar again.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        ' The DataSet is returned whether or not reading finished, since both Finally blocks run
        ' before this line.
        Return ds
    End Function

End Class
