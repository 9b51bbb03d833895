' Builds a balance-sheet DataSet for one company. It loads the report tables from an XML file and
' writes one header row. It then makes three passes over the chart of accounts: the asset range,
' the liability range up to just below equity, and the equity range. In each pass, one connection
' reads the matching accounts while a second connection totals, for each account, the journal
' lines of that account and its sub-accounts over the date range. Nonzero balances within the
' level limits become indented Detalle rows, and result-account rows are appended at the end. Both
' connections are closed before returning, or before rethrowing on error.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports BD.clsBD
Imports System.Math
Imports TalnoTec.TxtMoneda
Imports Funcion.Funciones

Partial Public Class Informes


    ''' <summary>
    ''' Activo, Pasivo, Patrimonio and Ingresos are account-number prefixes compared by value with
    ''' the leading characters of each account number; DesdeNivel and HastaNivel are compared
    ''' numerically with the account level. Returns the class-level ds field, filled with one
    ''' Cabecera row and the Detalle rows in the order they are built.
    ''' </summary>
    Public Function InfBalandeDeSituacion(ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, _
                                          ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, _
                                          ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, _
                                          ByVal Resultados As String, ByVal Patrimonio As String, ByVal Futuro1 As String, ByVal Futuro2 As String, _
                                          ByVal DesdeNivel As String, ByVal HastaNivel As String, ByVal Desde_Centro_De_Costos As Long, _
                                          ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, _
                                          ByVal Tamano_Titulo As String, ByVal CUENTARESULTADO As String, Optional ByVal FactorCambio As Integer = 0, _
                                          Optional ByVal MonInforme As Integer = 1, _
                                          Optional ByVal MonPrincipal As Integer = 0, _
                                          Optional ByVal MonSecundaria As Integer = 0, _
                                          Optional ByVal Redondeo As Integer = 0) As DataSet

        Dim Cta1 As String
        Dim Cta2 As String
        Dim opc As Integer
        Dim SaldoDebe As Decimal
        Dim SaldoHaber As Decimal
        Dim DesPlanCta As String
        Dim i As Integer
        Dim Nivel As Integer
        Dim TotalSubcuenta2 As Decimal
        Dim TOTALYGANANCIA As Decimal
        Dim orden2 As Long
        Dim CODORDEN2 As String
        Dim TEXTOIMPHABER As String
        Dim CuentaResult As String
        Dim FILTRADO As String
        Dim FinalSql As String

        Dim BanCuentaResul As Boolean

        ' Redondeo is overwritten here, so every amount is rounded to whole units whatever the
        ' argument; a FactorCambio of 0 becomes 1, which keeps the later division defined and
        ' leaves amounts unchanged.
        Redondeo = 0
        If FactorCambio = 0 Then FactorCambio = 1

        ' ds is a class-level field: each call disposes the previous instance and builds a new
        ' one, and that new instance is the object returned.
        ds.Dispose()
        ds = New DataSet

        ' The XML file must define Detalle and Cabecera tables with the Campo and Numero columns
        ' used below; any rows it holds are cleared further down, so only its structure matters.
        ds.ReadXml(Direccion)

        '******** InicializandoConexion ********
        Dim Clase As BD.ABD
        Clase = New BD.ABD()
        cnn = Clase.Abrir

        ' A second connection is needed because the account reader on cnn stays open while each
        ' account's totals are queried, and without MARS an open SqlDataReader blocks other
        ' commands on its connection.
        Clase = New BD.ABD()
        cnn2 = Clase.Abrir

        '******** Inicializando fin de conexion ********

        opc = 0

        ds.Tables("Detalle").Clear()
        ds.Tables("Cabecera").Clear()

        Dim dr As DataRow
        ''''Buscando la cuenta que ingreso el usuario en el string Resultado y almacenando el resultado en la variable CuentaResult
        dr = ds.Tables("Cabecera").NewRow
        ' The single Cabecera row carries company, date range and level range for the report
        ' heading.
        dr("Campo1") = EmpDescripcion
        dr("Campo2") = Desde
        dr("Campo3") = Hasta
        dr("Campo4") = DesdeNivel
        dr("Campo5") = HastaNivel
        ' An empty or non-numeric title size gives Val 0 and falls back to 14; the same default is
        ' reapplied on each Detalle row.
        If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
        dr("Numero15") = Val(Tamano_Titulo)

        ds.Tables("Cabecera").Rows.Add(dr)

        Dim Vect_de_Ceros As String = Space(255)
        Dim CuentaHastaRes As String
        BanCuentaResul = False ' BanCuentaResul: yo cierro con 0 o 99******** 
        CuentaResult = Funcion.Validar_CuentaResultado("NUMPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", CUENTARESULTADO, CStr(EmpCodigo))

        ' Drops the last three characters, so a 10-character number gives its 7-character prefix;
        ' BanCuentaResul turns true only if an account with exactly that number yields movements.
        ' A number shorter than three characters makes Substring throw.
        CuentaHastaRes = CuentaResult.Substring(0, Len(CuentaResult) - 3)


        ' Pass 0 covers Activo, pass 1 runs from Pasivo up to one below Patrimonio, and pass 2
        ' covers Patrimonio; opc also picks which sign rule applies below.
        For opc = 0 To 2
            Try
                Select Case opc
                    Case 0 'Activo
                        Cta1 = Activo
                        Cta2 = Activo
                    Case 1  'Pasivo
                        Cta1 = Pasivo
                        ' With Option Strict Off the string is converted to a number, decremented
                        ' and stored back as text: Patrimonio "3" gives "2", so pass 1 ends where
                        ' the equity range starts.
                        Cta2 = Patrimonio - 1
                    Case 2  'Patrimonio
                        Cta1 = Patrimonio
                        Cta2 = Patrimonio
                End Select

                ' Pads both bounds to 13 characters to match the padded account numbers in the
                ' query: Activo "1" becomes "1000000000000" as lower bound and "1999999999999" as
                ' upper bound, so every account starting with 1 falls inside. A bound of 13 or
                ' more characters is left as is.
                If Len(Cta1) < 14 Then
                    For i = Len(Cta1) To 12
                        Cta1 = Cta1 & "0"
                    Next i
                End If

                If Len(Cta2) < 14 Then
                    For i = Len(Cta2) To 12
                        Cta2 = Cta2 & "9"
                    Next i
                End If

                'Bajo todas las cuentas asentables de mi Plan de Cuentas 
                FinalSql = " set @Empre " & vbTab & vbTab & "= " & EmpCodigo & vbTab & vbTab & vbCrLf & _
                           " set @Desde" & vbTab & vbTab & "= @pDesde + ' 00:00:00' " & vbTab & vbTab & vbCrLf & _
                           " set @Hasta" & vbTab & vbTab & "= @pHasta + ' 23:59:59'" & vbTab & vbTab & vbCrLf & _
                           " set @CuentaDesde" & vbTab & "= @pCuentaDesde " & vbTab & "    " & vbCrLf & _
                           " set @CuentaHasta" & vbTab & "= @pCuentaHasta       " & vbCrLf & _
                           " "

                ' Declarations shared by both queries. @Empre is concatenated from EmpCodigo,
                ' while dates and account bounds come in as parameters, so any command built on
                ' this prefix must supply @pDesde, @pHasta, @pCuentaDesde and @pCuentaHasta.
                ' Appending 00:00:00 and 23:59:59 makes the range include both whole days.
                Dim maxquery As String = " DECLARE @TransporteDebe decimal(13,5), @TransporteHaber decimal(13,5),  " & vbCrLf & _
                                        " @TransporteSaldoDebe decimal(13,5), @Desde datetime, @Hasta datetime, @TransporteSaldoHaber decimal(13,5), " & vbCrLf & _
                                        " @CuentaDesde varchar(25), @CuentaHasta varchar(25), @Empre  numeric(9) " & vbCrLf & FinalSql

                ' Lists the company's accounts whose number, right-padded with zeros to 13
                ' characters according to its length (1, 3, 5, 7 or 10), falls between the bounds;
                ' numbers of any other length pad to NULL and are never listed. Ordering by the
                ' padded number puts each parent before its children, e.g. "101" → "1010000000000"
                ' precedes "10101" → "1010100000000".
                sql = maxquery & " /*Todas las cuentas asentables de mi Plan de Cuentas*/ " & vbCrLf & _
                    " select c.codplancuenta, c.numplancuenta, rtrim(c.desplancuenta) as Desplancuenta, c.NIVELCUENTA as Nivel, " & vbCrLf & _
                    " case len(C.numplancuenta) " & vbCrLf & _
                    "       when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                    "       when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                    "       when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                    "       when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                    "       when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                    "   end as  Cuenta " & vbCrLf & _
                    " from plancuentas c WITH (NOLOCK) " & vbCrLf & _
                    " where c.codempresa = @Empre  " & vbCrLf & _
                    " and (case len(C.numplancuenta) " & vbCrLf & _
                    "           when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                    "           when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                    "           when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                    "           when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                    "           when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                    "       end) >= @CuentaDesde  " & vbCrLf & _
                    " and (case len(C.numplancuenta) " & vbCrLf & _
                    "           when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                    "           when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                    "           when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                    "           when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                    "           when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                    "       end) <= @CuentaHasta  " & vbCrLf & _
                    " group by c.codplancuenta, c.NUMPLANCUENTA, c.DESPLANCUENTA, c.NIVELCUENTA " & vbCrLf & _
                    " Order by Cuenta " & vbCrLf & _
                    vbTab

                cmd = New SqlCommand(sql, cnn)
                cmd.CommandTimeout = 300000
                cmd.Parameters.AddWithValue("@pDesde", If(Desde, ""))
                cmd.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
                cmd.Parameters.AddWithValue("@pCuentaDesde", Cta1)
                cmd.Parameters.AddWithValue("@pCuentaHasta", Cta2)
                ' dar stays open on cnn for the whole pass and is closed in the Finally below.
                dar = cmd.ExecuteReader()

                Try
                    ' For each listed account, a second query sums debit and credit lines, each
                    ' multiplied by its entry's cotizacion1, over entries in the date range whose
                    ' account's padded number begins with this account's number. A parent's total
                    ' therefore includes all its sub-accounts.
                    While dar.Read

                        'Armando Select para obtener los asientos filtrandolos por Cuenta Origen
                        FILTRADO = maxquery & "  select " & vbCrLf & _
                         " sum(d.ImporteD * a.cotizacion1) as SumasDebe, " & vbCrLf & _
                         " Sum(D.ImporteH * a.cotizacion1) as SumasHaber  " & vbCrLf & _
                         " from plancuentas c WITH (NOLOCK) " & vbCrLf & _
                         " inner join detasiento d WITH (NOLOCK) on C.codplancuenta = d.codplancuenta " & vbCrLf & _
                         " inner join asientos a WITH (NOLOCK) on a.codasiento = d.codasiento  " & vbCrLf & _
                         " where  a.codempresa = " & EmpCodigo & " AND  " & vbCrLf & _
                         " case len(C.numplancuenta) " & vbCrLf & _
                         "       when 1 then cast(C.numplancuenta as varchar(18)) + '000000000000' " & vbCrLf & _
                         "       when 3 then cast(C.numplancuenta as varchar(18)) + '0000000000' " & vbCrLf & _
                         "       when 5 then cast(C.numplancuenta as varchar(18)) + '00000000' " & vbCrLf & _
                         "       when 7 then cast(C.numplancuenta as varchar(18)) + '000000' " & vbCrLf & _
                         "       when 10 then cast(C.numplancuenta as varchar(18)) + '000' " & vbCrLf & _
                         " end " & vbCrLf & _
                         " LIKE @pCuenta + '%' AND (a.fechaasiento between @Desde and @hasta) "


                        ' Each filter is applied only when both of its bounds are nonzero; a zero
                        ' on either side leaves that dimension unfiltered.
                        If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                            FILTRADO = FILTRADO & vbCrLf & " AND a.codcentro between " & Desde_Centro_De_Costos & " AND " & Hasta_Centro_De_Costos & ""
                        End If

                        If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                            FILTRADO = FILTRADO & vbCrLf & " AND a.codsucursal between " & Desde_Sucursal & " AND " & Hasta_Sucursal & ""
                        End If

                        ' Grouping by company yields one totals row, or none when no entry
                        ' matches, in which case the account produces no Detalle row.
                        FILTRADO = FILTRADO & vbCrLf & " GROUP BY a.codempresa "

                        cmd2 = New SqlCommand(FILTRADO, cnn2)
                        cmd2.CommandTimeout = 300000
                        ' The declaration prefix is repeated in this query, so its parameters must
                        ' be supplied again along with @pCuenta.
                        cmd2.Parameters.AddWithValue("@pDesde", If(Desde, ""))
                        cmd2.Parameters.AddWithValue("@pHasta", If(Hasta, ""))
                        cmd2.Parameters.AddWithValue("@pCuentaDesde", Cta1)
                        cmd2.Parameters.AddWithValue("@pCuentaHasta", Cta2)
                        ' The trimmed, unpadded number is the LIKE prefix; a padded one would
                        ' match only the account itself and miss its sub-accounts.
                        cmd2.Parameters.AddWithValue("@pCuenta", CStr(dar("NumPlanCuenta")).Trim())
                        dar2 = cmd2.ExecuteReader

                        Try
                            SaldoDebe = 0
                            SaldoHaber = 0
                            TOTALYGANANCIA = 0

                            While dar2.Read

                                DesPlanCta = dar("DesPlanCuenta")
                                Nivel = CInt(dar("Nivel"))

                                If DesPlanCta = "IVA CREDITO FISCAL" Then
                                    Dim Prueba As Object = "STOP"
                                End If

                                SaldoDebe = dar2("SumasDebe") / FactorCambio
                                SaldoHaber = dar2("SumasHaber") / FactorCambio

                                ' Math.Round here rounds halves to even, so 2.5 becomes 2 and 3.5
                                ' becomes 4.
                                SaldoDebe = Round(CDbl(SaldoDebe), Redondeo)
                                SaldoHaber = Round(CDbl(SaldoHaber), Redondeo)

                                ' An account number shorter than a prefix makes Substring throw;
                                ' the empty Catch swallows it, the balance stays zero and the
                                ' account is skipped.
                                Try
                                    If dar("NUMPLANCUENTA") = CuentaHastaRes Then
                                        BanCuentaResul = True
                                    End If
                                    If dar("NUMPLANCUENTA") = "2030301002" Then Vect_de_Ceros = "2030301002"
                                    CODORDEN2 = dar("NUMPLANCUENTA")
                                    Dim VALORDECO As String
                                    '*****************************************************************************************
                                    '*******************************  PRIMERO INGRESOS  ******************************************
                                    '*****************************************************************************************
                                    VALORDECO = CODORDEN2.Substring(0, Len(Ingresos))
                                    ' The leading characters, as many as Ingresos has, are
                                    ' compared by value with Ingresos before the pass-specific
                                    ' checks, so an income account inside any pass's range takes
                                    ' the credit-minus-debit sign.
                                    Orden = Val(VALORDECO)
                                    If Orden = Val(Ingresos) Then
                                        TOTALYGANANCIA = (SaldoHaber - SaldoDebe)
                                        orden2 = Orden
                                        ' Exit Try leaves the classification as soon as one prefix
                                        ' matches, so the first matching rule wins.
                                        Exit Try  'Dejar
                                    End If
                                    '**************************************************************************************************
                                    '***************************************  SEGUNDO ACTIVOS *************************************************
                                    '**************************************************************************************************
                                    CODORDEN2 = dar("NUMPLANCUENTA")
                                    ' Assets take debit minus credit: debit 1500 and credit 500
                                    ' give 1000.
                                    If opc = 0 Then
                                        VALORDECO = CODORDEN2.Substring(0, Len(Activo))
                                        Orden = Val(VALORDECO)
                                        If Orden = Val(Activo) Then
                                            TOTALYGANANCIA = (SaldoDebe - SaldoHaber)
                                            orden2 = Orden
                                            Exit Try  'Dejar
                                        End If
                                    End If
                                    '*****************************************************************************************************
                                    '*****************************************************************************************************
                                    If opc = 2 Then
                                        VALORDECO = CODORDEN2.Substring(0, Len(Patrimonio))
                                        Orden = Val(VALORDECO)
                                        If Orden = Val(Patrimonio) Then
                                            TOTALYGANANCIA = (SaldoHaber - SaldoDebe)
                                            ' Equity rows store the constant 2 in orden2 instead
                                            ' of the matched prefix value; orden2 ends up in
                                            ' NUMERO13 of the row.
                                            orden2 = 2
                                            Exit Try  'Dejar
                                        End If
                                    End If
                                    ' In pass 1 only accounts starting with Pasivo get a balance;
                                    ' other accounts in the range up to Patrimonio - 1 keep zero
                                    ' and produce no row.
                                    If opc = 1 Then
                                        VALORDECO = CODORDEN2.Substring(0, Len(Pasivo))
                                        Orden = Val(VALORDECO)
                                        If Orden = Val(Pasivo) Then
                                            TOTALYGANANCIA = (SaldoHaber - SaldoDebe)
                                            orden2 = Orden
                                            Exit Try  'Dejar
                                        End If
                                    End If
                                    '*****************************************************************************************************
                                Catch
                                Finally

                                End Try

                                '*****************************************************************************************************
                                If Nivel <= HastaNivel Then

                                    ' Only nonzero balances produce a row; the enclosing level
                                    ' test compares with the string HastaNivel numerically under
                                    ' Option Strict Off.
                                    If TOTALYGANANCIA <> 0 Then

                                        dr = ds.Tables("Detalle").NewRow
                                        SaldoDebe = 0
                                        SaldoHaber = 0

                                        Vect_de_Ceros = Space(255)

                                        Dim Cantidad2 As Long = Len(Str(TOTALYGANANCIA))

                                        ' The description is inserted into 255 spaces at offset 0,
                                        ' 4, 8, 12 or 16 for levels 1 to 5, giving the indented
                                        ' text in Campo3, and each level fills its own Numero
                                        ' column. Levels outside 1 to 5 get no indentation and no
                                        ' amount.
                                        Select Case Nivel
                                            Case 1
                                                dr("Campo1") = DesPlanCta
                                                ' TEXTOIMPHABER keeps the latest level-1 description
                                                ' and is written into Campo1 of every later row,
                                                ' including the result rows after the loop.
                                                TEXTOIMPHABER = DesPlanCta
                                                Vect_de_Ceros = Space(255)
                                                Vect_de_Ceros = Vect_de_Ceros.Insert(0, DesPlanCta)
                                                dr("Campo2") = dar("NUMPLANCUENTA")
                                                dr("Campo3") = Vect_de_Ceros
                                            Case 2
                                                Vect_de_Ceros = Space(255)
                                                Vect_de_Ceros = Vect_de_Ceros.Insert(4, DesPlanCta)
                                                dr("Campo2") = dar("NUMPLANCUENTA")
                                                dr("Campo3") = Vect_de_Ceros
                                                dr("Numero2") = TOTALYGANANCIA
                                                dr("Numero1") = TOTALYGANANCIA
                                                ' Keeps the balance of the latest level-2 group.
                                                ' Level-5 rows repeat it in Numero1, and the value
                                                ' is reset after each pass.
                                                TotalSubcuenta2 = TOTALYGANANCIA
                                                ' Orden still holds the matched prefix value, so
                                                ' Numero6 is filled only for level-2 groups under
                                                ' Pasivo or Patrimonio.
                                                If Orden = Val(Pasivo) Or Orden = Val(Patrimonio) Then
                                                    dr("Numero6") = TOTALYGANANCIA
                                                End If
                                            Case 3
                                                Vect_de_Ceros = Space(255)
                                                Vect_de_Ceros = Vect_de_Ceros.Insert(8, DesPlanCta)
                                                dr("Campo2") = dar("NUMPLANCUENTA")
                                                dr("Numero3") = TOTALYGANANCIA
                                                dr("Campo3") = Vect_de_Ceros
                                            Case 4
                                                Vect_de_Ceros = Space(255)
                                                Vect_de_Ceros = Vect_de_Ceros.Insert(12, DesPlanCta)
                                                dr("Campo2") = dar("NUMPLANCUENTA")
                                                dr("Numero4") = TOTALYGANANCIA
                                                dr("Campo3") = Vect_de_Ceros
                                            Case 5
                                                Vect_de_Ceros = Space(255)
                                                Vect_de_Ceros = Vect_de_Ceros.Insert(16, DesPlanCta)
                                                dr("Campo2") = dar("NUMPLANCUENTA")
                                                dr("Campo3") = Vect_de_Ceros
                                                dr("Numero5") = TOTALYGANANCIA
                                                dr("Numero1") = TotalSubcuenta2
                                        End Select

                                        dr("Campo1") = TEXTOIMPHABER
                                        ' Rows above DesdeNivel are built, so their heading and
                                        ' subtotal still reach the rows below, but are not listed.
                                        If Nivel >= Val(DesdeNivel) Then ds.Tables("Detalle").Rows.Add(dr)
                                        ' dr is the same object already added to Detalle, so
                                        ' columns set after Rows.Add still appear in the table;
                                        ' for a row that was not added, they are discarded.
                                        dr("Campo10") = EmpDescripcion
                                        If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = 14
                                        dr("Numero15") = Val(Tamano_Titulo)
                                        dr("Campo11") = Desde
                                        dr("Campo12") = Hasta
                                        dr("Campo13") = DesdeNivel
                                        dr("Campo14") = HastaNivel

                                        ' Resetting the balance keeps it from carrying into the
                                        ' next totals row of the same account.
                                        TOTALYGANANCIA = 0
                                        dr("NUMERO13") = orden2

                                        dr("Campo15") = ""
                                    End If
                                End If

                            End While ' llave del DAR2
                        Finally
                            ' cierra la conexion para dejarla libre y obviar el tmw accedido-- NUNCA OLVIDAR CERRARLA
                            dar2.Close()
                        End Try

                    End While
                Finally
                    dar.Close()
                End Try

            Catch
                ' On any failure in a pass, both connections are closed and the exception is
                ' rethrown, so the caller gets the error instead of a DataSet.
                cnn.Close()
                Clase.Cerrar(cnn)
                cnn2.Close()
                Clase.Cerrar(cnn2)
                Throw
            Finally

            End Try

            TotalSubcuenta2 = 0

        Next opc

        ' When no account numbered like CuentaResult minus three characters produced movements,
        ' two rows are added. One uses CuentaResult minus five characters (Campo6/Campo7), the
        ' other minus three (Campo8/Campo9). Both are indented at 8, marked Resultado and given
        ' NUMERO13 = 3. For a 10-character number these are its 5- and 7-character prefixes.
        If BanCuentaResul = False Then
            dr = ds.Tables("Detalle").NewRow
            CuentaHastaRes = CuentaResult.Substring(0, Len(CuentaResult) - 5)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            dr("Campo6") = Funcion.Validar_Tabla("NUMPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", CuentaHastaRes, CStr(EmpCodigo))
            DesPlanCta = Funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", CuentaHastaRes, EmpCodigo)
            Vect_de_Ceros = Space(255)
            Vect_de_Ceros = Vect_de_Ceros.Insert(8, DesPlanCta)
            dr("Campo7") = Vect_de_Ceros
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            dr("Campo2") = CuentaHastaRes
            dr("Campo3") = Vect_de_Ceros
            dr("Campo15") = "Resultado"
            dr("Campo1") = TEXTOIMPHABER

            dr("NUMERO13") = 3

            ds.Tables("Detalle").Rows.Add(dr)

            dr = ds.Tables("Detalle").NewRow
            CuentaHastaRes = CuentaResult.Substring(0, Len(CuentaResult) - 3)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            dr("Campo8") = Funcion.Validar_Tabla("NUMPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", CuentaHastaRes, CStr(EmpCodigo))
            DesPlanCta = Funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", CuentaHastaRes, EmpCodigo)
            Vect_de_Ceros = Space(255)
            Vect_de_Ceros = Vect_de_Ceros.Insert(8, DesPlanCta)
            dr("Campo9") = Vect_de_Ceros
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            dr("Campo2") = CuentaHastaRes
            dr("Campo3") = Vect_de_Ceros
            dr("Campo15") = "Resultado"
            dr("Campo1") = TEXTOIMPHABER

            dr("NUMERO13") = 3

            ds.Tables("Detalle").Rows.Add(dr)

        End If

        ' A final Resultado row for the CUENTARESULTADO account itself is always added, indented
        ' at 20, deeper than any level-5 row. It carries the account number and description but no
        ' amount.
        DesPlanCta = Funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", CUENTARESULTADO, EmpCodigo)
        Vect_de_Ceros = Space(255)
        Vect_de_Ceros = Vect_de_Ceros.Insert(20, DesPlanCta)

        dr = ds.Tables("Detalle").NewRow

        dr("Campo2") = Funcion.Validar_Tabla("NUMPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", CUENTARESULTADO, CStr(EmpCodigo))
        dr("Campo3") = Vect_de_Ceros
        dr("Campo15") = "Resultado"
        dr("Campo1") = TEXTOIMPHABER

        dr("NUMERO13") = 3

        ds.Tables("Detalle").Rows.Add(dr)


        '******** Cerrando Conexion ********
        cnn.Close()
        Clase.Cerrar(cnn)

        cnn2.Close()
        Clase.Cerrar(cnn2)
        '******** Fin de conexion ********

        Return (ds)

    End Function

End Class
