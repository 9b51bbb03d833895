' Builds the summary journal report as a DataSet with two tables: a one-row Cabecera table holding
' company, range and display settings, and a Detalle table with one row per debit or credit line
' of the accounting entries in the requested range. The DataSet layout is loaded from the XML file
' at Direccion before any row is added, so that file must define both tables and every column
' written here. Header data come from a query on empresa joined to conparametro. Detail rows come
' from a second query whose WHERE clause is assembled from the criterion, cost-center, branch and
' entry-type options, and each row's amounts are converted to the report currency as it is read.
' textomes maps a date to its Spanish month name.
Imports System.Data.SqlClient
Imports BD
Imports System.Windows.Forms
Imports TxtMoneda
Imports Funcion
Partial Public Class Informes

    ''' <summary>
    ''' Returns the Spanish month name of fecha by indexing a 13-slot array with Month(fecha); slot
    ''' 0 is never filled because Month returns 1 to 12, e.g. a date in March gives d(3) = "Marzo".
    ''' </summary>
    Public Function textomes(ByRef fecha As Date) As String
        Dim c As String
        Dim d(12) As String
        d(1) = "Enero"
        d(2) = "Febrero"
        d(3) = "Marzo"
        d(4) = "Abril"
        d(5) = "Mayo"
        d(6) = "Junio"
        d(7) = "Julio"
        d(8) = "Agosto"
        d(9) = "Setiembre"
        d(10) = "Octubre"
        d(11) = "Noviembre"
        d(12) = "Diciembre"
        c = d(Month(fecha))
        Return c
    End Function

#Region "LIBRO DIARIO RESUMEN"
    Function InfLibroDiarioResumen(ByVal MostrarImagen As Boolean, ByVal pagina_inicio As String, ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Criterio As Int16, ByVal Desde As String, ByVal Hasta As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal Desde_Fecha As String = "", Optional ByVal Hasta_Fecha As String = "", Optional ByVal MostrarCabecera As Boolean = True, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0, Optional ByVal TipoAsiento As Integer = 3) As DataSet


        Dim int_contador_reportes As Int64 = 0
        ' cnn, ds, cmd, dar and sql are not locals, so each call replaces whatever a previous call
        ' left in them; the DataSet is rebuilt from the XML at Direccion so that both tables start
        ' from that file's contents.
        cnn = ser.Abrir
        ds.Clear()
        ds.Reset()
        ds = New DataSet
        ds.ReadXml(Direccion)

        Dim cot2, Monto, Cotizacion As Decimal
        Dim int_factor As Integer
        Dim MonCodigo As Decimal
        Dim sql_centro_sucursal, sql_filtro, sql_orden, strFecha, mostrar_tipo_asiento As String




        ' The loop runs exactly once (0 To 0), so Cabecera always receives a single row.
        For int_contador_reportes = 0 To 0

            Dim Fil1 As DataRow = ds.Tables("Cabecera").NewRow

            Fil1("EmpCodigo") = EmpCodigo
            Fil1("EmpDescripcion") = EmpDescripcion         'nombre de mi empresa
            ' Val returns 0 for an empty or non-numeric size, so the title size falls back to 14
            ' in that case.
            If Val(Tamano_Titulo) = 0 Then : Tamano_Titulo = 14 : End If
            Fil1("Numero15") = Val(Tamano_Titulo)

            Fil1("SucCodigo") = SucCodigo
            Fil1("SucDescripcion") = SucDescripcion      'nombre de mi Sucursal

            ' Any other Criterio value leaves the Criterio column unset.
            Select Case Criterio
                Case 1 : Fil1("Criterio") = "Nº de Asiento"
                Case 2 : Fil1("Criterio") = "Fecha de Asiento"
                Case 3 : Fil1("Criterio") = "Fecha de Grabación"
            End Select

            Fil1("Desde") = Desde                'criterios de orden iniciales
            Fil1("Hasta") = Hasta                'criterios de orden iniciales
            ' The starting page number is passed to the report through Numero1.
            Fil1("Numero1") = pagina_inicio


            sql = "" 'sql cabecera
            ' EmpCodigo is concatenated directly into the text; the reader fills the company name
            ' and RUC, replacing the EmpDescripcion passed in, and if several rows match, the last
            ' one read wins.
            sql = " SELECT 									                                " & vbCrLf & _
                  " MEMBRETE2, MEMBRETE3, MEMBRETE4, MEMBRETE5, MEMBRETE6,                " & vbCrLf & _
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

                cmd = New SqlCommand(sql, cnn) : dar = cmd.ExecuteReader
                Try
                    While dar.Read                      'empresa condigo,nombre,ruc,imagen
                        Fil1("EmpDescripcion") = dar("NOMCONTRIBUYENTE")
                        Fil1("RUC") = dar("RUCCONTRIBUYENTE")
                        If MostrarImagen Then
                            ' The letterhead image is copied only when MostrarImagen is set.
                            membrete3 = dar("MEMBRETE3")
                            If Not membrete3 Is Nothing Then
                                Fil1("Imagen1") = membrete3
                            End If
                        End If

                    End While
                Catch
                Finally
                    dar.Close()
                End Try
            Catch
            End Try

            ' Numero10 carries the inverse of MostrarCabecera: 1 hides the header, 0 shows it.
            If Not MostrarCabecera Then
                Fil1("Numero10") = 1
            Else
                Fil1("Numero10") = 0
            End If

            ' Numero11 passes the rounding digits to the report, the same Redondeo used for the
            ' detail amounts below.
            Fil1("Numero11") = Redondeo

            ds.Tables("Cabecera").Rows.Add(Fil1)                              'agrego la fila al dataset

        Next

        ' TipoAsiento 1 keeps entries with TIPO 0, TipoAsiento 2 keeps TIPO 1, and any other
        ' value, including the default 3, applies no type filter.
        If TipoAsiento = 1 Then
            mostrar_tipo_asiento = " AND ASIE.TIPO = 0 "
        ElseIf TipoAsiento = 2 Then
            mostrar_tipo_asiento = " AND ASIE.TIPO = 1 "
        Else
            mostrar_tipo_asiento = " "
        End If

        sql_centro_sucursal = ""

        ' sql_centro_sucursal is still empty here, so sql_filtro carries only the date condition.
        ' Criterio 1 filters FECHAASIENTO by @DesdeFecha/@HastaFecha, Criterio 2 by @Desde/@Hasta,
        ' and Criterio 3 filters the recording date FECGRA cut to its day by style 103. An
        ' unmatched Criterio leaves sql_filtro as Nothing, which concatenates as an empty string,
        ' so no date condition is applied.
        Select Case Criterio
            Case 1 : sql_filtro = sql_centro_sucursal & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@DesdeFecha AS DATETIME)) AND (CAST(@HastaFecha AS DATETIME))"
            Case 2 : sql_filtro = sql_centro_sucursal & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"
            Case 3 : sql_filtro = sql_centro_sucursal & " AND (CAST(CONVERT(char(10), ASIE.FECGRA, 103) AS DATETIME)) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"
        End Select

        ' A range is applied only when both bounds are nonzero; for example, 5 and 0 applies no
        ' cost-center filter at all. Because these conditions are added after sql_filtro is built,
        ' the averaged-rate subqueries below are not limited by them.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql_centro_sucursal += " AND ASIE.CODCENTRO BETWEEN " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If

        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql_centro_sucursal += " AND ASIE.CODSUCURSAL BETWEEN " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If


        sql_orden = ""

        ' The ORDER BY text is identical for all three criteria; an unmatched Criterio leaves the
        ' result unordered.
        Select Case Criterio
            Case 1
                ' For Criterio 1 this condition is added to the cost-center and branch conditions
                ' built above. Entries are filtered by number through @Desde/@Hasta and by date
                ' through @DesdeFecha/@HastaFecha.
                sql_centro_sucursal &= " AND ASIE.NUMASIENTO BETWEEN @Desde AND @Hasta "
                sql_orden &= "  ORDER BY MES, FECHAASIENTO, ORDEN, NUMPLANCUENTA "
            Case 2
                sql_orden &= "  ORDER BY MES, FECHAASIENTO, ORDEN, NUMPLANCUENTA "
            Case 3
                sql_orden &= "  ORDER BY MES, FECHAASIENTO, ORDEN, NUMPLANCUENTA "
        End Select

        sql = ""            'sql para el detalle
        ' The first SELECT returns debit lines (IMPORTED <> 0) tagged ORDEN 1, and the UNION ALL
        ' branch returns credit lines (IMPORTEH <> 0) tagged ORDEN 2, so a line with both amounts
        ' appears twice and, after ordering by month and date, debits come before credits on each
        ' date. The *INFORME columns are the amounts multiplied by the entry's COTIZACION1.
        ' COTIZACION3 averages COTIZACION1 over principal-currency entries, and COTIZACION4
        ' averages COTIZACION2 over all entries of the company within the date filter; both are
        ' repeated on every row.
        sql = " SELECT 1 AS ORDEN, MONTH(ASIE.FECHAASIENTO) AS MES, ASIE.FECHAASIENTO AS FECHAASIENTO, (D.CODASIENTO) AS CODASIENTO, " & _
              " (ASIE.NUMASIENTO) AS NUMASIENTO, (ASIE.CODMONEDA) AS CODMONEDA, ISNULL (ASIE.COTIZACION1,0) AS COTIZACION1, ISNULL (ASIE.COTIZACION2,0) AS COTIZACION2, D.CODDETASIENTO, " & vbCrLf & _
              " RTRIM(P.NUMPLANCUENTA) AS NUMPLANCUENTA, ISNULL(P.SUBCUENTA,0) AS SUBCUENTA, ISNULL(RTRIM(P.DESSUBCUENTA),'') AS DESSUBCUENTA, " & vbCrLf & _
              " RTRIM(P.DESPLANCUENTA) AS DESPLANCUENTA," & _
              "CAST (ISNULL ((SELECT AVG (COTIZACION1) " & vbCrLf & _
              " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
              " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA AND D.CODASIENTO = ASIE.CODASIENTO AND ASIE.CODMONEDA = " & MonPrincipal & "  AND ASIE.CODEMPRESA = " & EmpCodigo & " " & sql_filtro & " ),0) AS NUMERIC) AS COTIZACION3, " & vbCrLf & _
              " CAST (ISNULL ((SELECT AVG (COTIZACION2)" & vbCrLf & _
              " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
              " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA AND D.CODASIENTO = ASIE.CODASIENTO  AND ASIE.CODEMPRESA = " & EmpCodigo & " " & sql_filtro & " ),0)AS FLOAT) AS COTIZACION4, " & vbCrLf & _
              " RTRIM(D.COMENTARIO) AS COMENTARIO, ISNULL((D.IMPORTED * ASIE.COTIZACION1),0)  " & _
              " AS IMPORTEDINFORME, ISNULL(D.IMPORTED,0) AS IMPORTED, ISNULL((D.IMPORTEH * ASIE.COTIZACION1),0) " & _
              " AS IMPORTEHINFORME, ISNULL(D.IMPORTEH,0) AS IMPORTEH " & vbCrLf & _
              " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
              " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA AND D.CODASIENTO = ASIE.CODASIENTO  " & vbCrLf & _
              " AND D.IMPORTED <> 0 /*AND D.IMPORTEH = 0*/ AND ASIE.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
              " " & sql_centro_sucursal & " " & sql_filtro & " " & mostrar_tipo_asiento & " " & vbCrLf & _
              " UNION ALL " & vbCrLf & _
              " SELECT 2 AS ORDEN, MONTH(ASIE.FECHAASIENTO) AS MES,  ASIE.FECHAASIENTO AS FECHAASIENTO, (D.CODASIENTO) AS CODASIENTO, " & _
              " (ASIE.NUMASIENTO) AS NUMASIENTO, (ASIE.CODMONEDA) AS CODMONEDA, ISNULL (ASIE.COTIZACION1,0) AS COTIZACION1, ISNULL (ASIE.COTIZACION2,0) AS COTIZACION2, D.CODDETASIENTO, " & vbCrLf & _
              " RTRIM(P.NUMPLANCUENTA) AS NUMPLANCUENTA, ISNULL(P.SUBCUENTA,0) AS SUBCUENTA, ISNULL(RTRIM(P.DESSUBCUENTA),'') AS DESSUBCUENTA, " & vbCrLf & _
              " RTRIM(P.DESPLANCUENTA) AS DESPLANCUENTA," & _
              "CAST (ISNULL ((SELECT AVG (COTIZACION1) " & vbCrLf & _
              " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
              " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA AND D.CODASIENTO = ASIE.CODASIENTO AND ASIE.CODMONEDA = " & MonPrincipal & "  AND ASIE.CODEMPRESA = " & EmpCodigo & " " & sql_filtro & " ),0) AS NUMERIC) AS COTIZACION3, " & vbCrLf & _
              " CAST (ISNULL ((SELECT AVG (COTIZACION2)" & vbCrLf & _
              " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
              " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA AND D.CODASIENTO = ASIE.CODASIENTO  AND ASIE.CODEMPRESA = " & EmpCodigo & " " & sql_filtro & " ),0)AS FLOAT) AS COTIZACION4, " & vbCrLf & _
              " RTRIM(D.COMENTARIO) AS COMENTARIO, ISNULL((D.IMPORTED * ASIE.COTIZACION1),0)  " & _
              " AS IMPORTEDINFORME, ISNULL(D.IMPORTED,0) AS IMPORTED, ISNULL((D.IMPORTEH * ASIE.COTIZACION1),0) " & _
              " AS IMPORTEHINFORME, ISNULL(D.IMPORTEH,0) AS IMPORTEH " & vbCrLf & _
              " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
              " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA AND D.CODASIENTO = ASIE.CODASIENTO  " & vbCrLf & _
              " AND D.IMPORTEH <> 0 /*AND D.IMPORTED = 0*/ AND ASIE.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
              " " & sql_centro_sucursal & " " & sql_filtro & " " & mostrar_tipo_asiento & "  " & sql_orden & " "


        Try
            cmd = New SqlCommand(sql, cnn)
            ' The If operator turns a Nothing argument into an empty string, so every parameter
            ' named in the SQL text always has a value.
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@DesdeFecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@HastaFecha", If(Hasta_Fecha, ""))
            cmd.CommandTimeout = 600000000
            dar = cmd.ExecuteReader
            Try
                int_contador_reportes = 0
                While dar.Read

                    Dim filadetalle As DataRow = ds.Tables("Detalle").NewRow
                    'campos a obtener para el detalle
                    filadetalle("Fecha") = dar("fechaasiento")
                    ' The NroAsiento column receives the month number (1 to 12) of the entry date,
                    ' the same value the query sorts on as MES.
                    filadetalle("NroAsiento") = CDate(dar("fechaasiento")).Month
                    filadetalle("Linea") = dar("ORDEN")
                    filadetalle("Codigo") = dar("numplancuenta")
                    filadetalle("Descripcion") = dar("desplancuenta")

                    filadetalle("DetalleAsiento") = sentFuncion.textomes(CDate(dar("fechaasiento")).Month)

                    ' A nonzero FactorCambio counts as True. In that branch, a row in the report
                    ' currency is copied as is unless that currency is also MonSecundaria;
                    ' otherwise the amount times COTIZACION1 is rounded and divided by
                    ' FactorCambio. For example, 100 at a rate of 7000 gives 700000, and dividing
                    ' by a FactorCambio of 7000 gives 100.
                    If FactorCambio Then
                        ''''''PARA COTIZACION''''''
                        If MonInforme = dar("CODMONEDA") Then

                            If MonSecundaria = dar("CODMONEDA") Then

                                ' The rounded amount passes through aux.Text and is converted back
                                ' with CDec before dividing, so each amount is rounded twice, once
                                ' before and once after the division.
                                aux.Text = 0

                                aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                                filadetalle("Debito") = (Math.Round(CDec(aux.Text / FactorCambio), Redondeo))

                                aux.Text = 0

                                aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                                filadetalle("Haber") = (Math.Round(CDec(aux.Text / FactorCambio), Redondeo))
                            Else

                                filadetalle("Debito") = Math.Round(CDec(dar("imported")), Redondeo)
                                filadetalle("Haber") = Math.Round(CDec(dar("importeh")), Redondeo)
                            End If
                        Else
                            aux.Text = 0

                            aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                            filadetalle("Debito") = (Math.Round(CDec(aux.Text / FactorCambio), Redondeo))

                            aux.Text = 0

                            aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                            filadetalle("Haber") = (Math.Round(CDec(aux.Text / FactorCambio), Redondeo))
                        End If

                    Else
                        ' Without FactorCambio, the row's own COTIZACION2 is the divisor, and the
                        ' period average in COTIZACION4 replaces it when it is zero.
                        monCodigo = CDec(dar("CODMONEDA"))
                        Cotizacion = CDec(dar("COTIZACION2"))
                        If Cotizacion = 0 Then
                            Cotizacion = CDec(dar("cotizacion4"))
                        End If

                        ' Rows already in the report currency keep their original amounts,
                        ' rounded.
                        If MonInforme = dar("CODMONEDA") Then

                            filadetalle("Debito") = Math.Round(CDec(dar("imported")), Redondeo)
                            filadetalle("Haber") = Math.Round(CDec(dar("importeh")), Redondeo)

                        Else

                            ' Rows in the secondary currency take the amount times COTIZACION1
                            ' with no further division.
                            If MonSecundaria = monCodigo Then 'esto es para el guarani de cotizacion 2 que es el guarani
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                                filadetalle("Debito") = Math.Round(CDec(aux.Text), Redondeo)
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                                filadetalle("Haber") = Math.Round(CDec(aux.Text), Redondeo)

                            Else
                                ' Other currencies are converted and then divided by the chosen
                                ' rate. For example, 1000000 at a COTIZACION1 of 1 divided by 7000
                                ' gives 142.86 with Redondeo 2. If both rates are zero, the
                                ' conversion raises an exception, which ends the loop through the
                                ' Catch below.
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                                filadetalle("Debito") = (Math.Round(CDec(aux.Text / cotizacion), Redondeo))
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                                filadetalle("Haber") = (Math.Round(CDec(aux.Text / cotizacion), Redondeo))

                            End If
                        End If
                    End If

                    ds.Tables("Detalle").Rows.Add(filadetalle)
                    int_contador_reportes += 1

                End While
            Catch ex As Exception
                ' An exception here stops reading, but the rows already added stay in Detalle, and
                ' the partially filled DataSet is still returned.
                MsgBox(ex.ToString)
            Finally
                dar.Close()
                ' The reader and the connection are released in Finally whether or not the loop
                ' completes; ser.Cerrar is called again by the outer Finally.
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(cnn)
        End Try
        ' The same DataSet is returned on success and on failure; after an error, Cabecera still
        ' holds its row and Detalle may be empty or incomplete.
        Return ds
    End Function

#End Region
End Class
