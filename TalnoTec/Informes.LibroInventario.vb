Option Strict On
Imports BD
Imports System.Data.SqlClient

Partial Public Class Informes
    ''' <summary>
    ''' Builds the inventory book into the Cabecera and Detalle tables of the DataSet read from
    ''' Direccion. The book has one header row, then detail rows for the asset, liability and equity
    ''' ranges, and then the result account rows.
    ''' </summary>
    Public Function InfLibroInventario(ByVal MostrarImagen As Boolean, ByVal Direccion As String, ByVal EmpCodigo As Long, ByVal EmpDescripcion As String, ByVal SucCodigo As Long, ByVal SucDescripcion As String, ByVal Desde As String, ByVal Hasta As String, ByVal Activo As String, ByVal Pasivo As String, ByVal Ingresos As String, ByVal Egresos As String, ByVal Resultados As String, ByVal Patrimonio As String, ByVal Futuro1 As String, ByVal Futuro2 As String, ByVal DesdeNivel As String, ByVal HastaNivel As String, ByVal Desde_Centro_De_Costos As Long, ByVal Hasta_Centro_De_Costos As Long, ByVal Desde_Sucursal As Long, ByVal Hasta_Sucursal As Long, ByVal Tamano_Titulo As String, ByVal CUENTARESULTADO As String, ByVal pagina_indicada As String, Optional ByVal FactorCambio As Integer = 0, Optional ByVal MonInforme As Integer = 1, Optional ByVal MonPrincipal As Integer = 0, Optional ByVal MonSecundaria As Integer = 0, Optional ByVal Redondeo As Integer = 0) As DataSet
        ' BaseDatos and cn start as Nothing so the Finally block can tell whether a connection was
        ' ever opened before it tries to close one.
        Dim BaseDatos As ABD = Nothing
        Dim cn As SqlConnection = Nothing
        Dim DtPLAN As New DataTable
        Dim DtMOVIMIENTOS As New DataTable
        Dim CmPLAN As SqlCommand
        Dim CmMOVIMIENTOS As SqlCommand
        Dim DaPLAN As SqlDataAdapter
        Dim DaMOVIMIENTOS As SqlDataAdapter
        Dim DrNEW As DataRow
        Dim DrPlan As DataRow
        Dim DrMOVIMIENTOS As DataRow
        ' ImporteDebe and ImporteHaber hold one plan account's converted, divided and rounded
        ' sums. Diferencia is that account's signed balance for the current section, and Total
        ' keeps the section's first printed level-2 balance.
        Dim ImporteDebe, ImporteHaber, Diferencia, Total As Decimal
        Dim NivelCUENTA As Integer
        Dim NUMPLANCUENTA As Long
        Dim NUMPLANCUENTA_TEXTO As String
        Dim DESPLANCUENTA_TEXTO As String
        Dim NUMPLANCUENTADETALLE_ As String
        Dim Cuenta As String
        Dim NUMPLANCUENTATEXTO As String
        Dim j As Integer
        Dim NUMPLANCUENTANUM As Long
        Dim Tilde As String
        Dim CUENTA_DEBE_RESULTADO As String
        Dim NUMPLANCUENTA_TEXTO_CUENTA_RESULT As String
        ' This flag stays False unless the section loop meets the shortened result number among
        ' accounts that had movements. While it is False, two extra result rows are added after
        ' the sections.
        Dim Cadena_Existente_NumCta_Result As Boolean = False
        Dim Desde_ As Date
        Dim Hasta_ As Date
        Dim Importe As Decimal
        ' The three tables are keyed by account-number prefix strings. DebeHashTable and
        ' HaberHashTable accumulate rolled-up debit and credit sums. CuentaLongitudDos only
        ' records which prefixes received any movement at all, even when their sums are zero.
        Dim DebeHashTable As New Hashtable
        Dim HaberHashTable As New Hashtable
        Dim CuentaLongitudDos As New Hashtable
        ' Vec lists the prefix lengths used to roll movements up the account tree. They must stay
        ' the same as the LEN filters and CASE branches in both queries.
        Dim Vec(4) As Integer
        Vec(0) = 1
        Vec(1) = 3
        Vec(2) = 5
        Vec(3) = 7
        Vec(4) = 10
        Dim i As Integer
        Try
            ' This assignment comes before any use, so every amount below is rounded to zero
            ' decimals whatever Redondeo the caller passed.
            Redondeo = 0

            ' Importe is the divisor applied to every amount. The default FactorCambio of 0
            ' becomes 1, so amounts pass through unchanged and there is no division by zero. A
            ' factor of 5 turns 1000 into 200.
            Importe = CDec(FactorCambio)
            If Importe = 0 Then
                Importe = 1
            End If


            ' Desde and Hasta are parsed with the current culture. A string that does not parse
            ' throws and is handled by the Catch below.
            Desde_ = CType(Desde, Date)
            ' Hasta_ is used only to build the exclusive upper date bound of the movements query.
            Hasta_ = CType(Hasta, Date)

            ' Each call replaces the shared DataSet, disposing the instance an earlier call
            ' returned.
            If ds IsNot Nothing Then ds.Dispose()
            ' If date parsing fails, this line is never reached and the caller gets the DataSet
            ' from the earlier call. If ReadXml below fails instead, the caller gets this new,
            ' empty DataSet.
            ds = New DataSet
            ' The file supplies the Cabecera and Detalle schema. Clearing removes any rows it
            ' held, so only this run's rows are returned.
            ds.ReadXml(Direccion)
            ' ds.Tables returns Nothing for a name the file does not define. A file without
            ' Detalle or Cabecera therefore makes these calls throw into the Catch.
            ds.Tables("Detalle").Clear()
            ds.Tables("Cabecera").Clear()

            BaseDatos = New ABD
            ' This one connection serves the image lookup and both queries. It is closed in the
            ' Finally block whether or not an error occurred.
            cn = BaseDatos.Abrir
            DrNEW = ds.Tables("Cabecera").NewRow
            DrNEW.Item("Campo1") = EmpDescripcion
            ' The header keeps Desde and Hasta as the caller's strings, not as the parsed dates.
            DrNEW.Item("Campo2") = Desde
            DrNEW.Item("Campo3") = Hasta
            DrNEW.Item("Campo4") = DesdeNivel
            DrNEW.Item("Campo5") = HastaNivel
            ' A non-numeric or zero title size falls back to 14.
            If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = "14"
            ' Val returns a Double, so the size is stored as a number. For example, "14pt" reads
            ' as 14, and "abc" has already been replaced by "14".
            DrNEW.Item("Numero15") = Val(Tamano_Titulo)

            'cargar la imagen a la cabecera
            If MostrarImagen = True Then
                Dim ComandoX As SqlCommand
                Dim ConsultaI As String
                Dim ObjetoImagen As Object
                ConsultaI = ""
                ConsultaI = ConsultaI & "SELECT MEMBRETE8 FROM EMPRESA WHERE CODEMPRESA = @CODEMPRESA"
                ComandoX = New SqlCommand(ConsultaI, cn)
                ComandoX.CommandTimeout = 120

                ComandoX.Parameters.Add("@CODEMPRESA", SqlDbType.BigInt)
                ComandoX.Parameters("@CODEMPRESA").Value = EmpCodigo

                ' ExecuteScalar returns Nothing when no company row matches and DBNull when the
                ' column is empty. Both leave Imagen1 unset.
                ObjetoImagen = ComandoX.ExecuteScalar
                If Not ObjetoImagen Is Nothing Then
                    If Not Convert.IsDBNull(ObjetoImagen) Then
                        DrNEW.Item("Imagen1") = ObjetoImagen
                    End If
                End If
            End If
            DrNEW.Item("Numero1") = pagina_indicada
            ' The header row is added before any detail row, so Cabecera holds exactly one row
            ' whenever the method completes.
            ds.Tables("Cabecera").Rows.Add(DrNEW)

            '===============================================================================
            '[PRIMERA CONSULTA]    
            '===============================================================================
            Dim ConsultaP As String
            ConsultaP = ""
            ' The plan query returns every account of the company at the five allowed lengths,
            ' whether or not it has movements. DtPLAN is therefore the list of rows the report can
            ' print.
            ConsultaP = ConsultaP & " SELECT " & vbCrLf
            ConsultaP = ConsultaP & "     C.CODPLANCUENTA, " & vbCrLf
            ConsultaP = ConsultaP & "     C.NUMPLANCUENTA, " & vbCrLf
            ConsultaP = ConsultaP & "     RTRIM(C.DESPLANCUENTA) AS DESPLANCUENTA, " & vbCrLf
            ConsultaP = ConsultaP & "     C.NIVELCUENTA AS NIVEL, " & vbCrLf
            ' CUENTAORDEN pads each number with zeros to 13 characters, so ordering by it puts a
            ' parent ahead of its children. For example, "1" becomes "1000000000000", "101"
            ' becomes "1010000000000" and "10102" becomes "1010200000000", and these sort in that
            ' order.
            ConsultaP = ConsultaP & "     CASE LEN(C.NUMPLANCUENTA) " & vbCrLf
            ConsultaP = ConsultaP & "         WHEN 1 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '000000000000' " & vbCrLf
            ConsultaP = ConsultaP & "         WHEN 3 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '0000000000' " & vbCrLf
            ConsultaP = ConsultaP & "         WHEN 5 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '00000000' " & vbCrLf
            ConsultaP = ConsultaP & "         WHEN 7 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '000000' " & vbCrLf
            ConsultaP = ConsultaP & "         WHEN 10 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '000' " & vbCrLf
            ConsultaP = ConsultaP & "     END AS CUENTAORDEN " & vbCrLf
            ConsultaP = ConsultaP & " FROM PLANCUENTAS C WITH (NOLOCK) " & vbCrLf
            ConsultaP = ConsultaP & " WHERE C.CODEMPRESA = @CODEMPRESA " & vbCrLf
            ' Only these lengths are read, and they match the prefix lengths in Vec.
            ConsultaP = ConsultaP & " AND LEN(C.NUMPLANCUENTA) IN (1,3,5,7,10) " & vbCrLf
            ConsultaP = ConsultaP & " ORDER BY CUENTAORDEN "

            CmPLAN = New SqlCommand(ConsultaP, cn)
            CmPLAN.CommandTimeout = 120
            CmPLAN.Parameters.Add("@CODEMPRESA", SqlDbType.BigInt)
            CmPLAN.Parameters("@CODEMPRESA").Value = EmpCodigo

            DaPLAN = New SqlDataAdapter(CmPLAN)
            DaPLAN.Fill(DtPLAN)

            '===============================================================================
            '================= AGRUPAMIENTO DE LOS MOVIMIENTOS ======================
            '===============================================================================

            Dim ConsultaD As String
            ConsultaD = ""
            ' The movements query returns one row per account number that has at least one entry
            ' line in the period. Accounts with no lines in the period do not appear and later
            ' read as zero.
            ConsultaD = ConsultaD & " SELECT " & vbCrLf
            ConsultaD = ConsultaD & "     C.NUMPLANCUENTA, " & vbCrLf
            ConsultaD = ConsultaD & "     SUM( " & vbCrLf
            ConsultaD = ConsultaD & "         CAST( " & vbCrLf
            ' Each line is converted with its entry's COTIZACION1. A missing rate counts as 0, so
            ' that line adds nothing to either sum.
            ConsultaD = ConsultaD & "             ISNULL(D.IMPORTED, 0) * ISNULL(A.COTIZACION1, 0) " & vbCrLf
            ConsultaD = ConsultaD & "             AS DECIMAL(38,5) " & vbCrLf
            ConsultaD = ConsultaD & "         ) " & vbCrLf
            ConsultaD = ConsultaD & "     ) AS SUMASDEBE, " & vbCrLf
            ConsultaD = ConsultaD & "     SUM( " & vbCrLf
            ConsultaD = ConsultaD & "         CAST( " & vbCrLf
            ConsultaD = ConsultaD & "             ISNULL(D.IMPORTEH, 0) * ISNULL(A.COTIZACION1, 0) " & vbCrLf
            ConsultaD = ConsultaD & "             AS DECIMAL(38,5) " & vbCrLf
            ConsultaD = ConsultaD & "         ) " & vbCrLf
            ConsultaD = ConsultaD & "     ) AS SUMASHABER " & vbCrLf
            ConsultaD = ConsultaD & " FROM PLANCUENTAS C WITH (NOLOCK) " & vbCrLf
            ConsultaD = ConsultaD & " INNER JOIN DETASIENTO D WITH (NOLOCK) " & vbCrLf
            ConsultaD = ConsultaD & "     ON C.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf
            ConsultaD = ConsultaD & " INNER JOIN ASIENTOS A WITH (NOLOCK) " & vbCrLf
            ConsultaD = ConsultaD & "     ON A.CODASIENTO = D.CODASIENTO " & vbCrLf
            ConsultaD = ConsultaD & " WHERE A.CODEMPRESA = @CODEMPRESA " & vbCrLf
            ' Closing entries are left out. A NULL mark counts as not closing.
            ConsultaD = ConsultaD & " AND (A.MARCACIERRE = 0 OR A.MARCACIERRE IS NULL) " & vbCrLf
            ConsultaD = ConsultaD & " AND A.FECHAASIENTO >= @DESDE " & vbCrLf
            ConsultaD = ConsultaD & " AND A.FECHAASIENTO < @HASTA " & vbCrLf
            ' This line ends without a line break, so every clause appended after it starts with a
            ' space to stay separate.
            ConsultaD = ConsultaD & " AND LEN(C.NUMPLANCUENTA) IN (1,3,5,7,10) "

            ' The cost-center filter applies only when both bounds are non-zero, and a 0 in either
            ' bound includes every cost center. The branch filter below follows the same rule.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                ConsultaD = ConsultaD & " AND A.CODCENTRO BETWEEN @DESDECC AND @HASTACC " & vbCrLf
            End If

            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                ConsultaD = ConsultaD & " AND A.CODSUCURSAL BETWEEN @DESDESUC AND @HASTASUC " & vbCrLf
            End If

            ' GROUP BY is appended after the optional filters so that they remain part of the
            ' WHERE clause.
            ConsultaD = ConsultaD & " GROUP BY C.NUMPLANCUENTA " & vbCrLf

            CmMOVIMIENTOS = New SqlCommand(ConsultaD, cn)
            ' This join over entry lines and entries gets 180 seconds, against 120 for the other
            ' commands.
            CmMOVIMIENTOS.CommandTimeout = 180
            CmMOVIMIENTOS.Parameters.Add("@CODEMPRESA", SqlDbType.BigInt)
            CmMOVIMIENTOS.Parameters("@CODEMPRESA").Value = EmpCodigo
            CmMOVIMIENTOS.Parameters.Add("@DESDE", SqlDbType.DateTime)
            ' Taking .Date drops any time part, so the first day is counted from midnight.
            CmMOVIMIENTOS.Parameters("@DESDE").Value = Desde_.Date
            CmMOVIMIENTOS.Parameters.Add("@HASTA", SqlDbType.DateTime)
            ' The upper bound is the day after Hasta and is compared with "<". This includes every
            ' entry on the last day whatever its time. For Hasta 31/12, entries before 00:00 on
            ' 01/01 are counted.
            CmMOVIMIENTOS.Parameters("@HASTA").Value = Hasta_.Date.AddDays(1)

            ' The parameters are added under the same tests that appended the clauses above. The
            ' two pairs of conditions must stay identical, or the SQL would reference an
            ' undeclared parameter and the query would fail.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                CmMOVIMIENTOS.Parameters.Add("@DESDECC", SqlDbType.BigInt)
                CmMOVIMIENTOS.Parameters("@DESDECC").Value = Desde_Centro_De_Costos
                CmMOVIMIENTOS.Parameters.Add("@HASTACC", SqlDbType.BigInt)
                CmMOVIMIENTOS.Parameters("@HASTACC").Value = Hasta_Centro_De_Costos
            End If

            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                CmMOVIMIENTOS.Parameters.Add("@DESDESUC", SqlDbType.BigInt)
                CmMOVIMIENTOS.Parameters("@DESDESUC").Value = Desde_Sucursal
                CmMOVIMIENTOS.Parameters.Add("@HASTASUC", SqlDbType.BigInt)
                CmMOVIMIENTOS.Parameters("@HASTASUC").Value = Hasta_Sucursal
            End If

            DaMOVIMIENTOS = New SqlDataAdapter(CmMOVIMIENTOS)
            ' DtMOVIMIENTOS now holds NUMPLANCUENTA, SUMASDEBE and SUMASHABER per account, in no
            ' set order. The loop below moves the sums into hash tables keyed by number so the
            ' plan loop can look each account up directly.
            DaMOVIMIENTOS.Fill(DtMOVIMIENTOS)

            '===============================================================================
            '================= LLENADO DE HASHTABLE PARA OPTIMIZACION ======================
            '===============================================================================
            For Each DrMOVIMIENTOS In DtMOVIMIENTOS.Rows
                Dim NumeroCuentaMovimiento As String
                ' Trimming here and on the plan side keeps both kinds of key in the same form, so
                ' lookups by number match.
                NumeroCuentaMovimiento = CType(DrMOVIMIENTOS("NUMPLANCUENTA"), String).Trim

                Dim SumaDebeCuenta, SumaHaberCuenta As Decimal
                SumaDebeCuenta = 0
                SumaHaberCuenta = 0

                ' A NULL sum reads as zero, and the account still adds its prefixes to the tables.
                If Not Convert.IsDBNull(DrMOVIMIENTOS("SUMASDEBE")) Then SumaDebeCuenta = CType(DrMOVIMIENTOS("SUMASDEBE"), Decimal)
                If Not Convert.IsDBNull(DrMOVIMIENTOS("SUMASHABER")) Then SumaHaberCuenta = CType(DrMOVIMIENTOS("SUMASHABER"), Decimal)

                ' Roll each account's period sums up into every prefix of length 1, 3, 5, 7 and 10
                ' that fits. For example, "1010203" adds its debit and credit to "1", "101",
                ' "10102" and "1010203". Parents therefore get their children's totals without a
                ' second query.
                For i = 0 To 4
                    ' The query keeps only lengths 1, 3, 5, 7 and 10, so each account feeds its
                    ' own length and every shorter one. A 5-character number skips the 7 and 10
                    ' steps.
                    If Not (NumeroCuentaMovimiento.Length < Vec(i)) Then
                        Dim CodigoCuentaParent As String
                        CodigoCuentaParent = NumeroCuentaMovimiento.Substring(0, Vec(i))
                        '--------------------------------------------------------------------
                        If DebeHashTable.Contains(CodigoCuentaParent) Then
                            ' The Hashtable stores the sums boxed as Object, so each update
                            ' unboxes the value to Decimal, adds to it and stores it back.
                            DebeHashTable(CodigoCuentaParent) = CType(DebeHashTable(CodigoCuentaParent), Decimal) + SumaDebeCuenta
                        Else
                            DebeHashTable.Add(CodigoCuentaParent, SumaDebeCuenta)
                        End If
                        '--------------------------------------------------------------------
                        If HaberHashTable.Contains(CodigoCuentaParent) Then
                            HaberHashTable(CodigoCuentaParent) = CType(HaberHashTable(CodigoCuentaParent), Decimal) + SumaHaberCuenta
                        Else
                            HaberHashTable.Add(CodigoCuentaParent, SumaHaberCuenta)
                        End If
                        ' CuentaLongitudDos only marks that a prefix had movements. It is read
                        ' later only for the result-account check.
                        If Not CuentaLongitudDos.Contains(CodigoCuentaParent) Then CuentaLongitudDos.Add(CodigoCuentaParent, True)
                    End If
                Next
            Next

            '===============================================================================
            '================= DETERMINACION DE CUENTA DE RESULTADO ========================
            '===============================================================================

            CUENTA_DEBE_RESULTADO = Funcion.Validar_CuentaResultado("NUMPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", CUENTARESULTADO, CType(EmpCodigo, String))
            ' This drops the last three characters of the result account number and throws if the
            ' number is shorter than three. For example, "1234567890" becomes "1234567".
            NUMPLANCUENTA_TEXTO_CUENTA_RESULT = CUENTA_DEBE_RESULTADO.Substring(0, Len(CUENTA_DEBE_RESULTADO) - 3)

            ' j selects the section: 0 for assets, 1 for liabilities and 2 for equity. Each pass
            ' scans the whole plan table in CUENTAORDEN order, so Detalle receives the three
            ' sections one after another, each in account order.
            For j = 0 To 2

                ' Total is reset for each section, so a level-5 row never shows a level-2 balance
                ' from an earlier section.
                Total = 0
                Select Case j
                    Case 0
                        Cuenta = Activo
                        ' For assets and equity, the same prefix is both bounds. With Activo "1",
                        ' padding gives the range "1000000000000" to "1999999999999".
                        NUMPLANCUENTATEXTO = Activo
                    Case 1
                        Cuenta = Pasivo
                        ' The liabilities pass ends just before the equity prefix, so it takes
                        ' every account from Pasivo up to Val(Patrimonio) - 1. With Patrimonio
                        ' "31", the upper bound is "3099999999999".
                        NUMPLANCUENTATEXTO = CType(Val(Patrimonio) - 1, String)
                    Case 2
                        Cuenta = Patrimonio
                        NUMPLANCUENTATEXTO = Patrimonio
                End Select
                ' The lower bound is padded with '0' and the upper bound with '9' to 13
                ' characters, which matches CUENTAORDEN. With Pasivo "2" and Patrimonio "3", the
                ' liabilities range is "2000000000000" to "2999999999999", inclusive. Values
                ' already 13 characters or longer are not padded.
                If Len(Cuenta) < 14 Then
                    While Len(Cuenta) < 13
                        Cuenta = Cuenta & "0"
                    End While
                End If
                If Len(NUMPLANCUENTATEXTO) < 14 Then
                    While Len(NUMPLANCUENTATEXTO) < 13
                        NUMPLANCUENTATEXTO = NUMPLANCUENTATEXTO & "9"
                    End While

                End If
                For Each DrPlan In DtPLAN.Rows

                    Dim Cuenta_Orden As String
                    Cuenta_Orden = CType(DrPlan("CUENTAORDEN"), String).Trim
                    Dim Numero_Plan_Cta As String
                    Numero_Plan_Cta = CType(DrPlan("NUMPLANCUENTA"), String).Trim

                    ' The comparison is inclusive at both ends and works on text. It relies on
                    ' CUENTAORDEN and both bounds having the same 13-character width.
                    If String.Compare(Cuenta_Orden, Cuenta, False) >= 0 AndAlso String.Compare(Cuenta_Orden, NUMPLANCUENTATEXTO, False) <= 0 Then

                        DESPLANCUENTA_TEXTO = CType(DrPlan("DESPLANCUENTA"), String).Trim
                        NivelCUENTA = CType(DrPlan("NIVEL"), Integer)
                        ImporteDebe = 0
                        ImporteHaber = 0
                        '-----------------------------------------------------------------
                        If DebeHashTable.Contains(Numero_Plan_Cta) Then
                            ' Amounts are divided by the exchange factor. With a factor of 4000, a
                            ' debit of 8,000,000 prints as 2000.
                            ImporteDebe = CDec(DebeHashTable(Numero_Plan_Cta)) / Importe
                        End If
                        If HaberHashTable.Contains(Numero_Plan_Cta) Then
                            ImporteHaber = CDec(HaberHashTable(Numero_Plan_Cta)) / Importe
                        End If
                        '-----------------------------------------------------------------
                        ImporteDebe = CDec(System.Math.Round(Convert.ToDouble(ImporteDebe), Redondeo))
                        ImporteHaber = CDec(System.Math.Round(Convert.ToDouble(ImporteHaber), Redondeo))
                        ' At most one of the tests below sets Diferencia. Each later test runs
                        ' only while it is still zero, so the income test takes priority over the
                        ' section tests.
                        Diferencia = 0
                        NUMPLANCUENTANUM = 0

                        ' This flag is set once and never cleared. It is true only if the
                        ' shortened result number had movements and fell inside one of the three
                        ' ranges.
                        If Numero_Plan_Cta = NUMPLANCUENTA_TEXTO_CUENTA_RESULT Then
                            If CuentaLongitudDos.Contains(Numero_Plan_Cta) Then
                                Cadena_Existente_NumCta_Result = True
                            End If
                        End If


                        '-----------------------------------------------------
                        NUMPLANCUENTA_TEXTO = Numero_Plan_Cta      ' NUM_PLAN CUENTA
                        '-----------------------------------------------------

                        If Len(NUMPLANCUENTA_TEXTO) >= Len(Ingresos) Then
                            NUMPLANCUENTA = CLng(Val(NUMPLANCUENTA_TEXTO.Substring(0, Len(Ingresos))))
                            If NUMPLANCUENTA = Val(Ingresos) Then
                                Diferencia = ImporteHaber - ImporteDebe
                                NUMPLANCUENTANUM = NUMPLANCUENTA
                            End If
                        End If

                        ' Assets use debit minus credit, so debits of 500 and credits of 200 give
                        ' 300. Liabilities, equity and income use credit minus debit, so a
                        ' credit-heavy account prints as positive.
                        If Diferencia = 0 And j = 0 Then
                            If Len(NUMPLANCUENTA_TEXTO) >= Len(Activo) Then
                                NUMPLANCUENTA = CLng(Val(NUMPLANCUENTA_TEXTO.Substring(0, Len(Activo))))
                                If NUMPLANCUENTA = Val(Activo) Then
                                    Diferencia = ImporteDebe - ImporteHaber
                                    NUMPLANCUENTANUM = NUMPLANCUENTA
                                End If
                            End If
                        End If

                        ' In the equity pass, accounts whose prefix is not Patrimonio keep a zero
                        ' balance and are not printed.
                        If Diferencia = 0 And j = 2 Then
                            If Len(NUMPLANCUENTA_TEXTO) >= Len(Patrimonio) Then
                                NUMPLANCUENTA = CLng(Val(NUMPLANCUENTA_TEXTO.Substring(0, Len(Patrimonio))))
                                If NUMPLANCUENTA = Val(Patrimonio) Then
                                    Diferencia = ImporteHaber - ImporteDebe
                                    ' Equity rows store 2 in NUMERO13 instead of the prefix.
                                    ' Asset, liability and income rows store the numeric prefix,
                                    ' and the result rows below store 3.
                                    NUMPLANCUENTANUM = 2
                                End If
                            End If
                        End If

                        ' Accounts inside the liabilities range whose prefix is not Pasivo are
                        ' dropped. With Pasivo "2" and Patrimonio "31", level-1 account "3" pads
                        ' to "3000000000000" and lies inside the range. It fails this test and
                        ' stays at zero unless the income test matched it.
                        If Diferencia = 0 And j = 1 Then
                            If Len(NUMPLANCUENTA_TEXTO) >= Len(Pasivo) Then
                                NUMPLANCUENTA = CLng(Val(NUMPLANCUENTA_TEXTO.Substring(0, Len(Pasivo))))
                                If NUMPLANCUENTA = Val(Pasivo) Then
                                    Diferencia = ImporteHaber - ImporteDebe
                                    NUMPLANCUENTANUM = NUMPLANCUENTA
                                End If
                            End If
                        End If

                        ' Only the upper level limits the rows. DesdeNivel is written to the
                        ' header and detail text but filters nothing.
                        If NivelCUENTA <= Val(HastaNivel) Then
                            ' A zero balance is never printed, including for an account with no
                            ' movements under it. Its children still print if their own balances
                            ' are non-zero.
                            If Diferencia <> 0 Then

                                DrNEW = ds.Tables("Detalle").NewRow

                                ' The description is inserted into a run of spaces at 0, 4, 8, 12
                                ' or 16 positions by level, so its indentation shows the level.
                                Tilde = "                                                                                                    " & "                                                                                                                   "
                                ' Each level writes its balance to its own column: Numero2 for
                                ' level 2, and Numero3 to Numero5 for levels 3 to 5. Level-1 rows
                                ' get no amount. A level outside 1 to 5 gets no number, text or
                                ' amount, only the common fields set after the Select.
                                Select Case NivelCUENTA
                                    Case 1
                                        DrNEW.Item("Campo1") = DESPLANCUENTA_TEXTO
                                        ' NUMPLANCUENTADETALLE_ keeps the latest printed level-1
                                        ' description. It is written to Campo1 of every later row,
                                        ' including the result rows, so each row carries the
                                        ' heading of the level-1 account above it.
                                        NUMPLANCUENTADETALLE_ = DESPLANCUENTA_TEXTO
                                        Tilde = "                                                                                                    " & "                                                                                                                   "
                                        ' Insert at 0 puts the description first, and all the
                                        ' spaces follow it inside Campo3.
                                        Tilde = Tilde.Insert(0, DESPLANCUENTA_TEXTO)
                                        DrNEW.Item("Campo2") = Numero_Plan_Cta
                                        DrNEW.Item("Campo3") = Tilde
                                    Case 2
                                        Tilde = "                                                                                                    " & "                                                                                                                   "
                                        Tilde = Tilde.Insert(4, DESPLANCUENTA_TEXTO)
                                        DrNEW.Item("Campo2") = Numero_Plan_Cta
                                        DrNEW.Item("Campo3") = Tilde
                                        DrNEW.Item("Numero2") = Diferencia
                                        ' Level-2 rows write the balance to both Numero1 and
                                        ' Numero2.
                                        DrNEW.Item("Numero1") = Diferencia

                                        ' Diferencia is non-zero here, so Total takes the
                                        ' section's first printed level-2 balance and keeps it.
                                        ' Level-5 rows copy it to Numero1, and a level-5 row
                                        ' printed before that point gets 0.
                                        If Total = 0 Then Total = Diferencia

                                        ' NUMPLANCUENTA still holds the prefix from the last test
                                        ' that ran. Numero6 is therefore filled only for level-2
                                        ' rows whose matching prefix equals Pasivo or Patrimonio.
                                        If NUMPLANCUENTA = Val(Pasivo) Or NUMPLANCUENTA = Val(Patrimonio) Then
                                            DrNEW.Item("Numero6") = Diferencia
                                        End If


                                    Case 3
                                        Tilde = "                                                                                                    " & "                                                                                                                   "
                                        Tilde = Tilde.Insert(8, DESPLANCUENTA_TEXTO)
                                        DrNEW.Item("Campo2") = Numero_Plan_Cta
                                        DrNEW.Item("Numero3") = Diferencia
                                        DrNEW.Item("Campo3") = Tilde
                                    Case 4
                                        Tilde = "                                                                                                    " & "                                                                                                                   "
                                        Tilde = Tilde.Insert(12, DESPLANCUENTA_TEXTO)
                                        DrNEW.Item("Campo2") = Numero_Plan_Cta
                                        DrNEW.Item("Numero4") = Diferencia
                                        DrNEW.Item("Campo3") = Tilde
                                    Case 5
                                        Tilde = "                                                                                                    " & "                                                                                                                   "
                                        Tilde = Tilde.Insert(16, DESPLANCUENTA_TEXTO)
                                        DrNEW.Item("Campo2") = Numero_Plan_Cta
                                        DrNEW.Item("Campo3") = Tilde
                                        DrNEW.Item("Numero5") = Diferencia
                                        DrNEW.Item("Numero1") = Total
                                End Select
                                ' Campo1 is set after the Select for every level, so it overrides
                                ' the level-1 case's own assignment with the same value.
                                DrNEW.Item("Campo1") = NUMPLANCUENTADETALLE_
                                ' Each detail row repeats the header's company name, period, level
                                ' range and title size.
                                DrNEW.Item("Campo10") = EmpDescripcion

                                ' Tamano_Titulo was already replaced with "14" when zero, so this
                                ' test does not change it here.
                                If Val(Tamano_Titulo) = 0 Then Tamano_Titulo = "14"
                                DrNEW.Item("Numero15") = Val(Tamano_Titulo)

                                DrNEW.Item("Campo11") = Desde
                                DrNEW.Item("Campo12") = Hasta
                                DrNEW.Item("Campo13") = DesdeNivel
                                DrNEW.Item("Campo14") = HastaNivel
                                DrNEW.Item("NUMERO13") = NUMPLANCUENTANUM
                                ' Section rows leave Campo15 empty. The result rows below set it
                                ' to "Resultado", which tells the two kinds of row apart.
                                DrNEW.Item("Campo15") = ""

                                ' Rows enter Detalle in the order of the passes and, within each
                                ' pass, in CUENTAORDEN order.
                                ds.Tables("Detalle").Rows.Add(DrNEW)
                                Diferencia = 0
                            End If
                        End If

                    End If
                Next

            Next

            '=======================================================================================================
            '====== SI EL ASIENTO QUE CIERRE PRIMERO CON MARCACIERRE SE ELIMINA, SE PIERDE ESTA CUENTA =============
            '=======================================================================================================
            If Not Cadena_Existente_NumCta_Result Then
                ' When the flag is False, two result rows are added for shorter prefixes of the
                ' result number: first with five characters cut, then with three. For "1234567890"
                ' these are "12345" and "1234567", both indented 8 spaces and marked 3 in
                ' NUMERO13.
                DrNEW = ds.Tables("Detalle").NewRow
                ' A result number shorter than five characters makes this Substring throw, and the
                ' error goes to the Catch.
                NUMPLANCUENTA_TEXTO_CUENTA_RESULT = CUENTA_DEBE_RESULTADO.Substring(0, Len(CUENTA_DEBE_RESULTADO) - 5)
                ' Campo6 and Campo7 are set only on the first of the two rows. Campo7 holds the
                ' same indented text as Campo3.
                DrNEW.Item("Campo6") = Funcion.Validar_Tabla("NUMPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", NUMPLANCUENTA_TEXTO_CUENTA_RESULT, CType(EmpCodigo, String))
                DESPLANCUENTA_TEXTO = Funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", NUMPLANCUENTA_TEXTO_CUENTA_RESULT, EmpCodigo)
                Tilde = "                                                                                                    " & "                                                                                                                   "
                Tilde = Tilde.Insert(8, DESPLANCUENTA_TEXTO)
                DrNEW.Item("Campo7") = Tilde

                DrNEW.Item("Campo2") = NUMPLANCUENTA_TEXTO_CUENTA_RESULT
                DrNEW.Item("Campo3") = Tilde
                DrNEW.Item("Campo15") = "Resultado"
                ' Campo1 still holds the last printed level-1 description from the section loop.
                DrNEW.Item("Campo1") = NUMPLANCUENTADETALLE_
                DrNEW.Item("NUMERO13") = 3
                ds.Tables("Detalle").Rows.Add(DrNEW)

                ' The three-character cut is recomputed because an earlier line overwrote the
                ' variable with the five-character cut.
                NUMPLANCUENTA_TEXTO_CUENTA_RESULT = CUENTA_DEBE_RESULTADO.Substring(0, Len(CUENTA_DEBE_RESULTADO) - 3)
                DESPLANCUENTA_TEXTO = Funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", NUMPLANCUENTA_TEXTO_CUENTA_RESULT, EmpCodigo)
                Tilde = "                                                                                                    " & "                                                                                                                   "
                Tilde = Tilde.Insert(8, DESPLANCUENTA_TEXTO)
                ' A fresh row is created here, because changing the row just added would alter a
                ' row already in the table.
                DrNEW = ds.Tables("Detalle").NewRow
                DrNEW.Item("Campo2") = NUMPLANCUENTA_TEXTO_CUENTA_RESULT
                DrNEW.Item("Campo3") = Tilde
                DrNEW.Item("Campo15") = "Resultado"
                DrNEW.Item("Campo1") = NUMPLANCUENTADETALLE_
                DrNEW.Item("NUMERO13") = 3
                ds.Tables("Detalle").Rows.Add(DrNEW)
            End If

            ' This row for the result account itself is always added, with no amount and indented
            ' by 20 spaces.
            DESPLANCUENTA_TEXTO = Funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", CUENTARESULTADO, EmpCodigo)
            Tilde = "                                                                                                    " & "                                                                                                                   "
            Tilde = Tilde.Insert(20, DESPLANCUENTA_TEXTO)
            DrNEW = ds.Tables("Detalle").NewRow
            DrNEW.Item("Campo2") = Funcion.Validar_Tabla("NUMPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", CUENTARESULTADO, CType(EmpCodigo, String))
            DrNEW.Item("Campo3") = Tilde
            DrNEW.Item("Campo15") = "Resultado"
            DrNEW.Item("Campo1") = NUMPLANCUENTADETALLE_
            DrNEW.Item("NUMERO13") = 3
            ' With the flag False, the result part therefore has three rows, from the shortest
            ' prefix to the full account. Otherwise it has only this one.
            ds.Tables("Detalle").Rows.Add(DrNEW)

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown. The caller receives ds as it stands,
            ' partly filled or from an earlier call.
            MsgBox("ERROR AL GENERAR EL LIBRO INVENTARIO:" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Libro Inventario")
        Finally
            ' Cleanup errors are swallowed so they cannot replace the returned DataSet.
            Try
                ' The connection is closed only if Abrir returned one. Close runs before
                ' BaseDatos.Cerrar receives the same connection.
                If Not cn Is Nothing Then
                    If cn.State <> ConnectionState.Closed Then
                        cn.Close()
                    End If
                    If Not BaseDatos Is Nothing Then
                        BaseDatos.Cerrar(cn)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Try
        ' Return sits outside the Try, so every path returns ds, including one that ended in a
        ' caught error.
        Return ds
    End Function

End Class
