' Builds and maintains in-memory tables of decimal totals for a report, and computes a period
' result into a report dataset. The table builders create the shared fields detalle, Acumular,
' AcumularColumna and AcumularColumnaTemp. Helpers then append a blank row, drop the last row, add
' amounts into rows, or read the last row back with zero as the fallback. A table must be built
' before rows are opened, and a row must be opened before amounts are added to it.
' CalculoResultado loads the dataset layout from XML and fills a header from the company
' parameters. It then adds one detail row per account, classified by the account number's first
' digit, inserts a result row and returns income minus expenses.
Option Strict Off
Option Explicit On 
Imports BD.ABD
Imports System.Data.sqlclient

Partial Public Class Informes

    ''' <summary>
    ''' Recreating detalle drops any earlier rows. Total and Total2 are updated on every row, and
    ''' the two Balance columns are updated only on the last row.
    ''' </summary>
    Private Sub MakeTable()

        detalle = New DataTable("detalle")
        Dim dcTotal As DataColumn = New DataColumn("Total", GetType(Decimal))
        Dim dcTotal2 As DataColumn = New DataColumn("Total2", GetType(Decimal))
        Dim dcTotalBalance As DataColumn = New DataColumn("TotalBalance", GetType(Decimal))
        Dim dcTotal2Balance As DataColumn = New DataColumn("Total2Balance", GetType(Decimal))
        detalle.Columns.Add(dcTotal)
        detalle.Columns.Add(dcTotal2)
        detalle.Columns.Add(dcTotalBalance)
        detalle.Columns.Add(dcTotal2Balance)

    End Sub
    ''' <summary>
    ''' Acumular holds one accumulating pair per open row, and only its last row is updated or read.
    ''' </summary>
    Private Sub MakeTableAcumular()

        Acumular = New DataTable("Acumular")
        Dim dcTotalAcumular As DataColumn = New DataColumn("TotalAcumular", GetType(Decimal))
        Dim dcTotal2Acumular As DataColumn = New DataColumn("Total2Acumular", GetType(Decimal))
        Acumular.Columns.Add(dcTotalAcumular)
        Acumular.Columns.Add(dcTotal2Acumular)

    End Sub

    ''' <summary>
    ''' The new row has only DBNull cells, which the adding and reading helpers treat as zero, so it
    ''' starts a fresh level at zero.
    ''' </summary>
    Private Sub MakeDsAbrir()

        Dim drDetalle As DataRow

        drDetalle = detalle.NewRow
        detalle.Rows.Add(drDetalle)

    End Sub
    ''' <summary>
    ''' On an empty table RemoveAt(-1) throws and the error is swallowed, so closing more rows than
    ''' were opened changes nothing.
    ''' </summary>
    Private Sub MakeDsCerrar()

        Try
            detalle.Rows.RemoveAt(detalle.Rows.Count - 1)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub MakeDsAbrirAcumular()

        Dim drAcumular As DataRow

        drAcumular = Acumular.NewRow
        Acumular.Rows.Add(drAcumular)

    End Sub
    Private Sub MakeDsCerrarAcumular()

        Try
            Acumular.Rows.RemoveAt(Acumular.Rows.Count - 1)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rows here are addressed by position i rather than by last row, so each column slot is a
    ''' separate running pair.
    ''' </summary>
    Private Sub MakeTableAcumularColumna()

        AcumularColumna = New DataTable("AcumularColumna")
        Dim dcTotal As DataColumn = New DataColumn("Total", GetType(Decimal))
        Dim dcTotal2 As DataColumn = New DataColumn("Total2", GetType(Decimal))
        AcumularColumna.Columns.Add(dcTotal)
        AcumularColumna.Columns.Add(dcTotal2)

    End Sub

    Private Sub MakeTableAcumularColumnaTemp()

        AcumularColumnaTemp = New DataTable("AcumularColumna")
        Dim dcTotal As DataColumn = New DataColumn("Total", GetType(Decimal))
        Dim dcTotal2 As DataColumn = New DataColumn("Total2", GetType(Decimal))
        AcumularColumnaTemp.Columns.Add(dcTotal)
        AcumularColumnaTemp.Columns.Add(dcTotal2)

    End Sub
    ''' <summary>
    ''' Each call adds the next indexed slot, so slot i exists only after i + 1 calls.
    ''' </summary>
    Private Sub MakeDsAcumularColumnaTemp()

        Dim drAcumularColumna As DataRow
        drAcumularColumna = AcumularColumnaTemp.NewRow
        AcumularColumnaTemp.Rows.Add(drAcumularColumna)

    End Sub

    ''' <summary>
    ''' A blank cell fails the conversion to Decimal and leaves the local at zero, so the first
    ''' addition stores temp itself. For example, blank plus 10 gives 10, and a later 5 gives 15.
    ''' Row i must already exist, because the write is outside the Try.
    ''' </summary>
    Private Sub MakeDsAcumularColumnaTotalizarTemp(ByVal temp As Decimal, ByVal temp2 As Decimal, ByVal i As Integer)

        Dim Total As Decimal
        Dim Total2 As Decimal

        Try
            Total = AcumularColumnaTemp.Rows(i)("Total")
            Total2 = AcumularColumnaTemp.Rows(i)("Total2")
        Catch ex As Exception
        End Try

        AcumularColumnaTemp.Rows(i)("Total") = Total + temp
        AcumularColumnaTemp.Rows(i)("Total2") = Total2 + temp2

    End Sub

    Private Sub MakeDsAcumularColumna()

        Dim drAcumularColumna As DataRow
        drAcumularColumna = AcumularColumna.NewRow
        AcumularColumna.Rows.Add(drAcumularColumna)

    End Sub

    ''' <summary>
    ''' Works the same way as the Temp version, but on AcumularColumna.
    ''' </summary>
    Private Sub MakeDsAcumularColumnaTotalizar(ByVal temp As Decimal, ByVal temp2 As Decimal, ByVal i As Integer)

        Dim Total As Decimal
        Dim Total2 As Decimal

        Try
            Total = AcumularColumna.Rows(i)("Total")
            Total2 = AcumularColumna.Rows(i)("Total2")
        Catch ex As Exception
        End Try

        AcumularColumna.Rows(i)("Total") = Total + temp
        AcumularColumna.Rows(i)("Total2") = Total2 + temp2

    End Sub

    ''' <summary>
    ''' Adds the amounts to every row of detalle, so each open level receives them. For example,
    ''' rows holding 100 and blank, with temp 30, become 130 and 30. The locals are reset for each
    ''' row so that a blank row does not inherit the previous row's value.
    ''' </summary>
    Private Sub MakeDsTotalizar(ByVal temp As Decimal, ByVal temp2 As Decimal)

        Dim i As Long
        Dim Total As Decimal
        Dim Total2 As Decimal

        For i = 0 To detalle.Rows.Count - 1
            Dim rowCurrent As DataRow = detalle.Rows(i)
            Total = 0
            Total2 = 0
            Try
                Total = rowCurrent("Total")
                Total2 = rowCurrent("Total2")
            Catch ex As Exception
            End Try
            rowCurrent("Total") = Total + temp
            rowCurrent("Total2") = Total2 + temp2
        Next

    End Sub

    ''' <summary>
    ''' The loop runs exactly once, on the last row. With an empty table, Rows(-1) throws, the outer
    ''' Try catches it, and nothing is changed.
    ''' </summary>
    Private Sub MakeDsTotalizarBalance(ByVal temp As Decimal, ByVal temp2 As Decimal)

        Dim i As Long
        Dim Total As Decimal
        Dim Total2 As Decimal

        Try
            For i = detalle.Rows.Count - 1 To detalle.Rows.Count - 1
                Dim rowCurrent As DataRow = detalle.Rows(i)
                Try
                    Total = rowCurrent("TotalBalance")
                    Total2 = rowCurrent("Total2Balance")
                Catch ex As Exception
                End Try
                rowCurrent("TotalBalance") = Total + temp
                rowCurrent("Total2Balance") = Total2 + temp2
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Works like the balance version, but on Acumular's last row. An empty table leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub MakeDsTotalizarAcumular(ByVal temp As Decimal, ByVal temp2 As Decimal)

        Dim i As Long
        Dim Total As Decimal
        Dim Total2 As Decimal

        Try
            For i = Acumular.Rows.Count - 1 To Acumular.Rows.Count - 1
                Dim rowCurrent As DataRow = Acumular.Rows(i)
                Try
                    Total = rowCurrent("TotalAcumular")
                    Total2 = rowCurrent("Total2Acumular")
                Catch ex As Exception
                End Try
                rowCurrent("TotalAcumular") = Total + temp
                rowCurrent("Total2Acumular") = Total2 + temp2

            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' This getter and the five below it read one column of the last row. With an empty table or a
    ''' blank cell, they return Nothing, which for Decimal is 0.
    ''' </summary>
    Private Function MakeDsTotal() As Decimal

        Try
            Dim Total As Decimal = detalle.Rows(detalle.Rows.Count - 1)("Total")

            Return Total
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function MakeDsTotal2() As Decimal

        Try
            Dim Total2 As Decimal = detalle.Rows(detalle.Rows.Count - 1)("Total2")

            Return Total2
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function MakeDsTotalBalance() As Decimal

        Try
            Dim TotalBalance As Decimal = detalle.Rows(detalle.Rows.Count - 1)("TotalBalance")

            Return TotalBalance
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function MakeDsTotal2Balance() As Decimal

        Try
            Dim Total2Balance As Decimal = detalle.Rows(detalle.Rows.Count - 1)("Total2Balance")

            Return Total2Balance
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function MakeDsTotalAcumular() As Decimal

        Try
            Dim Total As Decimal = Acumular.Rows(Acumular.Rows.Count - 1)("TotalAcumular")

            Return Total
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function MakeDsTotal2Acumular() As Decimal

        Try
            Dim Total2 As Decimal = Acumular.Rows(Acumular.Rows.Count - 1)("Total2Acumular")

            Return Total2
        Catch ex As Exception
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Returns total income minus total expenses for the period. Activo, Pasivo, Patrimonio,
    ''' Ingresos, Egresos and Resultados are digits that are compared with the first digit of each
    ''' account number.
    ''' </summary>
    Public Function CalculoResultado(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Patrimonio As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String) As Decimal

        Dim drTemp As DataRow
        Dim cabnumcuenta As String
        Dim resultado As Decimal

        ' Rows from an earlier call are dropped. The XML at Direccion must define the Cabecera and
        ' Detalle tables with the Campo and Numero columns written below.
        dsTemp.Dispose()
        dsTemp = New DataSet
        dsTemp.ReadXml(Direccion)

        Dim cabnumresultado, cabdesresultado As String
        Dim conexionBD As New BD.ABD
        ' One connection serves both queries and is closed at the end.
        cnnTemp = conexionBD.Abrir
        sql = ""
        ' Joins the company to its parameters and to the plan account named by cuentaresultado.
        ' EmpCodigo is a Long, so it is concatenated as digits.
        sql = "SELECT " & vbNewLine & _
              "RTRIM(isnull(e.nomcontribuyente,   '')) 	AS NOMCONTRIBUYENTE, " & vbNewLine & _
              "RTRIM(isnull(e.ruccontribuyente,   '')) 	AS RUCCONTRIBUYENTE, " & vbNewLine & _
              "RTRIM(isnull(e.nomrepresentante,   '')) 	AS NOMREPRESENTANTE, " & vbNewLine & _
              "RTRIM(isnull(e.rucrepresentante,   ''))	AS RUCREPRESENTANTE, " & vbNewLine & _
              "RTRIM(isnull(c.nomcontador,        '')) 	AS NOMCONTADOR,      " & vbNewLine & _
              "RTRIM(isnull(c.ruccontador,        '')) 	AS RUCONTADOR,       " & vbNewLine & _
              "RTRIM(isnull(c.formularionro,      '')) 	AS FORMULARIONRO,    " & vbNewLine & _
              "c.cuentaresultado 			                AS RESULTADO,        " & vbNewLine & _
              "p.numplancuenta				            AS NUMRESULTADO,     " & vbNewLine & _
              "rtrim(isnull(p.desplancuenta, '')) 	    AS DESRESULTADO,     " & vbNewLine & _
              "RTRIM(isnull(c.nroorden2,           ''))   AS NROORDEN          " & vbNewLine & _
              "FROM empresa e, conparametro c, plancuentas p                   " & vbNewLine & _
              "WHERE e.codempresa =  c.codempresa                              " & vbNewLine & _
              "AND p.codplancuenta = c.cuentaresultado                         " & vbNewLine & _
              "AND e.codempresa = " & EmpCodigo & "                            "

        cmdTemp = New SqlCommand(sql, cnnTemp)
        ' A CommandTimeout of 0 lets the query run without a time limit.
        cmdTemp.CommandTimeout = 0
        Try
            darTemp = cmdTemp.ExecuteReader
            While darTemp.Read
                drTemp = dsTemp.Tables("Cabecera").NewRow
                drTemp.Item("Campo1") = EmpDescripcion
                drTemp.Item("Campo2") = darTemp("NOMCONTRIBUYENTE")
                drTemp.Item("Campo3") = darTemp("RUCCONTRIBUYENTE")
                drTemp.Item("Campo4") = darTemp("NOMREPRESENTANTE")
                drTemp.Item("Campo5") = darTemp("RUCREPRESENTANTE")
                drTemp.Item("Campo6") = darTemp("NOMCONTADOR")
                drTemp.Item("Campo7") = darTemp("RUCONTADOR")
                drTemp.Item("Campo8") = Desde
                drTemp.Item("Campo9") = Hasta
                drTemp.Item("Campo10") = darTemp("formularionro")
                drTemp.Item("Campo11") = darTemp("nroorden")

                ' These values keep whatever the last header row held. cabdesresultado later
                ' labels the result row, and it stays Nothing if the query returns no rows.
                cabnumcuenta = darTemp("RESULTADO")
                cabnumresultado = darTemp("NUMRESULTADO")
                cabdesresultado = darTemp("DESRESULTADO")

                ' A blank or non-numeric title size yields 0 and falls back to 14. Option Strict
                ' Off allows the integer to be stored in the string parameter.
                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                drTemp.Item("Numero15") = Val(Tamano_Titulo)

                dsTemp.Tables("Cabecera").Rows.Add(drTemp)
            End While
        Catch
            ' On a read failure, the connection is closed and the exception rethrown. The Finally
            ' closes the reader in every case.
            cnnTemp.Close()
            conexionBD.Cerrar(cnnTemp)
            Throw
        Finally
            If darTemp IsNot Nothing Then darTemp.Close()
        End Try



        Dim numcuenta As String
        Dim descuenta As String
        Dim nivelcta As Integer
        Dim sumasdebe As String
        Dim sumashaber As String
        Dim saldodebe As String
        Dim saldohaber As String
        Dim saldodebeact As String
        Dim saldohaberact As String
        Dim saldodebeegr As String
        Dim saldohaberegr As String
        Dim TotalEgre As Decimal
        Dim TotalIngre As Decimal
        Dim posicion As Long

        Dim contador As Long = 0
        ' The following query totals debits and credits per account for the company and date
        ' range. It counts only entries whose marcacierre and eliminado are both 0.
        sql = ""

        ''DATOS GENERALES DEL DETALLE DEL BALANCE DE SUMAS Y SALDOS

        sql = "select d.codplancuenta, rtrim(p.desplancuenta) as desplancuenta , rtrim(p.numplancuenta) as numplancuenta, " & vbNewLine & _
             " sum(d.importeD) as SumasDebe, sum(d.importeH) as SumasHaber," & vbNewLine & _
             " sum(d.importeD) - sum(d.importeH) as SaldosDebe, " & vbNewLine & _
             " sum(d.importeH) - sum(d.importeD) as SaldosHaber " & vbNewLine & _
             " from detasiento d, asientos a, plancuentas p" & vbNewLine & _
             " where d.codasiento = a.codasiento and d.codplancuenta = p.codplancuenta" & vbNewLine & _
             " AND a.marcacierre = 0 and a.eliminado = 0 AND a.codempresa = " & EmpCodigo & "  " & vbNewLine & _
             " AND a.fechaasiento BETWEEN @Desde AND @Hasta "


        ' The cost-centre filter applies only when both bounds are non-zero. A range of 0 to 5
        ' therefore filters nothing.
        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
            sql = sql & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
        End If

        ' The branch filter follows the same rule.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
        End If

        sql = sql & " GROUP BY d.codplancuenta,  p.desplancuenta, p.numplancuenta, p.numplancuenta  order by  p.numplancuenta"

        cmdTemp = New SqlCommand(sql, cnnTemp)
        ' The dates are sent as parameters, and Nothing becomes an empty string.
        cmdTemp.Parameters.AddWithValue("@Desde", If(Desde, ""))
        cmdTemp.Parameters.AddWithValue("@Hasta", If(Hasta, ""))
        darTemp = cmdTemp.ExecuteReader()
        Try

            With darTemp
                While darTemp.Read
                    ' Amounts are held in String variables under Option Strict Off and turned back
                    ' into numbers with Val. Every balance is reset per account so that no value
                    ' carries over from the previous account.
                    numcuenta = darTemp("numplancuenta")
                    descuenta = darTemp("desplancuenta")
                    sumasdebe = darTemp("SumasDebe")
                    sumashaber = darTemp("SumasHaber")
                    saldodebe = ""
                    saldohaber = ""
                    saldodebeact = ""
                    saldohaberact = ""
                    saldodebeegr = ""
                    saldohaberegr = ""

                    ' The first character of the account number gives its class. For example,
                    ' "41203" yields 4, and with Ingresos "4" it is handled as income.
                    nivelcta = numcuenta.Substring(0, 1)

                    drTemp = dsTemp.Tables("Detalle").NewRow
                    drTemp.Item("Campo1") = descuenta

                    ' Each class test is independent, so an account whose digit matches several
                    ' parameters fills every matching balance. For example, with Activo "1", debit
                    ' 500 and credit 200, saldodebe and saldodebeact both become 300.
                    If nivelcta = Val(Activo) Then
                        saldodebeact = Val(sumasdebe) - Val(sumashaber)
                        saldodebe = Val(sumasdebe) - Val(sumashaber)

                    End If

                    If nivelcta = Val(Pasivo) Then
                        saldohaberact = Val(sumashaber) - Val(sumasdebe)
                        saldohaber = Val(sumashaber) - Val(sumasdebe)

                    End If

                    If nivelcta = Val(Patrimonio) Then
                        saldohaberact = Val(sumashaber) - Val(sumasdebe)
                        saldohaber = Val(sumashaber) - Val(sumasdebe)

                    End If

                    ' For income, debit 200 and credit 1500 give 1300 in saldohaber and in
                    ' saldohaberegr, which feeds the income column.
                    If nivelcta = Val(Ingresos) Then
                        saldohaber = Val(sumashaber) - Val(sumasdebe)
                        saldohaberegr = Val(sumashaber) - Val(sumasdebe)

                    End If

                    If nivelcta = Val(Egresos) Then
                        saldodebeegr = Val(sumasdebe) - Val(sumashaber)
                    End If


                    ' Expense and result accounts both report debit minus credit in saldodebe.
                    ' Only expense accounts also feed saldodebeegr and the expense total.
                    If nivelcta = Val(Egresos) Or nivelcta = Val(Resultados) Then
                        saldodebe = Val(sumasdebe) - Val(sumashaber)

                    End If

                    ' Only non-zero amounts are written, so a zero leaves its cell blank. For
                    ' example, an account with no credits gets no Numero2.
                    If Not Val(sumasdebe) = 0 Then
                        drTemp.Item("Numero1") = Val(sumasdebe)
                    End If


                    If Not Val(sumashaber) = 0 Then
                        drTemp.Item("Numero2") = Val(sumashaber)
                    End If

                    If Not Val(saldodebe) = 0 Then
                        drTemp.Item("Numero3") = Val(saldodebe)
                    End If

                    If Not Val(saldohaber) = 0 Then
                        drTemp.Item("Numero4") = Val(saldohaber)
                    End If

                    If Not Val(saldodebeact) = 0 Then
                        drTemp.Item("Numero5") = Val(saldodebeact)
                    End If

                    If Not Val(saldohaberact) = 0 Then
                        drTemp.Item("Numero6") = Val(saldohaberact)
                    End If

                    ' The row has not been added yet, so Rows.Count is the index it will take. The
                    ' position is kept from the first income or expense row, while posicion is
                    ' still 0.
                    If Not Val(saldodebeegr) = 0 Then
                        If posicion = 0 Then
                            posicion = drTemp.Table.Rows.Count
                        End If
                        drTemp.Item("Numero7") = Val(saldodebeegr)
                        ' For example, expense rows of 600 and 300 bring TotalEgre to 900.
                        TotalEgre = TotalEgre + Val(saldodebeegr)
                    End If

                    If Not Val(saldohaberegr) = 0 Then
                        If posicion = 0 Then
                            posicion = drTemp.Table.Rows.Count
                        End If
                        drTemp.Item("Numero8") = Val(saldohaberegr)
                        TotalIngre = TotalIngre + Val(saldohaberegr)
                    End If

                    drTemp.Item("Campo2") = numcuenta

                    dsTemp.Tables("Detalle").Rows.Add(drTemp)
                End While
            End With

        Finally

            ' This block also runs if reading fails midway, using whatever totals were reached.
            ' For example, 1300 income minus 900 expenses gives 400.
            resultado = TotalIngre - TotalEgre
            drTemp = dsTemp.Tables("Detalle").NewRow
            drTemp.Item("Campo1") = cabdesresultado

            ' The result is written to both the equity credit column and the expense column, so it
            ' shows in the balance and in the statement.
            drTemp.Item("Numero6") = resultado
            drTemp.Item("Numero7") = resultado

            ' The result row goes in at posicion - 1, one slot ahead of the row that was the first
            ' income or expense row when it was read. If that row got index 5, the result row is
            ' inserted at index 4. If no income or expense row was found, posicion is 0 and the
            ' row goes in at index 0.
            dsTemp.Tables("Detalle").Rows.InsertAt(drTemp, Math.Max(posicion - 1, 0))
            ' The reader and connection are closed here whether or not the loop succeeded.
            darTemp.Close()
            cnnTemp.Close()
            conexionBD.Cerrar(cnnTemp)
        End Try


        cnnTemp.Close()
        conexionBD.Cerrar(cnnTemp)
        ' Returns the same income minus expense value that was written to the result row.
        Return resultado

    End Function

End Class
