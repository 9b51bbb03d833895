Imports BD
Imports System.data
Imports System.data.SqlClient
Imports SentLibroCompra

Partial Public Class Informes

#Region "Libro Compra en Dolares IVA multimoneda"

    ''' <summary>
    ''' Builds the purchase ledger into the shared ds. It adds one "Detalle" row per purchase,
    ''' ordered by date and then voucher number, and one "Cabecera" row with the company data.
    ''' Accion 2 rows put the taxable base in Numero6 and 0 in Numero1. All other rows do the
    ''' reverse. Numero2 holds the 10% tax, Numero7 the 5% tax, Numero3 the exempt amount, Numero4
    ''' the total and Numero8 the ACCION value.
    ''' </summary>
    Function InfLibroCompraMIVAUltimo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer, ByVal MostrarCabecera As Boolean, ByVal Filtro_No_Generar As Integer, ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal candecimales As Integer, ByVal GeneranNo As Integer, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet

        ' ClsSentLibroCompra is used only to fetch the per-rate tax rows of a purchase through
        ' DsRecorrerDescripcionMIVA. That happens only for purchases whose CODIVA is null, so
        ' purchases with CODIVA set never reach it.
        Dim ClsSentLibroCompra As New LibroCompra
        Dim ClsFunciones As New Funcion.Funcion
        Dim _dataset As DataSet
        Dim drrow As DataRow
        ' tempCotizacion2 is the divisor used when FactorCambio is 0 and the row is in neither the
        ' report currency nor the secondary currency. It is reloaded for each row from
        ' COTIZACION2, or from COTIZACION3 when that is 0, so one row's rate never carries into
        ' the next.
        Dim tempCotizacion2 As Double
        Try
            _dataset = New DataSet
        Catch ex As Exception
        End Try

        ' ds is a class-level field reused on every call. The previous contents are discarded and
        ' the layout is reloaded from the XML file at Direccion. That file must define the
        ' "Detalle" and "Cabecera" tables with the Campo and Numero columns written below.
        ds.Dispose()
        ds = New DataSet
        ' ReadXml loads whatever inline schema and rows the file holds, so any rows already in the
        ' file stay ahead of the ones added below. This step and the connection opening run before
        ' the Try, so a failure here reaches the caller instead of the message box.
        ds.ReadXml(Direccion)

        ser = New ABD
        ' cnn serves the detail query and then the header query, one after the other. It is closed
        ' at the end of the Try on success, or handed to ser.Cerrar in the Catch when an error
        ' occurs.
        cnn = ser.Abrir

        ' The three helpers share the caller's decimal count. Every converted amount below goes
        ' through aux before it is stored.
        aux.TxtMonedaDecimales = candecimales
        aux1.TxtMonedaDecimales = candecimales
        aux2.TxtMonedaDecimales = candecimales

        ' Fecha holds the current purchase's date. It is parsed once per row and then used for the
        ' month name, the year and the two-digit month.
        Dim Fecha As Date
        Dim Accion As Integer


        ' IMPUESTOS_5 and IMPUESTOS_10 carry the row's tax at each rate into the Numero4 total. In
        ' the converted paths they hold the amount times COTIZACION1, before any division. In the
        ' unconverted paths they hold the stored amount.
        Dim IMPUESTOS_5 As Decimal
        Dim IMPUESTOS_10 As Decimal
        ' II, MarcaIva and Max_Reg serve the per-rate loops in most branches. II is a Decimal
        ' counter that is converted to an Integer row index on each Rows.Item call.
        Dim II As Decimal
        Dim MarcaIva As String
        Dim IMPONIBLE_10_US As Boolean
        Dim Max_Reg As Decimal

        Dim III As Decimal

        ' The _P set is used only by the Accion 2 loop for report-currency rows with no fixed
        ' factor. Each loop resets its own counters before use, so splitting these variables from
        ' the plain ones does not change any result.
        Dim II_P As Decimal
        Dim MarcaIva_P As String
        Dim IMPONIBLE_10_US_P As Boolean
        Dim Max_Reg_P As Decimal
        Dim III_P As Decimal

        ' The _P_IS set serves only the Accion 2 loop for secondary-currency rows with no fixed
        ' factor, and is reset the same way before each use.
        Dim II_P_IS As Decimal
        Dim III_P_IS As Decimal
        Dim MarcaIvaInf_P_IS As String
        Dim IMPONIBLE_10_Us_P_IS As Boolean
        Dim Max_Reg2_P_IS As Decimal

        Try

            sql = ""
            ' COTIZACION1 defaults to 1 when null, so the ...INF columns equal the stored amounts
            ' for rows without a rate. COTIZACION2 and COTIZACION3 are cast to FLOAT, so their
            ' fractional part is kept. COTIZACION3 is the average COTIZACION2 of all the company's purchases
            ' in the date range. The Nulo, ACCION, cost center and branch filters below do not
            ' apply to it. AVG skips null rates, and the value is 0 when there is nothing to
            ' average.
            sql = "  SELECT COM.NUMCOMPROBANTE, ISNULL(COM.COTIZACION1,1) AS COTIZACION1, ISNULL (CAST (COM.COTIZACION2 AS FLOAT),0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA, CONVERT(char(10), COM.FECCOMPROBANTE, 103) AS FECCOMPROBANTE, COM.CODCONCOMPRA,COM.CODIVA, COM.NUMCOMPRA,   " & vbCrLf & _
                  " (RTRIM(PRO.APELLIDO) + ' ' + RTRIM(PRO.NOMBRE)) AS PROVEEDOR, rtrim(PRO.RUC) as RUC, " & vbCrLf & _
                  " COM.IMPORTEBASEIMPO AS GRAVADAS, COM.IMPORTEIVA  AS IMPUESTOS, COM.IMPORTEEXENTA  AS EXENTAS, " & vbCrLf & _
                  " (COM.IMPORTEBASEIMPO + COM.IMPORTEIVA + COM.IMPORTEEXENTA) AS TOTAL, COM.ACCION ," & vbCrLf & _
                  " ISNULL ((COM.IMPORTEBASEIMPO * ISNULL(COM.COTIZACION1,1)),0) AS GRAVADASINF,ISNULL((COM.IMPORTEIVA * ISNULL(COM.COTIZACION1,1)),0) AS IMPUESTOSINF,  " & vbCrLf & _
                  " ISNULL (((((ISNULL(COM.COTIZACION1,1) * COM.IMPORTEBASEIMPO) + (ISNULL(COM.COTIZACION1,1) * COM.IMPORTEIVA) + (COM.IMPORTEEXENTA * ISNULL(COM.COTIZACION1,1))))),0) AS TOTALINF,  " & vbCrLf & _
                  " ISNULL (((COM.IMPORTEEXENTA * ISNULL(COM.COTIZACION1,1))),0)  AS EXENTASINF," & vbCrLf & _
                  " CAST (ISNULL ((select AVG (com.cotizacion2) " & vbCrLf & _
                  " FROM CONCOMPRAS COM, PROVEEDOR PRO          " & vbCrLf & _
                  " WHERE COM.CODEMPRESA = " & EmpCodigo & " And PRO.CODPROVEEDOR = COM.CODPROVEEDOR " & vbCrLf & _
                  " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN  " & vbCrLf & _
                  " (cast(@FechaDesde AS DATETIME)) AND  " & vbCrLf & _
                  " (cast(@FechaHasta AS DATETIME))),0)AS FLOAT) AS COTIZACION3" & vbCrLf & _
                  " FROM CONCOMPRAS COM, PROVEEDOR PRO  " & vbCrLf & _
                  " WHERE COM.CODEMPRESA = " & EmpCodigo & " And PRO.CODPROVEEDOR = COM.CODPROVEEDOR "

            ' Nulo 1 keeps only entries with an accounting entry (CODASIENTO set), 2 keeps only
            ' those without one, and any other value keeps all entries.
            Select Case Nulo
                Case 1
                    sql = sql & " AND COM.CODASIENTO IS NOT NULL "
                Case 2
                    sql = sql & " AND COM.CODASIENTO IS NULL "
            End Select
            ' When GeneranNo is nonzero, Filtro_No_Generar is ignored and ACCION 1 rows are always
            ' excluded. Otherwise, filter 2 keeps ACCION 1 and 2, filter 3 keeps ACCION 0, and any
            ' other value keeps all.
            If GeneranNo = 0 Then
                Select Case Filtro_No_Generar
                    Case 2
                        sql = sql & " AND (COM.ACCION = 1 OR COM.ACCION = 2 )"
                    Case 3
                        sql = sql & " AND COM.ACCION = 0 "
                End Select
            Else
                sql = sql & " AND COM.ACCION <> 1 "
            End If
            ' The range applies only when both bounds are nonzero. If either bound is 0, no cost
            ' center filter is added.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                ' The bounds are written into the text as numbers. BETWEEN includes both ends, and
                ' a Desde above its Hasta matches no row, so the report comes back empty rather
                ' than failing.
                sql = sql & " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
            End If
            ' Same rule as the cost center range: both bounds must be nonzero or every branch is
            ' included.
            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                sql = sql & " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
            End If
            ' The date values are sent as strings and cast to DATETIME by the server. How they are
            ' read therefore depends on the connection's date format settings. BETWEEN includes
            ' both ends.
            sql = sql & " AND CONVERT(datetime, COM.FECCOMPROBANTE, 103) BETWEEN " & vbCrLf & _
                    "(cast(@FechaDesde AS DATETIME)) AND " & vbCrLf & _
                        "(cast(@FechaHasta AS DATETIME)) " & vbCrLf & _
                        " ORDER BY CONVERT(datetime, COM.FECCOMPROBANTE, 103), COM.NUMCOMPROBANTE "

            ' The final text uses each date parameter twice, once in the COTIZACION3 subquery and
            ' once in the outer WHERE. The single parameter of each name added below feeds both
            ' places.
            cmd = New SqlCommand(sql, cnn)
            ' A timeout of 0 makes the command wait with no limit.
            cmd.CommandTimeout = 0
            ' A null date parameter is sent as an empty string instead of DBNull.
            cmd.Parameters.AddWithValue("@FechaDesde", If(Fecha_Desde, ""))
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
            ' The reader stays open for the whole loop and is closed only after it, so rows reach
            ' Detalle in the query's date-then-voucher order.
            dar = cmd.ExecuteReader

            ' For Decimal, Nothing is 0. Both taxes are reset again inside every branch, so values
            ' from one row never reach the next.
            IMPUESTOS_10 = Nothing
            IMPUESTOS_5 = Nothing
            ' Each Read produces one Detalle row. An exception in any row leaves the loop and
            ' jumps to the outer Catch, and the rows already added stay in Detalle.
            While dar.Read = True
                ' NewRow gives a detached row with the Detalle columns. Nothing set on it shows in
                ' the table until the Rows.Add at the end of the iteration.
                drrow = ds.Tables("Detalle").NewRow
                drrow.Item("Campo1") = dar.Item("NUMCOMPRA")
                drrow.Item("Campo2") = dar.Item("NUMCOMPROBANTE")
                ' Campo3 keeps the date text exactly as the query formatted it, dd/mm/yyyy,
                ' whatever the culture. Only the derived month and year columns go through the
                ' Date conversion.
                drrow.Item("Campo3") = dar.Item("FECCOMPROBANTE")
                ' FECCOMPROBANTE arrives as a dd/mm/yyyy string (style 103). The implicit
                ' conversion to Date uses the current culture, so the month and year columns are
                ' right only where that culture puts the day before the month.
                Fecha = dar.Item("FECCOMPROBANTE")
                ' PROVEEDOR joins the trimmed surname and name with one space. Under SQL Server's
                ' default CONCAT_NULL_YIELDS_NULL setting, a null surname or name makes the whole
                ' value null.
                drrow.Item("Campo4") = dar.Item("PROVEEDOR")
                ' A blank supplier RUC is shown as the placeholder text.
                If dar.Item("RUC") = "" Then
                    drrow.Item("Campo5") = "XXXXX"
                Else
                    ' The query trims RUC on the right. A RUC made only of spaces therefore counts
                    ' as blank and gets the placeholder, and any other RUC is copied without
                    ' trailing spaces.
                    drrow.Item("Campo5") = dar.Item("RUC")
                End If
                ' The month name is formatted in the current culture's language.
                drrow.Item("Campo6") = Format(Fecha, "MMMM")
                ' Campo7 is the four-digit year of the same parsed date, so it depends on the same
                ' culture conversion as Campo6.
                drrow.Item("Campo7") = Format(Fecha, "yyyy")
                ' Both tax columns start at 0, so a row without a tax at that rate shows 0 rather
                ' than an empty cell.
                drrow.Item("Numero2") = 0
                drrow.Item("Numero7") = 0
                ' Val parses the text form of ACCION, and the Double result is narrowed into the
                ' Integer Accion. Accion then drives both the outer split of the loop and the "*"
                ' marker further down.
                Accion = Val(dar.Item("ACCION"))
                drrow.Item("Numero8") = Accion
                ' Both halves of this If run the same amount logic: first a fixed factor or the
                ' row rate, then a split on currency. They differ in the column that takes the
                ' taxable base, in how the secondary currency is tested under a fixed factor, and
                ' in which tax the unconverted fixed-factor total adds.
                If Accion = 2 Then

                    ' A nonzero FactorCambio is one fixed divisor for every converted amount. With
                    ' 0, each row uses its own COTIZACION2, or COTIZACION3 when COTIZACION2 is 0.
                    ' Example: GRAVADAS 100 with COTIZACION1 7000 gives GRAVADASINF 700000. With
                    ' FactorCambio 7000, Numero6 is 100. With FactorCambio 0 and COTIZACION2 6900,
                    ' Numero6 is 700000 / 6900 ≈ 101.45.
                    If FactorCambio <> 0 Then
                        ' Three cases here. The report currency that is also the secondary
                        ' currency uses converted amounts divided by FactorCambio. The report
                        ' currency alone uses raw amounts. Any other currency uses converted
                        ' amounts divided by FactorCambio.
                        If MonInforme = dar.Item("CODMONEDA") Then
                            ' This test sits inside the check that CODMONEDA equals MonInforme, so
                            ' it holds exactly when MonSecundaria equals MonInforme. In that case
                            ' converted amounts divided by FactorCambio are used instead of the
                            ' stored amounts.
                            If MonSecundaria = dar.Item("codmoneda") Then
                                aux.Text = 0
                                ' GRAVADASINF is the base already multiplied by COTIZACION1. The
                                ' value passes through aux and TextoSQL and is read back from
                                ' aux.Text, so the division relies on VB's implicit conversion of
                                ' that text to a number.
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' Example: GRAVADASINF 350000 with FactorCambio 7000 stores 50 in
                                ' Numero6.
                                drrow.Item("Numero6") = aux.Text / FactorCambio
                                ' Numero1 is set to 0 explicitly so the base appears in one column
                                ' only, and the other column reads 0 instead of staying empty.
                                drrow.Item("Numero1") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                ' With a null CODIVA the tax comes from the per-rate rows of
                                ' DsRecorrerDescripcionMIVA (table "Table", columns PORCENTAJEIVA
                                ' and Impuesto). Otherwise the whole IMPORTEIVA goes to the 10%
                                ' column and the 5% column is 0. Only rates 5 and 10 are used. If
                                ' two rows share a rate, the later one replaces the earlier one
                                ' instead of adding to it. An empty table gives Max_Reg = -1, so
                                ' the loop does not run and both taxes stay 0.
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    ' _dataset is replaced on every call, so it always holds only
                                    ' the current purchase's rate rows.
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II = Nothing
                                    MarcaIva = Nothing
                                    III = Nothing
                                    IMPONIBLE_10_US = False
                                    ' The count minus one makes the For loop cover every row, and
                                    ' no row at all when the table is empty.
                                    Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                    For II = 0 To Max_Reg
                                        ' MarcaIva is a String, so comparing it with 10 or 5 is
                                        ' numeric. A PORCENTAJEIVA stored as 10.00 still matches
                                        ' 10.
                                        MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                        If MarcaIva = 10 Then
                                            ' The per-rate tax is brought to COTIZACION1 terms
                                            ' before dividing, the same way as the base. Example:
                                            ' Impuesto 50 at rate 10 with COTIZACION1 7000 and
                                            ' FactorCambio 7000 gives Numero2 = 50.
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            ' IMPUESTOS_10 keeps this product for the total at the
                                            ' end of the branch, so the total counts the same
                                            ' converted tax as Numero2 does before its division.
                                            aux.Text = IMPUESTOS_10
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero2") = aux.Text / FactorCambio
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIva = 5 Then
                                            ' Example: Impuesto 20 at rate 5 with COTIZACION1 7000
                                            ' gives IMPUESTOS_5 = 140000. With FactorCambio 7000,
                                            ' Numero7 = 20.
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_5
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero7") = aux.Text / FactorCambio
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    ' IMPUESTOSINF is the whole tax already multiplied by
                                    ' COTIZACION1, and it is divided here the same way as the
                                    ' base. IMPUESTOS_10 stays 0 until it is loaded from the same
                                    ' column just before the total.
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    drrow.Item("Numero2") = aux.Text / FactorCambio
                                    drrow.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                ' Numero3 is the exempt amount in the same units as the base:
                                ' EXENTAS times COTIZACION1, then divided by FactorCambio.
                                drrow.Item("Numero3") = aux.Text / FactorCambio
                                ' aux.Text is assigned three times and only the last assignment
                                ' counts. The total is exempt + 5% tax + 10% tax + taxable base,
                                ' all in COTIZACION1 terms, and is divided afterwards.
                                aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                ' Example: EXENTASINF 0, IMPUESTOS_10 70000, IMPUESTOS_5 0,
                                ' GRAVADASINF 700000 and FactorCambio 7000 give Numero4 = 770000 /
                                ' 7000 = 110.
                                If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                                ' Every addend here is in COTIZACION1 terms, so one division puts
                                ' Numero4 in the same units as the other amount columns of the
                                ' row.
                                aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                                drrow.Item("Numero4") = aux.Text / FactorCambio
                            Else
                                ' In the report currency but not the secondary one, the stored
                                ' amounts are used directly, with no rate applied.
                                drrow.Item("Numero6") = dar.Item("GRAVADAS")
                                drrow.Item("Numero1") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II = Nothing
                                    MarcaIva = Nothing
                                    III = Nothing
                                    IMPONIBLE_10_US = False
                                    Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                    For II = 0 To Max_Reg
                                        MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                        If MarcaIva = 10 Then
                                            ' No COTIZACION1 factor is applied here. The rate
                                            ' row's Impuesto is stored as it is, matching the raw
                                            ' base in Numero6.
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto")
                                            drrow.Item("Numero2") = IMPUESTOS_10
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIva = 5 Then
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto")
                                            drrow.Item("Numero7") = IMPUESTOS_5
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    ' With CODIVA set, the stored IMPUESTOS goes whole to Numero2,
                                    ' again with no rate applied.
                                    drrow.Item("Numero2") = dar.Item("IMPUESTOS")
                                    drrow.Item("Numero7") = 0
                                End If
                                drrow.Item("Numero3") = dar.Item("EXENTAS")
                                If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOS")
                                ' Example: GRAVADAS 100, IMPUESTOS 10, EXENTAS 5 and CODIVA set
                                ' give IMPUESTOS_10 = 10 and Numero4 = 0 + 10 + 5 + 100 = 115.
                                drrow.Item("Numero4") = (IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("EXENTAS") + dar.Item("GRAVADAS"))
                            End If
                        Else
                            ' Rows outside the report currency run the same steps as the
                            ' secondary-currency path above. Under a fixed factor, each such row
                            ' is multiplied by COTIZACION1 and then divided by FactorCambio.
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            ' Example: GRAVADAS 100 with COTIZACION1 6500 and FactorCambio 6500
                            ' gives GRAVADASINF 650000 and Numero6 = 100.
                            drrow.Item("Numero6") = aux.Text / FactorCambio
                            drrow.Item("Numero1") = 0
                            IMPUESTOS_5 = Nothing
                            IMPUESTOS_10 = Nothing
                            If IsDBNull(dar.Item("CODIVA")) Then
                                _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                II = Nothing
                                MarcaIva = Nothing
                                III = Nothing
                                IMPONIBLE_10_US = False
                                Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                For II = 0 To Max_Reg
                                    MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                    If MarcaIva = 10 Then
                                        IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                        aux.Text = IMPUESTOS_10
                                        aux.TextoSQL(aux.Text)
                                        drrow.Item("Numero2") = aux.Text / FactorCambio
                                        If IsDBNull(drrow.Item("Numero7")) Then
                                            drrow.Item("Numero7") = 0
                                        End If
                                    End If
                                    If MarcaIva = 5 Then
                                        IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                        aux.Text = IMPUESTOS_5
                                        aux.TextoSQL(aux.Text)
                                        drrow.Item("Numero7") = aux.Text / FactorCambio
                                        If IsDBNull(drrow.Item("Numero2")) Then
                                            drrow.Item("Numero2") = 0
                                        End If
                                    End If

                                Next
                            Else
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero2") = aux.Text / FactorCambio
                                drrow.Item("Numero7") = 0
                            End If
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            drrow.Item("Numero3") = aux.Text / FactorCambio
                            aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                            aux1.Text = dar.Item("GRAVADASINF")
                            aux2.Text = dar.Item("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                            aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                            drrow.Item("Numero4") = aux.Text / FactorCambio
                        End If
                    Else
                        ' A row with no COTIZACION2 falls back to the period average. If that
                        ' average is also 0, the divisor used below is 0.
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        If tempCotizacion2 = 0 Then tempCotizacion2 = dar.Item("cotizacion3")
                        ' With no fixed factor, rows already in the report currency keep their
                        ' stored amounts and are not converted.
                        If MonInforme = dar.Item("CODMONEDA") Then
                            ' This path is unconverted, like the fixed-factor report-currency
                            ' path. Base, taxes and exempt amount come straight from the stored
                            ' columns, in the purchase's own currency.
                            drrow.Item("Numero6") = dar.Item("GRAVADAS")
                            drrow.Item("Numero1") = 0
                            IMPUESTOS_5 = Nothing
                            IMPUESTOS_10 = Nothing
                            If IsDBNull(dar.Item("CODIVA")) Then
                                _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                II_P = Nothing
                                MarcaIva_P = Nothing
                                III_P = Nothing
                                IMPONIBLE_10_US_P = False
                                ' This is the same loop as in the other branches, with its own _P
                                ' counters. An empty rate table again leaves both taxes at 0.
                                Max_Reg_P = _dataset.Tables("Table").Rows.Count - 1
                                For II_P = 0 To Max_Reg_P
                                    MarcaIva_P = _dataset.Tables("Table").Rows.Item(II_P).Item("PORCENTAJEIVA")
                                    If MarcaIva_P = 10 Then
                                        IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II_P).Item("Impuesto")
                                        drrow.Item("Numero2") = IMPUESTOS_10
                                        If IsDBNull(drrow.Item("Numero7")) Then
                                            drrow.Item("Numero7") = 0
                                        End If
                                    End If
                                    If MarcaIva_P = 5 Then
                                        IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II_P).Item("Impuesto")
                                        drrow.Item("Numero7") = IMPUESTOS_5
                                        If IsDBNull(drrow.Item("Numero2")) Then
                                            drrow.Item("Numero2") = 0
                                        End If
                                    End If

                                Next
                            Else
                                drrow.Item("Numero2") = dar.Item("IMPUESTOS")
                                drrow.Item("Numero7") = 0
                            End If
                            drrow.Item("Numero3") = dar.Item("EXENTAS")
                            If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOS")
                            ' The total adds the per-rate taxes, or the whole IMPUESTOS when
                            ' CODIVA is set, to the stored exempt and base amounts.
                            drrow.Item("Numero4") = (IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("EXENTAS") + dar.Item("GRAVADAS"))
                        Else
                            ' Rows in the secondary currency keep the ...INF amounts as they are,
                            ' already multiplied by COTIZACION1. Any other currency is divided by
                            ' the row's rate.
                            If MonSecundaria = dar.Item("CODMONEDA") Then
                                ' ISNULL turns a missing CODMONEDA into 0. With the default
                                ' MonInforme of 1 and MonSecundaria of 0, such rows take this path
                                ' and keep their amounts times COTIZACION1.
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' No division is done here. With GRAVADAS 100 and COTIZACION1
                                ' 7000, Numero6 is 700000.
                                drrow.Item("Numero6") = aux.Text
                                drrow.Item("Numero1") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II_P_IS = Nothing
                                    MarcaIvaInf_P_IS = Nothing
                                    III_P_IS = Nothing
                                    IMPONIBLE_10_Us_P_IS = False
                                    Max_Reg2_P_IS = _dataset.Tables("Table").Rows.Count - 1
                                    For II_P_IS = 0 To Max_Reg2_P_IS
                                        MarcaIvaInf_P_IS = _dataset.Tables("Table").Rows.Item(II_P_IS).Item("PORCENTAJEIVA")
                                        If MarcaIvaInf_P_IS = 10 Then
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II_P_IS).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_10
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero2") = aux.Text
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIvaInf_P_IS = 5 Then
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II_P_IS).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_5
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero7") = aux.Text
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    drrow.Item("Numero2") = aux.Text
                                    drrow.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero3") = aux.Text
                                aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                                aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                                ' The total is also stored undivided, in the same COTIZACION1
                                ' terms as the other columns of this row.
                                drrow.Item("Numero4") = aux.Text
                            Else
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' Example: GRAVADASINF 700000, COTIZACION2 0 and a period average
                                ' COTIZACION3 of 7000 give Numero6 = 100. The same tempCotizacion2
                                ' divides every amount of the row.
                                drrow.Item("Numero6") = aux.Text / tempCotizacion2
                                drrow.Item("Numero1") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II = Nothing
                                    MarcaIva = Nothing
                                    III = Nothing
                                    IMPONIBLE_10_US = False
                                    Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                    For II = 0 To Max_Reg
                                        MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                        If MarcaIva = 10 Then
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_10
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero2") = aux.Text / tempCotizacion2
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIva = 5 Then
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_5
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero7") = aux.Text / tempCotizacion2
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    drrow.Item("Numero2") = aux.Text / tempCotizacion2
                                    drrow.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero3") = aux.Text / tempCotizacion2
                                aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                                aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                                ' The sum is divided once by the same rate used for each part,
                                ' which keeps Numero4 in the units of the other columns.
                                drrow.Item("Numero4") = aux.Text / tempCotizacion2
                            End If
                        End If
                    End If
                Else
                    ' From here the structure mirrors the Accion 2 half, but the base goes to
                    ' Numero1 and Numero6 is set to 0.
                    If FactorCambio <> 0 Then
                        If MonInforme = dar.Item("CODMONEDA") Then
                            ' Unlike the Accion 2 branch, this test compares the secondary
                            ' currency with the report currency, not with the row's CODMONEDA. Any
                            ' row in the report currency therefore takes this path whenever those
                            ' two parameters are equal.
                            If MonSecundaria = MonInforme Then

                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' Example: GRAVADASINF 700000 with FactorCambio 7000 stores 100 in
                                ' Numero1.
                                drrow.Item("Numero1") = aux.Text / FactorCambio
                                drrow.Item("Numero6") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II = Nothing
                                    MarcaIva = Nothing
                                    III = Nothing
                                    IMPONIBLE_10_US = False
                                    Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                    For II = 0 To Max_Reg
                                        MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                        If MarcaIva = 10 Then
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_10
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero2") = aux.Text / FactorCambio
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIva = 5 Then
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_5
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero7") = aux.Text / FactorCambio
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    drrow.Item("Numero2") = aux.Text / FactorCambio
                                    drrow.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero3") = aux.Text / FactorCambio
                                aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                                aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                                drrow.Item("Numero4") = aux.Text / FactorCambio
                            Else

                                ' Stored amounts are used directly here, as in the matching Accion
                                ' 2 path, with the base in Numero1.
                                drrow.Item("Numero1") = dar.Item("GRAVADAS")
                                drrow.Item("Numero6") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II = Nothing
                                    MarcaIva = Nothing
                                    III = Nothing
                                    IMPONIBLE_10_US = False
                                    Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                    For II = 0 To Max_Reg
                                        MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                        If MarcaIva = 10 Then
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto")
                                            drrow.Item("Numero2") = IMPUESTOS_10
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIva = 5 Then
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto")
                                            drrow.Item("Numero7") = IMPUESTOS_5
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    drrow.Item("Numero2") = dar.Item("IMPUESTOS")
                                    drrow.Item("Numero7") = 0
                                End If
                                drrow.Item("Numero3") = dar.Item("EXENTAS")
                                ' This total adds the stored IMPUESTOS column instead of the
                                ' per-rate taxes, unlike the other unconverted totals.
                                drrow.Item("Numero4") = (dar.Item("IMPUESTOS") + dar.Item("EXENTAS") + dar.Item("GRAVADAS"))

                            End If
                        Else

                            ' Rows in any currency other than the report's are converted exactly
                            ' as in the report-currency path above: multiplied by COTIZACION1,
                            ' then divided by FactorCambio.
                            aux.Text = 0
                            aux.Text = dar.Item("GRAVADASINF")
                            aux.TextoSQL(aux.Text)
                            drrow.Item("Numero1") = aux.Text / FactorCambio
                            drrow.Item("Numero6") = 0
                            IMPUESTOS_5 = Nothing
                            IMPUESTOS_10 = Nothing
                            If IsDBNull(dar.Item("CODIVA")) Then
                                _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                II = Nothing
                                MarcaIva = Nothing
                                III = Nothing
                                IMPONIBLE_10_US = False
                                Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                For II = 0 To Max_Reg
                                    MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                    If MarcaIva = 10 Then
                                        IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                        aux.Text = IMPUESTOS_10
                                        aux.TextoSQL(aux.Text)
                                        drrow.Item("Numero2") = aux.Text / FactorCambio
                                        If IsDBNull(drrow.Item("Numero7")) Then
                                            drrow.Item("Numero7") = 0
                                        End If
                                    End If
                                    If MarcaIva = 5 Then
                                        IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                        aux.Text = IMPUESTOS_5
                                        aux.TextoSQL(aux.Text)
                                        drrow.Item("Numero7") = aux.Text / FactorCambio
                                        If IsDBNull(drrow.Item("Numero2")) Then
                                            drrow.Item("Numero2") = 0
                                        End If
                                    End If

                                Next
                            Else
                                aux.Text = dar.Item("IMPUESTOSINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero2") = aux.Text / FactorCambio
                                drrow.Item("Numero7") = 0
                            End If
                            aux.Text = dar.Item("EXENTASINF")
                            aux.TextoSQL(aux.Text)
                            drrow.Item("Numero3") = aux.Text / FactorCambio
                            aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                            aux1.Text = dar.Item("GRAVADASINF")
                            aux2.Text = dar.Item("EXENTASINF")
                            aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                            If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                            aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                            drrow.Item("Numero4") = aux.Text / FactorCambio
                        End If
                    Else
                        tempCODMONEDA = dar.Item("CODMONEDA")
                        ' The rate fallback matches the Accion 2 half: COTIZACION2, or the period
                        ' average when COTIZACION2 is 0.
                        tempCotizacion2 = dar.Item("COTIZACION2")
                        If tempCotizacion2 = 0 Then tempCotizacion2 = dar.Item("cotizacion3")
                        If MonInforme = dar.Item("CODMONEDA") Then
                            ' Report-currency rows keep their stored amounts, and the taxes follow
                            ' the same CODIVA split as in every other branch.
                            drrow.Item("Numero1") = dar.Item("GRAVADAS")
                            drrow.Item("Numero6") = 0
                            IMPUESTOS_5 = Nothing
                            IMPUESTOS_10 = Nothing
                            If IsDBNull(dar.Item("CODIVA")) Then
                                _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                II = Nothing
                                MarcaIva = Nothing
                                III = Nothing
                                IMPONIBLE_10_US = False
                                Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                For II = 0 To Max_Reg
                                    MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                    If MarcaIva = 10 Then
                                        IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto")
                                        drrow.Item("Numero2") = IMPUESTOS_10
                                        If IsDBNull(drrow.Item("Numero7")) Then
                                            drrow.Item("Numero7") = 0
                                        End If
                                    End If
                                    If MarcaIva = 5 Then
                                        IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto")
                                        drrow.Item("Numero7") = IMPUESTOS_5
                                        If IsDBNull(drrow.Item("Numero2")) Then
                                            drrow.Item("Numero2") = 0
                                        End If
                                    End If

                                Next

                            Else

                                drrow.Item("Numero2") = dar.Item("IMPUESTOS")
                                drrow.Item("Numero7") = 0
                            End If
                            drrow.Item("Numero3") = dar.Item("EXENTAS")
                            If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOS")
                            ' Example: CODIVA null, with rate rows of Impuesto 10 at rate 10 and 5
                            ' at rate 5, EXENTAS 0 and GRAVADAS 150, gives Numero4 = 5 + 10 + 0 +
                            ' 150 = 165.
                            drrow.Item("Numero4") = (IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("EXENTAS") + dar.Item("GRAVADAS"))

                        Else
                            ' With no fixed factor, this test uses the row's CODMONEDA, as the
                            ' Accion 2 half does. Secondary-currency rows therefore keep the
                            ' COTIZACION1 amounts without division.
                            If MonSecundaria = dar.Item("CODMONEDA") Then

                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                ' Numero1 receives GRAVADASINF as it stands. Example: GRAVADAS 100
                                ' with COTIZACION1 7000 gives 700000.
                                drrow.Item("Numero1") = aux.Text
                                drrow.Item("Numero6") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II = Nothing
                                    MarcaIva = Nothing
                                    III = Nothing
                                    IMPONIBLE_10_US = False
                                    Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                    For II = 0 To Max_Reg
                                        MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                        If MarcaIva = 10 Then
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_10
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero2") = aux.Text
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIva = 5 Then
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_5
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero7") = aux.Text
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    drrow.Item("Numero2") = aux.Text
                                    drrow.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero3") = aux.Text
                                aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")
                                aux1.Text = Val(aux1.Text)
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                                aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                                ' Only this path and the other-currency path below pass the total
                                ' through TextoSQL before storing it. The matching Accion 2 paths
                                ' store it straight.
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero4") = aux.Text
                            Else
                                ' Other currencies are multiplied by COTIZACION1 and then divided
                                ' by tempCotizacion2, as in the Accion 2 half, with the base in
                                ' Numero1.
                                aux.Text = 0
                                aux.Text = dar.Item("GRAVADASINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero1") = aux.Text / tempCotizacion2
                                drrow.Item("Numero6") = 0
                                IMPUESTOS_5 = Nothing
                                IMPUESTOS_10 = Nothing
                                If IsDBNull(dar.Item("CODIVA")) Then
                                    _dataset = ClsSentLibroCompra.DsRecorrerDescripcionMIVA(dar.Item("CODCONCOMPRA"), "")
                                    II = Nothing
                                    MarcaIva = Nothing
                                    III = Nothing
                                    IMPONIBLE_10_US = False
                                    Max_Reg = _dataset.Tables("Table").Rows.Count - 1
                                    For II = 0 To Max_Reg
                                        MarcaIva = _dataset.Tables("Table").Rows.Item(II).Item("PORCENTAJEIVA")
                                        If MarcaIva = 10 Then
                                            IMPUESTOS_10 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_10
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero2") = aux.Text / tempCotizacion2
                                            If IsDBNull(drrow.Item("Numero7")) Then
                                                drrow.Item("Numero7") = 0
                                            End If
                                        End If
                                        If MarcaIva = 5 Then
                                            IMPUESTOS_5 = _dataset.Tables("Table").Rows.Item(II).Item("Impuesto") * dar.Item("COTIZACION1")
                                            aux.Text = IMPUESTOS_5
                                            aux.TextoSQL(aux.Text)
                                            drrow.Item("Numero7") = aux.Text / tempCotizacion2
                                            If IsDBNull(drrow.Item("Numero2")) Then
                                                drrow.Item("Numero2") = 0
                                            End If
                                        End If

                                    Next
                                Else
                                    aux.Text = dar.Item("IMPUESTOSINF")
                                    aux.TextoSQL(aux.Text)
                                    drrow.Item("Numero2") = aux.Text / tempCotizacion2
                                    drrow.Item("Numero7") = 0
                                End If
                                aux.Text = dar.Item("EXENTASINF")
                                aux.TextoSQL(aux.Text)
                                drrow.Item("Numero3") = aux.Text / tempCotizacion2
                                aux.Text = (IMPUESTOS_5 + IMPUESTOS_10)
                                aux1.Text = dar.Item("GRAVADASINF")
                                aux2.Text = dar.Item("EXENTASINF")
                                aux.Text = Val(aux.Text) + Val(aux2.Text) + Val(aux1.Text)
                                If Not IsDBNull(dar.Item("CODIVA")) Then IMPUESTOS_10 = dar.Item("IMPUESTOSINF")
                                aux.Text = dar.Item("EXENTASINF") + IMPUESTOS_5 + IMPUESTOS_10 + dar.Item("GRAVADASINF")
                                ' With CODIVA set, IMPUESTOS_10 holds IMPUESTOSINF, so the taxes add
                                ' up to 0 only when no tax was found and Numero2 is already 0.
                                ' Only this branch does it.
                                If (IMPUESTOS_5 + IMPUESTOS_10) = 0 Then
                                    drrow.Item("Numero2") = 0
                                End If
                                aux.TextoSQL(aux.Text)
                                ' The total uses the same divisor as its parts, so it stays in the
                                ' units of Numero1, Numero2, Numero7 and Numero3.
                                drrow.Item("Numero4") = aux.Text / tempCotizacion2
                            End If
                        End If
                    End If
                End If
                ' With the marker option on, ACCION 1 and 2 rows are flagged with "*" in Campo15.
                ' Other rows leave Campo15 unset.
                If Accion = 1 Or Accion = 2 Then
                    If Mostrar_Marca_No_Generar = True Then
                        drrow.Item("Campo15") = "*"
                    End If
                End If
                ' Numero5 receives the two-digit month text, for example "03" for March, which the
                ' column converts to its own type.
                drrow.Item("Numero5") = Format(Fecha, "MM")
                ' Campo20 gets the constant 1 on every detail row, whichever branch produced the
                ' amounts.
                drrow.Item("Campo20") = 1
                ' The row becomes part of Detalle only here, after all of its columns are set.
                ds.Tables("Detalle").Rows.Add(drrow)
            End While
            ' The header row is created before the detail reader closes but is added only after
            ' the header query. It is added even when that query fails.
            drrow = ds.Tables("Cabecera").NewRow
            ' The reader must close before the header query runs, because a SqlConnection without
            ' multiple active result sets accepts only one open reader at a time.
            dar.Close()

            ' In the header query every column is trimmed and defaults to empty text when null. Of
            ' its columns, the loop below copies NOMCONTRIBUYENTE and RUCCONTRIBUYENTE into the
            ' row.
            sql = ""
            ' The join needs a conparametro row for the company. With none, Campo1 and Campo2 stay
            ' empty. With several, the last one read wins.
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

            ' Errors in the header query are swallowed, so the report still returns with the
            ' detail rows and a header that may be incomplete.
            Try
                ' cmd and dar are reused for the header query, since the detail command and reader
                ' are no longer needed at this point.
                cmd = New SqlCommand(sql, cnn)
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader

                Try
                    While dar.Read = True
                        ' Campo1 and Campo2 take the taxpayer name and RUC, already trimmed and
                        ' turned from null into empty text by the query.
                        drrow.Item("Campo1") = dar.Item("NOMCONTRIBUYENTE")
                        drrow.Item("Campo2") = dar.Item("RUCCONTRIBUYENTE")
                        ' A blank or non-numeric title size becomes 14, since Val returns 0 for
                        ' both.
                        If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                        ' Val reads leading digits, so a Tamano_Titulo of "12pt" gives 12, while
                        ' "pt" gives 0 and becomes 14. Numero15 is set only inside this loop, so
                        ' with no matching row it stays unset.
                        drrow.Item("Numero15") = Val(Tamano_Titulo)
                    End While
                    dar.Close()
                Catch ex As Exception

                End Try
            Catch ex As Exception
            End Try

            ' Numero10 is 1 when the header must be hidden and 0 when it is shown.
            If MostrarCabecera = False Then
                drrow.Item("Numero10") = 1
            Else
                drrow.Item("Numero10") = 0
            End If

            ' The connection is released before the header row is added. Adding the row touches
            ' only ds and needs no connection.
            cnn.Close()
            ser.Cerrar(cnn)

            ' Cabecera receives one row per successful call. If the outer Try fails earlier, the
            ' Catch runs instead and no header row is added.
            ds.Tables("Cabecera").Rows.Add(drrow)

        Catch ex As Exception
            ' The connection is handed to ser.Cerrar on any failure inside the outer Try,
            ' including errors raised in the detail loop.
            ser.Cerrar(cnn)
            ' Any error reports the full exception text in a message box. The partly filled ds is
            ' still returned.
            MsgBox(ex.ToString)
        End Try
        ' The returned object is the same one held by ds, so the next call runs Dispose on it
        ' before pointing ds at a new DataSet.
        Return ds
    End Function


#End Region

End Class
