' Builds the data for a general ledger report as a DataSet whose layout is read from an XML file.
' It adds one Cabecera row with the company name, date range, title size and tax number, then
' Detalle rows for each ledger line. An outer reader on cnn walks the postable accounts in the
' padded code range, together with their carried-forward sums. For each account, a second query on
' cnn2 reads the entry lines in the date range. Each line's amounts are converted to the report
' currency, rounded, and added to a running balance whose side depends on the account's class
' prefix.
Imports System.Data.SqlClient
Imports BD.ABD
Imports TxtMoneda.NumLet
Imports TxtMoneda.Cls_Cheque
Imports TxtMoneda.LetTe
Imports BD.Funciones

Partial Public Class Informes

    ''' <summary>
    ''' Desde and Hasta bound the lines listed, while Inicio and Fin bound the period; lines dated
    ''' before Desde but inside that period form each account's carried balance. Activo, Pasivo,
    ''' Patrimonio, Ingresos, Egresos and Resultados are account number prefixes that decide which
    ''' side a balance grows on. ordenar picks the line order and arrastre whether the carried
    ''' balance is added. FactorCambio is a divisor for converted amounts, MonInforme, MonPrincipal
    ''' and MonSecundaria select the currency case, and Redondeo is the number of decimals kept.
    ''' </summary>
    Public Function InfLibroMayorCajaNuevo(ByVal Direccion As String, _
                                      ByVal EmpCodigo As Long, _
                                      ByVal EmpDescripcion As String, _
                                      ByVal SucCodigo As Long, _
                                      ByVal SucDescripcion As String, _
                                      ByVal Desde As String, _
                                      ByVal Hasta As String, _
                                      ByVal Activo As String, _
                                      ByVal Pasivo As String, _
                                      ByVal Ingresos As String, _
                                      ByVal Egresos As String, _
                                      ByVal Resultados As String, _
                                      ByVal Patrimonio As String, _
                                      ByVal Futuro1 As String, _
                                      ByVal Futuro2 As String, _
                                      ByVal CodigoCuentaDesde As String, _
                                      ByVal CodigoCuentaHasta As String, _
                                      ByVal Inicio As String, _
                                      ByVal Fin As String, _
                                      ByVal Desde_Centro_De_Costos As Long, _
                                      ByVal Hasta_Centro_De_Costos As Long, _
                                      ByVal Desde_Sucursal As Long, _
                                      ByVal Hasta_Sucursal As Long, _
                                      ByVal Tamano_Titulo As String, _
                                      ByVal ordenar As Short, _
                                      ByVal arrastre As Short, _
                                      Optional ByVal Incluir_excluir_Cuentas As Boolean = True, _
                                      Optional ByVal Incluir_excluir_Movimientos As Boolean = True, _
                                      Optional ByVal MostrarCabecera As Boolean = True, _
                                      Optional ByVal FactorCambio As Int32 = 0, _
                                      Optional ByVal MonInforme As Int32 = 1, _
                                      Optional ByVal MonPrincipal As Int32 = 0, _
                                      Optional ByVal MonSecundaria As Int32 = 0, _
                                      Optional ByVal Redondeo As Int32 = 0) As DataSet

        ' Replaces ds with a fresh DataSet loaded from the XML at Direccion; that file must define
        ' the Cabecera and Detalle tables with the Campo and Numero columns used below, or the
        ' NewRow calls fail.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)

        Dim umm As Int64
        Dim sqlleer2 As String
        Dim sql2 As String
        Dim oOrden As String
        Dim ABD As New BD.ABD

        ' Two connections are opened because the account reader dar stays open on cnn for the
        ' whole loop, while the header query and each per-account query run on cnn2; a connection
        ' without multiple active result sets allows only one open reader.
        cnn = ABD.Abrir
        ABD = New BD.ABD
        cnn2 = ABD.Abrir

        Dim dr As SqlDataReader
        Dim imported, importeh As String
        ' Running balances of the current account, reset before its lines are read and rounded
        ' after each line.
        Dim debe_acum, haber_acum As Decimal
        Dim tsgv, tshgv As Decimal
        Dim debe_mensual, haber_mensual As Decimal
        Dim tipo As Int16
        Dim transporte_sumas_debe, transporte_sumas_haber As Decimal
        Dim fila As DataRow
        ' Carried-forward balance taken from an account's first detail row and added to every
        ' later running balance when arrastre is 0.
        Dim tmc, tmh As Decimal
        Dim cot2, coti2, codmon, cot3 As Decimal
        'Declaramos las variables para cuadrar
        Dim CuadrarDebeInforme As Decimal
        ' Carried-forward debit and credit in the report currency; the class tests turn one of
        ' them into the net carried balance, and both are zeroed after each detail row.
        Dim CuadrarHaberInforme As Decimal
        ' Set only for Egresos and first-digit-5 accounts, and cleared after each row.
        Dim me_hicieron, me_dieron As Decimal
        Dim Fecha2 As Date

        Try
            ' Right-pads each range bound with zeros to 13 characters so it compares as a string
            ' against the 13-character codes the SQL builds; "1" gets twelve zeros, while a bound
            ' of 13 or more characters is left as is because the loop does not run.
            If Len(CodigoCuentaDesde) < 14 Then
                For Poblar As Integer = Len(CodigoCuentaDesde) To 12
                    CodigoCuentaDesde = CodigoCuentaDesde & "0"
                Next
            End If
            If Len(CodigoCuentaHasta) < 14 Then
                For Poblar As Integer = Len(CodigoCuentaHasta) To 12
                    CodigoCuentaHasta = CodigoCuentaHasta & "0"
                Next
            End If

            ' Shared T-SQL prefix for both queries. It declares the variables the statements use
            ' and fills them from the @p parameters, so each command must supply all six. It also
            ' sets @cot to the average cotizacion2 of the company's entries in Inicio..Fin, which
            ' later serves as a fallback rate.
            sqlleer2 = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & _
                  " @Inicio datetime, @Fin datetime,  @TransporteSaldoDebe decimal(13,5), @Desde datetime," & _
                  " @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & _
                  " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9),@cot as numeric " & _
                  " set @Empre 		= " & EmpCodigo & "  set @Inicio		= @pInicio " & _
                  " set @Fin		    = @pFin  set @Desde		= @pDesde " & _
                  " set @Hasta		= @pHasta  set @CuentaDesde	= @pCuentaDesde  set @CuentaHasta	= @pCuentaHasta " & _
                  " set @cot = (select  avg(cotizacion2)  from asientos where  codempresa = @empre    AND ( fechaasiento between @Inicio and @Fin))  "

            ' Returns one row per postable account whose padded code lies in range, ordered by
            ' that code. Codes of length 1, 3, 5, 7 and 10 are each padded to 13 characters; a
            ' code of any other length yields NULL and fails both range tests. The Transporte
            ' columns sum lines dated before Desde but inside Inicio..Fin. The Inf, GsDl and Dl
            ' columns come back as text from str(), which is why Val is applied to them later.
            sql = sqlleer2 & _
            " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & _
            " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, @cot as promcot2" & _
              ",  (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta" & _
              ", " & _
            " isnull((select sum(d.ImporteD) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasDebe, " & _
            " isnull((select sum(d.ImporteH) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasHaber, " & _
            " isnull((select  ltrim (str(sum(d.ImporteD * a.cotizacion1),12,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasDebeInf, " & _
            " isnull((select ltrim(str(sum(d.ImporteH * a.cotizacion1),12,4)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasHaberInf, " & _
            " isnull((select ltrim (str(sum(d.ImporteH / a.cotizacion2 ),12,3)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 > 1 and (a.fechaasiento between @Inicio and @Fin)),0) HaberInfGsDl, " & _
            " isnull((select ltrim(str(sum(d.ImporteH / @cot),12,3)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 <= 1 and (a.fechaasiento between @Inicio and @Fin)),0) HaberInfGsDlCero, " & _
            " isnull((select sum(d.ImporteH ) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 <> 1 AND (a.fechaasiento between @Inicio and @Fin)), 0)  as HaberInfDl, " & _
            " isnull((select ltrim (str(sum(d.ImporteD/a.cotizacion2 ),12,3)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 > 1 AND (a.fechaasiento between @Inicio and @Fin)),0) DebeInfGsDl , " & _
            " isnull((select ltrim(str (sum(d.ImporteD /  @cot),12,3)) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 = 1 AND a.cotizacion2 <= 1 and (a.fechaasiento between @Inicio and @Fin)),0) DebeInfGsDlCero , " & _
            " isnull((select sum(d.ImporteD) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento <  @Desde) AND a.cotizacion1 <> 1  AND (a.fechaasiento between @Inicio and @Fin)), 0) as  DebeInfDl " & _
            " from plancuentas c" & _
            " where c.codempresa = @Empre  and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde  and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta " & _
            " and asentable = 1 " & _
            " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA  Order by Cuenta "

            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 999999999
            ' If(x, "") sends an empty string when an argument is Nothing; the values go as
            ' strings and SQL Server converts them when the prefix assigns them to its datetime
            ' and varchar variables.
            cmd.Parameters.AddWithValue("@pInicio", If(Inicio, ""))
            cmd.Parameters.AddWithValue("@pFin", If(Fin, ""))
            cmd.Parameters.AddWithValue("@pDesde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@pCuentaDesde", If(CodigoCuentaDesde, ""))
            cmd.Parameters.AddWithValue("@pCuentaHasta", If(CodigoCuentaHasta, ""))
            ' dar stays open until the outer Finally, and each pass of the loop below reads its
            ' current account.
            dar = cmd.ExecuteReader
            Try

                'Cargo el reporte con los datos de la empresa.
                fila = ds.Tables("Cabecera").NewRow
                fila("Campo1") = EmpDescripcion 'Nombre_Empresa
                ' Val returns 0 for an empty or non-numeric size, so the title size then defaults
                ' to 14.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14 'Tamano_Titulo_por_Defecto
                End If
                fila("Numero15") = Val(Tamano_Titulo)
                fila("Campo2") = Desde
                fila("Campo3") = Hasta
                Dim sqlEmpresa As String = ""
                sqlEmpresa = " SELECT 							                                 RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA,	         RTRIM(isnull(e.nomcontribuyente,   '')) 		AS NOMCONTRIBUYENTE,	" & _
                             " RTRIM(isnull(e.ruccontribuyente,   '')) 		AS RUCCONTRIBUYENTE, 	 RTRIM(isnull(e.nomrepresentante,   '')) 		AS NOMREPRESENTANTE, 	 RTRIM(isnull(e.rucrepresentante,   ''))		AS RUCREPRESENTANTE, 	" & _
                             " RTRIM(isnull(c.nomcontador,        '')) 		AS NOMCONTADOR,    	     RTRIM(isnull(c.ruccontador,        '')) 		AS RUCONTADOR,     	     RTRIM(isnull(c.formularionro,      '')) 		AS FORMULARIONRO,   	 RTRIM(isnull(c.nroorden2,          ''))    	AS NROORDEN,		     RTRIM(isnull(c.inicio,		     ''))	    AS INICIO,		         RTRIM(isnull(c.fin,		         ''))       AS FIN   			    " & _
                             " FROM empresa e, conparametro c                      			         WHERE e.codempresa =  c.codempresa               				         AND e.codempresa = " & EmpCodigo & "						            "
                ' Errors here are passed on once the reader is closed.
                Try
                    ' Runs on cnn2 because dar is already open on cnn; if several rows come back,
                    ' Campo4 keeps the last tax number read.
                    cmd2 = New SqlCommand(sqlEmpresa, cnn2)
                    cmd2.CommandTimeout = 600000000
                    dr = cmd2.ExecuteReader
                    Try
                        While dr.Read
                            fila("Campo4") = dr.Item("RUCCONTRIBUYENTE")
                        End While
                    Finally
                        dr.Close()
                    End Try
                Catch ex As Exception
                    Throw
                End Try

                ' Numero10 is an inverted flag: 1 when the header must be hidden, 0 when it is
                ' shown.
                If MostrarCabecera = False Then
                    fila("Numero10") = 1
                Else
                    fila("Numero10") = 0
                End If
                ds.Tables("Cabecera").Rows.Add(fila)


                ' Each pass handles one account: it builds the line query, derives the carried
                ' balance, adds one Detalle row per line, then may add placeholder rows.
                While dar.Read
                    ' Selects the current account's lines dated between Desde and Hasta and inside
                    ' Inicio..Fin. Comentario2 falls back to the largest non-empty comment of the
                    ' same entry. cotizacion3 averages cotizacion2 over the company's entries and
                    ' is cast to NUMERIC, which keeps no decimals; it is the fallback rate used
                    ' further down.
                    sql2 = sqlleer2 & "  select d.coddetasiento, a.numasiento, a.fechaasiento, rtrim(d.comentario) as Comentario, d.ImporteD, d.ImporteH, a.codmoneda, a.Cotizacion1, a.cotizacion2, " & _
                           "  isnull (((d.ImporteD * a.cotizacion1)),0) as ImporteDinforme, isnull(((d.ImporteH * a.cotizacion1)),0) as ImporteHinforme, " & _
                           " case D.COMENTARIO when '' then (SELECT MAX(DT.COMENTARIO) AS CODMENT FROM DETASIENTO DT WHERE DT.COMENTARIO <> ''  AND DT.CODASIENTO = D.CODASIENTO ) else D.COMENTARIO end as COMENTARIO2, " & _
                           " CAST (ISNULL ((select AVG (asie.cotizacion2) from detasiento d, plancuentas p, asientos asie " & _
                           " where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento and asie.codempresa = " & _
                           EmpCodigo & "  and asie.codempresa = " & EmpCodigo & " " & oOrden & " )," & _
                           "0)AS NUMERIC) as cotizacion3 " & _
                           " from detasiento d, asientos a" & _
                           " where a.codempresa = @empre" & _
                           " and a.codasiento = d.codasiento" & _
                           " AND d.codplancuenta = " & dar.Item("codPlanCuenta") & _
                           " " & _
                           " AND (a.fechaasiento between @Desde and @hasta)" & _
                           " AND (a.fechaasiento between @Inicio and @Fin)" & _
                           "      "

                    ' Each filter is added only when both bounds are non-zero; a single zero bound
                    ' leaves that dimension unfiltered.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                        sql2 = sql2 & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If
                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                        sql2 = sql2 & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If

                    ' ordenar 0 lists by entry number first; any other value lists by date first.
                    If ordenar = 0 Then
                        sql2 = sql2 & " order by a.numasiento, a.fechaasiento, d.comentario "
                    Else
                        sql2 = sql2 & " order by a.fechaasiento, a.numasiento,  d.comentario "
                    End If

                    ' The new command on cnn2 needs the same six parameters because sql2 starts
                    ' with the shared prefix.
                    cmd2 = New SqlCommand(sql2, cnn2)
                    cmd2.CommandTimeout = 999999999
                    cmd2.Parameters.AddWithValue("@pInicio", If(Inicio, ""))
                    cmd2.Parameters.AddWithValue("@pFin", If(Fin, ""))
                    cmd2.Parameters.AddWithValue("@pDesde", If(Desde, ""))
                    cmd2.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
                    cmd2.Parameters.AddWithValue("@pCuentaDesde", If(CodigoCuentaDesde, ""))
                    cmd2.Parameters.AddWithValue("@pCuentaHasta", If(CodigoCuentaHasta, ""))
                    ' dar2 is closed in the Finally below, before the next account's query reuses
                    ' cnn2.
                    dar2 = cmd2.ExecuteReader


                    transporte_sumas_debe = dar.Item("TransporteSumasDebe")
                    transporte_sumas_haber = dar.Item("TransporteSumasHaber")

                    Try
                        'PROCESO PARA llenar los datoa deldetalle
                        imported = "0"
                        importeh = "0"
                        debe_acum = 0
                        haber_acum = 0
                        CuadrarDebeInforme = 0
                        CuadrarHaberInforme = 0
                        ' This is the carried balance in the report currency. With a FactorCambio,
                        ' the rate-weighted sums are divided by it; for example, a
                        ' TransporteSumasDebeInf of "1500.0000" with a factor of 3 gives 500.
                        If FactorCambio <> 0 Then
                            CuadrarDebeInforme = Val(dar.Item("TransporteSumasDebeInf")) / CDec(FactorCambio)
                            CuadrarHaberInforme = Val(dar.Item("TransporteSumasHaberInf")) / CDec(FactorCambio)
                        Else

                            ' Without a factor, a report in the principal currency uses the
                            ' weighted sums directly; otherwise the three partition columns are
                            ' added.
                            If MonInforme = MonPrincipal Then
                                CuadrarDebeInforme = Val(dar.Item("TransporteSumasDebeInf"))
                                CuadrarHaberInforme = Val(dar.Item("TransporteSumasHaberInf"))
                            Else
                                ' The three columns split the lines by rate: cotizacion1 = 1 with
                                ' cotizacion2 > 1 is divided by the entry's own cotizacion2,
                                ' cotizacion1 = 1 with cotizacion2 <= 1 is divided by the period
                                ' average @cot, and cotizacion1 <> 1 is taken unconverted. Their
                                ' sum is the carried amount.
                                CuadrarDebeInforme = Val(dar.Item("DebeInfGsDl")) + Val(dar.Item("DebeInfGsDlCero")) + Val(dar.Item("DebeInfDl"))
                                CuadrarHaberInforme = Val(dar.Item("HaberInfGsDl")) + Val(dar.Item("HaberInfGsDlCero")) + Val(dar.Item("HaberInfDl"))
                            End If

                        End If

                        ' Reset per account so one account's carried balance does not carry into
                        ' the next.
                        tmh = 0
                        tmc = 0

                        While dar2.Read

                            ' Every line row repeats the account number and description and the
                            ' carried debit and credit in Numero7 and Numero8, computed the same
                            ' way as the Cuadrar values above.
                            fila = ds.Tables("Detalle").NewRow
                            fila("Campo1") = dar.Item("NumPlanCuenta")
                            fila("Campo2") = dar.Item("DesPlanCuenta")
                            'Asigno a las columnas del reporte
                            If FactorCambio <> 0 Then
                                fila("Numero7") = Val(dar.Item("TransporteSumasDebeInf")) / FactorCambio
                                fila("Numero8") = Val(dar.Item("TransporteSumasHaberInf")) / FactorCambio

                            Else
                                If MonInforme = MonPrincipal Then
                                    fila("Numero7") = Val(dar.Item("TransporteSumasDebeInf"))
                                    fila("Numero8") = Val(dar.Item("TransporteSumasHaberInf"))
                                Else
                                    fila("Numero7") = Val(dar.Item("DebeInfGsDl")) + Val(dar.Item("DebeInfGsDlCero")) + Val(dar.Item("DebeInfDl"))
                                    fila("Numero8") = Val(dar.Item("HaberInfGsDl")) + Val(dar.Item("HaberInfGsDlCero")) + Val(dar.Item("HaberInfDl"))
                                End If
                            End If


                            fila("Numero1") = dar2.Item("NumAsiento")
                            fila("Numero2") = dar2.Item("codDetAsiento")
                            fila("Numero1") = dar2.Item("NumAsiento")
                            fila("Numero2") = dar2.Item("codDetAsiento")
                            fila("Campo3") = dar2.Item("FechaAsiento")

                            ' Campo5 is a sortable year-month key. Str adds a leading space, so
                            ' the month is trimmed before its length is checked, and a one-digit
                            ' month such as 3 is written as "03" after the year.
                            If Len(Str(CDate(dar2.Item("FechaAsiento")).Month).Trim) = 1 Then
                                fila("Campo5") = CDate(dar2.Item("FechaAsiento")).Year & "0" & CDate(dar2.Item("FechaAsiento")).Month
                            Else
                                fila("Campo5") = CDate(dar2.Item("FechaAsiento")).Year & CDate(dar2.Item("FechaAsiento")).Month
                            End If

                            ' Campo6 is the month name from textomes, a slash and the year; Str
                            ' leaves a leading space before the year.
                            fila("Campo6") = textomes(CDate(dar2.Item("FechaAsiento"))) & " / " & Str(CDate(dar2.Item("FechaAsiento")).Year)
                            fila("Campo4") = dar2.Item("Comentario")

                            ' An empty line comment is replaced by Comentario2 from the query.
                            If dar2.Item("Comentario") = "" Then
                                fila("Campo4") = dar2.Item("Comentario2")
                            End If

                            ' With a FactorCambio, a line already in the report currency keeps its
                            ' stored amounts unless that currency is also MonSecundaria; every
                            ' other case divides the cotizacion1-weighted amounts by the factor.
                            If FactorCambio <> 0 Then
                                If MonInforme = dar2.Item("CODMONEDA") Then
                                    If MonSecundaria = dar2.Item("CODMONEDA") Then
                                        imported = dar2.Item("ImporteDinforme") / FactorCambio
                                        importeh = dar2.Item("ImporteHinforme") / FactorCambio
                                    Else
                                        imported = dar2.Item("ImporteD")
                                        importeh = dar2.Item("ImporteH")
                                    End If

                                Else
                                    imported = dar2.Item("ImporteDinforme") / FactorCambio
                                    importeh = dar2.Item("ImporteHinforme") / FactorCambio
                                End If
                            Else
                                'CALCULAR EL SALDO DEL DETALLE DE LA CUENTA
                                codmon = dar2.Item("CODMONEDA")
                                ' coti2 falls back to the average cotizacion3 when the entry's own
                                ' cotizacion2 is 0 or 1, and that rate is then used for the
                                ' division below.
                                coti2 = dar2.Item("COTIZACION2")
                                If coti2 = 0 Or coti2 = 1 Then
                                    coti2 = dar2.Item("cotizacion3")
                                End If
                                ' The same currency keeps the stored amounts, because the reader
                                ' matches "imported" to ImporteD without regard to case. The
                                ' secondary currency takes the cotizacion1-weighted amounts. Any
                                ' other currency divides those by coti2; for example, 7000 at rate
                                ' 7 gives 1000.
                                If MonInforme = codmon Then
                                    imported = Convert.ToDecimal(dar2.Item("imported"))
                                    importeh = Convert.ToDecimal(dar2.Item("importeh"))
                                Else
                                    If MonSecundaria = codmon Then
                                        imported = Convert.ToDecimal(dar2.Item("importedinforme"))
                                        importeh = Convert.ToDecimal(dar2.Item("importehinforme"))
                                    Else
                                        imported = Convert.ToDecimal(dar2.Item("importedinforme")) / coti2
                                        importeh = Convert.ToDecimal(dar2.Item("importehinforme")) / coti2
                                    End If

                                End If

                            End If

                            'Redondear el debe y haber del detalle
                            Dim Numero_saldo, Numero_saldo_haber As Double

                            ' Math.Round on a Double rounds half to even, so 2.5 becomes 2 when
                            ' Redondeo is 0; a Redondeo outside 0..15 throws. The rounded value is
                            ' stored back into the string variable.
                            Numero_saldo = CDbl(imported)
                            imported = Math.Round(Numero_saldo, Redondeo)

                            Numero_saldo_haber = CDbl(importeh)
                            importeh = Math.Round(Numero_saldo_haber, Redondeo)

                            Dim cuenta As String
                            Try
                                ' The class tests run in order and the first match jumps to salir.
                                ' Each test takes as many leading characters of the account number
                                ' as the prefix has and compares them numerically; for example,
                                ' Activo "1" and account 1010001 give 1 = 1. Substring throws when
                                ' a prefix is longer than the account number, and that error
                                ' reaches the Catch below.
                                cuenta = dar("NUMPLANCUENTA")

                                'Total de la cuenta
                                Orden = Val(cuenta.Substring(0, Len(Activo)))
                                If Orden = Val(Activo) Then
                                    tipo = 0

                                    ' For a debit-side class, the carried balance becomes net
                                    ' debit (500 debit and 200 credit give 300), and the running
                                    ' balance grows by debit minus credit.
                                    CuadrarDebeInforme = CuadrarDebeInforme - CuadrarHaberInforme

                                    debe_acum += Convert.ToDecimal(imported) - Convert.ToDecimal(importeh)
                                    fila("Numero11") = debe_acum - haber_acum

                                    GoTo salir
                                End If

                                Orden = Val(cuenta.Substring(0, Len(Pasivo)))
                                If Orden = Val(Pasivo) Then
                                    tipo = 1

                                    ' For a credit-side class, the carried balance becomes net
                                    ' credit and the running balance grows by credit minus debit;
                                    ' the result is shown in Numero12.
                                    CuadrarHaberInforme = CuadrarHaberInforme - CuadrarDebeInforme

                                    haber_acum += Convert.ToDecimal(importeh) - Convert.ToDecimal(imported)
                                    fila("Numero12") = haber_acum - debe_acum

                                    GoTo salir
                                End If

                                ' Patrimonio, Ingresos and Resultados follow the same credit-side
                                ' rule as Pasivo.
                                Orden = Val(cuenta.Substring(0, Len(Patrimonio)))
                                If Orden = Val(Patrimonio) Then
                                    CuadrarHaberInforme = CuadrarHaberInforme - CuadrarDebeInforme
                                    haber_acum += Convert.ToDecimal(importeh) - Convert.ToDecimal(imported)
                                    fila("Numero12") = haber_acum - debe_acum
                                    GoTo salir
                                End If

                                Orden = Val(cuenta.Substring(0, Len(Ingresos)))
                                If Orden = Val(Ingresos) Then
                                    CuadrarHaberInforme = CuadrarHaberInforme - CuadrarDebeInforme
                                    haber_acum += Convert.ToDecimal(importeh) - Convert.ToDecimal(imported)
                                    fila("Numero12") = haber_acum - debe_acum
                                    GoTo salir
                                End If

                                Orden = Val(cuenta.Substring(0, Len(Egresos)))
                                If Orden = Val(Egresos) Then
                                    ' Egresos accumulate on the debit side like Activo, but
                                    ' CuadrarDebeInforme stays gross, so tmc takes the gross
                                    ' carried debit for these accounts.
                                    me_hicieron = CuadrarDebeInforme - CuadrarHaberInforme
                                    debe_acum += Convert.ToDecimal(imported) - Convert.ToDecimal(importeh)
                                    fila("Numero11") = debe_acum - haber_acum

                                    GoTo salir
                                End If

                                ' An account starting with 5 that matched none of the earlier
                                ' prefixes is treated as debit-side, whatever the parameters hold.
                                Orden = Val(cuenta.Substring(0, 1))
                                If Orden = Val(5) Then
                                    me_hicieron = CuadrarDebeInforme - CuadrarHaberInforme
                                    debe_acum += Convert.ToDecimal(imported) - Convert.ToDecimal(importeh)
                                    fila("Numero11") = debe_acum - haber_acum

                                    GoTo salir
                                End If

                                Orden = Val(cuenta.Substring(0, Len(Resultados)))
                                If Orden = Val(Resultados) Then
                                    CuadrarHaberInforme = CuadrarHaberInforme - CuadrarDebeInforme

                                    haber_acum += Convert.ToDecimal(importeh) - Convert.ToDecimal(imported)
                                    fila("Numero12") = haber_acum - debe_acum

                                    GoTo salir
                                End If
                            Finally
                            End Try
' If no class matched, the accumulators and Numero11/12 stay unchanged for this line, and Orden
' holds the value from the last prefix tested.
salir:

                            'Redondear el debe y haber del acumulado
                            Numero_saldo = 0
                            Numero_saldo_haber = 0
                            ' The running balances are rounded after each line, so the next line
                            ' adds to the rounded value.
                            Numero_saldo = Convert.ToDouble(debe_acum)
                            debe_acum = Math.Round(Numero_saldo, Redondeo)

                            Numero_saldo_haber = Convert.ToDouble(haber_acum)
                            haber_acum = Math.Round(Numero_saldo_haber, Redondeo)

                            ' The Cuadrar values are non-zero only on an account's first line
                            ' because they are zeroed after each row; tmc and tmh therefore keep
                            ' the first line's carried balance for all later lines.
                            If CuadrarDebeInforme <> 0 Then
                                tmc = CuadrarDebeInforme
                            End If

                            If CuadrarHaberInforme <> 0 Then
                                tmh = CuadrarHaberInforme
                            End If

                            'Asigno a las columnas del reporte
                            If imported <> 0 Then
                                fila("Numero3") = Convert.ToDecimal(imported)
                            End If
                            If importeh <> 0 Then
                                fila("Numero4") = Convert.ToDecimal(importeh)
                            End If

                            ' When arrastre is 0, the carried balance is added to the running one,
                            ' so tmc 300 plus debe_acum 50 shows 350; any other value shows only
                            ' the movements in range. A zero running balance leaves the column
                            ' empty.
                            If debe_acum <> 0 Then
                                If arrastre = 0 Then
                                    fila("Numero5") = debe_acum + tmc
                                Else
                                    fila("Numero5") = debe_acum
                                End If
                            End If
                            If haber_acum <> 0 Then
                                If arrastre = 0 Then
                                    fila("Numero6") = haber_acum + tmh
                                Else
                                    fila("Numero6") = haber_acum
                                End If
                            End If

                            ' Orden holds the value from the last class test made for this line,
                            ' so these branches apply when that test was Activo or Pasivo. The
                            ' carried balance lands in Numero9 or Numero10 on the first line and
                            ' is 0 afterwards, and the other column is set to 0.
                            If Orden = Val(Activo) Then
                                fila("Numero9") = CuadrarDebeInforme

                                tsgv = me_hicieron
                                fila("numero10") = 0
                                tshgv = me_dieron
                            ElseIf Orden = Val(Pasivo) Then
                                fila("Numero10") = CuadrarHaberInforme

                                tshgv = me_dieron
                                fila("numero9") = 0
                            End If


                            ' Zeroing here makes the carried balance appear only on the account's
                            ' first line row.
                            CuadrarDebeInforme = 0
                            CuadrarHaberInforme = 0

                            me_hicieron = 0
                            me_dieron = 0

                            ds.Tables("Detalle").Rows.Add(fila)

                        End While


                    Catch ex As Exception
                        ' The error is shown and passed on. The Finally block still adds
                        ' placeholder rows and closes dar2.
                        MsgBox(ex.ToString)
                        Throw
                    Finally

                        Try
                            ' imported and importeh hold the last line's rounded amounts, or "0"
                            ' when the account had no lines. When both are zero and movements are
                            ' included, a row with only the account number and description is
                            ' added.
                            If Incluir_excluir_Movimientos = True Then

                                If imported = 0 And importeh = 0 Then
                                    fila = ds.Tables("Detalle").NewRow
                                    fila("Campo1") = dar.Item("NumPlanCuenta")
                                    fila("Campo2") = dar.Item("DesPlanCuenta")
                                    'asigno los campos restantes
                                    fila("Campo3") = ""
                                    fila("Campo4") = ""


                                    imported = 0
                                    importeh = 0

                                    ds.Tables("Detalle").Rows.Add(fila)

                                    ' Exit Try skips the balance check below, so an account gets
                                    ' at most one placeholder row.
                                    Exit Try
                                End If

                            End If

                            ' When both options are set, an account whose running balances end at
                            ' zero also gets a placeholder row.
                            If Incluir_excluir_Cuentas = True And Incluir_excluir_Movimientos = True Then
                                If debe_acum = 0 And haber_acum = 0 Then
                                    fila = ds.Tables("Detalle").NewRow
                                    fila("Campo1") = dar.Item("NumPlanCuenta")
                                    fila("Campo2") = dar.Item("DesPlanCuenta")
                                    'asigno los campos restantes
                                    fila("Campo3") = ""
                                    fila("Campo4") = ""

                                    debe_acum = 0
                                    haber_acum = 0

                                    ds.Tables("Detalle").Rows.Add(fila)
                                End If
                            End If
                        Finally
                        End Try

                        ' Closing dar2 frees cnn2 for the next account's query.
                        dar2.Close()

                    End Try

                End While
            Finally
                ' Closing dar ends the account reader; cnn is closed here and again in the outer
                ' Finally, and a second Close on a closed SqlConnection has no effect.
                dar.Close()
                cnn.Close()
                ABD.Cerrar(cnn)
            End Try
        Finally
            ' Both connections are closed whether or not the queries succeed.
            cnn2.Close()
            cnn.Close()
        End Try


        ' The returned DataSet is the same ds object assigned at the start, so the next call
        ' disposes and replaces it.
        Return ds

    End Function

End Class
