Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class Informes
    '-------------------------------------
    '-------------------------

#Region " Libro Diario Ventas "

    ''' <summary>
    ''' Builds the sales sub-journal report as a DataSet. It loads the table layout from the XML at
    ''' Direccion, writes one header row into "Cabecera", then reads one row per sale from
    ''' CONVENTAS. Each sale becomes a group of "Detalle" rows: a debit for the full amount, one or
    ''' more IVA credits, and a credit for the net amount. The IVA credits plus the net credit add
    ''' up to the debit.
    ''' </summary>
    Function InfSubDiarioVenta(ByVal Direccion As String, _
                               ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                               ByVal SucCodigo As Long, ByVal SucDescripcion As String, _
                               ByVal Criterio As Short, _
                               ByVal Desde_Numero As Long, ByVal Hasta_Numero As Long, _
                               ByVal Desde_Fecha_Grabacion As String, ByVal Hasta_Fecha_Grabacion As String, _
                               ByVal Desde_Fecha_Comprobante As String, ByVal Hasta_Fecha_Comprobante As String, _
                               ByVal Codigo_De_Cliente As Long, ByVal Nulo As Integer, ByVal Ordenar As Integer, _
                               ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, _
                               ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
                               ByVal Tamano_Titulo As String, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0) As DataSet

		' Used only for sales whose CODIVA is null, to fetch their breakdown by tax rate.
		Dim LibroVenta As New SentLibroVentas.LibroVenta
		Dim funcion As New Funcion.Funcion
		' ds2 is replaced at each multi-IVA sale by the table that DsRecorrerDescripcionMIVA
		' returns.
		Dim ds2 As System.Data.DataSet
		Try
			ds2 = New System.Data.DataSet
		Catch exp As Exception
		End Try
		' ds is the class-level DataSet, not a local. Each call disposes the previous result and
		' builds a new one, so a caller that keeps the returned DataSet gets an object that the
		' next call replaces.
		ds.Dispose()
		ds = New System.Data.DataSet
        ' The XML at Direccion must define "Cabecera" and "Detalle" with every column written
        ' below, or the row assignments fail.
        ds.ReadXml(Direccion)

        Dim count As Long
        Dim dstext As String = ""
        Dim tempCotizacion2 As Double
        ' This connection stays open for both the header query and the detail query, and is closed
        ' only in the Finally blocks at the end.
        cnn = ser.Abrir()
        ' The loop runs exactly once and produces a single header row.
        For count = 0 To 0
            Dim dr As System.Data.DataRow
            dr = ds.Tables("Cabecera").NewRow
            dr("EmpCodigo") = EmpCodigo
            dr("EmpDescripcion") = EmpDescripcion
            ' Val returns 0 for empty or non-numeric text, so those inputs fall back to a title
            ' size of 14.
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
            dr("Numero15") = Val(Tamano_Titulo)
            dr("SucCodigo") = SucCodigo
            dr("SucDescripcion") = SucDescripcion
            ' Only Criterio 1 to 3 fill Criterio, Desde and Hasta. A value of 4 still filters by
            ' client further down but leaves these header cells unset.
            Select Case Criterio
                Case 1
                    dr("Criterio") = "Nro. de Venta"
                    dr("Desde") = Desde_Numero
                    dr("Hasta") = Hasta_Numero
                Case 2
                    dr("Criterio") = "Fecha de Venta"
                    dr("Desde") = Desde_Fecha_Comprobante
                    dr("Hasta") = Hasta_Fecha_Comprobante
                Case 3
                    dr("Criterio") = "Fecha de Grabación"
                    dr("Desde") = Desde_Fecha_Grabacion
                    dr("Hasta") = Hasta_Fecha_Grabacion
            End Select
			'----------------------------------------------------GetCabecera Empresa
			sql = ""
			' The company row is joined to its conparametro row. EmpCodigo is a Long, so it is
			' concatenated as a plain number.
			sql = " SELECT 							                                " & vbCrLf & _
			 " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA," & "	        " & vbCrLf & _
			 " RTRIM(isnull(e.nomcontribuyente,   '')) 		AS NOMCONTRIBUYENTE," & "	" & vbCrLf & _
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
			 " WHERE e.codempresa = " & " c.codempresa               				        " & vbCrLf & _
			 " AND e.codempresa = " & EmpCodigo & "						            "

			' Any error in the header query is swallowed, and the header keeps the values passed
			' in.
			Try
				cmd = New SqlCommand(sql, cnn)
				dar = cmd.ExecuteReader
				Try
					' The taxpayer name and RUC overwrite the passed description. With no row the
					' passed value stays, and with several rows the last one wins.
					Do While dar.Read
						dr("EmpDescripcion") = dar("NOMCONTRIBUYENTE")
						dr("RUC") = dar("RUCCONTRIBUYENTE")
					Loop
					dar.Close()
				Catch ex As Exception
				End Try
			Catch ex As Exception
			End Try
			'-----------------------------------------------------GetCabecera Empresa
			dr("Numero10") = 0
			dr("Numero11") = 0
			ds.Tables("Cabecera").Rows.Add(dr)
		Next
		'------------------------------------RangoBusqueda
		Desde_Fecha_Comprobante = Replace(Desde_Fecha_Comprobante, "'", "''")
		Hasta_Fecha_Comprobante = Replace(Hasta_Fecha_Comprobante, "'", "''")
		Desde_Fecha_Grabacion = Replace(Desde_Fecha_Grabacion, "'", "''")
		Hasta_Fecha_Grabacion = Replace(Hasta_Fecha_Grabacion, "'", "''")
		' dstext collects the WHERE conditions for the detail query, and every one uses the COM
		' alias. RangoFecha holds only the date condition, for the COTIZACION3 subquery. A
		' Criterio outside 1 to 4 adds no filter at all.
		Select Case Criterio
			Case 1
				dstext += "  AND COM.NUMVENTA BETWEEN " & Desde_Numero & " AND " & Hasta_Numero & " "
				Desde_Fecha_Comprobante = Desde_Fecha_Comprobante + " 00:00:00.000"
				Hasta_Fecha_Comprobante = Hasta_Fecha_Comprobante + " 23:59:59.000"
				' The times added above make the range cover the whole first and last day, for
				' example from "01/03/2024 00:00:00.000" to "31/03/2024 23:59:59.000".
				dstext += " AND COM.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
				RangoFecha = RangoFecha & " AND COM.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
			Case 2
				Desde_Fecha_Comprobante = Desde_Fecha_Comprobante + " 00:00:00.000"
				Hasta_Fecha_Comprobante = Hasta_Fecha_Comprobante + " 23:59:59.000"
				dstext += " AND COM.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
				RangoFecha = RangoFecha & " AND COM.FECCOMPROBANTE BETWEEN '" & Desde_Fecha_Comprobante & "' AND '" & Hasta_Fecha_Comprobante & "'  "
			Case 3
				Desde_Fecha_Grabacion = Desde_Fecha_Grabacion + " 00:00:00.000"
				Hasta_Fecha_Grabacion = Hasta_Fecha_Grabacion + " 23:59:59.000"
				dstext += "  and COM.FECGRA between '" & Desde_Fecha_Grabacion & "' and '" & Hasta_Fecha_Grabacion & "' "
				RangoFecha = RangoFecha & "  and COM.FECGRA between '" & Desde_Fecha_Grabacion & "' and '" & Hasta_Fecha_Grabacion & "' "
            ' Style 103 reads the stored date as dd/mm/yyyy. The bounds are cast with no time
            ' added, so the upper bound is the start of its day. This branch sets RangoFecha
            ' instead of appending to it.
            Case 4
                dstext += "  AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) " & _
            "BETWEEN (CAST('" & Desde_Fecha_Comprobante & "' AS DATETIME)) " & _
            "AND (cast('" & Hasta_Fecha_Comprobante & "' AS DATETIME)) " & _
            "AND COM.CODCLIENTE =  " & Codigo_De_Cliente & ""
                RangoFecha = " AND CONVERT(DATETIME, COM.FECCOMPROBANTE, 103) " & _
                "BETWEEN (CAST('" & Desde_Fecha_Comprobante & "' AS DATETIME)) " & _
                "AND (cast('" & Hasta_Fecha_Comprobante & "' AS DATETIME)) "
        End Select
        ' Nulo 1 keeps only sales that have a CODASIENTO, and Nulo 2 only sales without one. Any
        ' other value applies no filter.
        Select Case Nulo
			Case 1
				dstext += " AND COM.CODASIENTO IS NOT NULL "
			Case 2
				dstext += " AND COM.CODASIENTO IS NULL "
		End Select
		' The cost-centre filter applies only when both bounds are non-zero. If either one is 0,
		' all cost centres are included. The same rule holds for branches below.
		If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
			dstext += " AND COM.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
		End If
		If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
			dstext += " AND COM.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
		End If
		' ORDER BY is appended to dstext last, because dstext goes at the end of the query. A
		' condition added after this point would land after the ORDER BY and break the SQL.
		Select Case Ordenar
			Case 0
				dstext += " ORDER BY COM.FECCOMPROBANTE, COM.NUMVENTA "
			Case 1
				dstext += " ORDER BY COM.NUMVENTA, COM.FECCOMPROBANTE "
		End Select
        Dim Count_linea As Long
		sql = ""
        ' Each sale row carries three accounts: CUENTAD for the debit, CUENTAI for IVA and CUENTAH
        ' for the credit. For example, exenta 100, base 200, IVA 20 and COTIZACION1 7000 give
        ' IMPORTED 320, IMPORTEH 300, IMPORTEDINF 2,240,000, IMPORTEHINF 2,100,000 and
        ' IMPORTEIVAINF 140,000. COTIZACION3 is the average COTIZACION2 of the company's sales
        ' within RangoFecha.
        sql = " SELECT COM.NUMCOMPROBANTE, COM.FECCOMPROBANTE, COM.CODCONVENTAS, COM.NUMVENTA, COM.CODIVA, " & vbCrLf & _
        " COM.CUENTAD, RTRIM((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAD)) AS NUMPLANCUENTAD, RTRIM((SELECT PLA.DESPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAD)) AS DESPLANCUENTAD,  " & vbCrLf & _
        " (COM.IMPORTEEXENTA + COM.IMPORTEBASEIMPO + COM.IMPORTEIVA) AS IMPORTED," & vbCrLf & _
        " ((COM.IMPORTEEXENTA * COM.COTIZACION1) + (COM.IMPORTEBASEIMPO * COM.COTIZACION1) + (COM.IMPORTEIVA * COM.COTIZACION1)) AS IMPORTEDINF," & vbCrLf & _
        " RTRIM(COM.COMENTARIOD) AS COMENTARIOD, ((COM.IMPORTEEXENTA * COM.COTIZACION1) + (COM.IMPORTEBASEIMPO * COM.COTIZACION1)) AS IMPORTEHINF, " & vbCrLf & _
        " COM.CUENTAI, RTRIM((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAI)) AS NUMPLANCUENTAI, RTRIM((SELECT PLA.DESPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAI)) AS DESPLANCUENTAI, " & vbCrLf & _
        " COM.IMPORTEIVA,  COM.IMPORTEIVA * COM.COTIZACION1 AS IMPORTEIVAINF, " & vbCrLf & _
        " ISNULL (COM.COTIZACION1,0) AS COTIZACION1,ISNULL (CAST (COM.COTIZACION2 AS FLOAT),0) AS COTIZACION2, ISNULL (COM.CODMONEDA,0) AS CODMONEDA, " & vbCrLf & _
        " CAST (ISNULL ((select AVG (com.cotizacion2)  " & vbCrLf & _
        " FROM CONVENTAS COM  " & vbCrLf & _
        " WHERE COM.CODEMPRESA = " & EmpCodigo & "  " & RangoFecha & "  ),0)AS FLOAT) AS COTIZACION3 , " & vbCrLf & _
        " COM.CUENTAH, RTRIM((SELECT PLA.NUMPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAH)) AS NUMPLANCUENTAH, RTRIM((SELECT PLA.DESPLANCUENTA FROM PLANCUENTAS PLA WHERE PLA.CODPLANCUENTA = COM.CUENTAH)) AS DESPLANCUENTAH, " & vbCrLf & _
        " (COM.IMPORTEEXENTA  + COM.IMPORTEBASEIMPO) AS IMPORTEH, RTRIM(COM.COMENTARIOH) AS COMENTARIOH " & vbCrLf & _
        " FROM CONVENTAS COM  " & vbCrLf & _
        " WHERE COM.CODEMPRESA = " & EmpCodigo & " "
		' The filters and the ordering follow the company condition, so each one starts with AND.
		sql += dstext
		Try
			cmd = New SqlCommand(sql, cnn)
			' A CommandTimeout of 0 makes the command wait without limit.
			cmd.CommandTimeout = 0
			dar = cmd.ExecuteReader
			Try
				' Linea numbers every Detalle row in order across the whole report. It is not
				' reset for each sale.
				Count_linea = 0
				Do While dar.Read
					Count_linea += 1
					Dim dr As System.Data.DataRow
					dr = ds.Tables("Detalle").NewRow
					dr("Fecha") = dar("FECCOMPROBANTE")
					dr("NroAsiento") = dar("NUMVENTA")
					dr("Linea") = Count_linea
					dr("Codigo") = dar("numplancuentad")
					dr("Descripcion") = dar("desplancuentad")
					dr("DetalleAsiento") = dar("comentariod")
					dr("Haber") = 0

                    '--------TOINF
                    If FactorCambio <> 0 Then
                        ' A sale already in MonInforme keeps its raw amount. Otherwise the amount
                        ' in COTIZACION1 units is divided, so IMPORTEDINF 2,240,000 with
                        ' FactorCambio 7000 gives 320.
                        If MonInforme = dar("CODMONEDA") Then
                            dr("Debito") = dar("imported")
                        Else
                            aux.Text = 0
                            aux.Text = dar("IMPORTEDINF")
                            aux.TextoSQL(aux.Text)
                            dr("Debito") = CDbl(aux.Text) / FactorCambio
                        End If
                    Else
                        ' When COTIZACION2 is 0, the average rate over the selected range is used
                        ' instead.
                        tempCODMONEDA = CInt(dar("CODMONEDA"))
                        tempCotizacion2 = CDbl(dar("COTIZACION2"))
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = CDbl(dar("cotizacion3"))
                        End If
                        If MonInforme = dar("CODMONEDA") Then
                            dr("Debito") = dar("imported")
                        Else
                            aux.Text = 0
                            aux.Text = dar("IMPORTEDINF")
                            aux.TextoSQL(aux.Text)
                            dr("Debito") = CDbl(aux.Text) / tempCotizacion2
                        End If
                    End If
                    '--------TOINF

                    ds.Tables("Detalle").Rows.Add(dr)
					' The counter moves on after the debit row, so the IVA rows and the credit row
					' take the next numbers. With a sale starting at 5, IVA gets 6 and the credit
					' gets 7, and the next sale starts at 8.
					Count_linea += 1

					'---------------------------------------------------------
					If IsDBNull(dar("CODIVA")) Then
                        ' The returned DataSet must hold a table named "Table" with one row per
                        ' rate, carrying Impuesto, NUMPLANCUENTAH and DESPLANCUENTAH among other
                        ' columns.
                        ds2 = LibroVenta.DsRecorrerDescripcionMIVA("", dar("CODCONVENTAS"))
                        Dim i As Decimal = 0
                        Dim Importe As String
                        Dim Impuesto As String
                        Dim codiva As String
                        Dim NumIVA As String
                        Dim DesIVA As String
                        Dim CuentaDebe As String
                        Dim CuentaHabet As String
                        ' Each rate produces one credit row. An empty table adds no IVA rows, and
                        ' the sale then gets only its debit and net credit.
                        For i = 0 To ds2.Tables("Table").Rows.Count - 1

                            Importe = ds2.Tables("Table").Rows(i).Item("Importe")
                            Impuesto = ds2.Tables("Table").Rows(i).Item("Impuesto")
                            codiva = ds2.Tables("Table").Rows(i).Item("codiva")
                            NumIVA = ds2.Tables("Table").Rows(i).Item("NumIVA")
                            DesIVA = ds2.Tables("Table").Rows(i).Item("DesIVA")
                            CuentaDebe = ds2.Tables("Table").Rows(i).Item("CuentaDebe")
                            CuentaHabet = ds2.Tables("Table").Rows(i).Item("CuentaHaber")

                            dr = ds.Tables("Detalle").NewRow
                            dr("Fecha") = dar("FECCOMPROBANTE")
                            dr("NroAsiento") = dar("NUMVENTA")
                            dr("Linea") = Count_linea
                            dr("Codigo") = ds2.Tables("Table").Rows(i).Item("NUMPLANCUENTAH")
                            dr("Descripcion") = ds2.Tables("Table").Rows(i).Item("DESPLANCUENTAH")
                            dr("DetalleAsiento") = dar("comentariod")
                            dr("Debito") = 0

                            ' This local aux shadows the class member of the same name, which is
                            ' why the member is reached as Me.aux in this loop.
                            Dim aux As Decimal = ds2.Tables("Table").Rows(i).Item("Impuesto")

                            If FactorCambio <> 0 Then
                                If MonInforme = dar("CODMONEDA") Then
                                    dr("Haber") = aux
                                Else
                                    Me.aux.Text = 0
                                    ' Here the rate conversion is done in Visual Basic, since the
                                    ' per-rate tax has no precomputed *INF column. For example, 20
                                    ' × 7000 = 140,000, and divided by FactorCambio 7000 that
                                    ' gives 20.
                                    Me.aux.Text = aux * dar("COTIZACION1")
                                    Me.aux.TextoSQL(Me.aux.Text)
                                    dr("Haber") = CDbl(Me.aux.Text) / FactorCambio
                                End If  'MONEDA
                            Else
                                tempCODMONEDA = CInt(dar("CODMONEDA"))
                                tempCotizacion2 = CDbl(dar("COTIZACION2"))
                                If tempCotizacion2 = 0 Then
                                    tempCotizacion2 = CDbl(dar("cotizacion3"))
                                End If
                                If MonInforme = dar("CODMONEDA") Then
                                    dr("Haber") = aux
                                Else
                                    Me.aux.Text = 0
                                    Me.aux.Text = aux * dar("COTIZACION1")
                                    Me.aux.TextoSQL(Me.aux.Text)
                                    dr("Haber") = CDbl(Me.aux.Text) / tempCotizacion2
                                End If  'MONEDA
                            End If  'FACTORCAMBIO

                            Count_linea += 1
                            ds.Tables("Detalle").Rows.Add(dr)
                        Next
                    Else
                        ' A single-rate sale with zero IVA gets no IVA row, and Count_linea is not
                        ' advanced for it.
                        If Not (dar("importeiva") = 0) Then
                            dr = ds.Tables("Detalle").NewRow
                            dr("Fecha") = dar("FECCOMPROBANTE")
                            dr("NroAsiento") = dar("NUMVENTA")
                            dr("Linea") = Count_linea
                            dr("Codigo") = dar("numplancuentai")
                            dr("Descripcion") = dar("desplancuentai")
                            dr("DetalleAsiento") = dar("comentariod")
                            dr("Debito") = 0

                            '--------TOINF
                            If FactorCambio <> 0 Then
                                If MonInforme = dar("CODMONEDA") Then
                                    dr("Haber") = dar("importeiva")
                                Else
                                    aux.Text = 0
                                    aux.Text = dar("IMPORTEIVAINF")
                                    aux.TextoSQL(aux.Text)
                                    dr("Haber") = CDbl(aux.Text) / FactorCambio
                                End If
                            Else
                                tempCODMONEDA = CInt(dar("CODMONEDA"))
                                tempCotizacion2 = CDbl(dar("COTIZACION2"))
                                If tempCotizacion2 = 0 Then
                                    tempCotizacion2 = CDbl(dar("cotizacion3"))
                                End If
                                If MonInforme = dar("CODMONEDA") Then
                                    dr("Haber") = dar("importeiva")
                                Else
                                    aux.Text = 0
                                    aux.Text = dar("IMPORTEIVAINF")
                                    aux.TextoSQL(aux.Text)
                                    dr("Haber") = CDbl(aux.Text) / tempCotizacion2
                                End If
                            End If
                            '--------TOINF

                            ds.Tables("Detalle").Rows.Add(dr)
                            ' This increment keeps the net credit row one number after the IVA
                            ' row.
                            Count_linea += 1
                        End If
                    End If
					'---------------------------------------------------------

					dr = ds.Tables("Detalle").NewRow
					dr("Fecha") = dar("FECCOMPROBANTE")
					dr("NroAsiento") = dar("NUMVENTA")
					dr("Linea") = Count_linea
					dr("Codigo") = dar("numplancuentah")
					dr("Descripcion") = dar("desplancuentah")
					dr("DetalleAsiento") = dar("comentarioh")
					dr("Debito") = 0

                    '--------TOINF
                    If FactorCambio <> 0 Then
                        If MonInforme = dar("CODMONEDA") Then
                            dr("Haber") = dar("importeh")
                        Else
                            aux.Text = 0
                            aux.Text = dar("IMPORTEHINF")
                            aux.TextoSQL(aux.Text)
                            dr("Haber") = CDbl(aux.Text) / FactorCambio
                        End If
                    Else
                        tempCODMONEDA = CInt(dar("CODMONEDA"))
                        tempCotizacion2 = CDbl(dar("COTIZACION2"))
                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = CDbl(dar("cotizacion3"))
                        End If
                        If MonInforme = dar("CODMONEDA") Then
                            dr("Haber") = dar("importeh")
                        Else
                            aux.Text = 0
                            aux.Text = dar("IMPORTEHINF")
                            aux.TextoSQL(aux.Text)
                            dr("Haber") = CDbl(aux.Text) / tempCotizacion2
                        End If
                    End If
                    ' This row is added without advancing Count_linea, because the increment at
                    ' the top of the next iteration does that.
                    ds.Tables("Detalle").Rows.Add(dr)
                Loop
            Finally
                ' There is no Catch here. A failing read goes on to the caller after the reader
                ' and connection are closed.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ' This also runs when ExecuteReader itself fails, before the inner Try is reached.
            ser.Cerrar(cnn)
        End Try
        ' The caller receives the class-level ds, which holds one header row and the Detalle rows
        ' built above.
        Return ds
    End Function

#End Region

End Class
