' Builds a budget-execution report as a DataSet. A template schema is read from an XML file, and
' one SQL query returns each ledger account's twelve monthly budget amounts with its debit and
' credit totals grouped by month of entry. A single forward pass over the reader folds those rows
' into one "Detalle" row per account plus one "Cabecera" summary row. Accounts are split into
' income and expense by a numeric prefix, and every amount is converted to the report currency by
' branches that compare the report, secondary and source currency codes and check whether an
' exchange factor was given. The pass relies on the query ordering rows by account, so a change of
' account number marks the end of a group, and it shares the connection, command, reader, SQL text
' and the aux/aux2 accumulators with the rest of the class.
Imports System
Imports System.Data
Imports System.Data.SqlClient


Partial Public Class Informes

#Region "PRESUPUESTO"

    ''' <summary>
    ''' Returns the loaded template with the report rows added. The mes..ames pair is the reporting
    ''' month window, fecini/fecfin bound the entry dates, and the year of fecini selects the budget
    ''' year. Ingresos and Egresos are account-number prefixes. The cost-centre and branch ranges
    ''' apply only when both of their bounds are nonzero. A FactorCambio of 0 means conversion rates
    ''' come from the data; otherwise rate-scaled amounts are divided by it.
    ''' </summary>
    Function InfEjecucion(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal fecini As String, ByVal fecfin As String, ByVal mes As Integer, ByVal ames As Integer, ByVal Ingresos As String, ByVal Egresos As String, ByVal texmes As String, ByVal texames As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal detmonedainf As String = "Guaranies", Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0) As DataSet
        Dim ds As DataSet = New DataSet
        Dim detcentro As String
        detcentro = " "
        ' BUSCAMOS LA DIRECCION DEL XML
        ds.ReadXml(Direccion)
        Dim dr As DataRow
        Dim aBD As New BD.ABD
        ' The connection is held in a class member and is closed in both finally blocks at the
        ' end.
        cnn = aBD.Abrir
        sql = ""

        ' The left join keeps budget accounts that have no entries, giving them zero debit and
        ' credit and a mesmovi of 0. Grouping by entry month gives one row per account and month
        ' of movement, so an account can appear several times and the loop must sum those rows.
        ' The mesInfN columns are budget months times the budget's cotizacion1, and
        ' debeInf/haberInf are entry totals times the entry's cotizacion1. The tipo column is
        ' INGRESOS when the account number starts with the Ingresos prefix, otherwise GASTOS.
        sql = "select " & _
        "pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta, " & vbCrLf & _
        "(max(pr.mes1) * max (pr.cotizacion1)) as mesInf1, (max(pr.mes2) * max (pr.cotizacion1)) as mesInf2, (max(pr.mes3) * max (pr.cotizacion1)) as mesInf3, (max(pr.mes4) * max (pr.cotizacion1)) as mesInf4, " & vbCrLf & _
        "(max(pr.mes5) * max (pr.cotizacion1)) as mesInf5,  (max(pr.mes6) * max (pr.cotizacion1)) as mesInf6,  (max(pr.mes7) * max (pr.cotizacion1)) as mesInf7,  (max(pr.mes8) * max (pr.cotizacion1)) as mesInf8,  (max(pr.mes9) * max (pr.cotizacion1)) as mesInf9,  (max(pr.mes10) * max (pr.cotizacion1)) as mesInf10, " & vbCrLf & _
        "(max(pr.mes11) * max (pr.cotizacion1)) as mesInf11,  (max(pr.mes12) * max (pr.cotizacion1)) as mesInf12, " & vbCrLf & _
        "isnull ( max(a.cotizacion1),1) as cotizacion1,isnull (max(a.cotizacion2),6260) as cotizacion2,  isnull (max (a.codmoneda),1) as codmoneda, " & vbCrLf & _
        " isnull ( max(pr.cotizacion1),1) as cotpres1,isnull (max(pr.cotizacion2),6260) as cotpres2,  isnull (max (pr.codmoneda),1) as codpresmon, " & vbCrLf & _
        "(CASE when Substring(cast(pl.numplancuenta as VARCHAR(13)),1, len(@Ingresos)) = @Ingresos then " & vbCrLf & _
        "'INGRESOS' else 'GASTOS' End) as tipo, max(pr.mes1) as mes1, max(pr.mes2) as mes2, max(pr.mes3) as mes3, max(pr.mes4) as mes4, " & vbCrLf & _
        "max(pr.mes5) as mes5, max(pr.mes6) as mes6, max(pr.mes7) as mes7, max(pr.mes8) as mes8, max(pr.mes9) as mes9, max(pr.mes10) as mes10, " & vbCrLf & _
        "max(pr.mes11) as mes11, max(pr.mes12) as mes12, isnull(sum(d.ImporteD),0) as debe," & _
        "isnull ((sum(d.ImporteD) * max(isnull (a.cotizacion1,1))),0) as debeInf, " & _
        "isnull(sum(d.ImporteH),0) as haber, " & _
        " isnull ((sum(d.ImporteH) * max(isnull (a.cotizacion1,1))),0) as haberInf, " & _
        "max(isnull(MONTH(a.fechaasiento),0)) as mesmovi " & vbCrLf & _
        "from plancuentas pl, presupuesto pr left join (detasiento as d " & vbCrLf & _
        "inner join asientos a on a.fechaasiento between @fecini and @fecfin " & vbCrLf & _
        "AND MONTH(a.fechaasiento) <= " & ames & " " & vbCrLf & _
        "and a.codasiento = d.codasiento and a.codempresa = " & EmpCodigo & ") " & vbCrLf & _
        "on d.codplancuenta = pr.codpresupuesto " & vbCrLf & _
        "where(pr.codpresupuesto = pl.codplancuenta) " & vbCrLf & _
        "and pr.codanho = year(@fecini) " & vbCrLf & _
        "and (Substring(cast(numplancuenta as VARCHAR(13)),1, len(@Ingresos)) = @Ingresos " & vbCrLf & _
        "or Substring(cast(numplancuenta as VARCHAR(13)),1, len(@Egresos)) = @Egresos) " & vbCrLf & _
        "and pr.codempresa = " & EmpCodigo & " "

        ' The condition sits on the joined entry columns inside WHERE, so while it is active an
        ' account with no entries in range has a null codcentro and drops out instead of showing
        ' zero execution.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql = sql & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If

        ' As with the cost-centre range, accounts without a matching entry are excluded once this
        ' filter is applied.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If

        ' ORDER BY keeps each account's rows together, which the control break in the loop depends
        ' on. The order of month rows within one account is not fixed, which does not matter
        ' because those rows are only summed.
        sql = sql & "group by pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta, MONTH(a.fechaasiento) " & vbCrLf & _
        "order by pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta "

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' Null arguments are bound as empty strings.
            cmd.Parameters.AddWithValue("@Ingresos", If(Ingresos, ""))
            cmd.Parameters.AddWithValue("@Egresos", If(Egresos, ""))
            ' Dates are bound as text, so SQL Server converts them when comparing with
            ' fechaasiento and in year(@fecini); their format must be one the server can parse.
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            cmd.Parameters.AddWithValue("@fecfin", If(fecfin, ""))
            ' The reader stays open on the shared connection for the whole loop and is closed in
            ' the inner finally.
            dar = cmd.ExecuteReader
            Try
                Dim RegCant As Long

                ' These are per-account accumulators, all reset at each control break.
                ' ejecucionC/ejecucionInf sum debits and credits inside the mes..ames window,
                ' presupuestoC/presupuestoInf sum debits and credits of every returned month, and
                ' ecantidad holds the budget for the window.
                Dim presupuestoC As Decimal
                Dim presupuestoInf As Decimal

                Dim ejecucionC As Decimal    'IMPORTE DE EJECUCION
                Dim ejecucionInf As Decimal    'IMPORTE DE EJECUCION

                Dim cta As Long
                Dim det As String
                Dim tip As String
                Dim contador As Integer
                Dim F As Decimal
                Dim PE As Decimal
                Dim PEv As Decimal
                Dim FV As Decimal
                ' The t1..t12 variables hold the twelve monthly budget amounts of the most recent
                ' row in the report currency; their sum becomes the full-year budget column.
                Dim t1 As Decimal
                Dim t2 As Decimal
                Dim t3 As Decimal
                Dim t4 As Decimal
                Dim t5 As Decimal
                Dim t6 As Decimal
                Dim t7 As Decimal
                Dim t8 As Decimal
                Dim t9 As Decimal
                Dim t10 As Decimal
                Dim t11 As Decimal
                Dim t12 As Decimal
                ' RegCant counts Detalle rows for the header, and contador marks that the first
                ' record has been seen.
                RegCant = 0
                contador = 0
                presupuestoC = 0
                presupuestoInf = 0
                ejecucionC = 0
                ejecucionInf = 0
                cta = 0
                Dim ecantidad As Decimal
                ecantidad = 0

                'campos mes
                Dim fieldName As String


                ' This value is overwritten inside each loop before it is used.
                fieldName = "mes" & Str(mes).Trim
                ' Each pass handles one account-month row: it seeds the first account, closes the
                ' previous account on a change, then loads the monthly budget and adds the entry
                ' totals.
                While dar.Read 'RECORRER REGISTROS
                    ' This is the currency code of this row's entries, 1 when there are none. It
                    ' is compared with MonInforme and MonSecundaria when converting debit and
                    ' credit.
                    tempCODMONEDA = dar.Item("CODMONEDA")


                    ' These are the budget's currency and rates, used only for converting budget
                    ' amounts. They are held as Integer, so fractional rates are rounded on
                    ' assignment.
                    Dim codpresmon As Integer = dar.Item("codpresmon")
                    Dim cotizacion1Pres As Integer = dar.Item("cotpres1")
                    Dim cotizacion2Pres As Integer = dar.Item("cotpres2")
                    Dim Mesmovi As Integer


                    ' This runs only for the very first row, to seed the current account and its
                    ' window budget. Later accounts are seeded in the control-break block, which
                    ' repeats this logic.
                    If contador = 0 Then ' SI ES EL PRIMER REGISTRO
                        cta = dar.Item("numplancuenta")
                        det = dar.Item("DESPLANCUENTA")
                        tip = dar.Item("TIPO")
                        Dim j As Integer
                        j = 0
                        'PONEMOS EN 0 EL TEXTBOX DEBE Y HABER 
                        aux.Text = 0
                        ' aux.Text serves as an accumulator: each addition below turns the current
                        ' text into a number and stores the result back as text.
                        aux2.Text = 0
                        ' With a factor, rate-scaled amounts (mesInfN) are divided by it. The
                        ' exception is when the report and budget currencies match and the
                        ' secondary currency differs; then the raw month amounts are used.
                        If FactorCambio <> 0 Then


                            If MonInforme = codpresmon Then
                                If MonSecundaria = codpresmon Then
                                    ' When mes is greater than ames these loops do not run and the
                                    ' window budget stays 0. Example: mes 3 and ames 5 read the
                                    ' fields for months 3, 4 and 5.
                                    For j = mes To ames
                                        fieldName = "mesInf" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName) / FactorCambio
                                    Next
                                Else
                                    For j = mes To ames
                                        fieldName = "mes" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName)
                                    Next
                                End If
                            Else
                                For j = mes To ames
                                    fieldName = "mesInf" & Str(j).Trim
                                    aux.Text = aux.Text + dar(fieldName) / FactorCambio
                                Next
                            End If

                        Else
                            ' Without a factor, the budget's own cotpres2 is the rate. Raw months
                            ' are used when the budget is in the report currency, rate-scaled
                            ' months unchanged when it is in the secondary currency, and otherwise
                            ' rate-scaled months divided by that rate.
                            tempCotizacion2 = cotizacion2Pres
                            If MonInforme = codpresmon Then
                                For j = mes To ames
                                    fieldName = "mes" & Str(j).Trim
                                    aux.Text = aux.Text + dar(fieldName)
                                Next
                            Else
                                If MonSecundaria = codpresmon Then
                                    For j = mes To ames
                                        fieldName = "mesInf" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName)
                                    Next
                                Else
                                    ' Example: mesInf3 1000, mesInf4 2000, mesInf5 3000 and
                                    ' cotpres2 5 give (1000+2000+3000)/5 = 1200 as the window
                                    ' budget.
                                    For j = mes To ames
                                        fieldName = "mesInf" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName) / tempCotizacion2
                                    Next
                                End If
                            End If
                        End If
                        ' CDec reads the accumulated text back, so that text must convert to
                        ' Decimal under the current culture.
                        ecantidad = CDec(aux.Text)
                        contador = 1 ' DEJAMOS ESTABLECIDO QUE YA LEIMOS 1 REGISTRO
                    End If
                    ' On a control break the totals gathered so far belong to the previous account
                    ' and are written out before anything is reset. The t1..t12 values still hold
                    ' that account's budget because they are reassigned only after this block.
                    If cta <> dar.Item("numplancuenta") Then ' CUANDO CORTE DE CONTROL POR NUMERO DE CUENTA
                        dr = ds.Tables("Detalle").NewRow
                        dr("Campo1") = cta
                        dr("Campo2") = det
                        dr("Campo3") = tip
                        ' Expenses take debit minus credit and any other type takes credit minus
                        ' debit, both for the window (PE) and for all returned months (F).
                        If tip = "GASTOS" Then
                            PE = ejecucionC - ejecucionInf
                            F = presupuestoC - presupuestoInf
                        Else
                            PE = ejecucionInf - ejecucionC
                            F = presupuestoInf - presupuestoC
                        End If
                        ' Numero1 is the window budget, Numero2 the window execution, Numero3
                        ' their difference, and Numero7 execution as a percentage of budget (0
                        ' when the budget is 0). Example: GASTOS with budget 1200, debits 900 and
                        ' credits 100 gives PE 800, Numero3 400 and Numero7 800*100/1200 ≈ 66.67.
                        dr("Numero1") = ecantidad
                        dr("Numero2") = PE
                        dr("Numero3") = dr("numero1") - dr("numero2")
                        If ecantidad <> 0 Then PEv = (PE * 100) / ecantidad Else PEv = 0
                        dr("Numero7") = PEv
                        ' Numero4 is the full-year budget, Numero5 the execution over every
                        ' returned month (up to ames), Numero6 their difference, and Numero8 that
                        ' execution as a percentage of the annual budget, 0 when the annual budget
                        ' is 0.
                        dr("Numero4") = t1 + t2 + t3 + t4 + t5 + t6 + t7 + t8 + t9 + t10 + t11 + t12
                        dr("Numero5") = F
                        dr("Numero6") = dr("numero4") - dr("numero5")
                        If (t1 + t2 + t3 + t4 + t5 + t6 + t7 + t8 + t9 + t10 + t11 + t12) <> 0 Then FV = (F * 100) / (t1 + t2 + t3 + t4 + t5 + t6 + t7 + t8 + t9 + t10 + t11 + t12) Else FV = 0
                        dr("Numero8") = FV
                        ds.Tables("Detalle").Rows.Add(dr)
                        RegCant = RegCant + 1
                        ' The new group starts from the current row, and its window budget uses
                        ' the same branches as the first-record block. Any change to the
                        ' conversion rules has to be made in both places.
                        cta = dar.Item("numplancuenta")
                        det = dar.Item("DESPLANCUENTA")
                        tip = dar.Item("TIPO")

                        ecantidad = 0
                        Dim j As Integer
                        j = 0
                        'PONEMOS EN 0 EL TEXTBOX DEBE Y HABER 
                        aux.Text = 0

                        If FactorCambio <> 0 Then


                            If MonInforme = codpresmon Then
                                If MonSecundaria = codpresmon Then
                                    For j = mes To ames
                                        fieldName = "mesInf" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName) / FactorCambio
                                    Next
                                Else
                                    For j = mes To ames
                                        fieldName = "mes" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName)
                                    Next
                                End If
                            Else
                                For j = mes To ames
                                    fieldName = "mesInf" & Str(j).Trim
                                    aux.Text = aux.Text + dar(fieldName) / FactorCambio
                                Next
                            End If

                        Else
                            tempCotizacion2 = cotizacion2Pres
                            If MonInforme = codpresmon Then
                                For j = mes To ames
                                    fieldName = "mes" & Str(j).Trim
                                    aux.Text = aux.Text + dar(fieldName)
                                Next
                            Else
                                If MonSecundaria = codpresmon Then
                                    For j = mes To ames
                                        fieldName = "mesInf" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName)
                                    Next
                                Else
                                    For j = mes To ames
                                        fieldName = "mesInf" & Str(j).Trim
                                        aux.Text = aux.Text + dar(fieldName) / tempCotizacion2
                                    Next
                                End If
                            End If
                        End If
                        ecantidad = CDec(aux.Text)
                        ' Execution totals restart at 0 for the new account; the current row's own
                        ' amounts are added further down in this same pass.
                        ejecucionC = 0
                        ejecucionInf = 0
                        presupuestoC = 0
                        presupuestoInf = 0
                    End If
                    'ITEMS MENSUALES
                    Dim ii As Integer
                    ii = 0
                    ' The twelve monthly budget amounts follow the same conversion rules as the
                    ' window budget. They are overwritten on every row, so an account's written
                    ' values come from its last row.
                    If FactorCambio <> 0 Then


                        If MonInforme = codpresmon Then
                            If MonSecundaria = codpresmon Then
                                aux.Text = (dar.Item("mesInf1")) / FactorCambio
                                t1 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf2") / FactorCambio
                                t2 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf3") / FactorCambio
                                t3 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf4") / FactorCambio
                                t4 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf5") / FactorCambio
                                t5 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf6") / FactorCambio
                                t6 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf7") / FactorCambio
                                t7 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf8") / FactorCambio
                                t8 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf9") / FactorCambio
                                t9 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf10") / FactorCambio
                                t10 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf11") / FactorCambio
                                t11 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf12") / FactorCambio
                                t12 = CDec(aux.Text)

                            Else
                                t1 = dar.Item("mes1")
                                t2 = dar.Item("mes2")
                                t3 = dar.Item("mes3")
                                t4 = dar.Item("mes4")
                                t5 = dar.Item("mes5")
                                t6 = dar.Item("mes6")
                                t7 = dar.Item("mes7")
                                t8 = dar.Item("mes8")
                                t9 = dar.Item("mes9")
                                t10 = dar.Item("mes10")
                                t11 = dar.Item("mes11")
                                t12 = dar.Item("mes12")
                            End If
                        Else
                            ' When the report currency differs from the budget currency,
                            ' rate-scaled amounts are divided by the factor.
                            aux.Text = (dar.Item("mesInf1")) / FactorCambio
                            t1 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf2") / FactorCambio
                            t2 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf3") / FactorCambio
                            t3 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf4") / FactorCambio
                            t4 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf5") / FactorCambio
                            t5 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf6") / FactorCambio
                            t6 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf7") / FactorCambio
                            t7 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf8") / FactorCambio
                            t8 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf9") / FactorCambio
                            t9 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf10") / FactorCambio
                            t10 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf11") / FactorCambio
                            t11 = CDec(aux.Text)
                            aux.Text = dar.Item("mesInf12") / FactorCambio
                            t12 = CDec(aux.Text)

                        End If
                    Else
                        ' Without a factor, the divisor is the budget row's cotpres2.
                        tempCotizacion2 = cotizacion2Pres
                        If MonInforme = codpresmon Then
                            t1 = dar.Item("mes1")
                            t2 = dar.Item("mes2")
                            t3 = dar.Item("mes3")
                            t4 = dar.Item("mes4")
                            t5 = dar.Item("mes5")
                            t6 = dar.Item("mes6")
                            t7 = dar.Item("mes7")
                            t8 = dar.Item("mes8")
                            t9 = dar.Item("mes9")
                            t10 = dar.Item("mes10")
                            t11 = dar.Item("mes11")
                            t12 = dar.Item("mes12")
                        Else
                            If MonSecundaria = codpresmon Then
                                ' When the budget is in the secondary currency, rate-scaled
                                ' amounts are taken unchanged.
                                aux.Text = dar.Item("mesInf1")
                                t1 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf2")
                                t2 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf3")
                                t3 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf4")
                                t4 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf5")
                                t5 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf6")
                                t6 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf7")
                                t7 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf8")
                                aux.TextoSQL(aux.Text)
                                t8 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf9")
                                t9 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf10")
                                t10 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf11")
                                t11 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf12")
                                t12 = CDec(aux.Text)
                            Else

                                ' Here rate-scaled amounts are divided by cotpres2. For example,
                                ' mesInf1 1000 with cotpres2 5 gives t1 = 200.
                                aux.Text = (dar.Item("mesInf1")) / tempCotizacion2
                                t1 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf2") / tempCotizacion2
                                t2 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf3") / tempCotizacion2
                                t3 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf4") / tempCotizacion2
                                t4 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf5") / tempCotizacion2
                                t5 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf6") / tempCotizacion2
                                t6 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf7") / tempCotizacion2
                                t7 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf8") / tempCotizacion2
                                t8 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf9") / tempCotizacion2
                                t9 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf10") / tempCotizacion2
                                t10 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf11") / tempCotizacion2
                                t11 = CDec(aux.Text)
                                aux.Text = dar.Item("mesInf12") / tempCotizacion2
                                t12 = CDec(aux.Text)

                            End If
                        End If
                    End If

                    'FIN ITEMS MENSUALES

                    'FIN SUMATORIA DE LOS EGRESOS E INGRESOS
                    'RECUPERAMOS DE LA BD EL MES DEL MOVIMIENTO DEL ASIENTO 
                    Mesmovi = dar.Item("mesmovi")
                    ' An account with no entries has mesmovi 0. When the window runs to month 12
                    ' it is treated as month 1, so such a row can pass the next test when mes is
                    ' 1; its debit and credit are 0, so the totals are unchanged either way.
                    If ames = 12 Then
                        If Mesmovi = 0 Then
                            Mesmovi = 1

                        End If
                    End If
                    ' Only entry months within mes..ames count as window execution. The lower
                    ' bound uses the adjusted month, while the upper bound uses the raw value from
                    ' the reader.
                    If Mesmovi >= mes And dar.Item("mesmovi") <= ames Then
                        'PONEMOS EN 0 EL TEXTBOX DEBE Y HABER 
                        aux.Text = 0
                        aux2.Text = 0


                        ' Debit goes to aux and credit to aux2. With a factor, rate-scaled totals
                        ' are divided by it, except when the report currency matches the entries
                        ' and the secondary currency does not; then raw totals are used.
                        If FactorCambio <> 0 Then


                            If MonInforme = tempCODMONEDA Then
                                If MonSecundaria = tempCODMONEDA Then
                                    aux.Text = dar.Item("debeInf") / FactorCambio
                                    aux2.Text = dar.Item("haberInf") / FactorCambio
                                Else
                                    aux.Text = dar.Item("debe")
                                    aux2.Text = dar.Item("haber")
                                End If
                            Else
                                aux.Text = dar.Item("debeInf") / FactorCambio
                                aux2.Text = dar.Item("haberInf") / FactorCambio
                            End If
                        Else
                            ' Without a factor, the entries' cotizacion2 is the divisor, and when
                            ' it is 0 another rate column is read instead. Entries in the report
                            ' or secondary currency keep their raw totals.
                            tempCotizacion2 = dar.Item("COTIZACION2")
                            If tempCotizacion2 = 0 Then
                                tempCotizacion2 = dar.Item("cotizacion3")
                            End If
                            If MonInforme = tempCODMONEDA Then
                                aux.Text = dar.Item("debe")
                                aux2.Text = dar.Item("haber")
                            Else
                                If MonSecundaria = tempCODMONEDA Then
                                    aux.Text = dar.Item("debe")
                                    aux2.Text = dar.Item("haber")
                                Else
                                    aux.Text = dar.Item("debeInf") / tempCotizacion2
                                    aux2.Text = dar.Item("haberInf") / tempCotizacion2
                                End If
                            End If
                        End If

                        ' Adding the Text values to the Decimal totals converts them back to
                        ' numbers.
                        ejecucionC = ejecucionC + aux.Text
                        ejecucionInf = ejecucionInf + aux2.Text

                    End If
                    ' There is no lower month bound here, so these totals cover every returned
                    ' month from fecini up to ames and feed the F column.
                    If dar.Item("mesmovi") <= ames Then

                        'PONEMOS EN 0 EL TEXTBOX DEBE Y HABER 
                        aux.Text = 0
                        aux2.Text = 0


                        ' This uses the same currency conversion as the window block above.
                        If FactorCambio <> 0 Then


                            If MonInforme = tempCODMONEDA Then
                                If MonSecundaria = tempCODMONEDA Then
                                    aux.Text = dar.Item("debeInf") / FactorCambio
                                    aux2.Text = dar.Item("haberInf") / FactorCambio
                                Else
                                    aux.Text = dar.Item("debe")
                                    aux2.Text = dar.Item("haber")
                                End If
                            Else
                                aux.Text = dar.Item("debeInf") / FactorCambio
                                aux2.Text = dar.Item("haberInf") / FactorCambio
                            End If
                        Else
                            tempCotizacion2 = dar.Item("COTIZACION2")

                            If tempCotizacion2 = 0 Then
                                tempCotizacion2 = dar.Item("cotizacion3")
                            End If

                            Dim tdebe As Decimal
                            Dim thaber As Decimal

                            tdebe = dar.Item("debe")
                            thaber = dar.Item("haber")
                            If MonInforme = tempCODMONEDA Then
                                aux.Text = dar.Item("debe")
                                aux2.Text = dar.Item("haber")
                            Else
                                If MonSecundaria = tempCODMONEDA Then
                                    aux.Text = dar.Item("debe")
                                    aux2.Text = dar.Item("haber")
                                Else
                                    aux.Text = dar.Item("debeInf") / tempCotizacion2
                                    aux2.Text = dar.Item("haberInf") / tempCotizacion2
                                End If
                            End If
                        End If
                        ' presupuestoC gathers the converted debit and presupuestoInf the
                        ' converted credit.
                        presupuestoC = presupuestoC + aux.Text
                        presupuestoInf = presupuestoInf + aux2.Text

                    End If

                End While
                ' The last account never meets a control break, so its row is written here with
                ' the same formulas. This also runs when the reader returned no rows, in which
                ' case cta is still 0.
                dr = ds.Tables("Detalle").NewRow
                dr("Campo1") = cta
                dr("Campo2") = det
                dr("Campo3") = tip
                If tip = "GASTOS" Then
                    PE = ejecucionC - ejecucionInf
                    F = presupuestoC - presupuestoInf
                Else
                    PE = ejecucionInf - ejecucionC
                    F = presupuestoInf - presupuestoC
                End If
                dr("Numero1") = ecantidad
                dr("Numero2") = PE
                dr("Numero3") = dr("numero1") - dr("numero2")
                If ecantidad <> 0 Then PEv = (PE * 100) / ecantidad Else PEv = 0
                dr("Numero7") = PEv
                dr("Numero4") = t1 + t2 + t3 + t4 + t5 + t6 + t7 + t8 + t9 + t10 + t11 + t12
                dr("Numero5") = F
                dr("Numero6") = dr("numero4") - dr("numero5")
                If (t1 + t2 + t3 + t4 + t5 + t6 + t7 + t8 + t9 + t10 + t11 + t12) <> 0 Then FV = (F * 100) / (t1 + t2 + t3 + t4 + t5 + t6 + t7 + t8 + t9 + t10 + t11 + t12) Else FV = 0
                dr("Numero8") = FV
                ds.Tables("Detalle").Rows.Add(dr)


                ' After this, RegCant equals the number of Detalle rows added by this call.
                RegCant = RegCant + 1


                ' This builds the single header row: company name, month labels, date range,
                ' currency label and row count.
                dr = ds.Tables("Cabecera").NewRow
                dr("Campo1") = EmpDescripcion
                ' A title size that Val reads as 0, such as empty or non-numeric text, falls back
                ' to 14.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                dr("Numero15") = Val(Tamano_Titulo) ' PARA EL TAMAÑO DE LETRA
                dr("Campo2") = texmes
                dr("Campo3") = texames
                dr("Campo4") = fecini
                dr("Campo5") = fecfin

                dr("Campo6") = detmonedainf
                dr("Numero1") = RegCant
                ds.Tables("Cabecera").Rows.Add(dr)
            Finally
                ' The reader closes before its connection, and both close even if reading or
                ' building rows throws.
                dar.Close()
                cnn.Close()
            End Try
        Finally

            ' This runs even when the command or ExecuteReader fails, before the inner Try is
            ' entered.
            aBD.Cerrar(cnn)
        End Try
        ' The DataSet is returned whether or not rows were found; with no Catch, any exception
        ' propagates after cleanup.
        Return ds
    End Function

#End Region


End Class
