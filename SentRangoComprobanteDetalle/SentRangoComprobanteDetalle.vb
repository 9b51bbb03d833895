' Reads and writes the per-terminal voucher numbering rows in DETPC, the numbering ranges in
' RANGOSACTIVOS, supplier stamp rows in PROVEEDORTIMBRADO and commission history rows in
' HISTORICOCOMISIONCOMPRAS, all on SQL Server. Most methods open the shared connection with
' ser.Abrir, build SQL text in the shared sql field, run it through the single shared cmd, and
' close with ser.Cerrar in a Finally block. Write methods run inside a named ReadCommitted
' transaction: they return True after Commit, or roll back and return False on any exception.
' RANGOSACTIVOS and PROVEEDORTIMBRADO writes also add an audit row through auditoria on the same
' command, so the data change and its audit row commit or roll back together. Connection, command,
' reader, adapter and result table are instance fields, so calls on one instance must not overlap,
' and every Cargar method returns the same DataTable object, refilled each time.
Imports System.data.SqlClient
Public Class SentRangoComprobanteDetalle
    ''' <summary>
    ''' Used only to look up descriptive codes that go into the audit text.
    ''' </summary>
    Private funcion As Funcion.Funcion = New Funcion.Funcion
    ''' <summary>
    ''' Opens and closes sqlc around each call through Abrir and Cerrar.
    ''' </summary>
    Private ser As BD.ABD
    ''' <summary>
    ''' One connection object for the whole instance, reopened by ser.Abrir at the start of each
    ''' method instead of being created per call.
    ''' </summary>
    Private sqlc As SqlClient.SqlConnection
    ''' <summary>
    ''' One command reused by every method; each method clears and rebuilds its parameters before
    ''' using it. In the write methods it also carries myTrans.
    ''' </summary>
    Private cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Transaction of the write call in progress; the Catch blocks use it to roll back that call's
    ''' work.
    ''' </summary>
    Private myTrans As SqlTransaction
    Private sql As String
    Private dtCodigo As DataTable
    Private dtDescripcion As DataTable
    ''' <summary>
    ''' Shared reader; Ultimo hands it to the caller still open, while the other readers are closed
    ''' before their method returns.
    ''' </summary>
    Private dr As SqlClient.SqlDataReader
    Private da As SqlClient.SqlDataAdapter
    Private ds As DataSet
    ''' <summary>
    ''' Result table filled by every Cargar method and returned to the caller as the same object
    ''' each time.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Writes the audit rows. The insert, update and delete methods pass it cmd while the
    ''' transaction is still pending, so the audit row belongs to the same transaction.
    ''' </summary>
    Dim auditoria As SentAuditoria.Auditoria = New SentAuditoria.Auditoria
    ''' <summary>
    ''' Only allocates empty objects. No connection string is set here; each method calls ser.Abrir
    ''' on sqlc before running any command.
    ''' </summary>
    Sub New()

        ser = New BD.ABD
        dtCodigo = New DataTable("CODIGO")
        dtDescripcion = New DataTable("DESCRIPCION")
        dt = New DataTable("Resultado")
        cmd = New SqlClient.SqlCommand
        sqlc = New SqlClient.SqlConnection
    End Sub

    ''' <summary>
    ''' If(valor, "") turns Nothing into an empty string, so a missing value is sent as '' and never
    ''' as DBNull. AddWithValue sends the String as NVarChar, and the server converts it to the
    ''' column's type, so text such as Fec_validez must be in a form the server can convert.
    ''' </summary>
    Private Sub AgregarParametro(ByVal nombre As String, ByVal valor As String)
        cmd.Parameters.AddWithValue(nombre, If(valor, ""))
    End Sub

    ''' <summary>
    ''' Adds one DETPC row, keyed by company, branch, IP and voucher type, that holds the numbering
    ''' range, last number used, printer, expedition point, stamp number and validity date.
    ''' </summary>
    Function Insertar(ByVal Codigo_Empresa As Long,
                      ByVal Codigo_Sucursal As Long,
                      ByVal Codigo_Ip As String,
                      ByVal Codigo_Comprobante As Long,
                      ByVal Rango1 As Long,
                      ByVal Rango2 As Long,
                      ByVal ULTIMO As Long, ByVal Impresora As String, ByVal Codigo_Usuario As Long, ByVal PuntoExp As String, ByVal NroTimbra As String, ByVal Fec_validez As String) As Boolean

        ' The connection must be open before BeginTransaction can start a transaction on it.
        ser.Abrir(sqlc)
        ' The transaction name given here is the same name the Rollback call passes in the Catch
        ' block.
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarDetPc")
        cmd.Connection = sqlc
        ' ADO.NET refuses to run a command on a connection with a pending local transaction unless
        ' the command's Transaction is set, so this line must come before ExecuteNonQuery.
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "INSERT INTO DETPC(CODEMPRESA,CODSUCURSAL, IP,CODCOMPROBANTE, RANGO1, RANGO2, ULTIMO, IMPRESORA,PUNTOEXPEDISION,NroTimbrado,FechaValidez) " &
                   "VALUES ( " & Codigo_Empresa & ", " & Codigo_Sucursal & ", @IP, " & Codigo_Comprobante & " ," & Rango1 & ", " & Rango2 & "," & ULTIMO & ",@IMPRESORA,@PUNTOEXP,@NROTIMBRADO,@FECHAVALIDEZ)"
            ' Removes parameters left on the shared command by an earlier call, which would
            ' otherwise make an @ name be added twice.
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            AgregarParametro("@IMPRESORA", Impresora)
            AgregarParametro("@PUNTOEXP", PuntoExp)
            AgregarParametro("@NROTIMBRADO", NroTimbra)
            AgregarParametro("@FECHAVALIDEZ", Fec_validez)
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Commit is reached only if the insert did not throw; any failure goes to the Catch
            ' block and the method returns False.
            myTrans.Commit()
            Return True
        Catch ex As Exception

            ' If Rollback itself throws a SqlException, both branches of the inner handler still
            ' end in False. Any other exception type that Rollback raises leaves the method
            ' instead of producing False.
            Try
                myTrans.Rollback("InsertarDetPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then

                    Return False

                End If
            End Try

            Return False
        Finally
            ' Runs on every path, including the early Return statements inside Try and Catch.
            ser.Cerrar(sqlc)
        End Try
    End Function
    ''' <summary>
    ''' Inserts a numbering range into RANGOSACTIVOS with a newly generated CODRANGO and writes its
    ''' audit row, both in one transaction.
    ''' </summary>
    Function InsertarRANGOSACTIVOS(ByVal Codigo_Empresa As Long,
                      ByVal Codigo_Sucursal As Long,
                      ByVal Codigo_Comprobante As Long,
                      ByVal Rango1 As Long,
                      ByVal Rango2 As Long,
                      ByVal ULTIMO As Long, ByVal Impresora As String, ByVal Codigo_Usuario As Long, ByVal PuntoExp As String, ByVal NroTimbra As String, ByVal Fec_validez As String, ByVal Activo As Long, ByVal DESCOMPROBANTE As String) As Boolean

        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarDetPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' The next CODRANGO is MAX + 1, read and inserted in one batch. UPDLOCK with HOLDLOCK
            ' keeps the read range locked until the transaction ends, so two concurrent inserts
            ' cannot both read the same maximum. With codes 1 to 7 the new row gets 8; on an empty
            ' table ISNULL gives 0, so the first row gets 1.
            sql = "DECLARE @CODRANGO NUMERIC(9,0) " &
                  "SET @CODRANGO = (SELECT ISNULL(MAX(CODRANGO),0) + 1 " &
                  "FROM RANGOSACTIVOS WITH (UPDLOCK, HOLDLOCK) )" &
                  "INSERT INTO RANGOSACTIVOS(CODRANGO,CODEMPRESA,CODSUCURSAL,CODCOMPROBANTE, RANGO1, RANGO2, ULTIMO, IMPRESORA,PUNTOEXPEDICION,NroTimbrado,FechaValidez,ACTIVO) " &
                  "VALUES (@CODRANGO, " & Codigo_Empresa & ", " & Codigo_Sucursal & ", " & Codigo_Comprobante & " ," & Rango1 & ", " & Rango2 & "," & ULTIMO & ",@IMPRESORA,@PUNTOEXP,@NROTIMBRADO,@FECHAVALIDEZ," & Activo & ")"
            cmd.Parameters.Clear()
            AgregarParametro("@IMPRESORA", Impresora)
            AgregarParametro("@PUNTOEXP", PuntoExp)
            AgregarParametro("@NROTIMBRADO", NroTimbra)
            AgregarParametro("@FECHAVALIDEZ", Fec_validez)
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            ' Clears the range parameters after the insert, so the audit call starts from an empty
            ' collection on the same transactional command.
            cmd.Parameters.Clear()

            ' The three numeric flags are 1,0,0 here, 0,1,0 in the update methods and 0,0,1 in
            ' EliminarRANGOSACTIVOS, matching the operation each method performs. The description
            ' text joins branch, voucher, description, both range limits and validity date.
            auditoria.InsertarTabla("RANGOSACTIVOS", "NUMTIPOCOMPROBANTE=" & funcion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", Codigo_Comprobante, Codigo_Empresa), "cod_sucursal=" & Codigo_Sucursal & " cod_comprobante=" & Codigo_Comprobante & " descrip_comprobante=" & DESCOMPROBANTE & "  Rango1=" & Rango1 & "  Rango2=" & Rango2 & "  FECHA_VALIDEZ=" & Fec_validez, 1, 0, 0, Codigo_Usuario, Codigo_Empresa, cmd)

            ' Commit covers both the range row and the audit row. If the audit call throws, the
            ' Catch block rolls back the insert too.
            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("InsertarDetPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then

                    Return False

                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function


    Function ExisteDetPc(ByVal Codigo_Ip As String, ByVal Codigo_Sucursal As Long, ByVal Codigo_Empresa As Long, ByVal Codigo_Comprobante As Long) As Boolean
        ser.Abrir(sqlc)
        sql = ""
        sql = "select case when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and codcomprobante = " & Codigo_Comprobante & ") <= 0  then 'False' when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and codcomprobante = " & Codigo_Comprobante & ") > 0  then 'True' end as Existe "
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.CommandText = sql
            cmd.Connection = sqlc

            ' This query has no FROM at the top level, so it always yields exactly one row and
            ' Read finds that row.
            dr = cmd.ExecuteReader
            ' Any exception while reading is swallowed by the empty Catch; control then reaches
            ' End Function, and the method returns False, the Boolean default.
            Try
                dr.Read()

                If dr("Existe") = "True" Then
                    Return True
                Else
                    Return False
                End If
            Catch
            Finally
                ' The reader is closed before the connection. The outer Finally calls ser.Cerrar
                ' again after this one.
                dr.Close()
                ser.Cerrar(sqlc)
            End Try
        Finally
            ser.Cerrar(sqlc)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the DETPC rows for one IP, company, branch and voucher type. The count returned by
    ''' ExecuteNonQuery is ignored, so deleting zero rows still returns True.
    ''' </summary>
    Function Eliminar(ByVal Codigo_Empresa As Long, ByVal Codigo_Sucursal As Long, ByVal Codigo_Ip As String, ByVal Codigo_Comprobante As Long) As Boolean

        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarDetPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "DELETE FROM DETPC " &
                  "WHERE IP = @IP AND " &
                  "CODEMPRESA = " & Codigo_Empresa & " AND" &
                  " CODSUCURSAL = " & Codigo_Sucursal & " AND" &
                  " CODCOMPROBANTE = " & Codigo_Comprobante & ""
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)

            cmd.Connection = sqlc
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("EliminarDetPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Deletes one range by CODRANGO alone. Company, branch, voucher, range limits, date and user
    ''' are used only to build the audit row.
    ''' </summary>
    Function EliminarRANGOSACTIVOS(ByVal Codigo_Empresa As Long, ByVal Codigo_Sucursal As Long, ByVal Codigo_Comprobante As Long,
                                   ByVal CODIGO_RANGO As Long, ByVal DESCOMPROBANTE As String, ByVal CODUSUARIO As Long,
                                   ByVal rango1 As Long, ByVal rango2 As Long, ByVal fecha_validez As String) As Boolean

        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarDetPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            ' For example, CODIGO_RANGO 12 produces "DELETE FROM RANGOSACTIVOS WHERE CODRANGO =
            ' 12".
            sql = "DELETE FROM RANGOSACTIVOS " &
                  "WHERE CODRANGO = " & CODIGO_RANGO & ""

            cmd.Connection = sqlc
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            ' Clears the shared parameter collection before the audit call reuses the command.
            cmd.Parameters.Clear()

            ' Flags 0,0,1 mark this audit row as a deletion, compared with 1,0,0 for inserts and
            ' 0,1,0 for updates in this class.
            auditoria.InsertarTabla("RANGOSACTIVOS", "NUMTIPOCOMPROBANTE=" & funcion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", Codigo_Comprobante, Codigo_Empresa), "cod_sucursal=" & Codigo_Sucursal & " cod_comprobante=" & Codigo_Comprobante & "  descrip_comprobante=" & DESCOMPROBANTE & " Rango1=" & rango1 & " Rango2=" & rango2 & "  FECHA_VALIDEZ=" & fecha_validez, 0, 0, 1, CODUSUARIO, Codigo_Empresa, cmd)

            myTrans.Commit()
            Return True

        Catch ex As Exception

            Try
                myTrans.Rollback("EliminarDetPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False

                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Updates range, last number, printer, expedition point, stamp and date of the DETPC row found
    ''' by IP, company, branch and voucher type. Those four key columns are only matched, never
    ''' changed.
    ''' </summary>
    Function Modificar(ByVal Codigo_Empresa As Long, ByVal Codigo_Sucursal As Long, ByVal Codigo_Ip As String, ByVal Codigo_Comprobante As Long, ByVal Rango1 As Long, ByVal Rango2 As Long, ByVal ultimo As Long, ByVal Impresora As String, ByVal Codigo_Usuario As Long, ByVal PuntoExp As String, ByVal NroTimbra As String, ByVal Fec_validez As String) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "UPDATE DETPC SET RANGO1 = " & Rango1 & ", RANGO2 = " & Rango2 & ",ULTIMO = " & ultimo & ", IMPRESORA = @IMPRESORA, PUNTOEXPEDISION = @PUNTOEXP, NroTimbrado = @NROTIMBRADO, FechaValidez = @FECHAVALIDEZ WHERE IP = @IP AND CODEMPRESA = " & Codigo_Empresa & " AND CODSUCURSAL = " & Codigo_Sucursal & " AND CODCOMPROBANTE = " & Codigo_Comprobante & ""
            cmd.Parameters.Clear()
            AgregarParametro("@IMPRESORA", Impresora)
            AgregarParametro("@PUNTOEXP", PuntoExp)
            AgregarParametro("@NROTIMBRADO", NroTimbra)
            AgregarParametro("@FECHAVALIDEZ", Fec_validez)
            AgregarParametro("@IP", Codigo_Ip)

            cmd.Connection = sqlc
            cmd.CommandText = sql

            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception
            ' The exception text is shown in a modal dialog before Rollback runs, so the
            ' transaction and its locks stay open until the user closes the dialog.
            MsgBox(ex.ToString)

            Try
                myTrans.Rollback("ModificarPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Finds the range row by CODRANGO only, so unlike the DETPC update it can also move the range
    ''' to another branch or voucher type and switch ACTIVO. For example, codRango 8 with Activo 1
    ''' ends the statement with "ACTIVO = 1 WHERE CODRANGO= 8".
    ''' </summary>
    Function ModificarRANGOSACTIVOS(ByVal Codigo_Empresa As Long, ByVal Codigo_Sucursal As Long, ByVal Codigo_Comprobante As Long, ByVal Rango1 As Long, ByVal Rango2 As Long, ByVal ultimo As Long,
                                    ByVal Impresora As String, ByVal Codigo_Usuario As Long, ByVal PuntoExp As String, ByVal NroTimbra As String, ByVal Fec_validez As String, ByVal Activo As Long,
                                    ByVal codRango As Long, ByVal DESCOMPROBANTE As String) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "UPDATE RANGOSACTIVOS SET RANGO1 = " & Rango1 & ", RANGO2 = " & Rango2 & ",ULTIMO = " & ultimo &
                  ", IMPRESORA = @IMPRESORA, PUNTOEXPEDICION = @PUNTOEXP, NroTimbrado = @NROTIMBRADO" &
                  ", FechaValidez = @FECHAVALIDEZ, CODSUCURSAL = " & Codigo_Sucursal & ", CODCOMPROBANTE = " & Codigo_Comprobante &
                  ", ACTIVO = " & Activo & " WHERE CODRANGO= " & codRango
            cmd.Parameters.Clear()
            AgregarParametro("@IMPRESORA", Impresora)
            AgregarParametro("@PUNTOEXP", PuntoExp)
            AgregarParametro("@NROTIMBRADO", NroTimbra)
            AgregarParametro("@FECHAVALIDEZ", Fec_validez)

            cmd.Connection = sqlc
            cmd.CommandText = sql

            cmd.ExecuteNonQuery()
            ' Parameters are cleared after the update so the audit call does not inherit the four
            ' range parameters.
            cmd.Parameters.Clear()

            auditoria.InsertarTabla("RANGOSACTIVOS", "NUMTIPOCOMPROBANTE=" & funcion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", Codigo_Comprobante, Codigo_Empresa), "cod_sucursal=" & Codigo_Sucursal & " cod_comprobante=" & Codigo_Comprobante & "  descrip_comprobante=" & DESCOMPROBANTE & " Rango1=" & Rango1 & " Rango2=" & Rango2 & "  FECHA_VALIDEZ=" & Fec_validez, 0, 1, 0, Codigo_Usuario, Codigo_Empresa, cmd)

            myTrans.Commit()
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)

            Try
                myTrans.Rollback("ModificarPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Lists the DETPC rows of one company, branch and IP, joined to TIPOCOMPROBANTE for the
    ''' voucher number and description. Rows whose voucher code has no TIPOCOMPROBANTE match are
    ''' dropped by the inner join.
    ''' </summary>
    Function CargarDetPc(ByVal Codigo_empresa As Long, ByVal Codigo_Ip As String, ByVal Codigo_Sucursal As Long) As DataTable
        ' Only rows are cleared; columns added by earlier fills stay. After
        ' CargarDetPcRANGOSACTIVOS, for example, this table still has CODRANGO and DESCSUCURSAL
        ' columns, which this query leaves empty.
        dt.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""
        ' Style 103 formats FechaValidez as day/month/year text; a NULL date becomes an empty
        ' string, as do NULL expedition point and stamp.
        sql = "SELECT ISNULL(D.CODCOMPROBANTE,0) AS CODCOMPROBANTE, " &
                "RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " &
                "RTRIM(T.DESCOMPROBANTE) AS DESCOMPROBANTE, " &
                "RTRIM(D.IMPRESORA) AS IMPRESORA, " &
                "D.RANGO1, " &
                "D.RANGO2, " &
                "D.ULTIMO, " &
                "D.CODSUCURSAL, " &
                "D.IP, " &
                "ISNULL(RTRIM(D.PUNTOEXPEDISION),'') AS PUNTOEXPEDICION , " &
                "ISNULL(RTRIM(D.NroTimbrado),'') AS NROTIMBRADO , " &
                "ISNULL(CONVERT(VARCHAR(10), D.FechaValidez, 103),'') AS FECHAVALIDEZ " &
                "FROM DETPC D " &
                "INNER JOIN TIPOCOMPROBANTE T ON D.CODCOMPROBANTE = T.CODCOMPROBANTE " &
                "WHERE D.CODEMPRESA = " & Codigo_empresa & " AND " &
                "D.CODSUCURSAL = " & Codigo_Sucursal & "  AND " &
                "D.IP = @IP"
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.Connection = sqlc
            cmd.commandtext = sql
            ' The adapter wraps the shared command, so it runs with the @IP parameter added just
            ' above.
            da = New SqlClient.SqlDataAdapter(cmd)

            da.Fill(dt)
        Catch ex As Exception
            MsgBox("Error en consulta a base de datos")
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dt
    End Function

    Function CargarDetPcRANGOSACTIVOS(ByVal Codigo_empresa As Long, ByVal Codigo_Sucursal As Long) As DataTable
        dt.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""
        ' The correlated SUCURSAL subqueries give NULL when no branch row matches, and the query
        ' fails if one code matches several SUCURSAL rows. ACTIVO 1 shows as 'SI'; any other
        ' value, NULL included, shows as 'NO'.
        sql = "SELECT ISNULL(RA.CODCOMPROBANTE,0) AS CODCOMPROBANTE, " &
                "RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " &
                "RTRIM(T.DESCOMPROBANTE) AS DESCOMPROBANTE, " &
                "ISNULL(RTRIM(RA.IMPRESORA),'') AS IMPRESORA, " &
                "RA.RANGO1, " &
                "RA.RANGO2, " &
                "RA.ULTIMO, " &
                "(SELECT DESSUCURSAL FROM SUCURSAL WHERE CODSUCURSAL = RA.CODSUCURSAL) AS DESCSUCURSAL," &
                "RA.CODSUCURSAL," &
                "(SELECT NUMSUCURSAL FROM SUCURSAL WHERE CODSUCURSAL = RA.CODSUCURSAL) AS NUMSUCURSAL, " &
                "RA.IP, " &
                "ISNULL(RTRIM(RA.PUNTOEXPEDICION),'') AS PUNTOEXPEDICION , " &
                "ISNULL(RTRIM(RA.NroTimbrado),'') AS NROTIMBRADO , " &
                "ISNULL(CONVERT(VARCHAR(10), RA.FechaValidez, 103),'') AS FECHAVALIDEZ, " &
                "CASE RA.ACTIVO WHEN 1 THEN 'SI' ELSE 'NO' END AS ACTIVO," &
                "RA.CODRANGO " &
                "FROM RANGOSACTIVOS RA " &
                "INNER JOIN TIPOCOMPROBANTE T ON RA.CODCOMPROBANTE = T.CODCOMPROBANTE " &
                "WHERE RA.CODEMPRESA = " & Codigo_empresa & "/* AND " &
                "RA.CODSUCURSAL = */"
        Try
            cmd.Connection = sqlc
            cmd.commandtext = sql
            da = New SqlClient.SqlDataAdapter(cmd)

            da.Fill(dt)
        Catch ex As Exception
            MsgBox("Error en consulta a base de datos")
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Same columns as CargarDetPcRANGOSACTIVOS, limited to one CODRANGO of the given company. The
    ''' result is empty when the code does not exist or belongs to another company.
    ''' </summary>
    Function CargarDetPcRANGOSACTIVOS_BUSCAR(ByVal Codigo_empresa As Long, ByVal Codigo_Rango As Long) As DataTable
        dt.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""
        sql = "SELECT ISNULL(RA.CODCOMPROBANTE,0) AS CODCOMPROBANTE, " &
                "RTRIM(T.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, " &
                "RTRIM(T.DESCOMPROBANTE) AS DESCOMPROBANTE, " &
                "ISNULL(RTRIM(RA.IMPRESORA),'') AS IMPRESORA, " &
                "RA.RANGO1, " &
                "RA.RANGO2, " &
                "RA.ULTIMO, " &
                "(SELECT DESSUCURSAL FROM SUCURSAL WHERE CODSUCURSAL = RA.CODSUCURSAL) AS DESCSUCURSAL," &
                "RA.CODSUCURSAL," &
                "(SELECT NUMSUCURSAL FROM SUCURSAL WHERE CODSUCURSAL = RA.CODSUCURSAL) AS NUMSUCURSAL, " &
                "RA.IP, " &
                "ISNULL(RTRIM(RA.PUNTOEXPEDICION),'') AS PUNTOEXPEDICION , " &
                "ISNULL(RTRIM(RA.NroTimbrado),'') AS NROTIMBRADO , " &
                "ISNULL(CONVERT(VARCHAR(10), RA.FechaValidez, 103),'') AS FECHAVALIDEZ, " &
                "CASE RA.ACTIVO WHEN 1 THEN 'SI' ELSE 'NO' END AS ACTIVO," &
                "RA.CODRANGO " &
                "FROM RANGOSACTIVOS RA " &
                "INNER JOIN TIPOCOMPROBANTE T ON RA.CODCOMPROBANTE = T.CODCOMPROBANTE " &
                "WHERE RA.CODEMPRESA = " & Codigo_empresa & " AND " &
                "RA.CODRANGO = " & Codigo_Rango
        Try
            cmd.Connection = sqlc
            cmd.commandtext = sql
            da = New SqlClient.SqlDataAdapter(cmd)

            da.Fill(dt)
        Catch ex As Exception
            MsgBox("Error en consulta a base de datos")
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Returns the DETPC row's last number, 0 when NULL, and its printer. The Finally block is
    ''' empty, so the connection stays open and the caller owns the returned reader and must call
    ''' Read and then close it. When no row matches, Read returns False.
    ''' </summary>
    Function Ultimo(ByVal Codigo_comprobante As Long, ByVal Codigo_Ip As String, ByVal Codigo_empresa As Long, ByVal Codigo_Sucursal As Long) As System.Data.SqlClient.SqlDataReader
        ser.Abrir(sqlc)
        sql = ""
        sql = "SELECT ISNULL(D.ULTIMO,0) AS ULTIMO, " &
                "ISNULL(RTRIM(D.IMPRESORA),'') AS IMPRESORA " &
                "FROM DETPC D " &
                "WHERE D.CODEMPRESA = " & Codigo_empresa & " AND " &
                "D.CODSUCURSAL = " & Codigo_Sucursal & " AND " &
                "D.IP = @IP AND " &
                "D.CODCOMPROBANTE = " & Codigo_comprobante & ""
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.Connection = sqlc
            cmd.commandtext = sql

            dr = cmd.ExecuteReader

            Return dr

        Finally

        End Try

    End Function
    Function ModificarUltimo(ByVal Codigo_Empresa As Long, ByVal Codigo_Sucursal As Long, ByVal Codigo_Ip As String, ByVal Codigo_Comprobante As Long, ByVal ultimo As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarUltimoPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "UPDATE DETPC SET ULTIMO = " & ultimo & " WHERE IP = @IP AND CODEMPRESA = " & Codigo_Empresa & " AND CODSUCURSAL = " & Codigo_Sucursal & " AND CODCOMPROBANTE = " & Codigo_Comprobante & ""
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.CommandText = sql
            cmd.Connection = sqlc
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("ModificarUltimoPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Records a discount, its total and the authorising user on the matching DETPC row. Both
    ''' discount values arrive as strings and go through AgregarParametro as text, so the server has
    ''' to convert them to the columns' types.
    ''' </summary>
    Function ModificarDescuento(ByVal Codigo_Empresa As Long, ByVal Codigo_Sucursal As Long, ByVal Codigo_Ip As String, ByVal Codigo_Comprobante As Long, ByVal descuento As String, ByVal totaldescuento As String, ByVal Codigo_Usuario As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarDescuento")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "UPDATE DETPC SET DESCUENTO = @DESCUENTO, TOTALDESCUENTO = @TOTALDESCUENTO, USUDESCUENTO =  " & Codigo_Usuario & " WHERE IP = @IP AND CODEMPRESA = " & Codigo_Empresa & " AND CODSUCURSAL = " & Codigo_Sucursal & " AND CODCOMPROBANTE = " & Codigo_Comprobante & ""
            cmd.Parameters.Clear()
            AgregarParametro("@DESCUENTO", descuento)
            AgregarParametro("@TOTALDESCUENTO", totaldescuento)
            AgregarParametro("@IP", Codigo_Ip)
            cmd.CommandText = sql
            cmd.Connection = sqlc
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("ModificarDescuento")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Same one-row CASE query as ExisteDetPc, but it counts only rows with activo=1, so True means
    ''' this voucher type is active for that terminal and branch.
    ''' </summary>
    Function ActivoDetPc(ByVal Codigo_Ip As String, ByVal Codigo_Sucursal As Long, ByVal Codigo_Empresa As Long, ByVal Codigo_Comprobante As Long) As Boolean
        ser.Abrir(sqlc)
        sql = ""
        sql = "select case when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and codcomprobante = " & Codigo_Comprobante & " and activo=1) <= 0  then 'False' when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and codcomprobante = " & Codigo_Comprobante & " and activo=1) > 0  then 'True' end as Existe "
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.Connection = sqlc
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            Try
                dr.Read()

                If dr("Existe") = "True" Then
                    Return True
                Else
                    Return False
                End If
            Catch
            Finally
                dr.Close()
                ser.Cerrar(sqlc)
            End Try
        Finally
            ser.Cerrar(sqlc)
        End Try

    End Function

    ''' <summary>
    ''' Like ActivoDetPc but without the voucher condition, so any active voucher type on that IP
    ''' and branch makes the result True.
    ''' </summary>
    Function ActivoDetPc_sincomprobante(ByVal Codigo_Ip As String, ByVal Codigo_Sucursal As Long, ByVal Codigo_Empresa As Long) As Boolean
        ser.Abrir(sqlc)
        sql = ""
        sql = "select case when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and activo=1) <= 0  then 'False' when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and activo=1) > 0  then 'True' end as Existe "
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.Connection = sqlc
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            Try
                dr.Read()

                If dr("Existe") = "True" Then
                    Return True
                Else
                    Return False
                End If
            Catch
            Finally
                dr.Close()
                ser.Cerrar(sqlc)
            End Try
        Finally
            ser.Cerrar(sqlc)
        End Try

    End Function

    ''' <summary>
    ''' Sets ACTIVO on the DETPC rows of one IP and branch. A positive Codigo_Comprobante limits the
    ''' change to that voucher type; zero or a negative value applies it to every voucher type of
    ''' the terminal. Only activo values 0 and 1 build new SQL text in the Select Case.
    ''' </summary>
    Function ModificarActivoDetpc(ByVal Codigo_Empresa As Long, ByVal Codigo_Sucursal As Long, ByVal Codigo_Ip As String, ByVal Codigo_Comprobante As Long, ByVal Codigo_Usuario As Long, ByVal activo As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarActivoDetpc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            Select Case activo
                Case 0
                    sql = ""
                    If Codigo_Comprobante > 0 Then
                        ' Deactivating also resets the discount: DESCUENTO and TOTALDESCUENTO
                        ' become 0 and USUDESCUENTO becomes NULL, so a discount set by
                        ' ModificarDescuento does not outlive the deactivation.
                        sql = "UPDATE DETPC SET ACTIVO = " & activo & ", DESCUENTO = 0, TOTALDESCUENTO = 0, USUDESCUENTO = NULL WHERE IP = @IP AND CODEMPRESA = " & Codigo_Empresa & " AND CODSUCURSAL = " & Codigo_Sucursal & " AND CODCOMPROBANTE = " & Codigo_Comprobante & ""
                    Else
                        sql = "UPDATE DETPC SET ACTIVO = " & activo & ", DESCUENTO = 0, TOTALDESCUENTO = 0, USUDESCUENTO = NULL WHERE IP = @IP AND CODEMPRESA = " & Codigo_Empresa & " AND CODSUCURSAL = " & Codigo_Sucursal & " "
                    End If

                Case 1
                    sql = ""
                    If Codigo_Comprobante > 0 Then
                        ' Activation changes only ACTIVO and leaves any stored discount as it is.
                        sql = "UPDATE DETPC SET ACTIVO = " & activo & " WHERE IP = @IP AND CODEMPRESA = " & Codigo_Empresa & " AND CODSUCURSAL = " & Codigo_Sucursal & " AND CODCOMPROBANTE = " & Codigo_Comprobante & ""
                    Else
                        sql = "UPDATE DETPC SET ACTIVO = " & activo & " WHERE IP = @IP AND CODEMPRESA = " & Codigo_Empresa & " AND CODSUCURSAL = " & Codigo_Sucursal & " "
                    End If

            End Select
            ' The @IP parameter is added after the Select Case, because every variant of the
            ' statement filters on it.
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.CommandText = sql
            cmd.Connection = sqlc
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("ModificarActivoDetpc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Its SQL text is identical to ActivoDetPc_sincomprobante: True when any DETPC row of that IP
    ''' and branch has activo=1.
    ''' </summary>
    Function ActivoPc(ByVal Codigo_Ip As String, ByVal Codigo_Sucursal As Long, ByVal Codigo_Empresa As Long) As Boolean
        ser.Abrir(sqlc)
        sql = ""
        sql = "select case when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and activo=1) <= 0  then 'False' when (SELECT count(*) as cantidad FROM DETPC where codempresa = " & Codigo_Empresa & " and ip = @IP and codsucursal = " & Codigo_Sucursal & " and activo=1) > 0  then 'True' end as Existe "
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.CommandText = sql
            cmd.Connection = sqlc
            dr = cmd.ExecuteReader
            Try
                dr.Read()

                If dr("Existe") = "True" Then
                    Return True
                Else
                    Return False
                End If
            Catch
            Finally
                dr.Close()
                ser.Cerrar(sqlc)
            End Try
        Finally
            ser.Cerrar(sqlc)
        End Try

    End Function
    ''' <summary>
    ''' Returns TOTALDESCUENTO of the matching DETPC row, or 0 when it is NULL. When no row matches,
    ''' Read returns False and reading the column throws; there is no Catch, so that exception
    ''' reaches the caller after the Finally block closes the reader.
    ''' </summary>
    Function MaximoDescuento(ByVal Codigo_comprobante As Long, ByVal Codigo_Ip As String, ByVal Codigo_empresa As Long, ByVal Codigo_Sucursal As Long) As Decimal
        ser.Abrir(sqlc)
        sql = ""
        sql = "SELECT ISNULL(D.TOTALDESCUENTO,0) AS MAXIMO " &
                    "FROM DETPC D " &
                    "WHERE D.CODEMPRESA = " & Codigo_empresa & " AND " &
                    "D.CODSUCURSAL = " & Codigo_Sucursal & " AND " &
                    "D.IP = @IP AND " &
                    "D.CODCOMPROBANTE = " & Codigo_comprobante & ""
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.CommandText = sql
            cmd.Connection = sqlc


            dr = cmd.ExecuteReader
            dr.Read()
            ' The reader looks up "maximo" without regard to case when no exact match exists, so
            ' it finds the MAXIMO alias. The Object is converted implicitly to Decimal on return.
            Return dr("maximo")
        Finally
            dr.Close()
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Same shape as MaximoDescuento, reading TOTALCOMISION instead: NULL gives 0, and no matching
    ''' row makes the column read throw to the caller.
    ''' </summary>
    Function MaximaComision(ByVal Codigo_comprobante As Long, ByVal Codigo_Ip As String, ByVal Codigo_empresa As Long, ByVal Codigo_Sucursal As Long) As Decimal
        ser.Abrir(sqlc)
        sql = ""
        sql = "SELECT isnull(D.TOTALCOMISION,0) AS MAXIMO " &
                   "FROM DETPC D " &
                   "WHERE D.codempresa = " & Codigo_empresa & " And " &
                   "D.CODSUCURSAL = " & Codigo_Sucursal & " AND " &
                   "D.IP = @IP AND " &
                   "D.CODCOMPROBANTE = " & Codigo_comprobante & ""
        Try
            cmd.Parameters.Clear()
            AgregarParametro("@IP", Codigo_Ip)
            cmd.CommandText = sql
            cmd.Connection = sqlc

            dr = cmd.ExecuteReader
            dr.Read()

            Return dr("maximo")

        Finally
            dr.Close()
            ser.Cerrar(sqlc)
        End Try

    End Function
    ''' <summary>
    ''' Inserts a supplier stamp row with its number range, expedition point, validity date and
    ''' state, and writes an audit row naming the supplier, both in one transaction.
    ''' </summary>
    Function InsertarPROVEEDORTIMBRADO(ByVal Codigo_Empresa As Long,
                      ByVal Codigo_Proveedor As Long,
                                       ByVal NroTimbrado As String,
                      ByVal DesdeNumero As Long,
                      ByVal HastaNumero As Long,
                      Codigo_Usuario As Long, PuntoExp As String, Fec_validez As String, Estado As Long) As Boolean

        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarDetPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "/*DECLARE @CODRANGO NUMERIC(9,0)*/ " &
                  "/*SET @CODRANGO = (SELECT ISNULL(MAX(CODRANGO),0) + 1 " &
                  "FROM RANGOSACTIVOS )*/" &
                  "INSERT INTO PROVEEDORTIMBRADO(CODEMPRESA, CODPROVEEDOR, NUMTIMBRADO, FECHAVALIDEZ, DESDENUMERO, HASTANUMERO, PUNTOEXPEDICION, ESTADOTIMBRADO) " &
                  "VALUES (/*@CODRANGO,*/ " & Codigo_Empresa & ", " & Codigo_Proveedor & " ,@NROTIMBRADO, @FECHAVALIDEZ, " & DesdeNumero & ", " & HastaNumero & ",@PUNTOEXP," & Estado & ")"
            cmd.Parameters.Clear()
            AgregarParametro("@NROTIMBRADO", NroTimbrado)
            AgregarParametro("@FECHAVALIDEZ", Fec_validez)
            AgregarParametro("@PUNTOEXP", PuntoExp)
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The audit description names the supplier through funcion.Descripcion_Tabla on the
            ' PROVEEDOR table and uses the insert flags 1,0,0.
            auditoria.InsertarTabla("PROVEEDORTIMBRADO", "NUMPROVEEDOR=" & funcion.Descripcion_Tabla("NUMPROVEEDOR", "PROVEEDOR", "CODPROVEEDOR", Codigo_Proveedor, Codigo_Empresa), "  DESDENUMERO=" & DesdeNumero & "  HASTANUMERO=" & HastaNumero & "  NUMTIMBRADO=" & NroTimbrado & "  FECHAVALIDEZ=" & Fec_validez & "  PUNTOEXPEDICION=" & PuntoExp, 1, 0, 0, Codigo_Usuario, Codigo_Empresa, cmd)

            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("InsertarDetPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then

                    Return False

                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function
    Function ModificarPROVEEDORTIMBRADO(ByVal Codigo_Empresa As Long, ByVal Codigo_Proveedor As Long, ByVal NroTimbrado As String, ByVal DesdeNumero As Long, ByVal HastaNumero As Long, ByVal Codigo_Usuario As Long, PuntoExp As String, Fec_validez As String, Estado As Long) As Boolean
        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "UPDATE PROVEEDORTIMBRADO SET DESDENUMERO = " & DesdeNumero & ", HASTANUMERO = " & HastaNumero & ",PUNTOEXPEDICION = @PUNTOEXP, FECHAVALIDEZ = @FECHAVALIDEZ, ESTADOTIMBRADO = " & Estado & " WHERE CODPROVEEDOR= " & Codigo_Proveedor & " AND NUMTIMBRADO= @NROTIMBRADO AND PUNTOEXPEDICION= @PUNTOEXP"
            cmd.Parameters.Clear()
            AgregarParametro("@PUNTOEXP", PuntoExp)
            AgregarParametro("@FECHAVALIDEZ", Fec_validez)
            AgregarParametro("@NROTIMBRADO", NroTimbrado)
            cmd.Connection = sqlc
            cmd.CommandText = sql

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The audit row carries the update flags 0,1,0 and is written on the same command
            ' before Commit.
            auditoria.InsertarTabla("PROVEEDORTIMBRADO", "NUMPROVEEDOR=" & funcion.Descripcion_Tabla("NUMPROVEEDOR", "PROVEEDOR", "CODPROVEEDOR", Codigo_Proveedor, Codigo_Empresa), "  DESDENUMERO=" & DesdeNumero & "  HASTANUMERO=" & HastaNumero & "  NUMTIMBRADO=" & NroTimbrado & "  FECHAVALIDEZ=" & Fec_validez & "  PUNTOEXPEDICION=" & PuntoExp, 0, 1, 0, Codigo_Usuario, Codigo_Empresa, cmd)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)

            Try
                myTrans.Rollback("ModificarPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the HISTORICOCOMISIONCOMPRAS row whose CODHISTORICO equals Codigo. The other
    ''' arguments are not used in the statement, and no audit row is written.
    ''' </summary>
    Function EliminarPROVEEDORTIMBRADO(ByVal Codigo_Empresa As Long, ByVal Codigo As Long, ByVal NroTimbrado As String, ByVal CODUSUARIO As Long, ByVal DesdeNumero As Long, ByVal HastaNumero As Long, ByVal fecha_validez As String, ByVal PuntoExp As String) As Boolean

        ser.Abrir(sqlc)
        myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarDetPc")
        cmd.Connection = sqlc
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "DELETE FROM HISTORICOCOMISIONCOMPRAS " &
                  "WHERE CODHISTORICO = " & Codigo & "   "
            cmd.Connection = sqlc
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return True
        Catch ex As Exception

            Try
                myTrans.Rollback("EliminarDetPc")
            Catch exp As SqlException
                If myTrans.Connection IsNot Nothing Then

                    Return False

                End If
            End Try

            Return False
        Finally
            ser.Cerrar(sqlc)
        End Try
    End Function
    ''' <summary>
    ''' Lists the company's HISTORICOCOMISIONCOMPRAS rows, oldest start date first; Codigo_Sucursal
    ''' does not appear in the query. The multi-line string keeps its line breaks, which SQL Server
    ''' reads as whitespace.
    ''' </summary>
    Function CargarDetPcPROVEEDORTIMBRADO(ByVal Codigo_empresa As Long, ByVal Codigo_Sucursal As Long) As DataTable

        dt.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""
        ' ORDER BY names the stored column H.FECHAVIGENCIADESDE, not the day/month/year text
        ' alias, so the sort follows the stored value. A NULL end date is shown as an empty
        ' string.
        sql = " SELECT H.CODHISTORICO AS CODHISTORICO,
 CONVERT(VARCHAR(10),H.FECHAVIGENCIADESDE, 103) AS FECHAVIGENCIADESDE,
 ISNULL(CONVERT(VARCHAR(10), H.FECHAVIGENCIAHASTA, 103), '') AS FECHAVIGENCIAHASTA, 
 h.PORCENTAJECOMISION AS PORCENTAJECOMISION 
 FROM HISTORICOCOMISIONCOMPRAS H 
 WHERE CODEMPRESA = " & Codigo_empresa & "  ORDER BY H.FECHAVIGENCIADESDE"
        Try
            cmd.Connection = sqlc
            cmd.commandtext = sql
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        Catch ex As Exception
            MsgBox("Error en consulta a base de datos")
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Same columns as the list query, limited to one CODHISTORICO of the company, so the result
    ''' holds the matching rows or is empty when there are none.
    ''' </summary>
    Function CargarDetPcPROVEEDORTIMBRADO_BUSCAR(ByVal Codigo_empresa As Long, ByVal Codigo As Long) As DataTable
        dt.Rows.Clear()

        ser.Abrir(sqlc)
        sql = ""
        sql = " SELECT H.CODHISTORICO AS CODHISTORICO,
 CONVERT(VARCHAR(10),H.FECHAVIGENCIADESDE, 103) AS FECHAVIGENCIADESDE,
 ISNULL(CONVERT(VARCHAR(10), H.FECHAVIGENCIAHASTA, 103), '') AS FECHAVIGENCIAHASTA, 
 h.PORCENTAJECOMISION AS PORCENTAJECOMISION 
 FROM HISTORICOCOMISIONCOMPRAS H 
 WHERE CODEMPRESA = " & Codigo_empresa & " AND h.CODHISTORICO = " & Codigo & " 
 ORDER BY H.FECHAVIGENCIADESDE"
        Try
            cmd.Connection = sqlc
            cmd.commandtext = sql
            da = New SqlClient.SqlDataAdapter(cmd)

            da.Fill(dt)
        Catch ex As Exception
            MsgBox("Error en consulta a base de datos")
        Finally
            ser.Cerrar(sqlc)
        End Try

        Return dt
    End Function

End Class
