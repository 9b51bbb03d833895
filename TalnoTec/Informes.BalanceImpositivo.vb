' Builds report DataSets by loading a table layout from an XML file, querying SQL Server, and
' adding rows to its "Cabecera" (header) and "Detalle" (detail) tables through generic Campo and
' Numero columns. InfActivoFijo2 lists the revaluation rows of one fixed asset and adds a header
' row that counts them. The two balance functions run the same company header query first and then
' a per-account sums query on the same open connection. Each account is classed by the first digit
' of its number, and a result row is then inserted among the detail rows. InfBalanceImpositivoPNUD
' converts each currency group through CalculoMoneda instead of dividing by a factor.
Imports System.Data.SqlClient

Partial Public Class Informes


#Region "Ver Datos Del Activo Fijo"
    ''' <summary>
    ''' Returns a DataSet read from Direccion, with one Detalle row per REVALUO row of CodActivo and
    ''' then one Cabecera row that holds the company text, asset text, percentage, residual value
    ''' and row count.
    ''' </summary>
    Public Function InfActivoFijo2(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String,
    ByVal ValorResidual As String, ByVal PorcentajeRevaluo As String, ByVal CodActivo As Integer, ByVal descriActivo As String, ByVal Tamano_Titulo As String) As DataSet
        Dim ds As DataSet = New DataSet
        ' The XML must define the "Detalle" and "Cabecera" tables with the Campo/Numero columns
        ' used below; if a table is missing, ds.Tables returns Nothing and NewRow then throws.
        ds.ReadXml(Direccion)
        cnn = ser.Abrir()
        ' ISNULL turns missing amounts into 0 so Math.Round below never receives DBNull. The loop
        ' reads by these aliases, so renaming an alias means renaming it there too.
        sql = "select ISNULL(R.RAVALUOANTERIOR,0) AS REVALUOANTERIOR,ISNULL(R.DEPRECIAACUMULADA,0) AS DEPRECIACIONACUMULADA, " + vbCrLf +
              "ISNULL(R.CUOTADEPRE,0) AS CUOTADEPRE, ISNULL(R.MONTOEJERCICIO,0) AS MONTOEJERCICIO, " + vbCrLf +
              " ISNULL(R.INICIO,'') AS INICIO, ISNULL(R.FIN,'') AS FIN from REVALUO R WHERE R.CODACTIVO = " & CodActivo & vbCrLf

        Dim dr As DataRow
        Dim lngCantidad As Long

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                lngCantidad = 0
                ' Each reader row becomes one Detalle row. Math.Round with 0 digits rounds to even
                ' by default, so 1234.5 becomes 1234 and 1235.5 becomes 1236.
                While dar.Read()
                    dr = ds.Tables("Detalle").NewRow
                    dr.Item("Campo3") = Math.Round(dar.Item("REVALUOANTERIOR"), 0)
                    dr.Item("Campo4") = Math.Round(dar.Item("DEPRECIACIONACUMULADA"), 0)
                    dr.Item("Campo5") = Math.Round(dar.Item("CUOTADEPRE"), 0)
                    dr.Item("Campo6") = Math.Round(dar.Item("MONTOEJERCICIO"), 0)
                    dr.Item("Campo7") = (dar.Item("INICIO"))
                    dr.Item("Campo8") = (dar.Item("FIN"))
                    ds.Tables("Detalle").Rows.Add(dr)
                    ' Counts only the rows added in this call; it stays 0 when the asset has no
                    ' REVALUO rows, and the header row is still added.
                    lngCantidad += 1
                End While
                ' The header row is built after the loop so that Numero1 gets the final count;
                ' each call adds exactly one Cabecera row unless reading throws first.
                dr = ds.Tables("Cabecera").NewRow
                dr.Item("Campo1") = EmpDescripcion
                ' Val returns 0 for empty or non-numeric text, so those inputs fall back to 14
                ' just like an explicit 0.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                dr.Item("Campo2") = descriActivo
                ' The percentage and residual value are stored as the caller's text, without
                ' parsing or rounding.
                dr.Item("Campo3") = PorcentajeRevaluo
                dr.Item("Campo4") = ValorResidual
                dr.Item("Numero1") = lngCantidad
                ds.Tables("Cabecera").Rows.Add(dr)
            Finally
                ' This runs whether or not reading failed; an error goes on to the caller once
                ' this block has run.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ' This outer block also runs when creating or executing the command fails, which
            ' happens before the inner Try is entered.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        ' Returns the DataSet read from Direccion, with the new rows appended to the tables the
        ' file defined.
        Return ds
    End Function


#End Region

#Region "Balance Impositivo"
    ''' <summary>
    ''' Returns a DataSet with one header row per match of the company query and one Detalle row per
    ''' account with entries in the range. Activo through Resultados are digit strings matched
    ''' against the first digit of each account number. FactorCambio divides the converted sums, and
    ''' Redondeo sets the decimal places.
    ''' </summary>
    Function InfBalanceImpositivo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String,
                                  ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Patrimonio As String,
                                  ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String,
                                  ByVal Futuro1 As String, ByVal Futuro2 As String,
                                  ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long,
                                  ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal FactorCambio As Integer = 0,
                                  Optional MonInforme As Integer = 1, Optional MonPrincipal As Integer = 0, Optional MonSecundaria As Integer = 0, Optional Redondeo As Integer = 0) As DataSet
        'Cargar el resultado del ejercicio
        Dim NumeroCuentaResultado, descripcionCuentaResultado, ordenCuentaResultado As String
        ' A factor of 0 means no conversion.
        If FactorCambio = 0 Then FactorCambio = 1
        ' ds is not declared in this method, so it must already hold an object when Dispose is
        ' called. The DataSet returned here stays in ds until the next balance call replaces it.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)
        ' This local ser shadows the one InfActivoFijo2 uses, so the connection below is opened
        ' and closed through this instance.
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim dr As DataRow
        Try
            sql = ""
            ' The comma joins act as inner joins: if the company has no conparametro row, or its
            ' cuentaresultado is not in plancuentas, no header row is added and the result-account
            ' description stays Nothing.
            sql = "SELECT " + vbCrLf
            sql += "RTRIM(isnull(e.nomcontribuyente,   '')) 	AS NOMCONTRIBUYENTE, " + vbCrLf
            sql += "RTRIM(isnull(e.ruccontribuyente,   '')) 	AS RUCCONTRIBUYENTE, " + vbCrLf
            sql += "RTRIM(isnull(e.nomrepresentante,   '')) 	AS NOMREPRESENTANTE, " + vbCrLf
            sql += "RTRIM(isnull(e.rucrepresentante,   ''))	AS RUCREPRESENTANTE, " + vbCrLf
            sql += "RTRIM(isnull(c.nomcontador,        '')) 	AS NOMCONTADOR,      " + vbCrLf
            sql += "RTRIM(isnull(c.ruccontador,        '')) 	AS RUCONTADOR,       " + vbCrLf
            sql += "RTRIM(isnull(c.formularionro,      '')) 	AS FORMULARIONRO,    " + vbCrLf
            sql += "c.cuentaresultado 			                AS RESULTADO,        " + vbCrLf
            sql += "p.numplancuenta				            AS NUMRESULTADO,     " + vbCrLf
            sql += "rtrim(isnull(p.desplancuenta, '')) 	    AS DESRESULTADO,     " + vbCrLf
            sql += "RTRIM(isnull(c.nroorden2,           ''))   AS NROORDEN          " + vbCrLf
            sql += "FROM empresa e, conparametro c, plancuentas p                   " + vbCrLf
            sql += "WHERE e.codempresa =  c.codempresa                              " + vbCrLf
            sql += "AND p.codplancuenta = c.cuentaresultado                         " + vbCrLf
            sql += "AND e.codempresa = " & EmpCodigo & "                            "
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            cmd = New SqlCommand(sql, cnn)
            ' CommandTimeout is in seconds, so 300000 allows roughly 83 hours.
            cmd.CommandTimeout = 300000
            dar = cmd.ExecuteReader
            Try
                ' Each matching row adds a header row, and the last row read supplies the
                ' result-account values used later.
                While dar.Read
                    dr = ds.Tables("Cabecera").NewRow
                    dr.Item("Campo1") = EmpDescripcion
                    dr.Item("Campo2") = dar("NOMCONTRIBUYENTE")
                    dr.Item("Campo3") = dar("RUCCONTRIBUYENTE")
                    dr.Item("Campo4") = dar("NOMREPRESENTANTE")
                    dr.Item("Campo5") = dar("RUCREPRESENTANTE")
                    dr.Item("Campo6") = dar("NOMCONTADOR")
                    dr.Item("Campo7") = dar("RUCONTADOR")
                    dr.Item("Campo8") = Desde
                    dr.Item("Campo9") = Hasta
                    dr.Item("Campo10") = dar("formularionro")
                    dr.Item("Campo11") = dar("nroorden")
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    NumeroCuentaResultado = dar("RESULTADO")
                    ' Of these three values, only the description is used later, as the label of
                    ' the result row inserted after the detail loop.
                    ordenCuentaResultado = dar("NUMRESULTADO")
                    descripcionCuentaResultado = dar("DESRESULTADO")
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14

                    ' Numero15 gets the numeric title size, with 0 or non-numeric text turned into
                    ' 14 on the line above.
                    dr.Item("Numero15") = Val(Tamano_Titulo)
                    ds.Tables("Cabecera").Rows.Add(dr)
                End While
            Finally
                dar.Close()
            End Try
        Catch
            ' If the header step fails, the connection is closed and the error is rethrown, so the
            ' detail query never runs. On success, the connection stays open for the detail query.
            cnn.Close()
            ser.Cerrar(cnn)
            Throw
        Finally

        End Try

        '************************
        Dim I As Integer
        Dim m As Long = 0
        '*************************
        Dim SumaD, SumaH As Decimal
        ' Assigning Nothing to a Long gives 0, and 0 is the "no income or expense row seen yet"
        ' marker tested in the loop.
        Dim ContPrimerEgresoResultados As Long = Nothing
        ' These totals run across all accounts and are combined into the result row once reading
        ' ends.
        Dim SubSubTotalGastos, TotalGastos, SubSubTotalOtrosIngresos As Decimal
        ''''''''''''''''''''''''''''''''''''''''''

        sql = ""
        ' Each detail line is multiplied by its entry's cotizacion1 before summing, so each
        ' account total is already converted. Entries marked as closing or deleted are left out.
        sql = "select d.codplancuenta, rtrim(p.desplancuenta) as desplancuenta , rtrim(p.numplancuenta) as numplancuenta, " + vbCrLf
        sql += " sum(d.importeD * a.cotizacion1) as SumasDebe, sum(d.importeH * a.cotizacion1) as SumasHaber," + vbCrLf
        sql += " sum(d.importeD * a.cotizacion1) - sum(d.importeH * a.cotizacion1) as SaldosDebe, " + vbCrLf
        sql += " sum(d.importeH * a.cotizacion1) - sum(d.importeD * a.cotizacion1) as SaldosHaber " + vbCrLf
        sql += " from detasiento d, asientos a, plancuentas p" + vbCrLf
        sql += " where d.codasiento = a.codasiento and d.codplancuenta = p.codplancuenta" + vbCrLf
        sql += " AND a.marcacierre = 0 and a.eliminado = 0 AND a.codempresa = " & EmpCodigo & "  " + vbCrLf

        ' The dates travel as parameters and are parsed with style 103, so Desde and Hasta must be
        ' day/month/year text. BETWEEN includes both ends.
        sql += " AND a.fechaasiento BETWEEN CONVERT(DATETIME, @Desde, 103) AND CONVERT(DATETIME, @Hasta, 103)"
        ' The cost-center filter applies only when both bounds are nonzero; if either is 0, all
        ' cost centers are included. The branch filter below works the same way.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql += " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql += " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If
        ' Rows come back in account-number order, and the result-row position computed below
        ' depends on that order.
        sql = sql + " GROUP BY d.codplancuenta,  p.desplancuenta, p.numplancuenta, p.numplancuenta  order by  p.numplancuenta"

        Try
            cmd = New SqlCommand(sql, cnn)
            ' A Nothing argument is replaced with empty text so the parameter always carries a
            ' value.
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            cmd.CommandTimeout = 300000
            dar = cmd.ExecuteReader
            Dim cuenta As String
            Dim desplancuenta As String

            Try
                While dar.Read
                    cuenta = dar("numplancuenta")
                    desplancuenta = dar("desplancuenta")
                    ' Each sum passes through aux.Text and aux.TextoSQL before the division, which
                    ' uses aux.Text as it stands afterward.
                    aux.Text = 0

                    aux.Text = dar("SumasDebe")
                    aux.TextoSQL(aux.Text)
                    ' The query already multiplied each line by cotizacion1, so this divides the
                    ' converted total; a sum of 1500000 with a factor of 1000 gives 1500.
                    SumaD = aux.Text / FactorCambio
                    ' Resetting aux.Text before each read keeps the debit value from carrying into
                    ' the credit step.
                    aux.Text = 0
                    aux.Text = dar("SumasHaber")

                    aux.TextoSQL(aux.Text)
                    SumaH = aux.Text / FactorCambio

                    ' redondea y lo hace a decimal de forma muy mala pero redonda para continuar

                    Dim value As Double = SumaD
                    ' Rounds through Double to Redondeo decimal places, rounding to even by
                    ' default: 1500.456 with Redondeo 2 gives 1500.46. Math.Round throws if
                    ' Redondeo is outside 0 to 15.
                    SumaD = Math.Round(value, Redondeo)

                    Dim value2 As Double = SumaH
                    SumaH = Math.Round(value2, Redondeo)


                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '''''''''''''''       PARA EL BALANCE DE RESULTADOS     ''''
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim SumasResultado As Decimal = 0
                    ' These are declared inside the loop with initializers, so every account
                    ' starts at zero, and a class that does not match leaves its columns unset.
                    Dim SumasPasivo As Decimal = 0
                    Dim SumaConSinRedDeb As Decimal = 0
                    Dim SumaConSinRedHab As Decimal = 0
                    Dim SumasEgresos As Decimal = 0
                    Dim SumasIngresos As Decimal = 0
                    Dim swPlas As Integer

                    If True Then
                        ''''''''''''''''
                        swPlas = cuenta.Substring(0, 1)
                        dr = ds.Tables("Detalle").NewRow
                        dr.Item("Campo1") = desplancuenta

                        ' swPlas is the first character of the account number converted to
                        ' Integer; an empty number or a non-digit first character throws. Example:
                        ' account "1.01" with Activo "1", debits 500 and credits 200, gives 300 in
                        ' Numero3 and Numero5.
                        If swPlas = Val(Activo) Then ''0
                            SumasResultado = SumaD - SumaH
                            SumaConSinRedDeb = SumaD - SumaH
                        End If

                        ' Liability and equity accounts take the credit balance (credits minus
                        ' debits), which goes to Numero4 and Numero6.
                        If swPlas = Val(Pasivo) Then ''1
                            SumasPasivo = SumaH - SumaD
                            SumaConSinRedHab = SumaH - SumaD
                        End If

                        ' The checks do not exclude one another, so if two class parameters hold
                        ' the same digit, an account gets the values of every matching block.
                        If swPlas = Val(Patrimonio) Then    ''2
                            SumasPasivo = SumaH - SumaD
                            SumaConSinRedHab = SumaH - SumaD
                        End If

                        ' Income accounts fill Numero4 with the credit balance and also Numero8,
                        ' which feeds the income total.
                        If swPlas = Val(Ingresos) Then ''3
                            SumasPasivo = SumaH - SumaD
                            SumasIngresos = SumaH - SumaD
                        End If

                        If swPlas = Val(Egresos) Then
                            SumasEgresos = SumaD - SumaH
                        End If

                        ' Expense accounts, and accounts whose digit equals Resultados, put the
                        ' debit balance in Numero3. Only expense accounts also fill Numero7.
                        If swPlas = Val(Egresos) Or swPlas = Val(Resultados) Then ''4
                            SumasResultado = SumaD - SumaH
                        End If

                        ' Zero values are left unset rather than written as 0, so those cells stay
                        ' empty.
                        If SumaD <> 0 Then dr.Item("Numero1") = SumaD
                        If SumaH <> 0 Then dr.Item("Numero2") = SumaH

                        If SumasResultado <> 0 Then dr.Item("Numero3") = SumasResultado
                        If SumasPasivo <> 0 Then dr.Item("Numero4") = SumasPasivo

                        If Val(SumaConSinRedDeb) <> 0 Then dr.Item("Numero5") = Val(SumaConSinRedDeb)
                        If Val(SumaConSinRedHab) <> 0 Then dr.Item("Numero6") = Val(SumaConSinRedHab)
                        If Val(SumasEgresos) <> 0 Then
                            ' Rows.Count before Add equals the index this row will take; with 12
                            ' rows already added, the marker becomes 12. If the first such row is
                            ' row 0, the marker stays 0 and a later matching row sets it.
                            If ContPrimerEgresoResultados = 0 Then ContPrimerEgresoResultados = dr.Table.Rows.Count
                            dr.Item("Numero7") = Val(SumasEgresos)
                            ' The expense total adds up the rounded, converted debit balances of
                            ' each expense account.
                            SubSubTotalGastos += Val(SumasEgresos)
                        End If

                        If Val(SumasIngresos) <> 0 Then
                            If ContPrimerEgresoResultados = 0 Then ContPrimerEgresoResultados = dr.Table.Rows.Count
                            dr.Item("Numero8") = Val(SumasIngresos)
                            SubSubTotalOtrosIngresos += (Val(SumasIngresos))
                        End If
                        dr.Item("Campo2") = cuenta
                        ds.Tables("Detalle").Rows.Add(dr)
                    End If
                End While
            Finally
                ' Because this is inside Finally, the result row is also inserted when reading
                ' throws, and then the error goes on to the caller.
                If ds.Tables("Detalle").Rows.Count > 0 Then

                    ' The result is income minus expenses: income 1000 and expenses 700 give 300
                    ' in Numero6 and Numero7.
                    TotalGastos = SubSubTotalOtrosIngresos - SubSubTotalGastos
                    dr = ds.Tables("Detalle").NewRow

                    dr.Item("Campo1") = descripcionCuentaResultado
                    dr.Item("Numero6") = TotalGastos
                    dr.Item("Numero7") = TotalGastos
                    ' With no income or expense rows, the marker falls back to the last index;
                    ' with 5 rows that is 4, so the row is inserted at index 3.
                    If ContPrimerEgresoResultados = 0 Then
                        ContPrimerEgresoResultados = ds.Tables("Detalle").Rows.Count - 1
                    End If
                    ' The row goes one index before the marker: with marker 12, it lands at index
                    ' 11, ahead of the last row added before the first income or expense row.
                    ' Math.Max keeps the index at 0 or above when the marker is 0.
                    ds.Tables("Detalle").Rows.InsertAt(dr, Math.Max(ContPrimerEgresoResultados - 1, 0))
                End If

                ' The outer Finally repeats these closes for paths where this block never ran.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ' This runs after the inner cleanup and also when the command fails before the reader
            ' exists.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds

    End Function
#End Region


#Region "Balance Impositivo PNUD"
    ''' <summary>
    ''' Same report as InfBalanceImpositivo, but the sums are grouped per account and per entry
    ''' currency and rates. An account can therefore produce several Detalle rows, and each group is
    ''' converted through CalculoMoneda with Redondear instead of being divided by a factor.
    ''' </summary>
    Function InfBalanceImpositivoPNUD(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String,
                                  ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Patrimonio As String,
                                  ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String,
                                  ByVal Futuro1 As String, ByVal Futuro2 As String,
                                  ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long,
                                  ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal Moneda_del_informe As Integer = 0, Optional ByVal Moneda_Principal As Integer = 0, Optional ByVal Moneda_Secundaria As Integer = 0, Optional ByVal Redondear As Integer = 0, Optional ByVal TipoDePlan As String = "BID") As DataSet
        'Cargar el resultado del ejercicio
        Dim NumeroCuentaResultado, descripcionCuentaResultado, ordenCuentaResultado As String

        ' This shares ds with InfBalanceImpositivo, so a call to either function replaces what the
        ' other returned.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim ser As New BD.ABD
        cnn = ser.Abrir()
        Dim dr As DataRow
        Dim cod_cta As String = ""
        Dim cuenta As String = "k"
        Try
            sql = ""
            sql = "SELECT " + vbCrLf
            sql += "RTRIM(isnull(e.nomcontribuyente,   '')) 	AS NOMCONTRIBUYENTE, " + vbCrLf
            sql += "RTRIM(isnull(e.ruccontribuyente,   '')) 	AS RUCCONTRIBUYENTE, " + vbCrLf
            sql += "RTRIM(isnull(e.nomrepresentante,   '')) 	AS NOMREPRESENTANTE, " + vbCrLf
            sql += "RTRIM(isnull(e.rucrepresentante,   ''))	AS RUCREPRESENTANTE, " + vbCrLf
            sql += "RTRIM(isnull(c.nomcontador,        '')) 	AS NOMCONTADOR,      " + vbCrLf
            sql += "RTRIM(isnull(c.ruccontador,        '')) 	AS RUCONTADOR,       " + vbCrLf
            sql += "RTRIM(isnull(c.formularionro,      '')) 	AS FORMULARIONRO,    " + vbCrLf
            sql += "c.cuentaresultado 			                AS RESULTADO,        " + vbCrLf
            sql += "p.numplancuenta				            AS NUMRESULTADO,     " + vbCrLf
            sql += "rtrim(isnull(p.desplancuenta, '')) 	    AS DESRESULTADO,     " + vbCrLf
            sql += "RTRIM(isnull(c.nroorden2,           ''))   AS NROORDEN          " + vbCrLf
            sql += "FROM empresa e, conparametro c, plancuentas p                   " + vbCrLf
            sql += "WHERE e.codempresa =  c.codempresa                              " + vbCrLf
            sql += "AND p.codplancuenta = c.cuentaresultado                         " + vbCrLf
            sql += "AND e.codempresa = " & EmpCodigo & "                            "
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            cmd = New SqlCommand(sql, cnn)
            ' No CommandTimeout is set here, so SqlCommand's default of 30 seconds applies to both
            ' queries of this function.
            dar = cmd.ExecuteReader
            Try
                While dar.Read
                    dr = ds.Tables("Cabecera").NewRow
                    dr.Item("Campo1") = EmpDescripcion
                    dr.Item("Campo2") = dar("NOMCONTRIBUYENTE")
                    dr.Item("Campo3") = dar("RUCCONTRIBUYENTE")
                    dr.Item("Campo4") = dar("NOMREPRESENTANTE")
                    dr.Item("Campo5") = dar("RUCREPRESENTANTE")
                    dr.Item("Campo6") = dar("NOMCONTADOR")
                    dr.Item("Campo7") = dar("RUCONTADOR")
                    dr.Item("Campo8") = Desde
                    dr.Item("Campo9") = Hasta
                    dr.Item("Campo10") = dar("formularionro")
                    dr.Item("Campo11") = dar("nroorden")
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    NumeroCuentaResultado = dar("RESULTADO")
                    ordenCuentaResultado = dar("NUMRESULTADO")
                    descripcionCuentaResultado = dar("DESRESULTADO")
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14

                    ' Unlike InfBalanceImpositivo, the title text itself is stored rather than Val
                    ' of it, so the Numero15 column converts it.
                    dr.Item("Numero15") = Tamano_Titulo
                    ds.Tables("Cabecera").Rows.Add(dr)
                End While
            Finally
                dar.Close()
            End Try
        Catch
            cnn.Close()
            ser.Cerrar(cnn)
            Throw
        Finally

        End Try

        '************************
        Dim I As Integer
        Dim m As Long = 0
        '*************************
        Dim ContPrimerEgresoResultados As Long
        Dim SubSubTotalGastos, TotalGastos As Decimal
        ' A Long set to Nothing is 0, which serves as the "not yet set" marker for the first
        ' income or expense row.
        ContPrimerEgresoResultados = Nothing
        Dim SubSubTotalOtrosIngresos As Decimal
        ''''''''''''''''''''''''''''''''''''''''
        sql = ""
        sql = "select d.codplancuenta, rtrim(p.desplancuenta) as desplancuenta , rtrim(p.numplancuenta) as numplancuenta, " + vbCrLf
        sql += " ISNULL(p.subcuenta,0) as subcuenta, isnull(rtrim(p.dessubcuenta),'') as desplancuenta, " + vbCrLf
        sql += " a.codmoneda, a.cotizacion1, a.cotizacion2, " + vbCrLf
        ' Amounts are summed in each entry's own currency. Grouping by codmoneda, cotizacion1 and
        ' cotizacion2 keeps each group's lines under a single rate pair, so the rates read per row
        ' apply to every amount in that sum.
        sql += " sum(d.importeD) as SumasDebe, sum(d.importeH) as SumasHaber," + vbCrLf
        sql += " sum(d.importeD) - sum(d.importeH) as SaldosDebe, " + vbCrLf
        sql += " sum(d.importeH) - sum(d.importeD) as SaldosHaber " + vbCrLf
        sql += " from detasiento d, asientos a, plancuentas p" + vbCrLf
        sql += " where d.codasiento = a.codasiento and d.codplancuenta = p.codplancuenta" + vbCrLf
        sql += " AND a.marcacierre = 0 and a.eliminado = 0 AND a.codempresa = " & EmpCodigo & "  " + vbCrLf
        ' Without CONVERT, SQL Server interprets Desde and Hasta under the session's date
        ' settings, not style 103 as in InfBalanceImpositivo.
        sql += " AND a.fechaasiento BETWEEN @Desde AND @Hasta "
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql += " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql += " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If
        sql = sql + " GROUP BY d.codplancuenta,  p.desplancuenta, p.numplancuenta, p.subcuenta, p.dessubcuenta, " + vbCrLf
        ' Ordering is by account number only, so the currency groups of a single account come back
        ' in no set order.
        sql = sql + " a.codmoneda, a.cotizacion1, a.cotizacion2 order by  p.numplancuenta "

        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@Desde", If(Desde, ""))
            cmd.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
            dar = cmd.ExecuteReader
            Dim desplancuenta As String
            Dim codmoneda As Integer
            Dim cot1Suma, cot2Suma As Decimal

            Dim moneda_aux As Decimal
            Try

                While dar.Read

                    ' The rates and currency are read per row, because each row is a separate
                    ' currency/rate group.
                    cot1Suma = dar("Cotizacion1")
                    cot2Suma = dar("Cotizacion2")
                    codmoneda = dar("CODMONEDA")
                    dr = ds.Tables("Detalle").NewRow
                    cuenta = (dar("numplancuenta"))
                    cod_cta = cuenta

                    desplancuenta = (dar("desplancuenta"))
                    Dim SumaD_Moneda_Principal As String
                    Dim SumaH_Moneda_Principal As String
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    moneda_aux = 0
                    moneda_aux = dar("SumasDebe")
                    ' CalculoMoneda returns a String. The subtractions and totals below convert
                    ' these strings to numbers implicitly and store the results back as text.
                    SumaD_Moneda_Principal = CalculoMoneda(Moneda_del_informe, cot1Suma, cot2Suma, moneda_aux, codmoneda, Redondear, Moneda_Principal, Moneda_Secundaria)
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    moneda_aux = 0
                    moneda_aux = dar("SumasHaber")
                    SumaH_Moneda_Principal = CalculoMoneda(Moneda_del_informe, cot1Suma, cot2Suma, moneda_aux, codmoneda, Redondear, Moneda_Principal, Moneda_Secundaria)
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    Dim ResultadoDebe_Moneda_Principal As String
                    Dim SaldoH_Moneda_Principal As String
                    Dim SaldoD_Moneda_Principal As String
                    Dim PasivoHaber_Moneda_Principal As String
                    Dim EgresoDebe_Moneda_Principal As String
                    Dim IngresoHaber_Moneda_Principal As String

                    Dim swPlas As Integer

                    If True Then
                        ' Every result string starts empty each row; Val("") is 0, so a class that
                        ' does not match writes nothing.
                        ResultadoDebe_Moneda_Principal = "" : SaldoH_Moneda_Principal = "" : SaldoD_Moneda_Principal = ""
                        PasivoHaber_Moneda_Principal = "" : EgresoDebe_Moneda_Principal = "" : IngresoHaber_Moneda_Principal = ""

                        ''''''''''''''''
                        swPlas = cuenta.Substring(0, 1)
                        'esto debe ir asi porque se debe modificar de acuerdo a la estructura de cada empresa
                        dr.Item("Campo1") = desplancuenta

                        If swPlas = Val(Activo) Then ' 0
                            ' Example: SumaD "500" and SumaH "200" are converted and subtracted,
                            ' and the difference 300 is stored back as the string "300".
                            ResultadoDebe_Moneda_Principal = SumaD_Moneda_Principal - SumaH_Moneda_Principal
                            SaldoD_Moneda_Principal = SumaD_Moneda_Principal - SumaH_Moneda_Principal
                        End If

                        If swPlas = Val(Pasivo) Then '1
                            SaldoH_Moneda_Principal = SumaH_Moneda_Principal - SumaD_Moneda_Principal
                            PasivoHaber_Moneda_Principal = SumaH_Moneda_Principal - SumaD_Moneda_Principal
                        End If

                        If swPlas = Val(Patrimonio) Then '2
                            SaldoH_Moneda_Principal = SumaH_Moneda_Principal - SumaD_Moneda_Principal
                            PasivoHaber_Moneda_Principal = SumaH_Moneda_Principal - SumaD_Moneda_Principal
                        End If

                        If swPlas = Val(Ingresos) Then '3
                            SaldoH_Moneda_Principal = SumaH_Moneda_Principal - SumaD_Moneda_Principal
                            IngresoHaber_Moneda_Principal = SumaH_Moneda_Principal - SumaD_Moneda_Principal
                        End If

                        If swPlas = Val(Egresos) Then '4
                            EgresoDebe_Moneda_Principal = SumaD_Moneda_Principal - SumaH_Moneda_Principal
                        End If

                        If swPlas = Val(Egresos) Or swPlas = Val(Resultados) Then '4
                            ResultadoDebe_Moneda_Principal = SumaD_Moneda_Principal - SumaH_Moneda_Principal
                        End If


                        ''''''''''''''''''

                        'PRIMERA MONEDA
                        If Val(SumaD_Moneda_Principal) <> 0 Then dr.Item("Numero1") = SumaD_Moneda_Principal
                        ' Numero1 through Numero8 carry the same meanings as in
                        ' InfBalanceImpositivo. A blank or zero string gives Val 0, so that cell
                        ' stays empty.
                        If Val(SumaH_Moneda_Principal) <> 0 Then dr.Item("Numero2") = SumaH_Moneda_Principal
                        If Val(ResultadoDebe_Moneda_Principal) <> 0 Then dr.Item("Numero3") = ResultadoDebe_Moneda_Principal
                        If Val(SaldoH_Moneda_Principal) <> 0 Then dr.Item("Numero4") = SaldoH_Moneda_Principal
                        If Val(SaldoD_Moneda_Principal) <> 0 Then dr.Item("Numero5") = SaldoD_Moneda_Principal
                        If Val(PasivoHaber_Moneda_Principal) <> 0 Then dr.Item("Numero6") = PasivoHaber_Moneda_Principal

                        If Val(EgresoDebe_Moneda_Principal) <> 0 Then
                            ' As in InfBalanceImpositivo, Rows.Count before Add is the index this
                            ' row will take, and it becomes the marker only the first time.
                            If ContPrimerEgresoResultados = 0 Then ContPrimerEgresoResultados = dr.Table.Rows.Count
                            dr.Item("Numero7") = EgresoDebe_Moneda_Principal
                            ' The string amount is converted to Decimal when it is added to the
                            ' running total.
                            SubSubTotalGastos += EgresoDebe_Moneda_Principal
                        End If

                        If Val(IngresoHaber_Moneda_Principal) <> 0 Then
                            If ContPrimerEgresoResultados = 0 Then ContPrimerEgresoResultados = dr.Table.Rows.Count
                            dr.Item("Numero8") = IngresoHaber_Moneda_Principal
                            SubSubTotalOtrosIngresos += IngresoHaber_Moneda_Principal
                        End If

                        dr.Item("Campo2") = cuenta
                        ds.Tables("Detalle").Rows.Add(dr)

                    End If

                End While
            Finally
                ' The result row is added only when the marker is nonzero, so nothing is inserted
                ' when no income or expense row was found; with no clamp, the insert index is the
                ' marker minus one.
                If ds.Tables("Detalle").Rows.Count > 0 And ContPrimerEgresoResultados <> 0 Then
                    TotalGastos = SubSubTotalOtrosIngresos - SubSubTotalGastos
                    dr = ds.Tables("Detalle").NewRow

                    dr.Item("Campo1") = descripcionCuentaResultado
                    dr.Item("Numero6") = TotalGastos
                    dr.Item("Numero7") = TotalGastos
                    If ContPrimerEgresoResultados = 0 Then
                        ContPrimerEgresoResultados = ds.Tables("Detalle").Rows.Count - 1
                    End If
                    ' A marker of 8 puts the result row at index 7, moving the row that was there
                    ' down by one.
                    ds.Tables("Detalle").Rows.InsertAt(dr, ContPrimerEgresoResultados - 1)
                End If

                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ' This final close also covers failures that occur before the inner Try is entered.
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
#End Region


End Class
