' Creates, recalculates, edits and deletes rows of the Revaluo table for a company's fixed assets
' over a period given as fecini/fecfin strings. Insertar reads the assets through DrActivoFijo on
' a second connection. For each asset it takes its starting values from the latest earlier Revaluo
' row, or from the asset's cost when there is none, and inserts one row inside a transaction on
' the first connection. Insertar_nuevo does a whole-period recalculation in one server-side batch,
' while InsertarSaldoActivo writes one caller-supplied opening row marked ACCION 1. Most methods
' open their own connection through BD.ABD but keep it, the transaction, the command and the SQL
' text in shared fields, so one instance must not run two methods at the same time.
Imports System.Data.SqlClient
Imports BD.ABD


Public Class Revaluo
    ''' <summary>
    ''' Holds the SQL text of the last statement built; the outer handlers of Insertar and
    ''' Insertar_nuevo show it in the error box.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Supplies MaximoMas1, from which InsertarSaldoActivo and Insertar take their first
    ''' codrevaluo.
    ''' </summary>
    Dim sentFuncion As New Funcion.Funcion
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    ''' <summary>
    ''' Reassigned by every method that opens a connection and closed in that method's Finally, so
    ''' it refers only to the connection of the method that ran last.
    ''' </summary>
    Dim cnn As SqlConnection
    ''' <summary>
    ''' Used only by Insertar, to carry the asset reader separately from the connection that holds
    ''' the transaction.
    ''' </summary>
    Dim cnn2 As SqlConnection
    ''' <summary>
    ''' Shared by every method that writes; each starts a named transaction here and commits or
    ''' rolls back by that name.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim Sentfuncion2 As New Funcion.Cadenas
    ''' <summary>
    ''' In Insertar it starts at the value from MaximoMas1 and grows by one per inserted row.
    ''' </summary>
    Dim codrevaluo As Long
    Dim codactivo As Long
    ''' <summary>
    ''' Lines from here hold per-asset working values that Insertar rebuilds before each insert.
    ''' </summary>
    Dim moneori As Long
    Dim revaluoanterior As Decimal
    Dim depreciaacumulada As Decimal
    Dim cuotadepre As Decimal
    ''' <summary>
    ''' InsertarSaldoActivo reads the asset's currency and current coefficient through its
    ''' DsRecorrerDescripcion.
    ''' </summary>
    Dim sentActivo As New SentActivoFijo.ActivoFijo
    Dim strFecha As String
    Dim fecha As Date
    Dim b As Date

    ''' <summary>
    ''' Inserts one Revaluo row for a single asset, marked ACCION 1. The prior revaluation,
    ''' accumulated depreciation and depreciation quota come from the caller as text, and the
    ''' coefficient comes from the asset's record. Returns True after commit. Any failure shows the
    ''' message, rolls back the named transaction and returns False, including a failure to open the
    ''' connection, which the outer Catch turns into False.
    ''' </summary>
    Public Function InsertarSaldoActivo(ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codsucursal As Integer, ByVal fecini As String, ByVal fecfin As String, ByVal codmoneda As Integer, ByVal monedapre As Integer, ByVal deprecia As Boolean,
    ByVal Codigo_del_Activo As Long, ByVal Revaluo_Anterior As String, ByVal Depreciacion_Acumulada As String, ByVal Cuota_de_Depreciacion As String) As Boolean
        Dim DsRecorrerTotalActivo As DataSet
        Try
            ' creo el objeto command necesario para la transa
            cnn = New SqlConnection
            Dim cnnn As New BD.ABD
            cnn = cnnn.Abrir
            Dim cmd As SqlCommand
            cmd = cnn.CreateCommand()
            ' The key is fetched before BeginTransaction, so this read runs outside the
            ' transaction that later uses the key.
            codrevaluo = sentFuncion.MaximoMas1("codrevaluo", "Revaluo", cnn)
            ' abro la transa
            myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevaluoInsertarSaldo")
            cmd.Connection = cnn
            ' A command on a connection with a pending local transaction must have that
            ' transaction set, or ExecuteNonQuery throws.
            cmd.Transaction = myTrans
            Try
                ' If the asset is not found, Rows(0) throws. The Catch below then rolls back and
                ' returns False, and nothing is inserted.
                DsRecorrerTotalActivo = sentActivo.DsRecorrerDescripcion(Codigo_del_Activo, codempresa)
                Try
                    '   Insertar
                    ' cargo las varibles que voy a usar
                    codactivo = Codigo_del_Activo
                    moneori = DsRecorrerTotalActivo.Tables("Table").Rows(0).Item("CODMONEDA")
                    ' COHEFIACTUAL is written into the SQL text as a literal. Replace swaps a
                    ' comma decimal separator for a period so SQL Server reads it as a number, for
                    ' example 1,25 becomes 1.25.
                    Dim COHEFIACTUAL As Decimal = DsRecorrerTotalActivo.Tables("Table").Rows(0).Item("COHEFIACTUAL")
                    sql = ""
                    sql = "INSERT INTO  Revaluo(" & _
                    "codusuario, " & _
                    " codempresa, " & _
                    " codsucursal, " & _
                    " codrevaluo, " & _
                    " codmoneda, " & _
                        " codactivo, " & _
                    " ravaluoanterior, " & _
                    " depreciaacumulada, " & _
                    " cuotadepre, " & _
                    " coheficiente, " & _
                                " inicio, " & _
                         " fin, " & _
                         " fecgra," & _
                         " ACCION" & _
                         ")  VALUES(" & usugra & ", " & codempresa & ", " & codsucursal & ", " & codrevaluo & ", " & codmoneda & ", " & Codigo_del_Activo & ",@revaluoanterior,@depreciaacumulada,@cuotadepre, " & Replace(COHEFIACTUAL, ",", ".") & ",@fecini,@fecfin, GETDATE(), 1)"

                    cmd.CommandText = sql
                    ' The three amounts and both dates go in as string parameters, and SQL Server
                    ' converts them to the column types on insert.
                    cmd.Parameters.AddWithValue("@revaluoanterior", Revaluo_Anterior)
                    cmd.Parameters.AddWithValue("@depreciaacumulada", Depreciacion_Acumulada)
                    cmd.Parameters.AddWithValue("@cuotadepre", Cuota_de_Depreciacion)
                    cmd.Parameters.AddWithValue("@fecini", fecini)
                    cmd.Parameters.AddWithValue("@fecfin", fecfin)
                    cmd.ExecuteNonQuery()
                Finally

                End Try
                ' hasta aqui es un ciclo de insert
                ' se graba con commit
                myTrans.Commit()

                Return True
            Catch ex As Exception
                Try
                    ' The error message is shown before the rollback is attempted.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MARIO ROJAS")
                    ' The name matches the one given to BeginTransaction.
                    myTrans.Rollback("RevaluoInsertarSaldo")
                Catch exRollback As SqlException
                    ' If the rollback itself fails, both branches still end in False.
                    If Not myTrans.Connection Is Nothing Then
                        Return False
                    End If
                End Try

                Return False
            Finally
                ' Runs after the Return value is set, so the connection is closed on success and
                ' on failure.
                cnn.Close()
            End Try
        Catch ex As Exception
            Return False
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Recalculates the period for every asset DrActivoFijo returns, inserting one row per asset,
    ''' and commits all rows together. An exception anywhere leaves through the outer Catch, which
    ''' shows the SQL and the error and returns False. There is no explicit rollback, but closing a
    ''' SqlConnection rolls back its pending transaction, so a failed run leaves no rows.
    ''' </summary>
    Public Function Insertar(ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codsucursal As Integer, ByVal fecini As String, ByVal fecfin As String, ByVal codmoneda As Integer, ByVal monedapre As Integer, ByVal deprecia As Boolean) As Boolean
        Dim DsRecorrerTotalActivo As DataSet
        Try
            ' creo el objeto command necesario para la transa
            cnn = New SqlConnection
            Dim cnnn As New BD.ABD
            cnn = cnnn.Abrir
            Dim cnnnab As New BD.ABD
            cnn2 = cnnnab.Abrir


            Dim cmd As SqlCommand
            cmd = cnn.CreateCommand()
            ' First key of the run; later rows take consecutive values.
            codrevaluo = sentFuncion.MaximoMas1("codrevaluo", "Revaluo", cnn)

            b = Now
            ' The "s" pattern yields a sortable yyyy-MM-ddTHH:mm:ss text, which SQL Server reads
            ' the same way under any language setting. It becomes fecgra for every row of this
            ' run.
            strFecha = b.ToString("s")
            ' abro la transa
            myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevaluoInsertar")
            cmd.Connection = cnn
            cmd.Transaction = myTrans
            Try

                Dim drActivo As SqlDataReader
                ' cnn2 carries only this reader. Unless the connection string enables MARS, a
                ' SqlConnection allows one open reader at a time, and lookups and inserts run
                ' while drActivo is still open. That is why drActivo has a connection of its own,
                ' and the lookups and inserts run on cnn, inside the transaction.
                drActivo = DrActivoFijo(codempresa, fecini, fecfin, deprecia, cnn2)
                Try
                    While drActivo.Read
                        '   Insertar
                        ' cargo las varibles que voy a usar
                        codactivo = drActivo.Item("codactivo")

                        sql = ""
                        ' The subquery picks the greatest FIN before fecfin for this asset and
                        ' company, and the outer query returns the row with that FIN. If no
                        ' earlier row exists, the max is NULL, FIN = NULL matches nothing, and
                        ' Read below returns False.
                        sql = "SELECT codactivo, codempresa, inicio, fin, VALORREVALUO, DEPREACU, CUOTADEPRE, CODMONEDA, ISNULL(ACCION,0) AS ACCION, RAVALUOANTERIOR, DEPRECIAACUMULADA, NETO FROM Revaluo where FIN = (select max(cast(fin as datetime)) from revaluo where codactivo = " & codactivo & " and codempresa = " & codempresa & "  and fin < cast(@fecfin as datetime) )  AND CODACTIVO = " & codactivo & " AND CODEMPRESA = " & codempresa & " "
                        Dim drSentRevaluo As SqlDataReader
                        Try
                            ' esto es para traer datos
                            cmd = New SqlCommand(sql, cnn, myTrans)
                            cmd.Parameters.AddWithValue("@fecini", fecini)
                            cmd.Parameters.AddWithValue("@fecfin", fecfin)
                            ' creo el datareader
                            drSentRevaluo = cmd.ExecuteReader
                        Finally

                        End Try
                        ' Chooses the starting values. An earlier row with ACCION 0 or NULL
                        ' carries forward its NETO and DEPREACU. A row with any other ACCION, such
                        ' as the ACCION 1 rows from InsertarSaldoActivo, carries forward its
                        ' RAVALUOANTERIOR and DEPRECIAACUMULADA.
                        If drSentRevaluo.Read Then

                            moneori = drSentRevaluo.Item("codmoneda")
                            If drSentRevaluo.Item("ACCION") = 0 Then

                                If IsDBNull(drSentRevaluo.Item("NETO")) Then
                                    revaluoanterior = 0
                                Else
                                    revaluoanterior = drSentRevaluo.Item("neto")
                                End If

                                ' DEPREACU is used only when it is neither NULL nor zero;
                                ' otherwise DEPRECIAACUMULADA is taken. For example, NETO 800,
                                ' DEPREACU 0 and DEPRECIAACUMULADA 150 give revaluoanterior 800
                                ' and depreciaacumulada 150.
                                If IsDBNull(drSentRevaluo.Item("depreacu")) Then
                                    depreciaacumulada = drSentRevaluo.Item("DEPRECIAACUMULADA")
                                Else
                                    If drSentRevaluo.Item("depreacu") = 0 Then
                                        depreciaacumulada = drSentRevaluo.Item("DEPRECIAACUMULADA")
                                    Else
                                        depreciaacumulada = drSentRevaluo.Item("depreacu")
                                    End If

                                End If

                            Else

                                If IsDBNull(drSentRevaluo.Item("RAVALUOANTERIOR")) Then
                                    revaluoanterior = 0
                                Else
                                    revaluoanterior = drSentRevaluo.Item("RAVALUOANTERIOR")
                                End If


                                If IsDBNull(drSentRevaluo.Item("DEPRECIAACUMULADA")) Then
                                    depreciaacumulada = 0
                                Else
                                    depreciaacumulada = drSentRevaluo.Item("DEPRECIAACUMULADA")
                                End If

                            End If
                            cuotadepre = drSentRevaluo.Item("cuotadepre")
                        Else
                            ' With no earlier row, the asset starts from its COSTO with zero
                            ' accumulated depreciation and zero quota.
                            moneori = drActivo.Item("codmoneda")
                            revaluoanterior = drActivo.Item("costo")
                            depreciaacumulada = 0
                            cuotadepre = 0
                        End If
                        ' Must close before ExecuteNonQuery on cnn, because a connection without
                        ' MARS allows only one open reader.
                        drSentRevaluo.Close()

                        sql = ""
                        ' Amounts are written as quoted text with a comma replaced by a period, so
                        ' 1234,5 becomes '1234.5'. The row's currency is the codmoneda argument,
                        ' and its coefficient is the asset's COHEFIACTUAL.
                        sql = "INSERT INTO Revaluo(codusuario, codempresa, codsucursal, codrevaluo, codmoneda, codactivo, ravaluoanterior, depreciaacumulada, cuotadepre, coheficiente, inicio, fin, fecgra) " & _
                        " VALUES(" & usugra & "," & codempresa & "," & codsucursal & ", " & codrevaluo & ", " & codmoneda & ", " & drActivo.Item("codactivo") & "," & "'" & Funcion.Cadenas.Reemplazar(revaluoanterior, ",", ".") & "'," & "'" & Funcion.Cadenas.Reemplazar(depreciaacumulada, ",", ".") & "'," & "'" & Funcion.Cadenas.Reemplazar(cuotadepre, ",", ".") & "'," & "'" & Funcion.Cadenas.Reemplazar(drActivo.Item("cohefiactual"), ",", ".") & "'," & "@fecini," & "@fecfin,' " & strFecha & " '  )"

                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                        ' Keeps keys distinct within the run: if MaximoMas1 gave 41, the first
                        ' asset gets 41 and the second 42.
                        codrevaluo = codrevaluo + 1
                    End While
                Finally
                    ' The reader is closed in Finally, so it closes even when an insert fails. The
                    ' commit that follows runs only after every asset has been processed.
                    drActivo.Close()
                End Try
                ' hasta aqui es un ciclo de insert
                ' se graba con commit
                myTrans.Commit()

                Return True
            Finally
                ' Runs after Return True as well as on error, releasing both connections.
                cnn.Close()
                cnn2.Close()
            End Try
        Catch ex As Exception
            ' Shows the last SQL text with the error; sql may hold the lookup or the insert,
            ' whichever was built last.
            MsgBox(sql & vbCrLf & ex.Message & vbCrLf & ex.ToString)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Recalculates the company's period entirely in SQL Server through the batch below. Its
    ''' inserted rows take FECHA from fechaCompilacion, and their INICIO and FIN are day-first text
    ''' built from the period year. If the batch fails, the inner Catch shows the message and rolls
    ''' back. Control then falls to the end of the function, which yields False as the default
    ''' Boolean.
    ''' </summary>
    Public Function Insertar_nuevo(ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codsucursal As Integer, ByVal fecini As String, ByVal fecfin As String, ByVal codmoneda As Integer, ByVal monedapre As Integer, ByVal deprecia As Boolean, Optional fechaCompilacion As String = "01/01/2024") As Boolean
        Try
            ' creo el objeto command necesario para la transa
            cnn = New SqlConnection
            Dim cnnn As New BD.ABD
            cnn = cnnn.Abrir
            Dim cmd As SqlCommand
            cmd = cnn.CreateCommand()

            ' abro la transa
            myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevaluoInsertar")
            cmd.Connection = cnn
            cmd.Transaction = myTrans
            Try
                'Insertamos la data inicial para el primer periodo
                Try
                    sql = ""
                    ' One batch runs the whole recalculation with a server cursor. Cursor rows are
                    ' ordered by INICIAL, then CODACTIVO, so every first-period row (INICIAL 0) is
                    ' inserted before any later period is built. With fecini and fecfin in year Y,
                    ' the company's REVALUO rows whose INICIO and FIN fall in Y-1 become period Y,
                    ' and its assets acquired in Y get their initial period Y.
                    sql = " DECLARE @periodo INT; " & vbCrLf & _
                    " DECLARE @linea INT; " & vbCrLf & _
                    " DECLARE @TIPO INT; " & vbCrLf & _
                    " DECLARE @INICIAL INT " & vbCrLf & _
                    " DECLARE @COHEF DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @CODACTIVO INT " & vbCrLf & _
                    " DECLARE @CONTADOR INT " & vbCrLf & _
                    " DECLARE @COLUMNA10 DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @VALORREVALUO  DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @CUOTADEPRE  DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @CUOTADEPREAC  DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @DEPREACU  DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @NETO DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @MONTOEJER DECIMAL (18,5) " & vbCrLf & _
                    " DECLARE @FECHAINICIO DATE " & vbCrLf & _
                    " DECLARE @FECHAFIN DATE " & vbCrLf & _
                    " SET @COHEF=1 " & vbCrLf & _
                    " SET @TIPO=1; " & vbCrLf & _
                    " SET @FECHAINICIO =@fecini " & vbCrLf & _
                    " SET @FECHAFIN =@fecfin " & vbCrLf & _
                    " DECLARE revalCursor CURSOR FOR " & vbCrLf & _
                    "   SELECT " & vbCrLf & _
                    "     ROW_NUMBER() OVER (PARTITION BY A.CODACTIVO ORDER BY INICIO) AS LINEA, " & vbCrLf & _
                    "     A.CODACTIVO, " & vbCrLf & _
                    "     YEAR(INICIO)+1 AS PERIODO,  " & vbCrLf & _
                    " 	ISNULL((SELECT COHEFICIENTE FROM COHEFICIENTE_REVALUO CO WHERE CO.AÑO=YEAR(R.INICIO)+1),1)COHEFI, " & vbCrLf & _
                    " 	CASE WHEN YEAR(R.INICIO)+1 = YEAR(A.FECADQUISICION)THEN 0 ELSE 1 END INICIAL " & vbCrLf & _
                    "   FROM REVALUO R " & vbCrLf & _
                    "   INNER JOIN ACTIVOFIJO A ON A.CODACTIVO=R.CODACTIVO " & vbCrLf & _
                    "   WHERE  YEAR(R.INICIO) >= YEAR(@FECHAINICIO)-1 AND YEAR(R.FIN) <=YEAR(@FECHAFIN)-1 " & vbCrLf & _
                    "   AND YEAR(R.INICIO)> = YEAR(A.FECADQUISICION) AND A.CODEMPRESA = @codempresa " & vbCrLf & _
                    "   UNION ALL " & vbCrLf & _
                    "       SELECT " & vbCrLf & _
                    "     ROW_NUMBER() OVER (PARTITION BY A.CODACTIVO ORDER BY A.FECADQUISICION) AS LINEA, " & vbCrLf & _
                    "     A.CODACTIVO, " & vbCrLf & _
                    "     YEAR(A.FECADQUISICION) AS PERIODO, " & vbCrLf & _
                    " 	ISNULL((SELECT COHEFICIENTE FROM COHEFICIENTE_REVALUO CO WHERE CO.AÑO=YEAR(A.FECADQUISICION)),1)COHEFI, " & vbCrLf & _
                    " 	0 INICIAL " & vbCrLf & _
                    "   FROM  ACTIVOFIJO A  " & vbCrLf & _
                    "   WHERE  YEAR(A.FECADQUISICION) >= YEAR(@FECHAINICIO) AND YEAR(A.FECADQUISICION) <=YEAR(@FECHAFIN) AND A.CODEMPRESA = @codempresa " & vbCrLf & _
                    "   ORDER BY INICIAL,CODACTIVO " & vbCrLf & _
                    "  " & vbCrLf & _
                    " OPEN revalCursor " & vbCrLf & _
                    " FETCH NEXT FROM revalCursor " & vbCrLf & _
                    " INTO @linea,@codActivo, @periodo,@COHEF,@INICIAL " & vbCrLf & _
                    " WHILE @@FETCH_STATUS = 0 " & vbCrLf & _
                    " BEGIN  " & vbCrLf & _
                    "   	  IF  @INICIAL=0 " & vbCrLf & _
                    " 		 BEGIN " & vbCrLf & _
                    " 		  --PRINT 'Iniciando insert inicial para el período ' + CONVERT(VARCHAR(4), @periodo) + ' y CODACTIVO ' + CONVERT(VARCHAR(6), @codactivo); " & vbCrLf & _
                    " 			 INSERT INTO REVALUO " & vbCrLf & _
                    " 			 SELECT  " & vbCrLf & _
                    " 				(SELECT ISNULL((MAX(R2.CODREVALUO)),0)+1 FROM REVALUO R2 )CODREVALUO, " & vbCrLf & _
                    " 				R.CODACTIVO, " & usugra & " CODUSUARIO, " & codempresa & " CODEMPRESA, " & codmoneda & " CODMONEDA, " & vbCrLf & _
                    "               NULL CODASIENTO, " & codsucursal & " CODSUCURSAL, NULL CODASIDEP, " & vbCrLf & _
                    " 				ISNULL([2],0) AS REVALUOANTERIOR,0 DEPRECIAACUMULADA,[4] COHEFICIENTE,0 VALORREVALUO, " & vbCrLf & _
                    " 				0 MONTOEJERCICIO, 0 DIFERENCIA,0 CUOTADEPRE,0 DEPREACU, ISNULL([2],0) NETO, " & vbCrLf & _
                    " 				0 DEPREACUANTERIOR, @fechaCompilacion FECHA,GETDATE() FECGRA,   '01/01/'+''+CAST((@PERIODO) AS VARCHAR(4)) ,  '31/12/'+''+CAST((@PERIODO) AS VARCHAR(4)) , NULL ACCION " & vbCrLf & _
                    " 			FROM [dbo].[FN_REVALUO_INICIAL] (@CODACTIVO,@COHEF )  R " & vbCrLf & _
                    " 	 END " & vbCrLf & _
                    " 	 IF @INICIAL>0 " & vbCrLf & _
                    " 	  BEGIN " & vbCrLf & _
                    " 	  -- PRINT 'Iniciando insert para el período inicial n0' + CONVERT(VARCHAR(4), @periodo) + ' y CODACTIVO ' + CONVERT(VARCHAR(6), @codactivo); " & vbCrLf & _
                    " 	  INSERT INTO REVALUO " & vbCrLf & _
                    " 		SELECT  " & vbCrLf & _
                    " 			(SELECT ISNULL((MAX(R2.CODREVALUO)),0)+1 FROM REVALUO R2 )CODREVALUO, " & vbCrLf & _
                    " 				R.CODACTIVO, " & usugra & " CODUSUARIO, " & codempresa & " CODEMPRESA, " & codmoneda & " CODMONEDA, " & vbCrLf & _
                    "               NULL CODASIENTO, " & codsucursal & " CODSUCURSAL, NULL CODASIDEP, " & vbCrLf & _
                    " 			ISNULL([9_VNETOANTERIOR],0) AS REVALUOANTERIOR, " & vbCrLf & _
                    " 			ISNULL([12_DEPRECIAACUMULADA],0) DEPRECIAACUMULADA, " & vbCrLf & _
                    " 			ISNULL([4_COHEFICIENTE],0) COHEFICIENTE, " & vbCrLf & _
                    " 			0 VALORREVALUO, " & vbCrLf & _
                    " 			0 MONTOEJERCICIO,  " & vbCrLf & _
                    " 			0 DIFERENCIA,0 CUOTADEPRE,0 DEPREACU, 0 NETO, 0 DEPREACUANTERIOR, @fechaCompilacion FECHA,GETDATE() FECGRA,   INICIO,   FIN , NULL ACCION " & vbCrLf & _
                    " 		FROM [dbo].[FN_REVALUO_ANTERIOR] (@CODACTIVO,@COHEF,@PERIODO-1,@TIPO) R " & vbCrLf & _
                    " 		 " & vbCrLf & _
                    " 		 --PRINT 'Iniciando update para el período inicial n0' + CONVERT(VARCHAR(4), @periodo) + ' y CODACTIVO ' + CONVERT(VARCHAR(6), @codactivo); " & vbCrLf & _
                    "       SET @MONTOEJER = (SELECT ABS(MAX(ISNULL(([6_MONTOEJERCICIO]),0))) FROM [dbo].[FN_REVALUO_ANTERIOR] (@CODACTIVO,@COHEF,@PERIODO,@TIPO))  " & _
                    "		UPDATE REVALUO " & vbCrLf & _
                    " 					SET MONTOEJERCICIO =  @MONTOEJER " & vbCrLf & _
                    " 		WHERE YEAR(INICIO)=@PERIODO AND CODACTIVO=@CODACTIVO " & vbCrLf & _
                    "       UPDATE ACTIVOFIJO " & vbCrLf & _
                    "       SET VALORRESIDUAL = @MONTOEJER " & vbCrLf & _
                    "       WHERE CODACTIVO = @CODACTIVO " & vbCrLf & _
                    "  " & vbCrLf & _
                    " 		SELECT  " & vbCrLf & _
                    " 			@CODACTIVO = CODACTIVO, " & vbCrLf & _
                    " 			@VALORREVALUO =ISNULL([10_VALORREVALUO],0), " & vbCrLf & _
                    " 			@CUOTADEPRE = ISNULL([11_CUOTADEPRE],0), " & vbCrLf & _
                    " 			@CUOTADEPREAC = ISNULL([CUOTADEPRE],0), " & vbCrLf & _
                    " 			@DEPREACU= ISNULL(([12_DEPREACU]+[11_CUOTADEPRE]),0), " & vbCrLf & _
                    " 			@NETO= ISNULL([13_NETO],0) " & vbCrLf & _
                    "  " & vbCrLf & _
                    " 		FROM [dbo].[FN_REVALUO_ACTUAL] (@CODACTIVO,@COHEF,@PERIODO,@TIPO) F " & vbCrLf & _
                    " 	 --PRINT 'Iniciando actualización para el período no' + CONVERT(VARCHAR(4), @periodo) + ' y CODACTIVO ' + CONVERT(VARCHAR(6), @codactivo); " & vbCrLf & _
                    " 		UPDATE REVALUO " & vbCrLf & _
                    " 					SET  " & vbCrLf & _
                    " 					VALORREVALUO=@VALORREVALUO,  " & vbCrLf & _
                    " 					CUOTADEPRE=@CUOTADEPRE,  " & vbCrLf & _
                    " 					DEPREACU=@DEPREACU, " & vbCrLf & _
                    " 					NETO=@NETO " & vbCrLf & _
                    "  " & vbCrLf & _
                    " 		WHERE YEAR(INICIO)=@PERIODO AND CODACTIVO=@CODACTIVO " & vbCrLf & _
                    "  " & vbCrLf & _
                    " 		--IF @periodo<2020  " & vbCrLf & _
                    " 		-- PRINT 'No deberia ' + CONVERT(VARCHAR(4), @periodo) + ' y CODACTIVO ' + CONVERT(VARCHAR(6), @codactivo); " & vbCrLf & _
                    " 		--	BEGIN " & vbCrLf & _
                    " 		----UPDATE REVALUO  " & vbCrLf & _
                    " 		----			SET MONTOEJERCICIO =  VALORREVALUO-RAVALUOANTERIOR " & vbCrLf & _
                    " 		----WHERE YEAR(INICIO)=@PERIODO AND CODACTIVO=@CODACTIVO " & vbCrLf & _
                    " 		--END " & vbCrLf & _
                    " 	 END " & vbCrLf & _
                    "   FETCH NEXT FROM revalCursor " & vbCrLf & _
                    "   INTO @linea,@codActivo, @periodo,@COHEF,@INICIAL " & vbCrLf & _
                    " END " & vbCrLf & _
                    " CLOSE revalCursor " & vbCrLf & _
                    " DEALLOCATE revalCursor "

                    ' Each INSERT in the batch computes CODREVALUO as MAX+1 inside the same
                    ' transaction, one row at a time. Because the INSERTs give no column list, the
                    ' selected columns must match the table's column order. The creating user,
                    ' company, currency and branch are written into the text; @codempresa only
                    ' filters the cursor.
                    cmd.CommandText = sql
                    cmd.Parameters.AddWithValue("@fecini", fecini)
                    cmd.Parameters.AddWithValue("@fecfin", fecfin)
                    cmd.Parameters.AddWithValue("@fechaCompilacion", fechaCompilacion)
                    ' For a later period, the batch inserts the row from FN_REVALUO_ANTERIOR for
                    ' the year before. It then writes the period's MONTOEJERCICIO to the new row
                    ' and to ACTIVOFIJO.VALORRESIDUAL, and fills VALORREVALUO, CUOTADEPRE,
                    ' DEPREACU and NETO from FN_REVALUO_ACTUAL.
                    cmd.Parameters.AddWithValue("@codempresa", codempresa)
                    ' CommandTimeout is in seconds; this large value lets a long cursor run finish
                    ' instead of timing out at the default 30 seconds.
                    cmd.CommandTimeout = 999999999
                    cmd.ExecuteNonQuery()

                    ' se graba con commit
                    myTrans.Commit()

                    ' The Return sits inside the inner Try, so the outer Finally still closes the
                    ' connection.
                    Return True
                Catch ex As Exception
                    MsgBox(ex.Message)

                    myTrans.Rollback("RevaluoInsertar")
                End Try
            Finally
                ' Also closes after a rollback, before the function falls through to its default
                ' False.
                cnn.Close()
            End Try
        Catch ex As Exception
            MsgBox(sql & vbCrLf & ex.Message & vbCrLf & ex.ToString)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Deletes the company's calculated rows (ACCION 0 or NULL) whose INICIO and FIN equal the
    ''' given strings, plus the accounting entries they point to. Rows with ACCION 1 are kept.
    ''' Opening the connection and BeginTransaction are outside the Try, so failures there reach the
    ''' caller as exceptions instead of False.
    ''' </summary>
    Public Function Eliminar(ByVal codigo_empresa As Integer, ByVal fecini As String, ByVal fecfin As String) As Boolean
        cnn = New SqlConnection()
        Dim cnnn As New BD.ABD
        cnn = cnnn.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand()

        b = Now
        strFecha = b

        ' abro la transa
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevaluoEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
                sql = ""

                ' The two entry codes are read before the DELETE, because afterwards the rows
                ' holding them are gone. DETASIENTO lines are removed before their ASIENTOS
                ' header. Only the highest code of each kind is taken, so only one entry of each
                ' kind is removed.
                sql = " DECLARE @CODASI1 AS NUMERIC(25), @CODASI2 AS NUMERIC(25) " & _
                         " SET @CODASI1 = (SELECT ISNULL(MAX(CODASIENTO),0) FROM Revaluo WHERE INICIO = @fecini AND FIN = @fecfin and codempresa = " & codigo_empresa & "  AND (ACCION = 0 OR ACCION IS NULL)) " & _
                         " SET @CODASI2 = (SELECT ISNULL(MAX(CODASIDEP),0) FROM Revaluo WHERE INICIO = @fecini AND FIN = @fecfin and codempresa = " & codigo_empresa & "   AND (ACCION = 0 OR ACCION IS NULL)) " & _
                         "DELETE FROM Revaluo " & _
                        "WHERE INICIO = @fecini AND FIN = @fecfin and codempresa = " & codigo_empresa & "  AND (ACCION = 0 OR ACCION IS NULL) " & _
                        "DELETE FROM DETASIENTO WHERE CODASIENTO = @CODASI1 DELETE FROM ASIENTOS WHERE CODASIENTO = @CODASI1 " & _
                        "DELETE FROM DETASIENTO WHERE CODASIENTO = @CODASI2 DELETE FROM ASIENTOS WHERE CODASIENTO = @CODASI2 "

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@fecini", fecini)
            cmd.Parameters.AddWithValue("@fecfin", fecfin)
            cmd.ExecuteNonQuery()
            ' All deletions commit as one unit; any error rolls back every one.
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("RevaluoEliminar")
            Catch exRollback As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Overwrites valorrevaluo and depreacu on the rows matching this asset, company and exact
    ''' period. Values go into the text with a comma replaced by a period. If no row matches, it
    ''' still commits and returns True.
    ''' </summary>
    Public Function Modificar(ByVal usugra As Integer, ByVal codempresa As Integer, ByVal codsucursal As Integer, ByVal fecini As String, ByVal fecfin As String, ByVal codactivo As Long, ByVal valorrevaluo As Decimal, ByVal depreacu As Decimal) As Boolean
        cnn = New SqlConnection()
        Dim cnnn As New BD.ABD
        cnn = cnnn.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand()

        b = Now
        strFecha = b

        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevaluoModificar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            sql = "update revaluo set " & _
                    "valorrevaluo = " & Funcion.Cadenas.Reemplazar(valorrevaluo, ",", ".") & ", " & _
                    "depreacu =  " & Funcion.Cadenas.Reemplazar(depreacu, ",", ".") & _
                    " FROM REVALUO R " & _
                    "WHERE  R.INICIO = cast(@fecini as datetime) AND R.FIN = cast(@fecfin as datetime) AND R.CODACTIVO = " & codactivo & " AND R.CODEMPRESA = " & codempresa & "  "
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@fecini", fecini)
            cmd.Parameters.AddWithValue("@fecfin", fecfin)
            cmd.ExecuteNonQuery()
            ' Commits even when the UPDATE matched no rows; the affected-row count is not checked.
            myTrans.Commit()

            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("RevaluoModificar")
            Catch exRollback As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Returns an open reader on the connection the caller supplies and does not close it, so the
    ''' caller owns the reader and must close it before issuing other commands on that connection.
    ''' The query lists the company's assets acquired on or before fecfin. It goes through the
    ''' shared cmd and dr fields.
    ''' </summary>
    Public Function DrActivoFijo(ByVal codigo_empresa As Long, ByVal fecini As String, ByVal fecfin As String, ByVal deprecia As Boolean,
    ByVal numcnn As SqlConnection) As SqlDataReader
        sql = ""
        ' The dates are copied into char(10) variables, so only their first ten characters are
        ' used before each cast to datetime.
        sql = "declare @fecini character(10), @fecfin character(10) " & _
                " set @fecini = @pfecini" & _
                " set @fecfin = @pfecfin" & _
                " select " & _
                "A.CODUSUARIO," & _
                " A.CODEMPRESA, " & _
                "isnull(A.codActivo, 0) as codActivo," & _
                " isnull(A.cuentaactivo, 0) as cuentaactivo," & _
                " isnull(A.cuentadeprecia, 0) as cuentadeprecia," & _
                " A.FECADQUISICION, " & _
                "A.COSTO, " & _
                " A.COHEFIACTUAL," & _
                " A.FECGRA, " & _
                "A.CODMONEDA" & _
                " FROM ActivoFijo A" & _
                " WHERE A.CODEMPRESA = " & codigo_empresa & _
                " AND A.FECADQUISICION <= cast(@fecfin as datetime) "
        ' Without deprecia, assets acquired on or after fecini are left out, so only assets owned
        ' before the period start are listed.
        If deprecia = False Then
            sql = sql & " AND a.fecadquisicion < cast(@fecini as datetime)"
        End If

        Try
            ' creo el comando que trae los datos
            cmd = New SqlCommand(sql, numcnn)
            cmd.Parameters.AddWithValue("@pfecini", fecini)
            cmd.Parameters.AddWithValue("@pfecfin", fecfin)
            ' creo el datareader
            dr = cmd.ExecuteReader
            Return dr
        Finally
        End Try
    End Function

    ' quiero un dataset de aglunas activos fijos
    Public Function DsRecorrerRevaluo(ByVal codigo_empresa As Long) As DataSet
        ' Lists the company's asset codes that have an ACCION 1 row or have no Revaluo row at all.
        ' The adapter fills a new DataSet kept in the shared ds field.
        cnn = New SqlConnection
        Dim cnnn As New BD.ABD
        cnn = cnnn.Abrir
        da = New SqlDataAdapter
        sql = ""
        sql = " select CODACTIVO from activofijo " & _
                " where codempresa = " & codigo_empresa & _
                " and  " & _
                "(codactivo in (select r.codactivo from revaluo r where r.accion = 1 and r.codactivo = codactivo) or " & _
                " codactivo not in (select r.codactivo from revaluo r)) "

        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds
    End Function
    'Busqueda de la descripcion de un activo fijo
    Public Function DsRecorrerRevaluoDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        ' Returns one asset's number and description together with the amounts and FIN year of its
        ' ACCION 1 row, using 0 for each when there is no such row. The scalar subqueries require
        ' at most one ACCION 1 row per asset; with more, SQL Server raises an error.
        cnn = New SqlConnection
        Dim cnnn As New BD.ABD
        cnn = cnnn.Abrir()
        da = New SqlDataAdapter
        sql = ""
        sql = " /*Busqueda de la descripcion de un activo fijo*/ " & _
                " select a.CODACTIVO," & _
            " RTRIM(a.NUMACTIVO) AS NUMACTIVO," & _
            " RTRIM(a.DESACTIVO) AS DESACTIVO," & _
            " ISNULL((SELECT K.RAVALUOANTERIOR FROM REVALUO K WHERE K.CODACTIVO = a.CODACTIVO  and k.accion = 1), 0) AS REVALUOANTERIOR," & _
            " ISNULL((SELECT K.DEPRECIAACUMULADA FROM REVALUO K WHERE K.CODACTIVO = a.CODACTIVO  and k.accion = 1), 0) AS DEPRECIAACUMULADA," & _
            " ISNULL((SELECT K.CUOTADEPRE FROM REVALUO K WHERE K.CODACTIVO = a.CODACTIVO  and k.accion = 1), 0) AS CUOTADEPRE," & _
            " ISNULL(YEAR(CAST((SELECT K.FIN FROM REVALUO K WHERE K.CODACTIVO = A.CODACTIVO " & _
            " and k.accion = 1) AS DATETIME)),0) AS ANO " & _
            " from activofijo a " & _
                " where a.codempresa = " & codigo_empresa & " and a.codactivo = " & codigo_de_busqueda & _
                " and (a.codactivo in (select r.codactivo from revaluo r where r.accion = 1 and r.codactivo = a.codactivo) or  " & _
                " codactivo not in (select r.codactivo from revaluo r)) "

        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds
    End Function

    ''' <summary>
    ''' Deletes one asset's ACCION 1 rows for a company, such as the rows InsertarSaldoActivo
    ''' writes. The key is trimmed and passed as a parameter, and SQL Server converts it when
    ''' comparing with codActivo. This overload differs from the period-based Eliminar only by its
    ''' parameter types.
    ''' </summary>
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String, ByVal codigo_empresa As Integer) As Boolean
        cnn = New SqlConnection()
        Dim cnnn As New BD.ABD
        cnn = cnnn.Abrir
        Dim cmd As SqlCommand = cnn.CreateCommand()
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "RevalúoEliminar")
        cmd.Connection = cnn
        cmd.Transaction = myTrans
        Try
            sql = ""
            sql = "DELETE FROM REVALUO WHERE codActivo = " & _
                        "@codactivo and  codempresa = " & codigo_empresa & " AND ACCION = 1"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@codactivo", valor_de_la_clave_primaria.Trim)
            cmd.ExecuteNonQuery()
            ' Commits even if no row matched, so True does not mean a row was deleted.
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("RevalúoEliminar")
            Catch exRollback As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Return False
                End If
            End Try
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

End Class
