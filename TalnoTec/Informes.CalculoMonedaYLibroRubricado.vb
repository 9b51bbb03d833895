' Converts amounts between a main, a secondary and any other currency, and builds the data set for
' a numbered ledger report. InfLibroRubricado reloads the class-level data set from an XML file,
' which must already define "Cabecera" and "Detalle" tables. It fills one header row per company
' record from a database query, then adds one detail row per page. The connection, command,
' reader, SQL text and data set are class fields that the method replaces on every call.
Imports System.data
Imports System.data.sqlclient

Partial Public Class Informes

    ''' <summary>
    ''' Both rates are read as units of the other currency per unit of main or secondary. For
    ''' example, a report in main currency with a movement of 100 in secondary, Cotizacion2 = 6 and
    ''' Cotizacion1 = 3, gives 100 * 6 / 3 = 200. A zero rate on a dividing path throws
    ''' DivideByZeroException.
    ''' </summary>
    Private Function CalculoMoneda(ByVal Moneda_del_Informe As Integer, ByVal Cotizacion1 As Decimal, ByVal Cotizacion2 As Decimal, ByVal Importe_Del_Movimiento As Decimal, ByVal Moneda_Del_Movimiento As Integer, ByVal Redondear As Short, ByVal Moneda_Principal As Integer, ByVal Moneda_Secundaria As Decimal) As Decimal
        Dim Veces As Integer = 0
        Dim Importe_Redondeado As Decimal
        ' The loop runs exactly once, because Veces is 1 after the first pass. Exit Do acts only
        ' as an early break once a case has matched.
        Do
            If Moneda_del_Informe = Moneda_Principal Then
                '-------------------Desean ver balance en Mon Principal 
                'si la trx esta en mon principal
                If Moneda_Del_Movimiento = Moneda_Principal Then Importe_Redondeado = Importe_Del_Movimiento : Exit Do
                'si la trx esta en mon secundaria
                If Moneda_Del_Movimiento = Moneda_Secundaria Then Importe_Redondeado = (Importe_Del_Movimiento * Cotizacion2) / Cotizacion1 : Exit Do
                'si la trx esta en mon alterna
                If Moneda_Del_Movimiento <> Moneda_Principal And Moneda_Del_Movimiento <> Moneda_Secundaria Then Importe_Redondeado = Importe_Del_Movimiento / Cotizacion1 : Exit Do

            End If
            ' The other-currency branch in this block has no Exit Do. It still ends correctly,
            ' because the next block's test is false when the report is in secondary currency.
            If Moneda_del_Informe = Moneda_Secundaria Then
                '-------------------Desean ver balance en Mon Secundaria
                'si la trx esta en mon principal
                If Moneda_Del_Movimiento = Moneda_Principal Then Importe_Redondeado = (Importe_Del_Movimiento * Cotizacion1) / Cotizacion2 : Exit Do
                'si la trx esta en mon secundaria
                If Moneda_Del_Movimiento = Moneda_Secundaria Then Importe_Redondeado = Importe_Del_Movimiento : Exit Do
                'si la trx esta en mon alterna
                If Moneda_Del_Movimiento <> Moneda_Principal And Moneda_Del_Movimiento <> Moneda_Secundaria Then Importe_Redondeado = Importe_Del_Movimiento / Cotizacion2
            End If
            If Moneda_del_Informe <> Moneda_Principal And Moneda_del_Informe <> Moneda_Secundaria Then
                '-------------------Desean ver balance en Mon Alterna
                'si la trx esta en mon principal
                If Moneda_Del_Movimiento = Moneda_Principal Then Importe_Redondeado = Importe_Del_Movimiento * Cotizacion1 : Exit Do
                'si la trx esta en mon secundaria
                If Moneda_Del_Movimiento = Moneda_Secundaria Then Importe_Redondeado = Importe_Del_Movimiento * Cotizacion2 : Exit Do
                'si la trx esta en mon alterna
                If Moneda_Del_Movimiento <> Moneda_Principal And Moneda_Del_Movimiento <> Moneda_Secundaria Then Importe_Redondeado = Importe_Del_Movimiento : Exit Do
            End If
            Veces += 1
        Loop Until Veces > 0
        ' Decimal Math.Round uses banker's rounding, so 2.345 rounded to 2 places gives 2.34.
        ' Redondear must be between 0 and 28, or the call throws.
        Return Math.Round(Importe_Redondeado, Redondear)
    End Function

    Public Function InfLibroRubricado(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal NumeroInicio As Long, ByVal Paginas As Long, Optional ByVal Titulo_de_Informe As String = "", Optional ByVal Tamano_Titulo As String = "") As DataSet

        ' Disposing and recreating the field drops the rows from any earlier call before the XML
        ' file loads the table layout again.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)

' An error outside the header query is passed on to the caller.
Try

        Dim Folio As Long
        Dim RowDet As DataRow
        Dim ABD As New BD.ABD
        ' The header query and its reader use this connection, which is closed just after the
        ' query and before the page rows are built.
        cnn = ABD.Abrir

        sql = " SELECT " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                " & vbCrLf & _
            " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA," & vbTab & "        " & vbCrLf & _
            " RTRIM(isnull(e.nomcontribuyente,   '')) " & vbTab & vbTab & "AS NOMCONTRIBUYENTE," & vbTab & vbCrLf & _
            " RTRIM(isnull(e.ruccontribuyente,   '')) " & vbTab & vbTab & "AS RUCCONTRIBUYENTE, " & vbTab & vbCrLf & _
            " RTRIM(isnull(e.nomrepresentante,   '')) " & vbTab & vbTab & "AS NOMREPRESENTANTE, " & vbTab & vbCrLf & _
            " RTRIM(isnull(e.rucrepresentante,   ''))" & vbTab & vbTab & "AS RUCREPRESENTANTE, " & vbTab & vbCrLf & _
            " RTRIM(isnull(c.nomcontador,        '')) " & vbTab & vbTab & "AS NOMCONTADOR,    " & vbTab & "    " & vbCrLf & _
            " RTRIM(isnull(c.ruccontador,        '')) " & vbTab & vbTab & "AS RUCONTADOR,     " & vbTab & "    " & vbCrLf & _
            " RTRIM(isnull(c.formularionro,      '')) " & vbTab & vbTab & "AS FORMULARIONRO,   " & vbTab & vbCrLf & _
            " RTRIM(isnull(c.nroorden2,          ''))    " & vbTab & "AS NROORDEN," & vbTab & vbTab & "    " & vbCrLf & _
            " RTRIM(isnull(c.inicio," & vbTab & vbTab & "     ''))" & vbTab & "    AS INICIO," & vbTab & vbTab & "        " & vbCrLf & _
            " RTRIM(isnull(c.fin," & vbTab & vbTab & "         ''))       AS FIN   " & vbTab & vbTab & vbTab & "    " & vbCrLf & _
            " FROM empresa e, conparametro c                      " & vbTab & vbTab & vbTab & "        " & vbCrLf & _
            " WHERE e.codempresa =  c.codempresa               " & vbTab & vbTab & vbTab & vbTab & "        " & vbCrLf & _
            " AND e.codempresa = " & EmpCodigo & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "            "

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            ' The empty Catch blocks here and below swallow reader and query errors. The report
            ' then continues with no header row instead of failing.
            Try
                Do While dar.Read
                    RowDet = ds.Tables("Cabecera").NewRow
                    RowDet.Item("Campo1") = dar.Item("NOMCONTRIBUYENTE")
                    RowDet.Item("Campo2") = dar.Item("RUCCONTRIBUYENTE")
                    RowDet.Item("Campo3") = Titulo_de_Informe
                    ' A missing or non-numeric size makes Val return 0, so the title size falls
                    ' back to 14.
                    If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                    RowDet.Item("Numero15") = Val(Tamano_Titulo)

                    ds.Tables("Cabecera").Rows.Add(RowDet)

                Loop
                dar.Close()
            Catch
            End Try
        Catch
        End Try

        cnn.Close()
        ABD.Cerrar(cnn)

        ' Adds one row per page, numbered consecutively. For example, NumeroInicio 101 with
        ' Paginas 3 gives 101, 102 and 103. Zero or negative Paginas adds no rows.
        For Folio = 1 To Paginas
            RowDet = ds.Tables("Detalle").NewRow
            RowDet.Item("Campo1") = NumeroInicio
            RowDet.Item("Campo2") = "Nº : "
            ds.Tables("Detalle").Rows.Add(RowDet)
            NumeroInicio += 1
        Next

    Catch
        ' A bare Throw rethrows the same exception and keeps its original stack trace.
        Throw
    End Try
        Return ds

    End Function

End Class
