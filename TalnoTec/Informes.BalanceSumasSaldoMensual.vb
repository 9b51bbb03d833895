Imports System.Data.SqlClient
Imports TxtMoneda

Partial Public Class Informes

    ''' <summary>
    ''' Builds a month-by-month trial balance report. It loads the report layout from the XML file
    ''' at Direccion into the shared dataset, adds one header row, and then walks every
    ''' chart-of-accounts entry of the company that passes the extra condition. For each account it
    ''' reads an opening balance from the year's opening entries and the debit and credit movement
    ''' per month between Desde and Hasta; both are summed over the account and every account whose
    ''' padded number starts with its number. Each month with movement becomes its own Detalle row,
    ''' with the signed month amount in the matching NumeroN column and the opening balance in
    ''' Numero13, while an account with no movement gets a single row only when its opening sums are
    ''' positive. Three separate connections are opened because the account reader stays open while
    ''' the two nested readers run, and all three are closed before the dataset is returned.
    ''' </summary>
    Public Function InfBalanceSumasSaldoMensual(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                                                ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, _
                                                ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, _
                                                ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, _
                                                ByVal Patrimonio As String, ByVal Desde_Centro_De_Costos As Long, _
                                                ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, _
                                                ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal Mes As Integer, _
                                                ByVal aMes As Integer, ByVal Inicio As String, ByVal Fin As String, _
                                                ByVal condicion As String, Optional ByVal FactorCambio As Integer = 0, _
                                                Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, _
                                                Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0) As System.Data.DataSet

        Dim Monto As Long, Cuenta, Descripcion As String
        Dim EsAsentable As String, ImporteD, ImporteH, SaldoD, SaldoH As Decimal
        Dim TotImportesH, TotImportesD As Decimal
        Dim TotalesMes As Decimal, TotImporteMesDeb, TotImporteMesHab As Decimal
        Dim i As Long = 0, Linea, LineaSup As Long

        Dim ImporteDA, ImporteHA As Decimal, Nivel As Long, x As Long
        Dim TotImportes1, TotImportes2, TotImportes3, TotImportes4 As Decimal
        Dim Totimportes5, Totimportes6, TotImportes7, TotImportes8 As Decimal
        Dim TotImportes9, TotImportes10, TotImportes11, TotImportes12 As Decimal, Columna As String
        Dim iMes As Integer = 0
        TotImportes1 = 0 : TotImportes2 = 0 : TotImportes3 = 0 : TotImportes4 = 0
        x = 0
        TotalesMes = 0

        Dim Bucle As Integer
        Dim Colum As String, Importe1 As Decimal, Importe2 As Decimal, UsoMesH As String
        Dim rs As DataRow

        Colum = "mes" & Str(Mes).Trim

        ' The Redondeo argument is overwritten here, so both the SQL ROUND and Math.Round below
        ' always round to whole units. Math.Round uses banker's rounding, so 2.5 becomes 2, while
        ' SQL ROUND on a decimal gives 3.
        Redondeo = 0
        ' A factor of 0 means no conversion.
        If FactorCambio = 0 Then FactorCambio = 1

        ' The dataset lives in a shared field of the class and is replaced here. Its tables and
        ' schema come from the XML at Direccion, which must define the Cabecera and Detalle tables
        ' with the CampoN and NumeroN columns written below.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)

        Dim laFecha As Date, Elperiodo As String, Mesdecierre, MesdeciAlAno21, UsoMesHis As String

        Dim DesdeFecha As Date

        ' A SqlConnection cannot run a second reader while one is open on it. Since dar stays open
        ' through the whole account loop while dar2 and dar3 run, each reader gets its own
        ' connection.
        Dim a As New BD.ABD
        cnn = a.Abrir
        a = New BD.ABD
        cnn2 = a.Abrir
        a = New BD.ABD
        cnn3 = a.Abrir

        Try

            ' Desde is converted implicitly from a string, so text that does not parse as a date
            ' throws here; the outer Finally still closes the three connections.
            DesdeFecha = Desde
            DesdeFecha = DesdeFecha.AddDays(-1)

            SqlCabecera = ""

            ' Every query below starts with this T-SQL block. @Desde covers Desde from midnight,
            ' @Hasta reaches Hasta at 23:59:59, and @Fin is the day before Desde. Dates are
            ' inserted as the text CDate produces, so the server must accept that date format. The
            ' account bounds match the 13-digit padded form used in the queries, e.g. account 101
            ' padded as 1010000000000.
            SqlCabecera = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf & _
            " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf & _
            " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9), @Inicio datetime, @Fin datetime  " & vbCrLf & _
            " set @Empre 		= " & EmpCodigo & "		" & vbCrLf & _
            " set @Desde		= '" & CDate(Desde) & " 00:00:00.000' 		" & vbCrLf & _
            " set @Hasta		= '" & CDate(Hasta) & " 23:59:59.000'		" & vbCrLf & _
            " set @Inicio		= '" & CDate(Inicio) & "' 		" & vbCrLf & _
            " set @Fin		    = '" & DesdeFecha & "'		" & vbCrLf & _
            " set @CuentaDesde	= '1000000000000'	    " & vbCrLf & _
            " set @CuentaHasta	= '9000000000000'       " & vbCrLf & " "

            ' Account numbers of length 1, 3, 5, 7 or 10 are right-padded with zeros to 13
            ' characters (account 10101 becomes 1010100000000). Any other length gives NULL, which
            ' fails both range comparisons, so such accounts are left out. condicion is pasted
            ' right after the company filter and must be empty or a complete SQL fragment starting
            ' with AND. Rows come ordered by the padded number, so a parent precedes its children.
            SqlDetalle1 = SqlCabecera & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf & _
            " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, c.NIVELCUENTA as Nivel, MAX(c.asentable) AS ASENTABLE, " & vbCrLf & _
            " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp WITH (NOLOCK)  where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta " & vbCrLf & _
            " from plancuentas c  WITH (NOLOCK) where c.codempresa = @Empre " & condicion & "  " & vbCrLf & _
            " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p  WITH (NOLOCK) where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde  " & vbCrLf & _
            " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p  WITH (NOLOCK) where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta  " & vbCrLf & _
            " /* AND ASENTABLE = 1 */  /* AND CODPLANCUENTA = 857 */   group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA, c.NIVELCUENTA " & vbCrLf & _
            " Order by Cuenta " & vbCrLf & _
            "	"

            cmd = New SqlCommand(SqlDetalle1, cnn)
            cmd.CommandTimeout = 999999999
            dar = cmd.ExecuteReader

            Try
                Dim Diferencia As Decimal, bandera As Boolean, Importe As Decimal

                ' The single header row carries the company description, the title size (14 when
                ' Tamano_Titulo is zero, empty or not numeric, since Val then yields 0) and the
                ' period limits exactly as passed in.
                rs = ds.Tables("Cabecera").NewRow
                rs("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                rs("Numero15") = Val(Tamano_Titulo)
                rs("Campo2") = Desde
                rs("Campo3") = Hasta
                ds.Tables("Cabecera").Rows.Add(rs)

                Dim Codigo As Long = 0
                ImporteDA = 0
                ImporteHA = 0
                Dim ImporteParcialD As Decimal, ImporteParcialH As Decimal
                Dim NumPlanCue As String, relleno As String, DesPlanCue As String
                Dim Desp As Decimal, Resp As Decimal
                Dim Importe3 As Decimal, Importe4 As Decimal, Enteros As String, Decimales As String
                Dim UsoInversa As String

                While dar.Read
                    bandera = False
                    rs = ds.Tables("Detalle").NewRow
                    NumPlanCue = dar("numplancuenta")
                    DesPlanCue = dar("Desplancuenta")
                    ' The opening balance is queried only when codplancuenta differs from the
                    ' previous row. Otherwise ImporteDA and ImporteHA keep their values, and
                    ' because the classification step below changes them, their state carries
                    ' across the months of the same account.
                    If Codigo <> dar("codplancuenta") Then
                        Codigo = dar("codplancuenta")
                        If Codigo = 2 Then Codigo = 2
                        '-- Obtiene los importes anteriores 
                        SqlDetalle2 = ""

                        ' The opening balance comes only from entries dated 1 January of the year
                        ' of Desde whose comment contains APERTURA. Because the padded number is
                        ' matched with LIKE against the plain account number, a parent account
                        ' gets the total of itself and all descendants: account 101 matches child
                        ' 1010103004, padded as 1010103004000.
                        SqlDetalle2 = SqlCabecera & " " & vbCrLf & _
                        " /*Saldo Anterior de la Cuenta*/ " & vbCrLf & _
                        " select ISNULL(SUM(d.ImporteD),0) AS ImporteD, ISNULL(SUM(d.ImporteH),0) AS ImporteH  " & vbCrLf & _
                        " from detasiento d  WITH (NOLOCK) , asientos a  WITH (NOLOCK), PLANCUENTAS C WITH (NOLOCK)  where a.codempresa = @empre and a.codasiento = d.codasiento AND D.CODPLANCUENTA = C.CODPLANCUENTA " & vbCrLf & _
                        " AND year(a.fechaasiento) = year(@Desde) AND MONTH(a.fechaasiento)=1 AND DAY(a.fechaasiento)=1 AND COMENTARIO LIKE '%APERTURA%' " & vbCrLf & _
                        " AND case len(C.numplancuenta) " & vbCrLf & _
                        "       when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                        "       when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                        "       when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                        "       when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                        "       when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                        " end " & vbCrLf & _
                        " LIKE @NumPlanCuenta + '%' "

                        ' Both cost-center bounds must be non-zero for this filter to apply, and
                        ' BETWEEN includes both ends. The same rule holds for the branch range
                        ' below.
                        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                            SqlDetalle2 = SqlDetalle2 & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""

                        End If

                        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                            SqlDetalle2 = SqlDetalle2 & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""

                        End If

                        cmd2 = New SqlCommand(SqlDetalle2, cnn2)
                        ' The parameter is the trimmed account number without padding, so it works
                        ' as a prefix for the LIKE.
                        cmd2.Parameters.AddWithValue("@NumPlanCuenta", CStr(dar("NumPlanCuenta")).Trim)
                        cmd2.CommandTimeout = 999999999
                        dar2 = cmd2.ExecuteReader

                        ImporteDA = 0
                        ImporteHA = 0
                        ' The query aggregates without GROUP BY, so it returns one row whose
                        ' ISNULL sums are 0 when there are no opening entries.
                        While dar2.Read
                            ImporteDA = ImporteDA + dar2("ImporteD")
                            ImporteHA = ImporteHA + dar2("ImporteH")
                        End While

                        dar2.Close()
                    End If

                    If dar("numplancuenta") = "1010103004" Then
                        Dim Pasar = "1010103004"
                    End If

                    SqlDetalle3 = ""

                    SqlDetalle3 = SqlCabecera & " " & vbCrLf

                    ' Movement between @Desde and @Hasta, excluding opening entries. Each line is
                    ' multiplied by the entry header's cotizacion1 and rounded before summing, and
                    ' results are grouped by month number only, so a range longer than a year
                    ' adds, for example, March of both years into month 3. The same prefix match
                    ' as the opening query includes descendant accounts.
                    SqlDetalle3 = SqlDetalle3 & " " & _
                        " select  MONTH(FECHAASIENTO) AS MES, " & vbCrLf & _
                        " sum(round(d.ImporteD * a.cotizacion1, " & Redondeo & ")) as SumasDebe, " & vbCrLf & _
                        " Sum(round(D.ImporteH * a.cotizacion1, " & Redondeo & ")) as SumasHaber  " & vbCrLf & _
                        " from plancuentas c WITH (NOLOCK) " & vbCrLf & _
                        " inner join detasiento d WITH (NOLOCK) on C.codplancuenta = d.codplancuenta " & vbCrLf & _
                        " inner join asientos a WITH (NOLOCK) on a.codasiento = d.codasiento  " & vbCrLf & _
                        " where  a.codempresa = " & EmpCodigo & " /*AND  d.codplancuenta = " & Codigo & " */" & vbCrLf & _
                        " AND (a.fechaasiento between @Desde and @hasta)  AND COMENTARIO NOT LIKE '%APERTURA%' AND  " & vbCrLf & _
                        " case len(C.numplancuenta) " & vbCrLf & _
                        "       when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                        "       when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                        "       when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                        "       when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                        "       when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                        " end " & vbCrLf & _
                        " LIKE @NumPlanCuenta + '%' "


                    'Importes del Mes del Detalle de Asientos
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then 'Centros de Costos
                        SqlDetalle3 = SqlDetalle3 & _
                            vbCrLf & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If

                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then '-- Sucursal 
                        SqlDetalle3 = SqlDetalle3 & _
                            vbCrLf & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If

                    SqlDetalle3 = SqlDetalle3 & vbCrLf & " GROUP BY a.codempresa, MONTH(FECHAASIENTO) "

                    ' dar3 runs on cnn3 and is closed at the end of each account; that must happen
                    ' before the next ExecuteReader on that connection.
                    cmd3 = New SqlCommand(SqlDetalle3, cnn3)
                    cmd3.Parameters.AddWithValue("@NumPlanCuenta", CStr(dar("NumPlanCuenta")).Trim)
                    cmd3.CommandTimeout = 999999999
                    dar3 = cmd3.ExecuteReader
                    ImporteD = 0
                    ImporteH = 0

                    ' Each month row returned produces its own Detalle row. With no movement at
                    ' all, the Else branch decides whether the account appears.
                    If dar3.HasRows Then
                        While dar3.Read

                            ' Amounts are divided by FactorCambio, which was forced to 1 when 0,
                            ' and then rounded; with SumasDebe 1500 and FactorCambio 10, ImporteD
                            ' becomes 150.
                            ImporteD = (dar3("SumasDebe") / FactorCambio)
                            ImporteH = (dar3("SumasHaber") / FactorCambio)
                            ImporteD = Math.Round(CDbl(ImporteD), Redondeo)
                            ImporteH = Math.Round(CDbl(ImporteH), Redondeo)
                            Dim Importe23 As Decimal = 0, Importe24 As Decimal = 0

                            Dim OrdenMoff As String, Enteross As String, Decimaless As String
                            OrdenCuenta = dar("NUMPLANCUENTA")
                            Importe = 0

                            ' The account is classified by comparing its leading digits with each
                            ' group prefix in this order, and the first match wins through Exit
                            ' Try. Activo, Egresos and prefix 550 get debit minus credit; the
                            ' others get credit minus debit. Example with Activo = "1": account
                            ' 1010103004 with opening D 1000, H 200 and March D 300, H 50 gives
                            ' Importe 250 and Diferencia 800. ImporteHA is then set to 0, so the
                            ' next month yields 800 again. A prefix longer than the account number
                            ' throws in Substring, ending the checks with Importe at 0.
                            Try
                                Orden = Val(OrdenCuenta.Substring(0, Len(Activo)))
                                If Orden = Val(Activo) Then ImporteDA = ImporteDA - ImporteHA : Importe23 = ImporteD - ImporteH : ImporteHA = 0 : Importe = Importe23 : Diferencia = ImporteDA : Exit Try

                                Orden = Val(OrdenCuenta.Substring(0, Len(Pasivo)))
                                If Orden = Val(Pasivo) Then ImporteHA = ImporteHA - ImporteDA : Importe24 = ImporteH - ImporteD : ImporteDA = 0 : Importe = Importe24 : Diferencia = ImporteHA : Exit Try

                                Orden = Val(OrdenCuenta.Substring(0, Len(Ingresos)))
                                If Orden = Val(Ingresos) Then ImporteHA = ImporteHA - ImporteDA : Importe24 = ImporteH - ImporteD : ImporteDA = 0 : Importe = Importe24 : Diferencia = ImporteHA : Exit Try

                                Orden = Val(OrdenCuenta.Substring(0, Len(Egresos)))
                                If Orden = Val(Egresos) Then ImporteDA = ImporteDA - ImporteHA : Importe23 = ImporteD - ImporteH : ImporteHA = 0 : Importe = Importe23 : Diferencia = ImporteDA : Exit Try

                                Orden = Val(OrdenCuenta.Substring(0, Len(Resultados)))
                                If Orden = Val(Resultados) Then ImporteHA = ImporteHA - ImporteDA : Importe24 = ImporteH - ImporteD : ImporteDA = 0 : Importe = Importe24 : Diferencia = ImporteHA : Exit Try

                                Orden = Val(OrdenCuenta.Substring(0, 3))
                                If Orden = 550 Then ImporteDA = ImporteDA - ImporteHA : Importe23 = ImporteD - ImporteH : ImporteHA = 0 : Importe = Importe23 : Diferencia = ImporteDA : Exit Try

                            Catch ex As Exception
                            End Try


                            rs = ds.Tables("Detalle").NewRow
                            rs("Campo1") = dar("numplancuenta")
                            rs("Campo2") = dar("desplancuenta")
                            rs("Campo3") = dar("asentable")
                            rs("Campo4") = dar("nivel")

                            rs("Campo6") = 1
                            ' The report group comes from the first digit alone, except that
                            ' prefix 203 marks equity. A first digit other than 1 to 4 leaves
                            ' Campo5 unset.
                            Select Case Val(OrdenCuenta.Substring(0, 1))
                                Case 1
                                    rs("Campo5") = "ACTIVO"
                                Case 2
                                    If OrdenCuenta.Length >= 3 Then
                                        Select Case Val(OrdenCuenta.Substring(0, 3))
                                            Case 203
                                                rs("Campo5") = "PATRIMONIO"
                                            Case Else
                                                rs("Campo5") = "PASIVO"
                                        End Select
                                    Else
                                        rs("Campo5") = "PASIVO"
                                    End If
                                Case 3
                                    rs("Campo5") = "INGRESOS"
                                Case 4
                                    rs("Campo5") = "EGRESOS"
                            End Select
                            ' All twelve month columns are zeroed so the row shows only the one
                            ' month it was built for.
                            rs("Numero1") = 0
                            rs("Numero2") = 0
                            rs("Numero3") = 0
                            rs("Numero4") = 0
                            rs("Numero5") = 0
                            rs("Numero6") = 0
                            rs("Numero7") = 0
                            rs("Numero8") = 0
                            rs("Numero9") = 0
                            rs("Numero10") = 0
                            rs("Numero11") = 0
                            rs("Numero12") = 0
                            tempCODMONEDA = 1
                            Dim UCTA As String, MesT As String
                            Bucle = 0
                            ' Str puts a leading space before a positive number, hence Trim: month
                            ' 3 gives "numero3", which DataRow matches to the Numero3 column
                            ' without regard to case.
                            Columna = "numero" & Str(dar3("mes")).Trim
                            rs(Columna) = Importe
                            ' Numero13 repeats the same net opening balance on every month row of
                            ' the account.
                            rs("Numero13") = Diferencia
                            ds.Tables("Detalle").Rows.Add(rs)
                        End While

                    Else

                        ' Here ImporteDA and ImporteHA are still not netted, because
                        ' classification only runs for months with movement, so Numero13 receives
                        ' their plain sum. A sum of zero or below adds no row.
                        If ImporteDA + ImporteHA > 0 Then
                            rs = ds.Tables("Detalle").NewRow
                            OrdenCuenta = dar("NUMPLANCUENTA")

                            rs("Campo1") = dar("numplancuenta")
                            rs("Campo2") = dar("desplancuenta")
                            rs("Campo3") = dar("asentable")
                            rs("Campo4") = dar("nivel")
                            rs("Campo6") = 1
                            Select Case Val(OrdenCuenta.Substring(0, 1))
                                Case 1
                                    rs("Campo5") = "ACTIVO"
                                Case 2
                                    If OrdenCuenta.Length >= 3 Then
                                        Select Case Val(OrdenCuenta.Substring(0, 3))
                                            Case 203
                                                rs("Campo5") = "PATRIMONIO"
                                            Case Else
                                                rs("Campo5") = "PASIVO"
                                        End Select
                                    Else
                                        rs("Campo5") = "PASIVO"
                                    End If
                                Case 3
                                    rs("Campo5") = "INGRESOS"
                                Case 4
                                    rs("Campo5") = "EGRESOS"
                            End Select

                            rs("Numero13") = ImporteDA + ImporteHA
                            rs("Numero1") = 0
                            rs("Numero2") = 0
                            rs("Numero3") = 0
                            rs("Numero4") = 0
                            rs("Numero5") = 0
                            rs("Numero6") = 0
                            rs("Numero7") = 0
                            rs("Numero8") = 0
                            rs("Numero9") = 0
                            rs("Numero10") = 0
                            rs("Numero11") = 0
                            rs("Numero12") = 0
                            ds.Tables("Detalle").Rows.Add(rs)
                        End If


                    End If

                    ' Reset so the next account does not inherit this account's opening balance in
                    ' Numero13.
                    Diferencia = 0
                    dar3.Close()
                End While


            Catch ex As SqlException
                ' Only SqlException is caught; it is shown in a message box, and the dataset is
                ' then returned with the rows built so far. Any other exception passes through
                ' both Finally blocks to the caller.
                MsgBox(ex.ToString)
            Finally
                dar.Close()

                'Cerramos las conexiones
                cnn.Close()
                ' a refers to the last ABD created, and it is handed each of the three connections
                ' in turn.
                a.Cerrar(cnn)
                cnn2.Close()
                a.Cerrar(cnn2)
                cnn3.Close()
                a.Cerrar(cnn3)
            End Try

        Finally
            ' Closing again here covers failures before the inner Try, such as a bad Desde date or
            ' a failed account query.
            cnn.Close()
            cnn2.Close()
            cnn3.Close()
        End Try

        ' The returned object is the same instance held in the shared ds field, so a later call to
        ' this method disposes and replaces it.
        Return ds

    End Function

End Class
