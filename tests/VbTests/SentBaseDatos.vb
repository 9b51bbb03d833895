Imports System.Data.SqlClient

''' <summary>
''' Base de datos de las pruebas de las clases de datos (Sent*): la cadena de conexion de BD.ABD
''' apunta al catalogo de la empresa de prueba en el servidor SQL local, y Ejecutar escribe o lee
''' las filas que cada prueba necesita.
''' </summary>
Public Module SentBaseDatos

    Public Sub Preparar()
        Dim puerto As String = Environment.GetEnvironmentVariable("SQLSERVER_PORT")
        If String.IsNullOrEmpty(puerto) Then puerto = "14330"
        BD.ABD.CadenaConexion = "Data Source=127.0.0.1," & puerto & ";Initial Catalog=PELDAREX_760000000;User ID=sa;Password=peldarex"
    End Sub

    ''' <summary>
    ''' Ejecuta la sentencia con los valores como @p0, @p1 ... y devuelve el primer valor leido.
    ''' </summary>
    Public Function Ejecutar(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Using cnn As New SqlConnection(BD.ABD.CadenaConexion)
            cnn.Open()
            Dim cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

End Module

''' <summary>
''' Las pruebas que escriben en la base de datos van una tras otra.
''' </summary>
<CollectionDefinition("SentBaseDatos", DisableParallelization:=True)>
Public Class ColeccionBaseDatos
End Class
