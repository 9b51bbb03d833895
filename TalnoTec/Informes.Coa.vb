' Builds a report DataSet of purchase totals per supplier for one company over a date range. A
' report layout is loaded from an XML file into the shared ds, then one grouped SQL query over
' purchase vouchers is run through the shared cnn, cmd and dar. Each supplier row goes into the
' Detalle table, followed by a single Cabecera row with the company name, its RUC, and the month
' name and year of the start date. Errors are shown in a message box, and the DataSet is returned
' either way.
#Region "Imports"
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb

Imports Funcion.Funciones
Imports BD.ABD
#End Region

Partial Public Class Informes
    ''' <summary>
    ''' desde and hasta must be date text that both CType to Date and SQL Server's CAST can read,
    ''' because they are used in both places.
    ''' </summary>
    Function InfCoa(ByVal Direccion As String, ByVal codigo_de_busqueda As Long, ByVal EmpDescripcion As String, ByVal desde As String, ByVal hasta As String) As DataSet
        Dim meses As String
        ' The month and year come only from desde, so a range spanning several months is labelled
        ' with its first month.
        meses = MonthName(Month(CType(desde, Date)), False)
        Dim anho As Integer
        anho = Year(CType(desde, Date))
        meses = meses.ToUpper
        ' The previous DataSet is discarded so rows from an earlier report don't carry over;
        ' ReadXml must supply the Detalle and Cabecera tables filled below.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion) 'carga a la ds, el formato xml de FORMATOINFORMES

        cnn = ser.Abrir
        Dim cnt1 As Long
        Dim impuesto1, impuesto2, impuesto3, impuesto, cotizacion As Decimal
        sql = ""
        sql = ""
        ' Each voucher amount is multiplied by COTIZACION1 and rounded to whole units before
        ' summing. Vouchers with ACCION 1 are excluded. The subqueries split the taxable base into
        ' ACCION 2 (importacion) and ACCION 0 (nacionales) and sum tax from magiciva; isnull turns
        ' a supplier with no such vouchers into 0. Appending 23:59:59 to hasta makes the last day
        ' count in full.
        sql = " select 0 AS M, MAX(C.CODCONCOMPRA) AS CODCONCOMPRAS , MAX(C.NUMCOMPROBANTE) AS NUMCOMPROBANTE, " & vbCrLf & _
" MAX(C.CODPROVEEDOR) AS CODPROVEEDOR, MAX(P.NUMPROVEEDOR) AS NUMPROVEEDOR, MAX(P.RUC) AS RUC, " & vbCrLf & _
" MAX(RTRIM(P.APELLIDO)+RTRIM(P.NOMBRE)) AS NOMPROVEEDOR, MAX(E.RUCCONTRIBUYENTE) AS RUCEMPRESA, " & vbCrLf & _
" MAX(C.FECCOMPROBANTE) AS FECHACOMPROBANTE, SUM(ROUND(C.IMPORTEGRABADA*C.COTIZACION1,0)) AS TOTALGRAVADA," & vbCrLf & _
" SUM(ROUND(C.IMPORTEEXENTA*C.COTIZACION1,0)) AS TOTALEXENTA, SUM(ROUND(C.IMPORTEBASEIMPO*C.COTIZACION1,0)) AS BASEIMPONIBLE," & vbCrLf & _
" isnull((select sum(round(cc.importebaseimpo* cc.cotizacion1,0))  from concompras cc where cc.codproveedor = max(p.codproveedor) and cc.accion = 2 and cc.FECCOMPROBANTE BETWEEN CAST(@desde + ' 00:00:00' AS DATETIME) AND CAST(@hasta + ' 23:59:59' AS DATETIME) group by cc.codproveedor),0) as importacion," & vbCrLf & _
" isnull((select sum(round(cc.importebaseimpo* cc.cotizacion1,0))  from concompras cc where cc.codproveedor = max(p.codproveedor) and cc.accion = 0 and cc.FECCOMPROBANTE BETWEEN CAST(@desde + ' 00:00:00' AS DATETIME) AND CAST(@hasta + ' 23:59:59' AS DATETIME) group by cc.codproveedor),0) as NACIONALES,   " & vbCrLf & _
" isnull((select sum(round(i.impuesto* cc.cotizacion1,0))  from concompras cc, magiciva i where cc.codconcompra= i.codconcompra and cc.codproveedor = max(p.codproveedor) and cc.accion <> 1 and cc.feccomprobante BETWEEN CAST(@desde + ' 00:00:00' AS DATETIME) AND CAST(@hasta + ' 23:59:59' AS DATETIME) group by cc.codproveedor),0) as iva," & vbCrLf & _
" MAX(C.COTIZACION1) AS COTIZACION1, MAX(C.COTIZACION2) AS COTIZACION2," & vbCrLf & _
" MAX(C.CODMONEDA) AS CODMONEDA, MAX(C.ACCION) AS ACCION " & vbCrLf & _
" FROM CONCOMPRAS C, PROVEEDOR P, Empresa E" & vbCrLf & _
" WHERE P.CODPROVEEDOR = C.CODPROVEEDOR" & vbCrLf & _
" AND C.CODEMPRESA = E.CODEMPRESA " & vbCrLf & _
" AND C.FECCOMPROBANTE BETWEEN CAST(@desde + ' 00:00:00' AS DATETIME) AND CAST(@hasta + ' 23:59:59' AS DATETIME)" & vbCrLf & _
" AND C.CODEMPRESA = " & codigo_de_busqueda & " " & vbCrLf & _
" AND C.ACCION <> 1 " & vbCrLf & _
" GROUP BY C.CODPROVEEDOR " & vbCrLf & _
" ORDER BY BASEIMPONIBLE DESC"
        Try
            'reader para la cuenta
            cmd = New SqlCommand(sql, cnn)
            ' A timeout of 0 lets the query run without a time limit.
            cmd.CommandTimeout = 0
            cmd.Parameters.AddWithValue("@desde", desde)
            cmd.Parameters.AddWithValue("@hasta", hasta)
            dar = cmd.ExecuteReader
            Try
                Dim contador As Long
                Dim dr As DataRow
                Dim baseimponible, rc, fc, cc, montofc, montorc, montocc, Rece, Fact, Comp, iva, fechan, totalafectado As Decimal
                Dim mundial As Long
                Dim rucEmpresa As String
                Dim base As Integer
                Dim mm As String
                Dim codmoneda, codproveedor, ptousd As String
                contador = 0
                mm = ""
                While dar.Read
                    dr = ds.Tables("Detalle").NewRow
                    dr.Item("campo4") = dar("NOMPROVEEDOR")
                    dr.Item("campo5") = dar("RUC")
                    dr.Item("numero1") = dar("NACIONALES")
                    dr.Item("Numero2") = dar("IVA")
                    dr.Item("Numero3") = dar("TOTALEXENTA")
                    dr.Item("Numero6") = dar("IMPORTACION")
                    ' The row total adds four columns; for example, nacionales 1,000,000 + exenta
                    ' 200,000 + IVA 100,000 + importacion 0 gives 1,300,000.
                    dr.Item("Numero4") = dar("NACIONALES") + dar("TOTALEXENTA") + dar("IVA") + dar("IMPORTACION")

                    baseimponible = CType(dar("baseimponible"), Decimal)
                    rucEmpresa = CType(dar("RUCEMPRESA"), String)

                    ' The threshold is strict: a base of 499,999 gets Numero5 = 1 (smaller
                    ' suppliers), while exactly 500,000 gets 0 (larger suppliers).
                    If baseimponible < 500000 Then
                        dr.Item("Numero5") = 1
                        dr.Item("campo6") = "TOTAL DE PROVEEDORES MENORES A Gs.500.000."
                    Else
                        dr.Item("Numero5") = 0
                        dr.Item("campo6") = "TOTAL DE PROVEEDORES MAYORES A Gs.500.000."
                    End If

                    If baseimponible < 500000 Then
                        dr.Item("Numero5") = 1
                        dr.Item("campo6") = "TOTAL DE PROVEEDORES MENORES A Gs.500.000."
                    Else
                        dr.Item("Numero5") = 0
                        dr.Item("campo6") = "TOTAL DE PROVEEDORES MAYORES A Gs.500.000."
                    End If
                    ds.Tables("Detalle").Rows.Add(dr)
                    contador = contador + 1
                End While
                ' The header is added once, after the loop, using the RUC from the last supplier
                ' row read; every row carries the same company because the query filters on one
                ' CODEMPRESA.
                dr = ds.Tables("Cabecera").NewRow
                dr.Item("Campo1") = EmpDescripcion
                dr.Item("Campo2") = rucEmpresa
                dr.Item("Campo6") = meses
                dr.Item("Campo7") = anho
                ds.Tables("Cabecera").Rows.Add(dr)

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                ' The reader is closed before the connection, which cannot be closed cleanly while
                ' a reader is still open on it.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Cerrar runs here as well, so the connection is released even when the command fails
            ' before the inner block is reached.
            ser.Cerrar(cnn)
        End Try
        Return ds
    End Function
End Class
