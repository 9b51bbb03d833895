Option Strict Off
Option Explicit On

Imports BD
Imports System.Data.SqlClient

Partial Public Class Informes

    ''' <summary>
    ''' Loads the report layout from the XML file at Direccion, lists the company's zones with their
    ''' city, department, country and recording user, and returns the DataSet with one Detalle row
    ''' per zone plus one Cabecera row. Each check flag set to True leaves that level unfiltered;
    ''' False adds a parameterised condition on the matching code argument.
    ''' </summary>
    Public Function InfZona(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal codpais As String, ByVal coddepartamento As String, ByVal codciudad As String, ByVal checkpais As Boolean, ByVal checkdepto As Boolean, ByVal checkciudad As Boolean, ByVal Tamano_Titulo As String) As DataSet
        Dim Data As DataSet
        Data = New DataSet
        Dim condiciones As String

        ' Starts as a single space so that, with all three flags True, the text appended after the
        ' last join condition is only whitespace and the statement stays valid.
        condiciones = " "

        ' The country clause assigns instead of appending because it is the first possible clause;
        ' later clauses append. With checkpais True, checkdepto False and checkciudad False, the
        ' result is the space followed by the department clause and then the city clause.
        If checkpais = False Then
            condiciones = " AND D.CODPAIS = @codpais "
        End If
        If checkdepto = False Then
            condiciones = condiciones & " AND C.CODDEPARTAMENTO = @coddepartamento "
        End If
        If checkciudad = False Then
            condiciones = condiciones & " AND Z.CODCIUDAD = @codciudad "
        End If

        ' Must run before any table lookup: the Detalle and Cabecera tables and their Campo and
        ' Numero columns come from this file, so Tables("Detalle") would return Nothing without
        ' it.
        Data.ReadXml(Direccion)
        ' cnn, sql, cmd and dar are instance fields shared by every report method of Informes, so
        ' two reports running at the same time on one instance would overwrite each other's
        ' connection, command and reader.
        cnn = ser.Abrir
        sql = ""

        ' The company code is written into the text as a Long literal, while the three location
        ' codes travel as the parameters added below.
        sql = "declare @Empre numeric(9) set @Empre = " & EmpCodigo & " " & vbCrLf & _
              "SELECT RTRIM(Z.NUMZONA) AS NUMZONA, RTRIM(Z.DESZONA) AS DESZONA, RTRIM(Z.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO, " & vbCrLf & _
              "RTRIM(C.DESCIUDAD) AS DESCIUDAD, " & vbCrLf & _
              "RTRIM(D.DESDEPARTAMENTO) AS DESDEPARTAMENTO, RTRIM(P.DESPAIS) AS DESPAIS " & vbCrLf & _
              "FROM ZONA Z, CIUDAD C, PAIS P, DEPARTAMENTO D, USUARIO U WHERE Z.CODEMPRESA = " & EmpCodigo & " " & vbCrLf & _
              "AND Z.CODUSUARIO = U.CODUSUARIO " & vbCrLf & _
              "AND Z.CODCIUDAD = C.CODCIUDAD " & vbCrLf & _
              "AND C.CODDEPARTAMENTO = D.CODDEPARTAMENTO " & vbCrLf & _
              "AND D.CODPAIS = P.CODPAIS " & condiciones & " "

        Try
            cmd = New SqlCommand(sql, cnn)
            ' Parameters are added under exactly the same flag tests that added their clauses, so
            ' each placeholder in the statement has a value; a placeholder left without its
            ' parameter makes the server reject the query as referencing an undeclared variable.
            If checkpais = False Then
                cmd.Parameters.AddWithValue("@codpais", codpais)
            End If
            If checkdepto = False Then
                cmd.Parameters.AddWithValue("@coddepartamento", coddepartamento)
            End If
            If checkciudad = False Then
                cmd.Parameters.AddWithValue("@codciudad", codciudad)
            End If
            dar = cmd.ExecuteReader

            Try
                Dim Fila As DataRow
                Dim i As Long
                i = 0
                ' Zone number, description, city, department, country, record date and user go to
                ' Campo1 through Campo7, and i counts the rows for the header.
                While dar.Read
                    Fila = Data.Tables("Detalle").NewRow
                    Fila.Item("Campo1") = dar("NUMZONA")
                    Fila.Item("Campo2") = dar("DESZONA")
                    Fila.Item("Campo3") = dar("DESCIUDAD")
                    Fila.Item("Campo4") = dar("DESDEPARTAMENTO")
                    Fila.Item("Campo5") = dar("DESPAIS")
                    Fila.Item("Campo6") = dar("FECGRA")
                    Fila.Item("Campo7") = dar("DESUSUARIO")
                    Data.Tables("Detalle").Rows.Add(Fila)
                    i = i + 1
                End While
                Fila = Data.Tables("Cabecera").NewRow
                Fila.Item("Campo1") = EmpDescripcion
                ' Val yields 0 for empty or non-numeric text, so "" or "grande" fall back to 14,
                ' while "18" stays 18; the Integer 14 is stored back as "14" because the parameter
                ' is a String.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                Fila.Item("Numero15") = Val(Tamano_Titulo)
                ' With no matching zones, Detalle stays empty and the single Cabecera row still
                ' carries the company description, the title size and a count of 0.
                Fila.Item("Numero1") = i
                Data.Tables("Cabecera").Rows.Add(Fila)
            Finally
                ' The reader is closed before its connection; this inner block runs only once
                ' ExecuteReader has succeeded, while the outer Finally hands the connection to
                ' ser.Cerrar in every case, including a failure in creating the command or
                ' executing it.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Data
    End Function

    ''' <summary>
    ''' Lists the company's clients joined to zone, seller, client type, collector and recording
    ''' user, appending the caller's condiciones text verbatim. The sucursal, código, descripción,
    ''' familia, línea, rubro and fecha range arguments do not filter the query; they are only
    ''' copied into the Cabecera row for display.
    ''' </summary>
    Public Function InfClientes(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal sucursal_desde As String, ByVal suc_descripcion_desde As String, ByVal sucursal_hasta As String, ByVal suc_descripcion_hasta As String, ByVal codigo_desde As String, ByVal cod_descripcion_desde As String, ByVal codigo_hasta As String, ByVal cod_descripcion_hasta As String, ByVal descripcion_desde As String, ByVal des_descripcion_desde As String, ByVal descripcion_hasta As String, ByVal des_descripcion_hasta As String, ByVal familia_desde As String, ByVal fam_descripcion_desde As String, ByVal familia_hasta As String, ByVal fam_descripcion_hasta As String, ByVal linea_desde As String, ByVal lin_descripcion_desde As String, ByVal linea_hasta As String, ByVal lin_descripcion_hasta As String, ByVal rubro_desde As String, ByVal rub_descripcion_desde As String, ByVal rubro_hasta As String, ByVal rub_descripcion_hasta As String, ByVal fecha_desde As String, ByVal fecha_hasta As String, Optional ByVal condiciones As String = "") As DataSet
        Dim Data As DataSet
        Data = New DataSet

        Data.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""


        ' CONVERT style 103 returns dd/mm/yyyy text, so FECHAINGRESO and FECGRA reach the DataSet
        ' as strings; NOMBRE joins surname and first name with a space, and the inner joins drop
        ' any client lacking a matching zone, seller, type, collector or user.
        sql = "SELECT RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, " & vbCrLf & _
              "RTRIM(C.NUMCEDULA) AS NUMCEDULA, RTRIM(C.APELLIDO)+' '+RTRIM(C.NOMBRE) AS NOMBRE, " & vbCrLf & _
              "RTRIM(C.DIRECCION) AS DIRECCION, RTRIM(C.TELEFONO) AS TELEFONO, RTRIM(Z.DESZONA) AS ZONA, " & vbCrLf & _
              "RTRIM(T.DESTIPOCLIENTE) AS TIPOCLIENTE, RTRIM(V.DESVENDEDOR) AS VENDEDOR, RTRIM(CR.DESCOBRADOR) AS COBRADOR, " & vbCrLf & _
              "C.LIMCREDITO AS LIMITECREDITO, RTRIM(C.RUC) AS RUC, CONVERT (VARCHAR(10),C.FECHAINGRESO,103) AS FECHAINGRESO, " & vbCrLf & _
              "CONVERT(VARCHAR(10),C.FECGRA,103) AS FECGRA, C.DIASVENCIMIENTO AS DIASVENCIMIENTO, C.PORCENTAJE AS PORCENTAJE, RTRIM (U.DESUSUARIO) AS USUGRA " & vbCrLf & _
              "FROM CLIENTES C, ZONA Z, VENDEDOR V, TIPOCLIENTE T, COBRADOR CR, USUARIO U " & vbCrLf & _
              "WHERE C.CODEMPRESA = " & EmpCodigo & " And C.CODZONA = Z.CODZONA And C.CODVENDEDOR = V.CODVENDEDOR " & vbCrLf & _
              "AND C.CODTIPOCLIENTE = T.CODTIPOCLIENTE AND C.CODCOBRADOR = CR.CODCOBRADOR " & vbCrLf & _
              "AND C.CODUSUARIO = U.CODUSUARIO "

        ' Under Option Strict Off the trimmed length converts to Boolean, so any nonzero length
        ' counts as True and empty or blank condiciones adds nothing. Because the base text ends
        ' right after the user join, the fragment must begin with AND or with a further clause
        ' such as ORDER BY.
        If condiciones.Trim.Length Then
            sql += condiciones
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader

            Try
                Dim Fila As DataRow
                Dim i As Long
                Dim fecha As String
                i = 0
                fecha = ""
                ' Text columns go to Campo1 through Campo14, and the credit limit, due days and
                ' percentage go to Numero1 through Numero3.
                While dar.Read
                    Fila = Data.Tables("Detalle").NewRow
                    Fila.Item("Campo1") = dar("NUMCLIENTE")
                    Fila.Item("Campo2") = dar("NUMCEDULA")
                    Fila.Item("Campo3") = dar("NOMBRE")
                    Fila.Item("Campo5") = dar("DIRECCION")
                    Fila.Item("Campo6") = dar("TELEFONO")
                    Fila.Item("Campo7") = dar("ZONA")
                    Fila.Item("Campo8") = dar("TIPOCLIENTE")
                    Fila.Item("Campo9") = dar("VENDEDOR")
                    Fila.Item("Campo10") = dar("COBRADOR")
                    Fila.Item("Campo11") = dar("RUC")
                    Fila.Item("Numero1") = dar("LIMITECREDITO")
                    Fila.Item("Campo12") = dar("FECHAINGRESO")
                    fecha = dar("FECHAINGRESO")
                    Fila.Item("Campo13") = dar("FECGRA")
                    Fila.Item("Campo14") = dar("USUGRA")
                    Fila.Item("Numero2") = dar("DIASVENCIMIENTO")
                    Fila.Item("Numero3") = dar("PORCENTAJE")

                    Data.Tables("Detalle").Rows.Add(Fila)
                    i = i + 1
                End While
                Fila = Data.Tables("Cabecera").NewRow
                Fila.Item("Campo1") = EmpDescripcion
                Fila.Item("Campo2") = sucursal_desde
                Fila.Item("Campo16") = suc_descripcion_desde
                Fila.Item("Campo3") = sucursal_hasta
                If sucursal_hasta.Trim = "" Then
                    Fila.Item("Campo17") = "Todos"
                Else
                    Fila.Item("Campo17") = suc_descripcion_hasta
                End If

                Fila.Item("Campo4") = codigo_desde
                Fila.Item("Campo18") = cod_descripcion_desde
                Fila.Item("Campo5") = codigo_hasta
                If codigo_hasta.Trim = "" Then
                    Fila.Item("Campo19") = "Todos"
                Else
                    Fila.Item("Campo19") = cod_descripcion_hasta
                End If

                Fila.Item("Campo6") = descripcion_desde
                Fila.Item("Campo20") = des_descripcion_desde
                Fila.Item("Campo7") = descripcion_hasta
                If descripcion_hasta.Trim = "" Then
                    Fila.Item("Campo21") = "Todos"
                Else
                    Fila.Item("Campo21") = des_descripcion_hasta
                End If

                Fila.Item("Campo8") = familia_desde
                Fila.Item("Campo22") = fam_descripcion_desde
                Fila.Item("Campo9") = familia_hasta
                If familia_hasta.Trim = "" Then
                    Fila.Item("Campo23") = "Todos"
                Else
                    Fila.Item("Campo23") = fam_descripcion_hasta
                End If

                Fila.Item("Campo10") = linea_desde
                Fila.Item("Campo24") = lin_descripcion_desde
                Fila.Item("Campo11") = linea_hasta
                If linea_hasta.Trim = "" Then
                    Fila.Item("Campo25") = "Todos"
                Else
                    Fila.Item("Campo25") = lin_descripcion_hasta
                End If

                Fila.Item("Campo12") = rubro_desde
                Fila.Item("Campo26") = rub_descripcion_desde
                Fila.Item("Campo13") = rubro_hasta
                If rubro_hasta.Trim = "" Then
                    Fila.Item("Campo27") = "Todos"
                Else
                    Fila.Item("Campo27") = rub_descripcion_hasta
                End If

                Fila.Item("Campo14") = fecha_desde
                If fecha_hasta.Trim = "" Then
                    Fila.Item("Campo15") = "Todos"
                Else
                    Fila.Item("Campo15") = fecha_hasta
                End If
                Fila.Item("Numero1") = i
                Data.Tables("Cabecera").Rows.Add(Fila)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Data
    End Function

    ''' <summary>
    ''' Lists the company's suppliers with their zone and recording user; condiciones is appended
    ''' verbatim as the tail of the statement, following the same blank-means-nothing rule as
    ''' InfClientes.
    ''' </summary>
    Public Function InfProveedores(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, Optional ByVal condiciones As String = "") As DataSet
        Dim Data As DataSet
        Data = New DataSet

        Data.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""


        ' NUMPROVEEDORORDEN left-pads the number with zeros to ten characters, so '42' becomes
        ' '0000000042' and text order matches numeric order; for a number longer than ten
        ' characters REPLICATE receives a negative count and returns NULL, which makes the whole
        ' expression NULL.
        sql = "SELECT RTRIM(P.NUMPROVEEDOR) AS NUMPROVEEDOR, RTRIM(P.NOMBRE) AS NOMBRE, RTRIM(P.APELLIDO) AS APELLIDO, " & vbCrLf & _
              " RTRIM(P.RUC) AS RUC, RTRIM(P.DIRECCION) AS DIRECCION, RTRIM(P.TELEFONO) AS TELEFONO," & vbCrLf & _
              " RTRIM(P.CELULAR) AS CELULAR, CONVERT(VARCHAR(10),P.FECGRA,103)AS FECHAGRABACION, RTRIM(Z.NUMZONA) AS NUMZONA, RTRIM(Z.DESZONA) AS DESZONA,(U.DESUSUARIO) AS DESUSUARIO, " & vbCrLf & _
              " replicate('0',10-len(P.NUMPROVEEDOR))+ltrim(rtrim(P.NUMPROVEEDOR)) as NUMPROVEEDORORDEN " & vbCrLf & _
              " FROM PROVEEDOR P, ZONA Z, USUARIO U WHERE P.CODEMPRESA = " & EmpCodigo & " And P.CODUSUARIO = U.CODUSUARIO AND P.CODZONA = Z.CODZONA "

        If condiciones.Trim.Length Then
            sql += condiciones
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader

            Try
                Dim Fila As DataRow
                Dim i As Long
                i = 0
                ' Surname goes to Campo2 and first name to Campo3, the reverse of the SELECT
                ' order; DESUSUARIO is not trimmed in the query, so it keeps any trailing spaces.
                While dar.Read
                    Fila = Data.Tables("Detalle").NewRow
                    Fila.Item("Campo1") = dar("NUMPROVEEDOR")
                    Fila.Item("Campo2") = dar("APELLIDO")
                    Fila.Item("Campo3") = dar("NOMBRE")
                    Fila.Item("Campo4") = dar("RUC")
                    Fila.Item("Campo5") = dar("DIRECCION")
                    Fila.Item("Campo6") = dar("TELEFONO")
                    Fila.Item("Campo7") = dar("CELULAR")
                    Fila.Item("Campo8") = dar("DESZONA")
                    Fila.Item("Campo9") = dar("DESUSUARIO")
                    Fila.Item("Campo10") = dar("FECHAGRABACION")

                    Data.Tables("Detalle").Rows.Add(Fila)
                    i = i + 1
                End While

                ' Unlike InfZona, the header holds only the company description and the row count,
                ' with no title size.
                Fila = Data.Tables("Cabecera").NewRow

                Fila.Item("Campo1") = EmpDescripcion
                Fila.Item("Numero1") = i
                Data.Tables("Cabecera").Rows.Add(Fila)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Data
    End Function

    ''' <summary>
    ''' Reads revaluation rows whose ACCION is 1, joined to the fixed asset for its description, and
    ''' returns the asset code, description, start year, previous value, accumulated depreciation
    ''' and depreciation quota, plus a header with the company, title size and count. The query is
    ''' restricted only by that join and the ACCION test.
    ''' </summary>
    Public Function InfCargaDeSaldosActivo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Tamano_Titulo As String) As DataSet
        Dim Data As DataSet
        Data = New DataSet

        Data.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""


        ' The ISNULL defaults only affect columns that are not copied below; the six copied values
        ' come back as stored, including DBNull.
        sql = " SELECT R.CODREVALUO, R.CODACTIVO, RTRIM(A.DESACTIVO) AS DESACTIVO, " & _
        " R.CODEMPRESA, " & vbCrLf & _
        " R.CODMONEDA, ISNULL(R.CODASIENTO, 0) AS CODASIENTO, R.CODSUCURSAL, " & _
        " ISNULL(R.CODASIDEP,0) AS CODASIDEP, " & vbCrLf & _
        " R.RAVALUOANTERIOR, R.DEPRECIAACUMULADA, R.COHEFICIENTE, " & _
        " ISNULL(R.VALORREVALUO, 0) AS VALORREVALUO,  " & vbCrLf & _
        " ISNULL(R.MONTOEJERCICIO,0) AS MONTOEJERCICIO, ISNULL(R.DIFERENCIA, 0) " & _
        " AS DIFERENCIA, R.CUOTADEPRE, " & vbCrLf & _
        " ISNULL(R.DEPREACU,0) AS DEPREACU, ISNULL(R.NETO,0) AS NETO, " & _
        " ISNULL(R.DEPREACUANTERIOR, 0) AS DEPREACUANTERIOR, " & vbCrLf & _
        " R.INICIO, R.FIN, ISNULL(R.FECHA, '') AS FECHA, R.FECGRA, R.ACCION FROM " & _
        " REVALUO R, ACTIVOFIJO A " & vbCrLf & _
        " WHERE R.CODACTIVO = A.CODACTIVO AND ACCION = 1 "


        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader

            Try
                Dim Fila As DataRow
                Dim i As Long
                i = 0
                While dar.Read
                    Fila = Data.Tables("Detalle").NewRow
                    Fila.Item("Campo1") = dar("CODACTIVO")
                    Fila.Item("Campo2") = dar("DESACTIVO")
                    ' Only the year of INICIO is kept. A DBNull INICIO makes CDate throw, which
                    ' skips the header row and propagates after the Finally blocks close the
                    ' reader and connection.
                    Fila.Item("Campo3") = CDate(dar("INICIO")).Year
                    Fila.Item("Numero1") = dar("RAVALUOANTERIOR")
                    Fila.Item("Numero2") = dar("DEPRECIAACUMULADA")
                    Fila.Item("Numero3") = dar("CUOTADEPRE")

                    Data.Tables("Detalle").Rows.Add(Fila)
                    i = i + 1
                End While
                Fila = Data.Tables("Cabecera").NewRow
                Fila.Item("Campo1") = EmpDescripcion
                ' Same fallback as InfZona: a title size that Val reads as 0 becomes 14.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                Fila.Item("Numero15") = Val(Tamano_Titulo)
                Fila.Item("Numero1") = i
                Data.Tables("Cabecera").Rows.Add(Fila)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return Data
    End Function

End Class
