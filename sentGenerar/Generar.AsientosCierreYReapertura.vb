' Builds a closing entry and a matching reopening entry from per-account balances over a date
' range, and supplies the balance queries they read. Each generator clears the temporary line
' store with MakeTable and reads two balance readers: one where SALDO is credit minus debit, the
' other debit minus credit. It keeps accounts whose number starts with the given group codes and
' adds one line per non-zero balance through MakeDataSet. The gap between the two sides goes to
' the company's result account, then the lines are saved through sentAsientos inside a named
' transaction. The query methods reuse the class fields sql, cmd and dr, so each call replaces the
' previous command and reader.
Imports System.Data
Imports System.Data.SqlClient
Imports BD

Partial Public Class Generar


    ''' <summary>
    ''' Returns the saved entry numbers starting at index 1; index 0 is never written, and slots
    ''' with no saved entry stay Nothing. Errors are caught here, not thrown, so the caller sees a
    ''' failure only as a missing number in slot 1.
    ''' </summary>
    Public Function GenerarAsientoCierre(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal fecini As String, ByVal fecfin As String, ByVal Fecha_Asiento As String, ByVal Comentario_Asiento As String, ByVal Comentario_Asiento2 As String, ByVal Codigo_Centro_De_Costos As Long, ByVal Codigo_De_Moneda As Long, ByVal Cotizacion1 As String, ByVal Cotizacion2 As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String) As String()
        Dim CodAsiento As Long
        ' chm is the account code read from the company's CUENTARESULTADO parameter; the balancing
        ' line further down is posted to it.
        Dim chm As Long = sentFuncion.Descripcion_Tabla("CUENTARESULTADO", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        Dim DesPlanCuenta As String = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", chm, EmpCodigo)
        ' Indexed by the loop counter ui, which starts at 1.
        Dim codAsientos(999999) As String

        Dim ui As Long
        cnn = New SqlConnection
        Dim oBD As New ABD
        cnn = oBD.Abrir

        cnn2 = New SqlConnection
        oBD = New ABD
        cnn2 = oBD.Abrir

        Dim cmd1 As SqlCommand = cnn.CreateCommand()
        Dim transaccion As SqlTransaction
        ' The transaction is named so that Rollback can name it below; it belongs to cnn only.
        transaccion = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsientoCierre")
        cmd1.Connection = cnn
        cmd1.Transaction = transaccion

        Try
            ' Any error while reading or building lines is passed on to the outer handler, which
            ' rolls the transaction back.
            Try
                Dim SaldoACD As Decimal = 0
                Dim SaldoACH As Decimal = 0
                Dim SaldoPAD As Decimal = 0
                Dim SaldoPAH As Decimal = 0
                Dim SaldoPATD As Decimal = 0
                Dim SaldoPATH As Decimal = 0
                Dim Diferencia As Decimal = 0

                'borro la tabla temporal si hubiera quedado algun registro grabado
                Call MakeTable()

                CanAsientos = 1

                ' The query filters with BETWEEN, so padding the times makes both end days count
                ' in full. Example: "31/12/2023" becomes "31/12/2023 23:59:59".
                fecini = fecini & " 00:00:00"
                fecfin = fecfin & " 23:59:59"

                Dim drA As SqlDataReader
                ' In this reader SALDO is haber minus debe, converted with each entry's
                ' COTIZACION1, so accounts with a credit balance come back positive.
                drA = LeerCuentasDebe(UsuCodigo, EmpCodigo, fecini, fecfin)
                While drA.Read
                    OrdenCuenta = drA.Item("NUMPLANCUENTA")
                    ' This compares the leading digits of the account number with the group code.
                    ' Example: Patrimonio "3" and account "30105" give 3 = 3. An account number
                    ' shorter than the code is compared whole, so it is not in that group.
                    Orden = Val(Left(OrdenCuenta, Len(Patrimonio)))

                    ' Equity is tested first, so an account matching both the Patrimonio and
                    ' Pasivo codes is posted only once.
                    If Orden = Val(Patrimonio) And drA.Item("SALDO") <> 0 Then
                        CanAsientos = 1
                        SaldoACD = drA.Item("SALDO")
                        SaldoPATD = SaldoPATD + SaldoACD
                        ' The balance goes in the fourth amount argument with "0" in the fifth,
                        ' and SaldoPATD sums everything placed on this side.
                        Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", SaldoACD, "0", Comentario_Asiento2, drA.Item("codplancuenta"), 1)
                    Else

                        ' Reached only when the account is not in the Patrimonio group.
                        Orden = Val(Left(OrdenCuenta, Len(Pasivo)))
                        If Orden = Val(Pasivo) And drA.Item("SALDO") <> 0 Then
                            CanAsientos = 1
                            SaldoACD = drA.Item("SALDO")
                            SaldoPATD = SaldoPATD + SaldoACD
                            Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", SaldoACD, "0", Comentario_Asiento2, drA.Item("codplancuenta"), 1)
                        End If

                    End If

                End While
                drA.Close()

                Dim dr1 As SqlDataReader
                ' In this reader SALDO is debe minus haber, so asset accounts with a debit balance
                ' come back positive.
                dr1 = LeerCuentasHaber(UsuCodigo, EmpCodigo, fecini, fecfin)
                While dr1.Read
                    OrdenCuenta = dr1.Item("NUMPLANCUENTA")
                    Orden = Val(Left(OrdenCuenta, Len(Activo)))

                    If Orden = Val(Activo) And dr1.Item("SALDO") <> 0 Then
                        CanAsientos = 1
                        SaldoACH = dr1.Item("SALDO")
                        SaldoPATH = SaldoPATH + SaldoACH
                        ' Asset balances go in the fifth amount argument, the opposite side from
                        ' the equity and liability lines, and are summed in SaldoPATH.
                        Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", "0", SaldoACH, Comentario_Asiento2, dr1.Item("codplancuenta"), 1)
                    End If
                End While
                dr1.Close()
                ' Adding Diferencia to the fourth-argument side makes both sides total the same.
                ' Example: assets 1000 and liabilities plus equity 900 give 1000 − 900 = 100, and
                ' 900 + 100 = 1000. A negative result is posted as a negative amount on the same
                ' side.
                Diferencia = SaldoPATH - SaldoPATD
                If Diferencia <> 0 Then
                    CanAsientos = 1
                    Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", Diferencia, "0", Comentario_Asiento2, chm, 1)
                End If

            Catch ex As Exception
                Throw
            End Try


            ' CanAsientos is set to 1 above, so the loop saves one entry.
            For ui = 1 To CanAsientos
                Try
                    ' Disposing can fail, for example when no table exists yet, so the error is
                    ' ignored; a new table is built right after.
                    detAsiento2.Dispose()
                Catch ex As Exception

                End Try
                detAsiento2 = New DataTable
                Call MakeTable2()

                ' Dots are swapped for commas in the rate strings before they are passed to
                ' GrabarAsiento.
                Cotizacion1 = Funcion.Cadenas.Reemplazar(Cotizacion1, ".", ",")
                Cotizacion2 = Funcion.Cadenas.Reemplazar(Cotizacion2, ".", ",")

                ' Fills detAsiento2 for entry number ui from the lines collected above.
                Call CrearDataTable(ui)

                Dim aa As Long
                ' Gets the next entry number for the company; it is passed as aa to GrabarAsiento.
                aa = sentAsientos.NuevoAsiento(EmpCodigo)

                ' The first element of the returned array is the new entry code, and 0 means it
                ' was not stored. The closing entry passes 2 in the tenth argument; the reopening
                ' reads skip entries whose marcacierre is 2.
                CodAsiento = sentAsientos.GrabarAsiento(Codigo_De_Moneda, UsuCodigo, Codigo_Centro_De_Costos, SucCodigo, aa, EmpCodigo, Fecha_Asiento, Cotizacion1, Cotizacion2, 2, 1, 0, detAsiento2)(0)
                'si no guardo el asiento salgo de la funcion y deshago la transaccion
                If CodAsiento = 0 Then
                    transaccion.Rollback("GenerarAsientoCierre")
                    Return codAsientos
                End If
                ' Stores the visible entry number (NUMASIENTO), not the internal code.
                codAsientos(ui) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", CodAsiento, EmpCodigo)
            Next
            transaccion.Commit()
            Return codAsientos

        Catch ex As Exception

            Try
                ' If Rollback throws a SqlException, that error is also absorbed, and the function
                ' returns the same array either way.
                transaccion.Rollback("GenerarAsientoCierre")
            Catch ex2 As SqlException
                If Not transaccion.Connection Is Nothing Then
                    Return codAsientos
                End If
            End Try
            Return codAsientos
        Finally
            ' Both connections are closed on every exit, including the early returns inside Try.
            cnn.Close()
            cnn2.Close()
        End Try


    End Function

    ''' <summary>
    ''' Public form without the marcacierre filter; the result covers every entry in the range.
    ''' </summary>
    Public Function LeerCuentasDebe(ByVal UsuCodigo As Long, ByVal EmpCodigo As String, ByVal fecini As String, ByVal fecfin As String) As SqlDataReader
        Return LeerCuentasDebe(UsuCodigo, EmpCodigo, fecini, fecfin, False)
    End Function

    ''' <summary>
    ''' The caller must close the returned reader; CommandBehavior.CloseConnection then closes the
    ''' connection opened here. The reader is also kept in the shared field dr.
    ''' </summary>
    Private Function LeerCuentasDebe(ByVal UsuCodigo As Long, ByVal EmpCodigo As String, ByVal fecini As String, ByVal fecfin As String, ByVal SinCierre As Boolean) As SqlDataReader

        Dim oBD As New ABD
        Dim cnn As SqlConnection = oBD.Abrir

        sql = ""
        ' Groups by account and orders by internal account code. SinCierre adds a condition that
        ' drops entries whose marcacierre is 2.
        sql = "select d.codplancuenta, p.numplancuenta, p.desplancuenta, sum(d.ImporteD * A.COTIZACION1) as debe, sum(d.ImporteH * A.COTIZACION1) as haber, sum((d.ImporteH * A.COTIZACION1) - (d.ImporteD * A.COTIZACION1)) as saldo  " & vbCrLf & _
            "from detasiento d, asientos a, plancuentas p where a.codasiento = d.codasiento and a.codempresa = @empcodigo " & If(SinCierre, "and A.marcacierre <> 2 ", "") & " " & vbCrLf & _
            "and d.codplancuenta = p.codplancuenta " & vbCrLf & _
            "AND a.fechaasiento between @fecini and @fecfin  " & vbCrLf & _
            "group by d.codplancuenta, p.numplancuenta, p.desplancuenta  " & vbCrLf & _
            "order by d.codplancuenta, p.numplancuenta, p.desplancuenta "
        'total para vender el resultado
        'debe
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 999999999
            ' If() turns a Nothing argument into an empty string, so the parameter always has a
            ' value.
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            cmd.Parameters.AddWithValue("@fecfin", If(fecfin, ""))
            cmd.Parameters.AddWithValue("@empcodigo", If(EmpCodigo, ""))
            ' The connection stays open until the reader is closed, so the reader must not be read
            ' after Close.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Finally

        End Try

        Return dr
    End Function

    ''' <summary>
    ''' Same totals as LeerCuentasHaber, loaded into a DataTable, with no marcacierre filter. The
    ''' connection is closed before returning, so the caller needs no cleanup.
    ''' </summary>
    Public Function LeerCuentasHaberdt(ByVal UsuCodigo As Long, ByVal EmpCodigo As String, ByVal fecini As String, ByVal fecfin As String) As DataTable

        Dim dt As New DataTable
        Dim oBD As New ABD
        Dim cnn As SqlConnection = oBD.Abrir

        sql = ""
        ' Orden pads numplancuenta with zeros to 13 characters so parent accounts sort before
        ' their children. Example: "1" becomes "1000000000000" and "101" becomes "1010000000000".
        ' Lengths other than 1, 3, 5, 7 or 10 give NULL, and SQL Server sorts NULL first in
        ' ascending order.
        sql = "select d.codplancuenta, p.numplancuenta, p.desplancuenta, " & vbCrLf & _
        "sum(d.ImporteD * A.COTIZACION1) as debe, " & vbCrLf & _
        "sum(d.ImporteH * A.COTIZACION1) as haber, " & vbCrLf & _
        "sum((d.ImporteD * A.COTIZACION1)- (d.ImporteH * A.COTIZACION1)) as saldo, " & vbCrLf & _
        "case len(p.numplancuenta) " & vbCrLf & _
        "when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
        "when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
        "when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
        "when 7 then cast(p.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
        "when 10 then cast(p.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
        "end as Orden " & vbCrLf & _
        "from detasiento d, asientos a, plancuentas p " & vbCrLf & _
        "where a.codasiento = d.codasiento " & vbCrLf & _
        "and a.codempresa = @empcodigo " & vbCrLf & _
"and d.codplancuenta = p.codplancuenta " & vbCrLf & _
"AND a.fechaasiento between @fecini and @fecfin " & vbCrLf & _
"group by d.codplancuenta, p.numplancuenta, p.desplancuenta " & vbCrLf & _
"order by Orden, p.numplancuenta, d.codplancuenta, p.desplancuenta "
        'total para vender el resultado
        'debe
        Try
            Dim cmd As SqlCommand = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 999999999
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            cmd.Parameters.AddWithValue("@fecfin", If(fecfin, ""))
            cmd.Parameters.AddWithValue("@empcodigo", If(EmpCodigo, ""))
            Dim da As New SqlDataAdapter(cmd)
            ' Fill reads all rows at once, so closing the connection in Finally does not lose
            ' data.
            da.Fill(dt)

        Finally
            cnn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Public form without the marcacierre filter.
    ''' </summary>
    Public Function LeerCuentasHaber(ByVal UsuCodigo As Long, ByVal EmpCodigo As String, ByVal fecini As String, ByVal fecfin As String) As SqlDataReader
        Return LeerCuentasHaber(UsuCodigo, EmpCodigo, fecini, fecfin, False)
    End Function

    ''' <summary>
    ''' Same SQL shape as LeerCuentasDebe, except SALDO is debe minus haber and rows come in Orden
    ''' (plan hierarchy) order rather than by internal code.
    ''' </summary>
    Private Function LeerCuentasHaber(ByVal UsuCodigo As Long, ByVal EmpCodigo As String, ByVal fecini As String, ByVal fecfin As String, ByVal SinCierre As Boolean) As SqlDataReader

        Dim oBD As New ABD
        Dim cnn As SqlConnection = oBD.Abrir

        sql = ""
        sql = "select d.codplancuenta, p.numplancuenta, p.desplancuenta, sum(d.ImporteD * A.COTIZACION1) as debe, sum(d.ImporteH * A.COTIZACION1) as haber, sum((d.ImporteD * A.COTIZACION1)- (d.ImporteH * A.COTIZACION1)) as saldo,  " & vbCrLf & _
        " case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Orden " & vbCrLf & _
            "from detasiento d, asientos a, plancuentas p where a.codasiento = d.codasiento and a.codempresa = @empcodigo " & If(SinCierre, "and A.marcacierre <> 2 ", "") & " " & vbCrLf & _
            "and d.codplancuenta = p.codplancuenta " & vbCrLf & _
            "AND a.fechaasiento between @fecini and @fecfin  " & vbCrLf & _
            "group by d.codplancuenta, p.numplancuenta, p.desplancuenta  " & vbCrLf & _
            "order by Orden, p.numplancuenta, d.codplancuenta, p.desplancuenta "

        'total para vender el resultado
        'debe
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.CommandTimeout = 999999999
            cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
            cmd.Parameters.AddWithValue("@fecfin", If(fecfin, ""))
            cmd.Parameters.AddWithValue("@empcodigo", If(EmpCodigo, ""))
            ' The result is also kept in the shared field dr; a later call to either reader method
            ' overwrites that field.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        Finally

        End Try

        Return dr
    End Function

    ''' <summary>
    ''' Mirrors GenerarAsientoCierre with the sides swapped, and it takes only one comment string,
    ''' which is used on every line. It reads with the marcacierre filter on.
    ''' </summary>
    Public Function GenerarAsientoReapertura(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal fecini As String, ByVal fecfin As String, ByVal Fecha_Asiento As String, ByVal Comentario_Asiento As String, ByVal Codigo_Centro_De_Costos As Long, ByVal Codigo_De_Moneda As Long, ByVal Cotizacion1 As String, ByVal Cotizacion2 As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String) As String()
        Dim CodAsiento As Long
        Dim chm As Long = sentFuncion.Descripcion_Tabla("CUENTARESULTADO", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        Dim DesPlanCuenta As String = sentFuncion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", chm, EmpCodigo)

        Dim codAsientos(999999) As String

        Dim ui As Long
        cnn = New SqlConnection

        ' Done before the connection opens, with the same full-day padding as the closing entry.
        fecini = fecini & " 00:00:00"
        fecfin = fecfin & " 23:59:59"

        Dim oBD As New ABD
        cnn = oBD.Abrir

        cnn2 = New SqlConnection
        oBD = New ABD
        cnn2 = oBD.Abrir

        Dim cmd1 As SqlCommand = cnn.CreateCommand()
        Dim transaccion As SqlTransaction
        transaccion = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "GenerarAsientoReapertura")
        cmd1.Connection = cnn
        cmd1.Transaction = transaccion

        Try
            Try
                Dim SaldoACD As Decimal = 0
                Dim SaldoACH As Decimal = 0
                Dim SaldoPAD As Decimal = 0
                Dim SaldoPAH As Decimal = 0
                Dim SaldoPATD As Decimal = 0
                Dim SaldoPATH As Decimal = 0
                Dim Diferencia As Decimal = 0

                'borro la tabla temporal si hubiera quedado algun registro grabado
                Call MakeTable()

                CanAsientos = 1

                Dim drA As SqlDataReader

                ' SinCierre = True leaves out entries whose marcacierre is 2, which keeps the
                ' entry saved by GenerarAsientoCierre out of these balances.
                drA = LeerCuentasHaber(UsuCodigo, CStr(EmpCodigo), fecini, fecfin, True)
                While drA.Read
                    OrdenCuenta = drA.Item("NUMPLANCUENTA")
                    Orden = Val(Left(OrdenCuenta, Len(Activo)))

                    ' Asset debit balances go in the fourth amount argument here, the side
                    ' opposite to the closing entry.
                    If Orden = Val(Activo) And drA.Item("SALDO") <> 0 Then
                        SaldoACD = drA.Item("SALDO")
                        SaldoPATD = SaldoPATD + SaldoACD
                        Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", SaldoACD, "0", Comentario_Asiento, drA.Item("codplancuenta"), 1)
                    End If
                End While
                drA.Close()

                Dim dr1 As SqlDataReader
                ' Like the first reader, this one must be closed before the loop ends; drA was
                ' closed first, so it released its own connection.
                dr1 = LeerCuentasDebe(UsuCodigo, CStr(EmpCodigo), fecini, fecfin, True)

                While dr1.Read
                    OrdenCuenta = dr1.Item("NUMPLANCUENTA")
                    Orden = Val(Left(OrdenCuenta, Len(Patrimonio)))

                    ' Equity and liability balances go in the fifth argument and are summed in
                    ' SaldoPATH, with Patrimonio checked first as in the closing entry.
                    If Orden = Val(Patrimonio) And dr1.Item("SALDO") <> 0 Then
                        SaldoACH = dr1.Item("SALDO")
                        SaldoPATH = SaldoPATH + SaldoACH
                        Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", "0", SaldoACH, Comentario_Asiento, dr1.Item("codplancuenta"), 1)

                    Else
                        Orden = Val(Left(OrdenCuenta, Len(Pasivo)))

                        If Orden = Val(Pasivo) And dr1.Item("SALDO") <> 0 Then
                            SaldoACH = dr1.Item("SALDO")
                            SaldoPATH = SaldoPATH + SaldoACH
                            Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", "0", SaldoACH, Comentario_Asiento, dr1.Item("codplancuenta"), 1)
                        End If

                    End If

                End While
                dr1.Close()

                ' Posting Diferencia in the fifth argument balances the sides. Example: assets
                ' 1000 and liabilities plus equity 900 give 100, and 900 + 100 = 1000.
                Diferencia = SaldoPATD - SaldoPATH

                If Diferencia <> 0 Then
                    ' Posted to the same result account chm used by the closing entry.
                    Call MakeDataSet(CanAsientos, "1010101001", "Pablo Rios", "0", Diferencia, Comentario_Asiento, chm, 1)
                End If

            Catch ex As Exception
                Throw
            End Try


            ' Same save loop as in the closing entry, but GrabarAsiento gets 0 instead of 2 in the
            ' tenth argument.
            For ui = 1 To CanAsientos
                Try
                    detAsiento2.Dispose()
                Catch ex As Exception

                End Try
                detAsiento2 = New DataTable
                Call MakeTable2()

                Cotizacion1 = Funcion.Cadenas.Reemplazar(Cotizacion1, ".", ",")
                Cotizacion2 = Funcion.Cadenas.Reemplazar(Cotizacion2, ".", ",")


                Call CrearDataTable(ui)

                Dim aa As Long
                aa = sentAsientos.NuevoAsiento(EmpCodigo)

                CodAsiento = sentAsientos.GrabarAsiento(Codigo_De_Moneda, UsuCodigo, Codigo_Centro_De_Costos, SucCodigo, aa, EmpCodigo, Fecha_Asiento, Cotizacion1, Cotizacion2, 0, 1, 0, detAsiento2)(0)

                'si no guardo el asiento salgo de la funcion y deshago la transaccion
                If CodAsiento = 0 Then

                    transaccion.Rollback("GenerarAsientoReapertura")
                    Return codAsientos
                End If

                ' As in the closing entry, a failed save returns early, so only entries saved
                ' before the failure have numbers.
                codAsientos(ui) = sentFuncion.Descripcion_Tabla("NUMASIENTO", "ASIENTOS", "CODASIENTO", CodAsiento, EmpCodigo)
            Next

            transaccion.Commit()

            Return codAsientos

        Catch ex As Exception

            Try
                ' Rolls back by the transaction name given when it was opened.
                transaccion.Rollback("GenerarAsientoReapertura")
            Catch ex2 As SqlException
                If Not transaccion.Connection Is Nothing Then
                    Return codAsientos
                End If
            End Try
            Return codAsientos
        Finally
            ' cnn2 is opened at the start and closed here without being used for any query in
            ' these methods.
            cnn.Close()
            cnn2.Close()
        End Try


    End Function

End Class
