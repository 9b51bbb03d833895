' Builds the DataSets for three accounting reports of one company: two forms of the journal, built
' from entries and their lines, and an inventory book listing. Each function opens a connection
' through ser and replaces the shared ds with a DataSet loaded from the XML at Direccion. It then
' adds one Cabecera row from the caller's arguments plus the company name and tax id read from
' empresa and conparametro, fills Detalle from a second query, and closes the reader and
' connection in a Finally. The fields ds, cnn, cmd, dar and sql are shared by every call, so each
' call overwrites what the previous one left there. Header-query errors are swallowed, while
' detail-query errors reach the caller after cleanup.
Imports System.Data.SqlClient
Partial Public Class Informes

#Region " Libro Diario "
    ''' <summary>
    ''' Builds the journal with amounts converted by CalculoMoneda. Criterio chooses the filter and
    ''' sort: 1 is entry number plus a date window, 2 is entry date, 3 is recording date. TipoDePlan
    ''' chooses which account code and description fill each line.
    ''' </summary>
    Function InfLibroDiarioPNUD(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
    ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Criterio As Int16, _
    ByVal Desde As String, ByVal Hasta As String, ByVal Desde_Centro_De_Costos As Long, _
    ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
    ByVal Tamano_Titulo As String, Optional ByVal Desde_Fecha As String = "", Optional ByVal Hasta_Fecha As String = "", _
    Optional ByVal MostrarCabecera As Boolean = True, Optional ByVal Moneda_del_informe As Integer = 0, _
    Optional ByVal Moneda_Principal As Integer = 0, Optional ByVal Moneda_Secundaria As Integer = 0, Optional ByVal Redondear As Integer = 0, _
   Optional ByVal TipoDePlan As String = "BID") As DataSet


        Dim ImportedDP, ImportehDP, CotizacionDP1, CotizacionDP2 As Decimal
        Dim dr As DataRow
        Dim cont As Long = 0

        Dim MonedaDP As Decimal
        cnn = ser.Abrir()
        ' A new DataSet replaces the shared one, so rows from an earlier report are never appended
        ' to.
        ds.Dispose()
        ds = New DataSet
        ' The XML must supply Cabecera and Detalle tables with every column assigned below;
        ' assigning a column the schema lacks throws.
        ds.ReadXml(Direccion)
        Dim i As Long = 0
        ' The loop body runs exactly once (i goes from 0 to 1), so Cabecera always gets a single
        ' row.
        Do While i <= 0
            dr = ds.Tables("Cabecera").NewRow
            dr("EmpCodigo") = EmpCodigo
            dr("EmpDescripcion") = EmpDescripcion
            ' Any title size that Val reads as 0, including empty or non-numeric text, falls back
            ' to 14; "" gives 14, "18" gives 18.
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If
            dr("Numero15") = Val(Tamano_Titulo)
            dr("SucCodigo") = SucCodigo
            dr("SucDescripcion") = SucDescripcion
            ' A Criterio outside 1 to 3 leaves this column unset, and the detail query below then
            ' gets no range filter and no ORDER BY.
            Select Case Criterio
                Case 1
                    dr("Criterio") = "Nro. de Asiento"
                Case 2
                    dr("Criterio") = "Fecha de Asiento"
                Case 3
                    dr("Criterio") = "Fecha de Grabación"
            End Select
            dr("Desde") = Desde
            dr("Hasta") = Hasta
            sql = ""
            ' Only NOMCONTRIBUYENTE and RUCCONTRIBUYENTE are used. If the company has no
            ' conparametro row, the join returns nothing and EmpDescripcion keeps the caller's
            ' value.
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
            ' A failure in this lookup is ignored, so the report is still produced with the
            ' caller-supplied header values.
            Try
                cmd = New SqlCommand(sql, cnn)
                dar = cmd.ExecuteReader
                Try
                    Do While dar.Read
                        dr("EmpDescripcion") = dar("NOMCONTRIBUYENTE")
                        dr("RUC") = dar("RUCCONTRIBUYENTE")
                    Loop
                    dar.Close()
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try

            ' Numero10 is 1 when the header is to be hidden and 0 when it is shown.
            If MostrarCabecera = False Then
                dr("Numero10") = 1
            Else
                dr("Numero10") = 0
            End If
            dr("Numero11") = 0
            ds.Tables("Cabecera").Rows.Add(dr)
            i += 1
        Loop
        sql = ""
        ' Each detail line is joined to its account (plancuentas) and to its entry (asientos);
        ' style 103 returns FECHAASIENTO as dd/mm/yyyy text.
        sql = "SELECT CONVERT(char(10), ASIE.FECHAASIENTO, 103) AS FECHAASIENTO, d.codasiento, asie.numasiento, " & _
        "asie.codmoneda, asie.cotizacion1, asie.cotizacion2, " & _
        "d.coddetasiento, p.numplancuenta, isnull(p.subcuenta,0) as subcuenta, isnull(rtrim(p.dessubcuenta),'') as dessubcuenta," & vbCrLf & _
        "rtrim(p.desplancuenta) as desplancuenta, " & vbCrLf & _
        "rtrim(d.comentario) as comentario, d.imported, d.importeh " & vbCrLf & _
        "from detasiento d, plancuentas p, asientos asie " & vbCrLf & _
        "where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento  and asie.codempresa = " & EmpCodigo & " "
        Select Case Criterio
            Case 1
                ' By entry number, both ranges apply: numasiento between Desde and Hasta, and the
                ' entry date between Desde_Fecha and Hasta_Fecha.
                sql = sql & _
                "  AND ASIE.NUMASIENTO BETWEEN @Desde AND @Hasta "
                sql = sql & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@Desde_Fecha AS DATETIME)) AND (CAST(@Hasta_Fecha AS DATETIME))"
            Case 2
                sql = sql & _
                " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"
            Case 3
                ' Style 103 renders FECGRA as dd/mm/yyyy without the time, so the comparison uses
                ' the recording date alone.
                sql = sql & _
                " AND (CAST(CONVERT(char(10), ASIE.FECGRA, 103) AS DATETIME)) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"
        End Select
        ' A filter applies only when both bounds are non-zero; a range of 0 to 5 filters nothing.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql = sql & _
            " AND asie.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql & _
            " AND asie.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If
        ' Lines of one entry stay together in coddetasiento order, after a primary sort that
        ' matches the chosen criterion.
        Select Case Criterio
            Case 1
                sql = sql & _
                "  ORDER BY asie.numasiento, CONVERT(DATETIME, asie.fechaasiento, 103), d.coddetasiento"
            Case 2
                sql = sql & _
                "  ORDER BY CONVERT(DATETIME, asie.fechaasiento, 103), asie.numasiento, d.coddetasiento"
            Case 3
                sql = sql & _
                "  ORDER BY CONVERT(char(8), ASIE.FECGRA, 112), asie.numasiento, d.coddetasiento"
        End Select
        Try
            cmd = New SqlCommand(sql, cnn)
            ' If(x, "") sends an empty string in place of Nothing. Parameters that the chosen
            ' criterion does not reference are still added.
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@Desde_Fecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@Hasta_Fecha", If(Hasta_Fecha, ""))
            dar = cmd.ExecuteReader
            Try
                cont = 0
                Do While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    dr("Fecha") = dar("fechaasiento")
                    dr("NroAsiento") = dar("numasiento")
                    dr("Linea") = dar("coddetasiento")
                    ' Any TipoDePlan other than "BID" shows the subaccount, which the query has
                    ' already turned from null into 0 and ''.
                    If TipoDePlan = "BID" Then
                        dr("Codigo") = dar("numplancuenta")
                        dr("Descripcion") = dar("desplancuenta")
                    Else
                        dr("Codigo") = dar("SUBCUENTA")
                        dr("Descripcion") = dar("DESSUBCUENTA")
                    End If

                    dr("DetalleAsiento") = dar("comentario")
                    ' These three columns have no ISNULL in the query. A null in any of them fails
                    ' the Decimal assignment and, through the Throw below, the whole report.
                    MonedaDP = dar("CODMONEDA")
                    CotizacionDP1 = dar("COTIZACION1")
                    CotizacionDP2 = dar("COTIZACION2")
                    ImportedDP = 0.0
                    ImportedDP = dar("imported")
                    ' Debit and credit are converted separately with the same settings, so both
                    ' sides of a line use the same entry rates.
                    dr("Debito") = Me.CalculoMoneda(Moneda_del_informe, CotizacionDP1, CotizacionDP2, ImportedDP, MonedaDP, Redondear, Moneda_Principal, Moneda_Secundaria)
                    ImportehDP = 0.0
                    ImportehDP = dar("importeh")
                    dr("Haber") = Me.CalculoMoneda(Moneda_del_informe, CotizacionDP1, CotizacionDP2, ImportehDP, MonedaDP, Redondear, Moneda_Principal, Moneda_Secundaria)
                    ds.Tables("Detalle").Rows.Add(dr)
                    cont += 1
                Loop
            Catch ex As Exception
                ' Rethrows; the Finally below still closes the reader and the connection first.
                Throw
            End Try

        Finally
            ' Runs on both success and failure, so the shared reader and connection are never left
            ' open for the next report call.
            dar.Close()
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Builds the journal with an optional letterhead image and Numero1 taken from pagina_inicio.
    ''' Each line's amounts are divided by FactorCambio, or, when FactorCambio is 0, by the entry's
    ''' second rate or the range-average rate.
    ''' </summary>
    Function InfLibroDiario(ByVal MostrarImagen As Boolean, ByVal pagina_inicio As String, ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
    ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Criterio As Int16, _
    ByVal Desde As String, ByVal Hasta As String, ByVal Desde_Centro_De_Costos As Long, _
    ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
    ByVal Tamano_Titulo As String, Optional ByVal Desde_Fecha As String = "", _
    Optional ByVal Hasta_Fecha As String = "", Optional ByVal MostrarCabecera As Boolean = True, Optional ByVal FactorCambio As Integer = 0, _
    Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0) As DataSet


        Dim nroasieAux As Long
        Dim TotalFue As Decimal
        Dim cant As Decimal
        Dim Moneda As Decimal
        Dim Cotizacion2, Cotizacion4 As Decimal
        Dim Desde2, Where, Order As String
        Dim dr As DataRow
        Dim cont As Long = 0

        cnn = ser.Abrir()
        ' Clear and Reset act on the DataSet returned by the previous call before ds points to a
        ' new one, so a caller still holding that result finds it emptied.
        ds.Clear()
        ds.Reset()
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim i As Long = 0
        Do While i <= 0
            dr = ds.Tables("Cabecera").NewRow
            dr("EmpCodigo") = EmpCodigo
            dr("EmpDescripcion") = EmpDescripcion
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If
            dr("Numero15") = Val(Tamano_Titulo)
            dr("SucCodigo") = SucCodigo
            dr("SucDescripcion") = SucDescripcion
            dr("Numero1") = pagina_inicio
            Select Case Criterio
                Case 1
                    dr("Criterio") = "Nro. de Asiento"
                Case 2
                    dr("Criterio") = "Fecha de Asiento"
                Case 3
                    dr("Criterio") = "Fecha de Grabación"
            End Select
            dr("Desde") = Desde
            dr("Hasta") = Hasta
            sql = ""
            sql = " SELECT 							                                " & vbCrLf & _
                  " MEMBRETE2, MEMBRETE3, MEMBRETE4, MEMBRETE5, MEMBRETE6,               " & vbCrLf & _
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
            Try
                cmd = New SqlCommand(sql, cnn)
                ' A CommandTimeout of 0 lets the command wait indefinitely.
                cmd.CommandTimeout = 0
                dar = cmd.ExecuteReader
                Try
                    Do While dar.Read
                        dr("EmpDescripcion") = dar("NOMCONTRIBUYENTE")
                        dr("RUC") = dar("RUCCONTRIBUYENTE")
                        ' Only MEMBRETE3 is copied. A DBNull there cannot be cast to Byte(), and
                        ' the empty Catch absorbs that error, which leaves Imagen1 unset.
                        If MostrarImagen = True Then
                            membrete3 = CType(dar("MEMBRETE3"), Byte())
                            If membrete3 IsNot Nothing Then
                                dr("Imagen1") = membrete3
                            End If
                        End If


                    Loop
                    dar.Close()
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try

            If MostrarCabecera = False Then
                dr("Numero10") = 1
            Else
                dr("Numero10") = 0
            End If
            dr("Numero11") = 0
            ds.Tables("Cabecera").Rows.Add(dr)
            ' Closes again because an exception inside the inner Try skips the Close above;
            ' calling Close on a closed reader has no effect.
            dar.Close()
            i += 1
        Loop
        ' Where is still empty here, so Desde2 holds only the criterion's range clause. It is
        ' built before the SELECT because the cotizacion4 subquery embeds it.
        Where = ""
        Select Case Criterio
            Case 1
                Desde2 = Where & " AND ASIE.NUMASIENTO BETWEEN @Desde AND @Hasta"
            Case 2
                Desde2 = Where & _
                " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"
            Case 3
                ' For recording date the range is bound to Desde_Fecha and Hasta_Fecha, whereas
                ' criteria 1 and 2 use Desde and Hasta.
                Desde2 = Where & _
                " AND (CAST(CONVERT(char(10), ASIE.FECGRA, 103) AS DATETIME)) BETWEEN (CAST(@Desde_Fecha AS DATETIME)) AND (CAST(@Hasta_Fecha AS DATETIME))"
        End Select
        sql = ""
        ' cotizacion4 averages COTIZACION2 over the lines in the criterion's range (Desde2), the
        ' rate used below for an entry whose own COTIZACION2 is 0 or null.
        sql = " SELECT ASIE.FECHAASIENTO AS FECHAASIENTO,   (d.codasiento) as codasiento,  (asie.numasiento) as numasiento, " & _
       "(asie.codmoneda) as codmoneda, ISNULL (asie.cotizacion1,0) AS cotizacion1, ISNULL (asie.cotizacion2,0) AS cotizacion2, " & _
 " CAST (ISNULL ((SELECT AVG (COTIZACION2) FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
 " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA AND D.CODASIENTO = ASIE.CODASIENTO AND ASIE.CODEMPRESA = @EmpCodigo " & Desde2 & " ),0) AS FLOAT) AS cotizacion4, " & _
 "d.coddetasiento, p.numplancuenta, isnull(p.subcuenta,0) as subcuenta, isnull(rtrim(p.dessubcuenta),'') as dessubcuenta, " & vbCrLf & _
 " rtrim(p.desplancuenta) as desplancuenta, " & vbCrLf & _
 " rtrim(d.comentario) as comentario, (d.imported * asie.cotizacion1)   as importedinforme, d.imported, (d.importeh * asie.cotizacion1)  as importehinforme ,d.importeh " & vbCrLf & _
 " from detasiento d, plancuentas p, asientos asie " & vbCrLf & _
 " where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento  and asie.codempresa = " & EmpCodigo & " "

        ' These conditions go into Where after the SELECT text is built, so they narrow the outer
        ' rows but not the cotizacion4 average.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            Where = Where & _
            " AND asie.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            Where = Where & _
            " AND asie.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If
        Order = ""
        Select Case Criterio
            Case 1
                ' Criterio 1 adds the date window to Where, so an entry must match both this
                ' window and the number range in Desde2.
                Where = Where & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@Desde_Fecha AS DATETIME)) AND (CAST(@Hasta_Fecha AS DATETIME))"
                Order = Order & _
                "  ORDER BY asie.numasiento, CONVERT(DATETIME, asie.fechaasiento, 103), d.coddetasiento"
            Case 2
                Order = Order & _
                "  ORDER BY CONVERT(DATETIME, asie.fechaasiento, 103), asie.numasiento, d.coddetasiento"
            Case 3
                Order = Order & _
                "  ORDER BY CONVERT(char(8), ASIE.FECGRA, 112), asie.numasiento, d.coddetasiento"
        End Select
        ' Order of parts: joins, Where, range clause, ORDER BY. With a Criterio outside 1 to 3,
        ' Desde2 is Nothing and concatenates as empty, so neither a range nor an order is applied.
        sql = sql & Where & Desde2 & Order
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 0
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@Desde_Fecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@Hasta_Fecha", If(Hasta_Fecha, ""))
            ' @EmpCodigo is referenced only inside the cotizacion4 subquery; the outer filter has
            ' the company code written into the text.
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            dar = cmd.ExecuteReader
            Try
                cont = 0
                Do While dar.Read
                    dr = ds.Tables("Detalle").NewRow

                    dr("Fecha") = dar("fechaasiento")
                    dr("NroAsiento") = dar("numasiento")
                    dr("Linea") = dar("coddetasiento")
                    dr("Codigo") = dar("numplancuenta")
                    dr("Descripcion") = dar("desplancuenta")
                    dr("DetalleAsiento") = dar("comentario")
                    ' When FactorCambio is non-zero, lines in another currency are divided, and so
                    ' are lines in the report currency when that is also the secondary one. The
                    ' result is amount times COTIZACION1 divided by FactorCambio; imported 100,
                    ' cotizacion1 7000 and FactorCambio 1000 give Debito 700.
                    If FactorCambio <> 0 Then


                        If MonInforme = dar("CODMONEDA") Then


                            If MonSecundaria = dar("CODMONEDA") Then

                                aux.Text = 0
                                aux.Text = dar("importedinforme")
                                dr("Debito") = aux.Text / FactorCambio

                                aux.Text = 0
                                aux.Text = dar("importehinforme")
                                dr("Haber") = aux.Text / FactorCambio
                            Else

                                ' The entry is in the report currency and is not the secondary
                                ' one, so the amounts are copied unconverted.
                                dr("Debito") = dar("imported")
                                dr("Haber") = dar("importeh")
                            End If
                        Else

                            aux.Text = 0
                            aux.Text = dar("importedinforme")
                            dr("Debito") = aux.Text / FactorCambio

                            aux.Text = 0
                            aux.Text = dar("importehinforme")
                            dr("Haber") = aux.Text / FactorCambio
                        End If
                    Else


                        ' With FactorCambio 0, a COTIZACION2 of 0 is replaced by the range average
                        ' cotizacion4, which becomes the divisor further down; ISNULL has already
                        ' turned nulls into 0.
                        Moneda = dar("CODMONEDA")
                        Cotizacion2 = dar("COTIZACION2")
                        If Cotizacion2 = 0 Then
                            Cotizacion2 = dar("cotizacion4")
                        End If
                        ' Lines already in MonInforme keep their original amounts.
                        If MonInforme = dar("CODMONEDA") Then

                            dr("Debito") = dar("imported")
                            dr("Haber") = dar("importeh")
                        Else

                            ' Secondary-currency lines take importedinforme and importehinforme
                            ' (amount times COTIZACION1) straight from the reader; the aux calls
                            ' here do not change the value written.
                            If MonSecundaria = Moneda Then
                                aux.Text = 0
                                aux.Text = dar("importedinforme")
                                aux.TextoSQL(aux.Text)

                                dr("Debito") = dar("importedinforme")

                                aux.Text = 0
                                aux.Text = dar("importehinforme")
                                aux.TextoSQL(aux.Text)
                                dr("Haber") = dar("importehinforme")
                            Else

                                ' Other currencies get amount times COTIZACION1 divided by the
                                ' rate. Imported 50, cotizacion1 7000 and cotizacion2 7000 give
                                ' Debito 50; with cotizacion2 0 and a range average of 6800 they
                                ' give about 51.47.
                                aux.Text = 0
                                aux.Text = dar("importedinforme")
                                aux.TextoSQL(aux.Text)
                                dr("Debito") = aux.Text / Convert.ToDouble(Cotizacion2)
                                aux.Text = 0
                                aux.Text = dar("importehinforme")
                                aux.TextoSQL(aux.Text)
                                dr("Haber") = aux.Text / Convert.ToDouble(Cotizacion2)

                            End If
                        End If
                    End If

                    ds.Tables("Detalle").Rows.Add(dr)
                    cont += 1
                Loop
            Catch ex As Exception
                ' Detail-query failures reach the caller, whereas header-query failures above are
                ' swallowed.
                Throw
            End Try

        Finally
            ' Closes the shared reader and connection whether the detail query succeeded or
            ' failed.
            dar.Close()
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function


    ''' <summary>
    ''' Builds the inventory book: one header row with the company name and tax id, then one Detalle
    ''' row per CONINVENTARIO record of the company, copied without conversion.
    ''' </summary>
    Function InfLibroConInventario(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
    ByVal SucCodigo As Long, ByVal SucDescripcion As String, _
    ByVal Tamano_Titulo As String, ByVal MostrarCabecera As Boolean) As DataSet
        Dim dr As DataRow

        cnn = ser.Abrir()
        ds.Dispose()
        ds = New DataSet
        ' The XML must define Cabecera and Detalle with the Campo and Numero columns assigned
        ' below.
        ds.ReadXml(Direccion)
        Dim i As Long
        ' A single header row is created directly, without the one-pass loop used by the journal
        ' methods.
        dr = ds.Tables("Cabecera").NewRow
        sql = ""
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
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Do While dar.Read
                    dr("Campo1") = dar("NOMCONTRIBUYENTE")
                    dr("Campo2") = dar("RUCCONTRIBUYENTE")
                    ' Numero15 is set only inside this loop. If no company row is found, the title
                    ' size stays unset, whereas the journal methods always set it.
                    If Val(Tamano_Titulo) = 0 Then
                        Tamano_Titulo = 14
                    End If
                    dr("Numero15") = Val(Tamano_Titulo)
                Loop
                dar.Close()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try


        ' Numero10 is 1 to hide the header and 0 to show it, the same flag the journal methods
        ' set.
        If MostrarCabecera = False Then
            dr("Numero10") = 1
        Else
            dr("Numero10") = 0
        End If
        ds.Tables("Cabecera").Rows.Add(dr)


        sql = ""
        ' There is no ORDER BY, so detail rows follow whatever order the server returns.
        sql = "SELECT * FROM CONINVENTARIO WHERE codempresa = " & EmpCodigo & " "

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Do While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    dr("Campo1") = dar("desconinventario")
                    dr("Numero1") = dar("numero1")
                    dr("Numero2") = dar("numero2")
                    dr("Numero3") = dar("numero3")
                    ds.Tables("Detalle").Rows.Add(dr)
                Loop
            Catch ex As Exception
                ' Failures while reading inventory rows are rethrown after cleanup, unlike
                ' failures in the header query above.
                Throw
            End Try

        Finally
            ' Closes the shared reader and connection in both outcomes before the DataSet is
            ' returned.
            dar.Close()
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        return ds
    End Function

#End Region

End Class
