''' <summary>
''' Mantenimiento de MODULOS: cada modulo (opcion de menu) pertenece a un sistema (SISTEMAS). Cada
''' metodo abre y cierra su propia conexion.
''' </summary>
Public Class Modulos

#Region " Declaraciones "
    Dim sql As String
    Dim cmd As SqlCommand
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
#End Region

#Region " Grabar "

    ''' <summary>
    ''' Agrega un modulo con CODMODULO = maximo + 1. True si se grabo.
    ''' </summary>
    Public Function Insertar(ByVal descripcion As String, ByVal codigo_sistemas As String, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long) As Boolean
        cnn = ser.Abrir
        Try
            sql = "INSERT INTO MODULOS (CODMODULO, DESMODULO, CODSISTEMAS, CODUSUARIO, CODEMPRESA, FECGRA) " & _
                  "SELECT ISNULL(MAX(CODMODULO), 0) + 1, @DESMODULO, @CODSISTEMAS, @CODUSUARIO, @CODEMPRESA, GETDATE() FROM MODULOS"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DESMODULO", descripcion.Trim)
            cmd.Parameters.AddWithValue("@CODSISTEMAS", CLng(Val(codigo_sistemas)))
            cmd.Parameters.AddWithValue("@CODUSUARIO", codigo_usuario)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Cambia la descripcion y el sistema del modulo. True si se modifico.
    ''' </summary>
    Public Function Modificar(ByVal codigo_modulo As Long, ByVal descripcion As String, ByVal codigo_sistemas As Long, ByVal codigo_usuario As Long) As Boolean
        cnn = ser.Abrir
        Try
            sql = "UPDATE MODULOS SET DESMODULO = @DESMODULO, CODSISTEMAS = @CODSISTEMAS, CODUSUARIO = @CODUSUARIO, FECGRA = GETDATE() WHERE CODMODULO = @CODMODULO"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DESMODULO", descripcion.Trim)
            cmd.Parameters.AddWithValue("@CODSISTEMAS", codigo_sistemas)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codigo_usuario)
            cmd.Parameters.AddWithValue("@CODMODULO", codigo_modulo)
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Borra el modulo. True si se borro.
    ''' </summary>
    Public Function Eliminar(ByVal codigo_modulo As Long) As Boolean
        cnn = ser.Abrir
        Try
            sql = "DELETE FROM MODULOS WHERE CODMODULO = @CODMODULO"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODMODULO", codigo_modulo)
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

#End Region

#Region " Recorrer "

    ''' <summary>
    ''' Codigos de los modulos de la empresa en orden: DataSet "Table" (CODMODULO).
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet
        Dim ds As New DataSet
        cnn = ser.Abrir
        Try
            sql = "SELECT CODMODULO FROM MODULOS WHERE CODEMPRESA = @CODEMPRESA ORDER BY CODMODULO"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Datos de un modulo con su sistema: DataSet "Table" (DESMODULO, CODSISTEMAS, NUMSISTEMAS,
    ''' DESSISTEMAS).
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_modulo As Long, ByVal codigo_empresa As Long) As DataSet
        Dim ds As New DataSet
        cnn = ser.Abrir
        Try
            sql = "SELECT M.DESMODULO, M.CODSISTEMAS, S.NUMSISTEMAS, S.DESSISTEMAS FROM MODULOS M " & _
                  "LEFT JOIN SISTEMAS S ON S.CODSISTEMAS = M.CODSISTEMAS " & _
                  "WHERE M.CODMODULO = @CODMODULO AND M.CODEMPRESA = @CODEMPRESA"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODMODULO", codigo_modulo)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function

#End Region

End Class
