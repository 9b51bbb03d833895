' Builds and saves accounting entries for a period. It makes depreciation entries from the REVALUO
' quotas of fixed assets, and one closing entry that cancels income, expense and result balances
' against the company's sale account. Both generators add lines through MakeDataSet, then for each
' entry number from 1 to CanAsientos rebuild detAsiento2, save it with NuevoAsiento and
' GrabarAsiento, and store its NUMASIENTO at that index of the returned array. Depreciation reads
' the same LeerDepreciacion query twice: once to total debits, once to write credits and to list
' in detAsiento3 the revaluation rows that UpdateDepreciacion later stamps. The class fields cnn,
' cmd, dr and sql are shared, so each LeerDepreciacion call replaces cnn and dr.
Imports System.Data.SqlClient
Imports BD.ABD

Partial Public Class Generar

#Region "Generar Depreciacion"

    ' Generar Asientos por Componente
    Public Function GenerarAsientoDepreciacion(ByVal UsuCodigo As Long, _
                                        ByVal EmpCodigo As Long, _
                                        ByVal SucCodigo As Long, _
                                        ByVal fecini As String, _
                                        ByVal fecfin As String, _
                                        ByVal Fecha_Asiento As String, _
                                        ByVal Comentario_Asiento As String, _
                                        ByVal Codigo_Centro_De_Costos As Long, _
                                        ByVal Codigo_De_Moneda As Long, _
                                        ByVal Cotizacion1 As String, _
                                        ByVal Cotizacion2 As String, _
                                        ByVal agruparCC As Boolean) As String()

        ' Configured depreciation accounts; only cuentaHaber reaches the detail lines, while debit
        ' lines use the CUENTADEPRECIA of the rows read.
        Dim cuentaDebe, cuentaHaber As Long
        Dim descCuentaDebe, descCuentaHaber As String
        'total de cada asiento
        Dim sumaAsiento As Decimal
        ' ref holds the debit of a finished group and ref2 one credit amount; both are cleared at
        ' every cost-center break.
        Dim ref As Decimal
        Dim ref2 As Decimal

        ' pref and cc keep the account and center of the last row read, so at a break they still
        ' describe the group being closed.
        Dim pref, cc As String
        Dim codRevaluo, deprec, monto As String


        cuentaDebe = sentFuncion.Descripcion_Tabla("CUENTADEPRECIACION", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        cuentaHaber = sentFuncion.Descripcion_Tabla("CUENTADEPREACUMULADA", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)

        descCuentaDebe = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", cuentaDebe, EmpCodigo)
        descCuentaHaber = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", cuentaHaber, EmpCodigo)

        ' Slot i receives the number of entry i; slot 0 is never written and slots past
        ' CanAsientos stay Nothing.
        Dim AsientosGenerados(999999) As String

        Dim CodigoDeAsiento As Long

        cnn = New SqlConnection()
        Dim baseDatos As New BD.ABD
        cnn = baseDatos.Abrir()
        ' Keeps the first connection, the one holding the transaction, because LeerDepreciacion
        ' assigns a new connection to the shared cnn field.
        Dim cnnTransaccion As SqlConnection = cnn

        ' A second connection runs the revaluation lookups, since cnn stays busy with the open
        ' depreciation reader.
        cnn2 = New SqlConnection
        baseDatos = New BD.ABD
        cnn2 = baseDatos.Abrir

        '-------------------------------- Para Transaccion
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand()
        ' The transaction is named so that every rollback below can pass the same name.
        Dim transaction As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsientoDepreciacion")
        cmd.Connection = cnn
        cmd.Transaction = transaction
        '--------------------------------
        Try
            Try

                MakeTable()

                Dim snCuentas As SqlDataReader
                ' LeerDepreciacion stores its reader in dr before returning it, so dr.Item and
                ' snCuentas.Item read the same current row.
                snCuentas = LeerDepreciacion(UsuCodigo, EmpCodigo, fecini, fecfin, agruparCC)


                ' With grouping the counter starts at 0 and each new center adds one, so the first
                ' center becomes entry 1; without grouping every row goes to entry 1.
                If agruparCC = True Then CanAsientos = 0 Else CanAsientos = 1

                'cada asiento
                While snCuentas.Read

                    'debe
                    If agruparCC = True Then
                        ' Example with rows (center 5, 100), (center 5, 50), (center 7, 30): the
                        ' first row opens entry 1, the second raises the total to 150, the third
                        ' writes a debit of 150 for center 5 in entry 1 and opens entry 2 with 30.
                        If cc <> dr.Item("CODCENTRO") Then 'antes estaba revalo y no hacia nada, lo he cambiado porq siempre salia para revaluo
                            If sumaAsiento <> 0 Then 'entra al suceder un corte
                                ref = sumaAsiento
                                ' cc and pref still hold the previous row's values here, so the
                                ' debit goes to the closed center with the account of its last
                                ' row.
                                MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", ref, 0, Comentario_Asiento, pref, cc)

                                sumaAsiento = 0
                                ref2 = 0
                                ref = 0
                            End If

                            cc = dr.Item("CODCENTRO")
                            CanAsientos = CanAsientos + 1

                            sumaAsiento = sumaAsiento + snCuentas.Item("CUOTADEPRE")

                        Else
                            sumaAsiento = sumaAsiento + snCuentas.Item("CUOTADEPRE")
                        End If
                    Else
                        ' Every row adds to a single debit total in entry 1, booked to the account
                        ' of the last row read.
                        cc = Codigo_Centro_De_Costos
                        pref = dr.Item("CUENTADEPRECIA")
                        sumaAsiento = sumaAsiento + snCuentas.Item("CUOTADEPRE")

                    End If

                    ' Remembers this row's center and account for the next break test and for the
                    ' write after the loop.
                    If agruparCC = True Then
                        cc = dr.Item("CODCENTRO")
                    Else
                        cc = Codigo_Centro_De_Costos
                    End If
                    pref = dr.Item("CUENTADEPRECIA")

                End While
                'In case loop ends on same head
                If sumaAsiento > 0 Then

                    ' Only the last group is still unwritten here, since each earlier group was
                    ' written at its break.
                    ref = sumaAsiento

                    MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", ref, 0, Comentario_Asiento, pref, cc)

                Else
                    ' A total of zero or less means no entry: the save loop runs zero times, the
                    ' transaction commits with nothing, and slot 1 returns "0".
                    CanAsientos = 0
                    AsientosGenerados(1) = 0
                End If


                ' Closing the connection behind cnn also ends the first reader; the second call
                ' opens a fresh one and rereads the same rows in the same order, so entry numbers
                ' match the debit pass.
                cnn.Close()
                snCuentas = LeerDepreciacion(UsuCodigo, EmpCodigo, fecini, fecfin, agruparCC)
                'Para depreciacion
                '--------- tabla para detalle del asiento de depreciacion--------
                Try ' Para asegurar que detAsiento3 quede vacio antes de volver a hacer una lectura
                    detAsiento3.Dispose()
                Catch ex As Exception
                End Try

                detAsiento3 = New DataTable
                ' CAMBIA PARA DEPRECIACION.
                MakeTable3()

                ' Counters and totals restart so credit lines get the entry numbers the debit pass
                ' assigned.
                If agruparCC = True Then CanAsientos = 0 Else CanAsientos = 1
                Dim snCuentasHaber As SqlDataReader
                ref = 0
                ref2 = 0
                sumaAsiento = 0
                ' Resetting cc makes the first row always count as a break.
                cc = 0
                'cada asiento haber
                While snCuentas.Read


                    If agruparCC = True Then
                        If cc <> dr.Item("CODCENTRO") Then
                            If sumaAsiento <> 0 Then 'entra al suceder un corte
                                ' At a break the running amounts are only cleared; nothing is
                                ' written here because each row below writes its own credit.
                                sumaAsiento = 0
                                ref2 = 0
                                ref = 0
                            End If

                            cc = dr.Item("CODCENTRO")
                            CanAsientos = CanAsientos + 1
                            'haber

                            ref = snCuentas.Item("CUOTADEPRE")

                            ' ref2 is zero after the reset, so this credit equals the row's own
                            ' quota.
                            ref2 = ref2 + snCuentas.Item("CUOTADEPRE")
                            sumaAsiento = sumaAsiento + snCuentas.Item("CUOTADEPRE")
                            ' One credit line per account group goes to the accumulated
                            ' depreciation account, so the credits of entry n add up to its debit.
                            MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", 0, ref2, Comentario_Asiento, cuentaHaber, cc)

                        Else
                            ref2 = snCuentas.Item("CUOTADEPRE")
                            sumaAsiento = sumaAsiento + snCuentas.Item("CUOTADEPRE")

                            MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", 0, ref2, Comentario_Asiento, cuentaHaber, cc)

                        End If
                    Else
                        cc = Codigo_Centro_De_Costos
                        pref = dr.Item("CUENTADEPRECIA")
                        'haber
                        ref2 = snCuentas.Item("CUOTADEPRE")
                        sumaAsiento = sumaAsiento + ref2

                        MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", 0, ref2, Comentario_Asiento, cuentaHaber, cc)

                    End If

                    ' Finds the revaluation rows behind this group: same account, same center when
                    ' grouping, the period and asset filters of LeerDepreciacion, and CODASIDEP
                    ' still null.
                    pref = snCuentas.Item("CUENTADEPRECIA")
                    sql = "SELECT R.CODREVALUO from REVALUO R, ACTIVOFIJO A, VIDAUTIL V " & vbCrLf & _
                    "WHERE A.CUENTADEPRECIA = @cuenta AND R.CODASIDEP IS NULL "
                    If agruparCC = True Then sql = sql & " AND A.CODCENTRO = @centro "

                    sql = sql & " AND R.INICIO = @fecini " & vbCrLf & _
                    " AND R.FIN = @fecfin " & vbCrLf & _
                    " AND (R.ravaluoanterior) >0 AND R.CODACTIVO = A.CODACTIVO " & vbCrLf & _
                    " AND A.CODVIDAUTIL = V.CODVIDAUTIL and V.cantidadanho > 0 " & vbCrLf & _
                    " AND R.CODEMPRESA = " & EmpCodigo & ""
                    ' Runs on cnn2 because cnn still has the depreciation reader open.
                    cmd = New SqlCommand(sql, cnn2)
                    cmd.Parameters.AddWithValue("@cuenta", pref)
                    If agruparCC = True Then cmd.Parameters.AddWithValue("@centro", cc)
                    cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
                    cmd.Parameters.AddWithValue("@fecfin", If(fecfin, ""))
                    snCuentasHaber = cmd.ExecuteReader
                    While snCuentasHaber.Read
                        ' Each revaluation found is filed in detAsiento3 under the current entry
                        ' number, which UpdateDepreciacion matches after the entry is saved.
                        MakeDataSet3(snCuentasHaber.Item("CODREVALUO"), CanAsientos, codRevaluo, deprec, monto, cc)
                    End While
                    snCuentasHaber.Close()

                    ' Same bookkeeping as in the debit pass, leaving cc and pref on the current
                    ' row.
                    If agruparCC = True Then
                        cc = dr.Item("CODCENTRO")
                    Else
                        cc = Codigo_Centro_De_Costos
                    End If
                    pref = dr.Item("CUENTADEPRECIA")

                End While


            Catch ex As Exception
                ' Rethrows to the outer handler, which rolls the transaction back.
                Throw
            End Try

            'recorrido de cada asiento
            For i As Long = 1 To CanAsientos

                '-----------------------creacion de tabla asiento -----------------------
                Try ' Para asegurar que detAsiento2 quede vacio antes de volver a hacer una lectura
                    detAsiento2.Dispose()
                Catch ex As Exception
                End Try

                detAsiento2 = New DataTable
                Me.MakeTable2()
                ' Rates are rewritten with a comma in place of a point before saving; later passes
                ' find no point and leave them as they are.
                Cotizacion1 = Funcion.Cadenas.Reemplazar(Cotizacion1, ".", ",")
                Cotizacion2 = Funcion.Cadenas.Reemplazar(Cotizacion2, ".", ",")
                Me.CrearDataTable(i)

                ' The header center comes from the first line of this entry, so in grouped mode
                ' each entry carries its own center.
                Codigo_Centro_De_Costos = detAsiento2.Rows(0).Item("CodCentro")

                '-------------

                Dim NuevoCodigoAsiento As Long = sentAsientos.NuevoAsiento(EmpCodigo)

                ' GrabarAsiento returns an array whose element 0 is the saved entry code; 0 means
                ' nothing was saved.
                CodigoDeAsiento = sentAsientos.GrabarAsiento(Codigo_De_Moneda, UsuCodigo, Codigo_Centro_De_Costos, _
                 SucCodigo, NuevoCodigoAsiento, EmpCodigo, _
                 Fecha_Asiento, Cotizacion1, Cotizacion2, 0, 1, 0, detAsiento2)(0)

                ' Si no se creo el asiento se sale de la funcion
                If CodigoDeAsiento = 0 Then
                    transaction.Rollback("GenerarAsientoDepreciacion")
                    Return AsientosGenerados
                End If

                ' Stamps entry i's revaluation rows with the new code before its number is looked
                ' up for the result.
                UpdateDepreciacion(i, CodigoDeAsiento)
                AsientosGenerados(i) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", CodigoDeAsiento, EmpCodigo)
            Next 'recorrido de cada asiento
            ' Commits only after every entry has been saved and stamped.
            transaction.Commit()
            Return AsientosGenerados
            '-------------------------------- Para Transaccion
        Catch ex As Exception
            Try
                ' Any exception is absorbed here: the transaction is rolled back and the array is
                ' returned, so the caller never receives an exception.
                transaction.Rollback("GenerarAsientoDepreciacion")
            Catch exRollback As SqlException
                ' If the rollback itself fails with a SqlException, the same array is returned on
                ' both paths.
                If transaction.Connection IsNot Nothing Then
                    Return AsientosGenerados
                End If
            End Try
            Return AsientosGenerados
            '-------------------------------- Para Transaccion
        Finally
            ' cnn now points to the connection from the second LeerDepreciacion call and
            ' cnnTransaccion to the first; both are closed, along with cnn2.
            cnn.Close()
            cnnTransaccion.Close()
            cnn2.Close()
        End Try

    End Function

    ' Funcion que llena el DataReader con los registros
    Public Function LeerDepreciacion( _
    ByVal UsuCodigo As Long, _
                                ByVal EmpCodigo As Long, _
                                ByVal fecini As String, _
                                ByVal fecfin As String, _
                               ByVal agruparCC As Boolean) As SqlDataReader

        ' Opens a connection into the shared cnn field and leaves it open; the caller ends it by
        ' closing cnn after reading.
        Dim baseDatos As New BD.ABD
        cnn = baseDatos.Abrir
        sql = ""
        ' RESTRICCION CENTRO DE COSTO 999
        sql = " SELECT A.CUENTADEPRECIA, "
        If agruparCC = True Then
            sql = sql & " A.CODCENTRO, "
        End If
        ' Each revaluation quota is rounded to whole units before summing, so two quotas of 10.4
        ' give 20, not 21.
        sql = sql & " SUM(ROUND(R.CUOTADEPRE,0)) AS CUOTADEPRE " & vbCrLf & _
       " FROM REVALUO R, ACTIVOFIJO A, VIDAUTIL V, CENTROCOSTO C  " & vbCrLf & _
       " where R.INICIO = @fecini " & vbCrLf & _
       " AND R.FIN = @fecfin " & vbCrLf & _
       " AND (R.ravaluoanterior) >0 AND R.CODACTIVO = A.CODACTIVO " & vbCrLf & _
       " AND R.CUOTADEPRE > 0 " & vbCrLf & _
       " AND A.CODVIDAUTIL = V.CODVIDAUTIL and V.cantidadanho > 0 " & vbCrLf & _
       " AND A.CODCENTRO = C.CODCENTRO " & vbCrLf & _
       " AND R.CODEMPRESA = " & EmpCodigo & " AND C.NUMCENTRO <> '999' "

        ' Ordering by center first keeps each center's rows together, which the break logic of the
        ' caller needs; without grouping CODCENTRO is not selected, and the caller then never
        ' reads it.
        If agruparCC = True Then
            sql = sql & " GROUP BY A.CODCENTRO, A.CUENTADEPRECIA " & vbCrLf & _
                      " ORDER BY A.CODCENTRO, A.CUENTADEPRECIA  "
        Else
            sql = sql & " GROUP BY A.CUENTADEPRECIA " & vbCrLf & _
                       " ORDER BY A.CUENTADEPRECIA "
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            cmd.Parameters.AddWithValue("@fecfin", If(fecfin, ""))
            ' The reader is kept in dr as well as returned.
            dr = cmd.ExecuteReader
        Finally

        End Try

        Return dr

    End Function

    ''' <summary>
    ''' Links each revaluation listed in detAsiento3 for entry number actual to the saved entry
    ''' code, which makes the CODASIDEP IS NULL lookup skip it afterwards.
    ''' </summary>
    Public Sub UpdateDepreciacion(ByVal actual As Long, ByVal asiento As String)
        Dim i As Integer
        Dim cnn As New SqlConnection
        Dim baseDatos As New BD.ABD
        cnn = baseDatos.Abrir

        For i = 1 To detAsiento3.Rows.Count
            ' Actual holds the entry number and Boletas the revaluation code; one UPDATE runs per
            ' matching row.
            If detAsiento3.Rows(i - 1).Item("Actual") = actual Then
                sql = "UPDATE REVALUO SET CODASIDEP = @asiento WHERE CODREVALUO = @revaluo"
                cmd = New SqlCommand(sql, cnn)
                cmd.Parameters.AddWithValue("@asiento", asiento)
                cmd.Parameters.AddWithValue("@revaluo", detAsiento3.Rows(i - 1).Item("Boletas"))
                cmd.ExecuteNonQuery()
            End If
        Next

        cnn.Close()
    End Sub

#End Region

#Region "Generar Asiento de Cancelación"

    ' Generar Asiento de Cancelación
    Public Function GenerarAsientoCancelacion(ByVal UsuCodigo As Long, _
                                        ByVal EmpCodigo As Long, _
                                        ByVal SucCodigo As Long, _
                                        ByVal fecini As String, _
                                        ByVal fecfin As String, _
                                        ByVal Fecha_Asiento As String, _
                                        ByVal Comentario_Asiento As String, _
                                        ByVal Comentario_Asiento2 As String, _
                                        ByVal Codigo_Centro_De_Costos As Long, _
                                        ByVal Codigo_De_Moneda As Long, _
                                        ByVal Cotizacion1 As String, _
                                        ByVal Cotizacion2 As String, _
                                        ByVal Activo As String, _
                                        ByVal Pasivo As String, _
                                        ByVal Ingresos As String, _
                                        ByVal Egresos As String, _
                                        ByVal Resultados As String, _
                                        ByVal Patrimonio As String) As String()

        ' Only the credit side is configured: CUENTAVENTA receives the difference between income
        ' and expenses.
        Dim cuentaHaber As Long
        Dim descCuentaHaber As String



        'para la cuenta de venta q cancela al de ingresos y egresos
        cuentaHaber = sentFuncion.Descripcion_Tabla("CUENTAVENTA", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        descCuentaHaber = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", cuentaHaber, EmpCodigo)

        ' Slot 1 receives the number of the single entry; the rest stay Nothing.
        Dim AsientosGenerados(999999) As String

        Dim CodigoDeAsiento As Long

        cnn = New SqlConnection()
        Dim baseDatos As New BD.ABD
        cnn = baseDatos.Abrir

        Dim cnn2 As New SqlConnection
        baseDatos = New BD.ABD
        cnn2 = baseDatos.Abrir

        '-------------------------------- Para Transaccion
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand()
        ' Named so the rollbacks below can refer to it.
        Dim transaction As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsientoCancelacion")
        cmd.Connection = cnn
        cmd.Transaction = transaction
        '--------------------------------

        Try
            Try
                Dim snCuentasDebe As SqlDataReader
                Dim snCuentasHaber As SqlDataReader
                Dim ingreDebe, ingre As Decimal
                Dim egreHaber, egre As Decimal
                Dim totalIngreDebe As Decimal
                Dim totalEgreHaber As Decimal
                Dim resultado As Decimal

                ingre = 0
                egre = 0

                egreHaber = 0
                ingreDebe = 0
                totalEgreHaber = 0
                totalIngreDebe = 0
                resultado = 0

                MakeTable()

                ' Everything goes into a single entry, so CanAsientos stays 1.
                CanAsientos = 1

                ' Time suffixes make the period run from midnight of the first day to the last
                ' second of the last day.
                fecini = fecini & " 00:00:00"
                fecfin = fecfin & " 23:59:59"

                'para los ingresos qs sean acumulados
                snCuentasDebe = LeerCuentasDebe(UsuCodigo, EmpCodigo, fecini, fecfin)

                ' Each income account with a non-zero SALDO gets a debit line of that amount,
                ' which cancels its balance.
                While snCuentasDebe.Read
                    OrdenCuenta = Trim(snCuentasDebe.Item("NUMPLANCUENTA"))
                    ' An account belongs to a group when its leading digits, as many as the group
                    ' prefix has, equal that prefix. Example: Ingresos "4" matches "41101". A
                    ' number shorter than the prefix is compared whole, so it is not in that group.
                    Orden = Val(Left(OrdenCuenta, Len(Ingresos)))
                    If Orden = Val(Ingresos) And snCuentasDebe.Item("SALDO") <> 0 Then
                        CanAsientos = 1
                        ingre = snCuentasDebe.Item("SALDO")
                        totalIngreDebe = totalIngreDebe + ingre

                        MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", ingre, 0, Comentario_Asiento, snCuentasDebe.Item("codplancuenta"), 1) ' para determinar la cuenta de cancelacion
                    End If
                End While
                snCuentasDebe.Close()

                Dim dtr As DataRow = Nothing
                Dim wBd As Decimal

                wBd = 0
                Dim snCuentasHaberdt As New DataTable

                snCuentasHaberdt = LeerCuentasHaberdt(UsuCodigo, EmpCodigo, fecini, fecfin)

                ' Expense and result accounts are credited with their SALDO; each account is
                ' tested against both prefixes separately.
                For Each dtr In snCuentasHaberdt.Rows
                    OrdenCuenta = Trim(dtr.Item("NUMPLANCUENTA").ToString)
                    Orden = Val(Left(OrdenCuenta, Len(Egresos)))
                    ' Val reads the leading number of the text and gives 0 when there is none, so
                    ' empty balances are skipped.
                    If Orden = Val(Egresos) And Val(dtr.Item("SALDO")) <> 0 Then
                        CanAsientos = 1
                        egre = Val(dtr.Item("SALDO"))
                        totalEgreHaber = totalEgreHaber + egre
                        MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", 0, egre, Comentario_Asiento, dtr.Item("codplancuenta"), 1)  ' para determinar la cuenta de cancelacion
                    End If

                    Orden = Val(Left(OrdenCuenta, Len(Resultados)))
                    If Orden = Val(Resultados) And Val(dtr.Item("SALDO")) <> 0 Then
                        CanAsientos = 1
                        egre = Val(dtr.Item("SALDO"))
                        totalEgreHaber = totalEgreHaber + egre
                        MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", 0, egre, Comentario_Asiento, dtr.Item("codplancuenta"), 1)  ' para determinar la cuenta de cancelacion
                    End If
                Next

                ' Income 1000 and expenses 700 give 300, credited to CUENTAVENTA, so debits of
                ' 1000 match credits of 700 + 300; income 500 and expenses 800 give -300, a
                ' negative credit that still balances 500 against 800 - 300.
                resultado = totalIngreDebe - totalEgreHaber

                ' A zero difference adds no line, since the cancelled balances already match.
                If resultado <> 0 Then
                    CanAsientos = 1
                    MakeDataSet(CanAsientos, "1010101001", "Carlos Benitez", 0, resultado, Comentario_Asiento, cuentaHaber, 1)
                End If

            Catch ex As Exception
                Throw
            End Try

            'recorrido de cada asiento
            For i = 1 To CanAsientos

                '-----------------------creacion de tabla asiento -----------------------
                Try ' Para asegurar que detAsiento2 quede vacio antes de volver a hacer una lectura
                    detAsiento2.Dispose()
                Catch ex As Exception
                End Try

                detAsiento2 = New DataTable
                Me.MakeTable2()
                Cotizacion1 = Funcion.Cadenas.Reemplazar(Cotizacion1, ".", ",")
                Cotizacion2 = Funcion.Cadenas.Reemplazar(Cotizacion2, ".", ",")
                Me.CrearDataTable(i)
                '-------------

                Dim Ingresoasiento As New SentAsientos.Asientos
                ' A fresh Asientos instance supplies the next entry code and saves the entry.
                Dim NuevoCodigoAsiento As Long = Ingresoasiento.NuevoAsiento(EmpCodigo)

                CodigoDeAsiento = Ingresoasiento.GrabarAsiento(Codigo_De_Moneda, UsuCodigo, Codigo_Centro_De_Costos, _
                 SucCodigo, NuevoCodigoAsiento, EmpCodigo, _
                 Fecha_Asiento, Cotizacion1, Cotizacion2, 2, 1, 0, detAsiento2)(0)

                ' Si no se creo el asiento se sale de la funcion
                If CodigoDeAsiento = 0 Then
                    transaction.Rollback("GenerarAsientoCancelacion")
                    Return AsientosGenerados
                End If

                ' Stores the visible entry number looked up from the saved code.
                AsientosGenerados(i) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", CodigoDeAsiento, EmpCodigo)
            Next 'recorrido de cada asiento
            transaction.Commit()
            Return AsientosGenerados
        Catch ex As Exception
            Try
                ' Any exception ends here: the transaction is rolled back and the array is
                ' returned without an exception.
                transaction.Rollback("GenerarAsientoCancelacion")
            Catch exRollback As SqlException
                If transaction.Connection IsNot Nothing Then
                    Return AsientosGenerados
                End If
            End Try
            Return AsientosGenerados
        Finally
            ' Closes the transaction connection and the second connection opened at the start.
            cnn.Close()
            cnn2.Close()
        End Try

    End Function


#End Region

End Class
