' Reads and updates purchase records in CONCOMPRAS for one company over an inclusive date range
' passed as strings. Modificar sets the LIBRO flag on those purchases, hay reports whether none of
' them carry LIBRO = 1, and DsRecorrerDescripcion returns per-supplier totals converted with
' COTIZACION1. Each method gets its connection from ser.Abrir and stores the connection, command,
' reader or adapter in shared class fields, so those fields only describe the latest call.
Imports Funcion
Imports BD
Imports System.Data.SqlClient

Public Class COA

    ''' <summary>
    ''' Source of the connection that every method stores in cnn.
    ''' </summary>
    Dim ser As New ABD
    Dim sentFuncion As New Funcion.Funcion
    Dim sql As String
    Dim cmd As SqlCommand
    Dim ds As DataTable
    Dim dr As SqlDataReader
    Dim da As SqlDataAdapter
    Dim cnn As SqlConnection
    Dim strFecha As String
    Dim fecha As DateTime
    Dim b As DateTime

    ''' <summary>
    ''' Sets LIBRO to ESTADO for each purchase of codEmpresa dated from desde to hasta inclusive. It
    ''' returns False on any exception and True otherwise. The Finally block closes the connection
    ''' on both paths.
    ''' </summary>
    Public Function Modificar(ByVal codEmpresa As Int64, ByVal ESTADO As Byte, ByVal desde As String, ByVal hasta As String) As Boolean

        cnn = New SqlConnection
        cnn = ser.Abrir
        Try
            b = Now
            strFecha = b

            sql = ""

            ' The numeric arguments are concatenated into the text, while the two dates are sent
            ' as parameters.
            sql = " UPDATE CONCOMPRAS   SET LIBRO = " & ESTADO & "  WHERE   CODEMPRESA = " & codEmpresa & " AND  FECCOMPROBANTE >= @desde AND  FECCOMPROBANTE <= @hasta "
            cmd = New SqlCommand(sql, cnn)
            ' If turns Nothing into an empty string, so the parameter always has a value to send.
            cmd.Parameters.AddWithValue("@desde", If(desde, ""))
            cmd.Parameters.AddWithValue("@hasta", If(hasta, ""))
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns True only when no purchase of the company in the range has LIBRO = 1. Errors also
    ''' return False, so False alone does not tell marked rows apart from a failed query.
    ''' </summary>
    Public Function hay(ByVal codEmpresa As Int64, ByVal desde As String, ByVal hasta As String) As Boolean
        'COMPRAS

        cnn = New SqlConnection
        cnn = ser.Abrir
        Try

            b = Now
            strFecha = b
            'x factura
            sql = ""
            sql = " select count (libro) as cantidad from concompras  WHERE CODEMPRESA =   " & codEmpresa & " AND FECCOMPROBANTE >= @desde AND  FECCOMPROBANTE <= @hasta AND LIBRO = 1 "

            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@desde", If(desde, ""))
            cmd.Parameters.AddWithValue("@hasta", If(hasta, ""))
            ' COUNT without GROUP BY always yields one row, so the single Read is enough. The
            ' reader is left for cnn.Close in Finally to end.
            dr = cmd.ExecuteReader
            dr.Read()
            Dim cantidad As Integer = CInt(dr("cantidad"))
            ' For example, three marked purchases give cantidad 3 and the result False, while none
            ' gives True.
            If cantidad = 0 Then
                Return True
            End If

            Return False
        Catch
            Return False

        Finally
            cnn.Close()
        End Try

    End Function

    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Int64, ByVal desde As String, ByVal hasta As String) As DataTable

        cnn = New SqlConnection
        cnn = ser.Abrir
        sql = ""


        ' Three UNION ALL blocks, each grouped by supplier. The first covers taxed purchases with
        ' ACCION other than 2, and the second covers taxed ones with ACCION = 2 and repeats
        ' GRAVADA as TOTALIMPORTADA. The third covers untaxed purchases with zero base, tax and
        ' imported totals. In that block TOTALIMPORTADA comes before GRAVADA, but UNION matches by
        ' position and both are 0, so the columns are unaffected. Each row is converted and
        ' rounded before summing. For example, two rows with IMPORTEIVA 0.3 and COTIZACION1 5 give
        ' 2 + 2 = 4, not round(3.0) = 3.
        sql = " SELECT    " & _
" rtrim (MAX (E.NOMFANTASIA)) as NOMFANTASIA,  " & _
" rtrim (MAX(E.RUCCONTRIBUYENTE)) AS RUCCONTRIBUYENTE, " & _
" MAX (C.ACCION)AS ACCION,MAX (C.LIBRO)AS LIBRO , " & _
" RTRIM ( MAX (P.NOMBRE))AS NOMBRE, RTRIM (MAX (P.APELLIDO)) " & _
"  AS APELLIDO, REPLACE((REPLACE(MAX (RTRIM(P.RUC)),'-','')),' ','')   AS RUC, " & _
" ISNULL ( ROUND  (SUM ( ROUND((C.IMPORTEBASEIMPO)  * C.COTIZACION1,0)),0),0) AS TOTALBASEIMPO, " & _
" ISNULL  (ROUND(SUM ( ROUND ((C.IMPORTEGRABADA)  * C.COTIZACION1,0)),0),0)   AS GRAVADA, " & _
" ISNULL  (ROUND(SUM ( ROUND ((C.IMPORTEIVA )  * C.COTIZACION1,0)),0),0)   AS TOTALIVA, " & _
" 0 AS TOTALIMPORTADA, " & _
" ISNULL  (ROUND (SUM ((C.IMPORTEEXENTA  * C.COTIZACION1) + (C.IMPORTEGRABADA * C.COTIZACION1)),0),0) AS TOTALCOMPRA, " & _
" ISNULL  (ROUND (SUM ((C.IMPORTEEXENTA  * C.COTIZACION1)),0),0) AS TOTALEXENTA " & _
" FROM EMPRESA E, PROVEEDOR P,CONCOMPRAS C WHERE C.CODPROVEEDOR = P.CODPROVEEDOR AND C.ACCION <> 2 " & _
" AND C.FECCOMPROBANTE >= CAST(@desde AS DATETIME) AND C.FECCOMPROBANTE <= CAST(@hasta AS DATETIME) " & _
" AND E.CODEMPRESA =     " & codigo_de_busqueda & "   AND C.IMPORTEGRABADA > 0 " & _
" GROUP BY C.CODPROVEEDOR " & _
" UNION ALL " & _
" SELECT    " & _
" rtrim (MAX (E.NOMFANTASIA)) as NOMFANTASIA,  " & _
" rtrim (MAX(E.RUCCONTRIBUYENTE)) AS RUCCONTRIBUYENTE," & _
" MAX (C.ACCION)AS ACCION,MAX (C.LIBRO)AS LIBRO , " & _
" RTRIM ( MAX (P.NOMBRE))AS NOMBRE, RTRIM (MAX (P.APELLIDO)) " & _
"  AS APELLIDO, REPLACE((REPLACE(MAX (RTRIM(P.RUC)),'-','')),' ','') AS RUC, " & _
" ISNULL ( ROUND  (SUM ( ROUND((C.IMPORTEBASEIMPO)  * C.COTIZACION1,0)),0),0) AS TOTALBASEIMPO, " & _
" ISNULL  (ROUND(SUM ( ROUND ((C.IMPORTEGRABADA)  * C.COTIZACION1,0)),0),0)   AS GRAVADA, " & _
" ISNULL  (ROUND(SUM ( ROUND ((C.IMPORTEIVA )  * C.COTIZACION1,0)),0),0)   AS TOTALIVA, " & _
" ISNULL ( ROUND  (SUM ( ROUND((C.IMPORTEGRABADA)  * C.COTIZACION1,0)),0),0) AS TOTALIMPORTADA, " & _
" ISNULL  (ROUND (SUM ((C.IMPORTEEXENTA  * C.COTIZACION1) + (C.IMPORTEGRABADA * C.COTIZACION1)),0),0) AS TOTALCOMPRA, " & _
" ISNULL  (ROUND (SUM ((C.IMPORTEEXENTA  * C.COTIZACION1)),0),0) AS TOTALEXENTA " & _
" FROM EMPRESA E, PROVEEDOR P, CONCOMPRAS C " & _
" WHERE C.CODPROVEEDOR = P.CODPROVEEDOR AND C.ACCION = 2 " & _
" AND C.FECCOMPROBANTE >= CAST(@desde AS DATETIME) AND C.FECCOMPROBANTE <= CAST(@hasta AS DATETIME) " & _
" AND E.CODEMPRESA =     " & codigo_de_busqueda & "  AND C.IMPORTEGRABADA > 0  " & _
" GROUP BY C.CODPROVEEDOR " & _
" UNION ALL " & _
" SELECT    " & _
" rtrim (MAX (E.NOMFANTASIA)) as NOMFANTASIA,  " & _
" rtrim (MAX(E.RUCCONTRIBUYENTE)) AS RUCCONTRIBUYENTE ," & _
" MAX (C.ACCION)AS ACCION,MAX (C.LIBRO)AS LIBRO , " & _
" RTRIM ( MAX (P.NOMBRE))AS NOMBRE, RTRIM (MAX (P.APELLIDO)) " & _
"  AS APELLIDO, REPLACE((REPLACE(MAX (RTRIM(P.RUC)),'-','')),' ','') AS RUC, " & _
" 0 AS TOTALBASEIMPO, " & _
" 0 AS TOTALIMPORTADA, " & _
" 0 AS GRAVADA, " & _
" 0 AS TOTALIVA, " & _
" ISNULL  (ROUND (SUM ((C.IMPORTEEXENTA  * C.COTIZACION1) + (C.IMPORTEGRABADA * C.COTIZACION1)),0),0) AS TOTALCOMPRA, " & _
"   ISNULL (ROUND (SUM ( (C.IMPORTEEXENTA * C.COTIZACION1)),0),0)  AS TOTALEXENTA " & _
" FROM EMPRESA E, PROVEEDOR P,CONCOMPRAS C " & _
" WHERE  C.CODPROVEEDOR = P.CODPROVEEDOR AND " & _
" C.IMPORTEGRABADA = 0  AND C.FECCOMPROBANTE >= CAST(@desde AS DATETIME) AND C.FECCOMPROBANTE <= CAST(@hasta AS DATETIME) AND E.CODEMPRESA =     " & codigo_de_busqueda & "  GROUP BY C.CODPROVEEDOR  " & _
" ORDER BY GRAVADA DESC "

        ' The adapter runs the query on the connection opened above, with the same date parameters
        ' as the other methods.
        Try
            da = New SqlDataAdapter
            da = New SqlDataAdapter(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@desde", If(desde, ""))
            da.SelectCommand.Parameters.AddWithValue("@hasta", If(hasta, ""))
            ds = New DataTable
            da.Fill(ds)
            cnn.Close()
            Return ds

        Catch ex As Exception
            ' After the message the function ends without Return, so the caller receives Nothing.
            MsgBox(ex.ToString)
        End Try
    End Function
End Class
