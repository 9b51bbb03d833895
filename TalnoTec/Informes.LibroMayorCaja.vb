Imports System.Data.SqlClient
Partial Public Class Informes

    ''' <summary>
    ''' Builds the cash ledger report into the class-level ds field and returns it. The DataSet gets
    ''' its tables from the XML file at Direccion, and one "Cabecera" row is added to it. The outer
    ''' reader dar then lists every postable account whose padded code lies between
    ''' CodigoCuentaDesde and CodigoCuentaHasta, together with its carry-forward totals. For each
    ''' such account a second query, read through dar2 on cnn2, returns the journal lines tied to a
    ''' cash register. Each line becomes a "Detalle" row with converted, rounded amounts and running
    ''' balances, and the optional flags add placeholder rows for accounts with no movement.
    ''' </summary>
    Function InfLibroMayorCaja(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal CodigoCuentaDesde As String, ByVal CodigoCuentaHasta As String, ByVal Inicio As String, ByVal Fin As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal ordenar As Short, ByVal arrastre As Short, ByVal CajaDesde As String, ByVal CajaHasta As String, ByVal CondicionCaja As String, ByVal CondicionCaja2 As String, ByVal CondicionCaja3 As String, Optional ByVal Incluir_excluir_Cuentas As Boolean = True, Optional ByVal Incluir_excluir_Movimientos As Boolean = True, Optional ByVal MostrarCabecera As Boolean = True, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0) As DataSet
        Dim CondicionCotizacion As String
        ' DebeInf and HaberInf hold the current line's converted debit and credit. They are
        ' Strings, so every number assigned to them is stored as text. It is converted back each
        ' time it is rounded, used in arithmetic or compared with zero.
        Dim DebeInf As String, HaberInf As String
        ' SaldoDebe and SaldoHaber are the running balance of the current account. They are reset
        ' before each account's lines and rounded to Redondeo decimals after every line.
        Dim SaldoDebe As Decimal, SaldoHaber As Decimal
        Dim SumaDebeInven As Decimal, SumaHaberInven As Decimal
        ' ds must already hold an instance because Dispose is called on it before it is replaced.
        ' The new DataSet reads its tables, including "Cabecera" and "Detalle", from the XML at
        ' Direccion, so both tables must be defined there.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)
        ' Two connections are opened because dar stays open on cnn while the per-account queries
        ' run. A SqlConnection serves only one open reader at a time unless multiple active result
        ' sets are enabled.
        Dim BD1 As New BD.ABD
        cnn = BD1.Abrir
        BD1 = New BD.ABD
        cnn2 = BD1.Abrir
        Try
            Dim OrdenReporte As String
            Dim SQLVariables As String
            ' Pads the lower account code with zeros to the 13-character width that the SQL gives
            ' every account number. For "11" the loop runs from j = 2 to 12, eleven passes, giving
            ' "1100000000000". A code of 13 or more characters passes unchanged.
            If Len(CodigoCuentaDesde) < 14 Then
                For j As Integer = Len(CodigoCuentaDesde) To 12
                    CodigoCuentaDesde = CodigoCuentaDesde & "0"
                Next
            End If
            ' Pads the upper bound in the same way. For example, "2" gets twelve zeros and becomes
            ' "2000000000000", so both bounds compare as equal-width strings against the padded
            ' account codes.
            If Len(CodigoCuentaHasta) < 14 Then
                For j As Integer = Len(CodigoCuentaHasta) To 12
                    CodigoCuentaHasta = CodigoCuentaHasta & "0"
                Next
            End If

            ' This T-SQL preamble is shared by the account query and every detail query. It
            ' declares the variables, copies the command parameters into them, and takes @Empre
            ' from EmpCodigo as text. It also sets @cot to the average cotizacion2 of the
            ' company's entries dated within @Inicio..@Fin. That average is the fallback rate for
            ' entries whose own second rate is 1 or less.
            SQLVariables = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf & _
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
                   " set @cot = (select  avg(cotizacion2)  from asientos where " & _
                   " codempresa = @empre    AND ( fechaasiento between @Inicio and @Fin)) " & vbCrLf & _
                    " "
            ' Selects each postable account (asentable = 1) and builds a comparable 13-character
            ' code by right-padding numplancuenta by its length: 1 takes 12 zeros, 3 takes 10, 5
            ' takes 8, 7 takes 6 and 10 takes 3. Any other length makes the CASE yield NULL, so
            ' that account fails both range tests and is left out. Rows come back ordered by this
            ' code.
            sql = SQLVariables & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf & _
                    " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, /*@cot as promcot2, */" & vbCrLf & _
                    " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta, " & vbCrLf
            ' Carry-forward columns sum entries dated before @Desde but inside @Inicio..@Fin. The
            ' TransporteSumas columns multiply by cotizacion1. The other six split the sums:
            ' cotizacion1 = 1 with cotizacion2 > 1 divided by cotizacion2 (GsDl), cotizacion2 <= 1
            ' divided by @cot (GsDlCero, NULL and then 0 when @cot is 0), and cotizacion1 <> 1
            ' left unconverted (Dl). str(...,20,4) returns text with four decimals, which the VB
            ' side reads with Val.
            sql = sql & " isnull((select  ltrim (str(sum(d.ImporteD * a.cotizacion1),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasDebeInf, " & vbCrLf & _
                        " isnull((select ltrim(str(sum(d.ImporteH * a.cotizacion1),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasHaberInf, " & vbCrLf & _
                        " isnull((select ltrim(str(sum(d.ImporteH / a.cotizacion2),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 > 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as HaberInfGsDl, " & vbCrLf & _
                        " isnull((select ltrim(str(sum(d.ImporteH / nullif(@cot, 0)),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 <= 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as HaberInfGsDlCero, " & vbCrLf & _
                        " isnull((select sum(d.ImporteH) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 <> 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as HaberInfDl, " & vbCrLf & _
                        " isnull((select ltrim(str(sum(d.ImporteD / a.cotizacion2),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 > 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as DebeInfGsDl, " & vbCrLf & _
                        " isnull((select ltrim(str(sum(d.ImporteD / nullif(@cot, 0)),20,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 <= 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as DebeInfGsDlCero, " & vbCrLf & _
                        " isnull((select sum(d.ImporteD) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 <> 1 AND (a.fechaasiento between @Inicio and @Fin)), 0) as DebeInfDl " & vbCrLf & _
                        " from plancuentas c where c.codempresa = @Empre " & vbCrLf & _
                        " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde " & vbCrLf & _
                        " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta " & vbCrLf & _
                        " and asentable = 1 " & vbCrLf & _
                        " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA " & vbCrLf & _
                        " Order by Cuenta "
            ' The parameter values feed the set statements in SQLVariables. The If operator
            ' substitutes "" for any date argument that is Nothing.
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@ParInicio", If(Inicio, ""))
            cmd.Parameters.AddWithValue("@ParFin", If(Fin, ""))
            cmd.Parameters.AddWithValue("@ParDesde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@ParHasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@ParCuentaDesde", CodigoCuentaDesde)
            cmd.Parameters.AddWithValue("@ParCuentaHasta", CodigoCuentaHasta)
            ' CommandTimeout is measured in seconds, and the same value is applied to every
            ' command in this method.
            cmd.CommandTimeout = 600000000
            ' dar stays open on cnn for the whole account loop and is closed only in the Finally
            ' after the loop.
            dar = cmd.ExecuteReader
            Try
                Dim w As DataRow
                ' The single header row holds the company name in Campo1, the title size in
                ' Numero15, the date range in Campo2 and Campo3, the taxpayer RUC in Campo4, and a
                ' show/hide flag in Numero10.
                w = ds.Tables("Cabecera").NewRow
                w("Campo1") = EmpDescripcion
                ' Val returns 0 for an empty or non-numeric size, so a missing or unreadable title
                ' size falls back to 14.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                w("Numero15") = Val(Tamano_Titulo)
                w("Campo2") = Desde
                w("Campo3") = Hasta
                Dim CompSQL As String = ""
                ' Reads the company and accounting-parameter data for EmpCodigo. Only
                ' RUCCONTRIBUYENTE is copied into the header.
                CompSQL = " SELECT 							                                " & vbCrLf & _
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
                Dim rscab As SqlDataReader
                Try
                    ' This query runs on cnn2 because cnn is busy with dar. rscab is closed in the
                    ' Finally so that cnn2 is free again for the per-account readers.
                    cmd2 = New SqlCommand(CompSQL, cnn2)
                    cmd2.CommandTimeout = 600000000
                    rscab = cmd2.ExecuteReader
                    Try
                        While rscab.Read
                            ' When several rows match, the last one's RUC stays in Campo4. When no
                            ' row matches, Campo4 keeps its default.
                            w("Campo4") = rscab("RUCCONTRIBUYENTE")
                        End While
                    Finally
                        rscab.Close()
                    End Try
                Catch
                    Throw
                End Try

                ' Numero10 is 1 when the header should be hidden and 0 when it should be shown.
                If MostrarCabecera = False Then
                    w("Numero10") = 1
                Else
                    w("Numero10") = 0
                End If
                ds.Tables("Cabecera").Rows.Add(w)
                dim SQLOrdenAsientos As String
                ' TipoSaldo is set to 0 when an account matches the Activo prefix and to 1 when it
                ' matches Pasivo.
                Dim Debe10 As Decimal, Haber10 As Decimal, TipoSaldo As Short

            ' Runs once per account row from the first query. The detail query built here is
            ' prefixed with SQLVariables so it sees the same @Empre, dates and @cot, and it
            ' inlines the account's codPlanCuenta. Each journal line returns raw ImporteD and
            ' ImporteH and the same amounts times cotizacion1 (the informe columns). When the
            ' line's own comment is empty, COMENTARIO2 supplies the largest non-empty comment of
            ' the same entry. Six labels, each "numerocaja descobrador", come from sales,
            ' purchases, credits, cash income, cash expense and collections. CondicionCaja and
            ' CondicionCaja3 are appended verbatim after those joins.
            While dar.Read
                '----------Seleccionamos todas las CUENTAS y sus 
                SQLOrdenAsientos = SQLVariables & _
                    "   select d.coddetasiento, a.numasiento, a.fechaasiento, " & vbCrLf & _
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
                    " and asie.codempresa = " & MonPrincipal & "  and asie.codempresa = " & EmpCodigo & " " & CondicionCotizacion & " ),0)AS NUMERIC) as cotizacion3, */" & vbCrLf & _
                    "  " & vbCrLf & _
                    " isnull((select c.numerocaja + ' ' + cb.descobrador  " & vbCrLf & _
                    " from CONVENTAS cv    " & vbCrLf & _
                    " inner join ventas v on cv.CODVENTA = v.codventa   " & vbCrLf & _
                    " inner join CAJAFACTURASCOBRADAS cf on cf.CODVENTA = v.CODVENTA   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & _
                                CondicionCaja & "),'') as cajaVenta,     " & vbCrLf & _
                    " isnull((select c.numerocaja + ' ' + cb.descobrador  " & vbCrLf & _
                    " from CONCOMPRAS cv    " & vbCrLf & _
                    " inner join compras v on cv.codcompra = v.codcompra   " & vbCrLf & _
                    " inner join COMPRASFORMAPAGO cf on cf.CODCOMPRA = v.CODCOMPRA   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = cf.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & _
                            CondicionCaja & "),'') as cajaCompra,     " & vbCrLf & _
                    " isnull((select c.numerocaja + ' ' + cb.descobrador  " & vbCrLf & _
                    " from MOVIASIENTO cv " & _
                    "  inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CREDITOS ci on ci.CODCREDITO = V.CODCREDITO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & _
                            CondicionCaja3 & "),'') as cajaBanco,     " & vbCrLf & _
                    " isnull((select c.numerocaja + ' ' + cb.descobrador from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = V.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & _
                             CondicionCaja3 & "),'') as cajaIngreso,     " & vbCrLf & _
                     " isnull((select c.numerocaja + ' ' + cb.descobrador " & vbCrLf & _
                    "  from MOVIASIENTO cv   inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = V.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = c.CODCOBRADOR  " & _
                            CondicionCaja3 & "),'') as cajaEgreso,    " & vbCrLf & _
                    "  " & vbCrLf & _
                    " isnull((select MAX(c.numerocaja) + ' ' + MAX(cb.descobrador)  " & vbCrLf & _
                    " from MOVIASIENTO cv    inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join COBRANZAS CO on CO.CODCOBRANZA = V.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAFACTURASCREDITO cf on cf.CODCOBRANZA = CO.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join COBRADOR cb on cb.CODCOBRADOR = co.CODCOBRADOR  " & vbCrLf & _
                     "  inner join CAJA c on c.NUMCAJA = ci.NUMCAJA   " & _
                                    CondicionCaja3 & "),'') as cajaCobranza     " & vbCrLf & _
                    "" & vbCrLf & _
                    "" & vbCrLf & _
                    "  from detasiento d, asientos a where a.codempresa = @empre  " & vbCrLf & _
                    " and a.codasiento = d.codasiento AND d.codplancuenta = " & dar("codPlanCuenta") & "  " & vbCrLf & _
                    "" & vbCrLf & _
                    "" & vbCrLf & _
                    "  AND CASE " & vbCrLf & _
                    " (select isnull(MAX(cv.codasientoconta),0) from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CREDITOS ci on ci.CODCREDITO = V.CODCREDITO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                    CondicionCaja2 & ")   " & vbCrLf & _
                    " WHEN 0 " & vbCrLf & _
                    "    THEN a.fechaasiento  " & vbCrLf & _
                    " ELSE " & vbCrLf & _
                    "    (select MAX(ci.fechaVENTA) from MOVIASIENTO cv    " & vbCrLf & _
                    "   inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    "   inner join CREDITOS ci on ci.CODCREDITO = V.CODCREDITO   " & vbCrLf & _
                    "   inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                     CondicionCaja2 & ")   " & vbCrLf & _
                    "    " & vbCrLf & _
                    " END " & vbCrLf & _
                    " between @Desde and @hasta " & vbCrLf & _
                    "" & vbCrLf & _
                    " AND (a.fechaasiento between @Inicio and @Fin)         " & vbCrLf & _
                    "" & vbCrLf & _
                    " and (  d.CODASIENTO in    " & vbCrLf & _
                    " (select cv.codasiento from CONVENTAS cv    " & vbCrLf & _
                    " inner join ventas v on cv.CODVENTA = v.codventa  " & vbCrLf & _
                    " inner join CAJAFACTURASCOBRADAS cf on cf.CODVENTA = v.CODVENTA   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                    CondicionCaja2 & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasiento from CONCOMPRAS cv    " & vbCrLf & _
                    " inner join compras v on cv.codcompra = v.codcompra   " & vbCrLf & _
                    " inner join COMPRASFORMAPAGO cf on cf.CODCOMPRA = v.CODCOMPRA   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = cf.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                    CondicionCaja2 & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CREDITOS ci on ci.CODCREDITO = V.CODCREDITO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                    CondicionCaja2 & ")   " & vbCrLf & _
                    " or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = V.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                    CondicionCaja2 & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join CAJAEGRESOS ci on ci.CODEGRESO = V.CODEGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                    CondicionCaja2 & ")  " & vbCrLf & _
                    "  or  d.CODASIENTO in   (select cv.codasientoconta from MOVIASIENTO cv    " & vbCrLf & _
                    " inner join MOVIASIENTOMOVI v on cv.CODASIENTO = v.CODASIENTO   " & vbCrLf & _
                    " inner join COBRANZAS co on co.CODCOBRANZA = V.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAFACTURASCREDITO cf on cf.CODCOBRANZA = co.CODCOBRANZA   " & vbCrLf & _
                    " inner join CAJAINGRESOS ci on ci.CODINGRESO = cf.CODINGRESO   " & vbCrLf & _
                    " inner join CAJA c on c.NUMCAJA = ci.NUMCAJA  " & _
                    CondicionCaja2 & ")   ) " 
                ' The query keeps a line only when three tests pass. Its entry date must lie
                ' within @Inicio..@Fin. Its entry must be tied to a cash register through one of
                ' the same six paths, each narrowed by CondicionCaja2. A reference date must also
                ' fall within @Desde..@Hasta: the latest fechaVENTA of a linked credit, or
                ' fechaasiento when there is none. Cost-centre and branch ranges are added only
                ' when both bounds are non-zero, so a range with one bound of 0 applies no filter.
                If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                    SQLOrdenAsientos = SQLOrdenAsientos & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos
                End If
                If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                    SQLOrdenAsientos = SQLOrdenAsientos & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal
                End If
                ' An ordenar of 0 sorts by entry number and then date. Any other value sorts by
                ' date and then entry number, and the comment breaks ties in both cases.
                If ordenar = 0 Then
                    SQLOrdenAsientos = SQLOrdenAsientos & " order by a.numasiento, a.fechaasiento, d.comentario "
                Else
                    SQLOrdenAsientos = SQLOrdenAsientos & " order by a.fechaasiento, a.numasiento,  d.comentario "
                End If

                ' The parameters are added again because each SqlCommand has its own collection.
                ' The account-range parameters are still required, since SQLVariables assigns them
                ' even though this query does not filter on them.
                cmd2 = New SqlCommand(SQLOrdenAsientos, cnn2)
                cmd2.Parameters.AddWithValue("@ParInicio", If(Inicio, ""))
                cmd2.Parameters.AddWithValue("@ParFin", If(Fin, ""))
                cmd2.Parameters.AddWithValue("@ParDesde", If(Desde, ""))
                cmd2.Parameters.AddWithValue("@ParHasta", If(Hasta, ""))
                cmd2.Parameters.AddWithValue("@ParCuentaDesde", CodigoCuentaDesde)
                cmd2.Parameters.AddWithValue("@ParCuentaHasta", CodigoCuentaHasta)
                cmd2.CommandTimeout = 600000000
                ' dar2 is read on cnn2 while dar remains open on cnn.
                dar2 = cmd2.ExecuteReader
                Try
                    Try
                        ' Resetting these values means an account with no lines reaches the
                        ' Finally with zero amounts. When Incluir_excluir_Movimientos is set, such
                        ' an account then gets a placeholder row.
                        DebeInf = 0
                        HaberInf = 0
                        ' SumaDebeTransporte and SumaHaberTransporte keep the account's net
                        ' carry-forward for all of its lines, because the TransportarSaldo values
                        ' are zeroed after each line.
                        Dim SumaDebeTransporte As Decimal = 0
                        Dim SumaHaberTransporte As Decimal = 0
                        Dim TransportarSaldoDebe As Decimal = 0, TransportarSaldoHaber As Decimal = 0
                        ' Puts the carry-forward in the report currency. A non-zero FactorCambio
                        ' divides the principal totals by it. Otherwise the principal totals are
                        ' used when MonInforme equals MonPrincipal, and the three
                        ' secondary-currency parts are added in all other cases. Example: with
                        ' FactorCambio 5000 and TransporteSumasDebeInf "1000000.0000", the debit
                        ' carry-forward is 200.
                        If FactorCambio <> 0 Then
                            TransportarSaldoDebe = (Val(dar("TransporteSumasDebeInf")) / FactorCambio)
                            TransportarSaldoHaber = (Val(dar("TransporteSumasHaberInf")) / FactorCambio)
                        Else
                            If MonInforme = MonPrincipal Then
                                TransportarSaldoDebe = Val(dar("TransporteSumasDebeInf"))
                                TransportarSaldoHaber = Val(dar("TransporteSumasHaberInf"))
                            Else
                                TransportarSaldoDebe = Val(dar("DebeInfGsDl")) + Val(dar("DebeInfGsDlCero")) + Val(dar("DebeInfDl"))
                                TransportarSaldoHaber = Val(dar("HaberInfGsDl")) + Val(dar("HaberInfGsDlCero")) + Val(dar("HaberInfDl"))
                            End If
                        End If
                        SaldoDebe = 0
                        SaldoHaber = 0
                        While dar2.Read

                            ' Each journal line becomes one Detalle row. The account number and
                            ' name, and the unnetted carry-forward totals in Numero7 and Numero8,
                            ' are computed the same way as above and repeated on every row of the
                            ' account.
                            w = ds.Tables("Detalle").NewRow
                            w("Campo1") = dar("NumPlanCuenta")
                            w("Campo2") = dar("DesPlanCuenta")
                            If FactorCambio <> 0 Then
                                w("Numero7") = (Val(dar("TransporteSumasDebeInf")) / FactorCambio)
                                w("Numero8") = (Val(dar("TransporteSumasHaberInf")) / FactorCambio)
                            Else
                                If MonInforme = MonPrincipal Then
                                    w("Numero7") = Val(dar("TransporteSumasDebeInf"))
                                    w("Numero8") = Val(dar("TransporteSumasHaberInf"))
                                Else
                                    w("Numero7") = Val(dar("DebeInfGsDl")) + Val(dar("DebeInfGsDlCero")) + Val(dar("DebeInfDl"))
                                    w("Numero8") = Val(dar("HaberInfGsDl")) + Val(dar("HaberInfGsDlCero")) + Val(dar("HaberInfDl"))
                                End If
                            End If

                            w("Numero1") = dar2("NumAsiento")
                            w("Numero2") = dar2("codDetAsiento")
                            w("Numero1") = dar2("NumAsiento")
                            w("Numero2") = dar2("codDetAsiento")
                            ' Campo3 receives the entry's own date, not the credit date that may
                            ' have been used for the range filter.
                            w("Campo3") = dar2("FechaAsiento")
                            w("Campo4") = dar2("Comentario")
                            ' Campo5 takes the first non-empty cash label, checked in this order:
                            ' sale, purchase, credit (cajaBanco), income, expense and collection.
                            ' The query wraps every label in isnull(...,''), so the comparisons
                            ' never see NULL. When all six are empty, Campo5 is left unset.
                            If dar2("CajaVenta") <> "" Then
                                w("Campo5") = dar2("CajaVenta")
                            Else
                                If dar2("CajaCompra") <> "" Then
                                    w("Campo5") = dar2("CajaCompra")
                                Else
                                    If dar2("CajaBanco") <> "" Then
                                        w("Campo5") = dar2("CajaBanco")
                                    Else
                                        If dar2("CajaIngreso") <> "" Then
                                            w("Campo5") = dar2("CajaIngreso")
                                        Else
                                            If dar2("CajaEgreso") <> "" Then
                                                w("Campo5") = dar2("CajaEgreso")
                                            Else
                                                If dar2("CajaCobranza") <> "" Then
                                                    w("Campo5") = dar2("CajaCobranza")
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Comentario was wrapped in ISNULL by the query, so a missing comment
                            ' arrives as empty text and the entry-level COMENTARIO2 replaces it.
                            If dar2("Comentario") = "" Then
                                w("Campo4") = dar2("Comentario2")
                            End If
                            ' With a FactorCambio, a line in the report currency that is not the
                            ' secondary currency keeps its raw amounts. Every other line divides
                            ' its cotizacion1-converted amounts by the factor. Example:
                            ' ImporteDinforme 350000 with FactorCambio 7000 gives a debit of 50.
                            If FactorCambio <> 0 Then
                                If MonInforme = dar2("CODMONEDA") Then
                                    If MonSecundaria = dar2("CODMONEDA") Then
                                        DebeInf = (dar2("ImporteDinforme") / FactorCambio)
                                        HaberInf = (dar2("ImporteHinforme") / FactorCambio)
                                    Else
                                        DebeInf = dar2("ImporteD")
                                        HaberInf = dar2("ImporteH")
                                    End If
                                Else
                                    DebeInf = (dar2("ImporteDinforme") / FactorCambio)
                                    HaberInf = (dar2("ImporteHinforme") / FactorCambio)
                                End If
                            Else
                                ' Without a factor, a line already in the report currency keeps
                                ' its raw amounts. A line in the secondary currency uses the
                                ' amounts times cotizacion1. Any other line also divides by its
                                ' own cotizacion2. Example: ImporteD 700000 with cotizacion1 1 and
                                ' cotizacion2 7000 gives 700000 / 7000 = 100.
                                Dim Cot As Decimal
                                Dim CodMoneda As Decimal
                                CodMoneda = dar2("CODMONEDA")
                                Cot = dar2("COTIZACION2")
                                '-------------------Controlamos donde convertir la moneda de los importes
                                If MonInforme = CodMoneda Then
                                    DebeInf = dar2("imported")
                                    HaberInf = dar2("importeh")
                                Else
                                    If MonSecundaria = CodMoneda Then
                                        DebeInf = dar2("importedinforme")
                                        HaberInf = dar2("importehinforme")
                                    Else
                                        DebeInf = (dar2("importedinforme") / Cot)
                                        HaberInf = (dar2("importehinforme") / Cot)
                                    End If
                                End If
                            End If

                            ' Rounds each amount through Double to Redondeo decimals. Math.Round
                            ' accepts 0 to 15 digits and throws ArgumentOutOfRangeException
                            ' outside that range. It rounds halves to even, so with the default of
                            ' 0, 2.5 becomes 2.
                            Dim ValorDebe As Double = DebeInf
                            DebeInf = Math.Round(ValorDebe, Redondeo)
                            Dim ValorHaber As Double = HaberInf
                            HaberInf = Math.Round(ValorHaber, Redondeo)

                            ' The account number's leading digits are tested against the prefixes
                            ' in order: Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados,
                            ' then the literal first three digits 550. The first match wins.
                            ' Debit-nature accounts add debit minus credit to SaldoDebe and write
                            ' Numero11, and credit-nature accounts mirror this into Numero12. A
                            ' prefix longer than the account number makes Substring throw.
                            ' Accounts that match nothing change neither balance.
                            Try
                                OrdenReporte = dar("NUMPLANCUENTA")
                                Orden = Val(OrdenReporte.Substring(0, Len(Activo)))
                                ' Example: with Activo "1" and account "1101001", Substring(0, 1)
                                ' is "1", so a line with a debit of 300 and no credit raises
                                ' SaldoDebe by 300 and Numero11 becomes 300.
                                If Orden = Val(Activo) Then
                                    TipoSaldo = 0
                                    ' Nets the carry-forward pair into a debit balance on the
                                    ' first line. On later lines both values are 0, so the net
                                    ' stays 0.
                                    TransportarSaldoDebe = TransportarSaldoDebe - TransportarSaldoHaber
                                    SaldoDebe = SaldoDebe + (Convert.ToDecimal(DebeInf) - Convert.ToDecimal(HaberInf))
                                    w("Numero11") = SaldoDebe - SaldoHaber
                                Else
                                    Orden = Val(OrdenReporte.Substring(0, Len(Pasivo)))
                                    If Orden = Val(Pasivo) Then
                                        TipoSaldo = 1
                                        TransportarSaldoHaber = TransportarSaldoHaber - TransportarSaldoDebe
                                        SaldoHaber = SaldoHaber + (Convert.ToDecimal(HaberInf) - Convert.ToDecimal(DebeInf))
                                        w("Numero12") = SaldoHaber - SaldoDebe
                                    Else
                                        Orden = Val(OrdenReporte.Substring(0, Len(Patrimonio)))
                                        If Orden = Val(Patrimonio) Then
                                            TransportarSaldoHaber = TransportarSaldoHaber - TransportarSaldoDebe
                                            SaldoHaber = SaldoHaber + (Convert.ToDecimal(HaberInf) - Convert.ToDecimal(DebeInf))
                                            w("Numero12") = SaldoHaber - SaldoDebe
                                        Else
                                            Orden = Val(OrdenReporte.Substring(0, Len(Ingresos)))
                                            If Orden = Val(Ingresos) Then
                                                TransportarSaldoHaber = TransportarSaldoHaber - TransportarSaldoDebe
                                                SaldoHaber = SaldoHaber + (Convert.ToDecimal(HaberInf) - Convert.ToDecimal(DebeInf))
                                                w("Numero12") = SaldoHaber - SaldoDebe
                                            Else
                                                Orden = Val(OrdenReporte.Substring(0, Len(Egresos)))
                                                If Orden = Val(Egresos) Then
                                                    TransportarSaldoDebe = TransportarSaldoDebe - TransportarSaldoHaber
                                                    SaldoDebe = SaldoDebe + (Convert.ToDecimal(DebeInf) - Convert.ToDecimal(HaberInf))
                                                    w("Numero11") = SaldoDebe - SaldoHaber
                                                Else
                                                    Orden = Val(OrdenReporte.Substring(0, Len(Resultados)))
                                                    If Orden = Val(Resultados) Then
                                                        TransportarSaldoHaber = TransportarSaldoHaber - TransportarSaldoDebe
                                                        SaldoHaber = SaldoHaber + (Convert.ToDecimal(HaberInf) - Convert.ToDecimal(DebeInf))
                                                        w("Numero12") = SaldoHaber - SaldoDebe
                                                    Else
                                                        Orden = Val(OrdenReporte.Substring(0, 3))
                                                        ' Accounts whose first three digits read 550 are
                                                        ' treated as debit-nature, like Activo and Egresos.
                                                        If Orden = 550 Then
                                                            TransportarSaldoDebe = TransportarSaldoDebe - TransportarSaldoHaber
                                                            SaldoDebe = SaldoDebe + (Convert.ToDecimal(DebeInf) - Convert.ToDecimal(HaberInf))
                                                            w("Numero11") = SaldoDebe - SaldoHaber
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Finally
                            End Try
                            ' The running balances are rounded after every line, so rounding is
                            ' applied to the cumulative balance each time.
                            ValorDebe = 0
                            ValorHaber = 0
                            ValorDebe = Convert.ToDouble(SaldoDebe)
                            SaldoDebe = Math.Round(ValorDebe, Redondeo)
                            ValorHaber = Convert.ToDouble(SaldoHaber)
                            SaldoHaber = Math.Round(ValorHaber, Redondeo)
                            ' Only non-zero nets overwrite the remembered values, so the first
                            ' line's net carry-forward persists for the rest of the account.
                            ' Example: an Activo account with a carried debit of 500 and credit of
                            ' 200 nets to 300 on its first line, and SumaHaberTransporte stays 300
                            ' afterwards.
                            If TransportarSaldoDebe <> 0 Then
                                SumaHaberTransporte = TransportarSaldoDebe
                            End If
                            If TransportarSaldoHaber <> 0 Then
                                SumaDebeTransporte = TransportarSaldoHaber
                            End If
                            ' A zero debit or credit leaves Numero3 or Numero4 at the column's
                            ' default instead of writing 0.
                            If DebeInf <> 0 Then
                                w("Numero3") = DebeInf
                            End If
                            If HaberInf <> 0 Then
                                w("Numero4") = HaberInf
                            End If
                            ' When arrastre is 0, the running balance includes the net
                            ' carry-forward, so a movement balance of 150 with a carry of 300
                            ' shows 450. Any other value shows the movement-only balance. A zero
                            ' balance leaves the column unset.
                            If SaldoDebe <> 0 Then
                                If arrastre = 0 Then
                                    w("Numero5") = SaldoDebe + SumaHaberTransporte
                                Else
                                    w("Numero5") = SaldoDebe
                                End If
                            End If
                            If SaldoHaber <> 0 Then
                                If arrastre = 0 Then
                                    w("Numero6") = SaldoHaber + SumaDebeTransporte
                                Else
                                    w("Numero6") = SaldoHaber
                                End If
                            End If
                            ' Orden still holds the value from the last prefix compared above. An
                            ' Activo account therefore puts its net debit carry-forward in
                            ' Numero9, and a Pasivo account puts its net credit carry-forward in
                            ' Numero10; both are non-zero only on the first line.
                            If Orden = Val(Activo) Then
                                w("Numero9") = TransportarSaldoDebe
                                Debe10 = SumaDebeInven
                                w("numero10") = 0
                                Haber10 = SumaHaberInven
                            ElseIf Orden = Val(Pasivo) Then
                                w("Numero10") = TransportarSaldoHaber
                                Haber10 = SumaHaberInven
                                w("numero9") = 0
                            End If

                            ' Zeroing these values here is what limits the carry-forward netting
                            ' to the first line of each account.
                            TransportarSaldoDebe = 0
                            TransportarSaldoHaber = 0
                            SumaDebeInven = 0
                            SumaHaberInven = 0

                            ds.Tables("Detalle").Rows.Add(w)
                        End While
                    Catch ex As Exception
                        ' Shows the full exception text in a message box, which blocks until it is
                        ' dismissed, and then rethrows so the surrounding Finally blocks still
                        ' run.
                        MsgBox(ex.ToString)
                        Throw
                    End Try
                Finally
                    Try
                        ' Runs after each account's lines, even when reading failed. When the
                        ' movements flag is set and the last line converted to zero debit and
                        ' credit, or there were no lines at all, a row with only the account
                        ' number and name is added. Only the last line is tested. Exit Try then
                        ' skips the balance check below.
                        If Incluir_excluir_Movimientos = True Then
                            If DebeInf = 0 And HaberInf = 0 Then
                                w = ds.Tables("Detalle").NewRow
                                w("Campo1") = dar("NumPlanCuenta")
                                w("Campo2") = dar("DesPlanCuenta")
                                w("Campo3") = ""
                                w("Campo4") = ""
                                DebeInf = 0
                                HaberInf = 0
                                ds.Tables("Detalle").Rows.Add(w)
                                Exit Try
                            End If
                        End If
                        ' With both flags set, an account whose running balances are both zero
                        ' gets the same placeholder row. Because Exit Try skips this block once
                        ' the first check has added a row, an account receives at most one
                        ' placeholder.
                        If Incluir_excluir_Cuentas = True And Incluir_excluir_Movimientos = True Then
                            If SaldoDebe = 0 And SaldoHaber = 0 Then
                                w = ds.Tables("Detalle").NewRow
                                w("Campo1") = dar("NumPlanCuenta")
                                w("Campo2") = dar("DesPlanCuenta")
                                w("Campo3") = ""
                                w("Campo4") = ""
                                SaldoDebe = 0
                                SaldoHaber = 0
                                ds.Tables("Detalle").Rows.Add(w)
                            End If
                        End If
                    Finally
                    End Try
                    ' dar2 is closed before the next dar.Read so that cnn2 can execute the next
                    ' account's command.
                    dar2.Close()
                End Try
            End While
            Finally
                ' Closes the outer reader and cnn after all accounts have been processed or an
                ' error has occurred, and passes cnn to BD1.Cerrar.
                dar.Close()
                cnn.Close()
                BD1.Cerrar(cnn)
            End Try
        Finally
            ' Closes both connections on every path. Closing a SqlConnection that is already
            ' closed has no effect.
            cnn.Close()
            cnn2.Close()
        End Try
        ' Returns the same instance that is held in ds, and the next call to this method disposes
        ' it and replaces the field.
        Return ds
    End Function

End Class
