''' <summary>
''' Keeps the METAPROGRAMAS_BI table of monthly VERDE, AMARILLO and ROJO thresholds per year and
''' center, and the TIPOGASTODET detail rows, in SQL Server. Each public method opens its own
''' connection through BD.ABD.Abrir and hands it to Cerrar, except DescripcionDet, whose returned
''' reader closes the connection itself. Writing methods run inside a named ReadCommitted
''' transaction. They pass that transaction to EscalarConParametro, and the bound command to the
''' audit writer. They report failure by returning 0 or False instead of throwing, and Modificar
''' also shows a message box. The cnn, myTrans, sql, da, ds, cmd and dr fields are reassigned by
''' every call, so they hold only the latest call's objects.
''' </summary>
Public Class MetasProgramasBI

    ''' <summary>
    ''' Holds the SQL text of whichever method ran last; each method resets it before building its
    ''' own statement.
    ''' </summary>
    Private sql As String
    Private sql2 As String
    Private sql3 As String
    ''' <summary>
    ''' Supplies textomes, which turns a month value into the month text used in audit descriptions,
    ''' and Maximo, used by InsertarDet for the next detail code.
    ''' </summary>
    Dim sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' InsertarTabla is handed the command already bound to the open transaction, after that
    ''' command's parameters have been cleared.
    ''' </summary>
    Dim auditoria As New SentAuditoria.Auditoria
    Private cmd As SqlClient.SqlCommand
    Private ds As DataSet
    Private dr As SqlClient.SqlDataReader
    Private da As SqlClient.SqlDataAdapter
    Private cnn As SqlClient.SqlConnection
    ''' <summary>
    ''' Set by each writing method; the Catch blocks roll back by the same name given to
    ''' BeginTransaction.
    ''' </summary>
    Private myTrans As SqlClient.SqlTransaction
    Dim dtMetasBI As DataTable
    Private ser As BD.ABD
    Dim strFecha As String
    Dim fecha As DateTime
    Dim b As DateTime

    ''' <summary>
    ''' Inserts one METAPROGRAMAS_BI row per row of detalles and writes a single audit entry after
    ''' the loop, all in one transaction; returns 1 on success and 0 on failure. The codcentro
    ''' argument is overwritten by each row's CodCentro, so the value passed in only survives when
    ''' detalles is empty.
    ''' </summary>
    Public Function Insertar(detalles As DataTable, codcentro As String, CodUsuario As Long, CodEmpresa As Long) As Long
        Dim codAnho As String
        Dim mes As String
        Dim Codigo As Long
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIInsertar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        ' Codigo is never assigned before this test, so it is always 0 here and the method returns
        ' 1 on success.
        If Codigo = 0 Then
            Codigo = 1
        End If

        Dim verde As String
        Dim amarillo As String
        Dim rojo As String
        Dim codigoCentro As String
        Dim desCentroCosto As String
        Dim desCentroAuditoria As String

        Try

            ' Rows are inserted without checking for an existing year, center and month; Modificar
            ' is the method that updates instead.
            For i As Integer = 0 To detalles.Rows.Count - 1

                codAnho = detalles.Rows(i).Item("CodAnho")

                codcentro = detalles.Rows(i).Item("CodCentro")

                ' mes holds the month text and is used only in the audit description; the MES
                ' column receives the raw Mes value.
                mes = sentFuncion.textomes(detalles.Rows(i).Item("Mes"))


                ' Turns a number written with dots for thousands and a comma for decimals into
                ' dot-decimal form, e.g. "1.234,56" becomes "1234,56" and then "1234.56". A value
                ' already written as "12.5" would lose its dot and become "125".
                verde = detalles.Rows(i).Item("VERDE")
                verde = verde.Replace(".", "")
                verde = verde.Replace(",", ".")


                amarillo = detalles.Rows(i).Item("AMARILLO")
                amarillo = amarillo.Replace(".", "")
                amarillo = amarillo.Replace(",", ".")


                rojo = detalles.Rows(i).Item("ROJO")
                rojo = rojo.Replace(".", "")
                rojo = rojo.Replace(",", ".")

                sql = ""
                ' CodEmpresa is concatenated as a number while the row values go in as parameters;
                ' FECGRA takes the server time.
                sql = " INSERT INTO METAPROGRAMAS_BI (CODANHO, CODEMPRESA, CODCentro, MES, DESMES, VERDE, AMARILLO, ROJO, FECGRA) " & vbCrLf &
                      " VALUES (@CodAnho, " & CodEmpresa & ", @CodCentro, " &
                      "@Mes, @DesMes, @Verde, @Amarillo, @Rojo, GETDATE() ) "

                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@CodAnho", detalles.Rows(i).Item("CodAnho"))
                cmd.Parameters.AddWithValue("@CodCentro", codcentro)
                cmd.Parameters.AddWithValue("@Mes", detalles.Rows(i).Item("Mes"))
                cmd.Parameters.AddWithValue("@DesMes", detalles.Rows(i).Item("DesMEs"))
                cmd.Parameters.AddWithValue("@Verde", verde)
                cmd.Parameters.AddWithValue("@Amarillo", amarillo)
                cmd.Parameters.AddWithValue("@Rojo", rojo)
                cmd.ExecuteNonQuery()
                ' The same command is reused on the next row, so without clearing, adding @CodAnho
                ' again would leave two parameters with the same name.
                cmd.Parameters.Clear()

            Next

            ' One audit entry covers the whole batch and uses the year, center and month text of
            ' the last row processed; flags 1,0,0 mark an insert. With an empty detalles, codAnho
            ' and mes are Nothing here.
            auditoria.InsertarTabla("Metaprogramas_BI", codAnho, codcentro + " - " + mes, 1, 0, 0, CodUsuario, CodEmpresa, cmd)

            myTrans.Commit()
            Return Codigo
        Catch ex As Exception
            ' A SqlException from the rollback still ends in returning 0; other exception types
            ' from Rollback propagate to the caller after Cerrar runs.
            Try
                myTrans.Rollback("MetasBIInsertar")
            Catch e2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Upserts each row of detalles: one T-SQL batch per row updates the matching row or inserts
    ''' it, and writes its own AUDITORIATABLAS row within that batch. Returns -1 when every row
    ''' succeeds; on failure it shows the exception, rolls back all rows together and returns 0.
    ''' </summary>
    Public Function Modificar(detalles As DataTable, codcentro As String, CodUsuario As Long, CodEmpresa As Long) As Long
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        b = Now
        strFecha = b
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            Dim verde As String
            Dim amarillo As String
            Dim rojo As String
            Dim codAnho As String
            Dim codigoCentro As String
            Dim desCentroAuditoria As String
            Dim mes As String
            Dim desMes As String


            For i As Integer = 0 To detalles.Rows.Count - 1

                codcentro = detalles.Rows(i).Item("CodCentro")

                codAnho = detalles.Rows(i).Item("CodAnho")

                ' DataRow column lookup is case-insensitive, so codigoCentro receives the same
                ' CodCentro value as codcentro.
                codigoCentro = detalles.Rows(i).Item("codcentro")


                ' The lookup must carry the pending transaction, because a command on a connection
                ' with an open local transaction fails without it.
                desCentroAuditoria = EscalarConParametro("SELECT desCentro FROM Centro WHERE codcentro = @NumCentro ", "@NumCentro", codigoCentro, cnn, myTrans)

                ' mes keeps the raw Mes value for the existence test, and desMes its month text
                ' for the audit description.
                mes = detalles.Rows(i).Item("Mes")
                desMes = sentFuncion.textomes(detalles.Rows(i).Item("Mes"))


                verde = detalles.Rows(i).Item("VERDE")
                verde = verde.Replace(".", "")
                verde = verde.Replace(",", ".")


                amarillo = detalles.Rows(i).Item("AMARILLO")
                amarillo = amarillo.Replace(".", "")
                amarillo = amarillo.Replace(",", ".")


                rojo = detalles.Rows(i).Item("ROJO")
                rojo = rojo.Replace(".", "")
                rojo = rojo.Replace(",", ".")

                sql = ""
                ' The IF branch runs when the company already has this year, center and month; its
                ' UPDATE then matches on year, center and month only. Both branches write an audit
                ' row whose @CODIGO is MAX(CODIGO)+1, e.g. 41 after 40. They map NIVELCUENTA 1, 2
                ' or 3 to Administrador, Supervisor or Operador and leave other numbers as digits;
                ' a user without a USUARIO row gets '0' as both name and level.
                sql = " IF EXISTS (SELECT CODANHO, MES,DESMES,CODCENTRO FROM METAPROGRAMAS_BI  " & vbCrLf &
                      "            WHERE CODEMPRESA = " & CodEmpresa & "  AND MES = @MesBusqueda AND CODANHO = @CodAnho AND CODCENTRO = @CodCentro) " & vbCrLf &
                      "    BEGIN " & vbCrLf &
                      "      /*MODIFICAR*/" & vbCrLf &
                       "      UPDATE METAPROGRAMAS_BI " & vbCrLf &
                       "      SET CODCENTRO = @CodCentro, MES =  @Mes, " & vbCrLf &
                       "          DESMES = @DesMes, " & vbCrLf &
                       "          VERDE = @Verde, AMARILLO = @Amarillo, " & vbCrLf &
                       "          ROJO = @Rojo, FECGRA = GETDATE () " & vbCrLf &
                       "      WHERE CODANHO = @CodAnho AND CODCentro = @CodCentro " & vbCrLf &
                       "      AND MES =  @Mes " & vbCrLf &
                       " " & vbCrLf &
                       "      /*AUDITORIA */" & vbCrLf &
                       "      DECLARE @CODIGO AS NUMERIC(25), @NIVEL VARCHAR(100), @USUARIO VARCHAR(100)" & vbCrLf &
                       "      SET @CODIGO = (SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM AUDITORIATABLAS)" & vbCrLf &
                       "      SET @NIVEL = ISNULL((SELECT MAX(NIVELCUENTA)" & vbCrLf &
                       "                           FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0)" & vbCrLf &
                       "      SET @USUARIO = ISNULL((SELECT MAX(DESUSUARIO) " & vbCrLf &
                       "                             FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0) " & vbCrLf &
                       "      IF @NIVEL = 1 " & vbCrLf &
                       "         BEGIN " & vbCrLf &
                       "          SET @NIVEL = 'Administrador' " & vbCrLf &
                       "         END " & vbCrLf &
                       "      ELSE IF @NIVEL = 2 " & vbCrLf &
                       "         BEGIN " & vbCrLf &
                       "          SET @NIVEL = 'Supervisor' " & vbCrLf &
                       "         END " & vbCrLf &
                       "       ELSE IF @NIVEL = 3 " & vbCrLf &
                       "         BEGIN " & vbCrLf &
                       "          SET @NIVEL = 'Operador' " & vbCrLf &
                       "         END " & vbCrLf &
                       "     INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, TABLA, NUMCODIGO, DESCRIPCION, " & vbCrLf &
                       "                                 USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " & vbCrLf &
                       "     VALUES(@CODIGO, " & CodEmpresa & ", 'Metaprogramas_BI', @NumCodigo, " & vbCrLf &
                       "            @Descripcion, " & vbCrLf &
                       "            @USUARIO, @NIVEL, 0, 1, 0) " & vbCrLf &
                       "    END " & vbCrLf &
                       " ELSE " & vbCrLf &
                       "    BEGIN " & vbCrLf &
                       "      INSERT INTO METAPROGRAMAS_BI (CODANHO, CODEMPRESA, CODCentro, MES, DESMES, VERDE, AMARILLO, ROJO, FECGRA) " & vbCrLf &
                       "      VALUES (@CodAnho, " & CodEmpresa & ", @CodCentro, " & vbCrLf &
                       "              @Mes, @DesMes, " & vbCrLf &
                       "              @Verde, @Amarillo, @Rojo, GETDATE() ) " & vbCrLf &
                       "      /*AUDITORIA */" & vbCrLf &
                       "      --DECLARE @CODIGO AS NUMERIC(25), @NIVEL VARCHAR(100)" & vbCrLf &
                       "      SET @CODIGO = (SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM AUDITORIATABLAS)" & vbCrLf &
                       "      SET @NIVEL = ISNULL((SELECT MAX(NIVELCUENTA)" & vbCrLf &
                       "                           FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0)" & vbCrLf &
                       "      SET @USUARIO = ISNULL((SELECT MAX(DESUSUARIO) " & vbCrLf &
                       "                             FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0) " & vbCrLf &
                       "      IF @NIVEL = 1 " & vbCrLf &
                       "         BEGIN " & vbCrLf &
                       "          SET @NIVEL = 'Administrador' " & vbCrLf &
                       "         END " & vbCrLf &
                       "      ELSE IF @NIVEL = 2 " & vbCrLf &
                       "         BEGIN " & vbCrLf &
                       "          SET @NIVEL = 'Supervisor' " & vbCrLf &
                       "         END " & vbCrLf &
                       "       ELSE IF @NIVEL = 3 " & vbCrLf &
                       "         BEGIN " & vbCrLf &
                       "          SET @NIVEL = 'Operador' " & vbCrLf &
                       "         END " & vbCrLf &
                       "     INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, TABLA, NUMCODIGO, DESCRIPCION, " & vbCrLf &
                       "                                 USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " & vbCrLf &
                       "     VALUES(@CODIGO, " & CodEmpresa & ", 'METAPROGRAMAS_BI', @NumCodigo, " & vbCrLf &
                       "            @CodCentroAuditoria , @USUARIO, @NIVEL, 1, 0, 0) " & vbCrLf &
                       "    END "


                ' The ELSE branch sets variables declared in the IF branch, which works because a
                ' T-SQL DECLARE is scoped to the whole batch; its own DECLARE must stay commented
                ' out, since declaring the same name twice in one batch fails. Update audits use
                ' @Descripcion with flags 0,1,0, insert audits only the trimmed center code with
                ' flags 1,0,0.
                cmd.CommandText = sql
                ' Cleared before adding, since the command is reused on every row.
                cmd.Parameters.Clear()
                ' @MesBusqueda and @Mes receive the same Mes value, and @NumCodigo repeats the
                ' year for the audit row.
                cmd.Parameters.AddWithValue("@MesBusqueda", mes)
                cmd.Parameters.AddWithValue("@CodCentro", codcentro)
                cmd.Parameters.AddWithValue("@Mes", detalles.Rows(i).Item("Mes"))
                cmd.Parameters.AddWithValue("@DesMes", detalles.Rows(i).Item("DesMes"))
                cmd.Parameters.AddWithValue("@Verde", verde)
                cmd.Parameters.AddWithValue("@Amarillo", amarillo)
                cmd.Parameters.AddWithValue("@Rojo", rojo)
                cmd.Parameters.AddWithValue("@CodAnho", detalles.Rows(i).Item("CodAnho"))
                cmd.Parameters.AddWithValue("@NumCodigo", codAnho)
                ' Parts are joined with two spaces, e.g. center 05, description Sales and month
                ' text M give "05  Sales  M".
                cmd.Parameters.AddWithValue("@Descripcion", codcentro.Trim & "  " & desCentroAuditoria.Trim & "  " & desMes)
                cmd.Parameters.AddWithValue("@CodCentroAuditoria", codcentro.Trim)
                cmd.ExecuteNonQuery()

            Next
            myTrans.Commit()
            Return -1
        Catch ex As Exception
            MsgBox(ex.ToString)
            Try
                myTrans.Rollback("MetasBIModificar")
            Catch e2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Deletes every month row for one year and center, then writes one delete audit entry with
    ''' flags 0,0,1, all in one transaction; True on success, False on failure.
    ''' </summary>
    Public Function Eliminar(detalles As DataTable, codAnho As String, CodCentro As String,
                             CodUsuario As Long, CodEmpresa As Long) As Boolean
        Dim numcentro As String
        Dim desCentro As String
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try

            numcentro = CodCentro
            ' The center description is read from Centro within the pending transaction before the
            ' delete runs.
            desCentro = EscalarConParametro("SELECT desCentro FROM Centro WHERE codCentro = @CodCentro ", "@CodCentro", CodCentro, cnn, myTrans)

            sql = ""
            sql = "DELETE FROM METAPROGRAMAS_BI WHERE CODANHO = @CodAnho AND CODCentro = @CodCentro "
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@CodAnho", codAnho)
            cmd.Parameters.AddWithValue("@CodCentro", CodCentro)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' numcentro is the CodCentro argument itself, so the description reads like "05 -
            ' Sales" after trimming both parts.
            auditoria.InsertarTabla("Metaprogramas BI", codAnho, numcentro.Trim & " - " & desCentro.Trim, 0, 0, 1, CodUsuario, CodEmpresa, cmd)

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("MetasBIEliminar")
            Catch e2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Returns one row per year and center of the company, holding the highest MES value stored for
    ''' that pair, in the first table of a new DataSet.
    ''' </summary>
    Public Function DsRecorrerCodigo(CodEmpresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter(" SELECT CODANHO AS CODANHO, CODCENTRO AS CODCENTRO, MAX(MES) AS MES " & vbCrLf &
                                          " FROM METAPROGRAMAS_BI " & vbCrLf &
                                          " WHERE CODEMPRESA = " & CodEmpresa & " " & vbCrLf &
                                          " GROUP BY CODANHO, CODCENTRO", cnn)
        ds = New DataSet
        da.Fill(ds)
        ser.Cerrar(cnn)
        Return ds
    End Function

    ''' <summary>
    ''' Returns all month rows for one year and center, joined to Centrocosto for its number and
    ''' description; the inner join drops rows whose center has no Centrocosto entry.
    ''' </summary>
    Public Function DsRecorrerDescripcion(codigo_de_busqueda As Long, codcentro As Long, mes As String) As DataSet
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = " SELECT " & vbCrLf &
              " MBI.CODANHO AS CODANHO, " & vbCrLf &
              " MBI.CODCENTRO AS CODCENTRO, S.numCentro AS numCentro, S.desCentro AS desCentro, " & vbCrLf &
              " MBI.MES AS MES, MBI.DESMES AS DESMES, " & vbCrLf &
              " MBI.VERDE AS VERDE, MBI.AMARILLO AS AMARILLO, MBI.ROJO AS ROJO " & vbCrLf &
              " FROM METAPROGRAMAS_BI MBI " & vbCrLf &
              " INNER JOIN Centrocosto S ON S.CODCENTRO = MBI.CODCENTRO " & vbCrLf &
              " WHERE MBI.CODANHO = " & codigo_de_busqueda & " AND MBI.CODCENTRO = " & codcentro & "   "

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        ser.Cerrar(cnn)
        Return ds
    End Function

    ''' <summary>
    ''' Inserts one TIPOGASTODET row using the code after sentFuncion.Maximo. Returns the
    ''' CodTipoGasto argument on success rather than the new code, or 0 on failure.
    ''' </summary>
    Public Function InsertarDet(CodTipoGasto As Long, NumTipoGastoDet As String, DesTipoGastoDet As String,
                               CodUsuario As Long, CodEmpresa As Long, CodPlanCuenta As String) As Long
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        Dim Codigo As Long

        ' The code is computed before the transaction opens.
        Codigo = sentFuncion.Maximo("CODTIPOGASTODET", "TIPOGASTODET") + 1

        If Codigo = 0 Then
            Codigo = 1
        End If

        ' CodPlanCuenta is a string compared with 0, so VB converts it to a number; "0" is
        ' replaced by the SQL literal NULL so the column is stored empty, and a non-numeric text
        ' throws here before the transaction starts.
        If CodPlanCuenta = 0 Then
            CodPlanCuenta = "NULL"
        End If

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "TipoGastoDetInsertar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            ' Code, type, user, company and plan account are concatenated, so CodPlanCuenta enters
            ' as raw SQL text such as 12 or NULL; the number and description are parameters.
            sql = "INSERT INTO TIPOGASTODET (CODTIPOGASTODET, CODTIPOGASTO,  NUMTIPOGASTODET, DESTIPOGASTODET, CODUSUARIO, CODEMPRESA, FECGRA, CODPLANCUENTA) " &
                  " VALUES (" & Codigo & ", " & CodTipoGasto & ", @NumTipoGastoDet, @DesTipoGastoDet," & CodUsuario & "," & CodEmpresa & ", GETDATE()," & CodPlanCuenta & ")"

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@NumTipoGastoDet", NumTipoGastoDet)
            cmd.Parameters.AddWithValue("@DesTipoGastoDet", DesTipoGastoDet)
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return CodTipoGasto
        Catch ex As Exception
            Try
                myTrans.Rollback("TipoGastoDetInsertar")
            Catch e2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row for one year, center and month, then writes a delete audit entry reading
    ''' number - description - month text, e.g. "05 - Sales - M"; True on success, False on failure.
    ''' </summary>
    Public Function EliminarDet(codAnho As Long, codCentro As String, mes As String, CodUsuario As String, Codigo_de_Empresa As Long) As Boolean
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIDetEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            ' Both lookups read CENTRO through the pending transaction. If the center is missing
            ' they return Nothing, and the Trim calls below throw; the delete is then rolled back
            ' and the method returns False.
            Dim numcentro As String = EscalarConParametro("SELECT NUMCENTRO FROM CENTRO WHERE CODCENTRO = @CodCentro ", "@CodCentro", codCentro, cnn, myTrans)
            Dim desCentro As String = EscalarConParametro("SELECT DESCENTRO FROM CENTRO WHERE CODCENTRO = @CodCentro ", "@CodCentro", codCentro, cnn, myTrans)
            Dim desMes As String = sentFuncion.textomes(mes)
            sql = ""
            sql = "DELETE FROM METAPROGRAMAS_BI WHERE CODANHO = " & codAnho & " AND CODCENTRO = @CodCentro AND MES = @Mes "
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@CodCentro", codCentro)
            cmd.Parameters.AddWithValue("@Mes", mes)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            auditoria.InsertarTabla("Metas BI", codAnho, numcentro.Trim() & " - " & desCentro.Trim() & " - " & desMes, 0, 0, 1, CodUsuario, Codigo_de_Empresa, cmd)

            myTrans.Commit()
            Return True

        Catch ex As Exception
            Try
                myTrans.Rollback("MetasBIDetEliminar")
            Catch e2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Saves each Detalle row (Codigo, Descripcion) as a TIPOGASTODET row under one expense type. A
    ''' Codigo not yet used in the company is inserted with a fresh code; an existing one has its
    ''' description updated. Everything runs in one transaction; True on success, False on failure.
    ''' </summary>
    Public Function GrabarColumnas(Codigo_De_TipoGasto As Integer, Codigo_De_Usuario As Long, Codigo_De_Empresa As Long, Detalle As DataTable) As Boolean
        Dim cmd2 As SqlClient.SqlCommand
        cnn = New SqlClient.SqlConnection()
        Dim bdc As New BD.ABD
        cnn = bdc.Abrir()
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIModificarDetColumnas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans


        Try


            Dim Codigo_Existente As Long
            For i As Integer = 0 To Detalle.Rows.Count - 1
                sql = ""
                ' MAX returns one row even when nothing matches, holding NULL. Assigning that
                ' DBNull to the Long throws, and the inner Catch turns it into 0, which is how
                ' "not found" is detected.
                sql = " SELECT MAX(CODTIPOGASTODET) AS maximo " & vbCrLf &
                      " FROM TIPOGASTODET " & vbCrLf &
                      " WHERE NUMTIPOGASTODET = @NumTipoGastoDet AND CODEMPRESA = " & Codigo_De_Empresa & " "
                Try
                    cmd2 = New SqlClient.SqlCommand(sql, cnn)
                    cmd2.Transaction = myTrans
                    cmd2.Parameters.AddWithValue("@NumTipoGastoDet", Detalle.Rows(i).Item("Codigo"))
                    dr = cmd2.ExecuteReader
                    While dr.Read
                        Codigo_Existente = dr.Item("maximo")
                    End While
                Catch ex As Exception
                    Codigo_Existente = 0
                Finally
                    ' The reader must be closed before cmd or cmd2 runs again, since SqlClient
                    ' allows one open reader per connection by default; Close is wrapped because
                    ' dr may not have been opened in this pass.
                    Try
                        dr.Close
                    Catch ex2 As Exception
                    End Try
                End Try

                If Codigo_Existente = 0 Then
                    Dim Codigo_Maximo As Long
                    ' The new code is MAX+1 over the whole table rather than per company. It is
                    ' read inside the transaction, so codes inserted by earlier rows of this loop
                    ' are counted, e.g. 7 then 8 for two new rows after a maximum of 6.
                    cmd2 = New SqlClient.SqlCommand("SELECT ISNULL(MAX(CODTIPOGASTODET), 0) + 1 FROM TIPOGASTODET", cnn, myTrans)
                    Codigo_Maximo = cmd2.ExecuteScalar

                    sql = ""
                    sql = "INSERT INTO TIPOGASTODET(CODTIPOGASTODET, CODTIPOGASTO, NUMTIPOGASTODET, DESTIPOGASTODET, CODUSUARIO, CODEMPRESA, FECGRA) " &
                            "VALUES       (" & Codigo_Maximo & ", " & Codigo_De_TipoGasto & ", @NumTipoGastoDet, @DesTipoGastoDet, " & Codigo_De_Usuario & ", " & Codigo_De_Empresa & ", GETDATE())"
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@NumTipoGastoDet", Detalle.Rows(i).Item("Codigo"))
                    cmd.Parameters.AddWithValue("@DesTipoGastoDet", Detalle.Rows(i).Item("Descripcion"))
                    cmd.ExecuteNonQuery()
                Else
                    sql = ""
                    ' The update matches on number and expense type, whereas the lookup matched on
                    ' number and company, so a number found only under another expense type
                    ' changes no row.
                    sql = " UPDATE TIPOGASTODET " & vbCrLf &
                          " SET DESTIPOGASTODET = @DesTipoGastoDet, FECGRA = GETDATE(), CODUSUARIO = " & Codigo_De_Usuario & " " & vbCrLf &
                          " WHERE NUMTIPOGASTODET = @NumTipoGastoDet AND CODTIPOGASTO = " & Codigo_De_TipoGasto & " "
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@DesTipoGastoDet", Detalle.Rows(i).Item("Descripcion"))
                    cmd.Parameters.AddWithValue("@NumTipoGastoDet", Detalle.Rows(i).Item("Codigo"))
                    cmd.ExecuteNonQuery()
                End If
            Next i

            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("MetasBIModificarDetColumnas")
            Catch e2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            bdc.Cerrar(cnn)
        End Try

    End Function

    ''' <summary>
    ''' Updates description, user, plan account and timestamp of the TIPOGASTODET row identified by
    ''' number, company and expense type; returns True whenever the statement runs, even if no row
    ''' matched, and False on failure.
    ''' </summary>
    Public Function ModificarDet(CodTipoGasto As Long, NumTipoGastoDet As String, DesTipoGastoDet As String,
                               CodUsuario As Long, CodEmpresa As Long, CodPlanCuenta As Long) As Boolean
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand
        cmd = cnn.CreateCommand

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIDetModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""

            sql = " UPDATE TIPOGASTODET " & vbCrLf &
                  " SET DESTIPOGASTODET = @DesTipoGastoDet, CODUSUARIO = " & CodUsuario & ", CODEMPRESA = " & CodEmpresa & ", " & vbCrLf &
                  " FECGRA = GETDATE (), CODPLANCUENTA = " & CodPlanCuenta & " " & vbCrLf &
                  " WHERE NUMTIPOGASTODET = @NumTipoGastoDet AND CODEMPRESA = " & CodEmpresa & " AND CODTIPOGASTO = " & CodTipoGasto & " "
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@DesTipoGastoDet", DesTipoGastoDet)
            cmd.Parameters.AddWithValue("@NumTipoGastoDet", NumTipoGastoDet)
            cmd.ExecuteNonQuery()
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("MetasBIDetModificar")
            Catch e2 As SqlClient.SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Lists the TIPOGASTODET codes of one company and expense type, in the order the server
    ''' returns them.
    ''' </summary>
    Public Function DsRecorrerCodigoDet(CodEmpresa As Long, CodTipoGasto As Long) As DataSet
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter("SELECT CODTIPOGASTODET FROM TIPOGASTODET WHERE CODEMPRESA = " & CodEmpresa & " AND CODTIPOGASTO = " & CodTipoGasto & " ", cnn)
        ds = New DataSet
        da.Fill(ds)
        ser.Cerrar(cnn)
        Return ds
    End Function

    ''' <summary>
    ''' Returns number and description of one detail row with trailing spaces removed, and
    ''' PREDETERMINADO with NULL read as 0.
    ''' </summary>
    Public Function DsRecorrerDescripcionDet(codigo_de_busqueda As Long, codigo_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""

        sql = " SELECT " & vbCrLf &
              " RTRIM(NUMTIPOGASTODET) AS NUMTIPOGASTODET, RTRIM(DESTIPOGASTODET) AS DESTIPOGASTODET, ISNULL(PREDETERMINADO, 0) AS PREDETERMINADO " & vbCrLf &
              " FROM TIPOGASTODET " & vbCrLf &
              "WHERE CODTIPOGASTODET = " & codigo_de_busqueda & " AND CODEMPRESA = " & codigo_empresa & " "
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        ser.Cerrar(cnn)
        Return ds
    End Function

    ''' <summary>
    ''' Returns an open reader over the month rows of one year and center, ordered by MES, with the
    ''' three thresholds as whole-number text. CommandBehavior.CloseConnection makes closing the
    ''' reader close the connection, so the caller must close it; nothing here calls Cerrar.
    ''' </summary>
    Public Function DescripcionDet(Codigo_Anho As Integer, codcentro As Integer) As SqlClient.SqlDataReader
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        sql = ""
        ' STR(x,18,0) rounds to no decimals in an 18-character right-aligned field and LTRIM
        ' strips the padding, e.g. 1234.56 becomes "1235". The "--" line comments out only itself
        ' because vbCrLf ends it; joining it to the next line would hide the VERDE column.
        sql = " SELECT " & vbCrLf &
              " MBI.CODANHO AS CODANHO, " & vbCrLf &
              " MBI.CODCENTRO AS CODCENTRO, S.NUMCENTRO AS NUMCENTRO, S.DESCENTRO AS DESCENTRO, " & vbCrLf &
              " MBI.MES AS MES, MBI.DESMES AS DESMES, " & vbCrLf &
              " --MBI.IMPORTE AS IMPORTE, MBI.VERDE AS VERDE, MBI.AMARILLO AS AMARILLO, MBI.ROJO AS ROJO " & vbCrLf &
              "  LTRIM(STR(MBI.VERDE,18,0)) AS VERDE, " & vbCrLf &
              " LTRIM(STR(MBI.AMARILLO,18,0)) AS AMARILLO, LTRIM(STR(MBI.ROJO,18,0)) AS ROJO " & vbCrLf &
              " FROM METAPROGRAMAS_BI MBI " & vbCrLf &
              " INNER JOIN CENTROCOSTO S ON S.CODCENTRO = MBI.CODCENTRO " & vbCrLf &
              " WHERE MBI.CODANHO = " & Codigo_Anho & " AND MBI.CODCENTRO = " & codcentro & " ORDER BY MES "

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the month rows of one year and company as a DataTable; a query error is shown in a
    ''' message box instead of being thrown.
    ''' </summary>
    Public Function DsRecorrerDetalle(codAnho As Long, codigo_empresa As Integer) As DataTable
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT " & vbCrLf &
              " CODANHO AS CODANHO, CODCENTRO AS CODCENTRO, MES AS MES, DESMES AS DESMES, " & vbCrLf &
              " VERDE AS VERDE, AMARILLO AS AMARILLO, ROJO AS ROJO" & vbCrLf &
              " FROM METAPROGRAMAS_BI " & vbCrLf &
              " WHERE CODANHO = " & codAnho & " AND CODEMPRESA = " & codigo_empresa & " "
        Try
            da = New SqlClient.SqlDataAdapter(sql, cnn)
            ds = New DataSet
            da.Fill(ds)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ser.Cerrar(cnn)
        End Try
        ' When no table was filled the function ends without a Return, so it gives Nothing.
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
            Return ds.Tables(0)
        End If
    End Function

    ''' <summary>
    ''' Tells whether the company already has any METAPROGRAMAS_BI row for a center and month. The
    ''' center comes from the first row of detalles, since i is never assigned and stays 0. Its
    ''' CodCENTRO value is treated as a NUMCENTRO and turned into a CODCENTRO through CENTROCOSTO.
    ''' </summary>
    Public Function ExisteDetalleMeta(detalles As DataTable, mes As String, Codigo_Empresa As Long) As Boolean
        Dim i As Integer
        cnn = New SqlClient.SqlConnection()
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        Dim codcentro As String = EscalarConParametro("SELECT CODCENTRO FROM CENTROCOSTO WHERE NUMCENTRO = @NumCentro ", "@NumCentro", detalles.Rows(i).Item("CodCENTRO"), cnn, Nothing)
        sql = ""
        ' The CASE yields 'True' when the count is above 0 and 'False' otherwise, and the text is
        ' compared below.
        sql = " SELECT CASE " & vbCrLf &
              " WHEN (SELECT COUNT(*) AS CANTIDAD FROM METAPROGRAMAS_BI WHERE CODEMPRESA =  " & Codigo_Empresa & " AND CODCENTRO = @CodCentro AND MES = @Mes) <= 0  THEN 'False' " & vbCrLf &
              " WHEN (SELECT COUNT(*) AS CANTIDAD FROM METAPROGRAMAS_BI WHERE CODEMPRESA =  " & Codigo_Empresa & " AND CODCENTRO = @CodCentro AND MES = @Mes) > 0  THEN 'True' " & vbCrLf &
              " END AS EXISTE "
        Try
            cmd = cnn.CreateCommand
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@CodCentro", codcentro)
            cmd.Parameters.AddWithValue("@Mes", mes)
            cmd.ExecuteNonQuery()

            dr = cmd.ExecuteReader()
            ' If reading fails, the empty Catch swallows the error and the function falls through
            ' to its end, returning False.
            Try
                dr.Read()
                If dr.Item("Existe") = "True" Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
            Finally
                dr.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ser.Cerrar(cnn)
        End Try

    End Function

    ''' <summary>
    ''' Runs a single-parameter query on the caller's connection and returns the first column of the
    ''' first row: Nothing when no row comes back, DBNull for a NULL value. The caller's transaction
    ''' must be passed whenever one is pending; ExisteDetalleMeta passes Nothing because it opens
    ''' none. The Using block disposes only the command, not the connection.
    ''' </summary>
    Private Function EscalarConParametro(consulta As String, nombre As String, valor As Object,
                                         conexion As SqlClient.SqlConnection, transaccion As SqlClient.SqlTransaction) As Object
        Using consultaCmd As New SqlClient.SqlCommand(consulta, conexion, transaccion)
            consultaCmd.Parameters.AddWithValue(nombre, valor)
            Return consultaCmd.ExecuteScalar()
        End Using
    End Function

End Class
