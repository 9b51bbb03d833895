' Maintains METARECAUDACION_BI, which holds VERDE, AMARILLO and ROJO amounts per year, month and
' company, and TIPOGASTODET, which holds detail codes under an expense type. Each write method
' opens a connection through BD.ABD and starts a named ReadCommitted transaction, then binds its
' command to it. It runs the SQL, plus an audit step in some methods, commits, and closes the
' connection in Finally; failures roll back and return 0 or False. The connection, transaction,
' SQL text and reader are class fields that every call overwrites, so one instance should not run
' two calls at once. DescripcionDet alone returns an open reader that owns its connection.
Imports BD
Imports System.Data.SqlClient
Namespace Contabilidad
Public Class ClaseMeta

    '########################################################
    '          Declaracion principales objetos
    '########################################################  

    Dim sql, sql2, sql3 As String
    ''' <summary>
    ''' Provides textomes, whose result becomes the month text in audit records, and Maximo(column,
    ''' table), whose result plus one becomes a new TIPOGASTODET code.
    ''' </summary>
    Dim sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' Receives the calling method's own command, which is already bound to the open transaction,
    ''' always after that command's parameters have been cleared.
    ''' </summary>
    Dim auditoria As New SentAuditoria.Auditoria
    Dim cmd As SqlClient.SqlCommand
    Dim ds As DataSet
    Dim dr As SqlClient.SqlDataReader
    Dim da As SqlClient.SqlDataAdapter
    Dim cnn As SqlClient.SqlConnection
    ''' <summary>
    ''' Each write method assigns a new transaction here and reads it again in its Rollback catch,
    ''' so the field must still belong to the current call when an error occurs.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction
    Dim dtMetasBI As DataTable
    Dim ser As BD.ABD
    Dim strFecha As String
    ''' <summary>
    ''' Only Modificar uses this culture, to parse the current time into the b and strFecha fields.
    ''' </summary>
    Dim formato As New System.Globalization.CultureInfo("es-PY", True)
    Dim fecha, b As Date


    '########################################################
    '#                 MANTENIMIENTO DE Metas                            #
    '########################################################  
    Public Function Insertar(ByVal detalles As DataTable, ByVal codcentro As String, ByVal CodUsuario As Long, ByVal CodEmpresa As Long) As Long

        ' Insertar adds one METARECAUDACION_BI row per row of detalles inside a single
        ' transaction, then writes one audit record, so either every month is stored or none is.
        ' It returns 1 on success and 0 after any failure.
        Dim AnhoDescripcion As String
        Dim MesDescripcion, MetaF As String
        Dim MetaBI_CODIGO As Long
        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIInsertar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Dim VERDE, AMARILLO, ROJO As String

        ' MetaBI_CODIGO is never read from the database, so it starts at the Long default 0 and is
        ' set to 1 here; that 1 is the success value returned after the commit.
        If MetaBI_CODIGO = 0 Then
            MetaBI_CODIGO = 1
        End If

        Try
            For i = 0 To detalles.Rows.Count - 1
                AnhoDescripcion = detalles.Rows(i)!CodAnho
                MesDescripcion = sentFuncion.textomes(detalles.Rows(i)!Mes)

                ' Amounts arrive as text with '.' for thousands and ',' for decimals. Removing the
                ' dots and then turning the comma into a dot gives invariant text: "1.234,50"
                ' becomes "1234,50", then "1234.50", parsed as 1234.50. The order matters, because
                ' swapping the two Replace calls would turn the decimal comma into a dot and then
                ' delete it.
                VERDE = detalles.Rows(i)!VERDE
                VERDE = VERDE.Replace(".", "")
                VERDE = VERDE.Replace(",", ".")

                AMARILLO = detalles.Rows(i)!AMARILLO
                AMARILLO = AMARILLO.Replace(".", "")
                AMARILLO = AMARILLO.Replace(",", ".")

                ROJO = detalles.Rows(i)!ROJO
                ROJO = ROJO.Replace(".", "")
                ROJO = ROJO.Replace(",", ".")

                sql = ""
                ' CodEmpresa is concatenated into the text while the row values go in as
                ' parameters; GETDATE() stamps FECGRA with the server's time.
                sql = " INSERT INTO METARECAUDACION_BI (CODANHO, CODEMPRESA, MES, DESMES, VERDE, AMARILLO, ROJO, FECGRA) 
 VALUES (@CODANHO, " & CodEmpresa & ", @MES, @DESMES, @VERDE, @AMARILLO, @ROJO, GETDATE() ) "
                cmd.CommandText = sql
                ' The same command runs once per row, so the previous row's parameters must be
                ' removed before the new ones are added, or the names would repeat.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@CODANHO", detalles.Rows(i)!CodAnho)
                cmd.Parameters.AddWithValue("@MES", detalles.Rows(i)!Mes)
                cmd.Parameters.AddWithValue("@DESMES", detalles.Rows(i)("DesMEs").ToString())
                cmd.Parameters.AddWithValue("@VERDE", Decimal.Parse(VERDE, System.Globalization.CultureInfo.InvariantCulture))
                cmd.Parameters.AddWithValue("@AMARILLO", Decimal.Parse(AMARILLO, System.Globalization.CultureInfo.InvariantCulture))
                cmd.Parameters.AddWithValue("@ROJO", Decimal.Parse(ROJO, System.Globalization.CultureInfo.InvariantCulture))
                cmd.ExecuteNonQuery()
            Next
            cmd.Parameters.Clear()

            ' Runs once after the loop, so the audit record carries the year and month text of the
            ' last row only; if detalles has no rows, no insert runs and both strings are still
            ' Nothing here.
            auditoria.InsertarTabla("Metarecaudacion_BI", AnhoDescripcion, MesDescripcion, 1, 0, 0, CodUsuario, CodEmpresa, cmd)

            myTrans.Commit()
            Return MetaBI_CODIGO

        Catch e As Exception
            Try
                ' Rolls back to the name given in BeginTransaction. Only a SqlException from the
                ' rollback is caught, both branches return 0, and the Finally block still closes
                ' the connection.
                myTrans.Rollback("MetasBIInsertar")
            Catch ex As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            bd.Cerrar(cnn)
        End Try

    End Function


    ''' <summary>
    ''' Upserts each row of detalles: one T-SQL batch per row either updates the existing month or
    ''' inserts a new one, and writes its own AUDITORIATABLAS record in the same batch. All rows
    ''' share one transaction. Returns -1 on success; on failure it shows the exception in a message
    ''' box and returns 0.
    ''' </summary>
    Public Function Modificar(ByVal detalles As DataTable, ByVal CodUsuario As Long, ByVal CodEmpresa As Long) As Long


        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        Dim VERDE, AMARILLO, ROJO As String
        Dim AnhoDescripcion, MesDescripcion, MetaF As String

        b = Date.Parse(Now, formato)
        strFecha = b

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            For i = 0 To detalles.Rows.Count - 1
                ' AnhoDescripcion and MesDescripcion keep the raw year and month values for the
                ' existence check and the audit, while MetaF keeps the textomes result used as the
                ' update audit description.
                AnhoDescripcion = detalles.Rows(i)!CodAnho
                MesDescripcion = detalles.Rows(i)!Mes
                MetaF = sentFuncion.textomes(detalles.Rows(i)!Mes)


                VERDE = detalles.Rows(i)!VERDE
                VERDE = VERDE.Replace(".", "")
                VERDE = VERDE.Replace(",", ".")


                AMARILLO = detalles.Rows(i)!AMARILLO
                AMARILLO = AMARILLO.Replace(".", "")
                AMARILLO = AMARILLO.Replace(",", ".")

                ROJO = detalles.Rows(i)!ROJO
                ROJO = ROJO.Replace(".", "")
                ROJO = ROJO.Replace(",", ".")

                sql = ""
                ' The batch checks for a row with this company, month and year. If one exists, it
                ' updates DESMES, VERDE, AMARILLO, ROJO and FECGRA on rows matching year and
                ' month; otherwise it inserts a new row. T-SQL scopes DECLARE to the whole batch,
                ' so variables declared in the first branch also serve the ELSE branch, where the
                ' second DECLARE is commented out. Both branches take MAX(CODIGO) + 1 as the audit
                ' code and turn NIVELCUENTA 1, 2 or 3 into a role name.
                sql = " IF EXISTS (SELECT CODANHO, MES FROM METARECAUDACION_BI 
            WHERE CODEMPRESA = " & CodEmpresa & " AND MES = @pMesDescripcion AND CODANHO= @pAnhoDescripcion) 
    BEGIN 
      /*MODIFICAR*/
      UPDATE METARECAUDACION_BI 
      SET MES =  @pMes, " & "
          DESMES = @pDesMes, " & "
          VERDE = @pVerde, AMARILLO = @pAmarillo, " & "
          ROJO = @pRojo, FECGRA = GETDATE () " & "
      WHERE CODANHO = @pCodAnho " & "
      AND MES =  @pMes " & "
 " & "
      /*AUDITORIA */" & "
      DECLARE @CODIGO AS NUMERIC(25), @NIVEL VARCHAR(100), @USUARIO VARCHAR(100)" & "
      SET @CODIGO = (SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM AUDITORIATABLAS)" & "
      SET @NIVEL = ISNULL((SELECT MAX(NIVELCUENTA)" & "
                           FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0)" & "
      SET @USUARIO = ISNULL((SELECT MAX(DESUSUARIO) " & "
                             FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0) " & "
      IF @NIVEL = 1 " & "
         BEGIN " & "
          SET @NIVEL = 'Administrador' " & "
         END " & "
      ELSE IF @NIVEL = 2 " & "
         BEGIN " & "
          SET @NIVEL = 'Supervisor' " & "
         END " & "
       ELSE IF @NIVEL = 3 " & "
         BEGIN " & "
          SET @NIVEL = 'Operador' " & "
         END " & "
     INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, TABLA, NUMCODIGO, DESCRIPCION, " & "
                                 USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " & "
     VALUES(@CODIGO, " & CodEmpresa & ", 'Metarecaudacion_BI', @pAnhoDescripcion, " & "
            @pMetaF, " & "
            @USUARIO, @NIVEL, 0, 1, 0) " & "
 END " & "
 ELSE " & "
    BEGIN " & "
      INSERT INTO METARECAUDACION_BI (CODANHO, CODEMPRESA, MES, DESMES, VERDE, AMARILLO, ROJO, FECGRA) " & "
      VALUES (@pCodAnho, " & CodEmpresa & ",  " & "
              @pMes, @pDesMes, " & "
              @pVerde, @pAmarillo, @pRojo, GETDATE() ) " & "
      /*AUDITORIA */" & "
      --DECLARE @CODIGO AS NUMERIC(25), @NIVEL VARCHAR(100)" & "
      SET @CODIGO = (SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM AUDITORIATABLAS)" & "
      SET @NIVEL = ISNULL((SELECT MAX(NIVELCUENTA)" & "
                           FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0)" & "
      SET @USUARIO = ISNULL((SELECT MAX(DESUSUARIO) " & "
                             FROM USUARIO WHERE CODUSUARIO = " & CodUsuario & " AND CODEMPRESA = " & CodEmpresa & "),0) " & "
      IF @NIVEL = 1 " & "
         BEGIN " & "
          SET @NIVEL = 'Administrador' " & "
         END " & "
      ELSE IF @NIVEL = 2 " & "
         BEGIN " & "
          SET @NIVEL = 'Supervisor' " & "
         END " & "
       ELSE IF @NIVEL = 3 " & "
         BEGIN " & "
          SET @NIVEL = 'Operador' " & "
         END " & "
     INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, TABLA, NUMCODIGO, DESCRIPCION, " & "
                                 USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " & "
     VALUES(@CODIGO, " & CodEmpresa & ", 'METARECAUDACION_BI', @pAnhoDescripcion, " & "
            @pMesTrim , @USUARIO, @NIVEL, 1, 0, 0) " & "
    END "



                cmd.CommandText = sql
                ' Cleared per row because the command is reused. @pMetaF is two spaces plus the
                ' month text, used as the update audit description; @pMesTrim is the trimmed raw
                ' month value, used as the insert audit description.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@pMesDescripcion", MesDescripcion)
                cmd.Parameters.AddWithValue("@pAnhoDescripcion", AnhoDescripcion)
                cmd.Parameters.AddWithValue("@pMes", detalles.Rows(i)!Mes)
                cmd.Parameters.AddWithValue("@pDesMes", detalles.Rows(i)("DesMes").ToString())
                cmd.Parameters.AddWithValue("@pVerde", Decimal.Parse(VERDE, System.Globalization.CultureInfo.InvariantCulture))
                cmd.Parameters.AddWithValue("@pAmarillo", Decimal.Parse(AMARILLO, System.Globalization.CultureInfo.InvariantCulture))
                cmd.Parameters.AddWithValue("@pRojo", Decimal.Parse(ROJO, System.Globalization.CultureInfo.InvariantCulture))
                cmd.Parameters.AddWithValue("@pCodAnho", detalles.Rows(i)!CodAnho)
                cmd.Parameters.AddWithValue("@pMetaF", "  " & MetaF)
                cmd.Parameters.AddWithValue("@pMesTrim", MesDescripcion.Trim)
                cmd.ExecuteNonQuery()
            Next

            myTrans.Commit()

            Return -1
        Catch e As Exception
            MsgBox(e.ToString)
            Try
                myTrans.Rollback("MetasBIModificar")
            Catch ex As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            bd.Cerrar(cnn)

        End Try

    End Function
    ''' <summary>
    ''' Deletes every METARECAUDACION_BI row for the given year in one statement, then writes one
    ''' audit record with the flags 0, 0, 1, where Insertar passes 1, 0, 0. Returns True after the
    ''' commit and False after any failure.
    ''' </summary>
    Public Function Eliminar(ByVal detalles As DataTable, ByVal codAnho As String, ByVal CodUsuario As Long, ByVal CodEmpresa As Long) As Boolean

        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        Dim mes As String

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "DELETE FROM METARECAUDACION_BI WHERE CODANHO = @CODANHO  "
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@CODANHO", codAnho)
            cmd.ExecuteNonQuery()
            ' Cleared so that the audit call starts with an empty parameter collection on this
            ' same transactional command.
            cmd.Parameters.Clear()

            auditoria.InsertarTabla("Metarecaudacion_BI", codAnho, mes, 0, 0, 1, CodUsuario, CodEmpresa, cmd)

            myTrans.Commit()
            Return True
        Catch e As Exception

            Try
                myTrans.Rollback("MetasBIEliminar")
            Catch ex As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            bd.Cerrar(cnn)
        End Try

    End Function

    ''' <summary>
    ''' Lists one row per year stored for the company, paired with the largest MES found in that
    ''' year; the DataSet is filled before the connection is closed.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal CodEmpresa As Long) As DataSet
        Dim cnn As New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir
        Dim da As New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter(" SELECT CODANHO AS CODANHO, MAX(MES) MES 
 FROM METARECAUDACION_BI 
 WHERE CODEMPRESA = " & CodEmpresa & " 
 GROUP BY CODANHO ", cnn)
        Dim ds As New DataSet
        da.Fill(ds)
        bd.Cerrar(cnn)
        Return ds

    End Function

    ''' <summary>
    ''' Returns every month row stored under the given year code; the query has no company filter,
    ''' so rows of all companies with that year code are included.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long) As DataSet

        Dim cnn As New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        Dim da As New SqlClient.SqlDataAdapter

        sql = ""

        sql = " SELECT 
 MBI.CODANHO AS CODANHO, 
 MBI.MES AS MES, MBI.DESMES AS DESMES, 
 MBI.VERDE AS VERDE, MBI.AMARILLO AS AMARILLO, MBI.ROJO AS ROJO 
 FROM METARECAUDACION_BI MBI 
 WHERE MBI.CODANHO = " & codigo_de_busqueda & " "
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        Dim ds As New DataSet
        da.Fill(ds)
        bd.Cerrar(cnn)
        Return ds

    End Function

    '########################################################
    '#             MANTENIMIENTO DE Descripcion Detalle                         #
    '########################################################  

    Public Function InsertarDet(ByVal CodTipoGasto As Long, ByVal NumTipoGastoDet As String, ByVal DesTipoGastoDet As String, ByVal CodUsuario As Long, ByVal CodEmpresa As Long, ByVal CodPlanCuenta As String) As Long

        ' InsertarDet inserts one TIPOGASTODET row under CodTipoGasto, using Maximo + 1 for the
        ' new code, computed before the transaction starts. On success it returns CodTipoGasto,
        ' not the new detail code; on failure it returns 0.
        Dim Codigo_tipogasto_RESP As Long
        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir


        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand

        Dim Codigo_TipoGasto_Det As Long = sentFuncion.Maximo("CODTIPOGASTODET", "TIPOGASTODET") + 1

        If Codigo_TipoGasto_Det = 0 Then
            Codigo_TipoGasto_Det = 1
        End If

        ' CodPlanCuenta is text compared with the number 0, so VB converts it to a number first.
        ' The value "0" is replaced by the "NULL" marker, which the parameter below turns into
        ' DBNull, so the column is stored as a database NULL.
        If CodPlanCuenta = 0 Then
            CodPlanCuenta = "NULL"
        End If


        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "TipoGastoDetInsertar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            sql = ""
            sql = "INSERT INTO TIPOGASTODET (CODTIPOGASTODET, CODTIPOGASTO,  NUMTIPOGASTODET, DESTIPOGASTODET, CODUSUARIO, CODEMPRESA, FECGRA, CODPLANCUENTA) " & " VALUES (" & Codigo_TipoGasto_Det & ", " & CodTipoGasto & ", @NUMTIPOGASTODET, @DESTIPOGASTODET," & CodUsuario & "," & CodEmpresa & ", GETDATE(),@CODPLANCUENTA)"
            cmd.CommandText = sql
            ' If(x, "") sends an empty string instead of Nothing when no number or description is
            ' supplied.
            cmd.Parameters.AddWithValue("@NUMTIPOGASTODET", If(NumTipoGastoDet, ""))
            cmd.Parameters.AddWithValue("@DESTIPOGASTODET", If(DesTipoGastoDet, ""))
            cmd.Parameters.AddWithValue("@CODPLANCUENTA", If(CodPlanCuenta = "NULL", CObj(DBNull.Value), CodPlanCuenta))
            cmd.ExecuteNonQuery()

            myTrans.Commit()
            Return CodTipoGasto

        Catch e As Exception

            Try
                myTrans.Rollback("TipoGastoDetInsertar")
            Catch ex As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            bd.Cerrar(cnn)

        End Try

    End Function

    Public Function EliminarDet(ByVal codAnho As Long, ByVal mes As String, ByVal CodUsuario As String, ByVal Codigo_de_Empresa As Long) As Boolean

        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        Dim DesMesDescripcion As String


        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIDetEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            DesMesDescripcion = sentFuncion.textomes(mes)

            sql = ""
            sql = "DELETE FROM METARECAUDACION_BI WHERE CODANHO = " & codAnho & " AND MES = @MES "
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@MES", CLng(mes))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            auditoria.InsertarTabla("Metarecaudacion_BI", codAnho, DesMesDescripcion, 0, 0, 1, CodUsuario, Codigo_de_Empresa, cmd)


            myTrans.Commit()
            Return True
        Catch e As Exception

            Try
                myTrans.Rollback("MetasBIDetEliminar")
            Catch ex As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try

            Return False
        Finally
            bd.Cerrar(cnn)

        End Try

    End Function

    ''' <summary>
    ''' Synchronises TIPOGASTODET with the Codigo and Descripcion columns of Detalle in one
    ''' transaction. Rows whose Codigo already exists for the company are updated, and the rest are
    ''' inserted with a code from Maximo + 1. Returns True after the commit and False after a
    ''' failure.
    ''' </summary>
    Public Function GrabarColumnas(ByVal Codigo_De_TipoGasto As Integer, ByVal Codigo_De_Usuario As Long, ByVal Codigo_De_Empresa As Long, ByVal Detalle As DataTable) As Boolean
        Dim Codigo_tipogasto_RESP As Long
        Dim Existe_valor As Long

        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIModificarDetColumnas")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Dim cmd2 As SqlClient.SqlCommand
        Dim i As Integer

        Try
            For i = 0 To Detalle.Rows.Count - 1

                sql = ""
                ' MAX over no matching rows still returns one row, whose value is NULL. Assigning
                ' that DBNull to the Long Existe_valor throws, and the catch turns it into 0,
                ' which selects the insert branch. Because the aggregate always yields a row,
                ' Existe_valor is set on every pass and never carries over from the previous row.
                sql = " SELECT MAX(CODTIPOGASTODET) AS maximo 
 FROM TIPOGASTODET 
 WHERE NUMTIPOGASTODET = @CODIGO AND CODEMPRESA = " & Codigo_De_Empresa & " "

                Try
                    ' cmd2 is built with the open transaction because SqlClient refuses to execute
                    ' a command without it while its connection has a pending local transaction.
                    cmd2 = New SqlClient.SqlCommand(sql, cnn, myTrans)
                    cmd2.Parameters.AddWithValue("@CODIGO", Detalle.Rows(i)("Codigo").ToString())
                    dr = cmd2.ExecuteReader
                    While dr.Read
                        Existe_valor = dr("maximo")
                    End While
                Catch ex As Exception
                    Existe_valor = 0
                Finally
                    Try
                        ' The reader has to be closed before cmd runs on the same connection,
                        ' since SqlClient allows only one open reader per connection unless
                        ' multiple active result sets are enabled. A failure while closing is
                        ' ignored.
                        dr.Close()
                    Catch ex As Exception

                    End Try
                End Try

                If Existe_valor = 0 Then
                    Dim Codigo_TipoGasto_Det As Long = sentFuncion.Maximo("CODTIPOGASTODET", "TIPOGASTODET") + 1
                    sql = ""
                    sql = "INSERT INTO TIPOGASTODET(CODTIPOGASTODET, CODTIPOGASTO, NUMTIPOGASTODET, DESTIPOGASTODET, CODUSUARIO, CODEMPRESA, FECGRA) VALUES       (" & Codigo_TipoGasto_Det & ", " & Codigo_De_TipoGasto & ", @CODIGO, @DESCRIPCION, " & Codigo_De_Usuario & ", " & Codigo_De_Empresa & ", GETDATE())"
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@CODIGO", Detalle.Rows(i)("Codigo").ToString())
                    cmd.Parameters.AddWithValue("@DESCRIPCION", Detalle.Rows(i)("Descripcion").ToString())
                    cmd.ExecuteNonQuery()
                Else
                    sql = ""

                    ' Matches on NUMTIPOGASTODET and CODTIPOGASTO, and refreshes the description,
                    ' the date and the user.
                    sql = " UPDATE TIPOGASTODET 
 SET DESTIPOGASTODET = @DESCRIPCION, FECGRA = GETDATE(), CODUSUARIO = " & Codigo_De_Usuario & " " & "
 WHERE NUMTIPOGASTODET = @CODIGO AND CODTIPOGASTO = " & Codigo_De_TipoGasto & " "


                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@CODIGO", Detalle.Rows(i)("Codigo").ToString())
                    cmd.Parameters.AddWithValue("@DESCRIPCION", Detalle.Rows(i)("Descripcion").ToString())
                    cmd.ExecuteNonQuery()
                End If

            Next

            myTrans.Commit()

            Return True
        Catch e As Exception
            Try
                myTrans.Rollback("MetasBIModificarDetColumnas")
            Catch ex As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            bd.Cerrar(cnn)

        End Try

    End Function

    ''' <summary>
    ''' Updates the description, user, company, date and plan account of the TIPOGASTODET row that
    ''' matches the number, company and expense type. CodPlanCuenta is a Long concatenated into the
    ''' text, so 0 is stored as 0, unlike InsertarDet, which stores NULL for 0. Returns True after
    ''' the commit and False after a failure.
    ''' </summary>
    Public Function ModificarDet(ByVal CodTipoGasto As Long, ByVal NumTipoGastoDet As String, ByVal DesTipoGastoDet As String, ByVal CodUsuario As Long, ByVal CodEmpresa As Long, ByVal CodPlanCuenta As Long) As Boolean


        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir
        Dim Codigo_Tipo_Gasto As Long


        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "MetasBIDetModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans

        Try
            sql = ""

            sql = " UPDATE TIPOGASTODET 
 SET DESTIPOGASTODET = @DESTIPOGASTODET, CODUSUARIO = " & CodUsuario & ", CODEMPRESA = " & CodEmpresa & ", 
 FECGRA = GETDATE (), CODPLANCUENTA = " & CodPlanCuenta & " 
 WHERE NUMTIPOGASTODET = @NUMTIPOGASTODET AND CODEMPRESA = " & CodEmpresa & " AND CODTIPOGASTO = " & CodTipoGasto & " "

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@DESTIPOGASTODET", If(DesTipoGastoDet, ""))
            cmd.Parameters.AddWithValue("@NUMTIPOGASTODET", If(NumTipoGastoDet, ""))
            cmd.ExecuteNonQuery()

            myTrans.Commit()

            Return True
        Catch e As Exception
            Try
                myTrans.Rollback("MetasBIDetModificar")
            Catch ex As SqlException
                If myTrans.Connection IsNot Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            bd.Cerrar(cnn)

        End Try

    End Function

    ''' <summary>
    ''' Returns the CODTIPOGASTODET codes of one company and expense type, one code per row.
    ''' </summary>
    Public Function DsRecorrerCodigoDet(ByVal CodEmpresa As Long, ByVal CodTipoGasto As Long) As DataSet
        Dim cnn As New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir
        Dim da As New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter("SELECT CODTIPOGASTODET FROM TIPOGASTODET WHERE CODEMPRESA = " & CodEmpresa & " AND CODTIPOGASTO = " & CodTipoGasto & " ", cnn)
        Dim ds As New DataSet
        da.Fill(ds)
        bd.Cerrar(cnn)
        Return ds

    End Function

    ''' <summary>
    ''' RTRIM drops trailing padding from the number and the description, and ISNULL turns a missing
    ''' PREDETERMINADO into 0, so callers always receive a value.
    ''' </summary>
    Public Function DsRecorrerDescripcionDet(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet

        Dim cnn As New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        Dim da As New SqlClient.SqlDataAdapter

        sql = ""

        sql = " SELECT 
 RTRIM(NUMTIPOGASTODET) AS NUMTIPOGASTODET, RTRIM(DESTIPOGASTODET) AS DESTIPOGASTODET, ISNULL(PREDETERMINADO, 0) AS PREDETERMINADO 
 FROM TIPOGASTODET 
WHERE CODTIPOGASTODET = " & codigo_de_busqueda & " AND CODEMPRESA = " & codigo_empresa & " "
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        Dim ds As New DataSet
        da.Fill(ds)
        bd.Cerrar(cnn)
        Return ds

    End Function

    ''' <summary>
    ''' Reads one year's month rows for display. STR(x,18,0) rounds each amount to a whole number
    ''' padded to 18 characters, and LTRIM removes the padding, so 1234.6 comes back as "1235".
    ''' Ordering by CAST(MES AS NUMERIC) keeps month 10 after month 9 even if MES is stored as text.
    ''' </summary>
    Public Function DescripcionDet(ByVal Codigo_Anho As Integer, ByVal codcentro As Integer) As SqlClient.SqlDataReader
        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        sql = ""

        sql = " SELECT 
 MBI.CODANHO AS CODANHO, 
 MBI.MES AS MES, MBI.DESMES AS DESMES, 
  LTRIM(STR(MBI.VERDE,18,0)) AS VERDE, 
 LTRIM(STR(MBI.AMARILLO,18,0)) AS AMARILLO, LTRIM(STR(MBI.ROJO,18,0)) AS ROJO 
 FROM METARECAUDACION_BI MBI 
 WHERE MBI.CODANHO = " & Codigo_Anho & " ORDER BY CAST(MES AS NUMERIC)  "

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' The reader is returned open, and Cerrar is not called because reading needs the
            ' connection. The caller must close the reader, and closing it also closes cnn.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Loads one year's rows for one company into a DataTable through the class fields da and ds.
    ''' On failure the error is shown in a message box and the function returns Nothing, because
    ''' detalle is never assigned; the connection is closed either way.
    ''' </summary>
    Public Function DsRecorrerDetalle(ByVal codAnho As Long, ByVal codigo_empresa As Integer) As DataTable
        Dim cnn As New SqlClient.SqlConnection
        Dim detalle As DataTable
        Dim bd As New BD.ABD
        cnn = bd.Abrir

        sql = ""
        sql = " SELECT 
 CODANHO AS CODANHO, MES AS MES, DESMES AS DESMES, 
  VERDE AS VERDE, AMARILLO AS AMARILLO, ROJO AS ROJO
 FROM METARECAUDACION_BI 
 WHERE CODANHO = " & codAnho & " AND CODEMPRESA = " & codigo_empresa & " "

        Try
            da = New SqlClient.SqlDataAdapter(sql, cnn)
            ds = New DataSet
            da.Fill(ds)
            detalle = ds.Tables(0)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            bd.Cerrar(cnn)
        End Try
        Return detalle
    End Function

    ''' <summary>
    ''' Reports whether any row exists for the company and month, in any year. The CASE yields the
    ''' text 'True' or 'False', compared here as a string; if reading throws, the empty catch
    ''' swallows it and the function ends returning False, the Boolean default.
    ''' </summary>
    Public Function ExisteDetalleMeta(ByVal detalles As DataTable, ByVal mes As String, ByVal Codigo_Empresa As Long) As Boolean
        cnn = New SqlClient.SqlConnection
        Dim bd As New BD.ABD
        cnn = bd.Abrir
        cmd = cnn.CreateCommand
        sql = ""
        sql = " SELECT CASE 
 WHEN (SELECT COUNT(*) AS CANTIDAD FROM METARECAUDACION_BI WHERE CODEMPRESA =  " & Codigo_Empresa & " AND MES = @MES) <= 0  THEN 'False' 
 WHEN (SELECT COUNT(*) AS CANTIDAD FROM METARECAUDACION_BI WHERE CODEMPRESA =  " & Codigo_Empresa & " AND MES = @MES) > 0  THEN 'True' 
 END AS EXISTE "

        Try

            cmd.CommandText = sql
            ' mes must be numeric text. Otherwise CLng throws, and the exception reaches the
            ' caller because this outer Try has no Catch.
            cmd.Parameters.AddWithValue("@MES", CLng(mes))
            cmd.ExecuteNonQuery()
            dr = cmd.ExecuteReader
            Try
                dr.Read()
                If dr("Existe") = "True" Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception

            Finally
                dr.Close()
                bd.Cerrar(cnn)
            End Try
        Finally
            bd.Cerrar(cnn)
        End Try

    End Function

End Class
End Namespace
