' Builds two accounting reports as DataSets whose Cabecera and Detalle tables come from an XML
' file. The first is a general ledger per posting account, with transport sums, running balances
' and converted amounts. The second is a line-by-line listing of journal entries, filtered by
' entry number, entry date or recording date. Each method rebuilds ds, opens its connections, runs
' a parameterised T-SQL query and copies the reader rows into Detalle, converting every amount
' through CalculoMoneda with the entry's own currency and rates. The ledger keeps an outer reader
' of accounts open on one connection while it opens a movements reader for each account on a
' second connection. ds, cnn, cmd, dar and sql are not locals, so two calls must not overlap.
Imports funciones.Aritmetica
Imports Sentencias
Imports System.Data.SqlClient
Imports sentAdecuacion.Adecuacion
Imports TxtMoneda.Convertir


Partial Public Class Informes

#Region "Informes del RALRELIX"

    ''* Informe Libro Mayor del RALRELIX *
    Public Function InfLibroMayorRALRELIX(ByVal Direccion As String, _
                                ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                                ByVal SucCodigo As Long, ByVal SucDescripcion As String, _
                                ByVal Desde As String, ByVal Hasta As String, _
                                ByVal Activo As String, ByVal Pasivo As String, _
                                ByVal Ingresos As String, ByVal Egresos As String, _
                                ByVal Resultados As String, ByVal Patrimonio As String, _
                                ByVal Futuro1 As String, ByVal Futuro2 As String, _
                                ByVal CodigoCuentaDesde As String, ByVal CodigoCuentaHasta As String, _
                                ByVal Inicio As String, ByVal Fin As String, _
                                ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, _
                                ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
                                ByVal Tamano_Titulo As String, _
                                Optional ByVal Incluir_excluir_Cuentas As Boolean = True, _
                                Optional ByVal Incluir_excluir_Movimientos As Boolean = True, _
                                Optional ByVal MostrarCabecera As Boolean = True, _
                                Optional ByVal Moneda_del_informe As Integer = 0, _
                                Optional ByVal Moneda_Principal As Integer = 0, _
                                Optional ByVal Moneda_Secundaria As Integer = 0, _
                                Optional ByVal Redondear As Integer = 0, _
                                Optional ByVal TipoDePlan As String = "BID") As DataSet

        ' Produces the ledger. It writes one header row, then for each posting account in the
        ' padded code range one Detalle row per movement between Desde and Hasta. Each row carries
        ' the account's transport sums, the movement amounts, a running balance and, on the first
        ' movement only, the transport balance. Accounts whose number begins with Activo or
        ' Egresos are balanced on the debit side; those matching Pasivo, Patrimonio, Ingresos or
        ' Resultados are balanced on the credit side. Inicio and Fin bound the period that every
        ' sum and movement must also fall in.
        Dim AntCuenta As String
        ' ImporteDebe and ImporteHaber are strings. They receive the reader's decimals, are turned
        ' back with Convert.ToDecimal, and are compared with 0 by implicit conversion.
        Dim ImporteDebe As String
        Dim ImporteHaber As String
        ' Running in-range totals for the current account, reset to zero before each account's
        ' movements are read.
        Dim AcumuladoImporteDebe As Decimal
        Dim AcumuladoImporteHaber As Decimal
        ' Transport sums for the current account. They are zeroed after its first movement row, so
        ' the transport balance is printed only once per account.
        Dim timporteDebe As Decimal
        Dim timporteHaber As Decimal

        ' The DataSet is rebuilt on every call from the file at Direccion. That file must supply
        ' the Cabecera and Detalle tables and every Campo and Numero column written below.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)

        Dim wOrden As Long

        Dim Debe As Decimal
        Dim Haber As Decimal
        Dim SaldoDebe As Decimal
        Dim SaldoHaber As Decimal

        ' Two connections are needed. The accounts reader stays open on cnn while each account's
        ' movements are read on cnn2, and a SqlConnection serves only one open reader at a time
        ' unless multiple active result sets are enabled.
        Dim ser As BD.ABD
        ser = New BD.ABD
        cnn = ser.Abrir()
        ' From here on, ser is the object that opened cnn2; the later Cerrar call goes through it.
        ser = New BD.ABD
        cnn2 = ser.Abrir()

        Dim CODMONEDA As Integer
        'Variables para las Conversiones de Moneda:'
        Dim Cotizacion_Informe_1 As Decimal
        Dim Cotizacion_Informe_2 As Decimal
        '------------------------------------------
        Dim x As Integer
        Dim d As Integer
        Dim RpN, Vacio As String
        Dim FechaAsiento As Date

        Try
            ' Account codes are right-padded with zeros to 13 characters so they compare as text
            ' with the padded Cuenta built in SQL. For a 5-character code the loop runs from 5 to
            ' 12, adding 8 zeros. A 13-character code gets none, an empty or Nothing code becomes
            ' 13 zeros, and codes of 14 or more characters are left as they are.
            If Len(CodigoCuentaDesde) < 14 Then
                For d = Len(CodigoCuentaDesde) To 12
                    CodigoCuentaDesde = CodigoCuentaDesde & "0"
                Next
            End If
            If Len(CodigoCuentaHasta) < 14 Then
                For x = Len(CodigoCuentaHasta) To 12
                    CodigoCuentaHasta = CodigoCuentaHasta & "0"
                Next
            End If
            ' This shared T-SQL prefix goes in front of the account query and every movement
            ' query. It declares the variables those queries use and loads them from the command
            ' parameters, except @Empre, which takes EmpCodigo as a number written into the text.
            RpN = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf & _
     " @Inicio datetime, @Fin datetime, " & vbCrLf & _
     " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf & _
     " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9) " & vbCrLf & _
     " set @Empre 		= " & EmpCodigo & " " & vbCrLf & _
     " set @Inicio		= @pInicio " & vbCrLf & _
     " set @Fin		    = @pFin " & vbCrLf & _
     " set @Desde		= @pDesde " & vbCrLf & _
     " set @Hasta		= @pHasta " & vbCrLf & _
     " set @CuentaDesde	= @pCuentaDesde " & vbCrLf & _
     " set @CuentaHasta	= @pCuentaHasta " & vbCrLf & _
     " "

            ' Adds the six parameters that RpN reads, so every command built on RpN must pass
            ' through this before it executes. A Nothing argument is sent as an empty string,
            ' which SQL Server turns into its base datetime rather than NULL.
            Dim AgregarParametros As Action(Of SqlCommand) = _
                Sub(Comando As SqlCommand)
                    Comando.Parameters.AddWithValue("@pInicio", If(Inicio, ""))
                    Comando.Parameters.AddWithValue("@pFin", If(Fin, ""))
                    Comando.Parameters.AddWithValue("@pDesde", If(Desde, ""))
                    Comando.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
                    Comando.Parameters.AddWithValue("@pCuentaDesde", If(CodigoCuentaDesde, ""))
                    Comando.Parameters.AddWithValue("@pCuentaHasta", If(CodigoCuentaHasta, ""))
                End Sub

            ' Cuenta pads numplancuenta to 13 characters only for lengths 1, 3, 5, 7 and 10 (e.g.
            ' a 5-digit number plus 8 zeros). Any other length yields NULL, which fails both range
            ' tests, so that account is never listed. Only posting accounts (asentable = 1) are
            ' returned, ordered by the padded code. The transport sums cover entries dated strictly
            ' before @Desde that also fall inside the @Inicio..@Fin period.
            sql = RpN & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf & _
         " select c.codplancuenta,(c.NUMPLANCUENTA) AS NUMPLANCUENTA, (c.SUBCUENTA) AS SUBCUENTA,ISNULL(rtrim(c.Desplancuenta), '') as Desplancuenta, ISNULL(rtrim(c.DESSUBCUENTA), '') as DESSUBCUENTA,    " & vbCrLf & _
         " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta, " & vbCrLf & _
         " isnull((select sum(d.ImporteD) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento < @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasDebe,  " & vbCrLf & _
         " isnull((select sum(d.ImporteH) from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = c.codplancuenta AND (a.fechaasiento < @Desde) AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasHaber " & vbCrLf & _
         " from plancuentas c where c.codempresa = @Empre  " & vbCrLf & _
         " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde  " & vbCrLf & _
         " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta  " & vbCrLf & _
         " and asentable = 1  " & vbCrLf & _
         " group by c.codplancuenta, c.NUMPLANCUENTA, c.SUBCUENTA,c.Desplancuenta, c.DESSUBCUENTA  " & vbCrLf & _
         " Order by Cuenta "


            ''* Mostrar Cuentas del RALRELIX *''
            cmd = New SqlCommand(sql, cnn)
            ' dar stays open on cnn for the whole account loop below and is closed only in the
            ' outer Finally.
            AgregarParametros(cmd)
            dar = cmd.ExecuteReader()
            Try
                ''''*****' CABECERA PARA EL REPORTE *'''''

                Dim rowCabecera As DataRow
                Dim rowDetalle As DataRow
                ' A single header row is built; it is added to Cabecera only after the company
                ' lookup and the display flag are set.
                rowCabecera = ds.Tables("Cabecera").NewRow()
                rowCabecera("Campo1") = EmpDescripcion
                ' A title size that Val reads as 0, such as empty or non-numeric text, falls back
                ' to 14.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                rowCabecera("Numero15") = Val(Tamano_Titulo) ' Tamano de Letra del Titulo del Informe.
                ' Campo2 and Campo3 carry the Desde and Hasta text exactly as received.
                rowCabecera("Campo2") = Desde
                rowCabecera("Campo3") = Hasta

                '''' incorporado para tomar datos del Contador y Contribuyente
                Dim sql2 As String
                sql2 = ""


                ' From this company row only RUCCONTRIBUYENTE is used, and it goes to Campo4. If
                ' several conparametro rows match the company, the last one read wins; if none
                ' match, Campo4 is left unset.
                sql2 = " SELECT 							                                " & vbCrLf & _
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

                ' Any failure in this lookup is caught and ignored, so the report is still built
                ' without Campo4.
                Try
                    cmd2 = New SqlCommand(sql2, cnn2)
                    Dim dr As SqlDataReader = cmd2.ExecuteReader
                    Try
                        While dr.Read
                            rowCabecera("Campo4") = dr("RUCCONTRIBUYENTE")

                        End While
                        ' The reader must be closed here because cnn2 is reused for the movement
                        ' queries below.
                        dr.Close()
                    Catch ex As Exception

                    End Try
                Catch ex As Exception

                End Try

                ' fin de lo incorporado
                If MostrarCabecera = False Then
                    ' Numero10 on the header is a flag: 1 when the header is to be hidden, 0 when
                    ' it is shown.
                    rowCabecera("Numero10") = 1
                Else
                    rowCabecera("Numero10") = 0
                End If
                ds.Tables("Cabecera").Rows.Add(rowCabecera)

                ' One pass per account returned by the account query, in padded code order.
                Do While dar.Read()
                    'Asignar a una variable el acumulado de debe y haber
                    'que iran cambiando de acuerdo al cambio de cuenta
                    Dim Fechas As String

                    'Encontrar los Asientos y el detalle de esas cuentas
                    Fechas = RpN & _
                               "  select d.coddetasiento, a.numasiento, a.fechaasiento, rtrim(d.comentario) as Comentario, d.ImporteD, d.ImporteH, a.codmoneda, a.Cotizacion1, a.cotizacion2, " & vbCrLf & _
                               "  str ((d.ImporteD * a.cotizacion1),12,0) as ImporteDinforme, str ((d.ImporteH * a.cotizacion1),12,0) as ImporteHinforme " & vbCrLf & _
                               " from detasiento d, asientos a where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = " & dar("codPlanCuenta") & " " & vbCrLf & _
                               " AND (a.fechaasiento between @Desde and @hasta) AND (a.fechaasiento between @Inicio and @Fin)      "
                    ' The movement query for this account repeats the RpN prefix, embeds
                    ' codPlanCuenta as a number, and keeps only entries inside both Desde..Hasta
                    ' and Inicio..Fin. The cost-centre filter applies only when both bounds are
                    ' non-zero; with either bound at 0, all centres are included.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                        Fechas = Fechas & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If
                    ' The branch range follows the same rule: both bounds must be non-zero for the
                    ' filter to be added.
                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                        Fechas = Fechas & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If
                    ' Movements come in entry-number order, then date, then comment, and the
                    ' running balance accumulates in that same order.
                    Fechas = Fechas & " order by a.numasiento, a.fechaasiento, d.comentario "

                    ' This runs on cnn2 because dar still holds cnn. dar2 must be closed before
                    ' the next account's query is executed.
                    cmd2 = New SqlCommand(Fechas, cnn2)
                    AgregarParametros(cmd2)
                    dar2 = cmd2.ExecuteReader

                    'Transportes --- para rango
                    timporteDebe = dar.Item("TransporteSumasDebe")
                    timporteHaber = dar.Item("TransporteSumasHaber")
                    Try
                        ' All per-account figures start from zero here. ImporteDebe and
                        ' ImporteHaber become "0", so if no movement is read, the check in the
                        ' Finally block sees zero amounts.
                        ImporteDebe = 0
                        ImporteHaber = 0
                        AcumuladoImporteDebe = 0
                        AcumuladoImporteHaber = 0
                        timporteDebe = 0
                        timporteHaber = 0
                        timporteDebe = dar.Item("TransporteSumasDebe")
                        timporteHaber = dar.Item("TransporteSumasHaber")

                        ' Each movement row of the current account becomes one Detalle row.
                        Do While dar2.Read()

                            rowDetalle = ds.Tables("Detalle").NewRow()
                            ' With the default plan type BID, rows show the plan number and its
                            ' description; any other value shows the subaccount number and
                            ' description.
                            If TipoDePlan = "BID" Then
                                rowDetalle("Campo1") = dar("NumPlanCuenta")
                                rowDetalle("Campo2") = dar("DesPlanCuenta")
                            Else
                                rowDetalle("Campo1") = dar("SUBCUENTA")
                                rowDetalle("Campo2") = dar("DESSUBCUENTA")
                            End If
                            'Insertar el Saldo Debe y Haber a las correspondientes Cuentas
                            rowDetalle("Numero7") = dar.Item("TransporteSumasDebe")
                            ' Numero7 and Numero8 carry the raw transport sums on every row,
                            ' without passing through CalculoMoneda.
                            rowDetalle("Numero8") = dar.Item("TransporteSumasHaber")
                            rowDetalle("Numero1") = dar2("NumAsiento")
                            rowDetalle("Numero2") = dar2("codDetAsiento")
                            rowDetalle("Numero1") = dar2("NumAsiento")
                            rowDetalle("Numero2") = dar2("codDetAsiento")
                            rowDetalle("Campo3") = dar2("FechaAsiento")
                            rowDetalle("Campo4") = dar2("Comentario")


                            'Importe de la cuenta
                            ImporteDebe = dar2("ImporteD")
                            ImporteHaber = dar2("ImporteH")
                            'Para el Control de Conversion de Monedas: 
                            CODMONEDA = dar2.Item("CODMONEDA")
                            ' The currency code and both rates come from the entry header, so each
                            ' movement is converted with its own entry's rates.
                            Cotizacion_Informe_1 = dar2("Cotizacion1")
                            Cotizacion_Informe_2 = dar2("Cotizacion2")
                            '------------------------------------------
                            Try
                                'Reasignar el importe de Debe y haber dependiendo si es de Ingresos/Costos o de Activo/Pasivo:'
                                AntCuenta = dar("NUMPLANCUENTA")
                                '----ACTIVO----'
                                Orden = Val(AntCuenta.Substring(0, Len(Activo)))
                                ' The leading digits of the account number are compared with each
                                ' prefix parameter in a fixed order, and the first match wins
                                ' through Exit Try. For Activo = "1" and account "10101",
                                ' Substring(0, 1) is "1" and Val gives 1, so the account is
                                ' treated as debit-side. An empty prefix gives Val 0 on both sides
                                ' and matches every account. A prefix longer than the account
                                ' number makes Substring throw, which ends the report with the
                                ' error passed to the caller.
                                If Orden = Val(Activo) Then
                                    ' Debit-side example: transport debe 500 and haber 200 give
                                    ' SaldoDebe 300. A movement of debe 100 and then one of haber
                                    ' 40 make AcumuladoImporteDebe 100 and then 60, so Numero11
                                    ' shows 100 and then 60 after conversion. The transport amount
                                    ' is not part of this running figure.
                                    SaldoDebe = timporteDebe - timporteHaber
                                    AcumuladoImporteDebe = AcumuladoImporteDebe + (Convert.ToDecimal(ImporteDebe) - Convert.ToDecimal(ImporteHaber))
                                    Debe = AcumuladoImporteDebe - AcumuladoImporteHaber
                                    rowDetalle("Numero11") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, Debe, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                    Exit Try
                                End If
                                '----PASIVO----'
                                Orden = Val(AntCuenta.Substring(0, Len(Pasivo)))
                                If Orden = Val(Pasivo) Then
                                    ' Credit-side accounts mirror the debit rule: haber minus debe
                                    ' builds AcumuladoImporteHaber, and the running balance goes
                                    ' to Numero12.
                                    SaldoHaber = timporteHaber - timporteDebe
                                    AcumuladoImporteHaber = AcumuladoImporteHaber + (Convert.ToDecimal(ImporteHaber) - Convert.ToDecimal(ImporteDebe))
                                    Haber = AcumuladoImporteHaber - AcumuladoImporteDebe
                                    rowDetalle("Numero12") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, Haber, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                    Exit Try
                                End If
                                '----PATRIMONIO----'
                                Orden = Val(AntCuenta.Substring(0, Len(Patrimonio)))
                                ' Patrimonio is balanced on the credit side, the same way as
                                ' Pasivo.
                                If Orden = Val(Patrimonio) Then
                                    SaldoHaber = timporteHaber - timporteDebe
                                    AcumuladoImporteHaber = AcumuladoImporteHaber + (Convert.ToDecimal(ImporteHaber) - Convert.ToDecimal(ImporteDebe))
                                    Haber = AcumuladoImporteHaber - AcumuladoImporteDebe
                                    rowDetalle("Numero12") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, Haber, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                    Exit Try
                                End If
                                '----INGRESOS----'
                                Orden = Val(AntCuenta.Substring(0, Len(Ingresos)))
                                ' Ingresos also uses the credit side and writes Numero12.
                                If Orden = Val(Ingresos) Then
                                    SaldoHaber = timporteHaber - timporteDebe
                                    AcumuladoImporteHaber = AcumuladoImporteHaber + (Convert.ToDecimal(ImporteHaber) - Convert.ToDecimal(ImporteDebe))
                                    Haber = AcumuladoImporteHaber - AcumuladoImporteDebe
                                    rowDetalle("Numero12") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, Haber, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                    Exit Try
                                End If
                                '----EGRESOS----'
                                Orden = Val(AntCuenta.Substring(0, Len(Egresos)))
                                ' Egresos uses the debit side, like Activo, and writes Numero11.
                                If Orden = Val(Egresos) Then
                                    SaldoDebe = timporteDebe - timporteHaber
                                    AcumuladoImporteDebe = AcumuladoImporteDebe + (Convert.ToDecimal(ImporteDebe) - Convert.ToDecimal(ImporteHaber))
                                    Debe = AcumuladoImporteDebe - AcumuladoImporteHaber
                                    rowDetalle("Numero11") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, Debe, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                    Exit Try
                                End If
                                '----RESULTADOS----'
                                Orden = Val(AntCuenta.Substring(0, Len(Resultados)))
                                ' Resultados uses the credit side. An account that matches none of
                                ' the six prefixes gets no running balance and no transport
                                ' balance on its rows.
                                If Orden = Val(Resultados) Then
                                    SaldoHaber = timporteHaber - timporteDebe
                                    AcumuladoImporteHaber = AcumuladoImporteHaber + (Convert.ToDecimal(ImporteHaber) - Convert.ToDecimal(ImporteDebe))
                                    Haber = AcumuladoImporteHaber - AcumuladoImporteDebe
                                    rowDetalle("Numero12") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, Haber, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                    Exit Try
                                End If
                            Finally

                            End Try

                            ' Amounts are written only when non-zero, so zero cells keep whatever
                            ' NewRow gave them. Numero3 and Numero4 hold this movement's debit and
                            ' credit; Numero5 and Numero6 hold the account's accumulated totals so
                            ' far. Each is converted with the entry's currency and rates.
                            If ImporteDebe <> 0 Then
                                rowDetalle("Numero3") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, ImporteDebe, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                            End If
                            If ImporteHaber <> 0 Then
                                rowDetalle("Numero4") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, ImporteHaber, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                            End If
                            If AcumuladoImporteDebe <> 0 Then
                                rowDetalle("Numero5") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, AcumuladoImporteDebe, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                            End If
                            If AcumuladoImporteHaber <> 0 Then
                                rowDetalle("Numero6") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, AcumuladoImporteHaber, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                            End If
                            ' Numero9 and Numero10 hold the transport balance. Only the matching
                            ' branch sets SaldoDebe or SaldoHaber, so at most one of the two is
                            ' filled.
                            If SaldoDebe <> 0 Then
                                rowDetalle("Numero9") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, SaldoDebe, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                Debe = SaldoDebe
                            End If
                            If SaldoHaber <> 0 Then
                                rowDetalle("Numero10") = CalculoMoneda(Moneda_del_informe, Cotizacion_Informe_1, Cotizacion_Informe_2, SaldoHaber, CODMONEDA, Redondear, Moneda_Principal, Moneda_Secundaria)
                                Haber = SaldoHaber
                            End If

                            ' Zeroing the transport after the first movement makes later rows
                            ' compute a saldo of 0. As a result, Numero9 or Numero10 appears only
                            ' on the account's first movement row.
                            timporteDebe = Nothing : timporteHaber = Nothing
                            SaldoDebe = Nothing : SaldoHaber = Nothing

                            ds.Tables("Detalle").Rows.Add(rowDetalle)
                        Loop

                    Catch ex As Exception
                        ' The error is passed on unchanged; the Finally below still runs and
                        ' closes dar2.
                        Throw

                    Finally
                        ''''''''''''''/* Para visualizar todas las cuentas y no solo los */''''''''''''''''''
                        ''''''''''''''/* ////////////// movimientos involucrados ///////////// */''''''''''''''''''
                        ''''''''''''''/****/  Si se marca el CheckBox'Mostrar cuentas con saldo 0'   /****/''''''''''''''''''

                        Try
                            ' Todos las Cuentas con y sin movimientos/////////////////////////////////
                            '''''''''''''''******'Incluir cuentas sin movimientos *''''''''''''''
                            If Incluir_excluir_Movimientos = True Then '-----Para que me muestra los saldos 0 de las cuentas que no se han rebajado
                                '''**** Using Accounts/UFOs Without Transactions ****'''
                                If ImporteDebe = 0 And ImporteHaber = 0 Then
                                    'Detalle de las cuentas s/ mov.
                                    rowDetalle = ds.Tables("Detalle").NewRow()
                                    ' This is reached when movements are included and the last
                                    ' amounts read are both zero. That is the case for an account
                                    ' with no movements, since both were reset to "0", and also
                                    ' when the account's last movement had zero on both sides. The
                                    ' placeholder row uses the plan number and description
                                    ' whatever TipoDePlan is, with an empty date and comment. Exit
                                    ' Try then skips the second check.
                                    rowDetalle("Campo1") = dar("NumPlanCuenta")
                                    rowDetalle("Campo2") = dar("DesPlanCuenta")
                                    rowDetalle("Campo3") = ""
                                    rowDetalle("Campo4") = ""
                                    'Emulation of Movements with 0 amount
                                    ImporteDebe = 0
                                    ImporteHaber = 0
                                    ds.Tables("Detalle").Rows.Add(rowDetalle)
                                    Exit Try
                                End If
                            End If
                            ''''''----Se marca o setea el'Incluir cuentas s/ movimientos'
                            If Incluir_excluir_Cuentas = True And Incluir_excluir_Movimientos = True Then
                                ' This second placeholder is added only when both flags are set,
                                ' the account's accumulated totals are zero and its movement query
                                ' returned no rows.
                                If AcumuladoImporteDebe = 0 And AcumuladoImporteHaber = 0 And Not dar2.HasRows Then
                                    'Detalle de las cuentas s/ mov.
                                    rowDetalle = ds.Tables("Detalle").NewRow()
                                    rowDetalle("Campo1") = dar("NumPlanCuenta")
                                    rowDetalle("Campo2") = dar("DesPlanCuenta")
                                    rowDetalle("Campo3") = ""
                                    rowDetalle("Campo4") = ""

                                    '''*** Using Accounts/UFOs Without Transactions ****'''
                                    'Emulation of Movements with 0 amount
                                    AcumuladoImporteDebe = 0
                                    AcumuladoImporteHaber = 0
                                    ds.Tables("Detalle").Rows.Add(rowDetalle)
                                End If
                            End If

                        Finally

                        End Try

                        ' Closing dar2 frees cnn2 for the next account's movement query.
                        dar2.Close()

                    End Try

                Loop

            Finally
                ' Closes the accounts reader and cnn once every account has been processed or an
                ' error has stopped the loop.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ' Both connections are closed on every exit path. Errors are not caught at this level,
            ' so they reach the caller, which then receives no DataSet.
            cnn.Close()
            cnn2.Close()
        End Try
        ' The returned object is ds itself, which the next call of either report disposes and
        ' replaces.
        Return ds
    End Function


    ''* Informe Control de Asientos del RALRELIX *
    Public Function InfControlDeAsientosRALRELIX(ByVal Direccion As String, _
                                             ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                                             ByVal SucCodigo As Long, ByVal SucDescripcion As String, _
                                             ByVal Criterio As Short, _
                                             ByVal Desde As String, ByVal Hasta As String, _
                                             ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, _
                                             ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
                                             ByVal Tamano_Titulo As String, Optional ByVal Desde_Fecha As String = "", _
                                             Optional ByVal Hasta_Fecha As String = "", Optional ByVal Moneda_del_informe As Integer = 0, _
                                             Optional ByVal Moneda_Principal As Integer = 0, Optional ByVal Moneda_Secundaria As Integer = 0, _
                                             Optional ByVal Redondear As Integer = 0, Optional ByVal TipoDePlan As String = "BID") As DataSet


        'Limpieza del DataSet
        ds.Dispose()
        ' Lists journal entry lines for the company, one Detalle row per line, with date, entry
        ' number, line code, account, comment, and debit and credit converted through
        ' CalculoMoneda. Criterio chooses the filter and the sort: 1 by entry number, 2 by entry
        ' date, 3 by recording date. Like the ledger, this method rebuilds ds from the file at
        ' Direccion.
        ds = New DataSet
        ds.ReadXml(Direccion)

        'Cabecera
        Dim i As Long = 0
        Dim rowCabecera As DataRow
        Dim rowDetalle As DataRow
        ' The Do...Loop Until i > 0 runs its body exactly once, because i becomes 1 after the
        ' first pass, so a single header row is added.
        Do
            rowCabecera = ds.Tables("Cabecera").NewRow()
            rowCabecera("EmpCodigo") = EmpCodigo
            rowCabecera("EmpDescripcion") = EmpDescripcion
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
            rowCabecera("Numero15") = Val(Tamano_Titulo) 'Tamano letra Titulo
            rowCabecera("SucCodigo") = SucCodigo
            rowCabecera("SucDescripcion") = SucDescripcion
            ' A Criterio other than 1, 2 or 3 leaves the header's Criterio column unset.
            Select Case Criterio
                Case 1 : rowCabecera("Criterio") = "Nro. de Asiento"
                Case 2 : rowCabecera("Criterio") = "Fecha de Asiento"
                Case 3 : rowCabecera("Criterio") = "Fecha de Grabación"
            End Select
            rowCabecera("Desde") = Desde
            rowCabecera("Hasta") = Hasta
            ds.Tables("Cabecera").Rows.Add(rowCabecera)
            i = i + 1
        Loop Until i > 0 ''i = 1:1 vez, i = 0:ninguna vez.

        Dim Moneda As Integer
        Dim Cotizacion1 As Decimal
        Dim Cotizacion2 As Decimal
        Dim Importe As Decimal
        Dim Aux As Integer
        Dim j As Long = 0
        ' ser is not created in this method, so it must already refer to an object when this line
        ' runs.
        cnn = ser.Abrir()
        sql = ""
        ' The entry date comes back as dd/mm/yyyy text (style 103), so the Fecha column receives a
        ' string. EmpCodigo is written into the text as a number, while the range bounds are sent
        ' as parameters.
        sql = "SELECT CONVERT(char(10), ASIE.FECHAASIENTO, 103) AS FECHAASIENTO, d.codasiento, asie.numasiento, d.coddetasiento, p.numplancuenta, p.subcuenta, isnull(RTRIM(p.dessubcuenta), '') as DESSUBCUENTA, " & vbCrLf & _
         "rtrim(p.desplancuenta) as desplancuenta, " & vbCrLf & _
         "rtrim(d.comentario) as comentario, d.imported, d.importeh, ASIE.CODMONEDA, ASIE.COTIZACION1, ASIE.COTIZACION2  " & vbCrLf & _
         "from detasiento d, plancuentas p, asientos asie " & vbCrLf & _
         "where p.codplancuenta = d.codplancuenta and d.codasiento = asie.codasiento  " & _
         "and asie.codempresa = " & EmpCodigo & " "
        ' With any Criterio other than 1, 2 or 3, no range filter is added and every entry line of
        ' the company is listed. Those rows also have no ORDER BY, since the sort below is chosen
        ' by the same cases.
        Select Case Criterio
            ' Criterio 1 also filters by Desde_Fecha..Hasta_Fecha; a bound left empty, as with
            ' the defaults, is not applied.
            ' @pDesde and @pHasta must be numeric text here to compare with
            ' NUMASIENTO.
            Case 1 : sql = sql & "  AND ASIE.NUMASIENTO BETWEEN @pDesde AND @pHasta " : sql = sql & " AND (@pDesdeFecha = '' OR CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) >= (CAST(@pDesdeFecha AS DATETIME))) AND (@pHastaFecha = '' OR CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) <= (CAST(@pHastaFecha AS DATETIME)))"
            ' Criterio 2 compares entry dates with @pDesde and @pHasta cast to DATETIME, so both
            ' must be text SQL Server can cast to a date. BETWEEN includes both ends.
            Case 2 : sql = sql & " AND CONVERT(DATETIME, ASIE.FECHAASIENTO, 103) BETWEEN (CAST(@pDesde AS DATETIME)) AND (CAST(@pHasta AS DATETIME))"
            ' FECGRA is cut to its date by formatting it as dd/mm/yyyy and casting back, so any
            ' time on the Hasta day still falls in range. That text is read back with the same
            ' style 103.
            Case 3 : sql = sql & " AND (CONVERT(DATETIME, CONVERT(char(10), ASIE.FECGRA, 103), 103)) BETWEEN (CAST(@pDesde AS DATETIME)) AND (CAST(@pHasta AS DATETIME))"
        End Select
        ' Cost-centre and branch filters are added only when both of their bounds are non-zero, as
        ' in the ledger.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql = sql & " AND asie.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql & " AND asie.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If
        Select Case Criterio
            ' Each order ends with coddetasiento, so the lines of one entry stay together in
            ' coddetasiento order.
            Case 1 : sql = sql & "  ORDER BY asie.numasiento, CONVERT(DATETIME, asie.fechaasiento, 103), d.coddetasiento"
            Case 2 : sql = sql & "  ORDER BY CONVERT(DATETIME, asie.fechaasiento, 103), asie.numasiento, d.coddetasiento"
            ' Recording dates are sorted as yyyymmdd text (style 112), which orders them by day.
            ' Lines from the same day then follow entry number and line code.
            Case 3 : sql = sql & "  ORDER BY CONVERT(char(8), ASIE.FECGRA, 112), asie.numasiento, d.coddetasiento"
        End Select
        Try
            cmd = New SqlCommand(sql, cnn)
            ' All four parameters are added whatever the Criterio, and the query text uses only
            ' those its branch needs. A Nothing argument is sent as an empty string.
            cmd.Parameters.AddWithValue("@pDesde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
            cmd.Parameters.AddWithValue("@pDesdeFecha", If(Desde_Fecha, ""))
            cmd.Parameters.AddWithValue("@pHastaFecha", If(Hasta_Fecha, ""))
            dar = cmd.ExecuteReader()
            Try
                Try
                    j = 0
                    'Asignacion al rowDetalle de los valores de sql
                    Do While dar.Read
                        ' One Detalle row is filled for each entry line read.
                        rowDetalle = ds.Tables("Detalle").NewRow()

                        rowDetalle("Fecha") = dar("fechaasiento")
                        rowDetalle("NroAsiento") = dar("numasiento")
                        rowDetalle("Linea") = dar("coddetasiento")

                        If TipoDePlan = "BID" Then
                            rowDetalle("Codigo") = dar("numplancuenta")
                            rowDetalle("Descripcion") = dar("desplancuenta")
                        Else
                            rowDetalle("Codigo") = dar("SUBCUENTA")
                            rowDetalle("Descripcion") = dar("DESSUBCUENTA")
                        End If
                        '
                        rowDetalle("DetalleAsiento") = dar("comentario")
                        ' Rates and currency come from the entry header and go to CalculoMoneda
                        ' together with the line's amount.
                        Cotizacion1 = dar("Cotizacion1")
                        Cotizacion2 = dar("Cotizacion2")
                        Moneda = dar("CODMONEDA")
                        '
                        Importe = 0
                        ' Debit and credit are written on every row, even when zero. The ledger,
                        ' by contrast, skips zero amounts.
                        Importe = CDec(dar("imported"))
                        rowDetalle("Debito") = CalculoMoneda(Moneda_del_informe, Cotizacion1, Cotizacion2, Importe, Moneda, Redondear, Moneda_Principal, Moneda_Secundaria)
                        Importe = 0
                        Importe = CDec(dar("importeh"))
                        rowDetalle("Haber") = CalculoMoneda(Moneda_del_informe, Cotizacion1, Cotizacion2, Importe, Moneda, Redondear, Moneda_Principal, Moneda_Secundaria)
                        Importe = 0
                        ds.Tables("Detalle").Rows.Add(rowDetalle)

                        j = j + 1
                    Loop

                Finally
                    ' On any read error the loop stops and the error is passed on. The
                    ' reader is closed before its connection.
                    dar.Close()
                    cnn.Close()
                    ser.Cerrar(cnn)
                End Try
            Finally
            End Try
        Finally
            ' cnn is closed again on every exit path. Errors are not caught here, so they reach
            ' the caller.
            cnn.Close()
        End Try

        ' The returned object is ds itself, which the next call of either report disposes and
        ' replaces.
        Return ds

    End Function

#End Region

End Class
