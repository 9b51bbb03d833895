Imports System.Globalization

''' <summary>
''' Historico del porcentaje de comision de compras (HISTORICOCOMISIONCOMPRAS): cada codigo tiene
''' periodos de vigencia desde/hasta con su porcentaje. Cada fila lleva su propio CODHISTORICO.
''' Las fechas llegan como texto dd/mm/aaaa y el porcentaje con la coma decimal del programa.
''' </summary>
Public Class HistoricoComisiones

#Region " Declaraciones "
    Dim sql As String
    Dim cmd As SqlCommand
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD
#End Region

    ' An empty or unreadable date is stored as NULL.
    Private Shared Function Fecha(ByVal texto As String) As Object
        Dim valor As Date
        If texto IsNot Nothing AndAlso Date.TryParseExact(texto.Trim, New String() {"dd/MM/yyyy", "d/M/yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, valor) Then
            Return valor
        End If
        Return DBNull.Value
    End Function

    Private Shared Function Porcentaje(ByVal texto As String) As Decimal
        If texto Is Nothing OrElse texto.Trim = "" Then Return 0
        Return CDec(texto)
    End Function

#Region " Grabar "

    ''' <summary>
    ''' Agrega un periodo al codigo con CODHISTORICO = maximo + 1. True si se grabo.
    ''' </summary>
    Public Function Insertar(ByVal codigo As Double, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, ByVal desde As String, ByVal hasta As String, ByVal porcentaje_comision As String) As Boolean
        cnn = ser.Abrir
        Try
            sql = "INSERT INTO HISTORICOCOMISIONCOMPRAS (CODHISTORICO, CODIGO, CODEMPRESA, FECHAVIGENCIADESDE, FECHAVIGENCIAHASTA, PORCENTAJECOMISION, CODUSUARIO, FECGRA) " & _
                  "SELECT ISNULL(MAX(CODHISTORICO), 0) + 1, @CODIGO, @CODEMPRESA, @DESDE, @HASTA, @PORCENTAJE, @CODUSUARIO, GETDATE() FROM HISTORICOCOMISIONCOMPRAS"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            cmd.Parameters.AddWithValue("@DESDE", Fecha(desde))
            cmd.Parameters.AddWithValue("@HASTA", Fecha(hasta))
            cmd.Parameters.AddWithValue("@PORCENTAJE", Porcentaje(porcentaje_comision))
            cmd.Parameters.AddWithValue("@CODUSUARIO", codigo_usuario)
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Cambia el fin y el porcentaje del periodo del codigo que empieza en desde. True si se
    ''' modifico.
    ''' </summary>
    Public Function Modificar(ByVal codigo As Double, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long, ByVal desde As String, ByVal hasta As String, ByVal porcentaje_comision As String) As Boolean
        cnn = ser.Abrir
        Try
            sql = "UPDATE HISTORICOCOMISIONCOMPRAS SET FECHAVIGENCIAHASTA = @HASTA, PORCENTAJECOMISION = @PORCENTAJE, CODUSUARIO = @CODUSUARIO, FECGRA = GETDATE() " & _
                  "WHERE CODIGO = @CODIGO AND CODEMPRESA = @CODEMPRESA AND FECHAVIGENCIADESDE = @DESDE"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@HASTA", Fecha(hasta))
            cmd.Parameters.AddWithValue("@PORCENTAJE", Porcentaje(porcentaje_comision))
            cmd.Parameters.AddWithValue("@CODUSUARIO", codigo_usuario)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            cmd.Parameters.AddWithValue("@DESDE", Fecha(desde))
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Borra el periodo desde/hasta del codigo. El primer argumento (la fila que se muestra) no
    ''' cambia que periodo se borra. True si se borro.
    ''' </summary>
    Public Function Eliminar(ByVal fila As Object, ByVal codigo As Double, ByVal desde As String, ByVal hasta As String, ByVal codigo_usuario As Long, ByVal codigo_empresa As Long) As Boolean
        cnn = ser.Abrir
        Try
            sql = "DELETE FROM HISTORICOCOMISIONCOMPRAS WHERE CODIGO = @CODIGO AND CODEMPRESA = @CODEMPRESA AND FECHAVIGENCIADESDE = @DESDE " & _
                  "AND (FECHAVIGENCIAHASTA = @HASTA OR (FECHAVIGENCIAHASTA IS NULL AND @HASTA IS NULL))"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            cmd.Parameters.AddWithValue("@DESDE", Fecha(desde))
            cmd.Parameters.Add("@HASTA", SqlDbType.DateTime).Value = Fecha(hasta)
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
    ''' Codigos con periodos cargados en la empresa, en orden: DataTable (CODIGO).
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataTable
        Dim dt As New DataTable("CODIGO")
        cnn = ser.Abrir
        Try
            sql = "SELECT DISTINCT CODIGO FROM HISTORICOCOMISIONCOMPRAS WHERE CODEMPRESA = @CODEMPRESA ORDER BY CODIGO"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Periodos del codigo, del mas antiguo al mas nuevo: DataTable (CODIGO, FECHAVIGENCIADESDE,
    ''' FECHAVIGENCIAHASTA, PORCENTAJECOMISION), fechas como texto dd/mm/aaaa.
    ''' </summary>
    Public Function DsRecorrerHistoricoSucursal(ByVal codigo As Double, ByVal codigo_empresa As Long) As DataTable
        Dim dt As New DataTable("HISTORICO")
        cnn = ser.Abrir
        Try
            sql = "SELECT CODIGO, ISNULL(CONVERT(VARCHAR(10), FECHAVIGENCIADESDE, 103), '') AS FECHAVIGENCIADESDE, " & _
                  "ISNULL(CONVERT(VARCHAR(10), FECHAVIGENCIAHASTA, 103), '') AS FECHAVIGENCIAHASTA, PORCENTAJECOMISION " & _
                  "FROM HISTORICOCOMISIONCOMPRAS WHERE CODIGO = @CODIGO AND CODEMPRESA = @CODEMPRESA ORDER BY FECHAVIGENCIADESDE"
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codigo_empresa)
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return dt
    End Function

#End Region

End Class
