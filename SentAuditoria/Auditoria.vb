''' <summary>
''' Auditoria de las tablas: cada alta, modificacion o baja deja una fila en AUDITORIATABLAS.
''' </summary>
Public Class Auditoria

    ''' <summary>
    ''' Escribe la fila de auditoria con el comando (y la transaccion) del llamador: codigo siguiente
    ''' de AUDITORIATABLAS, empresa, tabla, codigo y descripcion del registro, nombre del usuario
    ''' (DESUSUARIO) y su nivel (1 Administrador, 2 Supervisor, 3 Operador) y la marca de la
    ''' operacion. Los parametros del comando se limpian antes y despues.
    ''' </summary>
    Public Function InsertarTabla(ByVal Tabla As String, ByVal Numero_Codigo As String, ByVal Descripcion As String, _
                                  ByVal Insertar As Integer, ByVal Modificar As Integer, ByVal Eliminar As Integer, _
                                  ByVal Codigo_Usuario As Long, ByVal Codigo_Empresa As Long, ByVal cmd As SqlCommand) As Boolean
        cmd.Parameters.Clear()
        cmd.CommandText = "INSERT INTO AUDITORIATABLAS(CODIGO, EMPRESA, TABLA, NUMCODIGO, DESCRIPCION, USUARIO, NIVEL, INSERTAR, MODIFICAR, ELIMINAR) " & vbCrLf & _
                          "SELECT (SELECT ISNULL(MAX(CODIGO), 0) + 1 FROM AUDITORIATABLAS), @EMPRESA, @TABLA, @NUMCODIGO, @DESCRIPCION, " & vbCrLf & _
                          "       ISNULL((SELECT MAX(DESUSUARIO) FROM USUARIO WHERE CODUSUARIO = @USUARIO AND CODEMPRESA = @EMPRESA), '0'), " & vbCrLf & _
                          "       CASE ISNULL((SELECT MAX(NIVELCUENTA) FROM USUARIO WHERE CODUSUARIO = @USUARIO AND CODEMPRESA = @EMPRESA), 0) " & vbCrLf & _
                          "            WHEN 1 THEN 'Administrador' WHEN 2 THEN 'Supervisor' WHEN 3 THEN 'Operador' " & vbCrLf & _
                          "            ELSE CONVERT(VARCHAR(100), ISNULL((SELECT MAX(NIVELCUENTA) FROM USUARIO WHERE CODUSUARIO = @USUARIO AND CODEMPRESA = @EMPRESA), 0)) END, " & vbCrLf & _
                          "       @INSERTAR, @MODIFICAR, @ELIMINAR"
        cmd.Parameters.AddWithValue("@EMPRESA", Codigo_Empresa)
        cmd.Parameters.AddWithValue("@TABLA", Tabla)
        cmd.Parameters.AddWithValue("@NUMCODIGO", Numero_Codigo)
        cmd.Parameters.AddWithValue("@DESCRIPCION", Descripcion)
        cmd.Parameters.AddWithValue("@USUARIO", Codigo_Usuario)
        cmd.Parameters.AddWithValue("@INSERTAR", Insertar)
        cmd.Parameters.AddWithValue("@MODIFICAR", Modificar)
        cmd.Parameters.AddWithValue("@ELIMINAR", Eliminar)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        Return True
    End Function

End Class
