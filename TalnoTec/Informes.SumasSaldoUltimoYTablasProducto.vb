' Builds report DataSets: one trial balance of postable accounts over a date range, and flat
' listings of product catalogue tables. Each method loads an XML report layout from the given
' path, adds one row to the "Cabecera" (header) table and one row per record to "Detalle", then
' returns the DataSet. The connection, command, reader and SQL text are class members that these
' methods share, so a call reuses whatever the previous one left in them. The balance report reads
' the account list on one connection and runs a per-account sum query on another while that list
' is still being read.
Imports System.Data.SqlClient


Partial Public Class Informes

    ''' <summary>
    ''' Returns, for each postable account, the period debit and credit sums converted by the
    ''' exchange factor, plus a debit or credit balance chosen by matching the account number
    ''' against the group prefixes passed in (Activo, Pasivo, and so on). Only accounts with at
    ''' least one non-zero amount become detail rows. SucCodigo, SucDescripcion and the currency
    ''' parameters are not read here.
    ''' </summary>
    Public Function InfBalanceSumasSaldoUltimo(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, _
                                         ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String, _
                                         ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, _
                                         Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0 _
                                         , Optional ByVal Redondeo As Integer = 0) As DataSet
        ' The argument is overwritten, so every amount below is rounded to whole units.
        Redondeo = 0
        ' A factor of 0 means no conversion.
        If FactorCambio = 0 Then FactorCambio = 1
        Dim dr As DataRow

        ' ds is the class-level DataSet, not a local one. The instance returned by the previous
        ' call is disposed and replaced here.
        ds.Dispose()
        ds = New DataSet
        ' The XML at Direccion must define the "Cabecera" and "Detalle" tables with the Campo and
        ' Numero columns filled below. Otherwise the NewRow or Item calls throw.
        ds.ReadXml(Direccion)

        Dim sql As String
        Dim sql2 As String
        Dim sql3 As String

        Dim cod As Long
        Dim num As String
        Dim des As String
        Dim Registros As Boolean

        ' Three separate connections are opened. The per-account query runs on cnn3 because cnn
        ' stays busy with the open account reader (dar) for the whole loop.
        Dim ser As New BD.ABD
        cnn = ser.Abrir
        ser = New BD.ABD
        cnn2 = ser.Abrir
        ser = New BD.ABD
        cnn3 = ser.Abrir

        Try
            Dim CabDesde As DateTime = "01/01/" & CDate(Desde).Year - 1
            Dim CabHasta As DateTime = "31/12/" & CDate(Hasta).Year - 1

            sql = ""
            ' Holds the shared DECLARE/SET prefix. It is prepended to both the account query and
            ' each sum query, so every batch declares its own copies of the variables. The dates
            ' are written into the text through CDate, using the current culture's date format.
            sql = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf & _
                  " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf & _
                  " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9) " & vbCrLf & _
                  " set @Empre 		= " & EmpCodigo & "		" & vbCrLf & _
                  " set @Desde		= '" & CDate(Desde) & " 00:00:00' 		" & vbCrLf & _
                  " set @Hasta		= '" & CDate(Hasta) & " 23:59:59'		" & vbCrLf & _
                  " set @CuentaDesde	= '1000000000000'	    " & vbCrLf & _
                  " set @CuentaHasta	= '9000000000000'       " & vbCrLf & _
                  " "

            ' Pads each account number to 13 characters by its length, so that accounts of
            ' different levels compare as text against the bounds. For example, "110" (length 3)
            ' becomes "110" followed by ten zeros. Lengths other than 1, 3, 5, 7 or 10 give NULL,
            ' so those accounts fail both range tests and are left out.
            sql2 = sql & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf & _
                  " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, c.NIVELCUENTA as Nivel, " & vbCrLf & _
                  " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta " & vbCrLf & _
                  " from plancuentas c where c.codempresa = @Empre  AND ASENTABLE = 1 " & vbCrLf & _
                  " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde  " & vbCrLf & _
                  " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta  " & vbCrLf & _
                  " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA, c.NIVELCUENTA " & vbCrLf & _
                  " Order by Cuenta " & vbCrLf & _
                  "	"

            cmd = New SqlCommand(sql2, cnn)
            ' CommandTimeout is in seconds.
            cmd.CommandTimeout = 300000
            dar = cmd.ExecuteReader

            Try
                'ESTE ES EL REGISTRO DE LA CABECERA
                dr = ds.Tables("Cabecera").NewRow
                dr.Item("Campo1") = EmpDescripcion

                ' Val returns 0 for an empty or non-numeric size, which then defaults to 14.
                If 0 = Val(Tamano_Titulo) Then Tamano_Titulo = 14
                dr.Item("Numero15") = Val(Tamano_Titulo)

                dr.Item("Campo2") = Desde
                dr.Item("Campo3") = Hasta

                ds.Tables("Cabecera").Rows.Add(dr)

                ' One pass per postable account, in padded-code order. Each pass runs its own sum
                ' query before the next account is read.
                Do While dar.Read

                    ' Reset for each account. It turns true once any amount is written to the row.
                    Registros = False
                    'obtengo las cuentas asentables y agrupadas por el ciclo hasta la fila (Do While dar.Read)
                    dr = ds.Tables("Detalle").NewRow

                    cod = dar("codplancuenta")
                    num = dar("numplancuenta")
                    des = dar("Desplancuenta")


                    'le paso las cuentas asentables que obtuve en la primera sql
                    sql3 = ""
                    ' Sums the debits and credits of one account, each multiplied by the entry's
                    ' exchange rate, over the period. An aggregate without GROUP BY always yields
                    ' one row, and ISNULL turns "no movements" into 0 instead of NULL.
                    sql3 = sql & " " & vbCrLf & _
                    " /*Sumas de la Cuenta entre el Desde y el Hasta*/ " & vbCrLf & _
                    " select ISNULL(SUM(d.ImporteD * a.cotizacion1),0) as ImporteDinf, ISNULL(SUM(a.cotizacion1 * d.ImporteH ),0) as ImporteHinf " & vbCrLf & _
                    " from detasiento d, asientos a where a.codempresa = @Empre and a.codasiento = d.codasiento AND d.codplancuenta = " & cod & " " & vbCrLf & _
                    " AND (a.fechaasiento between @Desde and @hasta) " & vbCrLf & _
                    " /*AND (a.fechaasiento between @Inicio and @Fin) */  "

                    ' Each filter applies only when both bounds are non-zero. A single zero bound
                    ' disables that filter completely.
                    If (Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0) Then
                        sql3 &= " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                    End If
                    If (Desde_Sucursal <> 0 And Hasta_Sucursal <> 0) Then
                        sql3 &= " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                    End If


                    ' Runs on cnn3 so that the account reader on cnn can stay open.
                    cmd3 = New SqlCommand(sql3, cnn3)
                    cmd3.CommandTimeout = 300000
                    dar3 = cmd3.ExecuteReader()
                    Dim ImporteD As Decimal = 0, ImporteH As Decimal = 0

                    ' Runs once, because the sum query returns a single row. Example: a debit sum
                    ' of 10000 with FactorCambio 20 gives 500.
                    Do While dar3.Read
                        ImporteD = ImporteD + (dar3.Item("ImporteDinf") / FactorCambio)
                        ImporteH = ImporteH + (dar3.Item("ImporteHinf") / FactorCambio)
                        ' Math.Round with 0 digits rounds half to even by default. For example,
                        ' 2.5 becomes 2 and 3.5 becomes 4.
                        ImporteD = Math.Round(CDbl(ImporteD), Redondeo)
                        ImporteH = Math.Round(CDbl(ImporteH), Redondeo)
                    Loop
                    dar3.Close()

                    Dim imposatogasto, impodeudor As Decimal
                    Dim SaldoDeudor As Decimal = 0, SaldoAcreedor As Decimal = 0

                    ' OrdenCuenta and Orden are class members reused for each account.
                    OrdenCuenta = dar.Item("NUMPLANCUENTA")

                    ' The account number's leading digits are compared with each group prefix in
                    ' turn, and the first match wins. Activo, Egresos and the fixed prefix 550
                    ' give a debit balance (debits minus credits). Patrimonio, Pasivo, Ingresos
                    ' and Resultados give a credit balance (credits minus debits). Example: an
                    ' Activo account with debits 1500 and credits 400 gets SaldoDeudor 1100, plus
                    ' the carried imposatogasto amount.
                    Try
                        ' Substring throws when the account number is shorter than the prefix. The
                        ' empty Catch then lands on Registrar with both balances still zero.
                        Orden = Val(OrdenCuenta.Substring(0, Len(Activo)))
                        If Orden = Val(Activo) Then
                            imposatogasto = imposatogasto - impodeudor
                            SaldoDeudor = imposatogasto + ImporteD - ImporteH
                            impodeudor = Nothing
                            GoTo Registrar
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Patrimonio)))
                        If Orden = Val(Patrimonio) Then
                            impodeudor = impodeudor - imposatogasto
                            SaldoAcreedor = impodeudor + ImporteH - ImporteD
                            imposatogasto = Nothing
                            GoTo Registrar
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Pasivo)))
                        If Orden = Val(Pasivo) Then
                            impodeudor = impodeudor - imposatogasto
                            SaldoAcreedor = impodeudor + ImporteH - ImporteD
                            imposatogasto = Nothing
                            GoTo Registrar
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Ingresos)))
                        If Orden = Val(Ingresos) Then
                            impodeudor = impodeudor - imposatogasto
                            SaldoAcreedor = impodeudor + ImporteH - ImporteD
                            imposatogasto = Nothing
                            GoTo Registrar
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Egresos)))
                        If Orden = Val(Egresos) Then
                            imposatogasto = imposatogasto - impodeudor
                            SaldoDeudor = imposatogasto + ImporteD - ImporteH
                            impodeudor = Nothing
                            GoTo Registrar
                        End If
                        Orden = Val(OrdenCuenta.Substring(0, Len(Resultados)))
                        If Orden = Val(Resultados) Then
                            impodeudor = impodeudor - imposatogasto
                            SaldoAcreedor = impodeudor + ImporteH - ImporteD
                            imposatogasto = Nothing
                            GoTo Registrar
                        End If
                        ' Checked only after all six parameter prefixes fail to match. It uses the
                        ' first three characters and the debit-side formula.
                        Orden = Val(OrdenCuenta.Substring(0, 3))
                        If Orden = 550 Then
                            imposatogasto = imposatogasto - impodeudor
                            SaldoDeudor = imposatogasto + ImporteD - ImporteH
                            impodeudor = Nothing
                            GoTo Registrar
                        End If
                    Catch ex As Exception
                    End Try

' Reached by GoTo after a match, by falling through when nothing matches, or after an exception.
' In the last two cases only the period sums can appear on the row.
Registrar:
                    ' Amounts are written only when non-zero, so zero columns stay DBNull in the
                    ' row.
                    If imposatogasto <> 0 Then
                        dr.Item("Numero1") = imposatogasto
                        Registros = True
                    End If

                    If impodeudor <> 0 Then
                        dr.Item("Numero2") = impodeudor
                        Registros = True
                    End If

                    If ImporteD <> 0 Then
                        dr.Item("Numero3") = ImporteD
                        Registros = True
                    End If

                    If ImporteH <> 0 Then
                        dr.Item("Numero4") = ImporteH
                        Registros = True
                    End If

                    If SaldoDeudor <> 0 Then
                        dr.Item("Numero5") = SaldoDeudor
                        Registros = True
                    End If

                    If SaldoAcreedor <> 0 Then
                        dr.Item("Numero6") = SaldoAcreedor
                        Registros = True
                    End If

                    ' Accounts with no non-zero amount are dropped, so accounts without movement
                    ' never appear in the report.
                    If Registros = True Then
                        dr.Item("Campo1") = des
                        dr.Item("Campo2") = num
                        ds.Tables("Detalle").Rows.Add(dr)
                    End If

                Loop

            Catch exc As SqlException
                ' A SqlException is shown to the user and not rethrown. The DataSet is still
                ' returned with the rows added before the failure. Other exception types propagate
                ' after both Finally blocks run.
                MsgBox(exc.ToString, MsgBoxStyle.OkOnly)
            Finally
                ' Closes the account reader and all three connections whether the loop finished or
                ' failed.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)

                cnn2.Close()
                ser.Cerrar(cnn2)
                cnn3.Close()
                ser.Cerrar(cnn3)

            End Try

        Finally
            ' Runs even if the code before the inner Try throws, for example in the date
            ' conversion or the first ExecuteReader. Calling Close on an already closed
            ' SqlConnection does nothing.
            cnn.Close()
            cnn2.Close()
            cnn3.Close()
        End Try

        ' The returned object is the shared field, so the next call to this method disposes it.
        Return ds

    End Function
    ''' <summary>
    ''' Lists the company's item groups with their line, last save date and user, optionally limited
    ''' to a code range. Detail rows are filled first, and the header carries the record count.
    ''' SucCodigo and SucDescripcion are not used.
    ''' </summary>
    Function InfRubro(ByVal Direccion As String, ByVal EmpCodigo As Long, _
                    ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
                    ByVal SucDescripcion As String, _
                    Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet


        Dim cont As Long = 0

        Dim ds As DataSet
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim dr As DataRow

        ' ser, cnn, cmd, dar and sql are not declared here. They are class members, so ser must
        ' already refer to an instance.
        cnn = ser.Abrir

        sql = ""
        ' Inner joins by the WHERE clause drop any record whose user or line has no match.
        sql = " SELECT RTRIM(C.NUMRUBRO) AS NUMRUBRO, RTRIM(C.DESRUBRO) AS DESRUBRO, RTRIM(L.DESLINEA) AS LINEA, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf & _
        " FROM RUBRO C, USUARIO U, LINEA L WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO AND C.CODLINEA = L.CODLINEA"


        ' The range is applied only when menu is 1. Any other value lists every record of the
        ' company.
        If menu = 1 Then
            sql = sql & " AND C.NUMRUBRO >= @DesdeCodigo" & _
                        " AND C.NUMRUBRO <= @HastaCodigo"
        End If


        Try
            cmd = New SqlCommand(sql, cnn)
            If menu = 1 Then
                ' If(x, "") passes an empty string instead of Nothing, because a parameter whose
                ' value is Nothing is not sent with the command. The bounds go in as strings, so
                ' the comparison follows the column's type in SQL Server.
                cmd.Parameters.AddWithValue("@DesdeCodigo", If(desdecodigo, ""))
                cmd.Parameters.AddWithValue("@HastaCodigo", If(hastacodigo, ""))
            End If
            dar = cmd.ExecuteReader

            Try

                ' cont counts the detail rows so the header can report the total.
                Do While dar.Read

                    dr = ds.Tables("Detalle").NewRow

                    dr("Campo1") = dar("NUMRUBRO")
                    dr("Campo2") = dar("DESRUBRO")
                    dr("Campo3") = dar("LINEA")
                    dr("Campo4") = dar("FECGRA")
                    dr("Campo5") = dar("DESUSUARIO")

                    ds.Tables("Detalle").Rows.Add(dr)

                    cont = cont + 1
                Loop

                ' The header is added after the loop because it carries the row count. Any error
                ' while reading skips the header and is passed on to the caller once the
                ' connection is closed.
                dr = ds.Tables("Cabecera").NewRow

                dr("Campo1") = EmpDescripcion
                dr("Numero1") = cont

                ds.Tables("Cabecera").Rows.Add(dr)

            Catch
                ' Rethrows unchanged. Its only effect is that the Finally below closes the reader
                ' and the connection first.
                Throw

            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)

            End Try

        Finally
            ' Also covers failures in SqlCommand or ExecuteReader, which occur before the inner
            ' Try.
            cnn.Close()
        End Try

        Return ds

    End Function
    ''' <summary>
    ''' Same flow as InfRubro, over the family table joined only to the user table, with the same
    ''' optional code range when menu is 1.
    ''' </summary>
    Function InfFamilia(ByVal Direccion As String, ByVal EmpCodigo As Long, _
                ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
                ByVal SucDescripcion As String, _
                Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        Dim cont As Long = 0

        Dim ds As DataSet
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim dr As DataRow

        cnn = ser.Abrir

        sql = ""
        sql = " SELECT RTRIM(C.NUMFAMILIA) AS NUMFAMILIA, RTRIM(C.DESFAMILIA) AS DESFAMILIA, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf & _
        " FROM FAMILIA C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "

        ' Only menu = 1 applies the From/To codes. The default 0 returns all families.
        If menu = 1 Then
            sql = sql & " AND C.NUMFAMILIA >= @DesdeCodigo" & _
                        " AND C.NUMFAMILIA <= @HastaCodigo"
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            If menu = 1 Then
                cmd.Parameters.AddWithValue("@DesdeCodigo", If(desdecodigo, ""))
                cmd.Parameters.AddWithValue("@HastaCodigo", If(hastacodigo, ""))
            End If
            dar = cmd.ExecuteReader

            Try

                ' Column order: number, description, save date, user.
                Do While dar.Read

                    dr = ds.Tables("Detalle").NewRow

                    dr("Campo1") = dar("NUMFAMILIA")
                    dr("Campo2") = dar("DESFAMILIA")
                    dr("Campo3") = dar("FECGRA")
                    dr("Campo4") = dar("DESUSUARIO")

                    ds.Tables("Detalle").Rows.Add(dr)

                    cont = cont + 1

                Loop

                dr = ds.Tables("Cabecera").NewRow

                dr("Campo1") = EmpDescripcion
                dr("Numero1") = cont

                ds.Tables("Cabecera").Rows.Add(dr)

            Catch
                ' Rethrows so the caller sees the error after cleanup. No header row is written in
                ' that case.
                Throw

            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)

            End Try

        Finally
            ' Runs even when the command fails before the reader exists.
            cnn.Close()
        End Try

        Return ds

    End Function
    ''' <summary>
    ''' Same flow as InfRubro, listing lines together with the description of their family.
    ''' </summary>
    Function InfLinea(ByVal Direccion As String, ByVal EmpCodigo As Long, _
                ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
                ByVal SucDescripcion As String, _
                Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet


        Dim cont As Long = 0

        Dim ds As DataSet
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim dr As DataRow

        cnn = ser.Abrir

        sql = ""
        ' The join to FAMILIA on CODFAMILIA drops lines whose family is missing.
        sql = " SELECT RTRIM(C.NUMLINEA) AS NUMLINEA, RTRIM(C.DESLINEA) AS DESLINEA, RTRIM(F.DESFAMILIA) AS FAMILIA, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf & _
        " FROM LINEA C, USUARIO U, FAMILIA F WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO AND C.CODFAMILIA = F.CODFAMILIA"

        ' The range compares NUMLINEA with the string bounds and is added only when menu is 1.
        If menu = 1 Then
            sql = sql & " AND C.NUMLINEA >= @DesdeCodigo" & _
                        " AND C.NUMLINEA <= @HastaCodigo"
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            If menu = 1 Then
                cmd.Parameters.AddWithValue("@DesdeCodigo", If(desdecodigo, ""))
                cmd.Parameters.AddWithValue("@HastaCodigo", If(hastacodigo, ""))
            End If
            dar = cmd.ExecuteReader

            Try

                Do While dar.Read

                    dr = ds.Tables("Detalle").NewRow

                    dr("Campo1") = dar("NUMLINEA")
                    dr("Campo2") = dar("DESLINEA")
                    dr("Campo3") = dar("FAMILIA")
                    dr("Campo4") = dar("FECGRA")
                    dr("Campo5") = dar("DESUSUARIO")

                    ds.Tables("Detalle").Rows.Add(dr)

                    cont = cont + 1
                Loop

                dr = ds.Tables("Cabecera").NewRow

                dr("Campo1") = EmpDescripcion
                dr("Numero1") = cont

                ' The header row is added only after all detail rows have been read, so its count
                ' matches the Detalle table.
                ds.Tables("Cabecera").Rows.Add(dr)

            Catch
                Throw

            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)

            End Try

        Finally
            ' Second Close, for the case where the command failed before the inner Try.
            cnn.Close()
        End Try

        Return ds

    End Function
    ''' <summary>
    ''' Same flow as InfRubro, listing units of measure with their save date and user.
    ''' </summary>
    Function InfUnidadMedida(ByVal Direccion As String, ByVal EmpCodigo As Long, _
               ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
               ByVal SucDescripcion As String, _
               Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        Dim cont As Long = 0

        Dim ds As DataSet
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim dr As DataRow

        cnn = ser.Abrir

        sql = ""
        sql = " SELECT RTRIM(C.NUMMEDIDA) AS NUMMEDIDA, RTRIM(C.DESMEDIDA) AS DESMEDIDA, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf & _
        " FROM UNIDADMEDIDA C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "

        ' With menu = 1, only the NUMMEDIDA values inside the two string bounds are listed.
        If menu = 1 Then
            sql = sql & " AND C.NUMMEDIDA >= @DesdeCodigo" & _
                        " AND C.NUMMEDIDA <= @HastaCodigo"
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            If menu = 1 Then
                cmd.Parameters.AddWithValue("@DesdeCodigo", If(desdecodigo, ""))
                cmd.Parameters.AddWithValue("@HastaCodigo", If(hastacodigo, ""))
            End If
            dar = cmd.ExecuteReader

            Try

                Do While dar.Read

                    dr = ds.Tables("Detalle").NewRow

                    dr("Campo1") = dar("NUMMEDIDA")
                    dr("Campo2") = dar("DESMEDIDA")
                    dr("Campo3") = dar("FECGRA")
                    dr("Campo4") = dar("DESUSUARIO")

                    ds.Tables("Detalle").Rows.Add(dr)

                    cont = cont + 1
                Loop

                ' If reading fails, the header is never added and the error propagates.
                dr = ds.Tables("Cabecera").NewRow

                dr("Campo1") = EmpDescripcion
                dr("Numero1") = cont

                ds.Tables("Cabecera").Rows.Add(dr)

            Catch
                Throw

            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)

            End Try

        Finally
            ' Protects the connection when SqlCommand or ExecuteReader throws.
            cnn.Close()
        End Try

        Return ds

    End Function
    ''' <summary>
    ''' Same flow as InfRubro, listing product states with their save date and user.
    ''' </summary>
    Function InfEstadoProducto(ByVal Direccion As String, ByVal EmpCodigo As Long, _
               ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
               ByVal SucDescripcion As String, _
               Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        Dim cont As Long = 0

        Dim ds As DataSet
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim dr As DataRow

        cnn = ser.Abrir

        sql = ""
        sql = " SELECT RTRIM(C.NUMESTADOPRODUCTO) AS NUMESTADOPRODUCTO, RTRIM(C.DESESTADOPRODUCTO) AS DESESTADOPRODUCTO, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf & _
        " FROM ESTADOPRODUCTO C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "

        ' The range is applied only when menu is 1. Any other value lists every state of the
        ' company.
        If menu = 1 Then
            sql = sql & " AND C.NUMESTADOPRODUCTO >= @DesdeCodigo" & _
                        " AND C.NUMESTADOPRODUCTO <= @HastaCodigo"
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            If menu = 1 Then
                cmd.Parameters.AddWithValue("@DesdeCodigo", If(desdecodigo, ""))
                cmd.Parameters.AddWithValue("@HastaCodigo", If(hastacodigo, ""))
            End If
            dar = cmd.ExecuteReader

            Try

                Do While dar.Read

                    dr = ds.Tables("Detalle").NewRow

                    dr("Campo1") = dar("NUMESTADOPRODUCTO")
                    dr("Campo2") = dar("DESESTADOPRODUCTO")
                    dr("Campo3") = dar("FECGRA")
                    dr("Campo4") = dar("DESUSUARIO")

                    ds.Tables("Detalle").Rows.Add(dr)

                    cont = cont + 1
                Loop

                dr = ds.Tables("Cabecera").NewRow

                dr("Campo1") = EmpDescripcion
                dr("Numero1") = cont

                ' The header count equals the number of Detalle rows added in this call.
                ds.Tables("Cabecera").Rows.Add(dr)

            Catch
                Throw

            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)

            End Try

        Finally
            ' Runs when the failure happens before the inner Try.
            cnn.Close()
        End Try

        Return ds

    End Function
    ''' <summary>
    ''' Same flow as InfRubro, listing product discounts with their percentage, save date and user.
    ''' </summary>
    Function InfDescuentoProducto(ByVal Direccion As String, ByVal EmpCodigo As Long, _
               ByVal EmpDescripcion As String, ByVal SucCodigo As Long, _
               ByVal SucDescripcion As String, _
               Optional ByVal desdecodigo As String = "", Optional ByVal hastacodigo As String = "", Optional ByVal menu As Long = 0) As DataSet

        Dim cont As Long = 0

        Dim ds As DataSet
        ds = New DataSet
        ds.ReadXml(Direccion)
        Dim dr As DataRow

        cnn = ser.Abrir

        sql = ""
        ' RTRIM on the percentage returns it as text, so Campo2 receives a string, not a number.
        sql = " SELECT RTRIM(C.NUMDESCUENTO) AS NUMDESCUENTO, RTRIM(C.PORCENTAJEDESCUENTO) AS PORCENTAJEDESCUENTO, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbCrLf & _
        " FROM DESCUENTOPRODUCTO C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "

        ' With menu = 1, discounts are limited to the NUMDESCUENTO range given as strings.
        If menu = 1 Then
            sql = sql & " AND C.NUMDESCUENTO >= @DesdeCodigo" & _
                        " AND C.NUMDESCUENTO <= @HastaCodigo"
        End If

        Try
            cmd = New SqlCommand(sql, cnn)
            If menu = 1 Then
                cmd.Parameters.AddWithValue("@DesdeCodigo", If(desdecodigo, ""))
                cmd.Parameters.AddWithValue("@HastaCodigo", If(hastacodigo, ""))
            End If
            dar = cmd.ExecuteReader

            Try

                Do While dar.Read

                    dr = ds.Tables("Detalle").NewRow

                    dr("Campo1") = dar("NUMDESCUENTO")
                    dr("Campo2") = dar("PORCENTAJEDESCUENTO")
                    dr("Campo3") = dar("FECGRA")
                    dr("Campo4") = dar("DESUSUARIO")

                    ds.Tables("Detalle").Rows.Add(dr)

                    cont = cont + 1
                Loop

                dr = ds.Tables("Cabecera").NewRow

                dr("Campo1") = EmpDescripcion
                dr("Numero1") = cont

                ' Added last, so its Numero1 equals the count of discount rows read.
                ds.Tables("Cabecera").Rows.Add(dr)

            Catch
                Throw

            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)

            End Try

        Finally
            ' Closes the shared connection even when the command fails before reading starts.
            cnn.Close()
        End Try

        Return ds

    End Function

End Class
