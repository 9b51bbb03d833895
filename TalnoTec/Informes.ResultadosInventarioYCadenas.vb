' Builds an income-statement report DataSet for one company and period, plus string helpers that
' filter characters and format numbers with dot thousands separators and a comma decimal mark. The
' report method loads the table layout from an XML file and adds one header row. It then reads the
' chart of accounts and the period's debit and credit totals per account, and rolls those totals
' up to every parent prefix. Finally it walks the chart twice, once for the income prefix and once
' for the expense prefix, adding an indented detail row for each account whose net amount is
' nonzero. The report lives in the class member ds, which each call disposes and replaces, and
' Texto chains NumerosCompletos, Reemplazar, Decimales and SoloNumeros, all built on FilterString.
Option Strict Off
Imports System.Data.SqlClient
Partial Public Class Informes

    ''' <summary>
    ''' Returns the class member ds holding one Cabecera row and the Detalle rows. Ingresos and
    ''' Egresos are account-number prefixes that select the two sections. DesdeNivel and HastaNivel
    ''' bound the listed levels, and Desde and Hasta must parse with CDate or the error path runs.
    ''' </summary>
    Public Function InfEstadoDeResultadosInventario(ByVal Direccion As String, _
       ByVal EmpCodigo As Long, _
       ByVal EmpDescripcion As String, _
       ByVal SucCodigo As Long, _
       ByVal SucDescripcion As String, _
       ByVal Desde As String, _
       ByVal Hasta As String, _
       ByVal Activo As String, _
       ByVal Pasivo As String, _
       ByVal Ingresos As String, _
       ByVal Egresos As String, _
       ByVal Resultados As String, _
       ByVal Patrimonio As String, _
       ByVal Futuro1 As String, _
       ByVal Futuro2 As String, _
       ByVal Inicio As String, _
       ByVal Fin As String, _
       ByVal DesdeNivel As String, _
       ByVal HastaNivel As String, _
       ByVal Desde_Centro_De_Costos As Long, _
       ByVal Hasta_Centro_De_Costos As Long, _
       ByVal Desde_Sucursal As Long, _
       ByVal Hasta_Sucursal As Long, _
       ByVal Tamano_Titulo As String) As DataSet

        Dim d As BD.ABD
        Dim c As SqlConnection = Nothing
        Dim cuentas As New DataTable
        Dim asientos As New DataTable
        Dim cm1 As SqlCommand
        Dim cm2 As SqlCommand
        Dim da As SqlDataAdapter
        Dim da2 As SqlDataAdapter
        Dim dr As DataRow
        Dim drCabecera As DataRow
        Dim Saldo1 As Decimal
        Dim Saldo2 As Decimal
        Dim ImpVenta As Decimal
        Dim Nivel As Integer
        Dim Valor As Long
        Dim cuenta As String
        Dim nombrecuenta As String
        Dim rubro As String
        Dim inicial As String
        Dim final As String
        Dim desd As Date
        Dim hast As Date
        Dim linea As String
        ' hashDebe and hashHaber map an account-number prefix to the debit or credit total of all
        ' movements under it, and niveles records every prefix that had any movement.
        Dim hashDebe As New Hashtable
        Dim hashHaber As New Hashtable
        Dim niveles As New Hashtable
        ' The five lengths an account number may have, one per chart level; used both to accept
        ' account numbers and to cut their parent prefixes.
        Dim codigosNiveles As Integer() = {1, 3, 5, 7, 10}

        Try

            desd = CDate(Desde)
            hast = CDate(Hasta)

            ' ds is state held by the class, so the previous call's report is disposed before the
            ' layout is reloaded.
            If ds IsNot Nothing Then
                ds.Dispose()
            End If
            ds = New DataSet
            ' The XML file must define Detalle and Cabecera tables; any rows it carries are
            ' cleared so only this run's rows remain.
            ds.ReadXml(Direccion)
            ds.Tables("Detalle").Clear()
            ds.Tables("Cabecera").Clear()

            drCabecera = ds.Tables("Cabecera").NewRow
            drCabecera.Item("Campo1") = EmpDescripcion
            drCabecera.Item("Campo2") = Desde
            drCabecera.Item("Campo3") = Hasta
            drCabecera.Item("Campo4") = DesdeNivel
            drCabecera.Item("Campo5") = HastaNivel

            ' Val of an empty or non-numeric size gives 0, which falls back to 14.
            If Val(Tamano_Titulo) = 0 Then
                Tamano_Titulo = "14"
            End If
            drCabecera.Item("Numero15") = Val(Tamano_Titulo)
            ds.Tables("Cabecera").Rows.Add(drCabecera)

            d = New BD.ABD
            c = d.Abrir

            Dim sentPlan As String = ""

            sentPlan &= " SELECT " & vbCrLf
            sentPlan &= "     C.CODPLANCUENTA, " & vbCrLf
            sentPlan &= "     C.NUMPLANCUENTA, " & vbCrLf
            sentPlan &= "     RTRIM(C.DESPLANCUENTA) AS DESPLANCUENTA, " & vbCrLf
            sentPlan &= "     C.NIVELCUENTA AS NIVEL, " & vbCrLf
            ' Every accepted number is padded with zeros to 13 characters, so parents sort before
            ' their children and a section can be picked with one 13-character range; for example
            ' "401" becomes "4010000000000".
            sentPlan &= "     CASE LEN(C.NUMPLANCUENTA) " & vbCrLf
            sentPlan &= "         WHEN 1 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '000000000000' " & vbCrLf
            sentPlan &= "         WHEN 3 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '0000000000' " & vbCrLf
            sentPlan &= "         WHEN 5 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '00000000' " & vbCrLf
            sentPlan &= "         WHEN 7 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '000000' " & vbCrLf
            sentPlan &= "         WHEN 10 THEN CAST(C.NUMPLANCUENTA AS VARCHAR(18)) + '000' " & vbCrLf
            sentPlan &= "     END AS CUENTAORDEN " & vbCrLf
            sentPlan &= " FROM PLANCUENTAS C WITH (NOLOCK) " & vbCrLf
            sentPlan &= " WHERE C.CODEMPRESA = @CODEMPRESA " & vbCrLf
            ' Numbers of other lengths would get no CUENTAORDEN, so they are left out here.
            sentPlan &= " AND LEN(C.NUMPLANCUENTA) IN (1,3,5,7,10) " & vbCrLf
            sentPlan &= " ORDER BY CUENTAORDEN "

            cm1 = New SqlCommand(sentPlan, c)
            cm1.CommandTimeout = 120
            cm1.Parameters.Add("@CODEMPRESA", SqlDbType.BigInt)
            cm1.Parameters("@CODEMPRESA").Value = EmpCodigo
            da = New SqlDataAdapter(cm1)
            da.Fill(cuentas)

            Dim sentAsien As String = ""

            sentAsien &= " SELECT " & vbCrLf
            sentAsien &= "     C.NUMPLANCUENTA, " & vbCrLf
            ' Amounts are converted by multiplying by COTIZACION1, and a null amount or rate
            ' counts as zero.
            sentAsien &= "     SUM( " & vbCrLf
            sentAsien &= "         CAST( " & vbCrLf
            sentAsien &= "             ISNULL(D.IMPORTED, 0) * ISNULL(A.COTIZACION1, 0) " & vbCrLf
            sentAsien &= "             AS DECIMAL(38,5) " & vbCrLf
            sentAsien &= "         ) " & vbCrLf
            sentAsien &= "     ) AS SUMASDEBE, " & vbCrLf
            sentAsien &= "     SUM( " & vbCrLf
            sentAsien &= "         CAST( " & vbCrLf
            sentAsien &= "             ISNULL(D.IMPORTEH, 0) * ISNULL(A.COTIZACION1, 0) " & vbCrLf
            sentAsien &= "             AS DECIMAL(38,5) " & vbCrLf
            sentAsien &= "         ) " & vbCrLf
            sentAsien &= "     ) AS SUMASHABER " & vbCrLf
            sentAsien &= " FROM PLANCUENTAS C WITH (NOLOCK) " & vbCrLf
            sentAsien &= " INNER JOIN DETASIENTO D WITH (NOLOCK) " & vbCrLf
            sentAsien &= "     ON C.CODPLANCUENTA = D.CODPLANCUENTA " & vbCrLf
            sentAsien &= " INNER JOIN ASIENTOS A WITH (NOLOCK) " & vbCrLf
            sentAsien &= "     ON A.CODASIENTO = D.CODASIENTO " & vbCrLf
            sentAsien &= " WHERE A.CODEMPRESA = @CODEMPRESA " & vbCrLf
            sentAsien &= " AND (A.MARCACIERRE = 0 OR A.MARCACIERRE IS NULL) " & vbCrLf
            sentAsien &= " AND A.FECHAASIENTO >= @DESDE " & vbCrLf
            ' The upper bound is exclusive; its value is the day after Hasta.
            sentAsien &= " AND A.FECHAASIENTO < @HASTA " & vbCrLf

            ' A range filters only when both of its bounds are nonzero, so a 0 at either end turns
            ' that filter off. The parameters are added under the same test so the SQL and the
            ' parameter list always match.
            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                sentAsien &= " AND A.CODCENTRO BETWEEN @DESDECC AND @HASTACC " & vbCrLf
            End If
            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                sentAsien &= " AND A.CODSUCURSAL BETWEEN @DESDESUC AND @HASTASUC " & vbCrLf
            End If

            sentAsien &= " GROUP BY C.NUMPLANCUENTA " & vbCrLf

            cm2 = New SqlCommand(sentAsien, c)
            cm2.CommandTimeout = 180
            cm2.Parameters.Add("@CODEMPRESA", SqlDbType.BigInt)
            cm2.Parameters("@CODEMPRESA").Value = EmpCodigo
            cm2.Parameters.Add("@DESDE", SqlDbType.DateTime)
            cm2.Parameters("@DESDE").Value = desd.Date
            cm2.Parameters.Add("@HASTA", SqlDbType.DateTime)
            ' Adding one day to the date of Hasta includes entries at any time on the last day;
            ' for example, Hasta 31/03 becomes "before 01/04 00:00".
            cm2.Parameters("@HASTA").Value = hast.Date.AddDays(1)

            If Desde_Centro_De_Costos <> 0 And Hasta_Centro_De_Costos <> 0 Then
                cm2.Parameters.Add("@DESDECC", SqlDbType.BigInt)
                cm2.Parameters("@DESDECC").Value = Desde_Centro_De_Costos
                cm2.Parameters.Add("@HASTACC", SqlDbType.BigInt)
                cm2.Parameters("@HASTACC").Value = Hasta_Centro_De_Costos
            End If
            If Desde_Sucursal <> 0 And Hasta_Sucursal <> 0 Then
                cm2.Parameters.Add("@DESDESUC", SqlDbType.BigInt)
                cm2.Parameters("@DESDESUC").Value = Desde_Sucursal
                cm2.Parameters.Add("@HASTASUC", SqlDbType.BigInt)
                cm2.Parameters("@HASTASUC").Value = Hasta_Sucursal
            End If

            da2 = New SqlDataAdapter(cm2)
            da2.Fill(asientos)

            ' Roll-up: each account's totals are added to itself and to each shorter prefix, so
            ' parent accounts carry the sum of their subtree.
            For Each dr In asientos.Rows

                Dim num As String = CStr(dr.Item("NUMPLANCUENTA")).Trim

                If num.Length = 1 Or num.Length = 3 Or num.Length = 5 Or num.Length = 7 Or num.Length = 10 Then

                    Dim ImporteDebe As Decimal = 0
                    Dim ImporteHaber As Decimal = 0

                    If Not Convert.IsDBNull(dr.Item("SUMASDEBE")) Then
                        ImporteDebe = CDec(dr.Item("SUMASDEBE"))
                    End If

                    If Not Convert.IsDBNull(dr.Item("SUMASHABER")) Then
                        ImporteHaber = CDec(dr.Item("SUMASHABER"))
                    End If

                    ' Example: "4010203" has length 7, so its amounts are added to "4", "401",
                    ' "40102" and "4010203", while the length 10 is skipped.
                    For c1 As Integer = 0 To codigosNiveles.Length - 1
                        If num.Length >= codigosNiveles(c1) Then
                            Dim tmpNivel As String

                            tmpNivel = num.Substring(0, codigosNiveles(c1))

                            If hashDebe.Contains(tmpNivel) Then
                                hashDebe.Item(tmpNivel) = CDec(hashDebe.Item(tmpNivel)) + ImporteDebe
                            Else
                                hashDebe.Add(tmpNivel, ImporteDebe)
                            End If

                            If hashHaber.Contains(tmpNivel) Then
                                hashHaber.Item(tmpNivel) = CDec(hashHaber.Item(tmpNivel)) + ImporteHaber
                            Else
                                hashHaber.Add(tmpNivel, ImporteHaber)
                            End If

                            If Not niveles.Contains(tmpNivel) Then
                                niveles.Add(tmpNivel, True)
                            End If
                        End If
                    Next

                End If

            Next

            ' Pass 0 lists the income section and pass 1 the expense section; ars, utilidad and
            ' rubro restart for each pass.
            For c1 As Integer = 0 To 1

                Dim ars As Integer = 0
                Dim utilidad As Decimal = 0
                rubro = ""

                If c1 = 0 Then
                    inicial = Ingresos
                    final = Ingresos
                Else
                    inicial = Egresos
                    final = Egresos
                End If

                ' The bounds become a 13-character range; for example, Ingresos "4" gives
                ' "4000000000000" to "4999999999999", which covers every CUENTAORDEN that starts
                ' with 4.
                If Len(inicial) < 14 Then
                    While Len(inicial) < 13
                        inicial &= "0"
                    End While
                End If

                If Len(final) < 14 Then
                    While Len(final) < 13
                        final &= "9"
                    End While
                End If

                For Each dr In cuentas.Rows

                    Dim cuentaorden As String = CStr(dr.Item("CUENTAORDEN")).Trim
                    Dim numcuenta As String = CStr(dr.Item("NUMPLANCUENTA")).Trim

                    ' Inclusive on both ends; cuentas is ordered by CUENTAORDEN, so rows come out
                    ' parent first, in chart order.
                    If String.Compare(cuentaorden, inicial, False) >= 0 AndAlso Not String.Compare(cuentaorden, final, False) > 0 Then

                        ' Accounts with no movement in the period, at their own level or below,
                        ' are skipped.
                        If niveles.Contains(numcuenta) Then

                            nombrecuenta = CStr(dr.Item("DESPLANCUENTA")).Trim
                            Nivel = dr.Item("NIVEL")
                            Saldo1 = 0
                            Saldo2 = 0

                            If hashDebe.Contains(numcuenta) Then
                                Saldo1 = hashDebe.Item(numcuenta)
                            End If

                            If hashHaber.Contains(numcuenta) Then
                                Saldo2 = hashHaber.Item(numcuenta)
                            End If

                            ' Debit and credit are rounded to whole units before netting;
                            ' Math.Round on a Double rounds midpoints to the even value.
                            Saldo1 = Math.Round(CDbl(Saldo1), 0)
                            Saldo2 = Math.Round(CDbl(Saldo2), 0)

                            ImpVenta = 0
                            cuenta = numcuenta


                            'Filtrar para mostrar solo Ingresos y Egresos
                            If c1 = 0 Then
                                ' Income is shown as credit minus debit and expenses as debit
                                ' minus credit. The prefix is compared numerically through Val,
                                ' and an account shorter than the prefix keeps ImpVenta 0 and is
                                ' not listed.
                                If Not Len(cuenta) < Len(Ingresos) Then
                                    Valor = Val(cuenta.Substring(0, Len(Ingresos)))
                                    If Valor = Val(Ingresos) Then
                                        ImpVenta = Saldo2 - Saldo1
                                    End If
                                End If
                            Else
                                If Not Len(cuenta) < Len(Egresos) Then
                                    Valor = Val(cuenta.Substring(0, Len(Egresos)))
                                    If Valor = Val(Egresos) Then
                                        ImpVenta = Saldo1 - Saldo2
                                    End If
                                End If
                            End If

                            'Identifica la primera Cuenta para poner Ingresos y Egresos
                            If ars = 0 And ImpVenta <> 0 Then
                                ' Forcing level 1 makes that row the section heading: it sets
                                ' rubro and gets no indentation, whatever its NIVEL is.
                                Nivel = 1
                                ars = 1
                            End If

                            'Filtrar por Niveles
                            If Nivel <= Val(HastaNivel) Then
                                If ImpVenta <> 0 Then
                                    drCabecera = ds.Tables("Detalle").NewRow
                                    ' linea is a run of spaces, and Insert places the name at 4
                                    ' spaces per level below 1; a level-3 name, for example,
                                    ' starts after 8 spaces. Levels outside 1 to 5 get no Campo2
                                    ' or Campo3.
                                    linea = "                                                                                                                                                                                                                                                               "
                                    Select Case Nivel
                                        Case 1
                                            If c1 = 0 Then
                                                rubro = "INGRESOS"
                                            Else
                                                rubro = "EGRESOS"
                                            End If
                                            drCabecera.Item("Campo1") = nombrecuenta
                                            linea = "                                                                                                                                                                                                                                                               "
                                            linea = linea.Insert(0, nombrecuenta)
                                            drCabecera.Item("Campo2") = cuenta
                                            drCabecera.Item("Campo3") = linea
                                        Case 2
                                            linea = "                                                                                                                                                                                                                                                               "
                                            linea = linea.Insert(4, nombrecuenta)
                                            drCabecera.Item("Campo2") = cuenta
                                            drCabecera.Item("Campo3") = linea
                                            ' The level-2 amount goes into both Numero1 and
                                            ' Numero2, and utilidad keeps the first level-2 amount
                                            ' of the section, which each level-5 row copies into
                                            ' Numero1.
                                            drCabecera.Item("Numero2") = ImpVenta
                                            drCabecera.Item("Numero1") = ImpVenta
                                            If utilidad = 0 Then
                                                utilidad = ImpVenta
                                            End If
                                        Case 3
                                            linea = "                                                                                                                                                                                                                                                               "
                                            linea = linea.Insert(8, nombrecuenta)
                                            drCabecera.Item("Campo2") = cuenta
                                            drCabecera.Item("Numero3") = ImpVenta
                                            drCabecera.Item("Campo3") = linea
                                        Case 4
                                            linea = "                                                                                                                                                                                                                                                               "
                                            linea = linea.Insert(12, nombrecuenta)
                                            drCabecera.Item("Campo2") = cuenta
                                            drCabecera.Item("Numero4") = ImpVenta
                                            drCabecera.Item("Campo3") = linea
                                        Case 5
                                            linea = "                                                                                                                                                                                                                                                               "
                                            linea = linea.Insert(16, nombrecuenta)
                                            drCabecera.Item("Campo2") = cuenta
                                            drCabecera.Item("Campo3") = linea
                                            drCabecera.Item("Numero5") = ImpVenta
                                            drCabecera.Item("Numero1") = utilidad
                                    End Select
                                    ' Campo1 ends up holding the section name of the latest
                                    ' level-1 row in this pass, replacing the account name set for
                                    ' level 1; it stays empty until such a row appears.
                                    drCabecera.Item("Campo1") = rubro
                                    drCabecera.Item("Campo10") = EmpDescripcion
                                    If Val(Tamano_Titulo) = 0 Then
                                        Tamano_Titulo = "14"
                                    End If
                                    drCabecera.Item("Numero15") = Val(Tamano_Titulo)
                                    drCabecera.Item("Campo11") = Desde
                                    drCabecera.Item("Campo12") = Hasta
                                    drCabecera.Item("Campo13") = DesdeNivel
                                    drCabecera.Item("Campo14") = HastaNivel
                                    ' Rows above DesdeNivel are built, so the section name and the level-2
                                    ' amount still reach the rows below, but are not listed.
                                    If Nivel >= Val(DesdeNivel) Then ds.Tables("Detalle").Rows.Add(drCabecera)
                                    ' Each row sets ImpVenta before this point, so this reset does
                                    ' not change what later rows see.
                                    ImpVenta = 0
                                End If

                            End If

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            ' Errors are shown in a message box and then rethrown, so the caller never receives a
            ' partly filled report or the DataSet from an earlier call.
            MsgBox("ERROR AL GENERAR EL ESTADO DE RESULTADOS:" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Estado de Resultados")
            Throw
        Finally
            ' Errors during cleanup are ignored so they cannot replace the exception being
            ' rethrown or stop the return.
            Try
                ' The connection is closed directly and then handed to Cerrar as well.
                If c IsNot Nothing Then
                    If c.State <> ConnectionState.Closed Then
                        c.Close()
                    End If
                    If d IsNot Nothing Then
                        d.Cerrar(c)
                    End If
                End If
            Catch
            End Try
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Keeps, in order, the characters of text that appear in ValidChars; neither argument is
    ''' changed despite ByRef. If no character passes, restult is never assigned and Nothing is
    ''' returned.
    ''' </summary>
    Public Shared Function FilterString(ByRef text As String, ByRef ValidChars As String) As String

        Dim i As Integer
        Dim restult As String

        ' Mid and InStr are 1-based, and InStr returns 0 when the character is not found.
        For i = 1 To Len(text)
            If InStr(ValidChars, Mid(text, i, 1)) <> 0 Then
                restult = restult & Mid(text, i, 1)
            End If
        Next i

        'Devolver el resultado
        Return restult

    End Function

    ''' <summary>
    ''' Keeps digits only, so signs and decimal marks are dropped.
    ''' </summary>
    Public Shared Function SoloNumeros(ByVal Micadena As String) As String
        Dim ValidChars As String
        ValidChars = "0123456789"
        Return FilterString(Micadena, ValidChars)
    End Function

    ''' <summary>
    ''' Keeps digits, minus signs and commas.
    ''' </summary>
    Public Shared Function Numeros(ByVal Micadena As String) As String
        Dim ValidChars As String
        ValidChars = "-,0123456789"
        Return FilterString(Micadena, ValidChars)
    End Function

    ''' <summary>
    ''' Keeps digits, minus signs, commas and dots.
    ''' </summary>
    Public Shared Function NumerosCompletos(ByVal Micadena As String) As String
        Dim ValidChars As String
        ValidChars = "-,.0123456789"
        Return FilterString(Micadena, ValidChars)
    End Function

    ''' <summary>
    ''' An empty or Nothing input returns "" without calling Replace.
    ''' </summary>
    Public Shared Function Reemplazar(ByVal micadena As String, ByVal cadena As String, ByVal Nuevo As String) As String
        If micadena = "" Then
            Reemplazar = ""
            Exit Function
        End If
        Return micadena.Replace(cadena, Nuevo)
    End Function


    ''' <summary>
    ''' Returns the text after the first dot, for example "56" for "1234.56". It returns Nothing
    ''' when there is no dot or when the dot is the last character.
    ''' </summary>
    Function Decimales(ByVal letter As String) As String
        Dim resultado As String
        Dim Etapa As Integer
        Dim MiLetra As String
        For Etapa = 0 To Len(letter) - 1
            If letter.Substring(Etapa, 1) = "." Then
                ' The loop variable is moved past the dot, and the Exit For right after keeps the
                ' outer loop from going on.
                Etapa = Etapa + 1
                For i As Integer = Etapa To Len(letter) - 1
                    MiLetra = MiLetra & letter.Substring(i, 1)
                Next
                resultado = MiLetra
                Exit For
            End If
        Next

        Return resultado

    End Function

    ''' <summary>
    ''' Formats a number string as sign, dot-grouped integer part and comma decimals; for example,
    ''' "-1234567,89" becomes "-1.234.567,89". An empty input reaches no Return, so the result is
    ''' Nothing.
    ''' </summary>
    Function Texto(ByVal letter As String) As String
        Dim textoEnteros As String
        Dim Milenio As String = 2
        If letter <> "" Then
            Dim Etapa As Integer
            letter = NumerosCompletos(letter)
            ' Commas become dots so either decimal mark splits at the first dot.
            letter = Reemplazar(letter, ",", ".")
            Dim MiSigno As String = ""
            Dim Enteros As String
            Dim Decimales As String
            Dim Coma As String
            Dim MiLetra As String

            ' A minus anywhere in the filtered text makes the result negative.
            For Etapa = 0 To Len(letter) - 1
                If letter.Substring(Etapa, 1) = "-" Then
                    MiSigno = "-"
                    Exit For
                End If
            Next

            ' Me is needed because the local variable Decimales hides the method of the same name.
            Decimales = Me.Decimales(letter)
            If Decimales = "" Then
                Coma = ""
            Else
                Coma = ","
            End If

            For Etapa = 0 To Len(letter) - 1
                If letter.Substring(Etapa, 1) = "." Then Exit For
                MiLetra &= letter.Substring(Etapa, 1)
            Next

            Dim ContaTres As Integer = 0
            Dim Retorno As String
            Dim MiDefinitivo As String
            ' Only the digits of the integer part are grouped, so the minus sign is removed here
            ' and restored from MiSigno.
            Dim TresEnTres As String = SoloNumeros(MiLetra)

            ' Grouping walks from the right and puts a dot before every completed group of three.
            ' For "1234567" it builds "567", then "4.567", then "1.234.567".
            For Etapa = Len(TresEnTres) To 1 Step -1
                If ContaTres = 3 Then
                    Retorno = "." & Retorno
                    ContaTres = 0
                End If
                Retorno = TresEnTres.Substring(Etapa - 1, 1) & Retorno
                ContaTres = ContaTres + 1
            Next

            Enteros = Retorno
            ' With no integer digits, Retorno is still Nothing and adds no characters, so ",5"
            ' gives ",5".
            textoEnteros = MiSigno & Enteros & Coma & Decimales
            Return textoEnteros
        Else

        End If

    End Function

End Class
