' Builds two trial-balance reports (sums and balances) into a DataSet whose tables are loaded from
' an XML file. Each function lists the company's chart-of-accounts entries whose zero-padded
' number lies in a fixed range. For each account it runs a second query over journal entry lines
' in the date range, optionally narrowed by cost center and branch, and totals debits and credits
' after currency conversion. The account number's leading digits, matched against the group
' prefixes passed in, decide whether the closing balance lands on the debit or the credit side.
' One header row goes to Cabecera, and one Detalle row is added per account that has any nonzero
' amount.
Imports BD.ABD
Imports System.Data.SqlClient
Imports Funciones.Funcion
Imports System.Math
Imports SentAdecuacion.Adecuacion
Imports TalnoTec.Recibo
Imports TalnoTec.TxtMoneda
Imports SentLibroCompra.LibroCompras
Imports SentLibroVentas.LibroVentas
Imports SentLibroVentasMultiCuentas.LibroVentasMultiCtas


Partial Public Class Informes
#Region "Variables"
#End Region

#Region "Balance de Sumas Y Saldo PNUD"
    ''' <summary>
    ''' Converts each entry line through CalculoMoneda, using the report, main and secondary
    ''' currencies and the rounding setting. The label of each Detalle row depends on TipoDePlan.
    ''' The rest of the flow matches InfBalanceSumasSaldo, and the result is the class-level ds
    ''' filled by this call.
    ''' </summary>
    Function InfBalanceSumasSaldoPNUD(ByVal Direccion As String,
                                      ByVal EmpCodigo As Long,
                                      ByVal EmpDescripcion As String,
                                      ByVal SucCodigo As Long,
                                      ByVal SucDescripcion As String,
                                      ByVal Desde As String,
                                      ByVal Hasta As String,
                                      ByVal Activo As String,
                                      ByVal Pasivo As String,
                                      ByVal Ingresos As String,
                                      ByVal Egresos As String,
                                      ByVal Resultados As String,
                                      ByVal Patrimonio As String,
                                      ByVal Desde_Centro_De_Costos As Long,
                                      ByVal Hasta_Centro_De_Costos As Long,
                                      ByVal Desde_Sucursal As Long,
                                      ByVal Hasta_Sucursal As Long,
                                      ByVal Tamano_Titulo As String,
                                      Optional ByVal Moneda_del_informe As Integer = 0,
                                      Optional ByVal Moneda_Principal As Integer = 0,
                                      Optional ByVal Moneda_Secundaria As Integer = 0,
                                      Optional ByVal Redondear As Integer = 0,
                                      Optional ByVal TipoDePlan As String = "BID") As DataSet
        ' ds is not declared in this function, so it belongs to the class. Each call replaces it
        ' with a new DataSet, and the reference returned at the end is this same field.
        ds.Dispose()
        ds = New DataSet

        ' The XML at Direccion must define the Cabecera and Detalle tables with the Campo and
        ' Numero columns written below. Otherwise the NewRow and indexer calls fail on a missing
        ' table or column.
        ds.ReadXml(Direccion)

        ' The carried balances start at zero on every call, and they are only changed by the
        ' debit/credit side logic after each account's sums.
        Dim TransporteDebe As Decimal
        Dim TransporteHaber As Decimal
        Dim TransporteSaldoDebe As Decimal
        Dim TransporteSaldoHaber As Decimal

        Dim CuentaDesde As String
        Dim CuentaHasta As String
        Dim Empre As Long

        Dim sql As String
        Dim sql3 As String
        Dim txt As String

        Dim cod As Long
        Dim nro As String
        Dim des As String
        Dim subcta As String
        Dim dessubcta As String
        Dim CantDecimales As Integer
        Dim variosDebeH As Boolean

        Dim ImporteDebe1 As Decimal
        Dim ImporteHaber1 As Decimal
        Dim ImporteDebe2 As Decimal
        Dim ImporteHaber2 As Decimal
        Dim ImporteDebe3 As Decimal
        Dim ImporteHaber3 As Decimal
        Dim ImpD As Decimal
        Dim ImpH As Decimal
        ' Three connections are opened before the Try, and all three are closed in the inner
        ' Finally. cnn serves the account list and cnn3 the per-account entry query. They have to
        ' be separate because the account reader stays open while each entry query runs, and one
        ' SqlConnection cannot host two open readers without MARS.
        Dim abd As New BD.ABD
        cnn = abd.Abrir
        abd = New BD.ABD
        cnn2 = abd.Abrir
        abd = New BD.ABD
        cnn3 = abd.Abrir
        Dim drw As DataRow
        Try
            Dim DateDesde As DateTime = CDate("01/01/" & CDate(Desde).Year - 1)
            Dim DateHasta As DateTime = CDate("31/12/" & CDate(Hasta).Year - 1)

            sql = ""
            ''Inicilizaciones de Variables y Seteos Generales
            sql = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf _
                & " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf _
                & " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9) " & vbCrLf _
                & " set @Empre " & vbTab & vbTab & "= " & EmpCodigo & vbTab & vbTab & vbCrLf _
                & " set @Desde" & vbTab & vbTab & "= '" & CDate(Desde) & "' " & vbTab & vbTab & vbCrLf _
                & " set @Hasta" & vbTab & vbTab & "= '" & CDate(Hasta) & "'" & vbTab & vbTab & vbCrLf _
                & " set @CuentaDesde" & vbTab & "= '1000000000000'" & vbTab & "    " & vbCrLf _
                & " set @CuentaHasta" & vbTab & "= '9000000000000'       " & vbCrLf _
                & " "
            ' Lists accounts by padding numplancuenta with zeros to 13 characters according to its
            ' length. For example, '110' (length 3) becomes '1100000000000', which lies between
            ' @CuentaDesde and @CuentaHasta. A length other than 1, 3, 5, 7 or 10 gives NULL, both
            ' comparisons are then unknown, and that account is left out. The rows come sorted by
            ' the padded number.
            txt = sql & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf _
            & "select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta " & vbCrLf _
            & ", isnull(c.subcuenta, 0) as subcuenta, isnull(rtrim(c.dessubcuenta),'') as dessubcuenta, c.NIVELCUENTA as Nivel, " & vbCrLf _
            & " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta " & vbCrLf _
            & " from plancuentas c where c.codempresa = @Empre  " & vbCrLf _
            & " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde  " & vbCrLf _
            & " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta  " & vbCrLf _
            & " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA, c.NIVELCUENTA, c.subcuenta, c.dessubcuenta " & vbCrLf _
            & " Order by Cuenta " & vbCrLf _
            & vbTab
            Try
                cmd = New SqlCommand(txt, cnn)
                dar = cmd.ExecuteReader
                ' Writes the single header row before reading any account: company name, title
                ' size, and the Desde and Hasta text exactly as received.
                drw = ds.Tables("Cabecera").NewRow
                drw("Campo1") = EmpDescripcion
                ' A title size that Val reads as zero, such as "abc" or "0", is replaced by 14.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drw("Numero15") = Val(Tamano_Titulo)
                drw("Campo2") = Desde
                drw("Campo3") = Hasta
                ds.Tables("Cabecera").Rows.Add(drw)
                Dim Activar As Boolean
                ' Handles one account per row. Activar records whether any of the six amounts
                ' ended up nonzero, because only then is the Detalle row added.
                Do While dar.Read
                    Activar = False
                    drw = ds.Tables("Detalle").NewRow
                    cod = dar("codplancuenta")
                    nro = dar("numplancuenta")
                    des = dar("Desplancuenta")
                    subcta = dar("subcuenta")
                    dessubcta = dar("dessubcuenta")
                    sql3 = ""
                    'Sumas de la Cuenta entre el Desde y el Hasta
                    sql3 = sql & " " & vbCrLf _
                    & " /*Sumas de la Cuenta entre el Desde y el Hasta*/ " & vbCrLf _
                    & " select d.coddetasiento, a.numasiento, a.codmoneda, a.cotizacion1, a.cotizacion2, " _
                    & " a.fechaasiento, rtrim(d.comentario) as Comentario, d.ImporteD, d.ImporteH  " & vbCrLf _
                    & " from detasiento d, asientos a " _
                    & "where a.codempresa = @Empre and " _
                    & "a.codasiento = d.codasiento AND d.codplancuenta = " & cod & " " & vbCrLf _
                    & " AND (a.fechaasiento between @Desde and @hasta) " & vbCrLf _
                    & " /*AND (a.fechaasiento between @Inicio and @Fin) */  "

                    ' Each range filter applies only when both of its bounds are nonzero. For
                    ' example, cost centers 0 to 5 add no filter at all, while 2 to 5 adds a
                    ' between clause on a.codcentro.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                        sql3 = sql3 & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If
                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                        sql3 = sql3 & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If

                    sql3 = sql3 & " order by a.numasiento, a.fechaasiento, d.comentario "

                    ' Runs on cnn3 because cnn still carries the open account reader dar.
                    cmd3 = New SqlCommand(sql3, cnn3)
                    dar3 = cmd3.ExecuteReader
                    ImporteDebe1 = 0
                    ImporteHaber1 = 0
                    Dim fecha1 As Date
                    ' Every debit and credit amount goes through CalculoMoneda with the line's
                    ' currency and its two quotes, and the returned value is added to the
                    ' account's running sums.
                    Do While dar3.Read
                        Dim tempmon As Integer = dar3("CODMONEDA")
                        Dim tempcoti1 As Decimal = dar3("COTIZACION1")
                        Dim tempcoti2 As Decimal = dar3("COTIZACION2")
                        Dim tempimporte As Decimal = 0
                        tempimporte = dar3("ImporteD")
                        ImporteDebe1 += CalculoMoneda(Moneda_del_informe, _
                                                      tempcoti1, _
                                                      tempcoti2, _
                                                      tempimporte, _
                                                      tempmon, _
                                                      Redondear, _
                                                      Moneda_Principal, _
                                                      Moneda_Secundaria)
                        tempimporte = 0
                        tempimporte = dar3("ImporteH")
                        ImporteHaber1 += CalculoMoneda(Moneda_del_informe, _
                                                      tempcoti1, _
                                                      tempcoti2, _
                                                      tempimporte, _
                                                      tempmon, _
                                                      Redondear, _
                                                      Moneda_Principal, _
                                                      Moneda_Secundaria)
                    Loop
                    ' The inner reader must be closed here, before the next account reuses cnn3
                    ' for its own query.
                    dar3.Close()
                    ImporteDebe2 = 0
                    ImporteHaber2 = 0
                    ' OrdenCuenta and Orden are class-level fields, overwritten for every account.
                    OrdenCuenta = dar("NUMPLANCUENTA")
                    Try
                        ' Checks the account number against the group prefixes in a fixed order:
                        ' Activo, Patrimonio, Pasivo, Ingresos, Egresos, Resultados. The first
                        ' match wins, so if one prefix begins another, the earlier group takes
                        ' those accounts. Each test compares Val of the number's first Len(prefix)
                        ' characters with Val(prefix).
                        Orden = Val(OrdenCuenta.Substring(0, Len(Activo)))
                        If Orden = Val(Activo) Then
                            TransporteSaldoDebe -= TransporteSaldoHaber
                            ' Debit-side closing balance is the carried debit minus the carried
                            ' credit, plus this period's debits minus credits. For example, with
                            ' nothing carried, debits of 500 and credits of 200 give ImporteDebe2
                            ' = 300. A credit-heavy asset account produces a negative debit
                            ' balance instead of a credit one.
                            ImporteDebe2 = TransporteSaldoDebe + ImporteDebe1 - ImporteHaber1
                            TransporteSaldoHaber = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Patrimonio)))
                        If Orden = Val(Patrimonio) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ' Credit-side closing balance mirrors the debit case. For example,
                            ' credits of 800 and debits of 300 give ImporteHaber2 = 500, and the
                            ' carried debit is cleared.
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Pasivo)))
                        If Orden = Val(Pasivo) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Ingresos)))
                        If Orden = Val(Ingresos) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Egresos)))
                        If Orden = Val(Egresos) Then
                            TransporteSaldoDebe -= TransporteSaldoHaber
                            ImporteDebe2 = TransporteSaldoDebe + ImporteDebe1 - ImporteHaber1
                            TransporteSaldoHaber = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Resultados)))
                        If Orden = Val(Resultados) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                    Catch ex As Exception
                    End Try
' Only nonzero amounts are written, so zero columns stay DBNull in the Detalle row. Numero1/2 hold
' the carried amounts, Numero3/4 the period sums and Numero5/6 the closing balance.
sigue:
                    If TransporteSaldoDebe <> 0 Then
                        drw("Numero1") = TransporteSaldoDebe
                        Activar = True
                    End If
                    If TransporteSaldoHaber <> 0 Then
                        drw("Numero2") = TransporteSaldoHaber
                        Activar = True
                    End If
                    If ImporteDebe1 <> 0 Then
                        drw("Numero3") = ImporteDebe1
                        Activar = True
                    End If
                    If ImporteHaber1 <> 0 Then
                        drw("Numero4") = ImporteHaber1
                        Activar = True
                    End If
                    If ImporteDebe2 <> 0 Then
                        drw("Numero5") = ImporteDebe2
                        Activar = True
                    End If
                    If ImporteHaber2 <> 0 Then
                        drw("Numero6") = ImporteHaber2
                        Activar = True
                    End If
                    ' An account with no movements and no balance gets no row, and the unused
                    ' NewRow is simply dropped.
                    If Activar = True Then
                        ' The comparison is exact and case-sensitive. Only "BID" labels the row
                        ' with the account description and number. Any other value uses the
                        ' subaccount fields, which the account query turns into '' and 0 when they
                        ' are NULL.
                        If TipoDePlan = "BID" Then
                            drw("Campo1") = des
                            drw("Campo2") = nro
                        Else
                            drw("Campo1") = dessubcta
                            drw("Campo2") = subcta
                        End If
                        ds.Tables("Detalle").Rows.Add(drw)
                    End If

                Loop
            Finally
                ' Closes the account reader and all three connections whether or not the loop
                ' failed. This Try has no Catch, so a database error still propagates to the
                ' caller once the connections are closed.
                If dar IsNot Nothing Then dar.Close()
                cnn.Close()
                abd.Cerrar(cnn)

                cnn2.Close()
                abd.Cerrar(cnn2)

                cnn3.Close()
                abd.Cerrar(cnn3)

            End Try
        Finally

        End Try
        ' Returns the class-level ds, filled with one header row and the Detalle rows added above.
        Return ds
    End Function
    ''' <summary>
    ''' Variant of the report with its own conversion rules driven by FactorCambio and the quotes
    ''' stored on each entry. It adds a fixed rule for accounts starting with 550, and SQL errors
    ''' are shown in a message box instead of propagating.
    ''' </summary>
    Function InfBalanceSumasSaldo(ByVal Direccion As String, _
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
                                  ByVal Desde_Centro_De_Costos As Long, _
                                  ByVal Hasta_Centro_De_Costos As Long, _
                                  ByVal Desde_Sucursal As Long, _
                                  ByVal Hasta_Sucursal As Long, _
                                  ByVal Tamano_Titulo As String, _
                                  Optional ByVal FactorCambio As Integer = 0, _
                                  Optional ByVal MonInforme As Integer = 1, _
                                  Optional ByVal MonPrincipal As Integer = 0, _
                                  Optional ByVal MonSecundaria As Integer = 0, _
                                  Optional ByVal Redondeo As Integer = 0) As DataSet
        ' Replaces the class-level ds on each call, and the same field is returned at the end.
        ds.Dispose()
        ds = New DataSet

        ' The XML at Direccion must provide the Cabecera and Detalle tables used below.
        ds.ReadXml(Direccion)

        Dim TransporteDebe As Decimal
        Dim TransporteHaber As Decimal
        Dim TransporteSaldoDebe As Decimal
        Dim TransporteSaldoHaber As Decimal

        Dim CuentaDesde As String
        Dim CuentaHasta As String
        Dim Empre As Long

        Dim sql As String
        Dim sql3 As String
        Dim txt As String

        Dim cod As Long
        Dim nro As String
        Dim des As String
        Dim CantDecimales As Integer
        Dim variosDebeH As Boolean

        Dim ImporteDebe1 As Decimal
        Dim ImporteHaber1 As Decimal
        Dim ImporteDebe2 As Decimal
        Dim ImporteHaber2 As Decimal
        Dim ImpD As Decimal
        Dim ImpH As Decimal
        ' Opens three connections: cnn for the account list, cnn3 for each account's entries while
        ' that list is still being read, and cnn2, which is closed with the others.
        Dim abd As New BD.ABD
        cnn = abd.Abrir
        abd = New BD.ABD
        cnn2 = abd.Abrir
        abd = New BD.ABD
        cnn3 = abd.Abrir
        Dim drw As DataRow
        Try
            Dim DateDesde As DateTime = CDate("01/01/" & CDate(Desde).Year - 1)
            Dim DateHasta As DateTime = CDate("31/12/" & CDate(Hasta).Year - 1)

            sql = ""
            ''Inicilizaciones de Variables y Seteos Generales
            sql = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf _
                & " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf _
                & " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9) " & vbCrLf _
                & " set @Empre " & vbTab & vbTab & "= " & EmpCodigo & vbTab & vbTab & vbCrLf _
                & " set @Desde" & vbTab & vbTab & "= '" & CDate(Desde) & " 00:00:00.000' " & vbTab & vbTab & vbCrLf _
                & " set @Hasta" & vbTab & vbTab & "= '" & CDate(Hasta) & " 00:00:00.000'" & vbTab & vbTab & vbCrLf _
                & " set @CuentaDesde" & vbTab & "= '1000000000000'" & vbTab & "    " & vbCrLf _
                & " set @CuentaHasta" & vbTab & "= '9000000000000'       " & vbCrLf _
                & " "
            ' Same padded-number account selection as the other report, but without the subaccount
            ' columns, since these rows are always labelled by account.
            txt = sql & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf _
            & " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, c.NIVELCUENTA as Nivel, " & vbCrLf _
            & " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta " & vbCrLf _
            & " from plancuentas c where c.codempresa = @Empre  " & vbCrLf _
            & " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde  " & vbCrLf _
            & " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta  " & vbCrLf _
            & " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA, c.NIVELCUENTA " & vbCrLf _
            & " Order by Cuenta " & vbCrLf _
            & vbTab
            Try
                cmd = New SqlCommand(txt, cnn)
                ' CommandTimeout is in seconds, so both queries here get a very long limit instead
                ' of the 30-second default.
                cmd.CommandTimeout = 300000
                dar = cmd.ExecuteReader
                drw = ds.Tables("Cabecera").NewRow
                drw("Campo1") = EmpDescripcion
                ' Title sizes that Val reads as zero fall back to 14.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drw("Numero15") = Val(Tamano_Titulo)
                drw("Campo2") = Desde
                drw("Campo3") = Hasta
                ds.Tables("Cabecera").Rows.Add(drw)
                Dim Activar As Boolean
                Do While dar.Read
                    Activar = False
                    drw = ds.Tables("Detalle").NewRow
                    cod = dar("codplancuenta")
                    nro = dar("numplancuenta")
                    des = dar("Desplancuenta")
                    sql3 = ""
                    'Sumas de la Cuenta entre el Desde y el Hasta
                    sql3 = sql & " " & vbCrLf _
                    & " /*Sumas de la Cuenta entre el Desde y el Hasta*/ " & vbCrLf _
                    & " select d.coddetasiento, a.numasiento, a.fechaasiento,a.cotizacion1,a.cotizacion2,a.codmoneda, rtrim(d.comentario) as Comentario,d.ImporteD,d.ImporteH, (d.ImporteD * a.cotizacion1) as ImporteDinf, (a.cotizacion1 * d.ImporteH ) as ImporteHinf " & vbCrLf _
                    & " from detasiento d, asientos a " _
                    & "where a.codempresa = @Empre and " _
                    & "a.codasiento = d.codasiento AND d.codplancuenta = " & cod & " " & vbCrLf _
                    & " AND (a.fechaasiento between @Desde and @hasta) " & vbCrLf _
                    & " /*AND (a.fechaasiento between @Inicio and @Fin) */  "


                    ' Each range filter is added only when both of its bounds are nonzero.
                    If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                        sql3 = sql3 & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If
                    If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                        sql3 = sql3 & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If

                    sql3 = sql3 & " order by a.numasiento, a.fechaasiento, d.comentario "

                    ' Runs on cnn3 while dar still holds cnn, and the reader is closed after the
                    ' loop so that the connection is free for the next account.
                    cmd3 = New SqlCommand(sql3, cnn3)
                    cmd3.CommandTimeout = 300000
                    dar3 = cmd3.ExecuteReader
                    ImporteDebe1 = 0
                    ImporteHaber1 = 0
                    Dim fecha1 As Date
                    Do While dar3.Read
                        ' The Integer FactorCambio is read as a Boolean here, so any nonzero value
                        ' takes this branch. For example, with ImporteD 100, cotizacion1 3 and
                        ' FactorCambio 2, a line in another currency adds 300 / 2 = 150. A line in
                        ' the report currency adds 100, or 50 if that currency is also the
                        ' secondary one.
                        If FactorCambio Then
                            If MonInforme = dar3("CODMONEDA") Then
                                If MonSecundaria = dar3("CODMONEDA") Then
                                    ImporteDebe1 += dar3("ImporteD") / FactorCambio
                                    ImporteHaber1 += dar3("ImporteH") / FactorCambio
                                Else
                                    ImporteDebe1 += dar3("ImporteD")
                                    ImporteHaber1 += dar3("ImporteH")
                                End If
                            Else
                                ImporteDebe1 += dar3("ImporteDinf") / FactorCambio
                                ImporteHaber1 += dar3("ImporteHinf") / FactorCambio
                            End If
                        Else
                            ' Without a factor, lines in the report currency or the secondary
                            ' currency are added unchanged. Other lines are converted as amount ×
                            ' cotizacion1 / cotizacion2, so 100 with quotes 3 and 6 adds 50.
                            tempCODMONEDA = dar3("CODMONEDA")
                            tempCotizacion2 = dar3("COTIZACION2")
                            If MonInforme = dar3("CODMONEDA") Then
                                ImporteDebe1 += dar3("ImporteD")
                                ImporteHaber1 += dar3("ImporteH")
                            Else
                                If MonSecundaria = tempCODMONEDA Then
                                    ImporteDebe1 += dar3("ImporteD")
                                    ImporteHaber1 += dar3("ImporteH")
                                Else
                                    ImporteDebe1 += (dar3("ImporteDinf") / tempCotizacion2)
                                    ImporteHaber1 += (dar3("ImporteHinf") / tempCotizacion2)
                                End If
                            End If
                        End If
                        ' Rounding is applied to the running totals after every line, not once per
                        ' account. Math.Round uses banker's rounding by default, so with Redondeo
                        ' 0 a total of 2.5 becomes 2 and 3.5 becomes 4.
                        ImporteDebe1 = Math.Round(CDbl(ImporteDebe1), Redondeo)
                        ImporteHaber1 = Math.Round(CDbl(ImporteHaber1), Redondeo)
                    Loop
                    dar3.Close()
                    ImporteDebe2 = 0
                    ImporteHaber2 = 0
                    OrdenCuenta = dar("NUMPLANCUENTA")
                    Try
                        ' Same first-match prefix chain as the other report: Activo and Egresos
                        ' give a debit-side closing balance, while Patrimonio, Pasivo, Ingresos
                        ' and Resultados give a credit-side one.
                        Orden = Val(OrdenCuenta.Substring(0, Len(Activo)))
                        If Orden = Val(Activo) Then
                            TransporteSaldoDebe -= TransporteSaldoHaber
                            ' For example, with nothing carried, debits of 500 and credits of 200
                            ' give a debit-side balance of 300.
                            ImporteDebe2 = TransporteSaldoDebe + ImporteDebe1 - ImporteHaber1
                            TransporteSaldoHaber = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Patrimonio)))
                        If Orden = Val(Patrimonio) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Pasivo)))
                        If Orden = Val(Pasivo) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Ingresos)))
                        If Orden = Val(Ingresos) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Egresos)))
                        If Orden = Val(Egresos) Then
                            TransporteSaldoDebe -= TransporteSaldoHaber
                            ImporteDebe2 = TransporteSaldoDebe + ImporteDebe1 - ImporteHaber1
                            TransporteSaldoHaber = 0
                            GoTo sigue
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Resultados)))
                        If Orden = Val(Resultados) Then
                            TransporteSaldoHaber -= TransporteSaldoDebe
                            ImporteHaber2 = TransporteSaldoHaber + ImporteHaber1 - ImporteDebe1
                            TransporteSaldoDebe = 0
                            GoTo sigue
                        End If
                        ' Accounts that match none of the prefixes but whose first three digits
                        ' read as 550 get a debit-side balance. The earlier prefixes are checked
                        ' first, so they take precedence.
                        Orden = Val(OrdenCuenta.Substring(0, 3))
                        If Orden = 550 Then
                            TransporteSaldoDebe -= TransporteSaldoHaber
                            ImporteDebe2 = TransporteSaldoDebe + ImporteDebe1 - ImporteHaber1
                            TransporteSaldoHaber = 0
                            GoTo sigue
                        End If
                    Catch ex As Exception
                    End Try
' Writes only the nonzero amounts into Numero1–6 (carried, period sums, closing balance) and marks
' the row for adding.
sigue:
                    If TransporteSaldoDebe <> 0 Then
                        drw("Numero1") = TransporteSaldoDebe
                        Activar = True
                    End If
                    If TransporteSaldoHaber <> 0 Then
                        drw("Numero2") = TransporteSaldoHaber
                        Activar = True
                    End If
                    If ImporteDebe1 <> 0 Then
                        drw("Numero3") = ImporteDebe1
                        Activar = True
                    End If
                    If ImporteHaber1 <> 0 Then
                        drw("Numero4") = ImporteHaber1
                        Activar = True
                    End If
                    If ImporteDebe2 <> 0 Then
                        drw("Numero5") = ImporteDebe2
                        Activar = True
                    End If
                    If ImporteHaber2 <> 0 Then
                        drw("Numero6") = ImporteHaber2
                        Activar = True
                    End If
                    ' Rows here are always labelled with the account description and number.
                    If Activar = True Then
                        drw("Campo1") = des
                        drw("Campo2") = nro
                        ds.Tables("Detalle").Rows.Add(drw)
                    End If

                Loop
            Catch ex As SqlException
                MsgBox(ex.ToString)
            Finally
                ' Closes the account reader if it was opened, then all three connections.
                If dar IsNot Nothing Then dar.Close()
                cnn.Close()
                abd.Cerrar(cnn)

                cnn2.Close()
                abd.Cerrar(cnn2)

                cnn3.Close()
                abd.Cerrar(cnn3)
            End Try
        Finally

        End Try
        ' Returns the class-level ds filled by this call.
        Return ds
    End Function

#End Region

End Class
