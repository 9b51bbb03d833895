' Builds a sales ledger report dataset. It loads the table layout from an XML file, reads one
' company's sales within a date range, and writes one Detalle row per sale plus one Cabecera row
' with company data. The sales query returns rows ordered by sale code, and the reader loop groups
' consecutive rows of the same sale. For each sale it accumulates the net taxable amount, the 10%
' tax, the 5% tax and the exempt total, converted into the report currency. A sale's row is
' written when the next sale starts, and once more after the loop for the last sale. A second
' query then fills the header row, and the connection is closed before the dataset is returned.
Imports System.Data.SqlClient
Imports Funcion.Fecha
Imports Funcion.Numero
Imports BD.Null
Imports System.Windows.Forms
Imports SentAdecuacion.Enumerados

Partial Public Class Informes

    ''' <summary>
    ''' Refills and returns the shared dataset. Nulo chooses posted sales (1), unposted sales (2) or
    ''' all sales (any other value). The cost-center and branch ranges filter only when both bounds
    ''' are nonzero. candecimales is the rounding precision for every converted amount. MonInforme,
    ''' MonPrincipal and MonSecundaria are currency codes compared with each sale's CODMONEDA, and
    ''' FactorCambio divides amounts when the report currency is neither of the other two.
    ''' </summary>
    Public Function InfLibroVentasMIMC_VELOZ(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
  ByVal SucDescripcion As String, ByVal Fecha_Desde As String, ByVal Fecha_Hasta As String, ByVal Nulo As Integer, ByVal MostrarCabecera As Boolean, ByVal Filtro_No_Generar As Integer, _
  ByVal Mostrar_Marca_No_Generar As Boolean, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal candecimales As Integer, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet


        ' The previous dataset is discarded so each call starts from the layout in the XML file
        ' instead of appending to earlier results.
        ds.Dispose()
        ds = New DataSet

        ' The file at Direccion must define the Detalle and Cabecera tables with the Campo and
        ' Numero columns filled below, or the row assignments fail.
        ds.ReadXml(Direccion)
        cnn = ser.Abrir()

        Dim crow As DataRow
        Dim i As Long
        Dim Condicion As String

        ' Filters on the accounting entry: 1 keeps sales with CODASIENTO set, 2 keeps sales
        ' without it, and any other value adds no condition.
        Select Case Nulo
            Case 1
                Condicion = Condicion + "" + " AND V.CODASIENTO IS NOT NULL "
            Case 2
                Condicion = Condicion + "" + " AND V.CODASIENTO IS NULL "
        End Select

        ' A range with either bound at zero is no filter at all, e.g. 0 to 5 does not restrict
        ' cost centers.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            Condicion = Condicion & "" & " AND V.CODCENTRO between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & "" & ""
        End If

        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            Condicion = Condicion & "" & " AND V.CODSUCURSAL between " & Desde_Sucursal & " AND " & Hasta_Sucursal & "" & ""
        End If

        sql = ""

        ' The first SELECT gives one row per sale, carrying IMPORTEEXENTA and zeros in the IVA
        ' columns. The second gives one row per sale and IVA percentage, with the summed MAGICIVA
        ' amount and tax and a zero exempt amount. The ORDER BY on the sale code keeps all rows of
        ' one sale adjacent, which the grouping loop depends on. FECCOMPROBANTE comes back as
        ' dd/mm/yyyy text (style 103).
        sql = " SELECT V.CODCONVENTAS AS CODCONVENTAS,CONVERT(CHAR(10), V.FECCOMPROBANTE, 103) AS FECCOMPROBANTE,
 RTRIM(CL.APELLIDO)+' '+ RTRIM(CL.NOMBRE) AS NOMBRE, RTRIM(RUC) AS RUC, 
 V.CODMONEDA AS CODMONEDA, V.COTIZACION1 AS COTIZACION1, V.COTIZACION2 AS COTIZACION2,
 V.IMPORTEEXENTA AS IMPORTEEXENTA, V.ANULADO AS ANULADO, V.NUMCOMPROBANTE AS NUMCOMPROBANTE, 
 0 AS PORCENTAJEIVA,0 AS COEFICIENTEIVA,0 AS IMPORTEGRAVADA,0 AS IMPORTEIVA
 FROM  CONVENTAS V, CLIENTES CL
 WHERE V.CODEMPRESA = " & EmpCodigo & " 
 AND CL.CODCLIENTE = V.CODCLIENTE
 AND V.FECCOMPROBANTE BETWEEN  CAST(@FechaDesde AS DATETIME) AND CAST(@FechaHasta AS DATETIME)
 " & Condicion & " 
UNION ALL
 SELECT MAX(V.CODCONVENTAS) AS CODCONVENTAS, MAX(CONVERT(CHAR(10), V.FECCOMPROBANTE, 103)) AS FECCOMPROBANTE, 
 MAX(RTRIM(CL.APELLIDO)+' '+ RTRIM(CL.NOMBRE)) AS NOMBRE, MAX(RTRIM(RUC)) AS RUC, 
 MAX(V.CODMONEDA) AS CODMONEDA, MAX(V.COTIZACION1) AS COTIZACION1, MAX(V.COTIZACION2) AS COTIZACION2,
 0 AS IMPORTEEXENTA, MAX(V.ANULADO) AS ANULADO, MAX(V.NUMCOMPROBANTE) AS NUMCOMPROBANTE, 
 MAX(I.PORCENTAJEIVA) AS PORCENTAJEIVA, MAX(I.COHEFICIENTE) AS COEFICIENTEIVA,SUM(MI.IMPORTE) AS IMPORTEGRAVADA, SUM(MI.IMPUESTO) AS IMPORTEIVA
 FROM  CONVENTAS V, CLIENTES CL, MAGICIVA MI, IVA I
 WHERE V.CODEMPRESA = " & EmpCodigo & " 
 AND CL.CODCLIENTE = V.CODCLIENTE
 AND MI.CODCONVENTAS = V.CODCONVENTAS
 AND MI.CODIVA  = I.CODIVA
 AND V.FECCOMPROBANTE BETWEEN  CAST(@FechaDesde AS DATETIME) AND CAST(@FechaHasta AS DATETIME)
 " & Condicion & " 
 GROUP BY V.CODCONVENTAS, I.PORCENTAJEIVA
 ORDER BY V.CODCONVENTAS "

        Dim Fecha, Factura As String
        Dim Codventas, Estado As Long
        Dim RucCliente, NombreCliente As String
        Dim Exentas, Gravadas, Iva10, Iva5 As Decimal

        Try

            cmd = New SqlCommand(sql, cnn)
            ' Both dates are passed as text and cast to DATETIME by the server, so their format
            ' must be one that this cast accepts; a Nothing end date becomes an empty string.
            cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Desde & " ")
            cmd.Parameters.AddWithValue("@FechaHasta", If(Fecha_Hasta, ""))
            ' Zero means no command timeout, so a wide date range can run as long as it needs.
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader

            Try
                Exentas = 0
                Gravadas = 0
                Iva10 = 0
                Iva5 = 0

                ' contador becomes 1 on the first row read. It triggers loading the first sale's
                ' fields, and after the loop it marks that a last sale is still waiting to be
                ' written.
                Dim contador As Integer = 0

                While dar.Read

                    If contador = 0 Then
                        Factura = dar("NUMCOMPROBANTE")
                        Fecha = dar("FECCOMPROBANTE")
                        NombreCliente = dar("NOMBRE")
                        Codventas = dar("CODCONVENTAS")
                        Estado = dar("ANULADO")
                        RucCliente = dar("RUC")
                        contador = 1
                    End If

                    ' Control break: a new sale code means the previous sale is complete, so its
                    ' totals are written before the current row's fields are loaded.
                    If dar("CODCONVENTAS") <> Codventas Then
                        ' ANULADO equal to zero writes the sale with its totals. Any other value
                        ' appends " (ANULADO)" to the client name and zeroes all four amounts, so
                        ' voided sales are listed but add nothing.
                        If Estado = 0 Then
                            crow = ds.Tables("Detalle").NewRow
                            crow("Campo2") = Factura
                            crow("Campo3") = Fecha
                            ' The dd/mm/yyyy text is converted back to a Date to derive the month
                            ' name (Campo6), the year (Campo7) and the two-digit month (Numero5).
                            Dim dFecha As Date = Fecha
                            crow("Campo4") = NombreCliente
                            crow("Campo5") = RucCliente
                            crow("Campo6") = Format(dFecha, "MMMM")
                            crow("Campo7") = Format(dFecha, "yyyy")
                            crow("Numero1") = Gravadas
                            crow("Numero2") = Iva10
                            crow("Numero7") = Iva5
                            crow("Numero3") = Exentas
                            crow("Numero5") = Format(dFecha, "MM")
                            crow("Campo20") = 1
                            ds.Tables("Detalle").Rows.Add(crow)
                            i = i + 1
                        Else
                            crow = ds.Tables("Detalle").NewRow
                            crow("Campo2") = Factura
                            crow("Campo3") = Fecha
                            Dim dFecha As Date = Fecha
                            crow("Campo4") = NombreCliente & " (ANULADO)"
                            crow("Campo5") = RucCliente
                            crow("Campo6") = Format(dFecha, "MMMM")
                            crow("Campo7") = Format(dFecha, "yyyy")

                            crow("Numero1") = 0
                            crow("Numero2") = 0
                            crow("Numero7") = 0
                            crow("Numero3") = 0

                            crow("Numero5") = Format(dFecha, "MM")
                            crow("Campo20") = 1
                            ds.Tables("Detalle").Rows.Add(crow)
                            i = i + 1
                        End If

                        Factura = dar("NUMCOMPROBANTE")
                        Fecha = dar("FECCOMPROBANTE")
                        NombreCliente = dar("NOMBRE")
                        Codventas = dar("CODCONVENTAS")
                        Estado = dar("ANULADO")
                        RucCliente = dar("RUC")

                        ' Totals restart at zero here. The current row's amounts are added after
                        ' this block, so they count toward the new sale and not the one just
                        ' written.
                        Exentas = 0
                        Iva10 = 0
                        Iva5 = 0
                        Gravadas = 0

                    End If

                    ' Only rows with PORCENTAJEIVA 10 or 5 set gravada and a tax. Exempt rows
                    ' (percentage 0) only add to Exentas, so their zero coefficient is never used
                    ' as a divisor. Rows with any other percentage add nothing.
                    Dim gravada As Decimal = 0
                    Dim impuesto5 As Decimal = 0
                    Dim impuesto10 As Decimal = 0
                    Dim convertido As Boolean = False

                    ' For a report in the secondary currency, sales already in that currency are
                    ' taken as they are. Sales in the principal currency are divided by
                    ' COTIZACION2, and sales in any other currency contribute nothing.
                    If MonInforme = MonSecundaria Then

                        If dar("CODMONEDA") = MonInforme Then
                            If dar("PORCENTAJEIVA") = 10 Then
                                ' Dividing by the coefficient gives the net base, and the tax is
                                ' that base times the percentage. Example: IMPORTEGRAVADA 110 and
                                ' COEFICIENTEIVA 1.1 give gravada 100 and impuesto10 10.
                                impuesto10 = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA"), candecimales)
                            End If
                            If dar("PORCENTAJEIVA") = 5 Then
                                impuesto5 = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA"), candecimales)
                            End If
                            Exentas += dar("IMPORTEEXENTA")
                        Else
                            If dar("CODMONEDA") = MonPrincipal Then
                                If dar("PORCENTAJEIVA") = 10 Then
                                    ' Example: IMPORTEGRAVADA 2200, COTIZACION2 20 and
                                    ' COEFICIENTEIVA 1.1 give 110, then a base of 100 and a tax of
                                    ' 10. Rounding is applied once, to the whole expression.
                                    impuesto10 = Math.Round(dar("IMPORTEGRAVADA") / dar("COTIZACION2") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                    gravada = Math.Round(dar("IMPORTEGRAVADA") / dar("COTIZACION2") / dar("COEFICIENTEIVA"), candecimales)
                                End If
                                If dar("PORCENTAJEIVA") = 5 Then
                                    impuesto5 = Math.Round(dar("IMPORTEGRAVADA") / dar("COTIZACION2") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                    gravada = Math.Round(dar("IMPORTEGRAVADA") / dar("COTIZACION2") / dar("COEFICIENTEIVA"), candecimales)
                                End If
                                Exentas += Math.Round(dar("IMPORTEEXENTA") / dar("COTIZACION2"), candecimales)
                            End If
                        End If

                    ElseIf MonInforme <> MonPrincipal Then
                        ' The report currency is neither principal nor secondary, so amounts are
                        ' multiplied by COTIZACION1 and then divided by FactorCambio.
                        convertido = True
                        ' With FactorCambio zero or negative no amounts are added, so active sales
                        ' show zero totals.
                        If FactorCambio > 0 Then
                            If dar("PORCENTAJEIVA") = 10 Then
                                impuesto10 = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA"), candecimales)

                                ' Rounding happens after the rate step and again after the factor
                                ' step. Example with two decimals: 1000 times COTIZACION1 1 over
                                ' coefficient 1.1 gives 909.09, and dividing by a factor of 3
                                ' gives 303.03.
                                impuesto10 = Math.Round(impuesto10 / FactorCambio, candecimales)
                                gravada = Math.Round(gravada / FactorCambio, candecimales)
                            End If
                            If dar("PORCENTAJEIVA") = 5 Then
                                impuesto5 = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA"), candecimales)

                                impuesto5 = Math.Round(impuesto5 / FactorCambio, candecimales)
                                gravada = Math.Round(gravada / FactorCambio, candecimales)
                            End If
                            ' Exempt amounts get the same two-step rounding: the rate conversion
                            ' is rounded, then divided by the factor and rounded again.
                            Exentas += Math.Round(Math.Round(dar("IMPORTEEXENTA") * dar("COTIZACION1"), candecimales) / FactorCambio, candecimales)
                        End If
                    End If

                    ' For a report in the principal currency, sales in that currency are taken as
                    ' they are and sales in the secondary currency are multiplied by COTIZACION1.
                    If MonInforme = MonPrincipal Then

                        If dar("CODMONEDA") = MonInforme Then
                            If dar("PORCENTAJEIVA") = 10 Then
                                impuesto10 = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA"), candecimales)
                            End If
                            If dar("PORCENTAJEIVA") = 5 Then
                                impuesto5 = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") / dar("COEFICIENTEIVA"), candecimales)
                            End If
                            Exentas += dar("IMPORTEEXENTA")
                        Else
                            If dar("CODMONEDA") = MonSecundaria Then
                                If dar("PORCENTAJEIVA") = 10 Then
                                    ' This direction multiplies by COTIZACION1, where the
                                    ' secondary-currency report divides by COTIZACION2. Example:
                                    ' 11 with COTIZACION1 100 and coefficient 1.1 gives a base of
                                    ' 1000 and a tax of 100.
                                    impuesto10 = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                    gravada = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA"), candecimales)
                                End If
                                If dar("PORCENTAJEIVA") = 5 Then
                                    impuesto5 = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                    gravada = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA"), candecimales)
                                End If

                                Exentas += Math.Round(dar("IMPORTEEXENTA") * dar("COTIZACION1"), candecimales)
                            End If
                        End If

                    ElseIf Not convertido AndAlso MonInforme <> MonSecundaria Then
                        If FactorCambio > 0 Then
                            If dar("PORCENTAJEIVA") = 10 Then
                                impuesto10 = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA"), candecimales)

                                impuesto10 = Math.Round(impuesto10 / FactorCambio, candecimales)
                                gravada = Math.Round(gravada / FactorCambio, candecimales)
                            End If
                            If dar("PORCENTAJEIVA") = 5 Then
                                impuesto5 = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA") * dar("PORCENTAJEIVA") / 100, candecimales)
                                gravada = Math.Round(dar("IMPORTEGRAVADA") * dar("COTIZACION1") / dar("COEFICIENTEIVA"), candecimales)

                                impuesto5 = Math.Round(impuesto5 / FactorCambio, candecimales)
                                gravada = Math.Round(gravada / FactorCambio, candecimales)
                            End If
                            Exentas += Math.Round(Math.Round(dar("IMPORTEEXENTA") * dar("COTIZACION1"), candecimales) / FactorCambio, candecimales)
                        End If
                    End If

                    ' Each row's results are summed into the current sale's totals, and a row
                    ' carries only one percentage.
                    Iva10 += impuesto10
                    Iva5 += impuesto5
                    Gravadas += gravada

                End While

                ' The loop writes a sale only when the next one starts, so the last sale is
                ' written here. With no rows read, contador stays 0 and Detalle gets no rows.
                If contador = 1 Then
                    If Estado = 0 Then
                        crow = ds.Tables("Detalle").NewRow
                        crow("Campo2") = Factura
                        crow("Campo3") = Fecha
                        Dim dFecha As Date = Fecha
                        crow("Campo4") = NombreCliente
                        crow("Campo5") = RucCliente
                        crow("Campo6") = Format(dFecha, "MMMM")
                        crow("Campo7") = Format(dFecha, "yyyy")
                        crow("Numero1") = Gravadas
                        crow("Numero2") = Iva10
                        crow("Numero7") = Iva5
                        crow("Numero3") = Exentas
                        crow("Numero5") = Format(dFecha, "MM")
                        crow("Campo20") = 1
                        ds.Tables("Detalle").Rows.Add(crow)
                        i = i + 1
                    Else
                        crow = ds.Tables("Detalle").NewRow
                        crow("Campo2") = Factura
                        crow("Campo3") = Fecha
                        Dim dFecha As Date = Fecha
                        crow("Campo4") = NombreCliente & " (ANULADO)"
                        crow("Campo5") = RucCliente
                        crow("Campo6") = Format(dFecha, "MMMM")
                        crow("Campo7") = Format(dFecha, "yyyy")

                        crow("Numero1") = 0
                        crow("Numero2") = 0
                        crow("Numero7") = 0
                        crow("Numero3") = 0

                        crow("Numero5") = Format(dFecha, "MM")
                        crow("Campo20") = 1
                        ds.Tables("Detalle").Rows.Add(crow)
                        i = i + 1
                    End If
                End If


                ' The header row is created before the company query runs, so it is still added if
                ' that query fails.
                crow = ds.Tables("Cabecera").NewRow
                dar.Close()

                '' CARGO LOS DATOS DEL INFORME EN LA TABLA TEMPORAL
                sql = ""
                ' Reads company and accounting-parameter data for the same company; only the
                ' taxpayer name and RUC are used below.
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

                ' The empty Catch blocks discard errors in this query and its reading, which
                ' leaves the header without company data but still added.
                Try
                    cmd = New SqlCommand(sql, cnn)
                    cmd.CommandTimeout = 0
                    dar = cmd.ExecuteReader

                    Try

                        ' If several rows match, the last row's values stay in the header.
                        While dar.Read

                            crow("Campo1") = dar("NOMCONTRIBUYENTE")
                            crow("Campo2") = dar("RUCCONTRIBUYENTE")

                            ' Val returns 0 for empty or non-numeric text, so the title size falls
                            ' back to 14.
                            If Val(Tamano_Titulo) = 0 Then
                                Tamano_Titulo = 14
                            End If

                            crow("Numero15") = Val(Tamano_Titulo)

                        End While
                        dar.Close()

                    Catch ex As Exception

                    End Try

                Catch ex As Exception

                End Try

                ' Numero10 is 1 when the header should be hidden and 0 when it should be shown.
                If MostrarCabecera = False Then
                    crow("Numero10") = 1
                Else
                    crow("Numero10") = 0
                End If

                ds.Tables("Cabecera").Rows.Add(crow)

            Catch ex As Exception
                ' Errors while reading sales are shown to the user, and the Finally block closes
                ' the reader and the connection in every case.
                MsgBox(ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Catch ex As Exception
            ' Reached when creating or executing the first command fails, so the connection is
            ' closed here instead.
            MsgBox(ex.ToString)
            cnn.Close()
            ser.Cerrar(cnn)
        End Try

        ' Returned whether or not an error occurred, so the dataset may hold only some Detalle
        ' rows or no Cabecera row.
        Return ds

    End Function

End Class
