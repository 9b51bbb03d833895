' Stores and reads chart-of-accounts rows in the PLANCUENTAS table on SQL Server, using
' connections opened by ser.Abrir and released by ser.Cerrar. Insertar gets a new key from
' max.MaximoMas1 before inserting, Modificar and Eliminar act on one row by that key, and the Ds
' methods and ComBoBoxModelo return filled DataSets while Completo hands back an open reader.
' Every method reassigns the class-level cnn, cmd, da, ds or dr fields, so concurrent calls on one
' instance overwrite each other's objects.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlCommand
Imports System.Data.SqlClient.SqlDataAdapter
Imports BD.ABD
Imports Funcion.Funcion
Namespace Contabilidad
Public Class PlanesCuenta
    Dim ser As New BD.ABD
    Dim max As New Funcion.Funcion
    Dim sql As String
    Dim cmd As SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim codPlanes As Long
    Dim strFecha As String
    Dim formato As New System.Globalization.CultureInfo("es-PY", True)
    Dim fecha, b As Date

    ''' <summary>
    ''' Returns the new CODPLANCUENTA, or 0 on failure. Numbers are concatenated into the SQL text
    ''' and only the descriptions travel as parameters; leaving Descripcion_Sub_Cuenta at its
    ''' default "#LINEA" drops DESSUBCUENTA from the column list.
    ''' </summary>
    Public Function Insertar(ByVal codigo_sucursal As Long, ByVal codigo_usuario As Integer, ByVal numPlanCuenta As Long, ByVal codigo_empresa As Integer, ByVal desPlanCuenta As String, ByVal tipo_cuenta As Integer, ByVal asentable As Integer, ByVal nivel_cuenta As Integer, ByVal subcuenta As Long, Optional ByVal Descripcion_Sub_Cuenta As String = "#LINEA") As Long
        cnn = New SqlConnection
        cnn = ser.Abrir()
        ' The key is read before the insert; a result of 0 is turned into 1, so a key of 0 is
        ' never inserted.
        codPlanes = max.MaximoMas1("CODPLANCUENTA", "PLANCUENTAS", cnn)
        If codPlanes = 0 Then
            codPlanes = 1
        End If
        Try
            sql = ""
            If Descripcion_Sub_Cuenta = "#LINEA" Then
                sql = "INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODSUCURSAL, CODUSUARIO, NUMPLANCUENTA, CODEMPRESA, DESPLANCUENTA, TIPOCUENTA, ASENTABLE, NIVELCUENTA, SUBCUENTA, FECGRA) " & _
                " VALUES ('" & codPlanes & "', '" & codigo_sucursal & "', '" & codigo_usuario & "','" & numPlanCuenta & "', '" & codigo_empresa & "', @DESPLANCUENTA, '" & tipo_cuenta & "', '" & asentable & "', '" & nivel_cuenta & "', " & subcuenta & ", GETDATE() )"
            Else
                sql = "INSERT INTO PLANCUENTAS(CODPLANCUENTA, CODSUCURSAL, CODUSUARIO, NUMPLANCUENTA, CODEMPRESA, DESPLANCUENTA, TIPOCUENTA, ASENTABLE, NIVELCUENTA, SUBCUENTA, FECGRA, DESSUBCUENTA) " & _
               " VALUES ('" & codPlanes & "', '" & codigo_sucursal & "', '" & codigo_usuario & "','" & numPlanCuenta & "', '" & codigo_empresa & "', @DESPLANCUENTA, '" & tipo_cuenta & "', '" & asentable & "', '" & nivel_cuenta & "', " & subcuenta & ", GETDATE(), @DESSUBCUENTA )"
            End If

            cmd = New SqlClient.SqlCommand(sql, cnn)
            ' Nothing is replaced by an empty string because a parameter whose value is Nothing is
            ' not sent and the command would fail.
            cmd.Parameters.AddWithValue("@DESPLANCUENTA", If(desPlanCuenta, String.Empty))
            ' Added only in the branch whose SQL contains @DESSUBCUENTA, keeping parameters and
            ' placeholders in step.
            If Descripcion_Sub_Cuenta <> "#LINEA" Then
                cmd.Parameters.AddWithValue("@DESSUBCUENTA", If(Descripcion_Sub_Cuenta, String.Empty))
            End If
            cmd.ExecuteNonQuery()
            Return codPlanes
        Catch ex As Exception
            Return 0
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Sends the trimmed key as a parameter; returns False on any exception and True otherwise,
    ''' even when no row matched.
    ''' </summary>
    Public Function Eliminar(ByVal valor_de_la_clave_primaria As String) As Boolean
        cnn = ser.Abrir()
        sql = ""
        Try
            sql = "DELETE FROM PLANCUENTAS WHERE CODPLANCUENTA = @CODPLANCUENTA"
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CODPLANCUENTA", valor_de_la_clave_primaria.Trim())
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Mirrors Insertar's columns but targets the row with codplancuenta and resets FECGRA to the
    ''' server time. With the default "#LINEA" DESSUBCUENTA is left untouched; the affected-row
    ''' count is not checked, so a missing row still returns True.
    ''' </summary>
    Public Function Modificar(ByVal codplancuenta As Long, ByVal codigo_sucursal As Long, ByVal codigo_usuario As Integer, ByVal numPlanCuenta As Long, ByVal codigo_empresa As Integer, ByVal desPlanCuenta As String, ByVal tipo_cuenta As Integer, ByVal asentable As Integer, ByVal nivel_cuenta As Integer, ByVal subcuenta As Long, Optional ByVal Descripcion_Sub_Cuenta As String = "#LINEA") As Boolean
        cnn = New SqlConnection
        cnn = ser.Abrir()
        Try
            sql = ""
            If Descripcion_Sub_Cuenta = "#LINEA" Then
                sql = "UPDATE PLANCUENTAS SET CODSUCURSAL = " & codigo_sucursal & ", CODUSUARIO = " & codigo_usuario & ", NUMPLANCUENTA = '" & numPlanCuenta & "', " & _
                " DESPLANCUENTA = @DESPLANCUENTA, TIPOCUENTA = '" & tipo_cuenta & "', " & _
                " ASENTABLE = '" & asentable & "', " & _
                " NIVELCUENTA = '" & nivel_cuenta & "', SUBCUENTA = " & subcuenta & ", FECGRA = GETDATE() WHERE CODPLANCUENTA = " & codplancuenta & "" & ""
            Else
                sql = "UPDATE PLANCUENTAS SET CODSUCURSAL = " & codigo_sucursal & ", CODUSUARIO = " & codigo_usuario & ", NUMPLANCUENTA = '" & numPlanCuenta & "', " & _
                " DESPLANCUENTA = @DESPLANCUENTA, TIPOCUENTA = '" & tipo_cuenta & "', " & _
                " ASENTABLE = '" & asentable & "', " & _
                " NIVELCUENTA = '" & nivel_cuenta & "', SUBCUENTA = " & subcuenta & ", FECGRA = GETDATE(), DESSUBCUENTA = @DESSUBCUENTA WHERE CODPLANCUENTA = " & codplancuenta & "" & ""
            End If
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@DESPLANCUENTA", If(desPlanCuenta, String.Empty))
            If Descripcion_Sub_Cuenta <> "#LINEA" Then
                cmd.Parameters.AddWithValue("@DESSUBCUENTA", If(Descripcion_Sub_Cuenta, String.Empty))
            End If
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Loads every MODELO row as code and description; a Fill error propagates after the connection
    ''' is released.
    ''' </summary>
    Public Function ComBoBoxModelo() As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter

        da = New SqlDataAdapter("SELECT CODMODELO, DESMODELO FROM MODELO", cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Returns only the keys of one company's accounts, in server order since there is no ORDER BY;
    ''' an unknown company yields an empty table.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        sql = ""
        sql = "SELECT CODPLANCUENTA  FROM PLANCUENTAS WHERE CODEMPRESA = " & codigo_empresa & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
            ser.Cerrar(cnn)
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Returns the full row for one key within one company, or an empty table when they do not
    ''' match.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlConnection
        cnn = ser.Abrir()
        da = New SqlDataAdapter
        sql = ""
        sql = "SELECT * FROM PLANCUENTAS WHERE CODPLANCUENTA = " & codigo_de_busqueda & " AND CODEMPRESA = " & codigo_empresa & ""
        da = New SqlDataAdapter(sql, cnn)
        ds = New DataSet
        Try
            da.Fill(ds)
        Finally
            cnn.Close()
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Returns an open reader; the connection stays open until the caller closes the reader, which
    ''' then closes it through CommandBehavior.CloseConnection. A null DESSUBCUENTA comes back as a
    ''' single space.
    ''' </summary>
    Public Function Completo(ByVal Codigo_De_Empresa As Long) As SqlDataReader
        ' A fresh ser is created here, replacing the instance the other methods share.
        ser = New BD.ABD
        cnn = ser.Abrir()
        sql = ""
        sql = "SELECT CODPLANCUENTA, NUMPLANCUENTA, DESPLANCUENTA, TIPOCUENTA, ASENTABLE, NIVELCUENTA, SUBCUENTA, ISNULL(DESSUBCUENTA, ' ') AS DESSUBCUENTA  FROM PLANCUENTAS WHERE CODEMPRESA = " & Codigo_De_Empresa & ""
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Catch
            cnn.Close()
            Throw
        Finally

        End Try
    End Function


End Class
End Namespace
