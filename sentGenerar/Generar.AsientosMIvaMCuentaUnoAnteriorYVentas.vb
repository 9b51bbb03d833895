Imports BD
Imports Funcion
Imports SentLibroVentas
Imports SentLibroCompra
Imports SentAsientos
Imports System.Data.SqlClient


Partial Public Class Generar



    ''' <summary>
    ''' Turns a company's purchase records that have no entry yet into accounting entries. It reads
    ''' every qualifying detail line and tax line in one query. Rows that share NUMCOMPRA and
    ''' CODCOMPROBANTE become one SQL batch: an ASIENTOS header, an UPDATE linking CONCOMPRAS to it,
    ''' and one DETASIENTO line per row. Each batch is sent to Actualizar when the next voucher
    ''' starts, and the last one is sent after the loop. The returned array holds, in elements 0 and
    ''' 1, the first and last entry codes read from the last batch.
    ''' </summary>
    Function GenerarAsientosLibroComprasMIvaMCuentaUno_ANTERIOR(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal Codigo_Centro_De_Costos As Long, ByVal candecimal As Integer, ByVal condiciones As String) As String()
        Dim factura As Long
        Dim cReader As BD.ABD
        Dim conexion As New SqlConnection
        Dim cmd As SqlCommand
        Dim centro As Integer
        Dim esiva As Integer
        Dim registroIva As Integer
        Dim filasIva As Integer
        Dim fecha As String
        Dim actual As Integer
        Dim num As Decimal
        Dim salir As Boolean
        Dim newasiento As Long
        Dim fechaactual As Date
        Dim totalregistros As Integer
        ' Four elements are allocated, but each call to Actualizar replaces the whole array with
        ' its own result, in which only elements 0 and 1 carry values.
        Dim sTemp() As String = New String(3) {}
        Dim sqlGeneral As String = ""
        Dim linea As String = ""
        Dim numinterno As Integer
        Dim importe As String
        Dim cotizacion1 As String
        Dim cotizacion2 As String
        Dim Haber As String
        Dim Debe As String
        ' Stays True until the first voucher is reached. This keeps the first group change from
        ' flushing a batch before one exists, and lets the starting entry code be captured only
        ' once.
        Dim conaux As Boolean = True
        cReader = New BD.ABD
        conexion = cReader.Abrir

        ' The first branch gives detail lines, with account, amount (exempt plus net taxed) and
        ' debit/credit flag taken from CONCOMPRASDETALLE. The second gives one line per MAGICIVA
        ' tax row, posted to the IVA row's CUENTAHABER with TIPOMOVIMIENTO fixed at 0. Both
        ' branches keep only records with no CODASIENTO and no CODIVA. Both splice in condiciones
        ' as raw text, so it must be empty or start with AND. Sorting by NUMCOMPRA and
        ' CODCOMPROBANTE keeps each voucher's rows adjacent, and the grouping loop below relies on
        ' that.
        sqlGeneral = "DECLARE @CODEMPRESA NUMERIC(18) " & vbCrLf & _
                    "SET @CODEMPRESA =" & EmpCodigo & " " & vbCrLf & _
                    "SELECT C.CODCONCOMPRA AS CODCONCOMPRA, C.NUMCOMPRA AS NUMCOMPRA, C.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                    "C.CODMONEDA AS CODMONEDA, C.CODSUCURSAL AS CODSUCURSAL, C.CODCENTRO AS CODCENTRO, " & vbCrLf & _
                    "CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                    "C.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                    "C.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                    "CD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                    "ISNULL(CD.IMPORTEEXENTO,0) + ISNULL(CD.IMPORTENETOGRAVADO,0) AS IMPORTE , " & vbCrLf & _
                    "ISNULL(CD.TIPOMOVIMIENTO,0) AS TIPOMOVIMIENTO, " & vbCrLf & _
                    "SUBSTRING(ISNULL(RTRIM(CD.COMENTARIO),''),1,80) AS COMENTARIO, " & vbCrLf & _
                    "0 AS ORDEN " & vbCrLf & _
                    "FROM CONCOMPRAS C, CONCOMPRASDETALLE CD " & vbCrLf & _
                    "WHERE C.CODCONCOMPRA = CD.CODCONCOMPRA " & vbCrLf & _
                    "AND C.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                    "AND C.ACCION <> 2 AND C.ACCION <> 1  " & vbCrLf & _
                    "AND C.CODASIENTO IS NULL AND C.CODIVA IS NULL  " & vbCrLf & _
                    condiciones & " " & vbCrLf & _
                    " UNION ALL " & vbCrLf & _
                    "SELECT C.CODCONCOMPRA AS CODCONCOMPRA, C.NUMCOMPRA  AS NUMCOMPRA, C.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                    "C.CODMONEDA AS CODMONEDA, C.CODSUCURSAL AS CODSUCURSAL, C.CODCENTRO AS CODCENTRO, " & vbCrLf & _
                    "CONVERT(VARCHAR(10),C.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                    "C.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                    "C.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                    "ISNULL(I.CUENTAHABER,0) AS CODPLANCUENTA, " & vbCrLf & _
                    "ISNULL(M.IMPUESTO,0) + 0 AS IMPORTE, " & vbCrLf & _
                    "0 AS TIPOMOVIMIENTO, " & vbCrLf & _
                    "SUBSTRING(ISNULL((SELECT MAX(CDT.COMENTARIO) AS COMENTARIO FROM CONCOMPRASDETALLE CDT WHERE CDT.CODCONCOMPRA = C.CODCONCOMPRA),''),1,80) AS COMENTARIO, " & vbCrLf & _
                    "1 AS ORDEN " & vbCrLf & _
                    "FROM CONCOMPRAS C, IVA I , MAGICIVA M " & vbCrLf & _
                    "WHERE C.CODCONCOMPRA = M.CODCONCOMPRA  " & vbCrLf & _
                    "AND I.CODIVA = M.CODIVA " & vbCrLf & _
                    "AND C.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                    "AND C.ACCION <> 2 AND C.ACCION <> 1  " & vbCrLf & _
                    "AND C.CODASIENTO IS NULL AND C.CODIVA IS NULL  " & vbCrLf & _
                    " " & condiciones & " " & vbCrLf & _
                    "ORDER BY C.NUMCOMPRA, C.CODCOMPROBANTE "

        Try


            cmd = New SqlCommand(sqlGeneral, conexion)
            ' CommandTimeout is in seconds, so this value lets the read run for as long as it
            ' needs.
            cmd.CommandTimeout = 60000000

            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader

            Try
                While dr.Read
                    ' A new voucher starts when the trimmed NUMCOMPRA text or the CODCOMPROBANTE
                    ' changes. The first row always starts one unless its NUMCOMPRA is blank and
                    ' its CODCOMPROBANTE is 0, because linea starts as "" and factura as 0.
                    If (linea.Trim() <> CStr(dr.Item("NUMCOMPRA")).Trim()) Or (factura <> dr("CODCOMPROBANTE")) Then
                        linea = CStr(dr.Item("NUMCOMPRA")).Trim()
                        factura = dr("CODCOMPROBANTE")
                        cotizacion1 = dr.Item("COTIZACION1")
                        cotizacion2 = dr.Item("COTIZACION2")
                        ' The rate's text loses its "." group marks and then has its "," turned
                        ' into ".", which yields an SQL decimal literal. For example, "1.234,56"
                        ' becomes "1234.56". This gives the right number only when the text uses a
                        ' comma as the decimal separator.
                        cotizacion1 = cotizacion1.Replace(".", "")
                        cotizacion1 = cotizacion1.Replace(",", ".")
                        cotizacion2 = cotizacion2.Replace(".", "")
                        cotizacion2 = cotizacion2.Replace(",", ".")
                        ' Before the new voucher is built, the previous voucher's batch gets the
                        ' closing select and runs through Actualizar in its own transaction. sTemp
                        ' is overwritten by each call.
                        If conaux = False Then

                            sqlGeneral = sqlGeneral + " select @codini as codigoIni, @coda as codigoFin "
                            sTemp = Me.Actualizar(sqlGeneral)

                        End If

                        If conaux = True Then
                            ' Taken once from the current MAX(CODASIENTO) + 1. It matches the
                            ' @CODA of the first batch only if ASIENTOS receives no other rows
                            ' between this read and that batch running.
                            newasiento = sentFuncion.Maximo("CODASIENTO", "ASIENTOS") + 1
                            asientoinicio = newasiento
                            conaux = False
                        End If

                        ' Starts a fresh batch and restarts the line counter, so each entry's
                        ' CODDETASIENTO values run 1, 2, 3 and so on.
                        sqlGeneral = ""

                        numinterno = 0

                        ' Every batch selects @CODINI, the code of the first entry of the run, with its
                        ' own @CODA, so the last one read gives the first and the last code.
                        sqlGeneral = " DECLARE @INICIO CHAR(30), @FIN CHAR(20), @EMP NUMERIC(9), @NUEVO AS NUMERIC(9), @CODA AS NUMERIC(18), @CODINI AS NUMERIC(18)  " & vbCrLf & _
                                     " SET @EMP    = " & EmpCodigo & " " & vbCrLf & _
                                     " SET @CODA   = (SELECT ISNULL(MAX(CODASIENTO),0) + 1 FROM ASIENTOS) " & vbCrLf & _
                                     " SET @CODINI = " & asientoinicio & " " & vbCrLf & _
                                     " SET @INICIO = (SELECT PA.INICIO FROM CONPARAMETRO PA WHERE CODEMPRESA = @EMP)   " & vbCrLf & _
                                     " SET @FIN    = (SELECT PA.FIN FROM CONPARAMETRO PA WHERE CODEMPRESA = @EMP)  " & vbTab & "  " & vbCrLf & _
                                     " SET @NUEVO  = (SELECT ISNULL(MAX(NUMASIENTO),0) AS MAXIMO FROM ASIENTOS " & vbCrLf & _
                                     "WHERE CODEMPRESA = @EMP AND FECHAASIENTO BETWEEN @INICIO AND @FIN) " & vbCrLf


                        ' @NUEVO is the company's highest NUMASIENTO inside the CONPARAMETRO
                        ' INICIO–FIN range, so the entry number continues that sequence. @CODA is
                        ' the next code across all of ASIENTOS. The centre comes from the purchase
                        ' row, and the date is sent as CONVERT style 103 text.
                        sqlGeneral = sqlGeneral & _
                                               " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, " & vbCrLf & _
                                               "CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, " & vbCrLf & _
                                                "MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & vbCrLf & _
                                               "VALUES ( @CODA, " & (dr("CODMONEDA")) & ", " & (UsuCodigo) & ", " & _
                                                         vbCrLf & "" & (dr("CODCENTRO")) & ", " & (dr("CODSUCURSAL")) & ", @NUEVO + 1, " & vbCrLf & _
                                                            "" & (EmpCodigo) & ", '" & (dr("FECHACOMPROBANTE")) & "', " & (cotizacion1) & "," & (cotizacion2) & ",0,1,0,GETDATE(),0)" & vbCrLf

                        ' Setting CODASIENTO is what makes the query's CODASIENTO IS NULL filter
                        ' skip this record on later runs.
                        sqlGeneral = sqlGeneral & "UPDATE CONCOMPRAS SET CODASIENTO =  @CODA WHERE CODCONCOMPRA =" & (dr("CODCONCOMPRA")) & " " & vbCrLf

                    End If

                    ' Counts every row of the current voucher, both detail lines and tax lines,
                    ' and numbers its DETASIENTO line.
                    numinterno = numinterno + 1

                    ' The amount goes through the same "."/"," swap as the rates, so "1.500,00" is
                    ' written as 1500.00.
                    importe = dr.Item("IMPORTE")

                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")

                    ' A flag of 0 puts the amount in the debit column IMPORTED, and 1 puts it in
                    ' the credit column IMPORTEH. Any other value keeps the Debe and Haber left by
                    ' the previous row, because neither is reset.
                    If (dr("TIPOMOVIMIENTO") = 0) Then
                        Debe = importe
                        Haber = 0
                    ElseIf (dr("TIPOMOVIMIENTO") = 1) Then
                        Haber = importe
                        Debe = 0
                    End If
                    'Esto se pone en una variable sqlGeneral

                    sqlGeneral = sqlGeneral & "INSERT INTO DETASIENTO(CODDETASIENTO,CODASIENTO,CODPLANCUENTA,COMENTARIO,IMPORTED,IMPORTEH,ELIMINADO) " & vbCrLf & _
                                 "VALUES(" & (numinterno) & ", @CODA," & (dr("CODPLANCUENTA")) & ",'" & Replace(CStr(dr("COMENTARIO")), "'", "''") & "'," & vbCrLf & _
                                 "" & (Debe) & "," & (Haber) & ",0) "


                End While
                ' The loop flushes a batch only when the next voucher begins, so the last
                ' voucher's batch is sent here.
                If sqlGeneral <> "" Then

                    sqlGeneral = sqlGeneral + " select @codini as codigoIni, @coda as codigoFin "
                    sTemp = Me.Actualizar(sqlGeneral)

                End If


            Catch exp As Exception

                ' The error text is shown to the user, elements 1 and 2 are set to -1, and the
                ' array is returned at once. Vouchers whose batches already committed stay posted.
                MsgBox(exp.ToString)

                sTemp(1) = -1
                sTemp(2) = -1
                Return sTemp

            Finally
                ' These always run. Actualizar opens its own connections, so closing this reader
                ' and connection has no effect on batches already committed.
                dr.Close()
                conexion.Close()
            End Try




        Finally


        End Try

        ' The result is the array from the last Actualizar call, or the untouched initial array if
        ' no batch ran.
        Return sTemp

    End Function


    ''' <summary>
    ''' Runs sql as a single non-query command inside a ReadCommitted transaction on a new
    ''' connection. It returns True after commit, and False after any exception, in which case it
    ''' tries to roll back by the transaction's name. The connection is closed in every case.
    ''' </summary>
    Function InsertarAsientos(ByVal sql As String) As Boolean


        Dim cReader As New BD.ABD
        Dim cnn As New SqlConnection
        cnn = cReader.Abrir
        Dim cmd As New SqlCommand
        ' The name given here is the one Rollback uses below.
        Dim sqlTran As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarAsientos")

        cmd.Connection = cnn
        cmd.Transaction = sqlTran


        Try

            ' The timeout is 300 seconds.
            cmd.CommandTimeout = 300
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            sqlTran.Commit()

            Return True

        Catch ex As Exception

            Try

                sqlTran.Rollback("InsertarAsientos")

            Catch ex2 As SqlException

                ' Whether or not the rollback itself fails, the caller gets False.
                If Not sqlTran.Connection Is Nothing Then
                    Return False
                End If

            End Try
            Return False

        Finally
            ' The connection is closed first and then handed to the BD layer's Cerrar.
            cnn.Close()
            cReader.Cerrar(cnn)

        End Try


    End Function


    ''' <summary>
    ''' Runs a whole generated batch in one ReadCommitted transaction. It walks every result set and
    ''' keeps the first row's two columns, so a later result set with a row replaces what an earlier
    ''' one gave. On any error it rolls back and returns "-1" in both elements.
    ''' </summary>
    Public Function Actualizar(ByVal sqlGeneral As String) As String()


        Dim cReader As New BD.ABD
        Dim cnn As New SqlConnection
        cnn = cReader.Abrir
        Dim cmd As New SqlCommand
        Dim sqlTran As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "Actualizar")

        ' Only elements 0 and 1 are filled. The generators read these as the first and last entry
        ' codes.
        Dim sTemp() As String = New String(3) {}

        cmd.Connection = cnn
        cmd.Transaction = sqlTran

        Try

            cmd.CommandText = sqlGeneral
            ' The timeout is in seconds and set very high, because one batch can hold many
            ' inserts.
            cmd.CommandTimeout = 600000000
            ' The batch ends with "select @codini, @coda": the last row read gives the codes.
            Dim lector As SqlDataReader = cmd.ExecuteReader()
            ' The Do…Loop While reads the current result set before NextResult moves on, so the
            ' first result set is never skipped.
            Do
                If lector.Read() Then sTemp(0) = lector(0).ToString : sTemp(1) = lector(1).ToString
            Loop While lector.NextResult()
            lector.Close()
            ' The reader has to be closed before Commit, because the connection cannot run another
            ' command while a reader is open on it.
            sqlTran.Commit()

            Return sTemp

        Catch ex As Exception

            ' Every failure is shown to the user before the rollback, so nothing from the batch is
            ' kept.
            MsgBox(ex.ToString)

            Try

                sqlTran.Rollback("Actualizar")

            Catch ex2 As SqlException

                If Not sqlTran.Connection Is Nothing Then
                    sTemp(0) = -1
                    sTemp(1) = -1

                End If


            End Try

            ' Both codes become "-1" whether or not the rollback succeeded.
            sTemp(0) = -1
            sTemp(1) = -1


            Return sTemp
        Finally

            ' This runs on success too, after Commit, so the connection never stays open.
            cnn.Close()
            cReader.Cerrar(cnn)

            If dr IsNot Nothing Then dr.Close()
        End Try

    End Function


    ''' <summary>
    ''' Builds sales entries the same way the purchase generator builds purchase entries. It differs
    ''' in several ways. Only sales dated inside the company's CONPARAMETRO period are read, and
    ''' cancelled ones (ANULADO &lt;&gt; 0) are excluded. Tax lines go to CUENTADEBE as credits
    ''' (TIPOMOVIMIENTO 1). The header's centre is the Codigo_Centro_De_Costos argument. Each
    ''' voucher's batch is still run through Actualizar, and the codes from the last batch are
    ''' returned.
    ''' </summary>
    Function GenerarAsientosLibroVentasMIvaMCuentaUno(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal SucCodigo As Long, ByVal Codigo_Centro_De_Costos As Long, ByVal candecimal As Integer, ByVal condiciones As String) As String()
        Dim factura As Long
        Dim cReader As BD.ABD
        Dim conexion As New SqlConnection
        Dim cmd As SqlCommand
        Dim centro As Integer
        Dim esiva As Integer
        Dim registroIva As Integer
        Dim filasIva As Integer
        Dim fecha As String
        Dim actual As Integer
        Dim num As Decimal
        Dim salir As Boolean
        Dim newasiento As Long
        Dim asientoinicio As Long
        Dim fechaactual As Date
        Dim totalregistros As Integer
        Dim sTemp() As String = New String(3) {}
        Dim sqlGeneral As String = ""
        Dim linea As String = ""
        Dim numinterno As Integer
        Dim importe As String
        Dim cotizacion1 As String
        Dim cotizacion2 As String
        Dim Haber As String
        Dim Debe As String
        Dim conaux As Boolean = True
        cReader = New BD.ABD
        conexion = cReader.Abrir

        sqlGeneral = ""

        ' @FECHAINICIO and @FECHAFIN hold the company's period, and the BETWEEN filter uses them
        ' in both branches. The IN subquery keeps only sales that have at least one detail row.
        ' Tax lines get CONLINEA 99, so after sorting by NUMVENTA and CONLINEA they come after any
        ' detail line numbered below 99.
        sqlGeneral = "DECLARE @CODEMPRESA NUMERIC(18), @FECHAINICIO DATETIME, @FECHAFIN DATETIME " & vbCrLf & _
                     " SET @CODEMPRESA =" & EmpCodigo & " " & vbCrLf & _
                      " SET @FECHAINICIO = (SELECT INICIO FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                     " SET @FECHAFIN = (SELECT FIN FROM CONPARAMETRO WHERE CODEMPRESA = @CODEMPRESA) " & vbCrLf & _
                    "SELECT V.CODCONVENTAS AS CODCONVENTAS, V.NUMVENTA AS NUMVENTA, V.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                    "V.CODMONEDA AS CODMONEDA, V.CODCENTRO AS CODCENTRO, V.CODSUCURSAL AS CODSUCURSAL, " & vbCrLf & _
                    "CONVERT(VARCHAR(10),V.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                    "V.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                    "V.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                    "VD.CODPLANCUENTA AS CODPLANCUENTA, " & vbCrLf & _
                    "ISNULL(VD.IMPORTEEXENTO,0) + ISNULL(VD.IMPORTENETOGRAVADO,0) AS IMPORTE , " & vbCrLf & _
                    "ISNULL(VD.TIPOMOVIMIENTO,0) AS TIPOMOVIMIENTO, " & vbCrLf & _
                    "SUBSTRING(ISNULL(RTRIM(VD.COMENTARIO),''),1,80) AS COMENTARIO, " & vbCrLf & _
                    "0 AS ORDEN, VD.CONLINEA AS CONLINEA " & vbCrLf & _
                    "FROM CONVENTAS V, CONVENTASDETALLE VD, SUCURSAL S " & vbCrLf & _
                    "WHERE V.CODCONVENTAS = VD.CODCONVENTAS " & vbCrLf & _
                    "AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                    "AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                     "AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                     " AND V.FECCOMPROBANTE BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf & _
                    "AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL  " & vbCrLf & _
                    "AND V.CODCONVENTAS IN(SELECT CVD.CODCONVENTAS FROM CONVENTASDETALLE CVD WHERE CVD.CODCONVENTAS =  V.CODCONVENTAS) " & _
                    "" & condiciones & " " & vbCrLf & _
                    "UNION ALL " & vbCrLf & _
                    "SELECT V.CODCONVENTAS AS CODCONVENTAS, V.NUMVENTA  AS NUMVENTA, V.CODCOMPROBANTE AS CODCOMPROBANTE, " & vbCrLf & _
                    "V.CODMONEDA AS CODMONEDA, V.CODCENTRO AS CODCENTRO, V.CODSUCURSAL AS CODSUCURSAL, " & vbCrLf & _
                    "CONVERT(VARCHAR(10),V.FECCOMPROBANTE,103) AS FECHACOMPROBANTE, " & vbCrLf & _
                    "V.COTIZACION1 AS COTIZACION1, " & vbCrLf & _
                    "V.COTIZACION2 AS COTIZACION2, " & vbCrLf & _
                    "ISNULL(I.CUENTADEBE,0) AS CODPLANCUENTA, " & vbCrLf & _
                    "ISNULL(M.IMPUESTO,0) + 0 AS IMPORTE, " & vbCrLf & _
                    "1 AS TIPOMOVIMIENTO, " & vbCrLf & _
                    "SUBSTRING(ISNULL((SELECT MAX(VDT.COMENTARIO) AS COMENTARIO FROM CONVENTASDETALLE VDT WHERE VDT.CODCONVENTAS = V.CODCONVENTAS),''),1,80) AS COMENTARIO, " & vbCrLf & _
                    "1 AS ORDEN, 99 AS CONLINEA " & vbCrLf & _
                    "FROM CONVENTAS V, IVA I , MAGICIVA M, SUCURSAL S " & vbCrLf & _
                    "WHERE V.CODCONVENTAS = M.CODCONVENTAS  " & vbCrLf & _
                    "AND V.CODSUCURSAL = S.CODSUCURSAL " & vbCrLf & _
                    "AND I.CODIVA = M.CODIVA " & vbCrLf & _
                    "AND V.CODEMPRESA = @CODEMPRESA " & vbCrLf & _
                     "AND V.ACCION <> 2 AND V.ACCION <> 1  AND V.ANULADO = 0 " & vbCrLf & _
                     " AND V.FECCOMPROBANTE BETWEEN @FECHAINICIO AND @FECHAFIN " & vbCrLf & _
                    "AND V.CODASIENTO IS NULL AND V.CODIVA IS NULL  " & vbCrLf & _
                    "AND V.CODCONVENTAS IN(SELECT CVD.CODCONVENTAS FROM CONVENTASDETALLE CVD WHERE CVD.CODCONVENTAS =  V.CODCONVENTAS) " & _
                    "" & condiciones & " " & vbCrLf & _
                    "ORDER BY NUMVENTA, CONLINEA "

        Try

            cmd = New SqlCommand(sqlGeneral, conexion)
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader

            Try
                While dr.Read
                    ' Same grouping rule as for purchases, keyed on the trimmed NUMVENTA and
                    ' CODCOMPROBANTE. The first row starts a voucher unless NUMVENTA is blank and
                    ' CODCOMPROBANTE is 0.
                    If (linea.Trim() <> CStr(dr.Item("NUMVENTA")).Trim()) Or (factura <> dr("CODCOMPROBANTE")) Then
                        linea = CStr(dr.Item("NUMVENTA")).Trim()
                        factura = dr("CODCOMPROBANTE")
                        cotizacion1 = dr.Item("COTIZACION1")
                        cotizacion2 = dr.Item("COTIZACION2")
                        cotizacion1 = cotizacion1.Replace(".", "")
                        cotizacion1 = cotizacion1.Replace(",", ".")
                        cotizacion2 = cotizacion2.Replace(".", "")
                        cotizacion2 = cotizacion2.Replace(",", ".")

                        ' The previous sale's batch is completed and committed before the new one
                        ' is started.
                        If conaux = False Then

                            sqlGeneral = sqlGeneral + " select @codini as codigoIni, @coda as codigoFin "
                            sTemp = Me.Actualizar(sqlGeneral)

                        End If

                        ' Maximo is called for every voucher, but only the value from the first
                        ' one is kept, as the run's starting code.
                        newasiento = sentFuncion.Maximo("CODASIENTO", "ASIENTOS") + 1

                        If conaux = True Then
                            asientoinicio = newasiento
                            conaux = False
                        End If

                        sqlGeneral = ""

                        numinterno = 0

                        ' Every batch selects @CODINI, the code of the first entry of the run, with its
                        ' own @CODA, so the last one read gives the first and the last code.
                        sqlGeneral = " DECLARE @INICIO CHAR(30), @FIN CHAR(20), @EMP NUMERIC(9), @NUEVO AS NUMERIC(9), @CODA AS NUMERIC(18), @CODINI AS NUMERIC(18)  " & _
                                          " " & vbCrLf & _
                                          " SET @EMP    = " & EmpCodigo & " " & vbCrLf & _
                                             " SET @CODA   = (SELECT ISNULL(MAX(CODASIENTO),0)+1 FROM ASIENTOS) " & vbCrLf & _
                                             " SET @CODINI = " & asientoinicio & " " & vbCrLf & _
                                             " SET @INICIO = (SELECT PA.INICIO FROM CONPARAMETRO PA WHERE CODEMPRESA = @EMP)   " & vbCrLf & _
                                             " SET @FIN    = (SELECT PA.FIN FROM CONPARAMETRO PA WHERE CODEMPRESA = @EMP)  " & vbTab & "  " & vbCrLf & _
                                             " SET @NUEVO  = (SELECT ISNULL(MAX(NUMASIENTO),0) AS MAXIMO FROM ASIENTOS " & vbCrLf & _
                                             "WHERE CODEMPRESA = @EMP AND FECHAASIENTO BETWEEN @INICIO AND @FIN) " & vbCrLf


                        ' Unlike the purchase header, the centre here comes from the
                        ' Codigo_Centro_De_Costos argument, so every entry in this run gets the
                        ' same centre.
                        sqlGeneral = sqlGeneral & _
                                               " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, " & vbCrLf & _
                                               "CODSUCURSAL, NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, " & vbCrLf & _
                                                "MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & vbCrLf & _
                                               "VALUES ( @CODA, " & (dr("CODMONEDA")) & ", " & (UsuCodigo) & ", " & _
                                                         vbCrLf & "" & (Codigo_Centro_De_Costos) & ", " & (dr("CODSUCURSAL")) & ", @NUEVO + 1, " & vbCrLf & _
                                                            "" & (EmpCodigo) & ", '" & (dr("FECHACOMPROBANTE")) & "', " & (cotizacion1) & "," & (cotizacion2) & ",0,1,0,GETDATE(),0)" & vbCrLf

                        ' Linking the sale to @CODA keeps it out of later runs, because the query
                        ' requires CODASIENTO IS NULL.
                        sqlGeneral = sqlGeneral & "UPDATE CONVENTAS SET CODASIENTO =  @CODA WHERE CODCONVENTAS =" & (dr("CODCONVENTAS")) & " " & vbCrLf

                    End If

                    numinterno = numinterno + 1


                    importe = dr.Item("IMPORTE")

                    importe = importe.Replace(".", "")
                    importe = importe.Replace(",", ".")
                    ' The detail lines carry their own flag. Tax lines arrive with 1 and so land
                    ' in the credit column; for example, a tax of 210,00 becomes IMPORTEH 210.00.
                    If (dr("TIPOMOVIMIENTO") = 0) Then
                        Debe = importe
                        Haber = 0
                    ElseIf (dr("TIPOMOVIMIENTO") = 1) Then
                        Haber = importe
                        Debe = 0
                    End If
                    'Esto se pone en una variable sqlGeneral

                    sqlGeneral = sqlGeneral & "INSERT INTO DETASIENTO(CODDETASIENTO,CODASIENTO,CODPLANCUENTA,COMENTARIO,IMPORTED,IMPORTEH,ELIMINADO) " & vbCrLf & _
                                 "VALUES(" & (numinterno) & ",@CODA," & (dr("CODPLANCUENTA")) & ",'" & Replace(CStr(dr("COMENTARIO")), "'", "''") & "'," & vbCrLf & _
                                 "" & (Debe) & "," & (Haber) & ",0) "

                End While

                ' The last sale's batch has no following voucher to trigger it, so it is sent
                ' here.
                If sqlGeneral <> "" Then

                    sqlGeneral = sqlGeneral + " select @codini as codigoIni, @coda as codigoFin "
                    sTemp = Me.Actualizar(sqlGeneral)

                End If


            Catch exp As Exception

                ' A failure while reading or while running a batch returns at once. Sales
                ' committed by earlier batches keep their entries.
                MsgBox(exp.ToString)

                sTemp(1) = -1
                sTemp(2) = -1

                Return sTemp

            Finally
                ' Reader and connection are closed whether or not the loop failed. Batches already
                ' committed by Actualizar are unaffected.
                dr.Close()
                conexion.Close()
            End Try

        Catch ex As Exception

            ' Catches failures raised outside the inner block, such as when creating or executing
            ' the reader. The message is shown, and execution falls through to return sTemp
            ' unchanged.
            MsgBox(ex.ToString)

        Finally


        End Try


        ' The array from the last Actualizar call, or the initial array if no batch ran.
        Return sTemp
    End Function

End Class
