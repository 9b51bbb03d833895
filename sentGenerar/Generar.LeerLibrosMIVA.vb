Imports System.Data
Imports System.Data.SqlClient
Imports BD.ABD

Partial Public Class Generar

#Region "LEER LIBROS CON VARIOS IVA (MIVA)"
    ''' <summary>
    ''' Debit side of the multi-VAT purchase book: like LeerLibroComprasDebe, but for the vouchers
    ''' whose VAT is itemised per code (CODIVA null). The reader is returned open and is also kept
    ''' in the field dr.
    ''' </summary>
    Public Function LeerLibroComprasDebeMIVA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Proveedor As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean, ByVal generarUNO As Boolean, ByVal Codigo_De_Comprobante As Long) As SqlDataReader
        ' Passes the column name CUENTAD to the shared builder. The builder splices it into the
        ' SELECT, GROUP BY and ORDER BY, so debit rows come out one per debit account within each
        ' group.
        Return LeerLibroComprasMIVA("CUENTAD", EmpCodigo, Fecha_Comprobante_Desde, Fecha_Comprobante_Hasta, Numero_Comprobante_Desde, Numero_Comprobante_Hasta, Codigo_Proveedor, todos, agruparCC, agruparTC, agruparM, agruparFC, Codigo_De_Comprobante)
    End Function

    ''' <summary>
    ''' Credit side of the multi-VAT purchase book, grouped and ordered by CUENTAH. It keeps the
    ''' same filters as LeerLibroComprasDebeMIVA so both sides total the same vouchers.
    ''' </summary>
    Public Function LeerLibroComprasHaberMIVA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Proveedor As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean, ByVal generarUNO As Boolean, ByVal Codigo_De_Comprobante As Long) As SqlDataReader
        ' This is the same builder call as the debit side, with CUENTAH in its place. Every filter
        ' argument is forwarded unchanged, which is what lets both sides cover one set of
        ' vouchers.
        Return LeerLibroComprasMIVA("CUENTAH", EmpCodigo, Fecha_Comprobante_Desde, Fecha_Comprobante_Hasta, Numero_Comprobante_Desde, Numero_Comprobante_Hasta, Codigo_Proveedor, todos, agruparCC, agruparTC, agruparM, agruparFC, Codigo_De_Comprobante)
    End Function

    ''' <summary>
    ''' Builds and runs the grouped query for both sides. Cuenta is concatenated into the SQL text,
    ''' so it must be a bare CONCOMPRAS column name, and the two public callers pass only CUENTAD or
    ''' CUENTAH. Rows with ACCION 1 or 2 are left out, as are rows carrying a CODIVA and rows
    ''' already linked to an entry through CODASIENTO. Amounts are summed per group.
    ''' </summary>
    Private Function LeerLibroComprasMIVA(ByVal Cuenta As String, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Proveedor As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean, ByVal Codigo_De_Comprobante As Long) As SqlDataReader
        Dim Abd As New BD.ABD
        ' The connection is opened into the cnn field and left open, because the returned reader
        ' needs it while its rows are read.
        cnn = Abd.Abrir
        sql = ""
        sql = " SELECT C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C.COTIZACION1, C.COTIZACION2, RTRIM(C.COMENTARIOD) AS COMENTARIOD, RTRIM(C.COMENTARIOH) AS COMENTARIOH, C." & Cuenta & ", " & _
              " SUM(C.IMPORTEEXENTA)   AS IMPORTEEXENTA, " & _
              " SUM(C.IMPORTEGRABADA)  AS IMPORTEGRABADA, " & _
              " SUM(C.IMPORTEIVA)      AS IMPORTEIVA, " & _
              " SUM(C.IMPORTERETENCION)AS IMPORTERETENCION, " & _
              " SUM(C.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO " & _
              " FROM CONCOMPRAS C " & _
              " WHERE C.ACCION <> 2 AND C.ACCION <> 1 AND C.CODIVA IS NULL AND C.CODASIENTO IS NULL AND C.CODEMPRESA = @EmpCodigo "

        ' The date filter applies only when both bounds are given; one empty bound drops it
        ' entirely. Style 103 in CONVERT reads the stored FECCOMPROBANTE as day/month/year, and
        ' BETWEEN includes both ends.
        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            sql = sql & " AND CONVERT(DATETIME, C.FECCOMPROBANTE, 103) BETWEEN " _
                & "(CAST(@FechaDesde AS DATETIME)) AND " _
                & "(CAST(@FechaHasta AS DATETIME)) "
        End If

        ' Zero in either bound turns the number range off: Desde 100 with Hasta 0 returns every
        ' NUMCOMPRA.
        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            sql = sql & " AND C.NUMCOMPRA BETWEEN @NumeroDesde AND @NumeroHasta "
        End If

        If todos = False Then
            sql = sql & " AND C.CODPROVEEDOR = @Proveedor "
        End If

        ' Zero means any voucher type.
        If Codigo_De_Comprobante <> 0 Then
            sql = sql & " AND C.CODCOMPROBANTE = @Comprobante "
        End If

        ' Both comment columns are part of the group. Two lines with the same centre, type,
        ' currency, account and rates but different comments therefore stay as two rows instead of
        ' being summed together.
        sql = sql & " GROUP BY C.CODCENTRO, C.CODCOMPROBANTE, C.CODMONEDA, C." & Cuenta & ", C.COTIZACION1, C.COTIZACION2, C.COMENTARIOD, C.COMENTARIOH "

        ' Each flag adds a key with a trailing comma, and the account column always closes the
        ' list, so the clause stays valid even with every flag False. For example, agruparCC and
        ' agruparM True with Cuenta CUENTAD gives ORDER BY CODCENTRO, CODMONEDA, CUENTAD.
        sql = sql & " ORDER BY "
        If agruparCC = True Then sql = sql & " CODCENTRO, "
        If agruparTC = True Then sql = sql & " CODCOMPROBANTE, "
        If agruparM = True Then sql = sql & " CODMONEDA, "
        If agruparFC = True Then sql = sql & " COTIZACION1, COTIZACION2, "
        sql = sql & " " & Cuenta & " "

        cmd = New SqlCommand(sql, cnn)
        ' Each optional parameter is added under exactly the same test as its SQL fragment above.
        ' If the two tests drift apart, the command either references an undeclared parameter or
        ' carries an extra one.
        cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde)
            cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta)
        End If
        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            cmd.Parameters.AddWithValue("@NumeroDesde", Numero_Comprobante_Desde)
            cmd.Parameters.AddWithValue("@NumeroHasta", Numero_Comprobante_Hasta)
        End If
        If todos = False Then cmd.Parameters.AddWithValue("@Proveedor", Codigo_Proveedor)
        If Codigo_De_Comprobante <> 0 Then cmd.Parameters.AddWithValue("@Comprobante", Codigo_De_Comprobante)
        ' As in the sibling readers, the reader is also kept in the field dr: the callers read dr.
        dr = cmd.ExecuteReader
        Return dr
    End Function

    ''' <summary>
    ''' Debit side of the multi-VAT sales book: like LeerLibroVentasDebe, but for the vouchers whose
    ''' VAT is itemised per code (CODIVA null). The reader is returned open and kept in dr.
    ''' </summary>
    Public Function LeerLibroVentasDebeMIVA(ByVal UsuCodigo As Long, ByVal EmpCodigo As Long, ByVal Fecha_Comprobante_Desde As String, ByVal Fecha_Comprobante_Hasta As String, ByVal Numero_Comprobante_Desde As Long, ByVal Numero_Comprobante_Hasta As Long, ByVal Codigo_Cliente As Long, ByVal todos As Boolean, ByVal agruparCC As Boolean, ByVal agruparTC As Boolean, ByVal agruparM As Boolean, ByVal agruparFC As Boolean) As SqlDataReader
        ' Builds its own query instead of using the purchase builder. It reads only CUENTAD from
        ' CONVENTAS, also drops rows whose CUENTAD is null, has no voucher-type filter and does
        ' not group by comments.
        Dim ABD1 As New BD.ABD
        cnn = ABD1.Abrir

        sql = ""
        sql = " SELECT CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAD, " & vbNewLine & _
        " SUM(CV.IMPORTEEXENTA)   AS IMPORTEEXENTA, " & vbNewLine & _
        " SUM(CV.IMPORTEGRABADA)  AS IMPORTEGRABADA, " & vbNewLine & _
        " SUM(CV.IMPORTEIVA)      AS IMPORTEIVA, " & vbNewLine & _
        " SUM(CV.IMPORTERETENCION)AS IMPORTERETENCION, " & vbNewLine & _
        " SUM(CV.IMPORTEBASEIMPO) AS IMPORTEBASEIMPO " & vbNewLine & _
        " FROM CONVENTAS CV " & vbNewLine & _
        " WHERE CV.ACCION <> 2 AND CV.ACCION <> 1 " & _
        " AND CV.CODIVA IS NULL AND CV.CODASIENTO IS NULL AND CV.CUENTAD IS NOT NULL AND CV.CODEMPRESA = @EmpCodigo "

        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            ' Here feccomprobante is compared directly, without CONVERT, so the bounds sent below
            ' carry explicit times of day.
            sql = sql & " AND CV.feccomprobante BETWEEN @FechaDesde AND @FechaHasta "
        End If

        ' As in the purchase builder, a zero in either bound turns the NUMCOMPROBANTE range off.
        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            sql = sql & " AND CV.NUMCOMPROBANTE BETWEEN @NumeroDesde AND @NumeroHasta "
        End If

        If todos = False Then sql = sql & " AND CV.CODCLIENTE = @Cliente "

        sql = sql & " GROUP BY CV.CODCENTRO, CV.CODCOMPROBANTE, CV.CODMONEDA, CV.COTIZACION1, CV.COTIZACION2, CV.CUENTAD "
        sql = sql & " ORDER BY "
        If agruparCC = True Then sql = sql & " CODCENTRO, "
        If agruparTC = True Then sql = sql & " CODCOMPROBANTE, "
        If agruparM = True Then sql = sql & " CODMONEDA, "
        If agruparFC = True Then sql = sql & " COTIZACION1, COTIZACION2, "
        ' CUENTAD always ends the ORDER BY, so the trailing comma added by any flag is always
        ' followed by a column.
        sql = sql & " CUENTAD "

        cmd = New SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
        If Fecha_Comprobante_Desde <> "" And Fecha_Comprobante_Hasta <> "" Then
            ' The whole last day is included, as in LeerLibroVentasDebe.
            cmd.Parameters.AddWithValue("@FechaDesde", Fecha_Comprobante_Desde & " 00:00:00.000")
            cmd.Parameters.AddWithValue("@FechaHasta", Fecha_Comprobante_Hasta & " 23:59:59.000")
        End If
        If Numero_Comprobante_Desde <> 0 And Numero_Comprobante_Hasta <> 0 Then
            cmd.Parameters.AddWithValue("@NumeroDesde", Numero_Comprobante_Desde)
            cmd.Parameters.AddWithValue("@NumeroHasta", Numero_Comprobante_Hasta)
        End If
        If todos = False Then cmd.Parameters.AddWithValue("@Cliente", Codigo_Cliente)
        dr = cmd.ExecuteReader
        Return dr
    End Function
#End Region

End Class
