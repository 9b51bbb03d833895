''' <summary>
''' Plan de cuentas de la empresa (PLANCUENTAS) con sus cuentas enlazadas de otro plan
''' (PLANCUENTASDETALLE: CODPLANCUENTASANITARIOS es la cuenta de este plan y CODPLANCUENTAELRIVO
''' la del otro). Grabar, modificar y eliminar van en una transaccion con su detalle.
''' </summary>
Public Class PlanCuentas

#Region " Declaraciones "
    Dim sql As String
    Dim cmd As SqlCommand
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
    Dim myTrans As SqlTransaction
#End Region

#Region " Grabar "

    ''' <summary>
    ''' Agrega la cuenta (CODPLANCUENTA = maximo + 1, TIPOCUENTA = su primer digito) y sus enlaces
    ''' del detalle (filas con CODPLANCUENTA de la cuenta del otro plan). True si se grabo todo.
    ''' </summary>
    Public Function Insertar2(ByVal cuenta As String, ByVal descripcion As String, ByVal nivel As String, ByVal asentable As Integer, ByVal codigo_usuario As Long, ByVal codigo_sucursal As Long, ByVal codigo_empresa As Long, ByVal detalles As DataTable) As Boolean
        cnn = ser.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "PlanCuentas")
        Try
            cmd = New SqlCommand("SELECT ISNULL(MAX(CODPLANCUENTA), 0) + 1 FROM PLANCUENTAS", cnn, myTrans)
            Dim codigo As Long = CLng(cmd.ExecuteScalar())
            sql = "INSERT INTO PLANCUENTAS (CODPLANCUENTA, CODSUCURSAL, CODUSUARIO, NUMPLANCUENTA, CODEMPRESA, DESPLANCUENTA, TIPOCUENTA, ASENTABLE, NIVELCUENTA, FECGRA) " & _
                  "VALUES (@CODPLANCUENTA, @CODSUCURSAL, @CODUSUARIO, @NUMPLANCUENTA, @CODEMPRESA, @DESPLANCUENTA, @TIPOCUENTA, @ASENTABLE, @NIVELCUENTA, GETDATE())"
            cmd = New SqlCommand(sql, cnn, myTrans)
            cmd.Parameters.AddWithValue("@CODPLANCUENTA", codigo)
            cmd.Parameters.AddWithValue("@CODSUCURSAL", codigo_sucursal)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codigo_usuario)
            cmd.Parameters.AddWithValue("@NUMPLANCUENTA", cuenta.Trim)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            cmd.Parameters.AddWithValue("@DESPLANCUENTA", descripcion.Trim)
            cmd.Parameters.AddWithValue("@TIPOCUENTA", Left(cuenta.Trim, 1))
            cmd.Parameters.AddWithValue("@ASENTABLE", asentable)
            cmd.Parameters.AddWithValue("@NIVELCUENTA", CLng(Val(nivel)))
            cmd.ExecuteNonQuery()
            GrabarDetalle(codigo, detalles)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            myTrans.Rollback("PlanCuentas")
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Cambia los datos de la cuenta y reemplaza sus enlaces por los del detalle. True si se
    ''' modifico.
    ''' </summary>
    Public Function Modificar2(ByVal codigo As Long, ByVal cuenta As String, ByVal descripcion As String, ByVal nivel As String, ByVal asentable As Integer, ByVal codigo_usuario As Long, ByVal codigo_sucursal As Long, ByVal codigo_empresa As Long, ByVal detalles As DataTable) As Boolean
        cnn = ser.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "PlanCuentas")
        Try
            sql = "UPDATE PLANCUENTAS SET NUMPLANCUENTA = @NUMPLANCUENTA, DESPLANCUENTA = @DESPLANCUENTA, TIPOCUENTA = @TIPOCUENTA, ASENTABLE = @ASENTABLE, " & _
                  "NIVELCUENTA = @NIVELCUENTA, CODUSUARIO = @CODUSUARIO, FECGRA = GETDATE() WHERE CODPLANCUENTA = @CODPLANCUENTA AND CODEMPRESA = @CODEMPRESA"
            cmd = New SqlCommand(sql, cnn, myTrans)
            cmd.Parameters.AddWithValue("@NUMPLANCUENTA", cuenta.Trim)
            cmd.Parameters.AddWithValue("@DESPLANCUENTA", descripcion.Trim)
            cmd.Parameters.AddWithValue("@TIPOCUENTA", Left(cuenta.Trim, 1))
            cmd.Parameters.AddWithValue("@ASENTABLE", asentable)
            cmd.Parameters.AddWithValue("@NIVELCUENTA", CLng(Val(nivel)))
            cmd.Parameters.AddWithValue("@CODUSUARIO", codigo_usuario)
            cmd.Parameters.AddWithValue("@CODPLANCUENTA", codigo)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            If cmd.ExecuteNonQuery() = 0 Then
                myTrans.Rollback("PlanCuentas")
                Return False
            End If
            BorrarDetalle(codigo)
            GrabarDetalle(codigo, detalles)
            myTrans.Commit()
            Return True
        Catch ex As Exception
            myTrans.Rollback("PlanCuentas")
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Borra la cuenta con sus enlaces. True si se borro.
    ''' </summary>
    Public Function Eliminar2(ByVal codigo As Long, ByVal cuenta As String, ByVal descripcion As String, ByVal nivel As String, ByVal asentable As Integer, ByVal codigo_usuario As Long, ByVal codigo_sucursal As Long, ByVal codigo_empresa As Long) As Boolean
        cnn = ser.Abrir
        myTrans = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "PlanCuentas")
        Try
            BorrarDetalle(codigo)
            cmd = New SqlCommand("DELETE FROM PLANCUENTAS WHERE CODPLANCUENTA = @CODPLANCUENTA AND CODEMPRESA = @CODEMPRESA", cnn, myTrans)
            cmd.Parameters.AddWithValue("@CODPLANCUENTA", codigo)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            If cmd.ExecuteNonQuery() = 0 Then
                myTrans.Rollback("PlanCuentas")
                Return False
            End If
            myTrans.Commit()
            Return True
        Catch ex As Exception
            myTrans.Rollback("PlanCuentas")
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    Private Sub BorrarDetalle(ByVal codigo As Long)
        cmd = New SqlCommand("DELETE FROM PLANCUENTASDETALLE WHERE CODPLANCUENTASANITARIOS = @CODIGO", cnn, myTrans)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub GrabarDetalle(ByVal codigo As Long, ByVal detalles As DataTable)
        If detalles Is Nothing Then Exit Sub
        For Each fila As DataRow In detalles.Rows
            If fila.RowState = DataRowState.Deleted Then Continue For
            If IsDBNull(fila("CODPLANCUENTA")) Then Continue For
            cmd = New SqlCommand("INSERT INTO PLANCUENTASDETALLE (CODPLANCUENTASANITARIOS, CODPLANCUENTAELRIVO) VALUES (@CODIGO, @ENLACE)", cnn, myTrans)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@ENLACE", CLng(fila("CODPLANCUENTA")))
            cmd.ExecuteNonQuery()
        Next
    End Sub

#End Region

#Region " Recorrer "

    ''' <summary>
    ''' Codigos de las cuentas de la empresa en el orden del plan: DataTable (CODPLANCUENTA).
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataTable
        Return Leer("SELECT CODPLANCUENTA FROM PLANCUENTAS WHERE CODEMPRESA = @P1 ORDER BY NUMPLANCUENTA", "CODIGO", codigo_empresa)
    End Function

    ''' <summary>
    ''' Datos de una cuenta: DataTable (NUMPLANCUENTA, DESPLANCUENTA, NIVELCUENTA, ASENTABLE).
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo As Long) As DataTable
        Return Leer("SELECT RTRIM(NUMPLANCUENTA) AS NUMPLANCUENTA, RTRIM(DESPLANCUENTA) AS DESPLANCUENTA, NIVELCUENTA, ASENTABLE FROM PLANCUENTAS WHERE CODPLANCUENTA = @P1", "DESCRIPCION", codigo)
    End Function

    ''' <summary>
    ''' El plan entero de la empresa para exportarlo: DataTable (NUMPLANCUENTA, DESPLANCUENTA,
    ''' TIPOCUENTA, ASENTABLE, NIVELCUENTA).
    ''' </summary>
    Public Function DatosPlanCuentas(ByVal codigo_empresa As Long) As DataTable
        Return Leer("SELECT RTRIM(NUMPLANCUENTA) AS NUMPLANCUENTA, RTRIM(DESPLANCUENTA) AS DESPLANCUENTA, TIPOCUENTA, ASENTABLE, NIVELCUENTA FROM PLANCUENTAS WHERE CODEMPRESA = @P1 ORDER BY NUMPLANCUENTA", "PLAN", codigo_empresa)
    End Function

    ''' <summary>
    ''' Cuentas del otro plan enlazadas a la cuenta: DataTable (CODPLANCUENTA, NUMPLANCUENTA,
    ''' DESPLANCUENTA). servidor es el prefijo de la tabla del otro plan (SERVIDOR2).
    ''' </summary>
    Public Function DsRecorrerDetalle(ByVal codigo As Long, ByVal servidor As String) As DataTable
        Return Leer("SELECT P.CODPLANCUENTA, RTRIM(P.NUMPLANCUENTA) AS NUMPLANCUENTA, RTRIM(P.DESPLANCUENTA) AS DESPLANCUENTA FROM PLANCUENTASDETALLE D " & _
                    "INNER JOIN " & servidor & "PLANCUENTAS P ON P.CODPLANCUENTA = D.CODPLANCUENTAELRIVO WHERE D.CODPLANCUENTASANITARIOS = @P1 ORDER BY P.NUMPLANCUENTA", "DETALLE", codigo)
    End Function

    Private Function Leer(ByVal consulta As String, ByVal nombre As String, ByVal valor As Long) As DataTable
        Dim dt As New DataTable(nombre)
        cnn = ser.Abrir
        Try
            cmd = New SqlCommand(consulta, cnn)
            cmd.Parameters.AddWithValue("@P1", valor)
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return dt
    End Function

#End Region

End Class
