Imports System.Data.SqlClient
Imports BD.Procedimientos
Imports BD.GeneralM
Imports TxtMoneda


Partial Public Class Informes

#Region "Libro Mayor con y sin detalle de Centro de Costos"
    ''' <summary>
    ''' Builds the cash-filtered ledger report into the DataSet it returns, and writes one Cabecera
    ''' row before any detail. It lists every postable account whose zero-padded code lies between
    ''' CodigoCuentaDesde and CodigoCuentaHasta. Each account gets one Detalle row per journal line
    ''' dated between Desde and Hasta that passes the cash-box filters, and each row carries that
    ''' account's running balance. Amounts are expressed for MonInforme, divided by FactorCambio
    ''' when that is nonzero, and rounded to Redondeo decimals. Any error is rethrown after the
    ''' readers and connections are closed.
    ''' </summary>
    Function InfLibroMayorCajaFechaAsiento(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal CodigoCuentaDesde As String, ByVal CodigoCuentaHasta As String, ByVal Inicio As String, ByVal Fin As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal ordenar As Short, ByVal arrastre As Short, ByVal CajaDesde As String, ByVal CajaHasta As String, ByVal CondicionCaja As String, ByVal CondicionCaja2 As String, ByVal CondicionCaja3 As String, Optional ByVal Incluir_excluir_Cuentas As Boolean = True, Optional ByVal Incluir_excluir_Movimientos As Boolean = True, Optional ByVal MostrarCabecera As Boolean = True, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Long = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Long = 0, Optional ByVal Redondeo As Integer = 0) As DataSet

        ' The class-level DataSet is disposed and replaced on every call, so rows from an earlier
        ' report never appear in this one; the object returned at the end is this same member.
        ds.Dispose()
        ds = New System.Data.DataSet
        ' ReadXml supplies the tables and columns that the code below fills by name: Cabecera,
        ' Detalle, Campo1 to Campo5 and Numero1 to Numero15. The file at Direccion must define
        ' them, otherwise the indexers fail at run time.
        ds.ReadXml(Direccion)

        Dim BuscarCotiz As String
        Dim Cantidad As Long
        Dim Declaracion As String
        Dim BaseDatos As BD.ABD

        'conexion0 con la base
        BaseDatos = New BD.ABD
        ' Two connections are opened because the account reader on cnn stays open while the
        ' company query and every per-account movement query run on cnn2. A SqlConnection serves
        ' only one open data reader at a time unless multiple active result sets are enabled.
        cnn = BaseDatos.Abrir

        'conexion1 con la base
        BaseDatos = New BD.ABD
        cnn2 = BaseDatos.Abrir


        Dim ImporteD As Decimal
        Dim ImporteH As Decimal
        ' TotDebe and TotHaber are the running debit-side and credit-side totals of the current
        ' account's movements. They are reset for each account and rounded after each row.
        Dim TotDebe As Decimal
        Dim TotHaber As Decimal
        Dim PlanCuenta As String
        Dim Cotizacion1 As Decimal
        Dim Cotizacion2 As Decimal


        Dim SaldoDebe As Decimal
        Dim SaldoHaber As Decimal

        'declaro 4 variables que guardaran valores de la fila anterior
        'el DEBE Y HABER PAR EL PLANCUENTA
        Dim SaldoDebe2 As Decimal
        Dim SaldoHaber2 As Decimal
        ' SaldoDebeFlujo and SaldoHaberFlujo hold the current account's carried-forward sums,
        ' meaning entries before Desde. They are zeroed after every detail row, so only the first
        ' movement row nets them against each other.
        Dim SaldoDebeFlujo As Decimal
        Dim SaldoHaberFlujo As Decimal


        Dim TransporteDebe As Decimal
        Dim TransporteHaber As Decimal

        ' The same row variable is used first for the single header row and then for every detail
        ' row.
        Dim rowExcel As DataRow
        Dim CantidadCeros As Short

        Try

            ' Pads the lower account bound with zeros to 13 characters, the same width the SQL
            ' CASE gives account numbers of length 1, 3, 5, 7 or 10. For example, "1" gets twelve
            ' zeros (the loop runs 1 to 12) and "10101" gets eight (5 to 12). A 13-character code
            ' is left as it is, since the loop from 13 to 12 never runs. This makes the string
            ' comparison against the padded account code line up position by position.
            If Len(CodigoCuentaDesde) < 14 Then
                For Indice As Long = Len(CodigoCuentaDesde) To 12
                    CodigoCuentaDesde = CodigoCuentaDesde & "0"
                Next
            End If


            ' Pads the upper bound the same way, so both limits and the account codes compared in
            ' SQL have the same width.
            If Len(CodigoCuentaHasta) < 14 Then
                For Indice As Long = Len(CodigoCuentaHasta) To 12
                    CodigoCuentaHasta = CodigoCuentaHasta & "0"
                Next
            End If

            ' This T-SQL prefix is shared by both queries, so the same six @Par parameters must be
            ' bound on each command that uses it. The company code is concatenated from a Long.
            ' @cot is the average cotizacion2 over all of the company's entries dated between
            ' Inicio and Fin, for every account. The conversion columns use it as a divisor when
            ' an entry's own cotizacion2 is not above 1.
            Declaracion = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf & _
                  " @Inicio datetime, @Fin datetime, " & vbCrLf & _
                  " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf & _
                  " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9),@cot as numeric " & vbCrLf & _
                  " set @Empre 		= " & EmpCodigo & " " & vbCrLf & _
                  " set @Inicio		= @ParInicio " & vbCrLf & _
                  " set @Fin		    = @ParFin " & vbCrLf & _
                  " set @Desde		= @ParDesde " & vbCrLf & _
                  " set @Hasta		= @ParHasta " & vbCrLf & _
                  " set @CuentaDesde	= @ParCuentaDesde " & vbCrLf & _
                  " set @CuentaHasta	= @ParCuentaHasta " & vbCrLf & _
                  " set @cot = (select  avg(cotizacion2)  from asientos where  codempresa = @empre    AND ( fechaasiento between @Inicio and @Fin)) " & vbCrLf & _
                  " "
            ' Lists the postable accounts (asentable = 1) in the code range, ordered by padded
            ' code. Account numbers whose length is not 1, 3, 5, 7 or 10 pad to NULL and fail both
            ' range tests, so they are dropped. For entries before Desde but inside Inicio to Fin,
            ' it sums debit and credit multiplied by cotizacion1, returned as four-decimal text
            ' from str(). It also splits the same entries three ways for conversion: cotizacion1 =
            ' 1 with cotizacion2 > 1 (divided by cotizacion2), cotizacion1 = 1 with cotizacion2 <=
            ' 1 (divided by @cot), and cotizacion1 <> 1 (raw amount). A zero @cot becomes NULL
            ' through nullif, and isnull then turns that sum into 0.
            sql = Declaracion & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf & _
                    " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, /*@cot as promcot2,*/ " & vbCrLf & _
                    " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000'" & _
                    " when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000'" & _
                    " when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000'" & _
                    " when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000'" & _
                    " when 10 then cast(ppp.numplancuenta as varchar(18)) + '000'" & _
                    " end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta, " & vbCrLf & _
                    " isnull((select  ltrim (str(sum(d.ImporteD * a.cotizacion1),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasDebeInf, " & vbCrLf & _
                    " isnull((select ltrim(str(sum(d.ImporteH * a.cotizacion1),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasHaberInf, " & vbCrLf & _
                    " isnull((select ltrim(str(sum(d.ImporteH / a.cotizacion2),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 > 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as HaberInfGsDl, " & vbCrLf & _
                    " isnull((select ltrim(str(sum(d.ImporteH / nullif(@cot, 0)),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 <= 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as HaberInfGsDlCero, " & vbCrLf & _
                    " isnull((select sum(d.ImporteH) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 <> 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as HaberInfDl, " & vbCrLf & _
                    " isnull((select ltrim(str(sum(d.ImporteD / a.cotizacion2),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 > 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as DebeInfGsDl, " & vbCrLf & _
                    " isnull((select ltrim(str(sum(d.ImporteD / nullif(@cot, 0)),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 <= 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as DebeInfGsDlCero, " & vbCrLf & _
                    " isnull((select sum(d.ImporteD) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 <> 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as DebeInfDl " & vbCrLf & _
                    " from plancuentas c where c.codempresa = @Empre " & vbCrLf & _
                    " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000'" & _
                    " when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000'" & _
                    " when 5 then cast(p.numplancuenta as varchar(18)) + '00000000'" & _
                    " when 7 then cast(p.numplancuenta as varchar(18)) + '000000'" & _
                    " when 10 then cast(p.numplancuenta as varchar(18)) + '000'" & _
                    " end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde " & vbCrLf & _
                    " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000'" & _
                    " when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000'" & _
                    " when 5 then cast(p.numplancuenta as varchar(18)) + '00000000'" & _
                    " when 7 then cast(p.numplancuenta as varchar(18)) + '000000'" & _
                    " when 10 then cast(p.numplancuenta as varchar(18)) + '000'" & _
                    " end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta " & vbCrLf & _
                    " and asentable = 1 " & vbCrLf & _
                    " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA " & vbCrLf & _
                    " Order by Cuenta "

            cmd = New SqlCommand(sql, cnn)
            ' CommandTimeout is measured in seconds.
            cmd.CommandTimeout = 600000000
            ' Time-of-day suffixes make the date bounds cover whole days: Inicio and Desde start
            ' at 00:00:00, and Fin and Hasta end at 23:59:59, so entries on the last day are
            ' included.
            cmd.Parameters.AddWithValue("@ParInicio", Inicio & " 00:00:00")
            cmd.Parameters.AddWithValue("@ParFin", Fin & " 23:59:59")
            cmd.Parameters.AddWithValue("@ParDesde", Desde & " 00:00:00")
            cmd.Parameters.AddWithValue("@ParHasta", Hasta & " 23:59:59")
            cmd.Parameters.AddWithValue("@ParCuentaDesde", CodigoCuentaDesde)
            cmd.Parameters.AddWithValue("@ParCuentaHasta", CodigoCuentaHasta)
            ' The account reader stays open for the whole loop below and is closed only in the
            ' outer Finally.
            dar = cmd.ExecuteReader
            Try

                ' Builds the header row: the company description in Campo1 and the requested Desde
                ' and Hasta strings, as received, in Campo2 and Campo3.
                rowExcel = ds.Tables("Cabecera").NewRow
                rowExcel("Campo1") = EmpDescripcion
                ' When Tamano_Titulo does not parse to a nonzero number, the title size falls back
                ' to 14 before it is stored in Numero15.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                rowExcel("Numero15") = Val(Tamano_Titulo)
                rowExcel("Campo2") = Desde
                rowExcel("Campo3") = Hasta


                Dim dar5 As SqlDataReader
                Dim DE_cedrucfantasia As String = ""

                ' Reads the company's tax and representative data from empresa joined to
                ' conparametro, with the company code concatenated. Of these columns, only
                ' RUCCONTRIBUYENTE is copied into the report.
                DE_cedrucfantasia = " SELECT 							                                " & vbCrLf & _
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

                    cmd2 = New SqlCommand(DE_cedrucfantasia, cnn2)
                    cmd2.CommandTimeout = 600000000
                    dar5 = cmd2.ExecuteReader
                    Try
                        ' If the join returns several rows, the last one's RUC stays in Campo4; if
                        ' it returns none, Campo4 is left unset.
                        While dar5.Read

                            rowExcel("Campo4") = dar5("RUCCONTRIBUYENTE")

                        End While
                    Finally
                        ' The reader is closed in Finally, so cnn2 is free for the per-account
                        ' movement queries even when reading fails.
                        dar5.Close()
                    End Try
                Catch ex As Exception
                    ' The exception is rethrown unchanged, so it reaches the outer Finally blocks
                    ' that close the reader and the connections.
                    Throw
                End Try


                ' Numero10 in the header carries the visibility choice to the layout: 1 when the
                ' heading is to be hidden and 0 when it is shown.
                If MostrarCabecera = False Then

                    rowExcel("Numero10") = 1

                Else
                    rowExcel("Numero10") = 0

                End If


                ' The header row is added before any detail row is produced.
                ds.Tables("Cabecera").Rows.Add(rowExcel)


                Dim cont As Integer = 0

                ' Runs once per account. Each pass builds, runs and closes its own movement query
                ' on cnn2 before the next account is read.
                While dar.Read

                    ' Selects the journal lines of the current account, whose code is concatenated
                    ' into the text, dated inside both Desde to Hasta and Inicio to Fin. Each line
                    ' comes with its raw amounts and with the amounts multiplied by cotizacion1.
                    ' COMENTARIO2 gives the largest non-empty comment of the same entry. Ten
                    ' columns give a cash-box descriptor (numerocaja, a space, descobrador), or ''
                    ' when there is none. A line is kept only if its entry appears in at least one
                    ' of the ten source lists. CondicionCaja or CondicionCaja3 is appended
                    ' verbatim after each subquery's last join, so it must be SQL that is valid at
                    ' that point.
                    sql2 = Declaracion & "   select d.coddetasiento, a.numasiento, a.fechaasiento, " & vbCrLf & _
                    " ISNULL(rtrim(d.comentario),'') as Comentario, d.ImporteD, d.ImporteH, a.codmoneda, " & vbCrLf & _
                    "  a.Cotizacion1, a.cotizacion2,    " & vbCrLf & _
                    " isnull (((d.ImporteD * a.cotizacion1)),0) as ImporteDinforme,  " & vbCrLf & _
                    " isnull(((d.ImporteH * a.cotizacion1)),0) as ImporteHinforme,  " & vbCrLf & _
                    "  case D.COMENTARIO when ''  " & vbCrLf & _
                    " then (SELECT ISNULL(MAX(DT.COMENTARIO),'') AS CODMENT  " & vbCrLf & _
                    " FROM DETASIENTO DT WHERE DT.COMENTARIO <> ''   " & vbCrLf & _
                    " AND DT.CODASIENTO = D.CODASIENTO GROUP BY DT.CODASIENTO) " & vbCrLf & _
                    " else  " & vbCrLf & _
                    " ISNULL(D.COMENTARIO,'') end as COMENTARIO2,  " & vbCrLf & _
                    " /*CAST (ISNULL ((select AVG (asie.cotizacion2)" & vbCrLf & _
                    " from detasiento d, plancuentas p, asientos asie " & vbCrLf & _
                    " where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento  " & vbCrLf & _
                    " and asie.codempresa = " & MonPrincipal & "  and asie.codempresa = " & EmpCodigo & " " & BuscarCotiz & " ),0)AS NUMERIC) as cotizacion3, */" & vbCrLf & _
                    "  " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from CONVENTAS cv    " & vbCrLf & _
                    " inner join ventas v on cv.CODVENTA = v.codventa   " & vbCrLf & _
                    " LEFT join CAJAFACTURASCOBRADAS cf on cf.CODVENTA = v.CODVENTA   " & vbCrLf & _
                    " LEFT join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " LEFT join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " LEFT join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja & "),'') as cajaVenta,     " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from CONCOMPRAS cv    " & vbCrLf & _
                    " inner join compras v on cv.codcompra = v.codcompra   " & vbCrLf & _
                    " inner join COMPRASFORMAPAGO cf on cf.CODCOMPRA = v.CODCOMPRA   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = cf.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja & "),'') as cajaCompra,     " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from MOVIASIENTO cv   inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CREDITOS ci on ci.CODCREDITO = V.CODCREDITO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja3 & "),'') as cajaBanco,     " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from MOVIASIENTO cv   inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join DEBITOS DE on DE.CODDEBITO = V.CODDEBITO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = DE.codcaja   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja3 & "),'') as cajaBancoCheque,     " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador) from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = V.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja3 & "),'') as cajaIngreso,     " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador) " & vbCrLf & _
                    "  from MOVIASIENTO cv   inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = V.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja3 & "),'') as cajaEgreso,    " & vbCrLf & _
                    "  " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from MOVIASIENTO cv    inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join COBRANZAS CO on CO.CODCOBRANZA = V.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAFACTURASCREDITO cf on cf.CODCOBRANZA = CO.CODCOBRANZA   " & vbCrLf & _
                    " --inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = co.CODCOBRADOR   " & vbCrLf & _
                    " inner join CAJA c on c.CODCOBRADOR = cb.CODCOBRADOR " & CondicionCaja3 & "),'') as cajaCobranza,     " & vbCrLf & _
                    "  " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from MOVIASIENTO cv    inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join PAGANZAS CO on CO.CODPAGANZAS = V.CODPAGANZAS   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = CO.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja3 & "),'') as cajaPaganza,     " & vbCrLf & _
                    "" & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from MOVIASIENTO cv    inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join DEVOLUCION DD on DD.CODDEVOLUCION= V.CODDEVOLUCION   " & vbCrLf & _
                    " inner join CAJANOTACREDITO CNC on /*CNC.CODCOMPROBANTE= DD.CODCOMPROBANTE AND*/ cnc.CODDEVOLUCION= dd.CODDEVOLUCION --RTRIM(CNC.NUMNOTACREDITO) = RTRIM(DD.NUMDEVOLUCION) " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = CNC.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR   " & vbCrLf & _
                    " inner join cajafacturascobradas cf on cf.codingreso = ci.codingreso  and dd.codventa = cf.codventa " & CondicionCaja3 & "),'')  as cajaNotaCreditoContado,     " & vbCrLf & _
                    "" & vbCrLf & _
                    " isnull((select MAX(c.numerocaja + ' ' + cb.descobrador)  " & vbCrLf & _
                    " from MOVIASIENTO cv    inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join DEVOLUCION DD on DD.CODDEVOLUCION= V.CODDEVOLUCION   " & vbCrLf & _
                    " inner join NOTACREDITO CNC on /*CNC.CODCOMPROBANTE= DD.CODCOMPROBANTE AND*/ cnc.CODDEVOLUCION= dd.CODDEVOLUCION --RTRIM(CNC.NUMNOTACREDITO) = RTRIM(DD.NUMDEVOLUCION) " & vbCrLf & _
                    " inner join COBRANZAS CO on CO.CODCOBRANZA = CNC.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAFACTURASCREDITO cf on cf.CODCOBRANZA = CO.CODCOBRANZA   " & vbCrLf & _
                    " --inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.codcobrador = co.codcobrador   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & CondicionCaja3 & "),'') as cajaNotaCreditoCobranza     " & vbCrLf & _
                    "" & vbCrLf & _
                    "" & vbCrLf & _
                    "  from detasiento d, asientos a where a.codempresa = @empre  " & vbCrLf & _
                    " and a.codasiento = d.codasiento AND d.codplancuenta = " & dar("codPlanCuenta") & "  " & vbCrLf & _
                    "" & vbCrLf & _
                    "" & vbCrLf & _
                    "  AND  " & vbCrLf & _
                    " a.fechaasiento  " & vbCrLf & _
                    " between @Desde and @hasta " & vbCrLf & _
                    "" & vbCrLf & _
                    " AND (a.fechaasiento between @Inicio and @Fin)         " & vbCrLf & _
                    "--- SE MODIFICA A LEFT DESDE LA FECHA 02/11/2021 (VER CORREO)" & vbCrLf & _
                    " and (  d.CODASIENTO in    " & vbCrLf & _
                    " (select cv.codasiento from CONVENTAS cv    " & vbCrLf & _
                    " inner join ventas v on cv.CODVENTA = v.codventa  " & vbCrLf & _
                    " LEFT join CAJAFACTURASCOBRADAS cf on cf.CODVENTA = v.CODVENTA   " & vbCrLf & _
                    " LEFT join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " LEFT join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & CondicionCaja & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasiento from CONCOMPRAS cv    " & vbCrLf & _
                    " inner join compras v on cv.codcompra = v.codcompra   " & vbCrLf & _
                    " inner join COMPRASFORMAPAGO cf on cf.CODCOMPRA = v.CODCOMPRA   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = cf.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & CondicionCaja & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CREDITOS ci on ci.CODCREDITO = V.CODCREDITO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & CondicionCaja3 & ")   " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join DEBITOS DE on DE.CODDEBITO = V.CODDEBITO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = DE.CODCAJA    " & CondicionCaja3 & ")   " & vbCrLf & _
                    " or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = V.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & CondicionCaja3 & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = V.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & CondicionCaja3 & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join COBRANZAS co on co.CODCOBRANZA = V.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAFACTURASCREDITO cf on cf.CODCOBRANZA = co.CODCOBRANZA   " & vbCrLf & _
                    " --inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.codcobrador = co.codcobrador  " & CondicionCaja3 & ") " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join PAGANZAS co on co.CODPAGANZAS = V.CODPAGANZAS   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = CO.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & CondicionCaja3 & ") " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join DEVOLUCION DD on DD.CODDEVOLUCION= V.CODDEVOLUCION   " & vbCrLf & _
                    " inner join CAJANOTACREDITO CNC on /*CNC.CODCOMPROBANTE= DD.CODCOMPROBANTE AND*/ cnc.CODDEVOLUCION= dd.CODDEVOLUCION --RTRIM(CNC.NUMNOTACREDITO) = RTRIM(DD.NUMDEVOLUCION) " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = CNC.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA " & vbCrLf & _
                    " inner join cajafacturascobradas cf on cf.codingreso = ci.codingreso  and dd.codventa = cf.codventa " & CondicionCaja3 & ") " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join DEVOLUCION DD on DD.CODDEVOLUCION= V.CODDEVOLUCION   " & vbCrLf & _
                    " inner join NOTACREDITO CNC on /*CNC.CODCOMPROBANTE= DD.CODCOMPROBANTE AND*/ cnc.CODDEVOLUCION= dd.CODDEVOLUCION --RTRIM(CNC.NUMNOTACREDITO) = RTRIM(DD.NUMDEVOLUCION) " & vbCrLf & _
                    " inner join COBRANZAS CO on CO.CODCOBRANZA = CNC.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAFACTURASCREDITO cf on cf.CODCOBRANZA = CO.CODCOBRANZA   " & vbCrLf & _
                    " --inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.codcobrador = co.codcobrador  " & CondicionCaja3 & ")  ) "


                    ' The cost-centre range is applied only when both bounds are nonzero. A single
                    ' zero bound disables the filter entirely rather than leaving one side open;
                    ' for example, 0 and 5 applies no filter at all.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                        sql2 = sql2 & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If

                    ' The branch range follows the same rule: it is added only when Desde_Sucursal
                    ' and Hasta_Sucursal are both nonzero.
                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                        sql2 = sql2 & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If

                    ' The order matters because running balances accumulate in reading order. With
                    ' ordenar = 0, rows go by entry number and then date; any other value puts
                    ' date first, so the per-row balances differ while the final total is the
                    ' same.
                    If ordenar = 0 Then
                        sql2 = sql2 & " order by a.numasiento, a.fechaasiento, d.comentario "
                    Else
                        sql2 = sql2 & " order by a.fechaasiento, a.numasiento,  d.comentario "
                    End If

                    ' Declaracion is repeated inside sql2, so the same six parameters have to be
                    ' bound again on cmd2.
                    cmd2 = New SqlCommand(sql2, cnn2)
                    cmd2.CommandTimeout = 600000000
                    cmd2.Parameters.AddWithValue("@ParInicio", Inicio & " 00:00:00")
                    cmd2.Parameters.AddWithValue("@ParFin", Fin & " 23:59:59")
                    cmd2.Parameters.AddWithValue("@ParDesde", Desde & " 00:00:00")
                    cmd2.Parameters.AddWithValue("@ParHasta", Hasta & " 23:59:59")
                    cmd2.Parameters.AddWithValue("@ParCuentaDesde", CodigoCuentaDesde)
                    cmd2.Parameters.AddWithValue("@ParCuentaHasta", CodigoCuentaHasta)
                    dar2 = cmd2.ExecuteReader
                    ' The converted amounts are kept as String, so each numeric assignment becomes
                    ' text and is converted back when rounded or compared. They keep the last
                    ' row's values after the loop, and the Finally below tests those values.
                    Dim ImporteDinforme As String = 0
                    Dim ImporteHinforme As String = 0



                    Try

                        ' Totals and carried-forward sums start from zero for every account, so
                        ' nothing accumulates from one account to the next.
                        TotDebe = 0
                        TotHaber = 0
                        SaldoDebeFlujo = 0
                        SaldoHaberFlujo = 0
                        Dim Moneda As Decimal
                        Dim Cotizacion As Decimal

                        ' The opening carry-forward is chosen three ways. With a nonzero
                        ' FactorCambio, the sums multiplied by cotizacion1 are divided by it. When
                        ' the report currency is the principal one, those sums are used as they
                        ' are. Otherwise the three conversion partitions are added together.
                        If FactorCambio <> 0 Then
                            'asigno valores a los transportes de los saldos Iniciales
                            SaldoDebeFlujo = Val(dar("TransporteSumasDebeInf")) / FactorCambio
                            '***************************************************************************************************************
                            SaldoHaberFlujo = Val(dar("TransporteSumasHaberInf")) / FactorCambio
                            '***************************************************************************************************************
                        Else

                            If MonInforme = MonPrincipal Then
                                SaldoDebeFlujo = Val(dar("TransporteSumasDebeInf"))
                                '***************************************************************************************************************
                                SaldoHaberFlujo = Val(dar("TransporteSumasHaberInf"))
                                '***************************************************************************************************************
                            Else

                                ' Example of the conversion sum: a 7000 debit entered with
                                ' cotizacion1 = 1 and cotizacion2 = 7 adds 7000 / 7 = 1000 through
                                ' DebeInfGsDl. An entry whose cotizacion1 is not 1 adds its raw
                                ' ImporteD through DebeInfDl.
                                SaldoDebeFlujo = Val(dar("DebeInfGsDl")) + Val(dar("DebeInfGsDlCero")) + Val(dar("DebeInfDl"))
                                '***************************************************************************************************************
                                SaldoHaberFlujo = Val(dar("HaberInfGsDl")) + Val(dar("HaberInfGsDlCero")) + Val(dar("HaberInfDl"))
                                '***************************************************************************************************************

                            End If


                        End If

                        ' These keep the last nonzero carried-forward value for the account,
                        ' because SaldoDebeFlujo and SaldoHaberFlujo are zeroed after each row
                        ' while later rows still add the carry-forward to their running totals.
                        Dim TransporteSaldoDebeSaldoInicial As Decimal = 0
                        Dim TransporteSaldoHaberSaldoInicial As Decimal = 0
                        While dar2.Read

                            ' Every movement gets its own Detalle row, and the account number and
                            ' description are repeated on each one.
                            rowExcel = ds.Tables("Detalle").NewRow
                            'agrego los registros con cuentas de movimiento
                            'asigno los valores del plan de cuentas
                            rowExcel("Campo1") = dar("NumPlanCuenta")
                            rowExcel("Campo2") = dar("DesPlanCuenta")
                            ' Numero7 and Numero8 repeat the gross carried-forward debit and
                            ' credit on every row, chosen by the same three-way rule as the
                            ' opening balances above.
                            If FactorCambio <> 0 Then
                                rowExcel("Numero7") = Val(dar("TransporteSumasDebeInf")) / FactorCambio
                                '***************************************************************************************************************
                                rowExcel("Numero8") = Val(dar("TransporteSumasHaberInf")) / FactorCambio
                                '***************************************************************************************************************
                            Else

                                If MonInforme = MonPrincipal Then
                                    rowExcel("Numero7") = Val(dar("TransporteSumasDebeInf"))
                                    '***************************************************************************************************************
                                    rowExcel("Numero8") = Val(dar("TransporteSumasHaberInf"))
                                Else
                                    rowExcel("Numero7") = Val(dar("DebeInfGsDl")) + Val(dar("DebeInfGsDlCero")) + Val(dar("DebeInfDl"))
                                    '***************************************************************************************************************
                                    rowExcel("Numero8") = Val(dar("HaberInfGsDl")) + Val(dar("HaberInfGsDlCero")) + Val(dar("HaberInfDl"))
                                    '***************************************************************************************************************

                                End If


                            End If


                            ' Numero1 holds the entry number and Numero2 the journal line
                            ' identifier; Campo3 and Campo4 take the entry date and the line
                            ' comment.
                            rowExcel("Numero1") = dar2("NumAsiento")
                            rowExcel("Numero2") = dar2("codDetAsiento")
                            rowExcel("Numero1") = dar2("NumAsiento")
                            rowExcel("Numero2") = dar2("codDetAsiento")

                            rowExcel("Campo3") = dar2("FechaAsiento")
                            rowExcel("Campo4") = dar2("Comentario")

                            cont = cont + 1

                            ' Campo5 takes the first non-empty cash-box descriptor in the order
                            ' these columns are tested, from CajaVenta through
                            ' cajaNotaCreditoCobranza. When all ten are empty, Campo5 stays unset.
                            If dar2("CajaVenta") <> "" Then
                                rowExcel("Campo5") = dar2("CajaVenta")
                            ElseIf dar2("CajaCompra") <> "" Then
                                rowExcel("Campo5") = dar2("CajaCompra")
                            ElseIf dar2("CajaBanco") <> "" Then
                                rowExcel("Campo5") = dar2("CajaBanco")
                            ElseIf dar2("cajaBancoCheque") <> "" Then
                                rowExcel("Campo5") = dar2("cajaBancoCheque")
                            ElseIf dar2("CajaIngreso") <> "" Then
                                rowExcel("Campo5") = dar2("CajaIngreso")
                            ElseIf dar2("CajaEgreso") <> "" Then
                                rowExcel("Campo5") = dar2("CajaEgreso")
                            ElseIf dar2("CajaCobranza") <> "" Then
                                rowExcel("Campo5") = dar2("CajaCobranza")
                            ElseIf dar2("CajaPaganza") <> "" Then
                                rowExcel("Campo5") = dar2("CajaPaganza")
                            ElseIf dar2("cajaNotaCreditoContado") <> "" Then
                                rowExcel("Campo5") = dar2("cajaNotaCreditoContado")
                            ElseIf dar2("cajaNotaCreditoCobranza") <> "" Then
                                rowExcel("Campo5") = dar2("cajaNotaCreditoCobranza")

                            End If

                            ' A line without its own comment shows the comment taken from another
                            ' line of the same entry (COMENTARIO2), or stays empty if that entry
                            ' has none.
                            If dar2("Comentario") = "" Then
                                rowExcel("Campo4") = dar2("Comentario2")

                            End If

                            ' With a nonzero FactorCambio, the amount multiplied by cotizacion1 is
                            ' divided by the factor, except when the line is in the report
                            ' currency but not the secondary one; those lines keep their raw
                            ' amount. For example, a 100 line with cotizacion1 = 7 and
                            ' FactorCambio = 7 gives 700 / 7 = 100.
                            If FactorCambio <> 0 Then

                                If MonInforme = dar2("CODMONEDA") Then

                                    If MonSecundaria = dar2("CODMONEDA") Then
                                        'asigno los importes del asiento
                                        ImporteDinforme = dar2("ImporteDinforme") / (FactorCambio)
                                        ImporteHinforme = dar2("ImporteHinforme") / (FactorCambio)
                                    Else

                                        ImporteDinforme = dar2("ImporteD")
                                        ImporteHinforme = dar2("ImporteH")

                                    End If


                                Else
                                    ImporteDinforme = dar2("ImporteDinforme") / (FactorCambio)
                                    ImporteHinforme = dar2("ImporteHinforme") / (FactorCambio)
                                End If


                            Else
                                ' Without a factor, the amount depends on the line's currency.
                                ' Lines in the report currency keep their raw amounts. Lines in
                                ' the secondary currency use the amount multiplied by cotizacion1.
                                ' Any other currency is additionally divided by that line's
                                ' cotizacion2; for example, 700 with cotizacion1 = 1 and
                                ' cotizacion2 = 7 gives 100.
                                Moneda = dar2("CODMONEDA")
                                Cotizacion = dar2("COTIZACION2")

                                If MonInforme = Moneda Then
                                    ImporteDinforme = dar2("imported")
                                    ImporteHinforme = dar2("importeh")
                                Else

                                    If MonSecundaria = Moneda Then
                                        ImporteDinforme = dar2("importedinforme")
                                        ImporteHinforme = dar2("importehinforme")
                                    Else
                                        ImporteDinforme = dar2("importedinforme") / (Cotizacion)
                                        ImporteHinforme = dar2("importehinforme") / (Cotizacion)
                                    End If

                                End If

                            End If

                            ' Rounds each amount through Double to Redondeo decimals before it
                            ' changes the running totals. Math.Round sends midpoints to the even
                            ' digit, so with Redondeo = 0, 100.6 becomes 101 and 2.5 becomes 2.
                            Dim RedondeoDebe As Double = ImporteDinforme
                            ImporteDinforme = Math.Round(RedondeoDebe, Redondeo)
                            Dim RedondeoHaber As Double = ImporteHinforme
                            ImporteHinforme = Math.Round(RedondeoHaber, Redondeo)

                            Try
                                ' The account is classified by comparing the numeric value of its
                                ' code's leading digits with each group prefix, in this order:
                                ' Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, then
                                ' the literal 550 on three digits. Exit Try stops at the first
                                ' match. Orden keeps the value of the last prefix tested, and the
                                ' code after this block reads it.
                                PlanCuenta = dar("NUMPLANCUENTA")


                                'DefinoelCASO PARA CADA PLAN DE CUENTAS
                                'PARA PROCEDER AL SIGUIENTE RESULTADO
                                Orden = Val(PlanCuenta.Substring(0, Len(Activo)))
                                ' Debit-side groups (this one, Egresos and 550) net the
                                ' carry-forward into SaldoDebeFlujo and add debit minus credit to
                                ' TotDebe. Example: a carry of 500 debit and 200 credit, then a
                                ' first line of 150 debit, gives SaldoDebeFlujo 300 and a Numero11
                                ' of 150.
                                If Orden = Val(Activo) Then
                                    CantidadCeros = 0

                                    'calculos del primer caso Activo
                                    SaldoDebeFlujo = SaldoDebeFlujo - SaldoHaberFlujo
                                    TotDebe = TotDebe + (Convert.ToDecimal(ImporteDinforme) - Convert.ToDecimal(ImporteHinforme))

                                    rowExcel("Numero11") = TotDebe - TotHaber

                                    Exit Try
                                End If

                                Orden = Val(PlanCuenta.Substring(0, Len(Pasivo)))
                                ' Credit-side groups (this one, Patrimonio, Ingresos and
                                ' Resultados) mirror the debit case. Example: a carry of 100 debit
                                ' and 400 credit makes SaldoHaberFlujo 300, and a 50 credit line
                                ' gives TotHaber 50 and a Numero12 of 50.
                                If Orden = Val(Pasivo) Then
                                    CantidadCeros = 1

                                    'calculos del segundo caso Pasivo
                                    SaldoHaberFlujo = SaldoHaberFlujo - SaldoDebeFlujo
                                    TotHaber = TotHaber + (Convert.ToDecimal(ImporteHinforme) - Convert.ToDecimal(ImporteDinforme))

                                    rowExcel("Numero12") = TotHaber - TotDebe

                                    Exit Try
                                End If


                                ' Patrimonio is handled exactly like Pasivo, on the credit side.
                                Orden = Val(PlanCuenta.Substring(0, Len(Patrimonio)))
                                If Orden = Val(Patrimonio) Then

                                    'calculos del caso Patrimonio
                                    SaldoHaberFlujo = SaldoHaberFlujo - SaldoDebeFlujo
                                    TotHaber = TotHaber + (Convert.ToDecimal(ImporteHinforme) - Convert.ToDecimal(ImporteDinforme))

                                    rowExcel("Numero12") = TotHaber - TotDebe

                                    Exit Try
                                End If

                                ' Ingresos is handled exactly like Pasivo, on the credit side.
                                Orden = Val(PlanCuenta.Substring(0, Len(Ingresos)))
                                If Orden = Val(Ingresos) Then

                                    'calculos del caso Ingresos
                                    SaldoHaberFlujo = SaldoHaberFlujo - SaldoDebeFlujo
                                    TotHaber = TotHaber + (Convert.ToDecimal(ImporteHinforme) - Convert.ToDecimal(ImporteDinforme))

                                    rowExcel("Numero12") = TotHaber - TotDebe

                                    Exit Try
                                End If

                                ' Egresos is handled exactly like Activo, on the debit side.
                                Orden = Val(PlanCuenta.Substring(0, Len(Egresos)))
                                If Orden = Val(Egresos) Then

                                    'calculos del caso Egresos
                                    SaldoDebeFlujo = SaldoDebeFlujo - SaldoHaberFlujo
                                    TotDebe = TotDebe + (Convert.ToDecimal(ImporteDinforme) - Convert.ToDecimal(ImporteHinforme))

                                    rowExcel("Numero11") = TotDebe - TotHaber

                                    Exit Try
                                End If

                                Orden = Val(PlanCuenta.Substring(0, Len(Resultados)))


                                ' Resultados is handled exactly like Pasivo, on the credit side.
                                If Orden = Val(Resultados) Then

                                    'calculos del caso Resultados
                                    SaldoHaberFlujo = SaldoHaberFlujo - SaldoDebeFlujo
                                    TotHaber = TotHaber + (Convert.ToDecimal(ImporteHinforme) - Convert.ToDecimal(ImporteDinforme))

                                    rowExcel("Numero12") = TotHaber - TotDebe
                                    Exit Try

                                End If

                                ' The last test uses the first three digits against 550, on the
                                ' debit side. Accounts matching no group leave both totals
                                ' unchanged, so their rows show the movement amounts but no
                                ' running balance.
                                Orden = Val(PlanCuenta.Substring(0, 3))

                                If Orden = 550 Then

                                    'calculos del caso 550
                                    SaldoDebeFlujo = SaldoDebeFlujo - SaldoHaberFlujo
                                    TotDebe = TotDebe + (Convert.ToDecimal(ImporteDinforme) - Convert.ToDecimal(ImporteHinforme))

                                    rowExcel("Numero11") = TotDebe - TotHaber
                                    Exit Try

                                End If

                            Finally

                            End Try

                            ' The running totals are rounded after each row, so the next row
                            ' accumulates from the rounded figures.
                            RedondeoDebe = 0
                            RedondeoHaber = 0
                            RedondeoDebe = TotDebe
                            TotDebe = Math.Round(RedondeoDebe, Redondeo)
                            RedondeoHaber = TotHaber
                            TotHaber = Math.Round(RedondeoHaber, Redondeo)

                            ' Only nonzero values are stored. The first row's carried-forward
                            ' figures therefore survive the zeroing at the end of each row and
                            ' keep being added to later rows' balances. In the Activo example
                            ' above, 300 and 200 are kept.
                            If SaldoDebeFlujo <> 0 Then TransporteSaldoDebeSaldoInicial = SaldoDebeFlujo
                            If SaldoHaberFlujo <> 0 Then TransporteSaldoHaberSaldoInicial = SaldoHaberFlujo

                            ' Debit and credit amounts are written only when nonzero, so a zero
                            ' side leaves its cell empty instead of showing 0.
                            If Not ImporteDinforme = 0 Then
                                Replace(ImporteDinforme, ",", ".")
                                rowExcel("Numero3") = Math.Round(Convert.ToDecimal(ImporteDinforme), Redondeo)
                            End If

                            If Not ImporteHinforme = 0 Then rowExcel("Numero4") = Math.Round(Convert.ToDecimal(ImporteHinforme), Redondeo)

                            ' Numero5 is the running debit total. With arrastre = 0 the kept
                            ' carry-forward is added, so a carry of 300 and a TotDebe of 150 show
                            ' 450; any other arrastre value shows 150. The cell is left empty
                            ' while TotDebe is 0.
                            If TotDebe <> 0 Then

                                If arrastre = 0 Then
                                    rowExcel("Numero5") = Math.Round(TotDebe + TransporteSaldoDebeSaldoInicial, Redondeo)
                                Else
                                    rowExcel("Numero5") = Math.Round(TotDebe, Redondeo)
                                End If

                            End If

                            ' Numero6 is the running credit total under the same arrastre rule,
                            ' using the TotHaber already rounded above. It is left empty while
                            ' TotHaber is 0.
                            If TotHaber <> 0 Then

                                If arrastre = 0 Then
                                    rowExcel("Numero6") = TotHaber + TransporteSaldoHaberSaldoInicial
                                Else
                                    rowExcel("Numero6") = TotHaber
                                End If

                            End If


                            ' Orden still holds the prefix of the group that matched. Activo rows
                            ' put SaldoDebeFlujo in Numero9 and Pasivo rows put SaldoHaberFlujo in
                            ' Numero10; that is the netted carry-forward on the first row and 0 on
                            ' later rows.
                            If Orden = Val(Activo) Then
                                rowExcel("Numero9") = SaldoDebeFlujo

                                SaldoDebe = SaldoDebe2

                                rowExcel("numero10") = 0

                                SaldoHaber = SaldoHaber2

                            ElseIf Orden = Val(Pasivo) Then


                                rowExcel("Numero10") = SaldoHaberFlujo

                                SaldoHaber = SaldoHaber2

                                rowExcel("numero9") = 0

                            End If

                            ' Zeroing here means the next row nets 0 against 0, so the
                            ' carry-forward is counted only once per account.
                            SaldoDebeFlujo = Nothing

                            SaldoHaberFlujo = Nothing

                            SaldoDebe2 = Nothing
                            SaldoHaber2 = Nothing

                            ' The row is appended only after all of its columns are set.
                            ds.Tables("Detalle").Rows.Add(rowExcel)

                        End While

                    Catch ex As Exception
                        ' Any error during the movement rows shows its full text in a modal
                        ' message box, so an interactive caller waits until it is dismissed before
                        ' the exception is rethrown.
                        MsgBox(ex.ToString)
                        Throw
                    Finally

                        ' Runs after the movement loop, and also after an error, to add
                        ' account-only rows for accounts that would otherwise be missing or show
                        ' no figures.
                        Try
                            ' When movements are included, an account whose last converted amounts
                            ' are both 0 gets an account-only row. The amounts are still "0" when
                            ' no movement was read, so an account with no lines in the period is
                            ' listed too.
                            If Incluir_excluir_Movimientos = True Then
                                'si no hay importe debe ni importe haber
                                If ImporteDinforme = 0 And ImporteHinforme = 0 Then
                                    ' The placeholder row carries only the account number and
                                    ' description, with blank date and comment.
                                    rowExcel = ds.Tables("Detalle").NewRow
                                    'asigno los valores del plan de cuentas
                                    rowExcel("Campo1") = dar("NumPlanCuenta")
                                    rowExcel("Campo2") = dar("DesPlanCuenta")
                                    rowExcel("Campo3") = ""
                                    rowExcel("Campo4") = ""
                                    ImporteDinforme = 0
                                    ImporteHinforme = 0
                                    ds.Tables("Detalle").Rows.Add(rowExcel)

                                    ' Exit Try skips the totals check below, so this block never
                                    ' adds two placeholder rows for the same account.
                                    Exit Try

                                End If

                            End If

                            'si Incluir_excluir_Cuentas = yes
                            'y Incluir_excluir_Movimientos = yes
                            ' o Incluir_excluir_Cuentas = No
                            'y Incluir_excluir_Movimientos = yes

                            If Incluir_excluir_Cuentas = True And Incluir_excluir_Movimientos = True Then
                                ' With both flags set, an account whose running totals are both 0
                                ' also gets a placeholder row. This happens, for example, when its
                                ' movements cancel out or match no group.
                                If TotDebe = 0 And TotHaber = 0 Then
                                    rowExcel = ds.Tables("Detalle").NewRow
                                    'asigno los valores del plan de cuentas
                                    rowExcel("Campo1") = dar("NumPlanCuenta")
                                    rowExcel("Campo2") = dar("DesPlanCuenta")
                                    rowExcel("Campo3") = ""
                                    rowExcel("Campo4") = ""
                                    TotDebe = 0
                                    TotHaber = 0

                                    ds.Tables("Detalle").Rows.Add(rowExcel)
                                End If
                            End If
                        Finally

                        End Try

                        ' Closing the movement reader frees cnn2 for the next account's query.
                        dar2.Close()

                    End Try
                End While

            Finally
                ' Closes the account reader and the first connection whether the loop finished or
                ' failed.
                dar.Close()
                cnn.Close()
                BaseDatos.Cerrar(cnn)

            End Try
        Finally
            ' Closes both connections again on every exit path. Calling Close on a SqlConnection
            ' that is already closed has no effect.
            cnn.Close()
            cnn2.Close()
        End Try
        ' Returns the DataSet holding one Cabecera row and the Detalle rows in account order, then
        ' in the chosen movement order.
        Return ds

    End Function
#End Region
End Class
