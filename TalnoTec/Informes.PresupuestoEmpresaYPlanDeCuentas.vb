' Builds report DataSets for a budget, the company list and the chart of accounts. Each function
' first loads the table layout from the XML file at Direccion, then opens a connection through the
' shared cnn. It runs one query through the shared cmd and dar and copies each reader row into a
' detail table. It adds a header row whose title size falls back to 14 and returns the DataSet.
' Because sql, cmd, dar and cnn are shared variables rather than locals, each call reassigns them,
' and the reader and connection are closed in Finally blocks before returning. Errors are shown in
' a message box, and whatever rows were already added are still returned.
Imports System.Data.SqlClient
Imports System.Math


Partial Public Class Informes

    ''' <summary>
    ''' Returns "Detail" rows per account carrying budget amounts for months mes through ames,
    ''' converted by the currency rules below, plus one "Header" row with the period texts, dates
    ''' and row count.
    ''' </summary>
    Public Function InfPresupuesto(ByVal Direccion As String, _
                                ByVal EmpCodigo As Long, _
                                ByVal EmpDescripcion As String, _
                                ByVal SucCodigo As Long, _
                                ByVal SucDescripcion As String, _
                                ByVal fecini As String, _
                                ByVal fecfin As String, _
                                ByVal mes As Integer, _
                                ByVal ames As Integer, _
                                ByVal Ingresos As String, _
                                ByVal Egresos As String, _
                                ByVal texmes As String, _
                                ByVal texames As String, _
                                ByVal Desde_Sucursal As Long, _
                                ByVal Hasta_Sucursal As Long, _
                                ByVal Tamano_Titulo As String, _
                                Optional ByVal FactorCambio As Integer = 0, _
                                Optional ByVal MonInforme As Integer = 1, _
                                Optional ByVal MonPrincipal As Integer = 0, _
                                Optional ByVal MonSecundaria As Integer = 0) As DataSet

        Dim auxiliar As String
        Dim ds As New DataSet
        Dim drw As DataRow
        Dim correcto As Boolean
        Dim Contador As Long

        Dim Tituloauxiliar As String
        auxiliar = " "
        Tituloauxiliar = auxiliar

        ' The tables "Detalle" and "Cabecera" and their columns come only from this XML file, so
        ' it must be read before any NewRow call.
        ds.ReadXml(Direccion)

        Dim serial As New BD.ABD
        cnn = serial.Abrir

        Dim cba As Long

        sql = ""
        ' Groups budget rows by budget code and account, taking the maximum of each month rather
        ' than a sum. mesInfN is that month multiplied by the maximum cotizacion1. tipo is
        ' INGRESOS when the account number begins with the @Ingresos prefix and GASTOS otherwise,
        ' so with Ingresos "4" account 41010 is INGRESOS. Only accounts beginning with either
        ' prefix and budgets of the year of @fecini are kept.
        sql = "select pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta,avg(pr.cotizacion2) as cotizacion3, " & vbCrLf & _
          " max (pr.cotizacion1) as cotizacion1, max (pr.cotizacion2) as cotizacion2, max (pr.codmoneda) as codmoneda, " & vbCrLf & _
          "(CASE when Substring(cast(pl.numplancuenta as VARCHAR(13)),1, len(@Ingresos)) = @Ingresos then " & vbCrLf & _
          "'INGRESOS' else 'GASTOS' End) as tipo, max(pr.mes1) as mes1, max(pr.mes2) as mes2, max(pr.mes3) as mes3, max(pr.mes4) as mes4, " & vbCrLf & _
          "max(pr.mes5) as mes5, max(pr.mes6) as mes6, max(pr.mes7) as mes7, max(pr.mes8) as mes8, max(pr.mes9) as mes9, max(pr.mes10) as mes10, " & vbCrLf & _
          "max(pr.mes11) as mes11, max(pr.mes12) as mes12, " & vbCrLf & _
          "(max(pr.mes1) * max (pr.cotizacion1)) as mesInf1, (max(pr.mes2) * max (pr.cotizacion1)) as mesInf2, (max(pr.mes3) * max (pr.cotizacion1)) as mesInf3, (max(pr.mes4) * max (pr.cotizacion1)) as mesInf4, " & vbCrLf & _
          "(max(pr.mes5) * max (pr.cotizacion1)) as mesInf5,  (max(pr.mes6) * max (pr.cotizacion1)) as mesInf6,  (max(pr.mes7) * max (pr.cotizacion1)) as mesInf7,  (max(pr.mes8) * max (pr.cotizacion1)) as mesInf8,  (max(pr.mes9) * max (pr.cotizacion1)) as mesInf9,  (max(pr.mes10) * max (pr.cotizacion1)) as mesInf10, " & vbCrLf & _
          "(max(pr.mes11) * max (pr.cotizacion1)) as mesInf11,  (max(pr.mes12) * max (pr.cotizacion1)) as mesInf12 " & vbCrLf & _
          "from plancuentas pl, presupuesto pr " & vbCrLf & _
          "WHERE pr.codempresa = " & EmpCodigo & " " & vbCrLf & _
          "and pr.codpresupuesto = pl.codplancuenta " & vbCrLf & _
          "and pr.codanho = year(@fecini) " & vbCrLf & _
          "and (Substring(cast(numplancuenta as VARCHAR(13)),1, len(@Ingresos)) = @Ingresos " & vbCrLf & _
          "or Substring(cast(numplancuenta as VARCHAR(13)),1, len(@Egresos)) = @Egresos) "

        ' The branch range is applied only when both bounds are nonzero; otherwise budgets of
        ' every branch are grouped together.
        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
            sql = sql + " AND pr.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & " "
        End If

        ' Appended after the optional branch filter because GROUP BY must follow the whole WHERE
        ' clause.
        sql = sql + "group by pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta " & vbCrLf & _
          "order by pr.codpresupuesto, pl.numplancuenta, pl.desplancuenta "

        Dim sRowTotal As Long = 0

        Dim tipo As String
        Dim Codigo As Long

        Dim totIng1 As Decimal = 0
        Dim totIng2 As Decimal = 0
        Dim totGas1 As Decimal = 0
        Dim totGas2 As Decimal = 0

        Dim contar As Long = 0

        Dim numero1 As Decimal
        Dim numero2 As Decimal
        Dim numero3 As Decimal
        Dim numero4 As Decimal
        Dim numero5 As Decimal
        Dim numero6 As Decimal
        Dim numero7 As Decimal
        Dim numero8 As Decimal
        Dim numero9 As Decimal
        Dim numero10 As Decimal
        Dim numero11 As Decimal
        Dim numero12 As Decimal

        Dim m As Decimal = 0

        Dim mess As String
        Dim suc As String
        Dim afo As String


        Try
            Try
                cmd = New SqlCommand(sql, cnn)
                ' A Nothing argument is sent as an empty string, because AddWithValue cannot take
                ' Nothing as a parameter value.
                cmd.Parameters.AddWithValue("@Ingresos", If(Ingresos, ""))
                cmd.Parameters.AddWithValue("@Egresos", If(Egresos, ""))
                cmd.Parameters.AddWithValue("@fecini", If(fecini, ""))
                dar = cmd.ExecuteReader()
            Catch ex As Exception
                ' On a failed query the DataSet is returned with its loaded schema but no rows.
                MsgBox(ex.ToString)
                cnn.Close()
                Return ds
            End Try

            Try
                Contador = 0
                Dim conta As Integer = 0
                numero1 = 0
                numero2 = 0
                numero3 = 0
                numero4 = 0
                numero5 = 0
                numero6 = 0
                numero7 = 0
                numero8 = 0
                numero9 = 0
                numero10 = 0
                numero11 = 0
                numero12 = 0
                contar = 0
                m = 0


                Orden = 0


                mess = "mes" + Str(mes).Trim
                While dar.Read()
                    ' Each reader row becomes one detail row. All twelve amounts start at 0, so
                    ' months outside mes..ames stay 0 in the report.
                    drw = ds.Tables("Detalle").NewRow

                    drw("Campo1") = dar("numplancuenta")
                    drw("Campo2") = dar("desplancuenta")
                    drw("Campo3") = dar("tipo")
                    drw("Numero1") = 0
                    drw("Numero2") = 0
                    drw("Numero3") = 0
                    drw("Numero4") = 0
                    drw("Numero5") = 0
                    drw("Numero6") = 0
                    drw("Numero7") = 0
                    drw("Numero8") = 0
                    drw("Numero9") = 0
                    drw("Numero10") = 0
                    drw("Numero11") = 0
                    drw("Numero12") = 0

                    ' The budget's currency code decides, together with MonInforme and
                    ' MonSecundaria, whether amounts are copied raw, taken as mesInf, or divided.
                    tempCODMONEDA = dar("CODMONEDA")

                    Dim i1 As Integer = 0
                    ' A nonzero FactorCambio overrides the stored quotes: it becomes the divisor
                    ' for every converted amount.
                    If FactorCambio <> 0 Then

                        If MonInforme = tempCODMONEDA Then

                            If MonSecundaria = tempCODMONEDA Then

                                ' Column names are built as "mesInf"/"numero" plus the month; Str
                                ' gives a leading space for positive numbers, so Trim is needed to
                                ' get "mesInf3" rather than "mesInf 3".
                                For i1 = mes To ames Step 1
                                    mess = "mesInf" + Str(i1).Trim
                                    suc = "numero" + Str(i1).Trim
                                    aux.Text = 0
                                    aux.Text = dar(mess)
                                    aux.TextoSQL(aux.Text)
                                    ' Example: mes3 = 100 and cotizacion1 = 7000 give mesInf3 =
                                    ' 700000, and with FactorCambio 7000 Numero3 becomes 100.
                                    drw(suc) = aux.Text / FactorCambio
                                Next
                            Else

                                ' Budget already in the report currency and not the secondary one:
                                ' monthly amounts are copied unchanged.
                                For i1 = mes To ames Step 1
                                    mess = "mes" + Str(i1).Trim
                                    suc = "numero" + Str(i1).Trim
                                    drw(suc) = dar(mess)
                                Next
                            End If
                        Else

                            ' Any other budget currency is converted with the same mesInf /
                            ' FactorCambio formula as the branch above.
                            For i1 = mes To ames Step 1
                                mess = "mesInf" + Str(i1).Trim
                                suc = "numero" + Str(i1).Trim
                                aux.Text = 0
                                aux.Text = dar(mess)
                                aux.TextoSQL(aux.Text)
                                drw(suc) = aux.Text / FactorCambio
                            Next
                        End If
                    Else

                        ' Without a FactorCambio, the row's maximum cotizacion2 is the divisor.
                        ' When that is 0, the average cotizacion2 is used instead.
                        tempCotizacion2 = dar("COTIZACION2")


                        If tempCotizacion2 = 0 Then
                            tempCotizacion2 = dar("cotizacion3")
                        End If


                        ' Same currency as the report: no conversion at all.
                        If MonInforme = tempCODMONEDA Then
                            For i1 = mes To ames Step 1
                                mess = "mes" + Str(i1).Trim
                                suc = "numero" + Str(i1).Trim
                                drw(suc) = dar(mess)
                            Next

                        Else
                            ' Budget in the secondary currency: mesInf, the amount times
                            ' cotizacion1, is used without division.
                            If MonSecundaria = tempCODMONEDA Then
                                For i1 = mes To ames Step 1
                                    mess = "mesInf" + Str(i1).Trim
                                    suc = "numero" + Str(i1).Trim
                                    aux.Text = 0
                                    aux.Text = dar(mess)
                                    aux.TextoSQL(aux.Text)
                                    drw(suc) = aux.Text
                                Next

                            Else

                                i1 = 0
                                ' Remaining currencies: mesInf divided by cotizacion2. Example:
                                ' mesInf4 = 500000 with cotizacion2 = 5000 gives Numero4 = 100.
                                For i1 = mes To ames Step 1
                                    mess = "mesInf" + Str(i1).Trim
                                    suc = "numero" + Str(i1).Trim
                                    aux.Text = 0
                                    aux.Text = dar(mess)
                                    aux.TextoSQL(aux.Text)
                                    drw(suc) = aux.Text / tempCotizacion2
                                Next
                            End If
                        End If
                    End If

                    ' sRowTotal counts only rows that were added. It is written into the header
                    ' after the loop.
                    ds.Tables("Detalle").Rows.Add(drw)
                    sRowTotal = sRowTotal + 1
                End While

                '******tabla cabecera
                drw = ds.Tables("Cabecera").NewRow

                drw("Campo1") = EmpDescripcion

                ' Val yields 0 for zero or non-numeric text, so any such title size falls back to
                ' 14 points before being stored in Numero15.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drw("Numero15") = Val(Tamano_Titulo)

                drw("Campo2") = texmes
                drw("Campo3") = texames
                drw("Campo4") = fecini
                drw("Campo5") = fecfin
                ' The header is added only if the whole read loop finished. An exception inside it
                ' skips the header but keeps the detail rows already added.
                drw("Numero1") = sRowTotal

                ds.Tables("Cabecera").Rows.Add(drw)

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                ' Runs on success and on failure, so the reader and connection are closed before
                ' ds is returned.
                dar.Close()
                cnn.Close()
            End Try

        Finally
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Lists every row of EMPRESA, since the query has no filter on EmpCodigo. It adds a header
    ''' with the company description, title size and row count.
    ''' </summary>
    Public Function InfEmpresa( _
                    ByVal Direccion As String, _
                    ByVal EmpCodigo As Long, _
                    ByVal EmpDescripcion As String, _
                    ByVal SucCodigo As Long, _
                    ByVal SucDescripcion As String, _
                    ByVal Tamano_Titulo As String _
                ) As DataSet

        Dim ds As New DataSet
        Dim drw As DataRow


        ' Loads the "Detalle" and "Cabecera" tables from the XML layout before rows are created.
        ds.ReadXml(Direccion)

        cnn = ser.Abrir

        Dim cba As Long

        sql = ""
        ' RTRIM strips trailing padding from the fixed-width text columns before they are copied
        ' into the report.
        sql = "SELECT CODEMPRESA, RTRIM(NOMFANTASIA) AS NOMFANTASIA, RTRIM(NOMCONTRIBUYENTE) AS NOMCONTRIBUYENTE, RTRIM(RUCCONTRIBUYENTE) AS RUCCONTRIBUYENTE,  " & vbCrLf & _
          "RTRIM(DESEMPRESA) AS DESEMPRESA, RTRIM(DIRECCION) AS DIRECCION, RTRIM(TELEFONO) AS TELEFONO FROM EMPRESA"


        Try
            cmd = New SqlCommand(sql, cnn)
            ' ExecuteReader sits outside the inner Try, so a query failure is not caught here: the
            ' outer Finally calls ser.Cerrar and the exception reaches the caller.
            dar = cmd.ExecuteReader()
            Try
                Dim num As Long = 0

                While dar.Read()
                    drw = ds.Tables("Detalle").NewRow

                    drw("Campo1") = dar("CODEMPRESA")
                    drw("Campo2") = dar("NOMFANTASIA")
                    drw("Campo3") = dar("NOMCONTRIBUYENTE")
                    drw("Campo4") = dar("RUCCONTRIBUYENTE")
                    drw("Campo5") = dar("DESEMPRESA")
                    drw("Campo6") = dar("DIRECCION")
                    drw("Campo7") = dar("TELEFONO")

                    ds.Tables("Detalle").Rows.Add(drw)
                    ' num counts the companies read and becomes Numero1 of the header row.
                    num = num + 1
                End While

                '******tabla cabecera
                drw = ds.Tables("Cabecera").NewRow

                drw("Campo1") = EmpDescripcion

                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drw("Numero15") = Val(Tamano_Titulo)

                drw("Numero1") = num

                ds.Tables("Cabecera").Rows.Add(drw)

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                ' The reader is closed first, then the connection, then the connection is passed
                ' to ser.Cerrar.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ' Runs on every exit path, including a failed ExecuteReader, so ser.Cerrar is reached
            ' even when the inner block never started.
            ser.Cerrar(cnn)
        End Try

        Return ds
    End Function


    ''' <summary>
    ''' Fills table 0 with one header row and table 1 with the company's accounts in hierarchical
    ''' order. Each description is then indented by account level.
    ''' </summary>
    Public Function InfPlanDeCuentas( _
                    ByVal Direccion As String, _
                    ByVal EmpCodigo As Long, _
                    ByVal EmpDescripcion As String, _
                    ByVal SucCodigo As Long, _
                    ByVal SucDescripcion As String, _
                    ByVal Tamano_Titulo As String _
                ) As DataSet

        Dim ds As New DataSet
        Dim drw As DataRow
        Dim Contador As Long

        ds.ReadXml(Direccion)

        Contador = 0
        ' The loop condition holds only while Contador is 0, so exactly one header row is added.
        Do While Contador <= 0
            drw = ds.Tables(0).NewRow
            drw("EmpCodigo") = EmpCodigo
            drw("EmpDescripcion") = EmpDescripcion
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If
            drw("Numero15") = Val(Tamano_Titulo)
            drw("SucCodigo") = SucCodigo
            drw("SucDescripcion") = SucDescripcion
            ds.Tables(0).Rows.Add(drw)
            Contador += 1
        Loop

        cnn = ser.Abrir

        sql = ""
        ' Cuenta right-pads the account number with zeros to 13 characters for lengths 1, 3, 5 and
        ' 7. Ordering by it puts a parent before its children: "1" becomes "1000000000000" and
        ' sorts ahead of "101" as "1010000000000". Lengths not listed produce NULL and sort first.
        ' The level is prefixed with four spaces, and Orden and Imputable become padded Sí/No
        ' text.
        sql = "select codplancuenta, numplancuenta, " & vbCrLf & _
          "case len(numplancuenta) when 1 then cast(numplancuenta as varchar(18)) + '000000000000' when 3 then cast(numplancuenta as varchar(18)) + '0000000000' when 5 then cast(numplancuenta as varchar(18)) + '00000000' when 7 then cast(numplancuenta as varchar(18)) + '000000' when 10 then cast(numplancuenta as varchar(18)) + '' end as Cuenta, " & vbCrLf & _
          "'    ' + cast(nivelcuenta as varchar(1)) as NivelCuenta, rtrim(desplancuenta) as desplancuenta, " & vbCrLf & _
          "case tipocuenta when 1 then '   Sí' else '   No' end as Orden,  " & vbCrLf & _
          "case asentable when 1 then '      Sí' else '      No' end as Imputable " & vbCrLf & _
          "from plancuentas " & vbCrLf & _
          "where codempresa = " + CStr(EmpCodigo) + " order by Cuenta"

        Dim Reg As Long = 0

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Reg = 0

                While dar.Read

                    drw = ds.Tables(1).NewRow
                    ' Tables are addressed by position, so the XML must define the header table
                    ' first and the account table second.
                    drw("CodCuenta") = dar("NumPlanCuenta")
                    drw("DesCuenta") = dar("DesPlanCuenta")
                    drw("Orden") = dar("Orden")
                    drw("Imputable") = dar("Imputable")
                    drw("Nivel") = dar("NivelCuenta")
                    ds.Tables(1).Rows.Add(drw)
                    Reg = Reg + 1

                End While

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ser.Cerrar(cnn)
        End Try

        Dim ii As Integer = 0

        ' Runs on the in-memory table after the connection is closed. It prefixes descriptions
        ' with 3, 7, 11 or 15 spaces for levels 2 to 5, while level 1 and other values stay
        ' unchanged.
        For ii = 0 To ds.Tables(1).Rows.Count - 1

            Select Case (ds.Tables(1).Rows(ii)("Nivel"))
                Case 2
                    ds.Tables(1).Rows(ii)("DesCuenta") = "   " & ds.Tables(1).Rows(ii)("DesCuenta")
                Case 3
                    ds.Tables(1).Rows(ii)("DesCuenta") = "       " & ds.Tables(1).Rows(ii)("DesCuenta")
                Case 4
                    ds.Tables(1).Rows(ii)("DesCuenta") = "           " & ds.Tables(1).Rows(ii)("DesCuenta")
                Case 5
                    ds.Tables(1).Rows(ii)("DesCuenta") = "               " & ds.Tables(1).Rows(ii)("DesCuenta")
            End Select

        Next

        Return ds

    End Function


    ''' <summary>
    ''' Same layout and ordering as InfPlanDeCuentas, but it lists only accounts whose subcuenta is
    ''' nonzero. The code and description shown come from the sub-account columns.
    ''' </summary>
    Public Function InfPlanDeCuentasPNUD( _
                    ByVal Direccion As String, _
                    ByVal EmpCodigo As Long, _
                    ByVal EmpDescripcion As String, _
                    ByVal SucCodigo As Long, _
                    ByVal SucDescripcion As String, _
                    ByVal Tamano_Titulo As String _
                ) As DataSet

        Dim ds As New DataSet
        Dim drw As DataRow
        Dim Contador As Long

        ds.ReadXml(Direccion)

        Contador = 0
        Do While Contador <= 0
            drw = ds.Tables(0).NewRow
            drw("EmpCodigo") = EmpCodigo
            drw("EmpDescripcion") = EmpDescripcion
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = 14
            End If
            drw("Numero15") = Val(Tamano_Titulo)
            drw("SucCodigo") = SucCodigo
            drw("SucDescripcion") = SucDescripcion
            ds.Tables(0).Rows.Add(drw)
            Contador += 1
        Loop

        cnn = ser.Abrir

        sql = ""
        ' The Cuenta padding still uses the main account number, so sub-accounts appear in the
        ' order of their parent accounts.
        sql = "select codplancuenta, numplancuenta, " & vbCrLf & _
          "case len(numplancuenta) when 1 then cast(numplancuenta as varchar(18)) + '000000000000' when 3 then cast(numplancuenta as varchar(18)) + '0000000000' when 5 then cast(numplancuenta as varchar(18)) + '00000000' when 7 then cast(numplancuenta as varchar(18)) + '000000' when 10 then cast(numplancuenta as varchar(18)) + '' end as Cuenta, " & vbCrLf & _
          "'    ' + cast(nivelcuenta as varchar(1)) as NivelCuenta, rtrim(desplancuenta) as desplancuenta, " & vbCrLf & _
          "case tipocuenta when 1 then '   Sí' else '   No' end as Orden,  " & vbCrLf & _
          "case asentable when 1 then '      Sí' else '      No' end as Imputable, " & vbCrLf & _
          " subcuenta, rtrim(dessubcuenta) as dessubcuenta " & vbCrLf & _
          "from plancuentas " & vbCrLf & _
          "where codempresa = " + CStr(EmpCodigo) + " AND SUBCUENTA <> 0 order by Cuenta"

        Dim Reg As Long = 0

        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Reg = 0

                While dar.Read

                    drw = ds.Tables(1).NewRow
                    ' CodCuenta and DesCuenta hold the sub-account values here, while Orden,
                    ' Imputable and Nivel still describe the main account row.
                    drw("CodCuenta") = dar("Subcuenta")
                    drw("DesCuenta") = dar("dessubcuenta")
                    drw("Orden") = dar("Orden")
                    drw("Imputable") = dar("Imputable")
                    drw("Nivel") = dar("NivelCuenta")
                    ds.Tables(1).Rows.Add(drw)
                    Reg = Reg + 1

                End While

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try

        Finally
            ser.Cerrar(cnn)
        End Try

        Dim ii As Integer = 0

        ' Applies the same level-based indentation as InfPlanDeCuentas, now to the sub-account
        ' descriptions.
        For ii = 0 To ds.Tables(1).Rows.Count() - 1

            Select Case (ds.Tables(1).Rows(ii)("Nivel"))
                Case 2
                    ds.Tables(1).Rows(ii)("DesCuenta") = "   " & ds.Tables(1).Rows(ii)("DesCuenta")
                Case 3
                    ds.Tables(1).Rows(ii)("DesCuenta") = "       " & ds.Tables(1).Rows(ii)("DesCuenta")
                Case 4
                    ds.Tables(1).Rows(ii)("DesCuenta") = "           " & ds.Tables(1).Rows(ii)("DesCuenta")
                Case 5
                    ds.Tables(1).Rows(ii)("DesCuenta") = "               " & ds.Tables(1).Rows(ii)("DesCuenta")

            End Select

        Next

        Return ds

    End Function

End Class
