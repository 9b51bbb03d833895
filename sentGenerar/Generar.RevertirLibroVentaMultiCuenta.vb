' Reverses the accounting entries that were generated from one company's sales records
' (CONVENTAS), all inside a single transaction. It first reads the linked entries that match the
' optional date, sale-number and voucher ranges and the company's INICIO/FIN bounds, and keeps
' each entry's code and number. It then runs one batch that copies headers and detail lines into
' ASIENTOSELI and DETASIENTOELI, deletes the detail lines and unlinks the sales. Finally it
' deletes each ASIENTOS header by the kept codes, commits, and returns the collected entry
' numbers.
Partial Public Class Generar

    ' FUNCION PARA REVERSAR LIBRO DE VENTAS MIVA MULTICUENTA
    Public Function RevertirLibroVentaMIVAMULTICUENTA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Desde_Fecha As String, ByVal Hasta_Fecha As String, ByVal Desde_N As Long, ByVal Hasta_N As Long, ByVal Desde_C As String, ByVal Hasta_C As String) As String()

        Dim conexion As New BD.ABD
        ' The connection opened here is stored in cnn and is closed in the Finally block on every
        ' path, including after an error.
        cnn = conexion.Abrir
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand() ' comando para insertar
        Dim trans As SqlClient.SqlTransaction

        ' Entry codes and numbers are stored from index 1 upward, so the first match lands in slot
        ' 1.
        Dim i As Long = 1

        'referenciamos la transaccion a la conexion que estamos usando
        trans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "ReversionAsientosVentas")
        ' Asignamos la transaccion al comando
        cmd.Connection = cnn

        ' Every statement below runs through this one command, so the read, the archive batch and
        ' each header delete commit or roll back together.
        cmd.Transaction = trans

        Dim fechaInicioCON As String
        Dim fechaFinCON As String

        ' The INICIO and FIN values come back as text in SQL Server style 103 (dd/mm/yyyy) and
        ' always bound the match, even when the caller gives no dates.
        fechaInicioCON = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),INICIO,103)", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)
        fechaFinCON = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),FIN,103)", "CONPARAMETRO", "CODEMPRESA", EmpCodigo, EmpCodigo)


        Try

            sql = " select  A.CODASIENTO, CV.CODCONVENTAS, CV.NUMVENTA, CV.NUMCOMPROBANTE," _
                & "A.CODSUCURSAL, A.CODCENTRO, A.CODMONEDA, " & vbCrLf _
                & " A.CODUSUARIO,A.NUMASIENTO,  A.CODEMPRESA, A.FECHAASIENTO, " & vbCrLf _
                & " A.MARCACIERRE, A.GENERADO, A.HISTORICO, A.COTIZACION1, A.COTIZACION2, A.ELIMINADO " & vbCrLf _
                & " from conventas CV, ASIENTOS A " & vbCrLf _
                & " where CV.CODEMPRESA = " & EmpCodigo & " " & vbCrLf _
                & " AND CV.CODASIENTO = A.CODASIENTO " & vbCrLf _
                & " AND CV.CODASIENTO IS NOT NULL "

            ' Each optional filter applies only when both of its bounds are given; for example
            ' Desde_N = 5 with Hasta_N = 0 drops the sale-number filter entirely.
            If Not Desde_Fecha = "" And Not Hasta_Fecha = "" Then
                cmd.Parameters.AddWithValue("@DesdeFecha", Desde_Fecha)
                cmd.Parameters.AddWithValue("@HastaFecha", Hasta_Fecha)
                sql = sql & " AND CV.FECCOMPROBANTE  BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
            End If
            ' Sale numbers are cast to NUMERIC(10) so the range compares them as numbers rather
            ' than as text.
            If Desde_N <> 0 And Hasta_N <> 0 Then
                sql = sql & " AND CAST(CV.NUMVENTA AS NUMERIC(10)) between " & Desde_N & " AND " & Hasta_N & vbTab
            End If
            If Not Desde_C = "" And Not Hasta_C = "" Then
                cmd.Parameters.AddWithValue("@DesdeC", Desde_C)
                cmd.Parameters.AddWithValue("@HastaC", Hasta_C)
                sql = sql & " AND CV.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
            End If

            sql = sql & " AND CV.FECCOMPROBANTE  BETWEEN (CAST('" & fechaInicioCON & "'  AS DATETIME)) AND (CAST('" & fechaFinCON & "'  AS DATETIME)) "

            sql = sql & " ORDER BY A.CODASIENTO "

            cmd.CommandText = sql
            cmd.CommandTimeout = 999999999
            dr = cmd.ExecuteReader

            ' One row per linked entry comes back, ordered by entry code, and its code and number
            ' fill the next slot.
            While dr.Read()
                a(i) = CStr(dr.Item("CODASIENTO"))
                nroAsientosRevertidos(i) = CStr(dr.Item("NUMASIENTO"))
                i = i + 1
            End While
            dr.Close()

            ' The filters are rebuilt in two forms: the CV-qualified one for statements joining
            ' CONVENTAS with other tables, and an unqualified one for the UPDATE, which reads only
            ' CONVENTAS. The parameters added during the first read are reused by these clauses.
            Dim clausulaWhereAS As String = ""
            Dim clausulaWhereCV As String = ""
            If Not Desde_Fecha = "" And Not Hasta_Fecha = "" Then
                clausulaWhereAS = clausulaWhereAS & " AND CV.FECCOMPROBANTE  BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
                clausulaWhereCV = clausulaWhereCV & " AND FECCOMPROBANTE  BETWEEN (CAST(@DesdeFecha  AS DATETIME)) AND (CAST(@HastaFecha  AS DATETIME))   "
            End If
            If Desde_N <> 0 And Hasta_N <> 0 Then
                clausulaWhereAS = clausulaWhereAS & " AND CAST(CV.NUMVENTA AS NUMERIC(10)) between " & Desde_N & " AND " & Hasta_N & vbTab
                clausulaWhereCV = clausulaWhereCV & " AND CAST(NUMVENTA AS NUMERIC(10)) between " & Desde_N & " AND " & Hasta_N & vbTab
            End If
            If Not Desde_C = "" And Not Hasta_C = "" Then
                clausulaWhereAS = clausulaWhereAS & " AND CV.NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
                clausulaWhereCV = clausulaWhereCV & " AND NUMCOMPROBANTE BETWEEN @DesdeC AND @HastaC "
            End If

            clausulaWhereAS = clausulaWhereAS & " AND CV.FECCOMPROBANTE  BETWEEN (CAST('" & fechaInicioCON & "'  AS DATETIME)) AND (CAST('" & fechaFinCON & "'  AS DATETIME)) "
            clausulaWhereCV = clausulaWhereCV & " AND FECCOMPROBANTE  BETWEEN (CAST('" & fechaInicioCON & "'  AS DATETIME)) AND (CAST('" & fechaFinCON & "'  AS DATETIME)) "
            sql = ""
            ' Statement order in this batch matters. The two inserts and the DETASIENTO delete
            ' find entries through CV.CODASIENTO, so the UPDATE that sets it to NULL must run
            ' last. New archive codes continue from the current maximum: with a maximum of 40 and
            ' three entries, they become 41, 42 and 43. Detail lines take MAX(AE.CODASIENTOELI),
            ' the newest archive row for their entry, and are grouped per detail line so each one
            ' is copied once.
            sql = " INSERT INTO ASIENTOSELI(CODASIENTOELI, CODASIENTO, CODSUCURSAL, CODCENTRO,  " & vbCrLf _
                & " CODUSUARIO, CODEMPRESA, CODMONEDA, NUMASIENTO,FECHAASIENTO, COTIZACION1, COTIZACION2, " & vbCrLf _
                & " MARCACIERRE,GENERADO, HISTORICO,FECGRA, FECELIMINADO, USUELIMINADO, ELIMINADO)  " & vbCrLf _
                & " SELECT (SELECT ISNULL(MAX(AE.CODASIENTOELI),0) FROM ASIENTOSELI AE) + ROW_NUMBER() OVER (ORDER BY CV.CODASIENTO), MAX(CA.CODASIENTO) AS CODASIENTO, MAX(CA.CODSUCURSAL) AS CODSUCURSAL, MAX(CA.CODCENTRO) AS CODCENTRO, " & vbCrLf _
                & " MAX(CA.CODUSUARIO) AS CODUSUARIO, MAX(CA.CODEMPRESA) AS CODEMPRESA, MAX(CA.CODMONEDA) AS CODMONEDA, MAX(CA.NUMASIENTO) AS NUMASIENTO, MAX(CA.FECHAASIENTO) AS FECHAASIENTO, MAX(CA.COTIZACION1) AS COTIZACION1, MAX(CA.COTIZACION2) AS COTIZACION1, " & vbCrLf _
                & " MAX(CA.MARCACIERRE) AS MARCACIERRE,MAX(CA.GENERADO) AS GENERADO, MAX(CA.HISTORICO) AS HISTORICO, MAX(CA.FECGRA) AS FECRA, GETDATE(), @UsuCodigo, 3 " & vbCrLf _
                & " from conventas CV, ASIENTOS CA " & vbCrLf _
                & " where CV.CODEMPRESA = " & EmpCodigo & " " & vbCrLf _
                & " AND CV.CODASIENTO = CA.CODASIENTO" & vbCrLf _
                & " AND CV.CODASIENTO IS NOT NULL" & vbCrLf _
                & " " & clausulaWhereAS & " GROUP BY CV.CODASIENTO " & vbCrLf _
                & " INSERT INTO DETASIENTOELI (CODDETASIENTOELI, CODASIENTOELI,  CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO) " & vbCrLf _
                & " SELECT MAX(DA.CODDETASIENTO) AS CODDETASIENTO, MAX(AE.CODASIENTOELI) AS CODASIENTOELI,  MAX(DA.CODASIENTO) AS CODASIENTO, MAX(DA.CODPLANCUENTA) AS CODPLANCUENTA, MAX(DA.IMPORTED) AS IMPORTED, MAX(DA.IMPORTEH) AS  IMPORTEH, MAX(DA.COMENTARIO) AS COMENTARIO " & vbCrLf _
                & " from conventas CV, DETASIENTO DA, ASIENTOSELI AE " & vbCrLf _
                & " where CV.CODEMPRESA = " & EmpCodigo & " " & vbCrLf _
                & " AND CV.CODASIENTO = DA.CODASIENTO" & vbCrLf _
                & " AND AE.CODASIENTO = DA.CODASIENTO" & vbCrLf _
                & " AND CV.CODASIENTO IS NOT NULL" & vbCrLf _
                & " " & clausulaWhereAS & " GROUP BY CV.CODASIENTO, DA.CODDETASIENTO" & vbCrLf _
                & " DELETE FROM DETASIENTO WHERE CODASIENTO " & vbCrLf _
                & " IN (SELECT AE.CODASIENTO FROM ASIENTOSELI AE, CONVENTAS CV WHERE AE.CODASIENTO = CV.CODASIENTO AND CV.CODEMPRESA = @EmpCodigo " & clausulaWhereAS & " ) " & vbCrLf _
                & " UPDATE CONVENTAS SET CODASIENTO = NULL" & vbCrLf _
                & " where CODEMPRESA = " & EmpCodigo & "" & vbCrLf _
                & " AND CODASIENTO IS NOT NULL" & vbCrLf _
                & " " & clausulaWhereCV & " "

            ' The user who reverts is the one recorded as having deleted the entries, and only the
            ' company's lines are deleted.
            cmd.Parameters.AddWithValue("@UsuCodigo", UsuCodigo)
            ' @EmpCodigo is only used by the subquery of the DETASIENTO delete; the other company
            ' filters are concatenated into the text.
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.CommandText = sql
            cmd.CommandTimeout = 999999999
            cmd.ExecuteNonQuery()
            Dim fin As Long = 0
            Dim j As Long = 1
            Dim codigoAsiento As Long

            ' Headers are deleted only after the batch has already removed their detail lines. The
            ' walk starts at slot 1 and stops at the first slot whose value converts to 0 or -1.
            ' For example, after three entries were read it deletes slots 1 to 3 and stops at slot
            ' 4.
            While fin = 0
                codigoAsiento = CLng(a(j))
                If (CDbl(a(j)) <> 0) And (CDbl(a(j)) <> -1) Then
                    sql = ""
                    sql = " DELETE FROM ASIENTOS WHERE CODASIENTO = " & codigoAsiento & " "
                    cmd.CommandText = sql
                    cmd.CommandTimeout = 999999999
                    cmd.ExecuteNonQuery()

                Else
                    fin = 1
                    Exit While
                End If
                j = j + 1
            End While

            ' The commit happens only once every header delete has succeeded, so a failure in the
            ' middle leaves nothing applied.
            trans.Commit()

            ' The returned array holds the numbers of the reversed entries, starting at index 1.
            Return nroAsientosRevertidos
        Catch ex As Exception
            MsgBox(ex.Message)
            Try
                ' The rollback names the same transaction that was begun above. If an error was
                ' raised after the first read, the returned array can still hold numbers even
                ' though no change was kept.
                trans.Rollback("ReversionAsientosVentas")
            Catch exRoll As SqlClient.SqlException
                ' If the rollback itself fails while the transaction still has a connection, the
                ' method returns at once without showing the message a second time.
                If Not trans.Connection Is Nothing Then

                    Return nroAsientosRevertidos

                End If
            End Try
            MsgBox(ex.Message)
            Return nroAsientosRevertidos
        Finally
            cnn.Close()
            ' Both the direct Close and conexion.Cerrar are called on the same connection, whether
            ' the method succeeded or failed.
            conexion.Cerrar(cnn)
        End Try

    End Function


End Class
