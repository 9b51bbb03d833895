' Builds two accounting reports into a DataSet whose tables are loaded from an XML file: a balance
' sheet over the asset, liability and equity account prefixes, and an income statement over the
' income and expense prefixes. Each function makes one pass per prefix. In each pass, a query on
' one connection lists the chart accounts in the prefix's padded number range, and for each of
' them a second query on another connection sums the journal lines of that account and every
' descendant. The signed balance becomes a Detalle row with the description indented by level and
' the amount in a column chosen by level. Both functions dispose and replace the shared ds field,
' reuse the shared command, reader and connection fields, and return ds.
Option Strict Off
Option Explicit On

Imports BD
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Convert

Partial Public Class Informes


    ''' <summary>
    ''' Returns the balance sheet as ds, with one Cabecera row and one Detalle row per account (or
    ''' per currency and rate group) whose balance is nonzero and whose level is inside
    ''' DesdeNivel..HastaNivel. Activo, Pasivo and Patrimonio are account number prefixes compared
    ''' by numeric value. TipoDePlan "BID" labels rows with the account number and description. Any
    ''' other value labels them with the subaccount fields.
    ''' </summary>
    Public Function InfBalandeDeSituacionPNUD(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal DesdeNivel As String, ByVal HastaNivel As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, Optional ByVal Moneda_del_informe As Integer = 0, Optional ByVal Moneda_Principal As Integer = 0, Optional ByVal Moneda_Secundaria As Integer = 0, Optional ByVal Redondear As Integer = 0, Optional ByVal TipoDePlan As String = "BID") As DataSet

        ' ds is a field shared with InfEstadoDeResultados, so this disposes whatever DataSet the
        ' previous call returned before building a new one.
        ds.Dispose()
        ds = New DataSet
        ' The XML must define the Detalle and Cabecera tables. Otherwise Tables(...) gives Nothing
        ' and the Clear calls below throw. Rows read from the file are cleared before use.
        ds.ReadXml(Direccion)

        Dim ASaldoDebe As Decimal
        Dim Activo_Cta, Activo_Cta_ord As String
        Dim SumasDebe, SumasHaber As Decimal
        Dim Pasivo_Cta_ord As String
        Dim nivel As Integer
        Dim EmpresaBD As String
        Dim Cuenta, DesCuenta As String
        Dim CodMoneda As Integer
        Dim CotizacionAPU1 As Decimal
        Dim CotizacionAPU2 As Decimal
        Dim Importe As Decimal
        Dim abd As BD.ABD
        Dim i As Integer
        Dim SubCuenta As String
        Dim DesSubcuenta As String
        ' Two connections are needed because the account list reader stays open on cnn while each
        ' sum query runs. A SqlConnection allows one open reader at a time unless multiple active
        ' result sets are enabled.
        abd = New ABD
        cnn = abd.Abrir()
        abd = New ABD
        cnn2 = abd.Abrir()
        ' Both connections are opened before this Try, so the Finally at the end closes them even
        ' when a query throws.
        Try

        Dim OtroSigno As Integer
        Dim ResultadoDelPeriodo As Decimal
        Dim Cta As String
        Dim CtaTitulo As String
        Dim FlagPeriodo As Integer = 0

        ds.Tables("Detalle").Clear()
        ds.Tables("Cabecera").Clear()
        Dim Rows_cabe = ds.Tables("Cabecera").NewRow()
        Rows_cabe("Campo1") = EmpDescripcion
        Rows_cabe("Campo2") = Desde
        Rows_cabe("Campo3") = Hasta
        Rows_cabe("Campo4") = DesdeNivel
        Rows_cabe("Campo5") = HastaNivel

        ' With Option Strict Off, the Integer 14 is stored into the String parameter as "14". Any
        ' blank or non-numeric title size becomes 14.
        If Val(Tamano_Titulo) = 0 Then
            Tamano_Titulo = 14
        End If
        Rows_cabe("Numero15") = Val(Tamano_Titulo)
        ds.Tables("Cabecera").Rows.Add(Rows_cabe)
        Dim flag2 As Integer
        Dim Cuenta_Desde As String, Cuenta_Hasta As String
        Dim Total_de_subtotales As Decimal
        ' Pass 0 lists assets, pass 1 lists liabilities, and pass 2 lists equity. The pass number
        ' also picks the sign rule further down.
        For flag2 = 0 To 2
            Try
                Select Case flag2
                    Case 0 'Activo
                        Cuenta_Desde = Activo
                        Cuenta_Hasta = Activo
                    Case 1 'Pasivo
                        Cuenta_Desde = Pasivo
                        ' Example: Patrimonio "3" gives 3 - 1 = 2, stored as "2", which the
                        ' padding below turns into "2999999999999". The liability range then stops
                        ' just before the first equity number.
                        Cuenta_Hasta = CType(Patrimonio, Double) - 1 ' Se agrega esta resta para que no agregue las cuentas del patrimonio
                    Case 2 'Patrimonio
                        Cuenta_Desde = Patrimonio
                        Cuenta_Hasta = Patrimonio
                End Select
                ' Pads each bound to 13 characters to match the padded numbers built in SQL: the
                ' lower bound with zeros and the upper with nines. For "1", h runs from 1 to 12,
                ' giving "1000000000000" and "1999999999999". A bound already 13 characters long
                ' is left unchanged, because the loop then has no iterations.
                If Len(Cuenta_Desde) < 14 Then
                    For h As Integer = Len(Cuenta_Desde) To 12
                        Cuenta_Desde = Cuenta_Desde & "0"
                    Next h
                End If
                If Len(Cuenta_Hasta) < 14 Then
                    For h As Integer = Len(Cuenta_Hasta) To 12
                        Cuenta_Hasta = Cuenta_Hasta & "9"
                    Next h
                End If
                Dim pre As String
                pre = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf _
                & " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf _
                & " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9) " & vbCrLf _
                & " set @Empre " & vbTab & vbTab & "= " & EmpCodigo & vbTab & vbTab & vbCrLf _
                & " set @Desde" & vbTab & vbTab & "= @ParDesde " & vbTab & vbTab & vbCrLf _
                & " set @Hasta" & vbTab & vbTab & "= @ParHasta" & vbTab & vbTab & vbCrLf _
                & " set @CuentaDesde" & vbTab & "= @ParCuentaDesde " & vbTab & "    " & vbCrLf _
                & " set @CuentaHasta" & vbTab & "= @ParCuentaHasta       " & vbCrLf _
                & " "
                ' The CASE pads account numbers of length 1, 3, 5, 7 or 10 to 13 characters, so
                ' "1", "101" and "10101" become "1000000000000", "1010000000000" and
                ' "1010100000000". Numbers of any other length give NULL, fail both range tests
                ' and are not listed. Ordering by the padded number puts each parent before its
                ' children, which the level-1 and level-2 carry-over values below depend on.
                sql = pre & _
                 " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf _
                 & " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta " & vbCrLf _
                 & " , isnull(c.subcuenta, 0) as subcuenta, isnull(rtrim(c.dessubcuenta),'') as dessubcuenta, c.NIVELCUENTA as Nivel, " & vbCrLf _
                 & " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = c.codplancuenta) as  Cuenta " & vbCrLf _
                 & " from plancuentas c where c.codempresa = @Empre  " & vbCrLf _
                 & " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) >= @CuentaDesde  " & vbCrLf _
                 & " and (select case len(p.numplancuenta) when 1 then cast(p.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(p.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(p.numplancuenta as varchar(18)) + '00000000' when 7 then cast(p.numplancuenta as varchar(18)) + '000000' when 10 then cast(p.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas p where p.codempresa = @Empre and p.codplancuenta = c.codplancuenta ) <= @CuentaHasta  " & vbCrLf

                ' The group by removes duplicate rows of the same account, and the padded Cuenta
                ' alias is the sort key.
                sql = sql _
                & " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA, c.NIVELCUENTA, c.subcuenta, c.dessubcuenta " & vbCrLf _
                & " Order by Cuenta " & vbCrLf _
                & vbTab
                cmd = New SqlCommand(sql, cnn)
                ' The batch in pre references all four @Par values, so every command built from it
                ' needs these parameters, even when it does not use the account range.
                AgregarParametros(cmd, Desde, Hasta, Cuenta_Desde, Cuenta_Hasta)
                dar = cmd.ExecuteReader
                Try
                    While dar.Read
                        ' LIKE on the account number followed by '%' matches the padded number of
                        ' the account itself and of every descendant. For example, "101" sums
                        ' lines posted to 101, 10101, 1010101 and so on, so heading accounts show
                        ' the total of their subtree.
                        Cta = pre & " " _
                        & " select sum(d.ImporteD) as SumasDebe, Sum(ImporteH) as SumasHaber, a.codmoneda, a.cotizacion1, a.cotizacion2   " & vbCrLf _
                        & " from detasiento d, asientos a where a.codempresa = " & EmpCodigo & " and a.codasiento = d.codasiento AND  " & vbCrLf _
                         & " (select case len(ppp.numplancuenta) when 1 then cast(ppp.numplancuenta as varchar(18)) + '000000000000' when 3 then cast(ppp.numplancuenta as varchar(18)) + '0000000000' when 5 then cast(ppp.numplancuenta as varchar(18)) + '00000000' when 7 then cast(ppp.numplancuenta as varchar(18)) + '000000' when 10 then cast(ppp.numplancuenta as varchar(18)) + '000' end as Cuenta from plancuentas ppp where ppp.codempresa = @Empre and ppp.codplancuenta = d.codplancuenta) " & vbCrLf _
                        & " LIKE '" & dar("NumPlanCuenta") & "'  + '%' AND (a.fechaasiento between @Desde and @hasta) "
                        ' A cost center or branch filter applies only when both ends are nonzero.
                        ' A range with one end at 0 is ignored, and all centers or branches are
                        ' included.
                        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                            Cta = Cta & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                        End If
                        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                            Cta = Cta & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                        End If
                        ' Grouping by currency and both rates returns one row per combination.
                        ' Each row is converted and laid out separately, so an account posted in
                        ' two currencies can produce two Detalle rows. An account with no lines in
                        ' the period returns no rows and is not listed.
                        Cta = Cta & " GROUP BY a.codempresa, a.codmoneda, a.cotizacion1, a.cotizacion2 "
                        ' cnn2 is free here because the previous account's dar2 was closed in its
                        ' Finally.
                        cmd2 = New SqlCommand(Cta, cnn2)
                        AgregarParametros(cmd2, Desde, Hasta, Cuenta_Desde, Cuenta_Hasta)
                        dar2 = cmd2.ExecuteReader
                        Try
                            SumasDebe = 0
                            SumasHaber = 0
                            While dar2.Read
                                Dim Rows = ds.Tables("Detalle").NewRow()
                                DesCuenta = CStr(dar("DesPlanCuenta"))
                                SubCuenta = CStr(dar("subcuenta"))
                                DesSubcuenta = CStr(dar("desSubcuenta"))
                                nivel = dar("Nivel")
                                'Variables para el calculo de moneda
                                CodMoneda = dar2("CodMoneda")
                                CotizacionAPU1 = CDec(dar2("Cotizacion1"))
                                CotizacionAPU2 = CDec(dar2("Cotizacion2"))
                                Importe = 0
                                '///////////////////////////////////
                                'CALCULO DEL SALDO DE CADA CUENTA
                                ' DEBE 
                                Importe = CDec(dar2("SumasDebe"))
                                ' Each group's debit and credit sums are converted with
                                ' CalculoMoneda, which receives the report currency, the group's
                                ' own currency and rates, the rounding flag and the main and
                                ' secondary currencies.
                                SumasDebe = CalculoMoneda(Moneda_del_informe, CotizacionAPU1, CotizacionAPU2, Importe, CodMoneda, Redondear, Moneda_Principal, Moneda_Secundaria)
                                '/////////////////////////////////////////////////////////
                                ' HABER
                                Importe = 0
                                Importe = CDec(dar2("SumasHaber"))
                                '---- Cálculo de moneda ----
                                SumasHaber = CalculoMoneda(Moneda_del_informe, CotizacionAPU1, CotizacionAPU2, Importe, CodMoneda, Redondear, Moneda_Principal, Moneda_Secundaria)
                                '----- FIN -----------------
                                ASaldoDebe = 0
                                Try
                                    'Para evitar los ceros 
                                    'Oredr pone 1 incluyendo los ceros y 10,200,300 pone 1 1 1 
                                    Cuenta = dar("NUMPLANCUENTA")
                                    ' The Ingresos prefix is tested first in every pass, then the
                                    ' prefix of the current pass. The first match sets the sign
                                    ' and Exit Try skips the rest. Example: Activo "1" and account
                                    ' "10101" give Substring "1" and Val 1, so the balance is
                                    ' debit 500 - credit 200 = 300. An account number shorter than
                                    ' the prefix makes Substring throw. The empty Catch then
                                    ' leaves ASaldoDebe at 0, and the row is dropped.
                                    Orden = Val(Cuenta.Substring(0, Len(Ingresos)))
                                    If Orden = Val(Ingresos) Then
                                        ASaldoDebe = SumasHaber - SumasDebe
                                        Exit Try
                                    End If
                                    Cuenta = dar("NUMPLANCUENTA")
                                    If flag2 = 0 Then
                                        Orden = Val(Cuenta.Substring(0, Len(Activo)))
                                        If Orden = Val(Activo) Then
                                            ASaldoDebe = SumasDebe - SumasHaber
                                            Exit Try
                                        End If
                                    End If
                                    ' Equity and liabilities take credit minus debit, so a normal
                                    ' credit balance shows as positive, as assets do with debit
                                    ' minus credit.
                                    If flag2 = 2 Then
                                        Orden = Val(Cuenta.Substring(0, Len(Patrimonio)))
                                        If Orden = Val(Patrimonio) Then
                                            ASaldoDebe = SumasHaber - SumasDebe
                                            Exit Try
                                        End If
                                    End If
                                    ' With flag2 = 1, accounts under Patrimonio are left out. And
                                    ' evaluates both operands, so this Substring runs in every pass.
                                    If flag2 = 1 And Val(Cuenta.Substring(0, Len(Patrimonio))) <> Val(Patrimonio) Then
                                        Orden = Val(Cuenta.Substring(0, Len(Pasivo)))
                                        If Orden = Val(Pasivo) Then
                                            ASaldoDebe = SumasHaber - SumasDebe
                                            Exit Try
                                        End If
                                    End If
                                Catch ex As Exception

                                End Try
                                ' HastaNivel filters rows here and DesdeNivel where the row is
                                ' listed. CDbl throws on a non-numeric HastaNivel, and the Catch
                                ' around dar2 then passes the error on to the caller.
                                If nivel <= CDbl(HastaNivel) Then
                                    ' Accounts whose balance is exactly zero produce no row, even
                                    ' when they have movements that cancel out.
                                    If ASaldoDebe <> 0 Then
                                        'Guardo en el dataset 
                                        SumasDebe = 0
                                        SumasHaber = 0
                                        ' The blank padding string is used to indent. Insert at 0,
                                        ' 4, 8, 12 or 16 places the description four columns
                                        ' deeper per level, and the spaces after it remain.
                                        Dim aux As String = "                                                                                                                                                                                                                                                               "
                                        Dim Long_cod_cuen As Long = Len(Str(ASaldoDebe))
                                        ' Levels other than 1 to 5 match no Case. Their row gets
                                        ' Campo1 and the header fields but no number, description
                                        ' or amount.
                                        Select Case nivel
                                            Case 1
                                                ' Every Case follows the same switch: for a non-BID
                                                ' plan, DesCuenta is replaced by the subaccount
                                                ' description before it is indented.
                                                If TipoDePlan = "BID" Then
                                                    Rows("Campo1") = DesCuenta
                                                    Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Else
                                                    DesCuenta = DesSubcuenta
                                                    Rows("Campo1") = DesCuenta
                                                    Rows("Campo2") = SubCuenta
                                                End If

                                                ' CtaTitulo keeps the latest level-1 description. It
                                                ' is written to Campo1 of every later row, across
                                                ' passes as well, until another level-1 account with
                                                ' a nonzero balance appears.
                                                CtaTitulo = DesCuenta
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(0, DesCuenta)
                                                Rows("Campo3") = aux
                                            Case 2
                                                If TipoDePlan = "BID" Then
                                                    Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Else
                                                    DesCuenta = DesSubcuenta
                                                    Rows("Campo2") = SubCuenta
                                                End If

                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(4, DesCuenta)
                                                Rows("Campo3") = aux
                                                ' A level-2 amount goes to both Numero2 and Numero1,
                                                ' so Numero1 holds the group total on the group's
                                                ' own row and on its level-5 rows.
                                                Rows("Numero2") = ASaldoDebe
                                                Rows("Numero1") = ASaldoDebe
                                                ' This keeps the balance of the latest level-2
                                                ' group, and level-5 rows repeat it in Numero1. It
                                                ' is cleared after each pass.
                                                Total_de_subtotales = 0
                                                If Total_de_subtotales = 0 Then
                                                    Total_de_subtotales = ASaldoDebe
                                                End If


                                            Case 3
                                                If TipoDePlan = "BID" Then
                                                    Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Else
                                                    DesCuenta = DesSubcuenta
                                                    Rows("Campo2") = SubCuenta
                                                End If
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(8, DesCuenta)
                                                ' Levels 3 and 4 store their amount only in their
                                                ' own column (Numero3 or Numero4) and leave Numero1
                                                ' empty.
                                                Rows("Numero3") = ASaldoDebe
                                                Rows("Campo3") = aux
                                            Case 4

                                                If TipoDePlan = "BID" Then
                                                    Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Else
                                                    DesCuenta = DesSubcuenta
                                                    Rows("Campo2") = SubCuenta
                                                End If
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(12, DesCuenta)
                                                Rows("Numero4") = ASaldoDebe
                                                Rows("Campo3") = aux
                                            Case 5


                                                If TipoDePlan = "BID" Then
                                                    Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Else
                                                    DesCuenta = DesSubcuenta
                                                    Rows("Campo2") = SubCuenta
                                                End If

                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(16, DesCuenta)
                                                Rows("Campo3") = aux
                                                Rows("Numero5") = ASaldoDebe

                                                Rows("Numero1") = Total_de_subtotales
                                        End Select
                                        ' Campo1 is overwritten with the current level-1 heading
                                        ' for rows of every level. The report can therefore group
                                        ' rows under that heading, whatever level they are.
                                        Rows("Campo1") = CtaTitulo

                                        ' The row is already in the table at this point, and the
                                        ' fields set after Add still land in it. Rows above
                                        ' DesdeNivel are built, so their heading and subtotal still
                                        ' reach the rows below, but are not listed.
                                        If nivel >= Val(DesdeNivel) Then ds.Tables("Detalle").Rows.Add(Rows)
                                        ' The header values are repeated on each Detalle row.
                                        ' Changing them after Rows.Add still updates the added
                                        ' row, because it is the same DataRow object.
                                        Rows("Campo10") = EmpDescripcion
                                        If Val(Tamano_Titulo) = 0 Then
                                            Tamano_Titulo = 14
                                        End If
                                        Rows("Numero15") = Val(Tamano_Titulo)
                                        Rows("Campo11") = Desde
                                        Rows("Campo12") = Hasta
                                        Rows("Campo13") = DesdeNivel
                                        Rows("Campo14") = HastaNivel

                                        ' ASaldoDebe is also reset here, once a row has been
                                        ' stored.
                                        ASaldoDebe = 0

                                    End If

                                End If
                            End While
                        Finally
                            ' Closing dar2 here, even on error, frees cnn2 for the next account's
                            ' query.
                            dar2.Close()
                        End Try

                    End While

                Finally
                    ' Closing dar frees cnn for the account list query of the next pass.
                    dar.Close()

                End Try
            Finally
            End Try
            ' The level-2 total is cleared between passes, so level-5 rows in the equity section
            ' never show a liability group total.
            Total_de_subtotales = 0
        Next
        Finally
            ' Each connection is closed directly and then handed to Cerrar on the second ABD
            ' instance. The first instance is not used again after its Abrir.
            cnn.Close()
            abd.Cerrar(cnn)
            cnn2.Close()
            abd.Cerrar(cnn2)
        End Try
        ' The caller receives the shared ds field itself, which the next call to either report
        ' function disposes.
        Return ds
    End Function


    ''' <summary>
    ''' Returns the income statement as ds. Income accounts are listed first, then expense accounts,
    ''' each with a signed balance, level indentation and a section label in Campo1. Unlike the
    ''' balance sheet, no Cabecera row is added. Amounts are converted in SQL with the entry's first
    ''' rate and rounded to whole units.
    ''' </summary>
    Public Function InfEstadoDeResultados(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal Inicio As String, ByVal Fin As String, ByVal DesdeNivel As String, ByVal HastaNivel As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String) As DataSet
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)



        Dim ASaldoDebe As Decimal
        Dim Activo_Cta, Activo_Cta_ord As String
        Dim SumasDebe, SumasHaber As Decimal
        Dim Pasivo_Cta_ord As String
        Dim nivel As Integer
        Dim EmpresaBD As String
        Dim Cuenta, DesCuenta As String
        Dim CodMoneda As Integer
        Dim CotizacionAPU1 As Decimal
        Dim CotizacionAPU2 As Decimal
        Dim Importe As Decimal
        Dim abd As BD.ABD
        Dim i As Integer
        Dim SubCuenta As String
        Dim DesSubcuenta As String
        Dim CalculoPatrimonio As Decimal
        Dim Auxstr As String
        Dim Incio_Fin As String
        abd = New ABD
        ' As in the balance sheet, cnn holds the open account list reader while cnn2 runs the sum
        ' for each account.
        cnn = abd.Abrir()
        abd = New ABD
        cnn2 = abd.Abrir()
        Try
        Dim s As Integer
        Dim OtroSigno As Integer
        Dim ResultadoDelPeriodo As Decimal
        Dim Cta As String
        Dim FlagPeriodo As Integer = 0
        Dim FlagDesc As Integer = 0

        ds.Tables("Detalle").Clear()
        ds.Tables("Cabecera").Clear()
        Dim Rows_cabe
        Dim Cuenta_desde, Cuenta_Hasta As String
        ' Pass 0 lists income accounts (Ingresos) and pass 1 lists expense accounts (Egresos).
        ' FlagDesc is reset so that the first account read in each pass is treated as a heading.
        For s = 0 To 1
            FlagDesc = 0
            Try

                If s = 0 Then
                    Cuenta_desde = Ingresos
                    Cuenta_Hasta = Ingresos
                Else
                    Cuenta_desde = Egresos
                    Cuenta_Hasta = Egresos
                End If

                ' Both bounds start from the same prefix, so the range covers exactly the numbers
                ' that start with it. Example: "4" gives "4000000000000" to "4999999999999".
                If Len(Cuenta_desde) < 14 Then
                    For x As Integer = Len(Cuenta_desde) To 12
                        Cuenta_desde = Cuenta_desde & "0"
                    Next x
                End If
                If Len(Cuenta_Hasta) < 14 Then
                    For x As Integer = Len(Cuenta_Hasta) To 12
                        Cuenta_Hasta = Cuenta_Hasta & "9"
                    Next x
                End If
                Dim pre As String
                pre = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf _
                & " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf _
                & " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9) " & vbCrLf _
                & " set @Empre " & vbTab & vbTab & "= " & EmpCodigo & vbTab & vbTab & vbCrLf _
                & " set @Desde" & vbTab & vbTab & "= @ParDesde " & vbTab & vbTab & vbCrLf _
                & " set @Hasta" & vbTab & vbTab & "= @ParHasta" & vbTab & vbTab & vbCrLf _
                & " set @CuentaDesde" & vbTab & "= @ParCuentaDesde " & vbTab & "    " & vbCrLf _
                & " set @CuentaHasta" & vbTab & "= @ParCuentaHasta       " & vbCrLf _
                & " "
                ' This uses the same 13-character padding as the balance sheet, written as an
                ' inline CASE. Numbers that are not 1, 3, 5, 7 or 10 characters long drop out of
                ' the range, and the padded number orders parents before children.
                sql = pre & _
                 " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf _
                 & " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, c.NIVELCUENTA as Nivel, " & vbCrLf _
                 & " (case len(C.numplancuenta) " & vbCrLf _
                 & "       when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf _
                 & "       when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf _
                 & "       when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf _
                 & "       when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf _
                 & "       when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf _
                 & " end) as  Cuenta " & vbCrLf _
                 & " from plancuentas c WITH (NOLOCK) " & vbCrLf _
                 & " where c.codempresa = @Empre  " & vbCrLf _
                 & " and (case len(C.numplancuenta) " & vbCrLf _
                 & "           when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf _
                 & "           when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf _
                 & "           when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf _
                 & "           when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf _
                 & "           when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf _
                 & "       end) >= @CuentaDesde  " & vbCrLf _
                 & " and (case len(C.numplancuenta) " & vbCrLf _
                 & "           when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf _
                 & "           when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf _
                 & "           when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf _
                 & "           when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf _
                 & "           when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf _
                 & " end) <= @CuentaHasta  " & vbCrLf _
                & ""

                sql = sql _
                & " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA, c.NIVELCUENTA " & vbCrLf _
                & " Order by Cuenta " & vbCrLf _
                & vbTab
                cmd = New SqlCommand(sql, cnn)
                ' CommandTimeout is in seconds, so each query here may run for a very long time
                ' before ADO.NET cancels it.
                cmd.CommandTimeout = 300000
                ' Adding the times to the bounds makes the range cover the whole last day when
                ' fechaasiento includes a time of day. The strings are converted to datetime
                ' inside the batch.
                AgregarParametros(cmd, Desde & " 00:00:00", Hasta & " 23:59:59", Cuenta_desde, Cuenta_Hasta)
                dar = cmd.ExecuteReader
                Try
                    Dim x As String
                    While dar.Read
                        ' Each line is multiplied by its entry's COTIZACION1 before summing.
                        ' Grouping only by company gives at most one row per account, so each
                        ' account produces at most one Detalle row.
                        Cta = pre & " " _
                        & " select " & vbCrLf _
                        & " sum(d.ImporteD*A.COTIZACION1) as SumasDebe, " & vbCrLf _
                        & " Sum(D.ImporteH*A.COTIZACION1) as SumasHaber  " & vbCrLf _
                        & " from  plancuentas C WITH (NOLOCK) " & vbCrLf _
                        & " inner join detasiento d WITH (NOLOCK) on C.codplancuenta = d.codplancuenta " & vbCrLf _
                        & " inner join asientos a WITH (NOLOCK) on a.codasiento = d.codasiento " & vbCrLf _
                        & " where a.codempresa = @empre AND  " & vbCrLf _
                        & " case len(C.numplancuenta) " & vbCrLf _
                        & "       when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf _
                        & "       when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf _
                        & "       when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf _
                        & "       when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf _
                        & "       when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf _
                        & " end " & vbCrLf _
                        & " LIKE '" & dar("NumPlanCuenta") & "%' AND (a.fechaasiento between @Desde and @hasta) "
                        ' As in the balance sheet, a cost center or branch range is applied only
                        ' when both ends are nonzero.
                        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                            Cta = Cta & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                        End If
                        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                            Cta = Cta & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                        End If
                        Cta = Cta & " GROUP BY a.codempresa "


                        cmd2 = New SqlCommand(Cta, cnn2)
                        cmd2.CommandTimeout = 300000
                        AgregarParametros(cmd2, Desde & " 00:00:00", Hasta & " 23:59:59", Cuenta_desde, Cuenta_Hasta)
                        dar2 = cmd2.ExecuteReader
                        ' The Catch below swallows any error while this account is read or laid
                        ' out. For example, a non-numeric HastaNivel makes CDbl throw, the account
                        ' is skipped, and the report still returns.
                        Try
                            If Not (dar2.HasRows) Then

                            End If

                            SumasDebe = 0
                            SumasHaber = 0

                            While dar2.Read
                                Dim Rows = ds.Tables("Detalle").NewRow()
                                DesCuenta = CStr(dar("DesPlanCuenta"))
                                nivel = dar("Nivel")
                                '///////////////////////////////////
                                'CALCULO DEL SALDO DE CADA CUENTA
                                ' DEBE 
                                SumasDebe = dar2("SumasDebe")
                                SumasHaber = dar2("SumasHaber")

                                ' Math.Round with 0 digits on a Double rounds half to even, so
                                ' 12.5 becomes 12 and 13.5 becomes 14. This happens before the
                                ' balance is taken.
                                SumasDebe = Round(CType(SumasDebe, Double), 0)
                                SumasHaber = Round(CType(SumasHaber, Double), 0)

                                If dar("NumPlanCuenta") = 4130116001 Then
                                    x = dar("NumPlanCuenta")
                                End If

                                Try
                                    'Para evitar los ceros 
                                    'Oredr pone 1 incluyendo los ceros y 10,200,300 pone 1 1 1 
                                    Cuenta = dar("NUMPLANCUENTA")
                                    ' Income takes credit minus debit and expense takes debit
                                    ' minus credit, so both sections normally show positive
                                    ' amounts. Example: credits 1000 and debits 150 on an income
                                    ' account give 850.
                                    Orden = Val(Cuenta.Substring(0, Len(Ingresos)))
                                    If Orden = Val(Ingresos) Then
                                        ASaldoDebe = ToDecimal(SumasHaber) - ToDecimal(SumasDebe)
                                        Exit Try
                                    End If
                                    Orden = Val(Cuenta.Substring(0, Len(Egresos)))
                                    If Orden = Val(Egresos) Then
                                        ASaldoDebe = ToDecimal(SumasDebe) - ToDecimal(SumasHaber)
                                        Exit Try
                                    End If

                                Catch ex As Exception
                                End Try

                                ' The first account read in each pass goes through Case 1,
                                ' whatever its real level. Case 1 is the only place that sets the
                                ' INGRESOS or EGRESOS label that Campo1 carries for the rest of
                                ' the pass. FlagDesc is set even if that account's balance turns
                                ' out to be zero.
                                If FlagDesc = 0 Then
                                    nivel = 1
                                    FlagDesc = 1
                                End If
                                If nivel <= CDbl(HastaNivel) Then
                                    If ASaldoDebe <> 0 Then
                                        'Guardo en el dataset 
                                        SumasDebe = 0
                                        SumasHaber = 0
                                        Dim aux As String = "                                                                                                                                                                                                                                                               "
                                        Dim Long_cod_cuen As Long = Len(Str(ASaldoDebe))

                                        ' The indentation and the amount columns per level follow
                                        ' the balance sheet layout. Level 1 stores no amount.
                                        Select Case nivel
                                            Case 1
                                                If s = 0 Then
                                                    Incio_Fin = "INGRESOS"
                                                Else
                                                    Incio_Fin = "EGRESOS"
                                                End If
                                                Rows("Campo1") = DesCuenta
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(0, DesCuenta)
                                                Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Rows("Campo3") = aux
                                            Case 2
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(4, DesCuenta)
                                                Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Rows("Campo3") = aux
                                                Rows("Numero2") = ASaldoDebe
                                                Rows("Numero1") = ASaldoDebe
                                                ' This keeps the balance of the latest level-2
                                                ' group, which level-5 rows repeat in Numero1. It
                                                ' is cleared after each pass.
                                                CalculoPatrimonio = 0
                                                If CalculoPatrimonio = 0 Then
                                                    CalculoPatrimonio = ASaldoDebe
                                                End If
                                            Case 3
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(8, DesCuenta)
                                                Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Rows("Numero3") = ASaldoDebe
                                                Rows("Campo3") = aux

                                            Case 4
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(12, DesCuenta)
                                                Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Rows("Numero4") = ASaldoDebe
                                                Rows("Campo3") = aux
                                            Case 5
                                                aux = "                                                                                                                                                                                                                                                               "
                                                aux = aux.Insert(16, DesCuenta)
                                                Rows("Campo2") = dar("NUMPLANCUENTA")
                                                Rows("Campo3") = aux
                                                Rows("Numero5") = ASaldoDebe
                                                Rows("Numero1") = CalculoPatrimonio
                                        End Select
                                        ' Every row of the pass, including the forced level-1
                                        ' heading, is labelled with the section name instead of
                                        ' its level-1 account description.
                                        Rows("Campo1") = Incio_Fin
                                        ' Rows above DesdeNivel are built but not added. Their
                                        ' level-2 balance still reaches the level-5 rows through
                                        ' CalculoPatrimonio.
                                        If nivel >= Val(DesdeNivel) Then ds.Tables("Detalle").Rows.Add(Rows)
                                        ' Setting these fields after Rows.Add still updates the
                                        ' added row, because it is the same DataRow object.
                                        Rows("Campo10") = EmpDescripcion
                                        If Val(Tamano_Titulo) = 0 Then
                                            Tamano_Titulo = 14
                                        End If
                                        Rows("Numero15") = Val(Tamano_Titulo)
                                        Rows("Campo11") = Desde
                                        Rows("Campo12") = Hasta
                                        Rows("Campo13") = DesdeNivel
                                        Rows("Campo14") = HastaNivel

                                        ASaldoDebe = 0

                                    End If


                                End If
                            End While
                        Catch ex As Exception
                        Finally
                            ' Closing the reader here frees cnn2 for the next account's sum query.
                            dar2.Close()
                        End Try

                    End While

                Finally
                    dar.Close()

                End Try
            Finally
            End Try
            ' Clearing the level-2 total between passes keeps an income group total off the
            ' expense rows.
            CalculoPatrimonio = 0
        Next

        Finally
            ' The cleanup matches the balance sheet: close each connection, then pass it to Cerrar
            ' on the second ABD instance.
            cnn.Close()
            abd.Cerrar(cnn)
            cnn2.Close()
            abd.Cerrar(cnn2)
        End Try
        Return ds
    End Function


    ''' <summary>
    ''' Adds the four VarChar parameters that the batch declared in pre assigns to its variables,
    ''' using "" for Nothing. Call it once per new SqlCommand: calling it twice on the same command
    ''' would add duplicate parameter names.
    ''' </summary>
    Private Sub AgregarParametros(ByVal Comando As SqlCommand, ByVal Desde As String, ByVal Hasta As String, ByVal CuentaDesde As String, ByVal CuentaHasta As String)
        Comando.Parameters.Add("@ParDesde", SqlDbType.VarChar).Value = If(Desde, "")
        Comando.Parameters.Add("@ParHasta", SqlDbType.VarChar).Value = If(Hasta, "")
        Comando.Parameters.Add("@ParCuentaDesde", SqlDbType.VarChar).Value = If(CuentaDesde, "")
        Comando.Parameters.Add("@ParCuentaHasta", SqlDbType.VarChar).Value = If(CuentaHasta, "")
    End Sub


End Class
