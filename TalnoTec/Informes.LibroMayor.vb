' Builds the general-ledger report data. It loads an empty report DataSet from an XML file, adds
' one header row to Cabecera, then adds one Detalle row per journal line for every postable
' account in the requested account range. A first query, held open on its own connection, lists
' the accounts with their opening debit and credit sums. For each account, a second query on a
' fresh connection reads that account's journal lines in the period, optionally filtered by cost
' center and branch. Each line's amounts are converted to the report currency, rounded, and added
' to a running balance whose side depends on which configured prefix the account number starts
' with. AgregarParametrosLibroMayor must be called on every command built from the shared
' declaration block, because that block reads the six @p parameters.
Imports System.Data.SqlClient
Imports BD.ABD
Imports System.Windows.Forms

Partial Public Class Informes

#Region "REPORTE LIBRO MAYOR"
    Public Function InfLibroMayor(ByVal MostrarImagen As Boolean, ByVal pagina_indicada As String, ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                                  ByVal SucCodigo As Long, ByVal SucDescripcion As String, _
                                  ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, _
                                  ByVal Resultados As String, ByVal Patrimonio As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal CodigoCuentaDesde As String, _
                                  ByVal CodigoCuentaHasta As String, ByVal Inicio As String, ByVal Fin As String, _
                                  ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
                                  ByVal Tamano_Titulo As String, ByVal ordenar As Short, ByVal arrastre As Short, _
                                  Optional ByVal Incluir_excluir_Cuentas As Boolean = True, _
                                  Optional ByVal Incluir_excluir_Movimientos As Boolean = True, _
                                  Optional ByVal MostrarCabecera As Boolean = True, _
                                  Optional ByVal FactorCambio As Integer = 0, _
                                  Optional ByVal MonInforme As Integer = 1, _
                                  Optional ByVal MonPrincipal As Integer = 0, _
                                  Optional ByVal MonSecundaria As Integer = 0, _
                                  Optional ByVal Redondeo As Integer = 0, Optional ByVal Resumido As Boolean = False) As DataSet

        ' The class-level DataSet is released and replaced by a new one whose tables and columns
        ' come from the XML file at Direccion. That file must already define the Cabecera and
        ' Detalle tables with every Campo, Numero and Imagen column written below, or NewRow and
        ' Item fail.
        ds.Dispose()

        ds = New System.Data.DataSet
        ds.ReadXml(Direccion)

        Dim CompraOrdenDebe As Decimal
        Dim CompraOrdenHaber As Decimal
        Dim acumDebe_activo As Decimal
        Dim acumHaber_activo As Decimal
        Dim acumDebe_pasivo As Decimal
        Dim acumHaber_pasivo As Decimal
        Dim diferenciaDebeHaber As Decimal
        Dim diferenciaDebeHaberM2 As Decimal
        Dim local_imported As Decimal
        Dim local_importeh As Decimal
        Dim nueva_fila As DataRow
        Dim cuenta As String
        Dim v_importeD As Decimal
        Dim v_importeH As Decimal
        Dim esDeudora As Boolean

        Dim d As String

        Dim rdatLocal As SqlClient.SqlDataReader
        Dim i As Int32
        Dim j As Int32


        ' Two separate connections are opened. cnn carries the account-list reader, which stays
        ' open for the whole account loop, and cnn2 serves the letterhead query. A SqlConnection
        ' without multiple active result sets allows only one open reader, so the two cannot share
        ' a connection while the account reader is live.
        Dim cnSuc As New BD.ABD
        cnn = cnSuc.Abrir()
        cnSuc = New BD.ABD
        cnn2 = cnSuc.Abrir()
        ' Redondeo is set to 0 whatever the caller passed, so every Math.Round below rounds to
        ' whole units. Math.Round on a Double rounds halves to even, so 2.5 becomes 2 and 3.5
        ' becomes 4.
        Redondeo = 0

        Dim CodMoneda As Decimal
        Dim prom2 As Decimal
        Dim local_debe As String
        Dim local_haber As String
        Dim MonInformeLocal As Short

        Dim total_imd As Double
        Dim total_imh As Double

        Dim cta As String

        Try
            ' The account bounds are right-padded with zeros to 13 characters so they compare as
            ' text with the padded account numbers in the query. Example: "11" has length 2, so
            ' the loop runs for 2 through 12 and adds eleven zeros, giving "1100000000000". A
            ' bound of 13 characters runs the loop zero times, and one of 14 or more is left as it
            ' is.
            If Len(CodigoCuentaDesde) < 14 Then
                For i = Len(CodigoCuentaDesde) To 12 'cambiado de "8"(dos digitos por cuenta)

                    CodigoCuentaDesde = CodigoCuentaDesde + "0"

                Next
            End If

            ' The upper bound is padded the same way, so "39" becomes "3900000000000". Every
            ' account whose padded number sorts at or below it is then included.
            If Len(CodigoCuentaHasta) < 14 Then
                For j = Len(CodigoCuentaHasta) To 12 'cambiado de "8"(dos digitos por cuenta)
                    CodigoCuentaHasta = CodigoCuentaHasta + "0"
                Next
            End If
            '-----------------------------------------------------Total de importe de cuentas anteriores

            d = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf & _
                  " @Inicio datetime, @Fin datetime, " & vbCrLf & _
                  " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf & _
                  " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9),@cot as numeric " & vbCrLf & _
                  " set @Empre 		= " & EmpCodigo & " " & vbCrLf & _
                  " set @Inicio		= @pInicio + ' 00:00:00.000' " & vbCrLf & _
                  " set @Fin		    = @pFin + ' 23:59:59' " & vbCrLf & _
                  " set @Desde		= @pDesde + ' 00:00:00.000' " & vbCrLf & _
                  " set @Hasta		= @pHasta + ' 23:59:59' " & vbCrLf & _
                  " set @CuentaDesde	= @pCuentaDesde " & vbCrLf & _
                  " set @CuentaHasta	= @pCuentaHasta " & vbCrLf & _
                  " /*set @cot = (select  avg(cotizacion2)  from asientos where  codempresa = @empre    AND ( fechaasiento between @Inicio and @Fin)) */" & vbCrLf & " "
            ' The declaration block in d turns the date texts into datetimes, adding midnight to
            ' start dates and 23:59:59 to end dates so the last day is covered; it also prefixes
            ' every per-account query. Only postable accounts (asentable = 1) are kept. Numbers of
            ' length 1, 3, 5, 7 or 10 are padded to 13 characters, for example "110" plus ten
            ' zeros. Any other length leaves the CASE unmatched, so it yields NULL, fails both
            ' range tests and drops the account. The opening sums add amounts times cotizacion1
            ' for entries before Desde but inside Inicio to Fin, and are 0 when there are none.
            sql = d & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf & _
                        " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, /*@cot as promcot2,*/ " & vbCrLf & _
                        " (case len(C.numplancuenta) " & vbCrLf & _
                        "       when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                        "       when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                        "       when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                        "       when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                        "       when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                        " end ) as  Cuenta, " & vbCrLf & _
                        " isnull((select  sum(d.ImporteD * a.cotizacion1) " & vbCrLf & _
                        "           from asientos a " & vbCrLf & _
                        "           inner join detasiento d on a.codasiento = d.codasiento " & vbCrLf & _
                        "           where a.codempresa = @empre AND d.codplancuenta = c.codplancuenta " & vbCrLf & _
                        "           AND (a.fechaasiento <  @Desde) " & vbCrLf & _
                        "           AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasDebeInf, " & vbCrLf & _
                        " isnull((select sum(d.ImporteH * a.cotizacion1) " & vbCrLf & _
                        "           from asientos a " & vbCrLf & _
                        "           inner join detasiento d ON a.codasiento = d.codasiento  " & vbCrLf & _
                        "           where a.codempresa = @empre AND d.codplancuenta = c.codplancuenta " & vbCrLf & _
                        "           AND (a.fechaasiento <  @Desde) " & vbCrLf & _
                        "           AND (a.fechaasiento between @Inicio and @Fin)), 0) as TransporteSumasHaberInf " & vbCrLf & _
                        " from plancuentas c " & vbCrLf & _
                        " where c.codempresa = @Empre " & vbCrLf & _
                        " and (case len(C.numplancuenta) " & vbCrLf & _
                        "           when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                        "           when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                        "           when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                        "           when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                        "           when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                        " end ) >= @CuentaDesde " & vbCrLf & _
                        " and (case len(C.numplancuenta) " & vbCrLf & _
                        "           when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                        "           when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                        "           when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                        "           when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                        "           when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                        " end ) <= @CuentaHasta " & vbCrLf & _
                        " and asentable = 1 " & vbCrLf & _
                        " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA " & vbCrLf & _
                         " Order by Cuenta "

            ' The account reader dar stays open on cnn while every account is processed, so the
            ' per-account queries need connections of their own. Rows arrive ordered by the padded
            ' account number.
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' The six @p parameters must be added here because the declaration block reads them;
            ' without them the command fails when it runs.
            AgregarParametrosLibroMayor(cmd, Inicio, Fin, Desde, Hasta, CodigoCuentaDesde, CodigoCuentaHasta)
            cmd.CommandTimeout = 600000000
            dar = cmd.ExecuteReader

            '-----------------------------------------------------Termina Total de importe de cuentas anteriores

            Try
                ' One header row is built and added before any detail rows. It holds the company
                ' name, title size, date range and page number.
                nueva_fila = ds.Tables("Cabecera").NewRow


                nueva_fila.Item("Campo1") = EmpDescripcion     'empresa
                ' Val returns 0 for an empty or non-numeric size, so the title falls back to 14. A
                ' text like "18pt" gives 18, because Val stops at the first character that is not
                ' a digit.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                nueva_fila.Item("Numero15") = Val(Tamano_Titulo)     'tamaño del título
                nueva_fila.Item("Campo2") = Desde
                nueva_fila.Item("Campo3") = Hasta
                nueva_fila.Item("Numero1") = pagina_indicada

                sql = ""
                ' EmpCodigo is a Long, so it is written into the query text as plain digits.
                sql = "SELECT MEMBRETE2, MEMBRETE3, MEMBRETE4, MEMBRETE5, MEMBRETE6 FROM EMPRESA WHERE CODEMPRESA = " & EmpCodigo & " "

                cmd = New SqlClient.SqlCommand(sql, cnn2)
                cmd.CommandTimeout = 600000000
                rdatLocal = cmd.ExecuteReader
                ' The letterhead picture is copied only when MostrarImagen is set; if several rows
                ' come back, the last one read wins. The reader is closed in either case, and cnn2
                ' is not queried again after this point.
                If MostrarImagen Then
                    While rdatLocal.Read
                        membrete2 = rdatLocal.Item("MEMBRETE2")
                        If Not membrete2 Is Nothing Then
                            nueva_fila.Item("Imagen1") = membrete2
                        End If
                    End While
                End If
                rdatLocal.Close()
                cnn2.Close()

                ' Numero10 is 1 when the header is to be hidden and 0 when it is shown, the
                ' inverse of MostrarCabecera.
                If MostrarCabecera = False Then
                    nueva_fila.Item("Numero10") = 1
                Else
                    nueva_fila.Item("Numero10") = 0
                End If


                ds.Tables("Cabecera").Rows.Add(nueva_fila)


                ' Each account row drives one pass. The pass builds and runs that account's line
                ' query, emits one Detalle row per line, and then may add an account-only row.
                While dar.Read

                    '-----------------------------------------------------Total de importe de cuentas anteriores

                    local_imported = dar.Item("TransporteSumasDebeInf")
                    ' Both raw opening sums are kept so that, after each line, a zero opening on
                    ' both sides clears the carried opening balance.
                    local_importeh = dar.Item("TransporteSumasHaberInf")

                    ' Resumido picks the lighter query, which joins no payment tables and returns
                    ' 0 for all four order numbers, so Numero13 ends up 0 for every line in that
                    ' mode. In both queries a line's date must fall inside both Desde to Hasta and
                    ' Inicio to Fin. A blank comment is replaced in COMENTARIO2 by the largest
                    ' non-blank comment among the lines of the same entry.
                    If Resumido Then
                        sql2 = d & " " &
                                " select d.coddetasiento, a.numasiento, CONVERT(VARCHAR(10),a.fechaasiento,103) AS FECHAASIENTO, " &
                                "rtrim(d.comentario) as Comentario, " &
                                "d.ImporteD, " &
                                "d.ImporteH, " &
                                "a.codmoneda, " &
                                "a.Cotizacion1, " &
                                "a.cotizacion2, " & vbCrLf &
                                " isnull (((d.ImporteD * a.cotizacion1)),0) as ImporteDinforme, " & vbCrLf &
                                " isnull(((d.ImporteH * a.cotizacion1)),0) as ImporteHinforme, " & vbCrLf &
                                " case D.COMENTARIO " & vbCrLf &
                                "      when '' then (SELECT MAX(DT.COMENTARIO) AS CODMENT " & vbCrLf &
                                "                      FROM DETASIENTO DT WHERE DT.COMENTARIO <> '' " & vbCrLf &
                                "                      AND DT.CODASIENTO = a.CODASIENTO " & vbCrLf &
                                "                      GROUP BY DT.CODASIENTO)" & vbCrLf &
                                "      else D.COMENTARIO " & vbCrLf &
                                " end as COMENTARIO2, " & vbCrLf &
                                " 0 AS ORDENPAGOCOMPRA,    " & vbCrLf &
                                " 0 AS ORDENPAGOCHEQUE,  " & vbCrLf &
                                " 0 AS ORDENPAGODEPOSITO,  " & vbCrLf &
                                " 0 AS ORDENPAGORECIBO  " & vbCrLf &
                                " from asientos a " & vbCrLf &
                                " inner join detasiento d on a.codasiento = d.codasiento " & vbCrLf &
                                " where a.codempresa = @empre " & vbCrLf &
                                " AND d.codplancuenta = " & dar.Item("codPlanCuenta") & " " & vbCrLf &
                                " AND (a.fechaasiento between @Desde and @hasta) AND (a.fechaasiento between @Inicio and @Fin)      "
                    Else
                        ' The full query links each entry to purchase, payment-order, debit,
                        ' credit and receipt records to find order numbers. When a cheque order is
                        ' linked and the line's amount is non-zero, the amount becomes the cheque
                        ' amount times the order's cotizacion1; a zero amount stays 0. OUTER APPLY
                        ' with TOP 1 takes only the movement row with the lowest CODASIENTO per
                        ' entry, so that join cannot repeat a line.
                        sql2 = d & " " &
                                " select d.coddetasiento, a.numasiento, " & vbCrLf &
                                " CONVERT(VARCHAR(10),a.fechaasiento,103) AS FECHAASIENTO, " &
                                "rtrim(d.comentario) as Comentario, " & vbCrLf &
                                " CASE D.IMPORTED WHEN 0 THEN 0 ELSE ISNULL(opc.importe*op.cotizacion1,d.ImporteD) END as ImporteD,  " & vbCrLf &
                                " CASE D.IMPORTEH WHEN 0 THEN 0 ELSE ISNULL(opc.importe*op.cotizacion1,d.ImporteH) END as ImporteH, " & vbCrLf &
                                " a.codmoneda, " &
                                "a.Cotizacion1, " &
                                "a.cotizacion2, " & vbCrLf &
                                " isnull (((d.ImporteD * a.cotizacion1)),0) as ImporteDinforme, " &
                                "isnull(((d.ImporteH * a.cotizacion1)),0) as ImporteHinforme, " & vbCrLf &
                                " case D.COMENTARIO " &
                                "when '' then (SELECT MAX(DT.COMENTARIO) AS CODMENT FROM DETASIENTO DT " &
                                "WHERE DT.COMENTARIO <> '' " &
                                " AND DT.CODASIENTO = a.CODASIENTO " &
                                "GROUP BY DT.CODASIENTO)" & vbCrLf &
                                " else D.COMENTARIO " &
                                "end as COMENTARIO2, " & vbCrLf &
                                " ISNULL(OP.NROORDEN,0) AS ORDENPAGOCOMPRA,    " & vbCrLf &
                                " ISNULL(OPC.NROORDEN,0) AS ORDENPAGOCHEQUE,  " & vbCrLf &
                                " ISNULL(OPA.NROORDEN,0) AS ORDENPAGODEPOSITO,  " & vbCrLf &
                                " ISNULL((SELECT MAX(CO.NROORDEN) FROM FACTURAPAGOAFECTADA FPA   " & vbCrLf &
                                " INNER JOIN COMPRAS CO ON CO.CODCOMPRA = FPA.CODCOMPRA " & vbCrLf &
                                " WHERE FPA.CODPAGANZAS = MV.CODPAGANZAS),0) AS ORDENPAGORECIBO  " & vbCrLf &
                                " from asientos a " & vbCrLf &
                                " INNER JOIN detasiento d  ON A.CODASIENTO = D.CODASIENTO    " & vbCrLf &
                                " LEFT OUTER JOIN CONCOMPRAS C ON C.CODASIENTO = A.CODASIENTO    " & vbCrLf &
                                " LEFT OUTER JOIN COMPRAS CO ON CO.CODCOMPRA = C.CODCOMPRA    " & vbCrLf &
                                " LEFT OUTER JOIN ORDENPAGO OP ON OP.NROORDEN = CO.NROORDEN   " & vbCrLf &
                                " /*LEFT OUTER JOIN MOVIASIENTO MA ON MA.CODASIENTOCONTA = A.CODASIENTO  */      " & vbCrLf &
                                " OUTER APPLY ( SELECT TOP 1 * FROM MOVIASIENTO MA WHERE MA.CODASIENTOCONTA = A.CODASIENTO ORDER BY MA.CODASIENTO) MA   " & vbCrLf & 'PARA OPTIMIZAR VELocIdad cambie left outer join por OUTER apply solo si se cae este comentario es culpa de esto
                                " LEFT OUTER JOIN MOVIASIENTOMOVI MV ON MV.CODASIENTO = MA.CODASIENTO AND (MV.CODDEBITO IS NOT NULL  OR MV.CODCREDITO IS NOT NULL OR MV.CODPAGANZAS IS NOT NULL) " & vbCrLf &
                                " LEFT OUTER JOIN DEBITOS DE ON DE.CODDEBITO = MV.CODDEBITO   " & vbCrLf &
                                " LEFT OUTER JOIN ORDENPAGOCHEQUE OPC ON OPC.CODDEBITO = DE.CODDEBITO   " & vbCrLf &
                                " LEFT OUTER JOIN CREDITOS CR ON CR.CODCREDITO = MV.CODCREDITO   " & vbCrLf &
                                " LEFT OUTER JOIN ORDENPAGO OPA ON OPA.NROORDEN = CR.NROORDEN   " & vbCrLf &
                                " ---LEFT OUTER JOIN PAGANZAS PA ON PA.CODPAGANZAS = MV.CODPAGANZAS /*AND PA.CODTIPOPAGO = 8 */--2  " & vbCrLf &
                                " where a.codempresa = @empre and a.codasiento = d.codasiento AND d.codplancuenta = " & dar.Item("codPlanCuenta") & " " & vbCrLf &
                                " AND (a.fechaasiento between @Desde and @hasta) AND (a.fechaasiento between @Inicio and @Fin)  "
                    End If

                    ' The cost-center filter applies only when both bounds are non-zero. A range
                    ' of 5 to 0 adds no filter at all, and every cost center is read.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                        sql2 = sql2 & " AND a.codcentro " & "between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If

                    ' The branch filter follows the same rule. Both bounds are Long values written
                    ' into the text as digits.
                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                        sql2 = sql2 & " AND a.codsucursal " & "between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If
                    ' ordenar 0 sorts by entry number, with later dates first within a number.
                    ' ordenar 1 sorts by date, then number. Any other value sorts by the caja
                    ' columns first.
                    If ordenar = 0 Then 'ordena por numero y fecha de asiento
                        sql2 = sql2 & " order by a.numasiento, a.fechaasiento DESC , d.comentario "
                    ElseIf ordenar = 1 Then 'ordena por fecha y numero de asiento
                        sql2 = sql2 & " order by a.fechaasiento, a.numasiento,  d.comentario "

                    Else
                        sql2 = sql2 & " order by cajaventa,cajacompra,cajabanco,cajaingreso,cajaegreso,a.numasiento, a.fechaasiento, d.comentario "
                    End If

                    ' Every account gets a new connection because dar still holds cnn. The
                    ' connection is closed in the Finally below, so a failure on one account does
                    ' not leave it open.
                    ser3 = New BD.ABD
                    cnn3 = ser3.Abrir()
                    cmd3 = New SqlClient.SqlCommand(sql2, cnn3)
                    ' cmd3 needs its own parameters, since its query text again starts with the
                    ' declaration block.
                    AgregarParametrosLibroMayor(cmd3, Inicio, Fin, Desde, Hasta, CodigoCuentaDesde, CodigoCuentaHasta)
                    cmd3.CommandTimeout = Integer.MaxValue
                    ' If the query fails, the connection is closed and the error is rethrown. It
                    ' lands in the catch around the account loop, which ends the whole report with
                    ' the rows added so far.
                    Try
                        dar2 = cmd3.ExecuteReader
                    Catch
                        cnn3.Close()
                        Throw
                    End Try

                    Try


                        ' Per-account state starts over here. The texts start at "0" so an account
                        ' with no lines still compares as zero in the Finally, and both running
                        ' balances restart at zero.
                        local_debe = "0"

                        local_haber = "0"
                        acumDebe_activo = 0
                        acumHaber_activo = 0
                        v_importeD = 0
                        v_importeH = 0

                        ' The opening sums seed v_importeD and v_importeH. With a non-zero
                        ' FactorCambio they are divided by it, so 1200 and 400 become 300 and 100
                        ' with a factor of 4. With a zero factor they are copied only when the
                        ' report currency is the main currency, and stay 0 otherwise.
                        If FactorCambio <> 0 Then
                            v_importeD = Val(dar.Item("TransporteSumasDebeInf")) / FactorCambio
                            v_importeH = Val(dar.Item("TransporteSumasHaberInf")) / FactorCambio
                        Else
                            If MonInforme = MonPrincipal Then
                                v_importeD = Val(dar.Item("TransporteSumasDebeInf"))
                                v_importeH = Val(dar.Item("TransporteSumasHaberInf"))
                            End If
                        End If

                        ' The carried opening balances and the debit-nature flag are reset for
                        ' each account before its lines are read.
                        diferenciaDebeHaber = 0
                        diferenciaDebeHaberM2 = 0
                        esDeudora = False
                        While dar2.Read

                            ' Every line becomes one Detalle row that repeats the account number
                            ' and name in Campo1 and Campo2.
                            nueva_fila = ds.Tables("Detalle").NewRow
                            nueva_fila.Item("Campo1") = dar.Item("NumPlanCuenta")
                            nueva_fila.Item("Campo2") = dar.Item("DesPlanCuenta")

                            ' The opening sums are repeated on every row in Numero7 and Numero8,
                            ' scaled the same way as above. When neither case applies, the columns
                            ' are left unset.
                            If FactorCambio <> 0 Then
                                nueva_fila.Item("Numero7") = (Val(dar.Item("TransporteSumasDebeInf"))) / FactorCambio
                                nueva_fila.Item("Numero8") = (Val(dar.Item("TransporteSumasHaberInf"))) / FactorCambio
                            Else
                                If MonInforme = MonPrincipal Then
                                    nueva_fila.Item("Numero7") = Val(dar.Item("TransporteSumasDebeInf"))
                                    nueva_fila.Item("Numero8") = Val(dar.Item("TransporteSumasHaberInf"))
                                End If
                            End If

                            nueva_fila.Item("Numero1") = dar2.Item("NumAsiento")
                            nueva_fila.Item("Numero2") = dar2.Item("codDetAsiento")

                            nueva_fila.Item("Numero1") = dar2.Item("NumAsiento")
                            nueva_fila.Item("Numero2") = dar2.Item("codDetAsiento")
                            nueva_fila.Item("Campo3") = dar2.Item("FechaAsiento")
                            nueva_fila.Item("Campo4") = dar2.Item("Comentario")
                            ' Numero13 gets an order number only when exactly one of the four is
                            ' positive. If none is positive it is 0, and if two or more are
                            ' positive no branch matches and Numero13 stays unset.
                            If dar2.Item("ORDENPAGOCOMPRA") = 0 And dar2.Item("ORDENPAGOCHEQUE") = 0 And dar2.Item("ORDENPAGODEPOSITO") = 0 And dar2.Item("ORDENPAGORECIBO") = 0 Then
                                nueva_fila.Item("Numero13") = 0
                            ElseIf dar2.Item("ORDENPAGOCOMPRA") > 0 And dar2.Item("ORDENPAGOCHEQUE") = 0 And dar2.Item("ORDENPAGODEPOSITO") = 0 And dar2.Item("ORDENPAGORECIBO") = 0 Then
                                nueva_fila.Item("Numero13") = dar2.Item("ORDENPAGOCOMPRA")
                            ElseIf dar2.Item("ORDENPAGOCOMPRA") = 0 And dar2.Item("ORDENPAGOCHEQUE") > 0 And dar2.Item("ORDENPAGODEPOSITO") = 0 And dar2.Item("ORDENPAGORECIBO") = 0 Then
                                nueva_fila.Item("Numero13") = dar2.Item("ORDENPAGOCHEQUE")
                                nueva_fila.Item("Numero23") = dar2.Item("ORDENPAGOCHEQUE")
                            ElseIf dar2.Item("ORDENPAGOCOMPRA") = 0 And dar2.Item("ORDENPAGOCHEQUE") = 0 And dar2.Item("ORDENPAGODEPOSITO") > 0 And dar2.Item("ORDENPAGORECIBO") = 0 Then
                                nueva_fila.Item("Numero13") = dar2.Item("ORDENPAGODEPOSITO")
                                nueva_fila.Item("Numero23") = dar2.Item("ORDENPAGOCHEQUE")
                            ElseIf dar2.Item("ORDENPAGOCOMPRA") = 0 And dar2.Item("ORDENPAGOCHEQUE") = 0 And dar2.Item("ORDENPAGODEPOSITO") = 0 And dar2.Item("ORDENPAGORECIBO") > 0 Then
                                nueva_fila.Item("Numero13") = dar2.Item("ORDENPAGORECIBO")
                                nueva_fila.Item("Numero23") = dar2.Item("ORDENPAGOCHEQUE")
                            End If
                            nueva_fila.Item("Campo5") = dar2.Item("FechaAsiento")
                            ' Campo6 is month, slash, year, and one-digit months get a leading
                            ' zero below. So month 3 becomes "03 / " followed by Str of the year,
                            ' and Str puts a space before a positive number. cta only mirrors the
                            ' text.
                            nueva_fila.Item("Campo6") = CDate(dar2.Item("FechaAsiento")).Month & " / " & Str(CDate(dar2.Item("FechaAsiento")).Year)
                            cta = nueva_fila.Item("Campo6")
                            If Len(CStr(CDate(dar2.Item("FechaAsiento")).Month)) = 1 Then
                                nueva_fila.Item("Campo6") = "0" & CDate(dar2.Item("FechaAsiento")).Month & " / " & Str(CDate(dar2.Item("FechaAsiento")).Year)
                                cta = nueva_fila.Item("Campo6")
                            End If
                            ' Campo7 joins the text textomes returns for the line's date with the
                            ' same Str year.
                            nueva_fila.Item("Campo7") = textomes(CDate(dar2.Item("FechaAsiento"))) & " / " & Str(CDate(dar2.Item("FechaAsiento")).Year)
                            ' A blank comment is replaced by COMENTARIO2, the comment borrowed
                            ' from another line of the same entry.
                            If dar2.Item("Comentario") = "" Then
                                nueva_fila.Item("Campo4") = dar2.Item("Comentario2")
                            End If

                            ' Amounts are brought to the report currency. With a non-zero
                            ' FactorCambio, the cotizacion1-converted amount is divided by the
                            ' factor; a line already in the report currency keeps its raw amount,
                            ' unless that currency is also the secondary one. With a zero factor,
                            ' a line in the report currency keeps its raw amount and one in the
                            ' secondary currency takes the converted amount. Any other line is
                            ' divided by cotizacion2: 100 at cotizacion1 7 and cotizacion2 5 gives
                            ' 700 / 5 = 140.
                            If FactorCambio <> 0 Then
                                If MonInforme = dar2.Item("CODMONEDA") Then
                                    If MonSecundaria = dar2.Item("CODMONEDA") Then
                                        local_debe = (dar2.Item("ImporteDinforme")) / FactorCambio
                                        local_haber = (dar2.Item("ImporteHinforme")) / FactorCambio
                                    Else
                                        local_debe = dar2.Item("ImporteD")
                                        local_haber = dar2.Item("ImporteH")
                                    End If
                                Else
                                    local_debe = (dar2.Item("ImporteDinforme")) / FactorCambio
                                    local_haber = (dar2.Item("ImporteHinforme")) / FactorCambio
                                End If
                            Else
                                CodMoneda = dar2.Item("CODMONEDA")
                                prom2 = dar2.Item("COTIZACION2")

                                If MonInforme = CodMoneda Then
                                    local_debe = dar2.Item("imported")
                                    local_haber = dar2.Item("importeh")
                                Else
                                    If MonSecundaria = CodMoneda Then
                                        local_debe = dar2.Item("importedinforme")
                                        local_haber = dar2.Item("importehinforme")
                                    Else
                                        ' A zero cotizacion2 makes this division throw. The catch
                                        ' after the line loop then skips the account's remaining
                                        ' lines.
                                        local_debe = (dar2.Item("importedinforme")) / prom2
                                        local_haber = (dar2.Item("importehinforme")) / prom2
                                    End If
                                End If

                            End If

                            ' local_debe and local_haber are strings, so the amounts pass through
                            ' text and Double before rounding. With Redondeo at 0, a line of 140.5
                            ' is stored as 140 and one of 141.5 as 142.
                            total_imd = CType(local_debe, Double)
                            local_debe = System.Math.Round(total_imd, Redondeo)
                            total_imh = CType(local_haber, Double)
                            local_haber = System.Math.Round(total_imh, Redondeo)


                            '---------calculos para añadir a la cuenta correspondiente (Pasivo, Activo, etc.)
                            Try
                                ' The account's side comes from its leading characters, compared
                                ' with each configured prefix in turn: Activo, Pasivo, Patrimonio,
                                ' Ingresos, Egresos, Resultados, then the literal 550 on three
                                ' characters. Example: with Activo "1" and Pasivo "2", account
                                ' "2101" gives 2 on the first test, fails Activo and matches
                                ' Pasivo. Debit-side matches add debit minus credit to
                                ' acumDebe_activo; credit-side matches add credit minus debit to
                                ' acumHaber_activo. Orden keeps the value from the last test made,
                                ' which is used again after this block.
                                cuenta = dar.Item("NUMPLANCUENTA")
                                Orden = Val(cuenta.Substring(0, Len(Activo)))
                                If Orden = Val(Activo) Then
                                    'Activo
                                    MonInformeLocal = 0
                                    ' esDeudora marks debit-natured accounts (Activo, Egresos and
                                    ' the 550 prefix). Those print in Numero5 whenever arrastre is
                                    ' 0.
                                    esDeudora = True
                                    ' On the first line this nets the opening sums, so 1000 debit
                                    ' and 400 credit give 600. Both values are zeroed after each
                                    ' row, so later lines compute 0 here.
                                    v_importeD = v_importeD - v_importeH

                                    acumDebe_activo = acumDebe_activo + (Convert.ToDecimal(local_debe) - Convert.ToDecimal(local_haber))
                                    ' Numero11 is the running debit balance. acumHaber_activo
                                    ' stays zero for a debit-natured account, so Numero11 equals
                                    ' acumDebe_activo.
                                    nueva_fila.Item("Numero11") = acumDebe_activo - acumHaber_activo

                                Else
                                    Orden = Val(cuenta.Substring(0, Len(Pasivo)))
                                    If Orden = Val(Pasivo) Then
                                        'Pasivo
                                        MonInformeLocal = 1
                                        v_importeH = v_importeH - v_importeD

                                        acumHaber_activo = acumHaber_activo + (Convert.ToDecimal(local_haber) - Convert.ToDecimal(local_debe))
                                        ' Numero12 is the running credit balance, the mirror of
                                        ' Numero11.
                                        nueva_fila.Item("Numero12") = acumHaber_activo - acumDebe_activo

                                    Else
                                        Orden = Val(cuenta.Substring(0, Len(Patrimonio)))
                                        If Orden = Val(Patrimonio) Then
                                            v_importeH = v_importeH - v_importeD

                                            acumHaber_activo = acumHaber_activo + (Convert.ToDecimal(local_haber) - Convert.ToDecimal(local_debe))
                                            nueva_fila.Item("Numero12") = acumHaber_activo - acumDebe_activo

                                        Else
                                            Orden = Val(cuenta.Substring(0, Len(Ingresos)))
                                            If Orden = Val(Ingresos) Then
                                                v_importeH = v_importeH - v_importeD

                                                acumHaber_activo = acumHaber_activo + (Convert.ToDecimal(local_haber) - Convert.ToDecimal(local_debe))
                                                nueva_fila.Item("Numero12") = acumHaber_activo - acumDebe_activo

                                            Else
                                                Orden = Val(cuenta.Substring(0, Len(Egresos)))
                                                If Orden = Val(Egresos) Then
                                                    esDeudora = True
                                                    v_importeD = v_importeD - v_importeH
                                                    acumDebe_activo = acumDebe_activo + (Convert.ToDecimal(local_debe) - Convert.ToDecimal(local_haber))
                                                    nueva_fila.Item("Numero11") = acumDebe_activo - acumHaber_activo

                                                Else
                                                    Orden = Val(cuenta.Substring(0, Len(Resultados)))
                                                    If Orden = Val(Resultados) Then
                                                        v_importeH = v_importeH - v_importeD

                                                        acumHaber_activo = acumHaber_activo + (Convert.ToDecimal(local_haber) - Convert.ToDecimal(local_debe))
                                                        nueva_fila.Item("Numero12") = acumHaber_activo - acumDebe_activo

                                                    Else
                                                        ' An account that matches no prefix and does not
                                                        ' start with 550 adds nothing, so its rows show zero
                                                        ' running balances and only its opening values.
                                                        Orden = Val(cuenta.Substring(0, 3))
                                                        If Orden = 550 Then
                                                            esDeudora = True
                                                            v_importeD = v_importeD - v_importeH

                                                            acumDebe_activo = acumDebe_activo + (Convert.ToDecimal(local_debe) - Convert.ToDecimal(local_haber))
                                                            nueva_fila.Item("Numero11") = acumDebe_activo - acumHaber_activo
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                            Catch ex As Exception
                                ' Substring throws when the account number is shorter than a
                                ' prefix. The message is shown, and the row is still finished and
                                ' added.
                                MsgBox(ex.ToString)
                            Finally

                            End Try

                            ' The running balances are rounded after every line, so each line's
                            ' rounding carries into the next sum.
                            total_imd = CType(acumDebe_activo, Double)
                            acumDebe_activo = System.Math.Round(total_imd, Redondeo)
                            total_imh = CType(acumHaber_activo, Double)
                            acumHaber_activo = System.Math.Round(total_imh, Redondeo)

                            ' The carried openings only take non-zero values. Once v_importeD and
                            ' v_importeH are zeroed at the end of the first row, later rows keep
                            ' the first row's opening in these two variables.
                            If Not v_importeD = 0 Then
                                diferenciaDebeHaberM2 = v_importeD
                            End If
                            If Not v_importeH = 0 Then
                                diferenciaDebeHaber = v_importeH
                            End If

                            total_imd = CType(diferenciaDebeHaberM2, Double)
                            diferenciaDebeHaberM2 = System.Math.Round(total_imd, Redondeo)
                            total_imh = CType(diferenciaDebeHaber, Double)
                            diferenciaDebeHaber = System.Math.Round(total_imh, Redondeo)

                            ' Zero amounts leave Numero3 and Numero4 unset, so an all-credit line
                            ' shows nothing in the debit column.
                            If Not local_debe = 0 Then
                                nueva_fila.Item("Numero3") = Convert.ToDecimal(local_debe)
                            End If

                            If Not local_haber = 0 Then
                                nueva_fila.Item("Numero4") = Convert.ToDecimal(local_haber)
                            End If

                            ' A non-zero debit-side balance, or with arrastre = 0 any debit-natured
                            ' account, goes to Numero5; anything else goes to
                            ' Numero6. With arrastre = 0 the opening balance is added, so an
                            ' opening of 600 plus a running balance of 70 prints 670. Any other
                            ' arrastre value prints the running balance alone.
                            If Not acumDebe_activo = 0 Or (arrastre = 0 And esDeudora) Then
                                If arrastre = 0 Then
                                    nueva_fila.Item("Numero5") = acumDebe_activo + diferenciaDebeHaberM2
                                Else
                                    nueva_fila.Item("Numero5") = acumDebe_activo
                                End If
                            Else
                                If arrastre = 0 Then
                                    nueva_fila.Item("Numero6") = acumHaber_activo + diferenciaDebeHaber
                                Else
                                    nueva_fila.Item("Numero6") = acumHaber_activo
                                End If
                            End If


                            ' Orden here is whatever the last prefix test computed. Activo rows
                            ' carry the net opening in Numero9 and Pasivo rows in Numero10.
                            ' Because v_importeD and v_importeH are zeroed just below, only an
                            ' account's first row shows a non-zero opening there.
                            If Orden = Val(Activo) Then
                                nueva_fila.Item("Numero9") = Math.Round(v_importeD, Redondeo)
                                CompraOrdenDebe = acumDebe_pasivo
                                nueva_fila.Item("numero10") = 0
                                CompraOrdenHaber = acumHaber_pasivo
                            ElseIf Orden = Val(Pasivo) Then
                                nueva_fila.Item("Numero10") = Math.Round(v_importeH, Redondeo)
                                CompraOrdenHaber = acumHaber_pasivo
                                nueva_fila.Item("numero9") = 0
                            End If
                            ' Zeroing the opening values here is what limits the netting in the
                            ' classification block to the first line of each account.
                            v_importeD = 0
                            v_importeH = 0
                            acumDebe_pasivo = 0
                            acumHaber_pasivo = 0


                            ' When both opening sums are zero, the carried opening is cleared
                            ' after the first row. From the second row on, the balance is then
                            ' shown without it.
                            If local_imported = 0 And local_importeh = 0 Then
                                diferenciaDebeHaber = 0
                                diferenciaDebeHaberM2 = 0
                            End If

                            ' The row is added even when the classification step failed, with
                            ' whatever columns were set by then.
                            ds.Tables("Detalle").Rows.Add(nueva_fila)

                        End While

                    Catch ex As Exception
                        ' A failure while reading lines skips the rest of this account's lines.
                        ' The Finally still runs, and the loop moves on to the next account.
                        MsgBox(ex.ToString)
                    Finally

                        Try
                            ' When movements are included and the last amounts seen are both zero,
                            ' an account-only row with a blank date and comment is added. This
                            ' covers accounts that returned no lines, whose texts are still "0",
                            ' and also accounts whose last line had zero amounts.
                            If Incluir_excluir_Movimientos AndAlso (local_debe = 0 And local_haber = 0) Then
                                'TODAS LAS CUENTAS A LO LARGO

                                nueva_fila = ds.Tables("Detalle").NewRow
                                nueva_fila.Item("Campo1") = dar.Item("NumPlanCuenta")
                                nueva_fila.Item("Campo2") = dar.Item("DesPlanCuenta")
                                nueva_fila.Item("Campo3") = ""
                                nueva_fila.Item("Campo4") = ""
                                local_debe = "0"
                                local_haber = "0"
                                ds.Tables("Detalle").Rows.Add(nueva_fila)

                            Else


                                ' With both flags set, an account that read no lines and whose
                                ' running balances are zero gets an account-only row.
                                If Incluir_excluir_Cuentas = True And Incluir_excluir_Movimientos = True Then
                                    'SOLO CUENTAS CON SALDOS(EXCLUIR CUENTAS SIN SALDOS)

                                    If acumDebe_activo = 0 And acumHaber_activo = 0 And Not dar2.HasRows Then

                                        nueva_fila = ds.Tables("Detalle").NewRow
                                        nueva_fila.Item("Campo1") = dar.Item("NumPlanCuenta")
                                        nueva_fila.Item("Campo2") = dar.Item("DesPlanCuenta")
                                        nueva_fila.Item("Campo3") = ""
                                        nueva_fila.Item("Campo4") = ""
                                        acumDebe_activo = 0
                                        acumHaber_activo = 0
                                        ds.Tables("Detalle").Rows.Add(nueva_fila)

                                    End If
                                End If
                            End If
                        Catch ex As Exception
                            MsgBox(ex.ToString)
                        Finally

                        End Try

                        ' The line reader is closed before its connection, and both are closed
                        ' before the next account opens a new one.
                        dar2.Close()
                        cnn3.Close()
                        cnSuc.Cerrar(cnn3)
                    End Try

                End While

            Catch ex As Exception
                ' A failure in the header or the account loop ends the report. dar and cnn are
                ' closed, and the rows added so far are kept.
                MsgBox(ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
                cnSuc.Cerrar(cnn)
            End Try

        Catch ex As Exception
            ' Any failure, including one while padding or starting the account query, is reported
            ' in a message box. Both connections are closed again here whatever happened, and ds
            ' is returned even when it is only partly filled.
            MsgBox(ex.ToString)
        Finally
            cnn.Close()
            cnn2.Close()
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Adds the six text parameters that the shared declaration block reads. A Nothing argument
    ''' becomes an empty string, so AddWithValue always receives a value. It must be called once on
    ''' each new command, because parameters belong to the command, not to the query text.
    ''' </summary>
    Private Sub AgregarParametrosLibroMayor(ByVal comando As SqlClient.SqlCommand, ByVal Inicio As String, ByVal Fin As String, _
                                           ByVal Desde As String, ByVal Hasta As String, _
                                           ByVal CuentaDesde As String, ByVal CuentaHasta As String)
        ' AddWithValue with a String sends an nvarchar value. The query appends time text to it
        ' and SQL Server converts the result to datetime, so Inicio must be a date text the server
        ' can parse.
        comando.Parameters.AddWithValue("@pInicio", If(Inicio, ""))
        comando.Parameters.AddWithValue("@pFin", If(Fin, ""))
        comando.Parameters.AddWithValue("@pDesde", If(Desde, ""))
        comando.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
        comando.Parameters.AddWithValue("@pCuentaDesde", If(CuentaDesde, ""))
        comando.Parameters.AddWithValue("@pCuentaHasta", If(CuentaHasta, ""))
    End Sub
#End Region

End Class
