Imports BD.ABD
Imports System.Data.SqlClient

''' <summary>
''' Modelos de adecuación (formularios armados por columnas, líneas y cuentas) que leen los
''' informes de flujo de efectivo. Cada lector abre su propia conexión; al cerrar el lector se
''' cierra la conexión.
''' </summary>
Public Class Adecuacion
    Dim sql As String
    Dim cmd As SqlCommand
    Dim dr As SqlDataReader
    Dim cnn As SqlConnection
    Dim ser As New BD.ABD

    ''' <summary>
    ''' Títulos de las columnas del modelo, una fila por columna en orden (Descripcion).
    ''' </summary>
    Public Function DesColumnas(ByVal codigo_adecuacion As Long) As SqlDataReader

        cnn = ser.Abrir()

        sql = ""
        sql = "SELECT RTRIM(DESADECUACION) AS Descripcion, COLADECUACION " & _
              "FROM ADECUACION WHERE CODADECUACION = @codadecuacion " & _
              "ORDER BY COLADECUACION"

        cmd = New SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@codadecuacion", codigo_adecuacion)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function

    ''' <summary>
    ''' Líneas de la columna columna del modelo, por número de línea. Con columna 0 trae las
    ''' líneas de todas las columnas, ordenadas por columna: la última fila tiene la mayor.
    ''' </summary>
    Public Function DetAdecuacion(ByVal codigo_adecuacion As Long, ByVal columna As Integer) As SqlDataReader

        cnn = ser.Abrir()

        sql = ""
        sql = "SELECT D.COLADECUACION, D.LINEA AS Linea, D.CODADECUACION AS CodAdecuacion, " & _
              "RTRIM(ISNULL(D.DESCRIPCION,'')) AS Descripcion, RTRIM(ISNULL(D.SIMBOLO,'')) AS Simbolo " & _
              "FROM DETADECUACION D WHERE D.CODADECUACION = @codadecuacion "
        If columna <> 0 Then sql = sql & "AND D.COLADECUACION = @coladecuacion "
        sql = sql & "ORDER BY D.COLADECUACION, D.LINEA"

        cmd = New SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@codadecuacion", codigo_adecuacion)
        If columna <> 0 Then cmd.Parameters.AddWithValue("@coladecuacion", columna)
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function

    ''' <summary>
    ''' Cuentas y fórmulas de una línea de una columna, por sublínea: Cuenta, Saldo (la acción,
    ''' p. ej. "Actual"), Descripcion y Simbolo ("+", "-", "E", "F").
    ''' </summary>
    Public Function DetAdecuacion2(ByVal codigo_adecuacion As Long, ByVal linea As String, ByVal columna As String) As SqlDataReader

        cnn = ser.Abrir()

        sql = ""
        sql = "SELECT D.SUBLINEA AS SubLinea, D.LINEA AS Linea, D.CODADECUACION AS CodAdecuacion, " & _
              "D.COLADECUACION AS ColAdecuacion, RTRIM(ISNULL(D.CUENTA,'')) AS Cuenta, RTRIM(ISNULL(D.ACCION,'')) AS Saldo, " & _
              "RTRIM(ISNULL(D.DESCRIPCION,'')) AS Descripcion, RTRIM(ISNULL(D.SIMBOLO,'')) AS Simbolo " & _
              "FROM DET2ADECUACION D WHERE D.CODADECUACION = @codadecuacion " & _
              "AND D.LINEA = @linea AND D.COLADECUACION = @coladecuacion " & _
              "ORDER BY D.SUBLINEA"

        cmd = New SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@codadecuacion", codigo_adecuacion)
        cmd.Parameters.AddWithValue("@linea", Val(linea))
        cmd.Parameters.AddWithValue("@coladecuacion", Val(columna))
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return dr
    End Function

End Class
