' Builds the data set for a summarized journal report whose amounts can be shown in a selectable
' currency. The function loads the report's table layout from an XML file and fills one Cabecera
' row with the parameters and the company data read from SQL Server. It then runs a single query
' that returns the matching journal lines, first those with a debit and then those with a credit.
' Each line's amounts are converted to the report currency and summed per month and account in a
' hash table, and the totals are added to Detalle in sorted key order. The connection, command,
' reader, SQL text and DataSet are declared outside the function, so each call replaces what an
' earlier report left in them.
Imports System.Data.SqlClient
Imports BD.CCadenas
Imports Funcion
Imports System.Math
Imports sentAdecuacion.Informes

Partial Public Class Informes

#Region "LIBRO DIARIO RESUMIDO CON MONEDA SELECCIONABLE"
    ''' <summary>
    ''' Criterio picks what Desde and Hasta mean: 1 is an entry-number range (the dates then come
    ''' from Desde_Fecha and Hasta_Fecha), 2 is the entry date and 3 is the recording date. A
    ''' non-zero FactorCambio divides converted amounts by that factor instead of the entry quote.
    ''' TipoAsiento 1 or 2 restricts the entry type, and any other value keeps both.
    ''' </summary>
    Function InfLibroDiarioResumen2(ByVal MostrarImagen As Boolean, ByVal pagina_inicio As String, ByVal Direccion As String, _
    ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Criterio As Short, _
    ByVal Desde As String, ByVal Hasta As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, _
    ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal Desde_Fecha As String = "", _
    Optional ByVal Hasta_Fecha As String = "", Optional ByVal MostrarCabecera As Boolean = True, _
    Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, _
    Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0, Optional ByVal TipoAsiento As Integer = 3) As DataSet
        Dim iCount As Long = 0
        Dim Cotiz, Cotiz2, Moneda, Monto As Decimal
        ' Filtrar collects the cost-center, branch and entry-number conditions, Filtrar2 the date
        ' condition and FiltroFinal the entry-type condition, and they are appended to both halves
        ' of the query.
        Dim Filtrar, OrderBy, FiltroFinal, Filtrar2 As String

        '*************************************************************
        '*************************************************************
        '1ro. Obtenemos la cadena de conexión
        cnn = ser.Abrir

        '2do. Limpiamos el DS por si ya tenía información anterior
        ds.Clear()
        ds.Reset()

        '3ro. Generamos el nuevo DS
        ds = New DataSet
        ' The XML must define the Cabecera and Detalle tables; if either is absent, the later
        ' NewRow calls throw outside any handler and the exception reaches the caller.
        ds.ReadXml(Direccion)
        '*************************************************************
        '*************************************************************

        Dim i As Long = 0

        ' i becomes 1 on the first pass, so the body runs exactly once and produces a single
        ' header row.
        Do
            Dim DR As DataRow = ds.Tables("Cabecera").NewRow()
            DR.Item("EmpCodigo") = EmpCodigo
            DR.Item("EmpDescripcion") = EmpDescripcion

            ' Val returns 0 for empty or non-numeric text, so "" or "abc" becomes a title size of
            ' 14, while "16" is kept.
            If Val(Tamano_Titulo) = 0 Then 'Si no tiene tamaño de titulo seleccionado, lo setea en 14
                Tamano_Titulo = 14
            End If
            DR.Item("Numero15") = Val(Tamano_Titulo)
            DR.Item("SucCodigo") = SucCodigo
            DR.Item("SucDescripcion") = SucDescripcion
            '*************** CRITERIO *********************************
            Select Case Criterio
                ' A Criterio outside 1 to 3 leaves the Criterio column unset.
                Case 1
                    DR.Item("Criterio") = "Nº de Asiento"
                Case 2
                    DR.Item("Criterio") = "Fecha de Asiento"
                Case 3
                    DR.Item("Criterio") = "Fecha de Grabación"
            End Select
            '**********************************************************
            DR.Item("Desde") = Desde
            DR.Item("Hasta") = Hasta
            DR.Item("Numero1") = pagina_inicio

            '***   CARGAMOS INFORMACION DE LA EMPRESA   ***
            sql = ""
            ' EmpCodigo is concatenated as a number. Of the five letterhead columns read, only
            ' MEMBRETE3 is used below.
            sql = " SELECT " & vbCrLf & _
                  " MEMBRETE2, MEMBRETE3, MEMBRETE4, MEMBRETE5, MEMBRETE6, " & vbCrLf & _
                  " RTRIM(ISNULL(e.nomfantasia,        '')) AS NOMFANTASIA, " & vbCrLf & _
                  " RTRIM(ISNULL(e.nomcontribuyente,   '')) AS NOMCONTRIBUYENTE, " & vbCrLf & _
                  " RTRIM(ISNULL(e.ruccontribuyente,   '')) AS RUCCONTRIBUYENTE, " & vbCrLf & _
                  " RTRIM(ISNULL(e.nomrepresentante,   '')) AS NOMREPRESENTANTE, " & vbCrLf & _
                  " RTRIM(ISNULL(e.rucrepresentante,   '')) AS RUCREPRESENTANTE, " & vbCrLf & _
                  " RTRIM(ISNULL(c.nomcontador,        '')) AS NOMCONTADOR, " & vbCrLf & _
                  " RTRIM(ISNULL(c.ruccontador,        '')) AS RUCONTADOR, " & vbCrLf & _
                  " RTRIM(ISNULL(c.formularionro,      '')) AS FORMULARIONRO, " & vbCrLf & _
                  " RTRIM(ISNULL(c.nroorden2,          '')) AS NROORDEN, " & vbCrLf & _
                  " RTRIM(ISNULL(c.inicio,             '')) AS INICIO, " & vbCrLf & _
                  " RTRIM(ISNULL(c.fin,                '')) AS FIN " & vbCrLf & _
                  " FROM empresa e, conparametro c " & vbCrLf & _
                  " WHERE e.codempresa = c.codempresa " & vbCrLf & _
                  " AND e.codempresa = " & EmpCodigo

            ' Any error in this lookup is caught and ignored, so the header row is still added
            ' with the values passed in.
            Try
                cmd = New SqlCommand(sql, cnn)
                dar = cmd.ExecuteReader
                Try

                    '***   TRAEMOS LOS DATOS DE LA EMPRESA   ***
                    While dar.Read
                        ' The contributor name from the database replaces the EmpDescripcion
                        ' argument; if several rows match, the last one read wins.
                        DR.Item("EmpDescripcion") = dar.Item("NOMCONTRIBUYENTE")
                        DR.Item("RUC") = dar.Item("RUCCONTRIBUYENTE")
                        If MostrarImagen = True Then
                            ' A NULL MEMBRETE3 arrives as DBNull, and the DirectCast then throws.
                            ' That ends the read loop, and the inner handler absorbs it, so the
                            ' header keeps the name and RUC already set.
                            membrete3 = DirectCast(dar.Item("MEMBRETE3"), Byte())
                            If Not membrete3 Is Nothing Then
                                DR.Item("Imagen1") = membrete3
                            End If
                        End If
                    End While
                    '***************************************************
                Catch ex As Exception

                Finally
                    dar.Close()

                End Try
            Catch ex As Exception

            End Try

            ' The flag is inverted: Numero10 is 1 when the header should be hidden and 0 when it
            ' should be shown.
            If MostrarCabecera = False Then
                DR.Item("Numero10") = 1
            Else
                DR.Item("Numero10") = 0
            End If

            DR.Item("Numero11") = Redondeo 'Le enviamos el parametro para que lo utilice en el reporte

            '------------------------------------------------------------------------
            ds.Tables("Cabecera").Rows.Add(DR)

            i += 1
        Loop Until i > 0

        '####################################################
        '   FILTRAMOS CON EL TIPO DE ASIENTO SELECCIONADO
        '####################################################
        '--------------------------------------------------------------------------------
        If TipoAsiento = 1 Then    'Si es de tipo MANUAL
            ' TipoAsiento 1 maps to ASIE.TIPO 0 and TipoAsiento 2 to ASIE.TIPO 1. The default 3,
            ' or any other value, adds no condition.
            FiltroFinal = " AND ASIE.TIPO = 0 "
        ElseIf TipoAsiento = 2 Then   'Si es de tipo REPORT
            FiltroFinal = " AND ASIE.TIPO = 1 "
        Else
            FiltroFinal = " "    'Si elige ambos 
        End If


        '--------------------------------------------------------------------------------

        Filtrar = ""

        '*****************************************************
        '**********  Grabamos los DetAsientos   **************
        '*****************************************************

        Select Case Criterio

            '-----------------NUMERO DE ASIENTO
            Case 1

                ' Filtrar is still empty at this point, so Filtrar2 holds only the date condition.
                ' This is why the average-quote subqueries, which use Filtrar2 alone, ignore the
                ' cost-center, branch, number and type filters added later.
                Filtrar2 = Filtrar & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@DesdeFecha AS DATETIME)) AND (CAST(@HastaFecha AS DATETIME))"

                '-----------------FECHA DE ASIENTO
            Case 2

                ' Style 103 reads FECHAASIENTO as dd/mm/yyyy text; the parameter casts depend on
                ' how the server interprets the strings in Desde and Hasta.
                Filtrar2 = Filtrar & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"

                '-----------------FECHA DE GRABACION
            Case 3

                '......................
                'la ASIE.FECGRA es un campo datetime, incluye horas minutos segundos y fracciones de segundo
                'para solo considerar dia mes y año hay que truncar la fecha. esto se hace con el CONVERT
                '......................
                Filtrar2 = Filtrar & " AND (CAST(CONVERT(char(10), ASIE.FECGRA, 103) AS DATETIME)) BETWEEN (CAST(@Desde AS DATETIME)) AND (CAST(@Hasta AS DATETIME))"
                '......................

        End Select
        '..........................................
        '***     SE FILTRAN POR CENTRO DE COSTOS   ***
        'Si ninguno de los dos es igual a 0 quiere decir que puso algun criterio de centros de costos
        If (Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0) Then
            ' Both bounds must be non-zero: a range of 5 to 0 adds no cost-center filter at all.
            Filtrar = Filtrar & " AND ASIE.CODCENTRO BETWEEN " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos
        End If
        '*****************************************************************************************************************

        '***     SE FILTRAN  POR SUCURSAL   ***
        'Si ninguno de los dos es igual a 0 quiere decir que puso algun criterio de sucursales, 
        'se hace la logica del and para controlar que pueda manipular por criterio de sucursal
        If (Desde_Sucursal <> 0 And Hasta_Sucursal <> 0) Then
            ' The branch range follows the same rule, so a single zero bound disables it.
            Filtrar = Filtrar & " AND ASIE.CODSUCURSAL BETWEEN " & Desde_Sucursal & " AND " & Hasta_Sucursal
        End If
        '********************************************************************************************************************

        OrderBy = ""

        Select Case Criterio

            '-----------------NUMERO DE ASIENTO
            Case 1

                ' @NumDesde and @NumHasta come from Val of Desde and Hasta, so criterion 1 filters
                ' by number here and by Desde_Fecha to Hasta_Fecha through Filtrar2.
                Filtrar = Filtrar & " AND ASIE.NUMASIENTO BETWEEN @NumDesde AND @NumHasta "
                ' All three criteria sort the same way. The order decides which line first creates
                ' each month and account total, and so which date is stored in Fecha.
                OrderBy = OrderBy & " ORDER BY MES, FECHAASIENTO, ORDEN, NUMPLANCUENTA "

                '-----------------FECHA DE ASIENTO
            Case 2

                OrderBy = OrderBy & " ORDER BY MES, FECHAASIENTO, ORDEN, NUMPLANCUENTA "

                '-----------------FECHA DE GRABACION
            Case 3

                OrderBy = OrderBy & " ORDER BY MES, FECHAASIENTO, ORDEN, NUMPLANCUENTA "

        End Select


        ' The first SELECT takes lines with a non-zero debit (ORDEN 1) and the second those with a
        ' non-zero credit (ORDEN 2). The single ORDER BY at the end sorts the whole UNION ALL.
        ' IMPORTEDINFORME and IMPORTEHINFORME are the amounts multiplied by the entry's
        ' COTIZACION1, and they become 0 if either factor is NULL.
        sql = ""

        '.................................................................................................................................
        'Traemos los DetAsientos, primero DEBITO luego CREDITO
        sql = " SELECT 1 AS ORDEN, " & vbCrLf & _
       " MONTH(ASIE.FECHAASIENTO) AS MES, " & vbCrLf & _
       " ASIE.FECHAASIENTO AS FECHAASIENTO, " & vbCrLf & _
       " D.CODASIENTO AS CODASIENTO, " & vbCrLf & _
       " ASIE.NUMASIENTO AS NUMASIENTO, " & vbCrLf & _
       " ASIE.CODMONEDA AS CODMONEDA, " & vbCrLf & _
       " ISNULL(ASIE.COTIZACION1, 0) AS COTIZACION1, " & vbCrLf & _
       " ISNULL(ASIE.COTIZACION2, 0) AS COTIZACION2, " & vbCrLf & _
       " D.CODDETASIENTO, " & vbCrLf & _
       " RTRIM(P.NUMPLANCUENTA) AS NUMPLANCUENTA, " & vbCrLf & _
       " ISNULL(P.SUBCUENTA, 0) AS SUBCUENTA, " & vbCrLf & _
       " ISNULL(RTRIM(P.DESSUBCUENTA), '') AS DESSUBCUENTA, " & vbCrLf & _
       " RTRIM(P.DESPLANCUENTA) AS DESPLANCUENTA, " & vbCrLf & _
       " CAST(ISNULL((SELECT AVG(COTIZACION1) " & vbCrLf & _
       " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
       " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf & _
       " AND D.CODASIENTO = ASIE.CODASIENTO " & vbCrLf & _
       " AND ASIE.CODMONEDA = " & MonPrincipal & vbCrLf & _
       " AND ASIE.CODEMPRESA = " & EmpCodigo & " " & Filtrar2 & "), 0) AS NUMERIC) AS COTIZACION3, " & vbCrLf & _
       " CAST(ISNULL((SELECT AVG(COTIZACION2) " & vbCrLf & _
       " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
       " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf & _
       " AND D.CODASIENTO = ASIE.CODASIENTO " & vbCrLf & _
       " AND ASIE.CODEMPRESA = " & EmpCodigo & " " & Filtrar2 & "), 0) AS FLOAT) AS COTIZACION4, " & vbCrLf & _
       " RTRIM(D.COMENTARIO) AS COMENTARIO, " & vbCrLf & _
       " ISNULL((D.IMPORTED * ASIE.COTIZACION1), 0) AS IMPORTEDINFORME, " & vbCrLf & _
       " ISNULL(D.IMPORTED, 0) AS IMPORTED, " & vbCrLf & _
       " ISNULL((D.IMPORTEH * ASIE.COTIZACION1), 0) AS IMPORTEHINFORME, " & vbCrLf & _
       " ISNULL(D.IMPORTEH, 0) AS IMPORTEH " & vbCrLf & _
       " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
       " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf & _
       " AND D.CODASIENTO = ASIE.CODASIENTO " & vbCrLf & _
       " AND D.IMPORTED <> 0 " & vbCrLf & _
       " AND ASIE.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
       Filtrar & " " & Filtrar2 & " " & FiltroFinal & vbCrLf & _
       " UNION ALL " & vbCrLf & _
       " SELECT 2 AS ORDEN, " & vbCrLf & _
       " MONTH(ASIE.FECHAASIENTO) AS MES, " & vbCrLf & _
       " ASIE.FECHAASIENTO AS FECHAASIENTO, " & vbCrLf & _
       " D.CODASIENTO AS CODASIENTO, " & vbCrLf & _
       " ASIE.NUMASIENTO AS NUMASIENTO, " & vbCrLf & _
       " ASIE.CODMONEDA AS CODMONEDA, " & vbCrLf & _
       " ISNULL(ASIE.COTIZACION1, 0) AS COTIZACION1, " & vbCrLf & _
       " ISNULL(ASIE.COTIZACION2, 0) AS COTIZACION2, " & vbCrLf & _
       " D.CODDETASIENTO, " & vbCrLf & _
       " RTRIM(P.NUMPLANCUENTA) AS NUMPLANCUENTA, " & vbCrLf & _
       " ISNULL(P.SUBCUENTA, 0) AS SUBCUENTA, " & vbCrLf & _
       " ISNULL(RTRIM(P.DESSUBCUENTA), '') AS DESSUBCUENTA, " & vbCrLf & _
       " RTRIM(P.DESPLANCUENTA) AS DESPLANCUENTA, " & vbCrLf & _
       " CAST(ISNULL((SELECT AVG(COTIZACION1) " & vbCrLf & _
       " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
       " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf & _
       " AND D.CODASIENTO = ASIE.CODASIENTO " & vbCrLf & _
       " AND ASIE.CODMONEDA = " & MonPrincipal & vbCrLf & _
       " AND ASIE.CODEMPRESA = " & EmpCodigo & " " & Filtrar2 & "), 0) AS NUMERIC) AS COTIZACION3, " & vbCrLf & _
       " CAST(ISNULL((SELECT AVG(COTIZACION2) " & vbCrLf & _
       " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
       " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf & _
       " AND D.CODASIENTO = ASIE.CODASIENTO " & vbCrLf & _
       " AND ASIE.CODEMPRESA = " & EmpCodigo & " " & Filtrar2 & "), 0) AS FLOAT) AS COTIZACION4, " & vbCrLf & _
       " RTRIM(D.COMENTARIO) AS COMENTARIO, " & vbCrLf & _
       " ISNULL((D.IMPORTED * ASIE.COTIZACION1), 0) AS IMPORTEDINFORME, " & vbCrLf & _
       " ISNULL(D.IMPORTED, 0) AS IMPORTED, " & vbCrLf & _
       " ISNULL((D.IMPORTEH * ASIE.COTIZACION1), 0) AS IMPORTEHINFORME, " & vbCrLf & _
       " ISNULL(D.IMPORTEH, 0) AS IMPORTEH " & vbCrLf & _
       " FROM DETASIENTO D, PLANCUENTAS P, ASIENTOS ASIE " & vbCrLf & _
       " WHERE P.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf & _
       " AND D.CODASIENTO = ASIE.CODASIENTO " & vbCrLf & _
       " AND D.IMPORTEH <> 0 " & vbCrLf & _
       " AND ASIE.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
       Filtrar & " " & Filtrar2 & " " & FiltroFinal & " " & OrderBy
        '.................................................................................................................................

        Try
            ' CommandTimeout is measured in seconds.
            cmd = New SqlCommand(sql, cnn)
            'Agregado porque da error por TIMEOUT
            cmd.CommandTimeout = 600000000
            ' If(x, "") turns a Nothing argument into an empty string, so each parameter always
            ' gets a value.
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@DesdeFecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@HastaFecha", If(Hasta_Fecha, ""))
            ' Val gives 0 for non-numeric text. All six parameters are sent for every criterion,
            ' even when the SQL does not reference them.
            cmd.Parameters.AddWithValue("@NumDesde", Val(Desde))
            cmd.Parameters.AddWithValue("@NumHasta", Val(Hasta))
            dar = cmd.ExecuteReader

            Try
                iCount = 0

                ' ht maps each month and account key to its running-total row, and keys records
                ' each key once so the totals can be added in sorted order.
                Dim ht As New Hashtable
                Dim keys As New ArrayList

                Dim k As String
                Dim mes As Integer

                While dar.Read()

                    ' MES is the month number only, with no year, so the same month from two
                    ' different years falls under the same key.
                    mes = dar("MES")
                    Dim nroplan As String = Trim(CStr(dar("NUMPLANCUENTA")))
                    Dim desplancuenta As String = Trim(CStr(dar("DESPLANCUENTA")))

                    Dim debito As Decimal = 0
                    Dim haber As Decimal = 0


                    ' With a fixed factor, amounts already converted by the entry quote are
                    ' divided by FactorCambio rather than by COTIZACION2.
                    If FactorCambio <> 0 Then

                        If MonInforme = CDec(dar("CODMONEDA")) Then
                            If MonSecundaria = CDec(dar("CODMONEDA")) Then

                                ' For example, IMPORTED 100 with COTIZACION1 7000 gives
                                ' IMPORTEDINFORME 700000; with FactorCambio 7000 the debit is 100.
                                ' The value passes through aux.Text before the division.
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                                debito = Math.Round(CDec((aux.Text) / FactorCambio), Redondeo)
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                                haber = Math.Round(CDec((aux.Text) / FactorCambio), Redondeo)

                            Else
                                ' When the report currency matches the entry currency and is not
                                ' the secondary one, the stored amounts are used as they are.
                                debito = Math.Round(CDec(dar("imported")), Redondeo)
                                haber = Math.Round(CDec(dar("importeh")), Redondeo)
                            End If
                        Else
                            ' When the entry is in a currency other than the report's, the
                            ' converted amount is divided by the factor, exactly as in the
                            ' secondary-currency case.
                            aux.Text = 0
                            aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                            debito = Math.Round(CDec((aux.Text) / FactorCambio), Redondeo)
                            aux.Text = 0
                            aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                            haber = Math.Round(CDec((aux.Text) / FactorCambio), Redondeo)
                        End If

                    Else

                        Moneda = dar("CODMONEDA")
                        ' An entry with no second quote falls back to COTIZACION4, the average
                        ' second quote over the date range. If that average is also 0, the
                        ' divisions below are skipped.
                        Cotiz2 = dar("COTIZACION2")
                        If Cotiz2 = 0 Then
                            Cotiz2 = dar("cotizacion4")
                        End If

                        If MonInforme = CDec(dar("CODMONEDA")) Then
                            ' When the entry is already in the report currency, no conversion is
                            ' applied.
                            debito = Math.Round(CDec(dar("imported")), Redondeo)
                            haber = Math.Round(CDec(dar("importeh")), Redondeo)
                        Else
                            If MonSecundaria = Moneda Then
                                ' When the entry is in the secondary currency, the amount is
                                ' multiplied by COTIZACION1 with no division.
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                                debito = Math.Round(CDec(aux.Text), Redondeo)
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                                haber = Math.Round(CDec(aux.Text), Redondeo)
                            Else
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importedinforme")), Redondeo)
                                ' Otherwise the product is divided by the second quote. For
                                ' example, IMPORTEDINFORME 700000 with Cotiz2 7000 gives 100, or
                                ' stays 700000 if Cotiz2 is 0.
                                If Cotiz2 <> 0 Then
                                    debito = Math.Round(CDec((aux.Text) / Cotiz2), Redondeo)
                                Else
                                    debito = Math.Round(CDec(aux.Text), Redondeo)
                                End If
                                aux.Text = 0
                                aux.Text = Math.Round(CDec(dar("importehinforme")), Redondeo)
                                If Cotiz2 <> 0 Then
                                    haber = Math.Round(CDec((aux.Text) / Cotiz2), Redondeo)
                                Else
                                    haber = Math.Round(CDec(aux.Text), Redondeo)
                                End If
                            End If
                        End If

                    End If

                    ' The month is zero-padded so that keys sort by month first. For example,
                    ' month 3, account 1.1.01 and description Caja give "03|1.1.01|Caja". Account
                    ' numbers then sort as text, so "1.10" comes before "1.2".
                    k = Right("00" & CStr(mes), 2) & "|" & nroplan & "|" & desplancuenta


                    Dim DR As DataRow

                    If ht.ContainsKey(k) Then
                        DR = DirectCast(ht(k), DataRow)
                        ' Math.Round on Decimal rounds halves to even, and the total is rounded
                        ' again after each addition; with Redondeo 0, 2.5 becomes 2. Redondeo must
                        ' lie between 0 and 28.
                        DR("Debito") = Math.Round(CDec(DR("Debito")) + debito, Redondeo)
                        DR("Haber") = Math.Round(CDec(DR("Haber")) + haber, Redondeo)
                    Else
                        ' The new row stays detached from the table until the loop ends, so the
                        ' table's order follows the sorted keys rather than the read order.
                        DR = ds.Tables("Detalle").NewRow()

                        ' Only the first line of each key sets Fecha. Because the query sorts by
                        ' FECHAASIENTO within the month, this is the earliest date for that
                        ' account in that month. NroAsiento holds the month number.
                        DR.Item("Fecha") = dar.Item("FECHAASIENTO")
                        DR.Item("NroAsiento") = mes
                        DR.Item("Linea") = 1
                        DR.Item("Codigo") = nroplan
                        DR.Item("Descripcion") = desplancuenta
                        DR.Item("DetalleAsiento") = sentFuncion.textomes(mes)
                        DR.Item("Debito") = Math.Round(debito, Redondeo)
                        DR.Item("Haber") = Math.Round(haber, Redondeo)

                        ht.Add(k, DR)
                        keys.Add(k)
                    End If

                    iCount += 1
                End While

                ' ordenamos por pk
                keys.Sort()

                ' The rows are added in key order, which groups them by month and then by account
                ' number.
                For n1 As Integer = 0 To keys.Count - 1
                    k = CStr(keys.Item(n1))
                    Dim DR As DataRow = DirectCast(ht(k), DataRow)
                    ds.Tables("Detalle").Rows.Add(DR)
                Next

            Catch exc As Exception
                ' A failure while reading shows the exception text; rows already added remain in
                ' ds, and the finally block still closes the reader and the connection.
                MsgBox(exc.ToString)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Catch exc As Exception
            MsgBox(exc.ToString)
        Finally
            ' Cerrar runs here a second time on the normal path. It also releases the connection
            ' when creating the command or ExecuteReader fails before the inner Try is entered.
            ser.Cerrar(cnn)
        End Try

        ' The returned set holds the single Cabecera row and the summed Detalle rows, even when
        ' the query failed and Detalle is left empty.
        Return ds

    End Function
#End Region

End Class
